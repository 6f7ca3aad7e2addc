' Runs the main form's toolbar and menu actions for the T-Pad: a latency test that first returns
' the device to mode 0, the sensor check, opto patch and debug windows, and recording of streamed
' XiD data to a pair of files. Recording runs in a fixed order. A file name is chosen
' (SaveAsRTLFile or SaveAsRTLFileAuto), recording starts by resetting the 32 build slots and
' intLineCounter and sending "R", and stopping calls SaveRTLFile. SaveRTLFile writes an .rtl file
' and a matching .tpe file from strRawData and strRawTPEData, indexed 1 to intLineCounter. The
' mode 0 reset sequence appears both in the latency handler and in AutoMode0ExpGen.
Imports NationalInstruments.UI.WindowsForms
Imports System.Drawing.Color
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButtonLatency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLatency.Click
        ' The whole test is skipped while no port or device is connected, so nothing is sent and
        ' the cursor is not changed.
        If booCOMPortOrJALROTECConnected = True Then
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor repaint before the port is cleared and the slower steps begin.
            Application.DoEvents()
            ClearCOMPort()
            chkMode0.Checked = True
            ' Pending messages are processed before the check state is read on the next line. If
            ' mode 0 is not checked by then, the test does not run and the Else branch only
            ' re-checks the box.
            Application.DoEvents()
            If chkMode0.CheckState = CheckState.Checked Then
                chkTTLClearAll.Checked = True
                CheckManualOutput(15)
                ' An enabled Stop button marks a recording in progress. That recording is stopped
                ' and saved before the mode changes, so captured rows are written out rather than
                ' left in memory.
                If ToolStripButtonStopFile.Enabled Then
                    ToolStripButtonStopFile.Enabled = False
                    StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    SaveRTLFile()
                    ' Drops the file name that SaveAsRTLFile appended to the title.
                    Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"
                End If
                grpMode6PortValues.Visible = False
                Enable_Mode6_LEDs()
                ' Both receive buffers are emptied so text from the previous mode is not carried
                ' into the test.
                strBuffer = ""
                strOldBuffer = ""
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
                ' Only the mode 0 LED is left lit, matching the single checked mode box.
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
                Disable_XiD_File()
                Enable_OptoVKSetting()
                ' The mode and last command are recorded before "X" is sent, so code that reads
                ' strLastCommandSent sees it when the reply arrives.
                intMode = 0
                strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)
                ' Pauses for 250 (the value passed to Wait) after the mode command before the test
                ' begins.
                Wait(250)
                ' The cycle count starts at zero for each latency run.
                intTTCycles = 0

                ' The results are displayed only after the test returns, and the default cursor
                ' comes back only after both calls finish.
                AutoDriverLatencyTest_NEW()

                DisplayDoubleTapData()

                Me.Cursor = Cursors.Default
                Application.DoEvents()
            Else
                ' Reached when mode 0 did not stay checked after DoEvents; it is set again but the
                ' test is not run.
                chkMode0.Checked = True
            End If
        End If
    End Sub

    Private Sub ToolStripButtonSensorCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSensorCheck.Click
        ' Calling BringToFront after Show also raises the window when it is already open.
        frmSensorCheck.Show()
        frmSensorCheck.BringToFront()
    End Sub

    Private Sub ShowOptoPatchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOptoPatchToolStripMenuItem.Click
        ' The caption of cmdShowOpto holds the shown/hidden state. The button and the menu item
        ' captions are changed together, so either control reflects the same state.
        If cmdShowOpto.Text = "Show Opto Patch" Then
            frmOptoCalibration.Show()
            frmOptoCalibration.BackColor = Color.Black
            frmOptoCalibration.BringToFront()
            ' The probe and flash buttons are usable only while the patch window is shown, and are
            ' disabled again when it closes.
            cmdNewOptoProbe1.Enabled = True
            cmdNewOptoProbe2.Enabled = True
            cmdFlashBoth.Enabled = True
            cmdShowOpto.Text = "Hide Opto Patch"
            ShowOptoPatchToolStripMenuItem.Text = "Hide Opto Patch"
            Application.DoEvents()
            ' DoEvents and the one-second wait let the black patch window appear before the modal
            ' message box blocks the form.
            Wait(1000)
            MessageBox.Show("Please move the Opto Patch and position it under the Opto you wish to automatically set the sensitivity for." & vbNewLine & vbNewLine & "Once the Opto Patch is in under the Opto click on 'Adjust To This Screen'.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            frmOptoCalibration.Close()
            cmdNewOptoProbe1.Enabled = False
            cmdNewOptoProbe2.Enabled = False
            cmdFlashBoth.Enabled = False
            cmdShowOpto.Text = "Show Opto Patch"
            ShowOptoPatchToolStripMenuItem.Text = "Show Opto Patch"
        End If
    End Sub

    Private Sub ToolStripButtonShowOptoPatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonShowOptoPatch.Click
        ' Unlike the menu toggle, this shows the patch and enables only cmdFlashBoth. It leaves
        ' the captions and the probe buttons unchanged.
        cmdFlashBoth.Enabled = True
        frmOptoCalibration.Show()
        frmOptoCalibration.BackColor = Color.Black
        frmOptoCalibration.BringToFront()
    End Sub

    Private Sub ToolStripButtonDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDebug.Click
        ' booDebugOn and the menu item's check state are switched together, so the menu always
        ' shows whether the debug window is open.
        If booDebugOn = False Then
            ShowDebugWindowToolStripMenuItem.CheckState = CheckState.Checked
            booDebugOn = True
            ' The warning appears before the window opens, so the user confirms it before serial
            ' traffic is shown.
            MessageBox.Show("When you use debugging mode to view all serial data coming from, or going to, the T-Pad there may be short lags as the interface is updated." & vbNewLine & vbNewLine & "This may result in some data appearing to be dropped or to be out of sync.", "Debug Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            frmDebugWindow.Show()
        Else
            ShowDebugWindowToolStripMenuItem.CheckState = CheckState.Unchecked
            booDebugOn = False
            frmDebugWindow.Close()
            ' Returns focus to the main form after the debug window closes.
            Me.Focus()
        End If
    End Sub

    Private Sub ToolStripButtonAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAbout.Click
        About_TPad()
    End Sub


    ''' <summary>
    ''' Writes one capture to two files. The .rtl file holds "[Section]" lines, each followed by its
    ''' value, then 20 label and description pairs, then a "[Data]" block of raw rows. The .tpe file
    ''' holds one numbered, comma-separated row per sample between "[START]" and "[END]".
    ''' FileMode.Create replaces any existing file of the same name.
    ''' </summary>
    Public Sub SaveRTLFile()
        Dim objFSo, objTSo As FileStream
        Dim objSWo As StreamWriter
        Dim objFSe, objTSe As FileStream
        Dim objSWe As StreamWriter
        Try
        ' Both file names must already be set, which SaveAsRTLFile and SaveAsRTLFileAuto do. There
        ' is no Catch, so an open or write failure propagates to the caller after the Finally
        ' closes whatever was opened.
        objFSo = New FileStream(strRecordRTLFilename, FileMode.Create, FileAccess.Write)
        objSWo = New StreamWriter(objFSo)
        objFSe = New FileStream(strRecordTPEFilename, FileMode.Create, FileAccess.Write)
        objSWe = New StreamWriter(objFSe)
        ' The runner turns red when saving, in contrast to the lime set when recording starts.
        ToolStripButtonRunner.BackColor = Red
        lngLastCaptureRuntime = lngLastXIDmSTimeStamp
        lngLastSamplesTaken = intLineCounter
        ' Soak rate is the row count divided by runtime times 100. For example, 500 rows over a
        ' runtime of 1000 gives 50. Because / works in Double, a zero runtime yields Infinity or
        ' NaN rather than an exception.
        dblLastSoakRate = (lngLastSamplesTaken / lngLastCaptureRuntime) * 100
        ' The date and time are taken at save time, not when the capture began.
        strLastCaptureDate = Format(Now, "dd MMM yyyy")
        strLastCaptureTime = Format(Now, "Long Time")
        intRTLPCDate = intPCDate
        ' The firmware version section is written from intARMDate, which is set here equal to
        ' intPCDate.
        intARMDate = intPCDate
        intRTLARMDate = intARMDate
        '************* RTL Header File *************
        objSWo.WriteLine("[PC Software Version]")
        objSWo.WriteLine("" & intPCDate)
        objSWo.WriteLine("[" & strJALROTECMode & " ARM Firmware Version]")
        objSWo.WriteLine("" & intARMDate)
        objSWo.WriteLine("[Capture Date]")
        objSWo.WriteLine("" & strLastCaptureDate)
        objSWo.WriteLine("[Capture Time]")
        objSWo.WriteLine("" & strLastCaptureTime)
        objSWo.WriteLine("[Capture Duration (Secs)]")
        ' Both "Capture Duration" and "Samples" are written from lngLastCaptureRuntime, while
        ' "Changes" uses intLineCounter.
        objSWo.WriteLine("" & lngLastCaptureRuntime)
        objSWo.WriteLine("[Changes]")
        objSWo.WriteLine("" & intLineCounter)
        objSWo.WriteLine("[Samples]")
        objSWo.WriteLine("" & lngLastCaptureRuntime)
        objSWo.WriteLine("[Soak Rate]")
        objSWo.WriteLine("" & dblLastSoakRate)

        ' Only the Audio In 1, Opto 1 and Opto 2 thresholds come from fields. The other threshold,
        ' refresh and smoothing entries are fixed values.
        objSWo.WriteLine("[Audio In 1 Threshold]")
        objSWo.WriteLine("" & intSTMAudioIn1)
        objSWo.WriteLine("[Audio In 2 Threshold]")
        objSWo.WriteLine("0")
        objSWo.WriteLine("[Audio Out 1 Threshold]")
        objSWo.WriteLine("0")
        objSWo.WriteLine("[Audio Out 2 Threshold]")
        objSWo.WriteLine("0")
        objSWo.WriteLine("[Opto 1 Threshold]")
        objSWo.WriteLine("" & intSTMOpto1)
        objSWo.WriteLine("[Opto 2 Threshold]")
        objSWo.WriteLine("" & intSTMOpto2)
        objSWo.WriteLine("[Opto 3 Threshold]")
        objSWo.WriteLine("0")
        objSWo.WriteLine("[Opto 4 Threshold]")
        objSWo.WriteLine("0")
        objSWo.WriteLine("[Opto 1 Refreshes Blocked]")
        objSWo.WriteLine("True")
        objSWo.WriteLine("[Opto 2 Refreshes Blocked]")
        objSWo.WriteLine("True")
        objSWo.WriteLine("[Opto 3 Refreshes Blocked]")
        objSWo.WriteLine("False")
        objSWo.WriteLine("[Opto 4 Refreshes Blocked]")
        objSWo.WriteLine("False")
        objSWo.WriteLine("[Audio In 1 Smoothing]")
        objSWo.WriteLine("True")
        objSWo.WriteLine("[Audio In 2 Smoothing]")
        objSWo.WriteLine("False")


        ' Labels are stored in descending channel order, keypads first. Each one is paired by
        ' position with the description written straight after it below.
        strLineLabels(0) = "[Keypad4Description]"
        strLineLabels(1) = "[Keypad3Description]"
        strLineLabels(2) = "[Keypad2Description]"
        strLineLabels(3) = "[Keypad1Description]"
        strLineLabels(4) = "[Opto4Description]"
        strLineLabels(5) = "[Opto3Description]"
        strLineLabels(6) = "[Opto2Description]"
        strLineLabels(7) = "[Opto1Description]"
        strLineLabels(8) = "[TTLIn2Description]"
        strLineLabels(9) = "[TTLIn1Description]"
        strLineLabels(10) = "[AudIn2Description]"
        strLineLabels(11) = "[AudIn1Description]"
        strLineLabels(12) = "[ASC4Description]"
        strLineLabels(13) = "[ASC3Description]"
        strLineLabels(14) = "[ASC2Description]"
        strLineLabels(15) = "[ASC1Description]"
        strLineLabels(16) = "[TTLOut2Description]"
        strLineLabels(17) = "[TTLOut1Description]"
        strLineLabels(18) = "[AudOut2Description]"
        strLineLabels(19) = "[AudOut1Description]"
        strRTLKeypad4Description = "Button 10 Hand-held Foot pedal."
        strRTLKeypad3Description = "Button 9 Hand-held Foot pedal."
        strRTLKeypad2Description = "Button 8 Hand-held Foot pedal."
        strRTLKeypad1Description = "Button 7 Hand-held Foot pedal."
        strRTLOpto4Description = "Button 6 Hand-held Foot pedal."
        strRTLOpto3Description = "Button 5 Hand-held Foot pedal."
        strRTLOpto2Description = "Button 4 Hand-held Foot pedal."
        strRTLOpto1Description = "Button 3 Hand-held Foot pedal."
        strRTLTTLIn2Description = "Button 2 Hand-held Foot pedal."
        strRTLTTLIn1Description = "Button 1 Hand-held Foot pedal."
        strRTLAudIn2Description = "Opto-detector 1 triggered by an active screen region."
        strRTLAudIn1Description = "Opto-detector 2 triggered by an active screen region."
        strRTLASC4Description = "Audio input 1 triggered by a JALROTEC Mic."
        strRTLASC3Description = "TTL input 1 triggered by a digital signal."
        strRTLASC2Description = "N/A"
        strRTLASC1Description = "N/A"
        strRTLTTLOut2Description = "N/A"
        strRTLTTLOut1Description = "N/A"
        strRTLAudOut2Description = "N/A"
        strRTLAudOut1Description = "N/A"
        ' The pairs are written as label line then description line, in array order from 0 to 19.
        objSWo.WriteLine("" & strLineLabels(0))
        objSWo.WriteLine("" & strRTLKeypad4Description)
        objSWo.WriteLine("" & strLineLabels(1))
        objSWo.WriteLine("" & strRTLKeypad3Description)
        objSWo.WriteLine("" & strLineLabels(2))
        objSWo.WriteLine("" & strRTLKeypad2Description)
        objSWo.WriteLine("" & strLineLabels(3))
        objSWo.WriteLine("" & strRTLKeypad1Description)
        objSWo.WriteLine("" & strLineLabels(4))
        objSWo.WriteLine("" & strRTLOpto4Description)
        objSWo.WriteLine("" & strLineLabels(5))
        objSWo.WriteLine("" & strRTLOpto3Description)
        objSWo.WriteLine("" & strLineLabels(6))
        objSWo.WriteLine("" & strRTLOpto2Description)
        objSWo.WriteLine("" & strLineLabels(7))
        objSWo.WriteLine("" & strRTLOpto1Description)
        objSWo.WriteLine("" & strLineLabels(8))
        objSWo.WriteLine("" & strRTLTTLIn2Description)
        objSWo.WriteLine("" & strLineLabels(9))
        objSWo.WriteLine("" & strRTLTTLIn1Description)
        objSWo.WriteLine("" & strLineLabels(10))
        objSWo.WriteLine("" & strRTLAudIn2Description)
        objSWo.WriteLine("" & strLineLabels(11))
        objSWo.WriteLine("" & strRTLAudIn1Description)
        objSWo.WriteLine("" & strLineLabels(12))
        objSWo.WriteLine("" & strRTLASC4Description)
        objSWo.WriteLine("" & strLineLabels(13))
        objSWo.WriteLine("" & strRTLASC3Description)
        objSWo.WriteLine("" & strLineLabels(14))
        objSWo.WriteLine("" & strRTLASC2Description)
        objSWo.WriteLine("" & strLineLabels(15))
        objSWo.WriteLine("" & strRTLASC1Description)
        objSWo.WriteLine("" & strLineLabels(16))
        objSWo.WriteLine("" & strRTLTTLOut2Description)
        objSWo.WriteLine("" & strLineLabels(17))
        objSWo.WriteLine("" & strRTLTTLOut1Description)
        objSWo.WriteLine("" & strLineLabels(18))
        objSWo.WriteLine("" & strRTLAudOut2Description)
        objSWo.WriteLine("" & strLineLabels(19))
        objSWo.WriteLine("" & strRTLAudOut1Description)

        objSWo.WriteLine("[Notes]")
        objSWo.WriteLine("XiD")
        objSWo.WriteLine("[Data]")
        ' A row of zeros is written ahead of the captured rows in the data block.
        objSWo.WriteLine("00000000000000000000000000000000")
        ' Rows run from 1 to intLineCounter. With a counter of 0 the loop is skipped, and the file
        ' ends after the zero row. Flushing after each row pushes it to the file before the next
        ' is written.
        For x = CLng(1) To intLineCounter
            objSWo.WriteLine(strRawData(x))
            objFSo.Flush()
        Next
        ' The .rtl file is closed before the .tpe file is written. Closing again in Finally is
        ' harmless, because these streams accept repeated Close calls.
        objSWo.Close()
        objFSo.Close()
        objSWe.WriteLine("[START]")
        For y = CLng(1) To intLineCounter
            ' Row y pairs the TPE value and the raw value with the same index as row y of the .rtl
            ' data. For example, index 3 writes "3,<tpe>,<raw>".
            objSWe.WriteLine(y & "," & strRawTPEData(y) & "," & strRawData(y))
            objFSe.Flush()
        Next
        objSWe.WriteLine("[END]")
        objSWe.Close()
        objFSe.Close()
        Finally
            ' Each stream is closed only if it was created, so a failure partway through still
            ' releases every file already opened.
            If objSWo IsNot Nothing Then objSWo.Close()
            If objFSo IsNot Nothing Then objFSo.Close()
            If objSWe IsNot Nothing Then objSWe.Close()
            If objFSe IsNot Nothing Then objFSe.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick the .rtl file, derives the .tpe name beside it, and arms the Record
    ''' button. Recording itself starts from the Record button.
    ''' </summary>
    Public Sub SaveAsRTLFile()
        Dim myStream As Stream
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim intPosn As Integer
        If booCOMPortOrJALROTECConnected = True Then
            ' The name is emptied first, so the dialog opens in My Documents.
            strRecordRTLFilename = ""
            If Len(strRecordRTLFilename) < 1 Then
                saveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Else
                saveFileDialog1.InitialDirectory = Microsoft.VisualBasic.Left(strRecordRTLFilename, Len(strRecordRTLFilename) - Len(strShortRTLFilename))
            End If
            saveFileDialog1.Filter = "Data Files (*.rtl)|*.rtl|All files (*.*)|*.*"
            ' Cancelling the dialog leaves the names empty and the buttons unchanged, and the
            ' Record handler then rejects recording.
            If saveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                strRecordRTLFilename = saveFileDialog1.FileName
                ' The last four characters are replaced with ".tpe". For example,
                ' "C:\Data\run1.rtl" becomes "C:\Data\run1.tpe".
                strRecordTPEFilename = Mid(strRecordRTLFilename, 1, strRecordRTLFilename.Length - 4) & ".tpe"
                ' The short name is the text after the last backslash. In "C:\Data\run1.rtl" the
                ' backslash is at position 8, so the last 16 - 8 = 8 characters give "run1.rtl".
                ' Without a backslash, the short names keep their previous values.
                intPosn = InStrRev(strRecordRTLFilename, "\", , CompareMethod.Binary)
                If intPosn <> 0 Then
                    strShortRTLFilename = Microsoft.VisualBasic.Right(strRecordRTLFilename, Len(strRecordRTLFilename) - intPosn)
                    strShortTPEFilename = Mid(strShortRTLFilename, 1, strShortRTLFilename.Length - 4) & ".tpe"
                End If
                Me.Text = "T-Pad Configuration & Test (" & intPCDate & ") - " & strShortRTLFilename
                ' Choosing is disabled and Record enabled, so the next step the UI allows is
                ' starting the recording.
                intLineCounter = 0
                ToolStripButtonChooseRecordFile.Enabled = False
                ChooseXiDDataFileToolStripMenuItem.Enabled = False
                ToolStripButtonRecordFile.Enabled = True
                StartRecordingToXiDDataFileToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the strRecordRTLFilename already set by the caller and goes straight into recording. It
    ''' runs the same start steps as the Record button, without the mode or file name checks.
    ''' </summary>
    Public Sub SaveAsRTLFileAuto()
        Dim intPosn As Integer

        If booCOMPortOrJALROTECConnected = True Then
            strRecordTPEFilename = Mid(strRecordRTLFilename, 1, strRecordRTLFilename.Length - 4) & ".tpe"
            intPosn = InStrRev(strRecordRTLFilename, "\", , CompareMethod.Binary)
            If intPosn <> 0 Then
                strShortRTLFilename = Microsoft.VisualBasic.Right(strRecordRTLFilename, Len(strRecordRTLFilename) - intPosn)
                strShortTPEFilename = Mid(strShortRTLFilename, 1, strShortRTLFilename.Length - 4) & ".tpe"
            End If
            Me.Text = "T-Pad Configuration & Test (" & intPCDate & ") - " & strShortRTLFilename
            intLineCounter = 0
            ToolStripButtonChooseRecordFile.Enabled = False
            ChooseXiDDataFileToolStripMenuItem.Enabled = False
            ToolStripButtonRecordFile.Enabled = True
            StartRecordingToXiDDataFileToolStripMenuItem.Enabled = True
            ' Slots 1 to 32 of the row being built are reset to "0" before any data arrives.
            For intLoop = 1 To 32
                strBuildRTLDataFromXiD(intLoop) = "0"
            Next
            ToolStripButtonRunner.BackColor = Lime
            intLineCounter = 0
            ToolStripButtonRecordFile.Enabled = False
            StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False
            ToolStripButtonStopFile.Enabled = True
            StopRecordingToXiDDataFileToolStripMenuItem.Enabled = True
            cmdReadTimer.Enabled = False
            cmdReset.Enabled = False
            ' "R" is sent without a line ending, unlike the "X" mode command.
            WriteCOM("R")
            lblmSTimer.Text = 0
            intRawSampleCounter = 0
            ' Stores the start count in Ctr1, the reference point for elapsed-time readings during
            ' recording.
            QueryPerformanceCounter(Ctr1)
            ' These two flags mark the recording as running. SaveRTLFile does not change them.
            booTPEFileRecording = True
            booTPEFileStopped = False
            Application.DoEvents()
        End If
    End Sub

    Private Sub ToolStripButtonChooseRecordFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonChooseRecordFile.Click
        SaveAsRTLFile()
    End Sub

    Private Sub ToolStripButtonRecordFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonRecordFile.Click
        ' Recording needs a connection, mode 3 or mode 5, and a chosen file name. If any of the
        ' three is missing, the mode error message is shown.
        If booCOMPortOrJALROTECConnected = True And (chkMode3.CheckState = CheckState.Checked Or chkMode5.CheckState = CheckState.Checked) And strRecordRTLFilename <> "" Then
            For intLoop = 1 To 32
                strBuildRTLDataFromXiD(intLoop) = "0"
            Next
            ToolStripButtonRunner.BackColor = Lime
            intLineCounter = 0
            ToolStripButtonRecordFile.Enabled = False
            StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False
            ToolStripButtonStopFile.Enabled = True
            StopRecordingToXiDDataFileToolStripMenuItem.Enabled = True
            cmdReadTimer.Enabled = False
            cmdReset.Enabled = False
            WriteCOM("R")
            lblmSTimer.Text = 0
            intRawSampleCounter = 0
            QueryPerformanceCounter(Ctr1)
            booTPEFileRecording = True
            booTPEFileStopped = False
            Application.DoEvents()
        Else
            MessageBox.Show("You must select XiD Mode 3 or Mode 5 to record streaming XiD Data to a File", "XiD Mode Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Starts recording with the same steps as the Record button, but with no checks on connection,
    ''' mode or file name.
    ''' </summary>
    Public Sub AutoRecordExpGenData()
        For intLoop = 1 To 32
            strBuildRTLDataFromXiD(intLoop) = "0"
        Next
        ToolStripButtonRunner.BackColor = Lime
        intLineCounter = 0
        ToolStripButtonRecordFile.Enabled = False
        StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False
        ToolStripButtonStopFile.Enabled = True
        StopRecordingToXiDDataFileToolStripMenuItem.Enabled = True
        cmdReadTimer.Enabled = False
        cmdReset.Enabled = False
        WriteCOM("R")
        lblmSTimer.Text = 0
        intRawSampleCounter = 0
        QueryPerformanceCounter(Ctr1)
        booTPEFileRecording = True
        booTPEFileStopped = False
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Repeats the latency handler's mode 0 reset without the cursor, the LED and opto setting
    ''' calls, or the test. It does not tick mode 0 first, so the reset runs only if mode 0 is
    ''' already checked; otherwise the box is just checked.
    ''' </summary>
    Public Sub AutoMode0ExpGen()
        If booCOMPortOrJALROTECConnected = True Then
            ClearCOMPort()
            If chkMode0.CheckState = CheckState.Checked Then
                chkTTLClearAll.Checked = True
                CheckManualOutput(15)
                If ToolStripButtonStopFile.Enabled Then
                    ToolStripButtonStopFile.Enabled = False
                    StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    SaveRTLFile()
                    Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"
                End If
                grpMode6PortValues.Visible = False
                strBuffer = ""
                strOldBuffer = ""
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
                Disable_XiD_File()
                Enable_OptoVKSetting()
                intMode = 0
                strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)
                Wait(250)
            Else
                chkMode0.Checked = True
            End If
        End If
    End Sub

    Private Sub ToolStripButtonStopFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonStopFile.Click
        ' Uses the same guard as Record. If the mode has been switched away from 3 or 5, this
        ' button does not save; the mode 0 paths above save the file instead.
        If booCOMPortOrJALROTECConnected = True And (chkMode3.CheckState = CheckState.Checked Or chkMode5.CheckState = CheckState.Checked) And strRecordRTLFilename <> "" Then
            ToolStripButtonStopFile.Enabled = False
            StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
            SaveRTLFile()
            ' Re-enables choosing a file so a new recording can be set up after the save.
            ToolStripButtonChooseRecordFile.Enabled = True
            ChooseXiDDataFileToolStripMenuItem.Enabled = True
            Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"
        End If
    End Sub

    ''' <summary>
    ''' Same stop-and-save steps as the Stop button, without the connection, mode or file name
    ''' checks.
    ''' </summary>
    Public Sub AutoStopExpGenData()
        ToolStripButtonStopFile.Enabled = False
        StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
        SaveRTLFile()
        ToolStripButtonChooseRecordFile.Enabled = True
        ChooseXiDDataFileToolStripMenuItem.Enabled = True
        Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"
    End Sub

    Private Sub ToolStripButtonDataAnalyzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDataAnalyzer.Click
        Dim booExists As Boolean = False
        Dim p As Process
        ' The launch is skipped when any running process name begins with either prefix.
        Dim ps() As Process = Process.GetProcesses()
        For Each p In ps
            If p.ProcessName.StartsWith("JALROTEC T-Pad Data Analyzer") OrElse p.ProcessName.StartsWith("T-Pad Data Analyzer") Then booExists = True
        Next
        If booExists = False Then
            ' The analyzer executable is expected in the application's startup folder.
            Process.Start(Application.StartupPath & "\" & "T-Pad Data Analyzer.exe")
        End If
    End Sub

End Class
