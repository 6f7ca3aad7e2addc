' Implements a group of main-form event handlers for a serial-connected device, and turns received
' event lines into fixed-width data rows. The threshold buttons start and stop tmrVKAdjustment,
' whose ticks mirror numVKThreshold into the slider, send "AAVK" commands and drive ledVK from
' strLastARMData. The mode checkboxes reset the form's controls and write "X" to the port, pause
' with Wait(250), then may send "MOD4" or "DUMP", recording each command in strLastCommandSent
' before writing it. The recording handlers require a connection, Mode 3 or 5 and a chosen file
' name. Convert_XID_To_RTL parses strLastARMData into strBuildRTLDataFromXiD and appends one row
' to strRawData per call.
Imports Ini
Imports System.Threading
Imports System.IO
Imports System.IO.Ports
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only between cmdSetVK and cmdDoneVKAdjust, which enable and disable this timer. ledVK
    ''' is set from strLastARMData both before and after the write: "1" turns it on, "0" turns it
    ''' off, and any other value leaves it as it was. The second check changes the LED only if
    ''' strLastARMData became "1" or "0" during the WriteCOM call; otherwise it repeats the first
    ''' check.
    ''' </summary>
    Private Sub tmrVKAdjustment_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrVKAdjustment.Tick
        ' The slider is refreshed from the numeric control on every tick, so it lags a typed value
        ' by at most one timer interval.
        sliVKThreshold.Value = numVKThreshold.Value
        sliVKThreshold.Refresh()
        booSerialCommandSent = True
        If strLastARMData = "1" Then ledVK.Value = True
        If strLastARMData = "0" Then ledVK.Value = False
        ' The command carries the threshold's string form after a space, e.g. a value of 40 sends
        ' "AAVK 40" followed by CRLF.
        WriteCOM("AAVK " & numVKThreshold.Value & vbCrLf)
        booSerialCommandSent = True
        If strLastARMData = "1" Then ledVK.Value = True
        If strLastARMData = "0" Then ledVK.Value = False
    End Sub


    ''' <summary>
    ''' Puts the form into the same mode-0 state that chkMode0 sets up, writes "X", pauses, and only
    ''' then starts the adjustment timer. Nothing happens while the connection flag is False.
    ''' </summary>
    Private Sub cmdSetVK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetVK.Click

        If booCOMPortOrJALROTECConnected = True Then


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
            lblmSTimer.Text = 0
            cmdReadTimer.Enabled = False
            cmdReset.Enabled = False

            Call Disable_XiD_File()

            Call Enable_OptoVKSetting()
            intMode = 0
            ' strLastCommandSent is updated before the write, so it already names "X" while
            ' WriteCOM runs.
            strLastCommandSent = "X"
            WriteCOM("X" & vbCrLf)
            ' The pause comes before tmrVKAdjustment is enabled, so the first "AAVK" command
            ' always follows the "X" command rather than racing it.
            Call Wait(250)

            tmrVKAdjustment.Enabled = True
            ' cmdSetVK and cmdDoneVKAdjust are always enabled opposite each other, so only one
            ' adjustment session can be open at a time.
            cmdSetVK.Enabled = False
            cmdDoneVKAdjust.Enabled = True
            numVKThreshold.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Reverses cmdSetVK's button and timer changes, turns ledVK off, writes "X" and clears
    ''' booSerialCommandSent. The mode checkboxes and TTL boxes keep the mode-0 state that cmdSetVK
    ''' gave them.
    ''' </summary>
    Private Sub cmdDoneVKAdjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoneVKAdjust.Click

        If booCOMPortOrJALROTECConnected = True Then

            ledVK.Value = False
            cmdSetVK.Enabled = True
            cmdDoneVKAdjust.Enabled = False
            tmrVKAdjustment.Enabled = False
            numVKThreshold.Enabled = False
            WriteCOM("X" & vbCrLf)
            booSerialCommandSent = False

        End If
    End Sub

    ''' <summary>
    ''' Both opto buttons pass the argument 1 to their adjustment routine and do nothing else.
    ''' </summary>
    Private Sub cmdAdjustOptoBBTKv3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdjustOptoBBTKv3.Click
        Call BBTKv3_Auto_Adjust_Opto(1)
    End Sub

    Private Sub cmdAdjustOptoTEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdjustOptoTEST.Click

        Call TEST_Auto_Adjust_Opto(1)

    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item open the same settings form, so both entry points
    ''' behave identically.
    ''' </summary>
    Private Sub ToolStripButtonConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonConfig.Click
        frmSettingsConfig.Show()
    End Sub

    Private Sub ConfigureSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigureSettingsToolStripMenuItem.Click
        frmSettingsConfig.Show()
    End Sub

    ''' <summary>
    ''' The same pair of steps, checking chkTTLClearAll and then calling CheckManualOutput(15),
    ''' opens the checked branches of the chkMode0 and chkMode4 handlers.
    ''' </summary>
    Private Sub cmdClearAllTTLLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearAllTTLLines.Click
        chkTTLClearAll.CheckState = CheckState.Checked
        Call CheckManualOutput(15)
    End Sub

    Private Sub SwitchToXiDDataFileAnalyzerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchToXiDDataFileAnalyzerToolStripMenuItem.Click

        ' Once Running is set it is never reset, and the loop does not stop early, so every
        ' process is examined.
        Dim Running As Boolean = False

        ' The analyser is started only when no running process name begins with either prefix.
        ' ProcessName has no ".exe" suffix.
        For Each prog As Process In Process.GetProcesses()
            If prog.ProcessName.StartsWith("JALROTEC T-Pad Data Analyzer") OrElse prog.ProcessName.StartsWith("T-Pad Data Analyzer") Then
                Running = True
            End If
        Next

        If Running = False Then
            ' The analyser is expected in the application's startup folder; if that file is
            ' absent, Process.Start throws.
            Diagnostics.Process.Start(Application.StartupPath & "\T-Pad Data Analyzer.exe")
        End If

    End Sub

    ''' <summary>
    ''' Acts only while connected, with Mode 3 or Mode 5 checked and strRecordRTLFilename non-empty.
    ''' It saves the file, then re-enables choosing a new one.
    ''' </summary>
    Private Sub StopRecordingToXiDDataFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopRecordingToXiDDataFileToolStripMenuItem.Click
        If booCOMPortOrJALROTECConnected = True And (chkMode3.CheckState = CheckState.Checked Or chkMode5.CheckState = CheckState.Checked) And strRecordRTLFilename <> "" Then
            ToolStripButtonStopFile.Enabled = False
            StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
            Call SaveRTLFile()
            ToolStripButtonChooseRecordFile.Enabled = True
            ChooseXiDDataFileToolStripMenuItem.Enabled = True
            ' The caption returns to the base text built from intPCDate.
            Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"
        End If
    End Sub

    ''' <summary>
    ''' Start and stop both refuse to act while strRecordRTLFilename is empty, so a file must be
    ''' chosen here first.
    ''' </summary>
    Private Sub ChooseXiDDataFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChooseXiDDataFileToolStripMenuItem.Click
        SaveAsRTLFile()
    End Sub

    ''' <summary>
    ''' Requires the same three conditions as stopping; any one of them failing shows the message
    ''' box instead. A successful start clears the slot array, swaps the start and stop controls,
    ''' sends "R" and takes a performance-counter reading.
    ''' </summary>
    Private Sub StartRecordingToXiDDataFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartRecordingToXiDDataFileToolStripMenuItem.Click
        If booCOMPortOrJALROTECConnected = True And (chkMode3.CheckState = CheckState.Checked Or chkMode5.CheckState = CheckState.Checked) And strRecordRTLFilename <> "" Then
            ' All 32 slots are zeroed even though Convert_XID_To_RTL reads only slots 1–20, so the
            ' first row starts with every input released.
            For intCounter As Integer = 1 To 32
                strBuildRTLDataFromXiD(intCounter) = "0"
            Next intCounter

            ToolStripButtonRunner.BackColor = Color.Lime
            intLineCounter = 0
            ToolStripButtonRecordFile.Enabled = False
            StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False
            ToolStripButtonStopFile.Enabled = True
            StopRecordingToXiDDataFileToolStripMenuItem.Enabled = True

            cmdReadTimer.Enabled = False
            cmdReset.Enabled = False

            ' Unlike the other commands in this file, "R" is written without a trailing CRLF.
            WriteCOM("R")
            lblmSTimer.Text = 0
            ' Ctr1 is read immediately after the "R" write and the label reset, giving a start
            ' reference close to the moment recording began.
            QueryPerformanceCounter(Ctr1)
        Else
            MessageBox.Show("You must select XiD Mode 3 or Mode 5 to record streaming XiD Data to a File", "XiD Mode Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Click fires after the checkbox has toggled. If the box is now checked, the form is reset to
    ''' mode 0. If the user has just unchecked it, the else branch re-checks it, so mode 0 cannot be
    ''' turned off by clicking it.
    ''' </summary>
    Private Sub chkMode0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMode0.Click

        If booCOMPortOrJALROTECConnected = True Then

            ' The port is cleared before either branch, including the one that only re-checks the
            ' box.
            Call ClearCOMPort()

            If chkMode0.CheckState = CheckState.Checked Then

                chkTTLClearAll.Checked = True
                Call CheckManualOutput(15)

                ' An enabled stop button means recording is in progress, so the file is saved
                ' before the mode changes.
                If ToolStripButtonStopFile.Enabled = True Then
                    ToolStripButtonStopFile.Enabled = False
                    StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    Call SaveRTLFile()
                    Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"
                End If
                grpMode6PortValues.Visible = False

                Call Enable_Mode6_LEDs()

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
                lblmSTimer.Text = 0
                cmdReadTimer.Enabled = False
                cmdReset.Enabled = False

                Call Disable_XiD_File()
                Call Enable_OptoVKSetting()
                intMode = 0
                ' The same "X" plus pause sequence as cmdSetVK; intMode is set to 0 before the
                ' command goes out.
                strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)
                Call Wait(250)

            Else
                chkMode0.Checked = True

            End If

        End If
    End Sub

    ''' <summary>
    ''' Checking the box enters mode 4: TTL boxes enabled, the LED flash timer started, the serial
    ''' monitor timer stopped, then "X", a pause and "MOD4". Unchecking returns the form to mode 0
    ''' and requests a settings dump.
    ''' </summary>
    Private Sub chkMode4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMode4.Click


        If booCOMPortOrJALROTECConnected = True Then

            Call ClearCOMPort()

            If chkMode4.CheckState = CheckState.Checked Then

                chkTTLClearAll.Checked = True
                Call CheckManualOutput(15)

                If ToolStripButtonStopFile.Enabled = True Then
                    ToolStripButtonStopFile.Enabled = False
                    StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False

                    Call SaveRTLFile()

                    Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"

                End If
                grpMode6PortValues.Visible = False

                Call Enable_Mode6_LEDs()

                rtbReceive.Text = ""
                txtSend.Text = ""

                ' This handler never disables tmrFlashLED again, not even in its uncheck branch.
                tmrFlashLED.Enabled = True

                cmdResetMode4Timer.Enabled = True
                cmdUploadAgain.Enabled = False
                cmdSaveRTLFile.Enabled = True
                booKeyboardHIDPreview = True
                ' The monitor timer is stopped here, and the uncheck branch does not re-enable it.
                tmrSerialMonitorTerminal.Enabled = False
                strBuffer = ""
                strOldBuffer = ""

                chkMode0.Checked = False
                chkMode1.Checked = False
                chkMode2.Checked = False
                chkMode3.Checked = False
                chkMode5.Checked = False
                chkMode6.Checked = False
                ledMode0Active.Value = False
                ledMode1Active.Value = False
                ledMode2Active.Value = False
                ledMode3Active.Value = False
                ledMode5Active.Value = False
                ledMode6Active.Value = False
                ledMode4Active.Value = True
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

                Call Disable_XiD_File()
                cmdReadTimer.Enabled = False
                cmdReset.Enabled = False

                Call Disable_OptoVKSetting()
                intMode = 4


                strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)
                ' The pause separates the stop command from the mode command, so "MOD4" is written
                ' only after "X" has been sent and the wait has elapsed.
                Call Wait(250)

                ' strLastCommandSent holds the generic "MODx", not the specific "MOD4".
                strLastCommandSent = "MODx"
                WriteCOM("MOD4" & vbCrLf)

            Else

                ' Uncheck branch: mode 4's controls are switched off and chkMode0 and its LED are
                ' set directly instead of going through chkMode0's handler.
                cmdResetMode4Timer.Enabled = False
                cmdUploadAgain.Enabled = True
                chkMode1.Checked = False
                chkMode2.Checked = False
                chkMode3.Checked = False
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
                cmdReadTimer.Enabled = False
                cmdReset.Enabled = False
                rtbReceive.Text = ""
                ' strGetSettings is emptied here and booGSETSTOPReceived is set False just before
                ' DUMP is written, so both start cleared for the reply to that command.
                strGetSettings = ""
                txtSend.Text = ""
                ' Only strBuffer is cleared in this branch; strOldBuffer keeps its contents.
                strBuffer = ""

                lblmSTimer.Text = 0

                Call Enable_OptoVKSetting()
                intMode = 0
                strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)
                Call Wait(250)

                strLastCommandSent = "DUMP"
                booGSETSTOPReceived = False
                WriteCOM("DUMP" & vbCrLf)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads strLastARMData with a fixed layout: port letter at position 1, action at 3, input at
    ''' 5, and the millisecond timestamp from 7 to the end. It then updates one slot of
    ''' strBuildRTLDataFromXiD and appends a 32-character row: 20 slot digits followed by a 12-digit
    ''' microsecond time. The slot array persists between calls, so each row shows the state of
    ''' every input, not just the one in the latest event.
    ''' </summary>
    Sub Convert_XID_To_RTL()

        ' If strLastARMData is empty, parsing is skipped, the previous port, action, input and
        ' timestamp are reused, and a row is still appended.
        lngReceiveRTBLength = strLastARMData.Length

        If lngReceiveRTBLength > 0 Then
            strLastXIDCommandPortNumber = Mid(strLastARMData, 1, 1)
            strLastXIDCommandInputAction = Mid(strLastARMData, 3, 1)
            strLastXIDCommandInputNumber = Mid(strLastARMData, 5, 1)
            ' Example: "A P 3 1500" has length 10, so Mid takes 4 characters from position 7 and
            ' yields "1500". Assigning this to a Long converts the text implicitly, and
            ' non-numeric text throws InvalidCastException.
            lngLastXIDmSTimeStamp = Mid(strLastARMData, 7, lngReceiveRTBLength - 6)
            lblmSTimer.Text = lngLastXIDmSTimeStamp
        End If


        ' "P" sets a slot to "1"; any other action character clears it to "0".
        If strLastXIDCommandInputAction = "P" Then
            ' Port A inputs "1"–"9" map to slots 1–9 and input "0" maps to slot 10. Port C inputs
            ' 1–2 map to slots 11–12, port M input 1 to slot 13 and port T input 1 to slot 14. Any
            ' other combination changes no slot, but a row is still written.
            If strLastXIDCommandPortNumber = "A" Then
                Select Case strLastXIDCommandInputNumber
                    Case "1"
                        strBuildRTLDataFromXiD(1) = "1"
                    Case "2"
                        strBuildRTLDataFromXiD(2) = "1"
                    Case "3"
                        strBuildRTLDataFromXiD(3) = "1"
                    Case "4"
                        strBuildRTLDataFromXiD(4) = "1"
                    Case "5"
                        strBuildRTLDataFromXiD(5) = "1"
                    Case "6"
                        strBuildRTLDataFromXiD(6) = "1"
                    Case "7"
                        strBuildRTLDataFromXiD(7) = "1"
                    Case "8"
                        strBuildRTLDataFromXiD(8) = "1"
                    Case "9"
                        strBuildRTLDataFromXiD(9) = "1"
                    Case "0"
                        strBuildRTLDataFromXiD(10) = "1"
                End Select
            End If

            If strLastXIDCommandPortNumber = "C" Then
                Select Case strLastXIDCommandInputNumber
                    Case "1"
                        strBuildRTLDataFromXiD(11) = "1"
                    Case "2"
                        strBuildRTLDataFromXiD(12) = "1"
                End Select
            End If


            If strLastXIDCommandPortNumber = "M" Then
                Select Case strLastXIDCommandInputNumber
                    Case "1"
                        strBuildRTLDataFromXiD(13) = "1"
                End Select
            End If

            If strLastXIDCommandPortNumber = "T" Then
                Select Case strLastXIDCommandInputNumber
                    Case "1"
                        strBuildRTLDataFromXiD(14) = "1"
                End Select
            End If


        Else


            If strLastXIDCommandPortNumber = "A" Then
                Select Case strLastXIDCommandInputNumber
                    Case "1"
                        strBuildRTLDataFromXiD(1) = "0"
                    Case "2"
                        strBuildRTLDataFromXiD(2) = "0"
                    Case "3"
                        strBuildRTLDataFromXiD(3) = "0"
                    Case "4"
                        strBuildRTLDataFromXiD(4) = "0"
                    Case "5"
                        strBuildRTLDataFromXiD(5) = "0"
                    Case "6"
                        strBuildRTLDataFromXiD(6) = "0"
                    Case "7"
                        strBuildRTLDataFromXiD(7) = "0"
                    Case "8"
                        strBuildRTLDataFromXiD(8) = "0"
                    Case "9"
                        strBuildRTLDataFromXiD(9) = "0"
                    Case "0"
                        strBuildRTLDataFromXiD(10) = "0"
                End Select
            End If

            If strLastXIDCommandPortNumber = "C" Then
                Select Case strLastXIDCommandInputNumber
                    Case "1"
                        strBuildRTLDataFromXiD(11) = "0"
                    Case "2"
                        strBuildRTLDataFromXiD(12) = "0"
                End Select
            End If


            If strLastXIDCommandPortNumber = "M" Then
                Select Case strLastXIDCommandInputNumber
                    Case "1"
                        strBuildRTLDataFromXiD(13) = "0"
                End Select
            End If

            If strLastXIDCommandPortNumber = "T" Then
                Select Case strLastXIDCommandInputNumber
                    Case "1"
                        strBuildRTLDataFromXiD(14) = "0"
                End Select
            End If

        End If

        ' Slots 15–20 are forced to "0" on every call, so each row's 20 digits end in six zeros.
        For intCounter As Integer = 15 To 20 ' Called XiD Data is only 14 digits long
            strBuildRTLDataFromXiD(intCounter) = "0"
        Next intCounter


        ' The counter is incremented before use, so each call writes the index after the previous
        ' one.
        intXiDToRTLCounter = intXiDToRTLCounter + 1
        strRawData(intXiDToRTLCounter) = ""

        ' Slots are concatenated in order 1 to 20. With only port A input 3 pressed after a reset,
        ' the result is "00100000000000000000".
        For intRTLXiDCounter As Integer = 1 To 20
            strRawData(intXiDToRTLCounter) = strRawData(intXiDToRTLCounter) & strBuildRTLDataFromXiD(intRTLXiDCounter)
        Next intRTLXiDCounter

        ' Milliseconds are turned into microseconds and padded to 12 digits, e.g. 1500 ms gives
        ' 1500000, which is written as "000001500000". Values of 10^12 µs or more produce more
        ' than 12 digits.
        lngLastXIDmSTimeStampInMicroSeconds = lngLastXIDmSTimeStamp * 1000
        strRawData(intXiDToRTLCounter) = strRawData(intXiDToRTLCounter) & lngLastXIDmSTimeStampInMicroSeconds.ToString("D12")
        ' When debugging is on, the completed row is logged together with its index.
        If booDebugOn = True Then Debug("Debug: strRawData(" & intXiDToRTLCounter & "): " & strRawData(intXiDToRTLCounter))

    End Sub

End Class
