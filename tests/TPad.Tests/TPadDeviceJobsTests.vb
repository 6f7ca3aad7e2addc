Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports T_Pad
Imports Xunit

''' <summary>The T-Pad program's device jobs against the stand-in, then the rules they rest on.</summary>
<Collection("Device")>
Public Class TPadDeviceJobsTests
    ''' <summary>
    ''' The one Device that xUnit shares across the "Device" collection, so its socat link, device
    ''' process and Output queue carry over from test to test unless Forget drains them.
    ''' </summary>
    Private ReadOnly dev As Device

    ''' <summary>
    ''' xUnit builds a new instance for each test and passes in that shared fixture.
    ''' </summary>
    Public Sub New(ByVal device As Device)
        dev = device
    End Sub

    ' ---- helpers ----

    ''' <summary>Connects the program's way, runs the job on the UI thread, then disconnects and hides the form.</summary>
    Private Sub WithDevice(ByVal job As Action(Of frmMain))
        ' The whole job runs in one OnUi call, so the form is touched only from the UI thread. An
        ' assertion that fails inside is caught there and rethrown on the test thread.
        OnUi(Sub()
                 Dim frm As frmMain = TPadDeviceLinkTests.Connect(dev)
                 Try
                     ' The condition is never true, so this pumps UI messages for the full 300 ms
                     ' and lets the connect's queued work run before the job starts. The False
                     ' result is ignored.
                     WaitFor(Function() False, 300)
                     job(frm)
                 Finally
                     ' This runs even when the job throws, so a failed test does not leave the
                     ' link connected for the next test.
                     frm.cmdDisconnect.PerformClick()
                     frm.Hide()
                 End Try
             End Sub)
    End Sub

    ''' <summary>A click on a box as a person gives it: the box toggles, then its Click handler runs.</summary>
    Private Shared Sub Click(ByVal box As CheckBox)
        ' Calling the protected OnClick runs CheckBox's own click path, which toggles Checked
        ' first and then raises Click. Setting Checked directly would raise only CheckedChanged
        ' and skip the program's Click handler.
        GetType(CheckBox).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Clicking toggles, so the box must be unticked beforehand or the first assertion fails. The
    ''' device check then waits up to 3 s for a line containing "MODE n".
    ''' </summary>
    Private Sub Mode(ByVal box As CheckBox, ByVal n As Integer)
        Click(box)
        Assert.True(box.Checked)
        Assert.True(DeviceSaid("MODE " & n), "device not in mode " & n)
    End Sub

    ''' <summary>Answers the next modal window from a timer (it closes it); returns its caption and texts.</summary>
    Private Shared Function OnNextModal(Optional ByVal answer As Action(Of Form) = Nothing, Optional ByVal result As DialogResult = DialogResult.No) As List(Of String)
        ' The list is returned empty. Callers either poll its Count through WaitFor or read it
        ' after a call that has blocked in the modal loop.
        Dim seen As New List(Of String)
        ' This is a Windows Forms timer, so Tick runs on the UI thread even while a ShowDialog
        ' loop is pumping. That is how it reaches a window the code under test is waiting on.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal AndAlso f.Visible Then
                                       ' Stopping on the first modal form means one call answers
                                       ' exactly one window. An answer action that calls
                                       ' OnNextModal again arms the next one.
                                       t.Stop()
                                       ' Holds the caption, then every descendant's text, joined
                                       ' by "|". A box captioned "Current Mode" therefore yields
                                       ' an entry starting "Current Mode|".
                                       seen.Add(f.Text & "|" & String.Join("|", AllText(f)))
                                       If answer IsNot Nothing Then answer(f)
                                       ' If the answer action already hid the form, the result is
                                       ' left alone. Otherwise, setting DialogResult ends the
                                       ' modal loop with that result, which is No by default.
                                       If f.Visible Then f.DialogResult = result
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Return seen
    End Function

    ''' <summary>
    ''' Walks depth first, adding each child's text before its own children's. The root's own Text
    ''' is not included.
    ''' </summary>
    Private Shared Function AllText(ByVal c As Control) As List(Of String)
        Dim texts As New List(Of String)
        For Each child As Control In c.Controls
            texts.Add(child.Text)
            texts.AddRange(AllText(child))
        Next
        Return texts
    End Function

    Private Function DeviceSaid(ByVal text As String, Optional ByVal ms As Integer = 3000) As Boolean
        ' Matches a substring of any line still queued, including replies from earlier in the
        ' test. Callers run Forget first when only new traffic may count. It pumps UI events while
        ' it waits and returns False after ms.
        Return WaitFor(Function() dev.Output.Any(Function(l) l.Contains(text)), ms)
    End Function

    Private Sub Forget()
        Dim l As String = Nothing
        ' TryDequeue returns False once the queue is empty, which ends the loop with Output
        ' drained.
        Do While dev.Output.TryDequeue(l)
        Loop
    End Sub

    Private Shared Function TempFile(ByVal name As String) As String
        ' The process id keeps names from separate test runs apart. Callers delete the files in
        ' Finally.
        Return Path.Combine(Path.GetTempPath(), "tpad-jobs-" & Process.GetCurrentProcess().Id & "-" & name)
    End Function

    ' ---- jobs ----

    <Fact>
    Public Sub ModesReachTheDeviceAndTheCurrentModeIsShown()
        WithDevice(Sub(frm)
                       Mode(frm.chkMode3, 3)
                       ' Armed before the click because PerformClick does not return until the
                       ' timer has closed the box.
                       Dim seen As List(Of String) = OnNextModal()
                       frm.ShowCurrentModeToolStripMenuItem.PerformClick()
                       Assert.True(WaitFor(Function() seen.Count > 0), "no current-mode box")
                       Assert.StartsWith("Current Mode|", seen(0))
                       ' Reads frmMain's private strDialogText by reflection to check the exact
                       ' text the box was given for mode 3.
                       Assert.Equal("Mode 3 Serial VCP & Keyboard HID: Orange LED", CStr(GetType(frmMain).GetField("strDialogText", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)))
                   End Sub)
    End Sub

    <Fact>
    Public Sub OutputLinesGoOutAsCharactersOrAHexPortByte()
        WithDevice(Sub(frm)
                       Mode(frm.chkMode6, 6)
                       ' Clearing every line first makes the port byte start at 00. Forget then
                       ' stops the C1 check from matching older output.
                       frm.cmdClearAllTTLLines.PerformClick()
                       Assert.True(DeviceSaid("PC>  00"))
                       Forget()
                       Click(frm.chkTTLr1)
                       Click(frm.chkTTLr13)
                       Click(frm.chkTTLr5)
                       ' Bits 7 (line 5), 6 (line 13) and 0 (line 1).
                       Assert.True(DeviceSaid("PC>  C1"), "no port byte C1: " & String.Join(" / ", dev.Output))
                       Assert.True(DeviceSaid("(TTL out lines on: 5 13 1)"))
                       ' In mode 3 each line goes out on its own as on or off text instead of as a
                       ' port byte.
                       Mode(frm.chkMode3, 3)
                       Click(frm.chkTTLr12)
                       Assert.True(DeviceSaid("(TTL out line 12 on)"))
                       ' A second click toggles the same box back off.
                       Click(frm.chkTTLr12)
                       Assert.True(DeviceSaid("(TTL out line 12 off)"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub DeviceInputsLightThePreviewInModes236()
        WithDevice(Sub(frm)
                       Mode(frm.chkMode3, 3)
                       ' Each press or release is a command written to the device process's
                       ' standard input, followed by a 50 ms pause.
                       dev.Type("press b3")
                       dev.Type("press opto1")
                       Assert.True(WaitFor(Function() frm.ledTTLr3.Value AndAlso frm.ledOpto1.Value), "mode 3 preview")
                       Assert.True(frm.swiButton3.Value)
                       ' Released before changing mode, so later modes start with no input held.
                       dev.Type("release b3")
                       dev.Type("release opto1")
                       Mode(frm.chkMode2, 2)
                       dev.Type("press b4")
                       Assert.True(WaitFor(Function() frm.ledTTLr4.Value), "mode 2 preview")
                       dev.Type("release b4")
                       Assert.True(WaitFor(Function() Not frm.ledTTLr4.Value), "mode 2 release")
                       Mode(frm.chkMode6, 6)
                       dev.Type("press b1")
                       dev.Type("press ttl")
                       dev.Type("press opto2")
                       ' A1 is 1010 0001: bit 7 for the port T line, bit 5 for opto 2 and bit 0
                       ' for button 1, matching the three presses.
                       Assert.True(WaitFor(Function() frm.txtPortInValue.Text = "A1"), "mode 6 port value " & frm.txtPortInValue.Text)
                       Assert.True(frm.swiButton1.Value, "button 1")
                       Assert.True(frm.ledTTLr14.Value, "led 14")
                       Assert.True(frm.ledOpto2.Value, "opto 2")
                       ' Releases everything so the device is idle for the next test.
                       For Each i As String In {"b1", "ttl", "opto2"}
                           dev.Type("release " & i)
                       Next
                   End Sub)
    End Sub

    <Fact>
    Public Sub InputsFromTheSerialThreadAreShownOnTheUiThread()
        WithDevice(Sub(frm)
                       Mode(frm.chkMode3, 3)
                       ' The current thread here is OnUi's thread. shownOn records whichever
                       ' thread raised StateChanged.
                       Dim ui As Threading.Thread = Threading.Thread.CurrentThread, shownOn As Threading.Thread = Nothing
                       Dim seen As EventHandler = Sub() shownOn = Threading.Thread.CurrentThread
                       AddHandler frm.swiButton3.StateChanged, seen
                       Try
                           dev.Type("press b3")
                           Assert.True(WaitFor(Function() frm.swiButton3.Value), "no preview")
                           ' Passes only if the serial input reached swiButton3 by way of the UI
                           ' thread, not the thread that read the port.
                           Assert.Same(ui, shownOn)
                       Finally
                           RemoveHandler frm.swiButton3.StateChanged, seen
                           dev.Type("release b3")
                       End Try
                   End Sub)
    End Sub

    <Fact>
    Public Sub TimerIsResetAndRead()
        WithDevice(Sub(frm)
                       Mode(frm.chkMode3, 3)
                       frm.cmdReset.PerformClick()
                       ' About 700 ms pass between reset and read. The 100 to 5000 range in the
                       ' assertion allows for link and scheduling delay.
                       WaitFor(Function() False, 700)
                       frm.cmdReadTimer.PerformClick()
                       Assert.True(WaitFor(Function() frm.lblmSTimer.Text <> "0"), "no timer reply")
                       ' Strips group separators, so a label of "1,234" becomes 1234.
                       Dim ms As Long = CLng(frm.lblmSTimer.Text.Replace(",", ""))
                       Assert.InRange(ms, 100, 5000)
                   End Sub)
    End Sub

    <Fact>
    Public Sub PressesWhileRecordingBecomeRtlAndTpeRows()
        Dim rtl As String = TempFile("rec.rtl"), tpe As String = TempFile("rec.tpe")
        Try
            WithDevice(Sub(frm)
                           Mode(frm.chkMode3, 3)
                           ' What the file dialog of File, Choose would set.
                           strRecordRTLFilename = rtl
                           strRecordTPEFilename = tpe
                           ' PerformClick on a disabled ToolStrip item does nothing, so the button
                           ' is enabled first.
                           frm.ToolStripButtonRecordFile.Enabled = True
                           frm.ToolStripButtonRecordFile.PerformClick()
                           WaitFor(Function() False, 300)
                           dev.Type("press b2")
                           dev.Type("press vk")
                           dev.Type("release b2")
                           ' Three events (press b2, press vk, release b2) give three rows.
                           ' Release vk comes after Stop and is not recorded.
                           Assert.True(WaitFor(Function() intLineCounter = 3), "rows: " & intLineCounter)
                           frm.ToolStripButtonStopFile.PerformClick()
                           dev.Type("release vk")
                       End Sub)
            ' Read after WithDevice returns, once Stop has run and the form is disconnected.
            Dim rows() As String = File.ReadAllLines(rtl)
            Assert.Equal("[BBTKv2PRO ARM Firmware Version]", rows(2))
            Dim data As Integer = Array.IndexOf(rows, "[Data]")
            ' Counting the [Data] line itself, five lines remain: the marker, one more line, then
            ' the three event rows at data+2 to data+4.
            Assert.Equal(5, rows.Length - data)
            ' Column 2 is B2 and column 13 is the voice key. B2 alone is on in this row, both are
            ' on in the next, and the voice key alone in the last.
            Assert.Equal("01000000000000000000", rows(data + 2).Substring(0, 20))
            Assert.Equal("01000000000010000000", rows(data + 3).Substring(0, 20))
            Assert.Equal("00000000000010000000", rows(data + 4).Substring(0, 20))
            Dim ev() As String = File.ReadAllLines(tpe)
            Assert.Equal({"[START]", "[END]"}, {ev(0), ev(4)})
            Assert.Matches("^3,\d{4}/\d\d/\d\d [\d:.]+,[\d.]+,A R 2 \d+,00000000000010000000\d{12}$", ev(3))
            ' The Data Analyzer opens the recording: B2 (line 2) pressed once, the voice key (line 13) on once.
            OnUi(Sub()
                     AnalyzerOpenTests.OpenInAnalyzer(rtl)
                     Assert.Equal(1, The_TelviZo_T_Pad_Data_Analyzer_v1.Module1.intDataPointCounter(1))
                     Assert.Equal(1, The_TelviZo_T_Pad_Data_Analyzer_v1.Module1.intDataPointCounter(12))
                 End Sub)
        Finally
            File.Delete(rtl)
            File.Delete(tpe)
        End Try
    End Sub

    <Fact>
    Public Sub FileMenuRecordingTimesTheTpeFromItsStart()
        Dim rtl As String = TempFile("menu.rtl"), tpe As String = TempFile("menu.tpe")
        Try
            WithDevice(Sub(frm)
                           Mode(frm.chkMode3, 3)
                           strRecordRTLFilename = rtl
                           strRecordTPEFilename = tpe
                           frm.StartRecordingToXiDDataFileToolStripMenuItem.Enabled = True
                           frm.StartRecordingToXiDDataFileToolStripMenuItem.PerformClick()
                           WaitFor(Function() False, 300)
                           dev.Type("press b2")
                           Assert.True(WaitFor(Function() intLineCounter = 1), "rows: " & intLineCounter)
                           frm.StopRecordingToXiDDataFileToolStripMenuItem.PerformClick()
                           dev.Type("release b2")
                       End Sub)
            ' The third field of the first row after [START] is the elapsed value. It must fall
            ' within 0 to 5000, which means it is timed from when recording started.
            Dim elapsed As Double = Double.Parse(File.ReadAllLines(tpe)(1).Split(","c)(2), Globalization.CultureInfo.InvariantCulture)
            Assert.InRange(elapsed, 0, 5000)
        Finally
            File.Delete(rtl)
            File.Delete(tpe)
        End Try
    End Sub

    <Fact>
    Public Sub Mode4StoreIsUploaded()
        WithDevice(Sub(frm)
                       ' Three inputs are stored while in mode 4: press b1, press opto2 and
                       ' release b1.
                       Mode(frm.chkMode4, 4)
                       dev.Type("press b1")
                       dev.Type("press opto2")
                       dev.Type("release b1")
                       ' Unticking mode 4 uploads the store (DUMP); Re-Upload asks again.
                       Click(frm.chkMode4)
                       Assert.True(WaitFor(Function() frm.rtbReceive.Text.Contains("DONE")), "no upload")
                       frm.cmdUploadAgain.PerformClick()
                       Assert.True(WaitFor(Function() frm.rtbReceive.Text.Contains("DONE")), "no re-upload")
                       ' lines(1) holds the stored count, 3, and the events follow in order. Opto
                       ' 2 is reported on port C as input 2.
                       Dim lines() As String = frm.rtbReceive.Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                       Assert.Equal("3", lines(1))
                       Assert.StartsWith("A P 1 ", lines(2))
                       Assert.StartsWith("C P 2 ", lines(3))
                       Assert.StartsWith("A R 1 ", lines(4))
                   End Sub)
    End Sub

    <Fact>
    Public Sub OptoSweepSetsTheThresholdFromTheSensorLevel()
        WithDevice(Sub(frm)
                       ' The second level is sent by the background thread below because the UI
                       ' thread is blocked inside the sweep click while it runs.
                       dev.Type("level opto1 20")
                       ' Over the black patch light 20 switches at 236; over white (200) at 53:
                       ' 236 - (236 - 53) / 2.5 = 162.8, so 163.
                       Dim whiteLater As New Threading.Thread(Sub()
                                                                  Dim sw As Stopwatch = Stopwatch.StartNew()
                                                                  ' Waits up to 20 s for the exact line "dev> 1"
                                                                  ' before switching to the white level. Forget runs
                                                                  ' before Start so that an older "dev> 1" cannot
                                                                  ' trigger it.
                                                                  Do Until dev.Output.Any(Function(l) l = "dev> 1") OrElse sw.ElapsedMilliseconds > 20000
                                                                      Threading.Thread.Sleep(20)
                                                                  Loop
                                                                  dev.Type("level opto1 200")
                                                              End Sub)
                       ' Answers the modal window that cmdShowOpto opens. The next call answers
                       ' the one opened during the probe.
                       OnNextModal()
                       frm.cmdShowOpto.PerformClick()
                       Forget()
                       whiteLater.Start()
                       Dim seen As List(Of String) = OnNextModal()
                       frm.cmdNewOptoProbe1.PerformClick()
                       Assert.Equal("236", frm.txtOpto1Black.Text)
                       Assert.Equal("53", frm.txtOpto1White.Text)
                       Assert.Equal("163", frm.txtCurentOpto1Threshold.Text)
                       ' The computed threshold goes to the device as "AAO1 163", and Save then
                       ' sends SAVS.
                       Assert.True(DeviceSaid("PC>  AAO1 163"))
                       frm.cmdSaveOpto1.PerformClick()
                       Assert.True(DeviceSaid("PC>  SAVS"))
                       ' The calibration window is the shared default instance and would otherwise
                       ' stay shown into later tests.
                       T_Pad.My.MyProject.Forms.frmOptoCalibration.Hide()
                   End Sub)
    End Sub

    <Fact>
    Public Sub TestOptoSweepProbesEachBlackLevel()
        WithDevice(Sub(frm)
                       ' Light 250 switches at 6 over black; light 0 over white at 253: (6 - 253) / 2 + 253 = 129.5, so 130.
                       ' A reply read one step late gives 8 and 251 or 253, which also makes 130.
                       dev.Type("level opto1 250")
                       Forget()
                       Dim whiteLater As New Threading.Thread(Sub()
                                                                  Dim sw As Stopwatch = Stopwatch.StartNew()
                                                                  Do Until dev.Output.Any(Function(l) l = "dev> 1") OrElse sw.ElapsedMilliseconds > 20000
                                                                      Threading.Thread.Sleep(20)
                                                                  Loop
                                                                  dev.Type("level opto1 0")
                                                              End Sub)
                       whiteLater.Start()
                       OnNextModal()
                       ' Press is used instead of PerformClick because Button.PerformClick does
                       ' nothing when the button cannot be selected, for example when it is
                       ' hidden.
                       Press(frm.cmdAdjustOptoTEST)
                       ' The black level may be 6, or 7 to 8 when a reply is read a step late.
                       Assert.InRange(CInt(frm.txtOpto1Black.Text), 6, 8)
                       Assert.Equal("130", frm.txtCurentOpto1Threshold.Text)
                       Assert.True(DeviceSaid("PC>  AAO1 130"))
                       T_Pad.My.MyProject.Forms.frmOptoCalibration.Hide()
                   End Sub)
    End Sub

    <Fact>
    Public Sub ThresholdEditIsSentAfterAnOptoAdjustmentThatSetNone()
        WithDevice(Sub(frm)
                       ' Adjustments started without a connection do nothing.
                       Dim value As Integer = 120
                       ' Each adjustment is pressed while disconnected, then the link is
                       ' reconnected. Values 121 to 124 differ each round, so every DeviceSaid
                       ' check can be met only by the new send.
                       For Each b As Button In {frm.cmdAdjustOptoBBTKv3, frm.cmdAdjustOptoTEST, frm.cmdNewManualOpto1, frm.cmdNewOptoProbe1}
                           frm.cmdDisconnect.PerformClick()
                           Press(b)
                           TPadDeviceLinkTests.Connect(dev)
                           value += 1
                           ThresholdIsSent(frm, value)
                       Next
                       ' Cancel at the black patch prompt of the manual adjustment.
                       OnNextModal(Sub(f) OnNextModal(Nothing, DialogResult.Cancel))
                       Press(frm.cmdNewManualOpto1)
                       ' 130 differs from the earlier values, so the check is met only by this
                       ' send.
                       ThresholdIsSent(frm, 130)
                   End Sub)
    End Sub

    ''' <summary>A click on a button as a person gives it, wherever the button sits.</summary>
    Private Shared Sub Press(ByVal b As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(b, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Sets opto 1's threshold box and releases the mouse on it, as after using its arrows.</summary>
    Private Sub ThresholdIsSent(ByVal frm As frmMain, ByVal value As Integer)
        Forget()
        ' Setting Value alone is not what sends the threshold. The send follows the mouse-up,
        ' raised here through Control's protected OnMouseUp.
        frm.numOpto1Threshold.Value = value
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.numOpto1Threshold, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Assert.True(DeviceSaid("PC>  AAO1 " & value), "threshold " & value & " not sent")
    End Sub

    <Fact>
    Public Sub VoiceKeyLedFollowsTheSoundLevel()
        WithDevice(Sub(frm)
                       dev.Type("level vk 100")
                       ' cmdSetVK starts the voice key adjustment, during which ledVK tracks the
                       ' level the device process reports. cmdDoneVKAdjust ends it.
                       frm.cmdSetVK.PerformClick()
                       Assert.True(WaitFor(Function() frm.ledVK.Value), "VK led not on")
                       dev.Type("level vk 10")
                       Assert.True(WaitFor(Function() Not frm.ledVK.Value), "VK led not off")
                       frm.cmdDoneVKAdjust.PerformClick()
                   End Sub)
    End Sub

    <Fact>
    Public Sub LatencyTestCountsEverySample()
        WithDevice(Sub(frm)
                       frm.numTTCycles.Value = 10
                       ' This answerer closes the modal box the latency test shows. Its list is
                       ' not checked.
                       Dim seen As List(Of String) = OnNextModal()
                       frm.CheckDriverLatencyToolStripMenuItem.PerformClick()
                       ' numTTCycles + 1 probes, each answered: grid rows are the trials plus seven.
                       Assert.Equal("11", CStr(frm.sprTimingData.Rows(10).Cells(0).Value))
                       Assert.Equal("", CStr(frm.sprTimingData.Rows(11).Cells(0).Value))
                       Assert.Equal("Total", CStr(frm.sprTimingData.Rows(12).Cells(0).Value))
                   End Sub)
    End Sub

    <Fact>
    Public Sub ResetReachesTheDevice()
        WithDevice(Sub(frm)
                       frm.ResetTPadToolStripMenuItem.PerformClick()
                       Assert.True(DeviceSaid("PC>  RESE"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub SettingsDialogReadsAndSendsBackWhatItShows()
        WithDevice(Sub(frm)
                       ' This is the My.Forms default instance, the same object the program's own
                       ' code refers to.
                       Dim cfg As frmSettingsConfig = T_Pad.My.MyProject.Forms.frmSettingsConfig
                       cfg.Show()
                       ' Waits for the settings reply to fill the firmware box before the other
                       ' boxes are checked.
                       Assert.True(WaitFor(Function() cfg.txtFirmwareVersion.Text <> "", 5000), "no settings read")
                       Assert.Equal("40", cfg.txtVKThreshold.Text)
                       Assert.Equal(cfg.txtOpto1Threshold.Text, CStr(cfg.numOpto1Threshold.Value))
                       Assert.Equal("20251204", cfg.txtFirmwareVersion.Text)
                       Assert.True(cfg.chkMode1.Checked)
                       ' The main window reads the same reply in the same line order.
                       Assert.Equal(cfg.txtOpto1Threshold.Text, frm.txtCurentOpto1Threshold.Text)
                       Assert.Equal(40D, frm.numVKThreshold.Value)
                       cfg.numVKThreshold.Value = 77
                       ' Forget after reading the shown values means the 77 check sees only what
                       ' the save sends.
                       cfg.cmdGetNewSettings.PerformClick()
                       Forget()
                       ' Answers the first confirmation with Yes and the modal after it with No.
                       OnNextModal(Sub(f) OnNextModal(), DialogResult.Yes)
                       cfg.cmdSaveNew.PerformClick()
                       Assert.True(DeviceSaid("PC>  77"), "SNDS did not carry the shown VK threshold")
                       cfg.cmdGetCurrentSettings.PerformClick()
                       ' Reading back shows 77, so the device process kept the value that was
                       ' sent.
                       Assert.Equal("77", cfg.txtVKThreshold.Text)
                       cfg.Close()
                   End Sub)
    End Sub

    ' ---- rules the jobs rest on ----

    <Fact>
    Public Sub ParsersReadGetsLinesEventColumnsAndPortBits()
        OnUi(Sub()
                 ' No device is needed. MainFormOf builds the main form the way the application
                 ' framework does.
                 Dim frm As frmMain = CType(MainFormOf(GetType(frmMain).Assembly), frmMain)
                 Try
                     ' ReceivedText is private and is fed reply chunks directly, as the serial
                     ' reader would deliver them.
                     Dim received As MethodInfo = GetType(frmMain).GetMethod("ReceivedText", BindingFlags.Instance Or BindingFlags.NonPublic)
                     ' GETS: among the non-empty lines, 2 is the voice key, 4 and 6 the opto thresholds.
                     strLastCommandSent = "GETS"
                     booGSETSTOPReceived = False
                     strGetSettings = ""
                     ' The reply is split over two calls and has one blank line. After the echo,
                     ' the non-empty values are 1, 41, 7, 150, 8, 151, so 41, 150 and 151 are
                     ' taken.
                     received.Invoke(frm, New Object() {"GETS" & vbCrLf & "1" & vbCrLf & vbCrLf & "41" & vbCrLf & "7" & vbCrLf & "150" & vbCrLf})
                     received.Invoke(frm, New Object() {"8" & vbCrLf & "151" & vbCrLf & "DONE" & vbCrLf})
                     Assert.Equal(41D, frm.numVKThreshold.Value)
                     Assert.Equal("150", frm.txtCurentOpto1Threshold.Text)
                     Assert.Equal("151", frm.txtCurentOpto2Threshold.Text)
                     ' Cleared so later replies are not parsed as GETS answers.
                     strLastCommandSent = ""

                     ' Modes 3/5: port column 1 (A, 0 = button 10; C; M; T), P/R column 3, input 5, ms from 7.
                     For i As Integer = 1 To 20
                         ' Sets all 20 line states to off before the events build on them.
                         strBuildRTLDataFromXiD(i) = "0"
                     Next
                     intLineCounter = 0
                     For Each ev As String In {"A P 0 5", "T P 1 12", "C P 2 1234567", "A R 0 1234568"}
                         strLastARMData = ev
                         frm.Check_XID_LEDS_LOG()
                     Next
                     ' "A P 0 5" sets column 10 (input 0 is button 10). The time 5 appears as
                     ' 000000005 followed by 000.
                     Assert.Equal("00000000010000000000000000005000", strRawData(1))
                     ' The states carry over from row to row: "T P 1" adds column 14 to the
                     ' earlier column 10.
                     Assert.Equal("00000000010001000000000000012000", strRawData(2))
                     ' "C P 2" adds column 12.
                     Assert.Equal("00000000010101000000001234567000", strRawData(3))
                     ' "A R 0" clears column 10 and leaves the others set.
                     Assert.Equal("00000000000101000000001234568000", strRawData(4))
                     Assert.EndsWith(",C P 2 1234567", strRawTPEData(3))

                     ' Mode 6: bit 7 port T, 6 voice key, 5/4 optos, 3-0 buttons 4-1; "XX" is skipped.
                     strLastARMData = "5A"
                     frm.CheckInLEDs()
                     ' 5A is 0101 1010, which gives voice key, opto 1, button 4 and button 2 on,
                     ' and the rest off.
                     Assert.Equal({False, True, False, True, True, False, True, False},
                                  {frm.ledTTLr14.Value, frm.ledVK.Value, frm.ledOpto2.Value, frm.ledOpto1.Value,
                                   frm.swiButton4.Value, frm.swiButton3.Value, frm.swiButton2.Value, frm.swiButton1.Value})
                     strLastARMData = "XX"
                     frm.CheckInLEDs()
                     ' An "XX" reading changes nothing, so the port box still shows 5A.
                     Assert.Equal("5A", frm.txtPortInValue.Text)
                 Finally
                     frm.Hide()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub AutoCollectRecordsTheParticipantsFiles()
        Dim folder As String = TempFile("auto")
        ' Created before the run and removed with its contents in Finally.
        Directory.CreateDirectory(folder)
        Try
            WithDevice(Sub(frm)
                           ' The whole auto session runs inside the timer tick while
                           ' frmAutoExpGen's modal loop pumps: it sets the folder and ID, starts,
                           ' records one press, stops and closes.
                           OnNextModal(Sub(f)
                                           Dim auto As frmAutoExpGen = CType(f, frmAutoExpGen)
                                           strFolderToStoreAutoTPEFilesIn = folder
                                           auto.txtUserID.Text = "P01"
                                           auto.cmdStart.PerformClick()
                                           WaitFor(Function() False, 300)
                                           dev.Type("press b9")
                                           Assert.True(WaitFor(Function() intLineCounter = 1))
                                           auto.cmdStop.PerformClick()
                                           auto.Close()
                                       End Sub)
                           frm.ToolStripButtonAuto.PerformClick()
                           ' The main window is still shown after the auto window closes.
                           Assert.True(frm.Visible)
                       End Sub)
            ' The files are named after the user ID. In the last row column 9 is on, which comes
            ' from the b9 press.
            Dim rows() As String = File.ReadAllLines(Path.Combine(folder, "P01.rtl"))
            Assert.StartsWith("00000000100000000000", rows(rows.Length - 1))
            Assert.Contains("A P 9 ", File.ReadAllText(Path.Combine(folder, "P01.tpe")))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
