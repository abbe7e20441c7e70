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
        Using oForm As New frmGetWeight
            oForm.oPI = Me
            oForm.oTransaction = oTransaction
            oForm.ItemDesc = ItemDesc
            oForm.UnitPrice = UnitPrice
            oForm.oCDPlugin = oCDPlugin
            Dim bDone As Boolean = (oForm.ShowDialog() = Windows.Forms.DialogResult.OK)
            dWeightKg = If(bDone, oForm.dWeightKg, 0)
            Trace.WriteLine($"Done: {bDone}, weight: {dWeightKg}", "GetWeight")
            Return bDone
        End Using
    End Function
End Class
