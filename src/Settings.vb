''' <summary>
''' The plug-in's settings: the scale's COM port number (3 opens "COM3") and its baud rate.
''' </summary>
Public Class Settings
    Public COMPort As Integer = 1
    Public BaudeRate As Integer = 9600
End Class
