' Stand-in for the host's plug-in interfaces (IBSPI), which are not to be had: the customer
' display plug-in and what a weighing dialog shows on it.
Namespace Global.IBSPI

    Public Enum enumCDMessageType
        GetWeight
    End Enum

    Public Interface iCustomerDisplay
        Sub DisplayPOSEvent(MessageType As enumCDMessageType, oData As Object)
    End Interface

    Public Interface iCDWeightDisplay
        Property ItemDesc As String
        ReadOnly Property Weight As String
        ReadOnly Property TotValue As String
        ReadOnly Property UnitPrice As String
        Property oCDPlugin As iCustomerDisplay
    End Interface

End Namespace
