' Event handlers for the main form that drive a serial-connected pad over comPort: they push
' threshold, settings, reset and save commands, and run latency tests whose timings become a grid,
' a chart and a pass/fail message. Most command handlers follow the same order: check
' booCOMPortOrJALROTECConnected, clear the mode checkboxes and LEDs, clear the port, send "X",
' wait, then send the command. Latency tests write ">>" and "<<" to the port, and some of them
' record a QueryPerformanceCounter value in Ctr1 between the two writes. DisplayDoubleTapData
' reads entries 1 to intTTCycles of strTimingTestData, which this code only clears and never
' fills. State passes between handlers and timers through form-level fields such as intTTCycles,
' intTimingTestCounter and the booAutoTest, booDoubleTap and booSingleTap flags.
Imports System.IO.Ports.SerialPort
Imports System
Imports System.Math
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms
Imports FarPoint.Win.Spread
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Form1 - Tab Sequence "

    ''' <summary>
    ''' Runs on mouse release rather than on ValueChanged, so the threshold goes out once per
    ''' adjustment. The handler does nothing while booAutoSettingOptos is set.
    ''' </summary>
    Private Sub numOpto2Threshold_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles numOpto2Threshold.MouseUp

        If booAutoSettingOptos = False Then

            ' Every command in this form is preceded by "X" and a pause before the command itself
            ' is written.
            WriteCOM("X" & vbCrLf)

            Wait(100)

            booSerialCommandSent = True
            ' The threshold is sent as text, so a value of 512 goes out as "AAO2 512" followed by
            ' CR LF.
            WriteCOM("AAO2 " & numOpto2Threshold.Value & vbCrLf)

            ' The slider is mirrored so both controls show the threshold just sent.
            sliOpto2Sensitivity.Value = numOpto2Threshold.Value
            sliOpto2Sensitivity.Refresh()

            ' After a further 100 ms, strLastARMData decides the LED: "1" lights ledOpto2, "0"
            ' clears it, and any other value, including empty, leaves it as it was.
            Wait(100)

            If strLastARMData = "1" Then
                ledOpto2.Value = True
            End If

            If strLastARMData = "0" Then
                ledOpto2.Value = False
            End If

        End If ' If not booAutoSettingOptos Then

    End Sub

    Private Sub numOpto2Threshold_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOpto2Threshold.ValueChanged
    End Sub

    Private Sub numVKThreshold_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles numVKThreshold.MouseDown
    End Sub

    ''' <summary>
    ''' Only the slider is synchronised here; unlike the Opto2 threshold, nothing is written to the
    ''' port for the VK threshold.
    ''' </summary>
    Private Sub numVKThreshold_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles numVKThreshold.MouseUp
        sliVKThreshold.Value = numVKThreshold.Value
        sliVKThreshold.Refresh()
    End Sub

    Private Sub numVKThreshold_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numVKThreshold.ValueChanged

        ' moved code to numVKThreshold_MouseUp

    End Sub

    Private Sub Slide3_AfterChangeValue(ByVal sender As Object, ByVal e As NationalInstruments.UI.AfterChangeNumericValueEventArgs) Handles sliVKThreshold.AfterChangeValue
    End Sub

    Private Sub sliVKThreshold_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sliVKThreshold.MouseUp
    End Sub

    Private Sub sliVKThreshold_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sliVKThreshold.VisibleChanged
    End Sub

