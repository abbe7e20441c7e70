' Stand-in for the host's data layer (TELLERIO_DAL), which is not to be had: the transaction
' that the host hands to the plug-in. The plug-in only carries it.
Namespace Global.TELLERIO_DAL

    Public Class Transaction2
    End Class

End Namespace
