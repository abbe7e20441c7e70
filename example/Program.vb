''' <summary>
''' Does the host's part: weighs one item through the plug-in.
''' Usage: Example.exe COMPORT BAUDRATE ITEM UNITPRICE (e.g. 3 9600 Apples 4.5)
''' </summary>
Module Program
    Sub Main(args As String())
        Dim oPI As New J2_GetWeight_COM_PI.PI
        oPI._Settings.COMPort = CInt(args(0))
        oPI._Settings.BaudeRate = CInt(args(1))

        Dim dWeightKg As Decimal
        If oPI.GetWeight(New TELLERIO_DAL.Transaction2, args(2), Decimal.Parse(args(3)),
                         New IBSPI.ConsoleCustomerDisplay, dWeightKg) Then
            Console.WriteLine($"Done: {dWeightKg} kg")
        Else
            Console.WriteLine("Cancelled")
        End If
    End Sub
End Module