#End Region

    ''' <summary>
    ''' The receive box, strGetSettings, strBuffer and booGSETSTOPReceived are reset and "GETS" is
    ''' recorded as the last command before it is written, so any reply is collected from an empty
    ''' state. The handler returns straight after the write without waiting for a reply.
    ''' </summary>
    Private Sub cmdGetSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetSettings.Click

        rtbReceive.Text = ""
        strGetSettings = ""

        booGSETSTOPReceived = False
        strLastCommandSent = "GETS"
        strBuffer = ""

        WriteCOM("X" & vbCrLf)

        Wait(100)

        WriteCOM("GETS" & vbCrLf)

    End Sub

    Private Sub ResetTPadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetTPadToolStripMenuItem.Click
        Call Reset_TPad()
    End Sub
    ''' <summary>
    ''' Does nothing unless a port is connected. Modes 1 to 3 and their LEDs are cleared, intMode is
    ''' set to 0 and strLastARMData is emptied before the port is cleared, so any old reply text is
    ''' gone before the reset.
    ''' </summary>
    Private Sub Reset_TPad()
        If booCOMPortOrJALROTECConnected Then

            chkMode1.Checked = False
            chkMode2.Checked = False
            chkMode3.Checked = False
            ledMode1Active.Value = False
            ledMode2Active.Value = False
            ledMode3Active.Value = False
            intMode = 0
            booKeyboardHIDPreview = False
            strLastARMData = ""

            ClearCOMPort()

            booSerialCommandSent = True
            ' DoEvents lets pending UI messages, including those from the checkbox changes above,
            ' be processed before the first write.
            Application.DoEvents()
            WriteCOM("X" & vbCrLf)
            Wait(100)
            WriteCOM("RESE" & vbCrLf)
            ' The pause after "RESE" is 1000 ms, ten times the usual 100 ms gap used after other
            ' commands.
            Wait(1000)

            Application.DoEvents()
        End If
    End Sub

    Private Sub ShowDebugWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDebugWindowToolStripMenuItem.Click

        ' The menu item's check state sets booDebugOn, which gates the Debug calls in the latency
        ' tests below.
        If ShowDebugWindowToolStripMenuItem.CheckState = CheckState.Checked Then
            booDebugOn = True
            frmDebugWindow.Show()
        Else
            booDebugOn = False
            frmDebugWindow.Close()
        End If

    End Sub

