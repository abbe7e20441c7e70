' Stand-in for the host's customer display plug-in: prints what each GetWeight event shows.
Namespace Global.IBSPI

    Public Class ConsoleCustomerDisplay
        Implements iCustomerDisplay

        Public Sub DisplayPOSEvent(MessageType As enumCDMessageType, oData As Object) Implements iCustomerDisplay.DisplayPOSEvent
            Dim oWeight As iCDWeightDisplay = oData
            Console.WriteLine($"{MessageType}: {oWeight.ItemDesc} {oWeight.Weight} kg @ {oWeight.UnitPrice} = {oWeight.TotValue}")
        End Sub
    End Class

End Namespace
