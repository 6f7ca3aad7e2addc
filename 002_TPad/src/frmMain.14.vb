' Drives a serial-attached device through mode changes and turns its DUMP output into an RTL text
' file. cmdSaveRTLFile_Click forces mode 0 on screen and on the device, requests a DUMP, asks for
' a filename through SaveAsRTLFile, then parses the lines held in strGetSettings through
' Convert_XID_To_RTL. It then writes a fixed header, the label and description pairs, and the
' strRawData rows. chkMode5_Click switches between mode 5 and mode 0, keeping checkboxes, LEDs,
' timers, intMode and the device in step, and tmrFlashLED_Tick blinks the LED of whichever of
' modes 4 to 6 is checked. Shared form fields (strBuffer, strGetSettings, strLastCommandSent,
' intMode) are reset or set just before most WriteCOM calls.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The device is stopped and sent DUMP before the file dialog opens. strGetSettings is emptied
    ''' first, so nothing parsed later can predate this request. If no filename comes back, the
    ''' device and the UI are still left in mode 0, but no file is written.
    ''' </summary>
    Private Sub cmdSaveRTLFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveRTLFile.Click
        cmdResetMode4Timer.Enabled = False
        cmdUploadAgain.Enabled = True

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

        chkMode0.Checked = True
        ledMode0Active.Value = True
        intMode = 0

        'Stop and reset XiD to mode 0
        WriteCOM("X" & vbCrLf)
        ' X is sent twice with a 250 ms Wait after each. The receive fields are cleared only after
        ' both waits, so text already in rtbReceive, strGetSettings and strBuffer at that point is
        ' discarded.
        Wait(250)
        WriteCOM("X" & vbCrLf)
        Wait(250)
        rtbReceive.Text = "" 'clear the receive data box
        strGetSettings = ""
        strBuffer = ""
        ' strLastCommandSent and booGSETSTOPReceived get their new values before DUMP is written,
        ' so both are already in place when any reply can arrive.
        strLastCommandSent = "DUMP"
        booGSETSTOPReceived = False
        WriteCOM("DUMP" & vbCrLf)
        booKeyboardHIDPreview = False

        ' TTL checkboxes 1 to 14 are disabled, matching the mode 0 state that the unchecked branch
        ' of chkMode5_Click also sets.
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

        ' An empty strRecordRTLFilename after SaveAsRTLFile ends the method before any parsing
        ' happens or any file is opened.
        SaveAsRTLFile()
        If strRecordRTLFilename = "" Then Exit Sub
        Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")" 'remove file pathway for user's file confusion

        Dim Writer As StreamWriter
        Dim i As Integer
        ' Slots 1 to 32 are reset to "0" before Convert_XID_To_RTL runs, and intLineCounter is set
        ' to 0, so a capture with no count line writes no data rows.
        For i = 1 To 32
            strBuildRTLDataFromXiD(i) = "0"
        Next
        intLineCounter = 0

        Dim ToScreen() As String
        Dim BufTell As Integer

        ' Empty lines are squeezed out in place, and BufTell ends as the index of the last
        ' non-empty line. For example, "HDR\r\n5\r\nA\r\n\r\nB\r\nEND\r\n" splits into
        ' HDR,5,A,"",B,END,"" and compacts to HDR,5,A,B,END with BufTell = 4. An empty
        ' strGetSettings leaves BufTell at -1.
        ToScreen = Split(strGetSettings, vbCrLf)
        BufTell = -1
        Dim intLine As Integer
        For intLine = 0 To ToScreen.Length - 1
            If Not (ToScreen(intLine) = "") Then
                BufTell = BufTell + 1
                ToScreen(BufTell) = ToScreen(intLine)
            End If
        Next
        ' The loop runs from 1 to BufTell-1, so index 0 and the last non-empty line are never
        ' converted. In the example, i=1 sets intLineCounter from "5" by implicit conversion (a
        ' non-numeric line would throw InvalidCastException), and i=2 and i=3 pass A and B to
        ' Convert_XID_To_RTL through strVariable and strLastARMData. With BufTell at -1 the loop
        ' does not run.
        intXiDToRTLCounter = 0
        For i = 1 To BufTell - 1
            strVariable = ToScreen(i)
            If i > 1 Then
                strLastARMData = strVariable
                Convert_XID_To_RTL()
            End If
            If i = 1 Then intLineCounter = strVariable
            If booDebugOn And i > 1 Then Debug("Debug: " & strVariable)
        Next

        'Open a file.
        Dim File As FileStream = New FileStream(strRecordRTLFilename, FileMode.Create, FileAccess.Write)
        ' The FileStream above uses FileMode.Create, so an existing file of that name is
        ' overwritten. The Finally block closes the writer if it was created and then the stream,
        ' so the handle is released even if a write throws.
        Try
        'Write file. 
        Writer = New StreamWriter(File)
        ToolStripButtonRunner.BackColor = Color.Red
        ' Capture figures are derived here. For example, intLineCounter 500 and
        ' lngLastXIDmSTimeStamp 1000 give a soak rate of 500 / 1000 * 100 = 50. The / operator
        ' produces a Double, so a zero runtime yields Infinity (or NaN when the count is also
        ' zero) instead of an exception.
        lngLastCaptureRuntime = lngLastXIDmSTimeStamp 'time of final data line collection.
        lngLastSamplesTaken = intLineCounter
        dblLastSoakRate = lngLastSamplesTaken / lngLastCaptureRuntime * 100
        ' Date and time come from two separate Now() calls, formatted as day, abbreviated month
        ' and year, and as the culture's long time pattern.
        strLastCaptureDate = Format(Now(), "dd MMM yyyy") 'today's date
        strLastCaptureTime = Format(Now(), "Long Time") 'now time
        intRTLPCDate = intPCDate
        intARMDate = intPCDate
        intRTLARMDate = intARMDate

        ' Each entry is a bracketed section name on one line and its value on the next. The "" &
        ' prefix forces numeric fields into string concatenation.
        Writer.WriteLine("[PC Software Version]")
        Writer.WriteLine("" & intPCDate)

        Writer.WriteLine("[" & strJALROTECMode & " ARM Firmware Version]")
        Writer.WriteLine("" & intARMDate)

        Writer.WriteLine("[Capture Date]")
        Writer.WriteLine("" & strLastCaptureDate)
        Writer.WriteLine("[Capture Time]")
        Writer.WriteLine("" & strLastCaptureTime)
        Writer.WriteLine("[Capture Duration (Secs)]")
        Writer.WriteLine("" & lngLastCaptureRuntime)

        Writer.WriteLine("[Changes]")
        Writer.WriteLine("" & intLineCounter)
        Writer.WriteLine("[Samples]")
        Writer.WriteLine("" & lngLastCaptureRuntime)
        Writer.WriteLine("[Soak Rate]")
        Writer.WriteLine("" & dblLastSoakRate)

        ' Only the Audio In 1 threshold and the Opto 1 and Opto 2 thresholds come from variables.
        ' The other thresholds and the refresh-blocked and smoothing flags are fixed literals.
        Writer.WriteLine("[Audio In 1 Threshold]")
        Writer.WriteLine("" & intSTMAudioIn1)
        Writer.WriteLine("[Audio In 2 Threshold]")
        Writer.WriteLine("0")
        Writer.WriteLine("[Audio Out 1 Threshold]")
        Writer.WriteLine("0")
        Writer.WriteLine("[Audio Out 2 Threshold]")
        Writer.WriteLine("0")

        Writer.WriteLine("[Opto 1 Threshold]")
        Writer.WriteLine("" & intSTMOpto1)
        Writer.WriteLine("[Opto 2 Threshold]")
        Writer.WriteLine("" & intSTMOpto2)
        Writer.WriteLine("[Opto 3 Threshold]")
        Writer.WriteLine("0")
        Writer.WriteLine("[Opto 4 Threshold]")
        Writer.WriteLine("0")

        Writer.WriteLine("[Opto 1 Refreshes Blocked]")
        Writer.WriteLine("True")
        Writer.WriteLine("[Opto 2 Refreshes Blocked]")
        Writer.WriteLine("True")
        Writer.WriteLine("[Opto 3 Refreshes Blocked]")
        Writer.WriteLine("False")
        Writer.WriteLine("[Opto 4 Refreshes Blocked]")
        Writer.WriteLine("False")

        Writer.WriteLine("[Audio In 1 Smoothing]")
        Writer.WriteLine("True")
        Writer.WriteLine("[Audio In 2 Smoothing]")
        Writer.WriteLine("False")

        ' strLineLabels entries 0 to 19 and all twenty description fields are reassigned on every
        ' save, so any values they held before this point are replaced.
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

        ' Labels and descriptions are written as alternating pairs in index order from 0 to 19,
        ' each label followed by its matching description field.
        Writer.WriteLine("" & strLineLabels(0))
        Writer.WriteLine("" & strRTLKeypad4Description)
        Writer.WriteLine("" & strLineLabels(1))
        Writer.WriteLine("" & strRTLKeypad3Description)
        Writer.WriteLine("" & strLineLabels(2))
        Writer.WriteLine("" & strRTLKeypad2Description)
        Writer.WriteLine("" & strLineLabels(3))
        Writer.WriteLine("" & strRTLKeypad1Description)
        Writer.WriteLine("" & strLineLabels(4))
        Writer.WriteLine("" & strRTLOpto4Description)
        Writer.WriteLine("" & strLineLabels(5))
        Writer.WriteLine("" & strRTLOpto3Description)
        Writer.WriteLine("" & strLineLabels(6))
        Writer.WriteLine("" & strRTLOpto2Description)
        Writer.WriteLine("" & strLineLabels(7))
        Writer.WriteLine("" & strRTLOpto1Description)
        Writer.WriteLine("" & strLineLabels(8))
        Writer.WriteLine("" & strRTLTTLIn2Description)
        Writer.WriteLine("" & strLineLabels(9))
        Writer.WriteLine("" & strRTLTTLIn1Description)
        Writer.WriteLine("" & strLineLabels(10))
        Writer.WriteLine("" & strRTLAudIn2Description)
        Writer.WriteLine("" & strLineLabels(11))
        Writer.WriteLine("" & strRTLAudIn1Description)
        Writer.WriteLine("" & strLineLabels(12))
        Writer.WriteLine("" & strRTLASC4Description)
        Writer.WriteLine("" & strLineLabels(13))
        Writer.WriteLine("" & strRTLASC3Description)
        Writer.WriteLine("" & strLineLabels(14))
        Writer.WriteLine("" & strRTLASC2Description)
        Writer.WriteLine("" & strLineLabels(15))
        Writer.WriteLine("" & strRTLASC1Description)
        Writer.WriteLine("" & strLineLabels(16))
        Writer.WriteLine("" & strRTLTTLOut2Description)
        Writer.WriteLine("" & strLineLabels(17))
        Writer.WriteLine("" & strRTLTTLOut1Description)
        Writer.WriteLine("" & strLineLabels(18))
        Writer.WriteLine("" & strRTLAudOut2Description)
        Writer.WriteLine("" & strLineLabels(19))
        Writer.WriteLine("" & strRTLAudOut1Description)

        ' [Notes] always holds XiD, and [Data] begins with a fixed row of zeros before the
        ' captured rows.
        Writer.WriteLine("[Notes]")
        Writer.WriteLine("XiD")
        Writer.WriteLine("[Data]")
        Writer.WriteLine("00000000000000000000000000000000")

        ' Rows strRawData(1) through strRawData(intLineCounter) are written. The count parsed from
        ' the first numeric DUMP line, not the number of converted lines, therefore decides how
        ' many rows appear, and zero writes none. File.Flush is called on the underlying
        ' FileStream after each row.
        For i = 1 To intLineCounter
            Writer.WriteLine(strRawData(i))
            File.Flush()
        Next
        Finally
        ' Writer is tested for Nothing because the StreamWriter constructor can fail after the
        ' FileStream is open. Closing the writer also closes File, so the File.Close that follows
        ' then has no further effect.
        If Writer IsNot Nothing Then Writer.Close()
        File.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the stop-and-DUMP request of cmdSaveRTLFile_Click, which enables this button, but
    ''' sends X only once and neither resets modes nor opens a file.
    ''' </summary>
    Private Sub cmdUploadAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUploadAgain.Click

        WriteCOM("X" & vbCrLf)
        Wait(250)
        rtbReceive.Text = "" 'clear the receive data box
        strGetSettings = ""
        strBuffer = ""
        strLastCommandSent = "DUMP"
        booGSETSTOPReceived = False
        WriteCOM("DUMP" & vbCrLf)
    End Sub

    Private Sub cmdFlashBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFlashBoth.Click

    End Sub

    ''' <summary>
    ''' Sends R with no line ending, the same bytes cmdResetMode5Timer_Click sends, but leaves
    ''' lblmSTimer unchanged.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WriteCOM("R")

    End Sub

    ''' <summary>
    ''' Each tick inverts the LED of every checked mode among 4, 5 and 6, so one full blink takes
    ''' two timer intervals. LEDs of unchecked modes are left alone, so with none of those modes
    ''' checked the running timer changes nothing.
    ''' </summary>
    Private Sub tmrFlashLED_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFlashLED.Tick

        If chkMode4.CheckState = CheckState.Checked Then
            If ledMode4Active.Value = True Then
                ledMode4Active.Value = False
            Else
                ledMode4Active.Value = True
            End If
        End If

        If chkMode5.CheckState = CheckState.Checked Then
            If ledMode5Active.Value = True Then
                ledMode5Active.Value = False
            Else
                ledMode5Active.Value = True
            End If
        End If

        If chkMode6.CheckState = CheckState.Checked Then
            If ledMode6Active.Value = True Then
                ledMode6Active.Value = False
            Else
                ledMode6Active.Value = True
            End If
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Nothing happens unless booCOMPortOrJALROTECConnected is set. The checkbox can then show a
    ''' state the device never received.
    ''' </summary>
    Private Sub chkMode5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMode5.Click
        ' ClearCOMPort runs before either branch. By the time Click is raised the CheckState has
        ' already toggled, so Checked here means mode 5 is being entered.
        If booCOMPortOrJALROTECConnected Then

            ClearCOMPort()
            If chkMode5.CheckState = CheckState.Checked Then

                chkTTLClearAll.Checked = True
                CheckManualOutput(15)
                ' If the Stop or Record button is still enabled, both record and stop controls are
                ' disabled, SaveRTLFile is called, file choosing is re-enabled and the title is
                ' reset before the mode 5 setup continues.
                If ToolStripButtonStopFile.Enabled Or ToolStripButtonRecordFile.Enabled Then 'buggy fix for button not resetting on mode change
                    ToolStripButtonStopFile.Enabled = False
                    StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    ToolStripButtonRecordFile.Enabled = False
                    StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    SaveRTLFile()
                    ToolStripButtonChooseRecordFile.Enabled = True
                    ChooseXiDDataFileToolStripMenuItem.Enabled = True
                    Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")" 'remove file pathway for user's file confusion
                End If
                grpMode6PortValues.Visible = False
                ' Enable_Mode6_LEDs also unchecks TTL checkboxes 1 to 13. The lines below then
                ' enable all 14, including the six that Disable_Mode6_LEDs would grey out.
                Enable_Mode6_LEDs()
                cmdReadTimer.Enabled = True
                cmdReset.Enabled = True
                rtbReceive.Text = ""
                txtSend.Text = ""
                ' tmrFlashLED is started so that ledMode5Active, set True below, blinks;
                ' tmrSerialMonitorTerminal is stopped.
                tmrFlashLED.Enabled = True
                tmrSerialMonitorTerminal.Enabled = False

                strBuffer = ""

                chkMode0.Checked = False
                chkMode1.Checked = False
                chkMode2.Checked = False
                chkMode3.Checked = False
                chkMode4.Checked = False
                chkMode6.Checked = False
                ledMode0Active.Value = False
                ledMode1Active.Value = False
                ledMode2Active.Value = False
                ledMode3Active.Value = False
                ledMode4Active.Value = False
                ledMode6Active.Value = False
                ledMode5Active.Value = True
                chkTTLr1.Enabled = True
                chkTTLr2.Enabled = True
                chkTTLr3.Enabled = True
                chkTTLr4.Enabled = True
                chkTTLr5.Enabled = True
                chkTTLr6.Enabled = True
                chkTTLr7.Enabled = True
                chkTTLr8.Enabled = True
                chkTTLr9.Enabled = True
                chkTTLr10.Enabled = True
                chkTTLr11.Enabled = True
                chkTTLr12.Enabled = True
                chkTTLr13.Enabled = True
                chkTTLr14.Enabled = True
                lblmSTimer.Text = 0
                Enable_XiD_File()
                Disable_OptoVKSetting()
                ' intMode becomes 5 before the device is told. The sequence is X, a 250 ms Wait,
                ' then MOD5, with strLastCommandSent changed to "X" and then to the generic "MODx"
                ' tag just before each write.
                intMode = 5
                strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)
                Wait(250)
                strLastCommandSent = "MODx"
                WriteCOM("MOD5" & vbCrLf)

            Else
                ' Leaving mode 5 disables the record and stop controls and calls SaveRTLFile when
                ' the Stop button or the Start menu item is enabled. Unlike the checked branch, it
                ' does not re-enable file choosing.
                If ToolStripButtonStopFile.Enabled Or StartRecordingToXiDDataFileToolStripMenuItem.Enabled Then 'buggy fix for button not resetting on mode change
                    ToolStripButtonStopFile.Enabled = False
                    StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    ToolStripButtonRecordFile.Enabled = False
                    StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    SaveRTLFile()
                    Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")" 'remove file pathway for user's file confusion
                End If
                cmdReadTimer.Enabled = False
                cmdReset.Enabled = False
                tmrSerialMonitorTerminal.Enabled = False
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
                chkMode0.Checked = True
                ledMode0Active.Value = True
                booKeyboardHIDPreview = False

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
                strGetSettings = ""
                txtSend.Text = ""
                strBuffer = ""
                lblmSTimer.Text = 0
                Disable_XiD_File()
                Enable_OptoVKSetting()

                ' Only X is sent on the way back to mode 0, with no MOD command after it.
                ' tmrFlashLED stays enabled but toggles nothing, because modes 4 to 6 are now
                ' unchecked.
                intMode = 0
                strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)
                Wait(250)
            End If
        End If
    End Sub

    Private Sub cmdResetMode5Timer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetMode5Timer.Click
        'reset the timer.
        WriteCOM("R")
        ' The label is zeroed locally right after R is written, without waiting for any reply.
        lblmSTimer.Text = 0
    End Sub

    Private Sub cmdReadTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadTimer.Click

        ' T is sent without a line ending, and lblmSTimer is not updated here.
        strLastCommandSent = "T"
        WriteCOM("T")
    End Sub

    ''' <summary>
    ''' Buffers are cleared and strLastCommandSent set to Z, then Application.DoEvents lets queued
    ''' window messages run, and only then is Z written. ToolStripButtonShowCurrentMode_Click does
    ''' exactly the same.
    ''' </summary>
    Private Sub ShowCurrentModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowCurrentModeToolStripMenuItem.Click
        strGetSettings = ""
        strBuffer = ""
        strLastCommandSent = "Z"
        Application.DoEvents()
        WriteCOM("Z")
    End Sub


    Private Sub ToolStripButtonShowCurrentMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonShowCurrentMode.Click
        strGetSettings = ""
        strBuffer = ""
        strLastCommandSent = "Z"
        Application.DoEvents()
        WriteCOM("Z")
    End Sub

    ''' <summary>
    ''' cmdX_Click and the cmdModeN handlers below have no Handles clause. Each one clears
    ''' strBuffer, sets strLastCommandSent ("X", or "MODx" for every mode number) and writes its
    ''' command with CRLF.
    ''' </summary>
    Private Sub cmdX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        strLastCommandSent = "X"
        strBuffer = ""
        WriteCOM("X" & vbCrLf)
    End Sub

    Private Sub cmdMode1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        strLastCommandSent = "MODx"
        strBuffer = ""
        WriteCOM("MOD1" & vbCrLf)

    End Sub

    Private Sub cmdMode2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        strLastCommandSent = "MODx"
        strBuffer = ""
        WriteCOM("MOD2" & vbCrLf)
    End Sub

    Private Sub cmdMode3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        strLastCommandSent = "MODx"
        strBuffer = ""
        WriteCOM("MOD3" & vbCrLf)
    End Sub

    Private Sub cmdMode4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        strLastCommandSent = "MODx"
        strBuffer = ""
        WriteCOM("MOD4" & vbCrLf)
    End Sub

    Private Sub cmdMode5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        strLastCommandSent = "MODx"
        strBuffer = ""
        WriteCOM("MOD5" & vbCrLf)
    End Sub

    Private Sub cmdMode6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        strLastCommandSent = "MODx"
        strBuffer = ""
        WriteCOM("MOD6" & vbCrLf)
    End Sub

    ''' <summary>
    ''' The CheckedChanged handlers are empty. Setting Checked from code raises CheckedChanged but
    ''' not Click, so the many Checked assignments made in code in this file never re-enter mode
    ''' logic such as chkMode5_Click.
    ''' </summary>
    Private Sub chkMode0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMode0.CheckedChanged
    End Sub

    Private Sub chkMode1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMode1.CheckedChanged
    End Sub

    Private Sub chkMode2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMode2.CheckedChanged
    End Sub

    Private Sub chkMode3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMode3.CheckedChanged

    End Sub

    Private Sub chkMode4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub chkMode5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub chkMode6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMode6.CheckedChanged

    End Sub
    ''' <summary>
    ''' Greys the off colour of TTL LEDs 6 to 10 and 14 and disables their checkboxes;
    ''' Enable_Mode6_LEDs reverses exactly these six pairs.
    ''' </summary>
    Public Sub Disable_Mode6_LEDs()
        ledTTLr6.OffColor = Color.DimGray
        chkTTLr6.Enabled = False
        ledTTLr7.OffColor = Color.DimGray
        chkTTLr7.Enabled = False
        ledTTLr8.OffColor = Color.DimGray
        chkTTLr8.Enabled = False
        ledTTLr9.OffColor = Color.DimGray
        chkTTLr9.Enabled = False
        ledTTLr10.OffColor = Color.DimGray
        chkTTLr10.Enabled = False
        ledTTLr14.OffColor = Color.DimGray
        chkTTLr14.Enabled = False
    End Sub

    ''' <summary>
    ''' Restores a DarkRed off colour for TTL 6 to 10 and DarkGreen for 14 and enables those
    ''' checkboxes. It then clears Checked on TTL 1 to 13 only, so chkTTLr14 keeps its checked
    ''' state.
    ''' </summary>
    Public Sub Enable_Mode6_LEDs()
        ledTTLr6.OffColor = Color.DarkRed
        chkTTLr6.Enabled = True
        ledTTLr7.OffColor = Color.DarkRed
        chkTTLr7.Enabled = True
        ledTTLr8.OffColor = Color.DarkRed
        chkTTLr8.Enabled = True
        ledTTLr9.OffColor = Color.DarkRed
        chkTTLr9.Enabled = True
        ledTTLr10.OffColor = Color.DarkRed
        chkTTLr10.Enabled = True
        ledTTLr14.OffColor = Color.DarkGreen
        chkTTLr14.Enabled = True
        chkTTLr1.Checked = False
        chkTTLr2.Checked = False
        chkTTLr3.Checked = False
        chkTTLr4.Checked = False
        chkTTLr5.Checked = False
        chkTTLr6.Checked = False
        chkTTLr7.Checked = False
        chkTTLr8.Checked = False
        chkTTLr9.Checked = False
        chkTTLr10.Checked = False
        chkTTLr11.Checked = False
        chkTTLr12.Checked = False
        chkTTLr13.Checked = False

    End Sub


End Class