#Region " Driver Latency Test "

    ''' <summary>
    ''' Timer-driven version of the driver test: after the usual preparation it empties entries 1 to
    ''' 1000 of strTimingTestData, copies the settings from the controls into fields, and starts
    ''' tmrAutoDoubleTapTest, whose ticks send the byte pairs.
    ''' </summary>
    Private Sub AutoDriverLatencyTest()

        If booCOMPortOrJALROTECConnected Then

            chkMode1.Checked = False
            chkMode2.Checked = False
            chkMode3.Checked = False
            ledMode1Active.Value = False
            ledMode2Active.Value = False
            ledMode3Active.Value = False
            intMode = 0
            booKeyboardHIDPreview = False
            strLastARMData = ""

            ClearCOMPort()

            booSerialCommandSent = True
            Application.DoEvents()
            WriteCOM("X" & vbCrLf)
            Wait(100)


            For intI As Integer = 1 To 1000
                strTimingTestData(intI) = ""
            Next intI

            ' The text is converted to Double implicitly, which throws InvalidCastException when
            ' the text is not numeric.
            dblPICFactor = txtPICFactor.Text
            intTTCycles = numTTCycles.Value
            intCycleMS = numCycleMS.Value
            booAutoTest = True
            booDoubleTapQPC = True
            intTimingTestCounter = 0
            ' One trial runs per timer interval; for example, 50 cycles at 20 ms take about 1 s,
            ' plus one extra tick that shows the results.
            tmrAutoDoubleTapTest.Interval = intCycleMS
            tmrAutoDoubleTapTest.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' Synchronous loop with no timer: each pass writes "&gt;&gt;" then "&lt;&lt;", and it runs
    ''' numTTCycles.Value + 1 times, so a value of 10 sends 11 pairs. It captures no counter value
    ''' and does not write strTimingTestData.
    ''' </summary>
    Private Sub AutoDriverLatencyTest_NEW()

        ' Bypass PIC and send to COM Q2.

        dblPICFactor = txtPICFactor.Text

        If booCOMPortOrJALROTECConnected Then

            For intDLL As Integer = 1 To numTTCycles.Value + 1

                If booDebugOn Then
                    Debug("Sent: >><<")
                End If

                strLastCommandSent = ">>"
                comPort.Write(">>")
                ' DiscardOutBuffer right after Write drops any bytes still queued in the transmit
                ' buffer at that moment.
                comPort.DiscardOutBuffer()
                Application.DoEvents()
                ' Optional gap between the two halves of a pair; a value of zero skips the wait.
                If numGapBetweenBytes.Value > 0 Then
                    Wait(numGapBetweenBytes.Value)
                End If
                strLastCommandSent = "<<"
                comPort.Write("<<")
                comPort.DiscardOutBuffer()
                Application.DoEvents()

                ' Pause between pairs; a value of zero sends the pairs back to back.
                If numCycleMS.Value > 0 Then
                    Wait(numCycleMS.Value)
                End If

                Application.DoEvents()

            Next intDLL

        End If

    End Sub

    ''' <summary>
    ''' Full test sequence: forces mode 0, clears the outputs, stops and saves an active recording,
    ''' resets every mode control, then runs the synchronous byte-pair loop and shows the
    ''' statistics.
    ''' </summary>
    Private Sub cmdAutoDoubleTapTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoDoubleTapTest.Click

        If booCOMPortOrJALROTECConnected Then

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ClearCOMPort()


            ' Setting Checked raises the checkbox's change handlers, and DoEvents lets them run
            ' before CheckState is tested. If mode 0 did not take, the Else branch only sets it
            ' again.
            chkMode0.Checked = True
            Application.DoEvents()


            If chkMode0.CheckState = CheckState.Checked Then

                chkTTLClearAll.Checked = True
                Call CheckManualOutput(&HF)

                ' An enabled stop button means a recording is running; it is saved and the window
                ' title restored before the test starts.
                If ToolStripButtonStopFile.Enabled Then
                    ToolStripButtonStopFile.Enabled = False
                    StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    Call SaveRTLFile()
                    Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"
                End If

                grpMode6PortValues.Visible = False
                Call Enable_Mode6_LEDs()

                strBuffer = "" : strOldBuffer = ""

                chkMode1.Checked = False
                chkMode2.Checked = False
                chkMode3.Checked = False
                chkMode4.Checked = False
                chkMode5.Checked = False
                chkMode6.Checked = False
                ledMode1Active.Value = False
                ledMode2Active.Value = False
                ledMode3Active.Value = False
                ledMode4Active.Value = False
                ledMode5Active.Value = False
                ledMode6Active.Value = False
                ledMode0Active.Value = True
                chkTTLr1.Enabled = False
                chkTTLr2.Enabled = False
                chkTTLr3.Enabled = False
                chkTTLr4.Enabled = False
                chkTTLr5.Enabled = False
                chkTTLr6.Enabled = False
                chkTTLr7.Enabled = False
                chkTTLr8.Enabled = False
                chkTTLr9.Enabled = False
                chkTTLr10.Enabled = False
                chkTTLr11.Enabled = False
                chkTTLr12.Enabled = False
                chkTTLr13.Enabled = False
                chkTTLr14.Enabled = False
                rtbReceive.Text = ""
                txtSend.Text = ""
                lblmSTimer.Text = "0"
                cmdReadTimer.Enabled = False
                cmdReset.Enabled = False

                Call Disable_XiD_File()

                Call Enable_OptoVKSetting()

                intMode = 0

                strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)

                Wait(250)

                intTTCycles = 0
                Call AutoDriverLatencyTest_NEW()

                DisplayDoubleTapData()

                Me.Cursor = Cursors.Default
                Application.DoEvents()

            Else

                chkMode0.Checked = True

            End If

        End If ' if booCOMPortOrJALROTECConnected Then

    End Sub

    ''' <summary>
    ''' Each tick counts one trial. Ticks 1 to intTTCycles each send one pair, and tick intTTCycles
    ''' + 1 stops the timer, clears the test flags and shows the results. For example, with
    ''' intTTCycles = 3, ticks 1, 2 and 3 send and tick 4 displays.
    ''' </summary>
    Private Sub tmrAutoDoubleTapTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoDoubleTapTest.Tick

        intTimingTestCounter = intTimingTestCounter + 1

        If (intTimingTestCounter = intTTCycles + 1) Then

            tmrAutoDoubleTapTest.Enabled = False
            booDoubleTap = False
            booAutoTest = False

            DisplayDoubleTapData()

        Else

            ClearCOMPort()

            If booDebugOn Then
                Debug("Sent: >>")
                Debug("Sent: <<")
            End If

            comPort.Write(">>")
            ' Ctr1 is sampled between the two writes, so the stored count falls after ">>" is
            ' handed to the port and before "<<" is.
            QueryPerformanceCounter(Ctr1)
            comPort.Write("<<")

        End If ' If (intTimingTestCounter = intTTCycles + 1 )

    End Sub
    ''' <summary>
    ''' Sets booDoubleTap and sends one pair, discarding queued output after each write; no counter
    ''' value is captured here.
    ''' </summary>
    Private Sub cmdPICLatencyTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPICLatencyTest.Click

        booDoubleTap = True

        comPort.Write(">>")

        comPort.DiscardOutBuffer()

        comPort.Write("<<")

        comPort.DiscardOutBuffer()

    End Sub

    Private Sub cmdAPITime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAPITime.Click

        booSingleTap = True

        ' The counter is read immediately before writing a single "X" with no line ending;
        ' booSingleTap marks this kind of trial.
        QueryPerformanceCounter(Ctr1)

        comPort.Write("X")

    End Sub

    ''' <summary>
    ''' Loads the count, interval and flags, then starts tmrAutoRoundTripTest. Each tick of that
    ''' timer reloads the same settings from the controls and keeps the timer enabled.
    ''' </summary>
    Private Sub cmdAutoRoundTripTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoRoundTripTest.Click

        intTimingTestCounter = 0
        intTTCycles = numTTCycles.Value
        intCycleMS = numCycleMS.Value
        booAutoTest = True
        booSingleTap = True
        booPICLatencyTest = True
        tmrAutoRoundTripTest.Interval = intCycleMS
        tmrAutoRoundTripTest.Enabled = True

    End Sub

    Private Sub tmrAutoRoundTripTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoRoundTripTest.Tick

        intTimingTestCounter = 0
        intTTCycles = numTTCycles.Value
        intCycleMS = numCycleMS.Value
        booAutoTest = True
        booSingleTap = True
        booPICLatencyTest = True
        tmrAutoRoundTripTest.Interval = intCycleMS
        tmrAutoRoundTripTest.Enabled = True

    End Sub

    ''' <summary>
    ''' Only sets fields; no timer is started and nothing is written to the port here.
    ''' </summary>
    Private Sub cmdAutoCalibrationTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoCalibrationTest.Click

        intTimingTestCounter = 0
        intTTCycles = numTTCycles.Value
        intCycleMS = numCycleMS.Value
        booAutoTest = True
        booTTLCalibration = True
        booPICLatencyTest = True

    End Sub

    ''' <summary>
    ''' Single manual trial using the same "&gt;&gt;", Ctr1, "&lt;&lt;" order as the timer tick,
    ''' with booDoubleTapQPC set first.
    ''' </summary>
    Private Sub ManualDriverLatencyTest()

        If booCOMPortOrJALROTECConnected Then

            booDoubleTapQPC = True

            ClearCOMPort()

            comPort.Write(">>")
            QueryPerformanceCounter(Ctr1)
            comPort.Write("<<")
        End If
    End Sub

    Private Sub cmdDTLQPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDTLQPC.Click

        Call ManualDriverLatencyTest()

    End Sub


#End Region

    ''' <summary>
    ''' Same preparation as Reset_TPad, then "SAVS" is sent and followed by a 100 ms wait.
    ''' </summary>
    Private Sub cmdSaveOpto1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveOpto1.Click

        If booCOMPortOrJALROTECConnected Then

            chkMode1.Checked = False
            chkMode2.Checked = False
            chkMode3.Checked = False
            ledMode1Active.Value = False
            ledMode2Active.Value = False
            ledMode3Active.Value = False
            intMode = 0
            booKeyboardHIDPreview = False
            strLastARMData = ""

            ClearCOMPort()

            booSerialCommandSent = True
            Application.DoEvents()
            WriteCOM("X" & vbCrLf)
            Wait(100)
            WriteCOM("SAVS" & vbCrLf)
            Wait(100)
        End If
    End Sub

    Private Sub ToolsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsToolStripMenuItem.Click



    End Sub

    ''' <summary>
    ''' Runs the same sequence as cmdAutoDoubleTapTest_Click; the value 15 passed to
    ''' CheckManualOutput equals the &amp;HF passed there.
    ''' </summary>
    Private Sub CheckDriverLatencyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDriverLatencyToolStripMenuItem.Click

        If booCOMPortOrJALROTECConnected Then

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ClearCOMPort()


            chkMode0.Checked = True
            Application.DoEvents()


            If chkMode0.CheckState = CheckState.Checked Then

                chkTTLClearAll.Checked = True
                Call CheckManualOutput(15)

                If ToolStripButtonStopFile.Enabled Then
                    ToolStripButtonStopFile.Enabled = False
                    StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    Call SaveRTLFile()
                    Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"
                End If

                grpMode6PortValues.Visible = False
                Call Enable_Mode6_LEDs()

                strBuffer = "" : strOldBuffer = ""

                chkMode1.Checked = False
                chkMode2.Checked = False
                chkMode3.Checked = False
                chkMode4.Checked = False
                chkMode5.Checked = False
                chkMode6.Checked = False
                ledMode1Active.Value = False
                ledMode2Active.Value = False
                ledMode3Active.Value = False
                ledMode4Active.Value = False
                ledMode5Active.Value = False
                ledMode6Active.Value = False
                ledMode0Active.Value = True
                chkTTLr1.Enabled = False
                chkTTLr2.Enabled = False
                chkTTLr3.Enabled = False
                chkTTLr4.Enabled = False
                chkTTLr5.Enabled = False
                chkTTLr6.Enabled = False
                chkTTLr7.Enabled = False
                chkTTLr8.Enabled = False
                chkTTLr9.Enabled = False
                chkTTLr10.Enabled = False
                chkTTLr11.Enabled = False
                chkTTLr12.Enabled = False
                chkTTLr13.Enabled = False
                chkTTLr14.Enabled = False
                rtbReceive.Text = ""
                txtSend.Text = ""
                lblmSTimer.Text = "0"
                cmdReadTimer.Enabled = False
                cmdReset.Enabled = False

                Call Disable_XiD_File()

                Call Enable_OptoVKSetting()

                intMode = 0

                strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)

                Wait(250)

                intTTCycles = 0
                Call AutoDriverLatencyTest_NEW()


                DisplayDoubleTapData()

                Me.Cursor = Cursors.Default
                Application.DoEvents()
            Else

                chkMode0.Checked = True

            End If

        End If ' if booCOMPortOrJALROTECConnected Then

    End Sub

    ''' <summary>
    ''' The handler name differs from its control: it handles cmdNewOptoProbe1 and adjusts opto 1.
    ''' </summary>
    Private Sub cmdBlackProbe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewOptoProbe1.Click
        Call New_Auto_Adjust_Opto(1)
    End Sub

    Private Sub cmdNewOptoProbe2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewOptoProbe2.Click
        Call New_Auto_Adjust_Opto(2)
    End Sub

    Private Sub SensorCheckUtilotyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SensorCheckUtilotyToolStripMenuItem.Click
        frmSensorCheck.Show()
        frmSensorCheck.BringToFront()
    End Sub

    Private Sub cmdNewManualOpto1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewManualOpto1.Click
        Call New_Manual_Adjust_Opto(1)
    End Sub

    Private Sub cmdNewManualOpto2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewManualOpto2.Click
        Call New_Manual_Adjust_Opto(2)
    End Sub

    ''' <summary>
    ''' Shutdown order: stop the VK timer, wait, empty both buffers, send "X", wait, stop the
    ''' terminal timer, clear the connected flag, then empty the buffers again and close the port.
    ''' Every path, including the Catch, ends in End, which terminates the process.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Dim ex As Exception
        Try
            If booCOMPortOrJALROTECConnected Then
                tmrVKAdjustment.Enabled = False
                Call Wait(250)

                comPort.DiscardInBuffer()

                comPort.DiscardOutBuffer()

                WriteCOM("X" & vbCrLf)
                Call Wait(250)

                tmrSerialMonitorTerminal.Enabled = False

                booCOMPortOrJALROTECConnected = False

                comPort.DiscardInBuffer()

                comPort.DiscardOutBuffer()

                ClearCOMPort()

                Application.DoEvents()
                Call CloseCOMPort()
                Application.DoEvents()

                ' The handle is destroyed and the form disposed before Application.Exit and End
                ' run.
                Me.DestroyHandle()
                Me.Dispose()
                Application.Exit()
                End
            End If
            End

        Catch ex
            End
        End Try
    End Sub

    Private Sub ToolStripButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonReset.Click
        Call Reset_TPad()
    End Sub


    ''' <summary>
    ''' Builds statistics from strTimingTestData(1 to intTTCycles): one grid row per trial, then
    ''' summary rows, a line chart of the values, and a message box chosen by the largest value.
    ''' </summary>
    Sub DisplayDoubleTapData()

        Dim dblAverageLatency As Double
        Dim dblMinTime As Double
        Dim dblMaxTime As Double
        Dim dblTempDTData As Double
        Dim dblVariance As Double
        Dim dblStdDev As Double

        ' These arrays are indexed from 1 to intTTCycles, so trial counts above 10001 do not fit.
        Dim dblLatencyDiff(10001) As Double
        Dim dblLatencyDiffSquared(10001) As Double
        Dim dblSumDiffSquared As Double

        Dim strResultText As String

        Dim dblTrialTime As Double
        Dim dblTotal As Double

        ' dblArray holds intTTCycles + 1 elements, and element 0 is never written, so it stays 0
        ' and dblArray.Max is never below 0. The minimum is seeded from the maximum and scanned
        ' from index 1, which skips that 0. For example, values 0.4, 0.7 and 0.5 give Max 0.7 and
        ' Min 0.4.
        Dim dblArray(intTTCycles) As Double

        Dim DT As New DataTable

        sprTimingData.Columns.Clear()           'Empty Spreadsheet
        sprTimingData.Rows.Clear()              'Empty Spreadsheet


        sprTimingData.Columns.Add("Trial No", "Trial")
        sprTimingData.Columns.Add("Data", "Data")

        sprTimingData.Columns.Item(0).Width = 60
        sprTimingData.Columns.Item(1).Width = 60

        sprTimingData.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        sprTimingData.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        sprTimingData.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
        sprTimingData.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable

        For intTrialCounter = 1 To intTTCycles

            ' Val reads the leading number of the text, so empty or non-numeric entries count as
            ' 0.
            dblTrialTime = FormatNumber(Val(strTimingTestData(intTrialCounter)), -1)

            sprTimingData.Rows.Add(intTrialCounter, FormatNumber(dblTrialTime, 2))

            dblArray(intTrialCounter) = Val(strTimingTestData(intTrialCounter))

            dblTotal = dblTotal + Val(strTimingTestData(intTrialCounter))

        Next intTrialCounter

        dblMaxTime = dblArray.Max
        dblMinTime = dblMaxTime

        ' Iterate the loop until the "smallest" number is found
        For intTrialCounter = 1 To intTTCycles

            dblTempDTData = dblArray(intTrialCounter)

            If dblTempDTData < dblMinTime Then dblMinTime = dblTempDTData

        Next intTrialCounter

        ' Seven blank rows follow the trials. Trial rows occupy indices 0 to intTTCycles - 1, so
        ' the summary rows land at intTTCycles + 1 to + 6. For example, with 3 trials: row 3 is
        ' blank, then 4 Total, 5 Mean, 6 SD, 7 Variance, 8 Min and 9 Max.
        For intTrialCounter = 1 To 7

            sprTimingData.Rows.Add("", "")

        Next intTrialCounter

        sprTimingData.Item(0, intTTCycles + 1).Value = "Total"
        sprTimingData.Item(1, intTTCycles + 1).Value = FormatNumber(dblTotal, 2)

        ' For example, 0.4 + 0.7 + 0.5 = 1.6, and 1.6 divided by 3 trials gives a mean of 0.533.
        dblAverageLatency = dblTotal / intTTCycles

        sprTimingData.Item(0, intTTCycles + 2).Value = "Mean"
        sprTimingData.Item(1, intTTCycles + 2).Value = FormatNumber(dblAverageLatency, 2)
        lblMean.Text = "Mean: " & FormatNumber(dblAverageLatency, 2) & " mS"

        For intTrialCounter = 1 To intTTCycles
            dblLatencyDiff(intTrialCounter) = Val(strTimingTestData(intTrialCounter)) - dblAverageLatency
        Next intTrialCounter

        ' Sums the squared deviations from the mean. With the example above, the deviations are
        ' -0.133, 0.167 and -0.033, their squares sum to 0.0467, the variance is 0.0467 / 2 =
        ' 0.0233, and the SD is 0.153.
        For intTrialCounter = 1 To intTTCycles
            dblLatencyDiff(intTrialCounter) = Val(strTimingTestData(intTrialCounter)) - dblAverageLatency

            dblLatencyDiffSquared(intTrialCounter) = dblLatencyDiff(intTrialCounter) * dblLatencyDiff(intTrialCounter)

            dblSumDiffSquared = dblSumDiffSquared + dblLatencyDiffSquared(intTrialCounter)

        Next intTrialCounter

        ' The sample size is (n - 1)
        dblVariance = dblSumDiffSquared / (intTTCycles - 1)

        sprTimingData.Item(0, intTTCycles + 4).Value = "Variance"
        sprTimingData.Item(1, intTTCycles + 4).Value = FormatNumber(dblVariance, 2)


        ' As normal
        dblStdDev = Sqrt(dblVariance)
        sprTimingData.Item(0, intTTCycles + 3).Value = "SD"
        sprTimingData.Item(1, intTTCycles + 3).Value = FormatNumber(dblStdDev, 2)
        lblSD.Text = "SD: " & FormatNumber(dblStdDev, 2) & " mS"

        sprTimingData.Item(0, intTTCycles + 5).Value = "Min"
        sprTimingData.Item(1, intTTCycles + 5).Value = FormatNumber(dblMinTime, 2)

        sprTimingData.Item(0, intTTCycles + 6).Value = "Max"
        sprTimingData.Item(1, intTTCycles + 6).Value = FormatNumber(dblMaxTime, 2)

        ' Only the trial values go into a single-column DataTable bound as Y values to series 0,
        ' so the X position is simply the order of the samples.
        DT.Columns.Add("Timings", GetType(Double))

        For intTrialCounter = 1 To intTTCycles
            DT.Rows.Add(dblArray(intTrialCounter))
        Next intTrialCounter

        With chtTimingTestData.Series(0)
            .Points.DataBindY(DT.DefaultView, "Timings")
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
        End With

        With chtTimingTestData.ChartAreas(0)
            .AxisX.Title = "Sample"
            .AxisY.Title = "Milliseconds (mS)"
        End With

        ' strResultText starts as Nothing, which concatenation treats as empty, so the summary
        ' begins with two line breaks.
        strResultText = strResultText & vbCrLf & vbCrLf & "Mean: " & FormatNumber(dblAverageLatency, 2) & " mS" & vbCrLf
        strResultText = strResultText & "SD: " & FormatNumber(dblStdDev, 2) & " mS" & vbCrLf
        strResultText = strResultText & "Min: " & FormatNumber(dblMinTime, 2) & " mS" & vbCrLf
        strResultText = strResultText & "Max: " & FormatNumber(dblMaxTime, 2) & " mS" & vbCrLf

        ' The message depends on the maximum. Above 1 ms shows the latency warning. Exactly 0
        ' shows the communication warning and then exits, which prevents the pass message, since 0
        ' is also 1 or less. For example, a max of 1.2 shows only the first message, and 0.8 shows
        ' only the pass message.
        If dblMaxTime > 1 Then
            Dim intDriverLatencyMsgResponse As DialogResult
            strMessageText = "The JALROTEC T-Pad driver latency is longer than expected." & vbCrLf & vbCrLf
            strMessageText = strMessageText & "Please check that the USB COM port driver is set to a latency of 1mS." & " " & "Once set to 1mS you should rerun this test." & vbCrLf & vbCrLf
            strMessageText = strMessageText & "You are advised not to use the JALROTEC T-Pad until this test has been passed." & vbCrLf & vbCrLf
            strMessageText = strMessageText & "Would like help on checking the latency of the USB COM port driver?"
            strMessageText = strMessageText & strResultText
            intDriverLatencyMsgResponse = MessageBox.Show(strMessageText, "Driver Latency Validation Check", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If intDriverLatencyMsgResponse = DialogResult.Yes Then
                Dim strFile As String
                ' Answering Yes opens the guide from the Documentation folder under the
                ' application's startup path through OpenDocument.
                strFile = Application.StartupPath & "\Documentation\User Guide.pdf"
                OpenDocument(strFile)
            End If
        End If

        If dblMaxTime = 0 Then
            Dim intDriverLatencyMsgResponse As DialogResult
            strMessageText = "The JALROTEC T-Pad latency validation check cannot communicate with the T-pad to obtain accurate timings." & vbCrLf & vbCrLf
            strMessageText = strMessageText & "Quit this utility, unplug the USB TTL Module, wait 5 seconds, replug and then retest." & vbCrLf & vbCrLf
            strMessageText = strMessageText & "You are advised not to use the JALROTEC T-Pad until this test has been passed." & vbCrLf & vbCrLf
            strMessageText = strMessageText & "Would like help on checking the latency of the USB COM port driver?"
            strMessageText = strMessageText & strResultText
            intDriverLatencyMsgResponse = MessageBox.Show(strMessageText, "Driver Latency Validation Check", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If intDriverLatencyMsgResponse = DialogResult.Yes Then
                Dim strFile As String
                strFile = Application.StartupPath & "\Documentation\User Guide.pdf"
                OpenDocument(strFile)
            End If
            Exit Sub
        End If

        If dblMaxTime <= 1 Then
            strMessageText = "JALROTEC T-Pad driver latency validation check passed."
            strMessageText = strMessageText & strResultText
            MessageBox.Show(strMessageText, "Driver Latency Validation Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
