Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Text
Imports IBSPI
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Weighs items through PI as the host does, on the scale stand-in's cable linked as COM3 in the
''' current folder (tests/run). A test plays the scale by writing frames into COM3.scale, presses
''' the open dialog's buttons, and records the GetWeight events as the host's customer display.
''' </summary>
Public Class WeighingTests
    Implements iCustomerDisplay

    ' Each GetWeight event: ItemDesc, Weight, UnitPrice, TotValue.
    Private ReadOnly _Events As New List(Of String())
    ''' <summary>
    ''' The dialog that Weigh's script took from Application.OpenForms; it still points at the
    ''' closed dialog after Weigh returns, which is how a test can read that dialog's read timer
    ''' afterwards.
    ''' </summary>
    Private _Dialog As Form

    ''' <summary>
    ''' The dialog calls this as the customer display, possibly off the test thread, so entries are
    ''' added under the same lock that Weight takes; each entry keeps the order ItemDesc, Weight,
    ''' UnitPrice, TotValue, so index 1 is the weight and index 3 the total.
    ''' </summary>
    Public Sub DisplayPOSEvent(MessageType As enumCDMessageType, oData As Object) Implements iCustomerDisplay.DisplayPOSEvent
        Dim oWeight As iCDWeightDisplay = oData
        SyncLock _Events
            _Events.Add({oWeight.ItemDesc, oWeight.Weight, oWeight.UnitPrice, oWeight.TotValue})
        End SyncLock
    End Sub

    ''' <summary>Weighs through PI on COM3 while Script plays the scale and presses a button.</summary>
    Private Function Weigh(ItemDesc As String, UnitPrice As Decimal, Script As Action, ByRef dWeightKg As Decimal) As Boolean
        ' A fresh PI for each call, so each weighing opens its own dialog on COM3; the baud rate
        ' stays at the Settings default of 9600.
        Dim oPI As New PI
        oPI._Settings.COMPort = 3
        ' Cleared before the dialog opens so that _Events(0) is this weighing's load event and not
        ' one left from an earlier test.
        _Events.Clear()
        ' The script needs its own thread because GetWeight blocks this thread in ShowDialog until
        ' a button closes the dialog.
        Dim oScript As Task = Task.Run(Sub()
                                           ' Waits up to ten seconds for the dialog; index 0
                                           ' assumes it is the only open form.
                                           WaitFor(Function() Application.OpenForms.Count > 0)
                                           _Dialog = Application.OpenForms(0)
                                           Try
                                               Script()
                                           Catch
                                               ' If the script fails, the dialog is cancelled so
                                               ' that ShowDialog returns and GetWeight unblocks;
                                               ' the rethrow lets oScript.Wait raise the error, so
                                               ' the test fails instead of hanging.
                                               Press(_Dialog.CancelButton)
                                               Throw
                                           End Try
                                       End Sub)
        Dim bDone As Boolean = oPI.GetWeight(New TELLERIO_DAL.Transaction2, ItemDesc, UnitPrice, Me, dWeightKg)
        ' Waited for only after GetWeight returns, so that an exception from the script reaches
        ' the test.
        oScript.Wait()
        Return bDone
    End Function

    Private Sub Press(oButton As IButtonControl)
        ' BeginInvoke posts the click to the dialog's UI thread without waiting for it to run.
        _Dialog.BeginInvoke(Sub() oButton.PerformClick())
    End Sub

    Private ReadOnly Property Weight As String
        Get
            SyncLock _Events
                ' The weight from the latest event, or Nothing before any event has arrived.
                Return _Events.LastOrDefault()?(1)
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Polls every 100 ms and throws TimeoutException after ten seconds; Tick runs before each
    ''' sleep, which is how Show resends its frame on every poll.
    ''' </summary>
    Private Shared Sub WaitFor(bCondition As Func(Of Boolean), Optional Tick As Action = Nothing)
        Dim tmEnd As DateTime = DateTime.Now.AddSeconds(10)
        Do Until bCondition()
            If DateTime.Now > tmEnd Then Throw New TimeoutException()
            Tick?.Invoke()
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>
    ''' FileMode.Open never creates the file, so COM3.scale must already exist in the current
    ''' folder; each call opens and closes it again.
    ''' </summary>
    Private Shared Sub Send(strData As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(strData)
        Using oScale As New FileStream("COM3.scale", FileMode.Open, FileAccess.Write)
            oScale.Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    Private Shared Function Frame(strWeight As String) As String
        ' For example, "1.250" becomes 0x01, "ST", "  1.250", then 0x00, with the weight
        ' right-aligned in seven characters.
        Return Chr(1) & "ST" & strWeight.PadLeft(7) & Chr(0)
    End Function

    ''' <summary>Sends the weight as a scale does, until the dialog shows it.</summary>
    Private Sub Show(strWeight As String)
        ' Resends the frame until the dialog reports this weight as the latest event; the pause
        ' gives the dialog time to settle before the script's next step.
        WaitFor(Function() Weight = strWeight, Sub() Send(Frame(strWeight)))
        Thread.Sleep(300)
    End Sub

    ''' <summary>
    ''' readlink from the C library reads a symbolic link's target, so PortIsOpen works only where
    ''' libc and /proc are available; it returns a byte count without a terminating zero, or a
    ''' negative value on error.
    ''' </summary>
    <DllImport("libc")>
    Private Shared Function readlink(path As String, buf As Byte(), bufsiz As IntPtr) As IntPtr
    End Function

    Private Shared Function LinkTarget(path As String) As String
        Dim buf(255) As Byte
        ' Targets longer than the 256-byte buffer come back truncated.
        Dim n As Integer = readlink(path, buf, New IntPtr(buf.Length)).ToInt32()
        Return If(n < 0, "", Encoding.ASCII.GetString(buf, 0, n))
    End Function

    ''' <summary>Whether this process holds the plug-in's end of the cable open.</summary>
    Private Shared Function PortIsOpen() As Boolean
        Dim strPort As String = LinkTarget("COM3")
        ' True when any of this process's file descriptors links to the same target as COM3.
        Return Directory.GetFileSystemEntries("/proc/self/fd").Any(Function(fd) LinkTarget(fd) = strPort)
    End Function

    <Fact>
    Public Sub WeighsAnItemAndHandsBackTheWeightOnDone()
        Dim dWeightKg As Decimal
        Assert.True(Weigh("Apples", 4, Sub()
                                           Show("1.250")
                                           Press(_Dialog.AcceptButton)
                                       End Sub, dWeightKg))
        Assert.Equal(1.25D, dWeightKg)
        ' The first event is the load event, which shows weight "0.000" and the price as given.
        Assert.Equal({"Apples", "0.000", "4"}, _Events(0).Take(3))
    End Sub

    <Fact>
    Public Sub ReadsEachNewWeightFromTheSettingsPort()
        Dim dWeightKg As Decimal
        Weigh("Apples", 4, Sub()
                               Show("1.250")
                               Show("2.500")
                               Press(_Dialog.AcceptButton)
                           End Sub, dWeightKg)
        Assert.Equal(2.5D, dWeightKg)
    End Sub

    <Fact>
    Public Sub TotalIsUnitPriceTimesWeightOnEachChange()
        Weigh("Apples", 4, Sub()
                               Show("1.250")
                               Show("2.500")
                               Press(_Dialog.CancelButton)
                           End Sub, 0)
        ' Skip(1) drops the load event; 4 × 1.250 = 5.000 and 4 × 2.500 = 10.000.
        Assert.Equal({"5.000", "10.000"}, _Events.Skip(1).Select(Function(e) e(3)))
    End Sub

    <Fact>
    Public Sub CustomerDisplayGetsAnEventOnLoadAndOnEachWeightChange()
        Weigh("Apples", 4.5D, Sub()
                                  ' Show sends the same frame more than once: no event for those.
                                  Show("1.250")
                                  Press(_Dialog.AcceptButton)
                              End Sub, 0)
        ' 4.5 × 1.250 gives total "5.6250"; the load event shows a zero total.
        Assert.Equal({({"Apples", "0.000", "4.5", "0.000"}), ({"Apples", "1.250", "4.5", "5.6250"})}, _Events)
    End Sub

    <Fact>
    Public Sub CancelHandsBackNoWeightAndReleasesThePortAndReadTimer()
        Dim dWeightKg As Decimal
        Assert.False(Weigh("Apples", 4, Sub()
                                            Show("1.250")
                                            Press(_Dialog.CancelButton)
                                        End Sub, dWeightKg))
        Assert.Equal(0D, dWeightKg)
        Assert.False(PortIsOpen())
        ' Read by reflection from the cancelled dialog before the second Weigh replaces _Dialog.
        Dim oReadTimer As Timers.Timer = _Dialog.GetType().GetProperty("_tmrReadWeight", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(_Dialog)
        Assert.True(Weigh("Apples", 4, Sub()
                                           Show("2.500")
                                           Press(_Dialog.AcceptButton)
                                       End Sub, dWeightKg))
        Assert.Equal(2.5D, dWeightKg)
        ' The cancelled dialog's read timer stays stopped, even once a read it left waiting ends.
        Assert.False(oReadTimer.Enabled)
    End Sub

    <Fact>
    Public Sub ParseDataJoinsCutFramesAndKeepsTheLastWeightOnBadOnes()
        Dim dWeightKg As Decimal
        Weigh("Apples", 4, Sub()
                               Show("0.500")
                               ' Bytes before a 0x01 are dropped.
                               Send("junk" & Frame("1.250"))
                               WaitFor(Function() Weight = "1.250")
                               ' A frame cut over two reads is joined.
                               Send(Chr(1) & "ST  2.")
                               ' The pause makes the two halves arrive in separate reads.
                               Thread.Sleep(500)
                               Send("500" & Chr(0))
                               WaitFor(Function() Weight = "2.500")
                               ' No closing 0x00 yet, then a weight that is not a number.
                               Send(Chr(1) & "ST  3.000")
                               Thread.Sleep(500)
                               Send(Frame("-------"))
                               Thread.Sleep(500)
                               Press(_Dialog.AcceptButton)
                           End Sub, dWeightKg)
        ' Neither the frame left open at "3.000" nor the non-number frame changes the shown
        ' weight, so it stays 2.500.
        Assert.Equal("2.500", _Events.Last()(1))
        Assert.Equal(2.5D, dWeightKg)
    End Sub

    ''' <summary>Whether the description, "kg @", price, "=" and total show.</summary>
    Private Function ShownTexts(ItemDesc As String, UnitPrice As Decimal) As Boolean()
        Dim bShown As Boolean() = Nothing
        Weigh(ItemDesc, UnitPrice, Sub()
                                       ' Controls are read through Invoke on the UI thread; the
                                       ' wait for Visible matters because a child control reports
                                       ' Visible as False while its form is hidden.
                                       WaitFor(Function() _Dialog.Invoke(Function() _Dialog.Visible))
                                       ' Find searches nested containers too; (0) takes for
                                       ' granted that each name exists.
                                       bShown = _Dialog.Invoke(Function() {"txtItemDescription", "lblKgAt", "txtUnitPrice", "lblEqual", "txtTotValue"}.
                                           Select(Function(strName) _Dialog.Controls.Find(strName, True)(0).Visible).ToArray())
                                       Press(_Dialog.CancelButton)
                                   End Sub, 0)
        Return bShown
    End Function

    <Fact>
    Public Sub PriceAndTotalShowOnlyWithAnItemOrAPrice()
        ' An empty description with a zero price hides all five texts, and either one alone shows
        ' them all.
        Assert.Equal({False, False, False, False, False}, ShownTexts("", 0))
        Assert.Equal({True, True, True, True, True}, ShownTexts("Apples", 0))
        Assert.Equal({True, True, True, True, True}, ShownTexts("", 4))
    End Sub
End Class
