' A weighing dialog that reads a scale over a serial port and shows the weight next to an item
' description, unit price and total value. On load it sets which fields are visible, opens the
' port from the oPI settings, notifies the customer display plugin and starts a 200 ms polling
' timer. Each tick reads the waiting characters, and ParseData joins them into frames and pulls a
' weight out. A parsed weight is written to txtWeight, whose TextChanged handler recomputes the
' total and notifies the plugin again. oPI must be set before the form loads, because
' InitializeCom reads its settings; closing stops the timer and releases the port.
Imports NORVORA.StringExtensions
Imports System.Timers
Imports System.ComponentModel
Imports System.IO.Ports
Public Class frmGetWeight
    Inherits NORVORA.myBaseForm
    Implements IBSPI.iCDWeightDisplay

    'Declarations
    Public Property oPI As PI = Nothing
    Public Property oTransaction As TELLERIO_DAL.Transaction2 = Nothing
    Public Property ItemDesc As String Implements IBSPI.iCDWeightDisplay.ItemDesc
        Get
            Return txtItemDescription.Text
        End Get
        Set(value As String)
            txtItemDescription.Text = value
            SetTextVisibility()
        End Set
    End Property
    Public Property UnitPrice As Decimal
        Get
            Return txtUnitPrice.Text
        End Get
        Set(value As Decimal)
            txtUnitPrice.Text = value
            SetTextVisibility()
        End Set
    End Property
    Public ReadOnly Property Weight As String Implements IBSPI.iCDWeightDisplay.Weight
        Get
            Return txtWeight.Text
        End Get
    End Property

    Public ReadOnly Property TotValue As String Implements IBSPI.iCDWeightDisplay.TotValue
        Get
            Return txtTotValue.Text
        End Get
    End Property

    Public Property oCDPlugin As IBSPI.iCustomerDisplay Implements IBSPI.iCDWeightDisplay.oCDPlugin

    ''' <summary>
    ''' Supplies the interface's UnitPrice member as the raw box text, while the form's own public
    ''' UnitPrice stays a Decimal.
    ''' </summary>
    Private ReadOnly Property CDUnitPriceText As String Implements IBSPI.iCDWeightDisplay.UnitPrice
        Get
            Return txtUnitPrice.Text
        End Get
    End Property

    Private Sub SetTextVisibility()
        ' With a price of 0 and an empty description the description, price, total and both labels
        ' are hidden; a nonzero price or any description shows all five.
        Dim bVisibility As Boolean = (UnitPrice <> 0) Or (ItemDesc <> "")
        txtItemDescription.Visible = bVisibility
        lblKgAt.Visible = bVisibility
        txtUnitPrice.Visible = bVisibility
        lblEqual.Visible = bVisibility
        txtTotValue.Visible = bVisibility
    End Sub

    'Computation
    Private Sub txtWeight_TextChanged(sender As Object, e As EventArgs) Handles txtWeight.TextChanged
        ' Text that does not parse counts as 0, so the total falls to 0 instead of throwing. For
        ' example, a weight of 1.5 and a unit price of 2 give a total of 3.0.
        Dim dWeight As Decimal = 0
        If Not Decimal.TryParse(txtWeight.Text, dWeight) Then
            dWeight = 0
        End If

        Dim dUnitPrice As Decimal = 0
        If Not Decimal.TryParse(txtUnitPrice.Text, dUnitPrice) Then
            dUnitPrice = 0
        End If

        txtTotValue.Text = dUnitPrice * dWeight

        ' The plugin is told about every weight change and gets the form itself, so it can read
        ' the current values through the interface.
        If (oCDPlugin IsNot Nothing) Then
            oCDPlugin.DisplayPOSEvent(IBSPI.enumCDMessageType.GetWeight, Me)
        End If

    End Sub

    Private Sub frmGetWeight_Load(sender As Object, e As EventArgs) Handles Me.Load
        Trace.WriteLine("Loading form ...", "GetWeight")
        SetTextVisibility()

        InitializeCom()

        If (oCDPlugin IsNot Nothing) Then
            oCDPlugin.DisplayPOSEvent(IBSPI.enumCDMessageType.GetWeight, Me)
        End If

        _tmrReadWeight.Start()
    End Sub

    ''' <summary>
    ''' This System.Timers.Timer raises Elapsed on a thread-pool thread, which is why every control
    ''' update in ReadComData goes through Invoke.
    ''' </summary>
    Private WithEvents _tmrReadWeight As Timer = New Timer(200)
    Private Sub ReadComData() Handles _tmrReadWeight.Elapsed
        ' Stopped on entry and restarted in Finally so ticks never overlap, even when reading
        ' fails; not restarted once the dialog has closed the port.
        _tmrReadWeight.Stop()
        Try
            ' The progress bar drops to 0 at the start of a tick and fills at its end, so it shows
            ' each poll finishing.
            pbRefresh.Invoke(Sub()
                                 pbRefresh.Value = 0
                             End Sub)

            If (oSerial IsNot Nothing AndAlso oSerial.IsOpen) Then
                Trace.WriteLine("Reading COM data ...", "GetWeight")

                Dim strData As String = oSerial.ReadExisting()
                If Not strData.IsNullOrEmpty() Then
                    If ParseData(strData) Then
                        txtWeight.Invoke(Sub()
                                             txtWeight.Text = dWeightKg
                                         End Sub)
                    End If
                End If
            End If

            pbRefresh.Invoke(Sub()
                                 pbRefresh.Value = pbRefresh.Maximum
                             End Sub)
        Catch ex As Exception
            Trace.WriteLine($"Reading COM data failed: {ex.Message}", "GetWeight")
        Finally
            If oSerial IsNot Nothing Then _tmrReadWeight.Start()
        End Try

    End Sub

