' Stand-in for the maker's Windows Forms control library (NORVORA), which is not to be had:
' the controls and members that the plug-in's form uses, on plain Windows Forms controls.
Imports System.Runtime.CompilerServices

Namespace Global.NORVORA

    Public Class User
        <Flags>
        Public Enum UserLevelFlag
            None = 0
        End Enum
    End Class

    Public Class myBaseForm
        Inherits Form

        Public Enum enumFormSecurityLevel
            None
        End Enum

        Public Property SecurityLevel As enumFormSecurityLevel = enumFormSecurityLevel.None
        Public Property UserLevel As User.UserLevelFlag
    End Class

    Public Class myCommonButton
        Inherits Button

        Public Enum enumCommonButtons
            Done
            Cancel
        End Enum

        Private _CommonButtonText As enumCommonButtons
        ''' <summary>The common button this is; its caption follows.</summary>
        Public Property CommonButtonText As enumCommonButtons
            Get
                Return _CommonButtonText
            End Get
            Set(value As enumCommonButtons)
                _CommonButtonText = value
                Text = value.ToString()
            End Set
        End Property
    End Class

    Public Class myTextBox
        Inherits TextBox

        Public Class TextTypeSettings
            Public Property Accuracy As Integer
            Public Property RegExOnLine As String
            Public Property Type As String
        End Class

        Public ReadOnly Property TextType As New TextTypeSettings

        ''' <summary>A frozen box only shows its text.</summary>
        Public Property Freeze As Boolean
            Get
                Return [ReadOnly]
            End Get
            Set(value As Boolean)
                [ReadOnly] = value
            End Set
        End Property
    End Class

    Public Class myLabel
        Inherits Label
    End Class

    Public Class myProgressBar
        Inherits ProgressBar
    End Class

    Public Class myComboBox
        Inherits ComboBox
    End Class

    Public Module StringExtensions
        <Extension>
        Public Function IsNullOrEmpty(value As String) As Boolean
            Return String.IsNullOrEmpty(value)
        End Function
    End Module

End Namespace
