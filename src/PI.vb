''' <summary>
''' The plug-in: the host calls GetWeight to weigh an item on the scale.
''' </summary>
Public Class PI
    Public _Settings As New Settings

    ''' <summary>
    ''' Shows the Get Weight dialog for the item; returns True when Done was pressed, with the
    ''' weight read in dWeightKg.
    ''' </summary>
    Public Function GetWeight(oTransaction As TELLERIO_DAL.Transaction2, ItemDesc As String, UnitPrice As Decimal,
                              oCDPlugin As IBSPI.iCustomerDisplay, ByRef dWeightKg As Decimal) As Boolean
        Using frm As New frmGetWeight
            frm.oPI = Me
            frm.oTransaction = oTransaction
            frm.ItemDesc = ItemDesc
            frm.UnitPrice = UnitPrice
            frm.oCDPlugin = oCDPlugin
            Dim bDone As Boolean = (frm.ShowDialog() = Windows.Forms.DialogResult.OK)
            dWeightKg = If(bDone, frm.dWeightKg, 0)
            Return bDone
        End Using
    End Function
End Class