#Region "COM"
    Private oSerial As SerialPort = Nothing
    Private strSerialData As String = ""
    '
    Private strAccBufferData As String = ""
    ''' <summary>
    ''' Written only by ParseData, it keeps the last good weight between frames and reads.
    ''' </summary>
    Public dWeightKg As Decimal = 0

    Private Function ParseData(strBufferData As String) As Boolean
        Dim bParsed As Boolean = False

        ' A Chr(1) throws away whatever was gathered and starts a new frame; text without one is
        ' appended, so a frame split across two reads is joined.
        For Each ch In strBufferData
            If (ch = Chr(&H1)) Then
                strAccBufferData = ""
            End If

            strAccBufferData &= ch
        Next
        Trace.WriteLine($"Accumulated buffer data: {strAccBufferData}", "GetWeight")

        'If complete buffer data
        If strAccBufferData.StartsWith(Chr(&H1)) AndAlso
            strAccBufferData.EndsWith(Chr(&H0)) Then
            Trace.WriteLine($"Raw buffer data: {strBufferData}", "GetWeight")
            ' The weight is the 7 characters starting at index 3 of the frame; a complete frame
            ' shorter than 10 characters throws here, and ReadComData's Try traces that and
            ' restarts the timer.
            ' A weight field that is not a number keeps the last weight.
            Dim dParsed As Decimal
            ' For an 11-character frame Chr(1) & "xx" & "001.250" & Chr(0), Substring(3, 7) gives
            ' "001.250", which parses to 1.250.
            bParsed = Decimal.TryParse(strAccBufferData.Substring(3, 7), dParsed)
            If bParsed Then dWeightKg = dParsed
            Trace.WriteLine($"Weight: {dWeightKg.ToString}", "GetWeight")
        End If

        Return bParsed
    End Function

    Private Sub InitializeCom()
        Trace.WriteLine($"Setting COM: COM{oPI._Settings.COMPort}, {oPI._Settings.BaudeRate}", "GetWeight")
        ' A port setting of 3 opens "COM3"; if Open throws, the exception leaves Load before the
        ' timer is started.
        oSerial = New SerialPort($"COM{oPI._Settings.COMPort}", oPI._Settings.BaudeRate)
        oSerial.Open()
    End Sub

    Private Sub CloseCom()
        If oSerial IsNot Nothing Then
            If oSerial.IsOpen Then
                oSerial.Close()
            End If
            oSerial.Dispose()
        End If
        oSerial = Nothing
    End Sub

    Private Sub frmGetWeight_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Stops reading and releases the port so the next dialog can open it again.
        _tmrReadWeight.Stop()
        CloseCom()
    End Sub
#End Region
End Class
