Imports Microsoft.Win32
Imports System.IO
Imports System.Security
Imports System.IO.Ports
Imports System.Threading
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs after a user click has already toggled chkMode2, so CheckState holds the new state.
    ''' Checked stops a running recording, resets the GUI to mode 2 and sends X then MOD2. Unchecked
    ''' returns the GUI to mode 0 and sends only X. Setting Checked on the other mode boxes in code
    ''' does not raise their Click events, so their handlers do not run from here.
    ''' </summary>
    Private Sub chkMode2_Click(sender As System.Object, e As System.EventArgs) Handles chkMode2.Click
        Dim intPosStart As Integer
        Dim intPosEnd As Integer

        '-- Only process if we have a COM or Bluetooth Link                
        If booCOMPortOrJALROTECConnected = False Then Exit Sub

        '-- Clear any data in the serial port before sending command
        ClearCOMPort()

        If chkMode2.CheckState = CheckState.Checked Then

            '-- Configuration mode changing - so need to set the TTL mask to the default for the mode as shown on the screen
            chkTTLClearAll.Checked = True
            CheckManualOutput(15)

            '-- Only send Record/Stop if we are changing modes
            If ToolStripButtonStopFile.Enabled = True Then
                '-- Stop the recording file!
                ToolStripButtonStopFile.Enabled = False
                StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False

                '-- Make sure last record is updated first!
                SaveRTLFile()

                '-- Remove the indicator on the tittle bar that we are recording!
                Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"
            End If

            '-- Clear the data any set any GUI elements on the Mode 1 form
            grpMode6PortValues.Visible = False
            Enable_Mode6_LEDs()

            booKeyboardHIDPreview = False
            strBuffer = "" : strOldBuffer = ""
            rtbReceive.Text = ""
            txtSend.Text = ""

            '-- Update the GUI menu status, GUI buttons and LEDs
            chkMode0.Checked = False
            chkMode1.Checked = False
            chkMode3.Checked = False
            chkMode4.Checked = False
            chkMode5.Checked = False
            chkMode6.Checked = False
            ledMode0Active.Value = False
            ledMode1Active.Value = False
            ledMode3Active.Value = False
            ledMode4Active.Value = False
            ledMode5Active.Value = False
            ledMode6Active.Value = False
            ledMode2Active.Value = True

            '-- Send the command to place the pad into a defined state.
            strLastCommandSent = "X"
            WriteCOM("X" & vbCrLf)
            ' X goes first, with a 250 ms gap, so MOD2 is sent only after the pad has been placed
            ' in the defined state.
            Wait(250)
            ' Set to the generic "MODx" before the write, so it already names a mode change
            ' whichever mode number follows.
            strLastCommandSent = "MODx"

            '-- Command pad into Configuration Mode 2
            WriteCOM("MOD2" & vbCrLf)            ' Change to mode 2

            '-- Configuration Mode specific GUI elements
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
            cmdReadTimer.Enabled = False
            cmdReset.Enabled = False
            lblmSTimer.Text = 0
            Disable_XiD_File()
            Disable_OptoVKSetting()
            ' intMode records the mode the GUI last selected. It is set before the commands below
            ' are written.
            intMode = 2

            '--- Mule Send
            strLastARMData = ""
            strBuffer = ""
            intPosEnd = InStrRev(rtbReceive.Text, vbLf)
            intPosEnd -= 1
            intPosStart = InStrRev(rtbReceive.Text, vbLf, intPosEnd)
            intPosStart += 1
            '-- Mule Send end

        Else
            '-- Deselect of button, so turn mode off by sending a character and return to autt
            '-- Mode  detection
            cmdReset.Enabled = False
            ' Mode 0 is the state every deselect returns to. Only X is sent, with no MOD command.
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
            booKeyboardHIDPreview = False
            Enable_OptoVKSetting()
            intMode = 0

            '-- Send the command to place the pad into a defined state.
            strLastCommandSent = "X"
            WriteCOM("X" & vbCrLf)
            Wait(250)

        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as chkMode2_Click, with these differences. When the Stop or Record
    ''' button is enabled, the recording is closed and file choice is enabled again. The timer and
    ''' reset buttons become usable, keyboard HID preview is turned on, the terminal timer is
    ''' stopped and the XiD file controls are enabled. Deselecting also closes any recording before
    ''' returning to mode 0.
    ''' </summary>
    Private Sub chkMode3_Click(sender As System.Object, e As System.EventArgs) Handles chkMode3.Click
        '-- Only process if we have a COM or Bluetooth Link                
        If booCOMPortOrJALROTECConnected = False Then Exit Sub

        '-- Clear any data in the serial port before sending command
        ClearCOMPort()

        If chkMode3.CheckState = CheckState.Checked Then

            '-- Configuration mode changing - so need to set the TTL mask to the default for the mode as shown on the screen
            chkTTLClearAll.Checked = True
            CheckManualOutput(15)

            '-- Only send Record/Stop if we are changing modes
            If ToolStripButtonStopFile.Enabled = True Or ToolStripButtonRecordFile.Enabled = True Then
                '-- Stop the recording file!
                ToolStripButtonStopFile.Enabled = False
                StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False

                ToolStripButtonRecordFile.Enabled = False
                StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False

                '-- Make sure last record is updated first!
                SaveRTLFile()

                '-- Make it so we can choose a new file
                ToolStripButtonChooseRecordFile.Enabled = True
                ChooseXiDDataFileToolStripMenuItem.Enabled = True

                '-- Remove the indicator on the tittle bar that we are recording!
                Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"

            End If

            '-- Clear the data any set any GUI elements on the Mode 1 form
            grpMode6PortValues.Visible = False
            Enable_Mode6_LEDs()

            cmdReadTimer.Enabled = True
            cmdReset.Enabled = True
            rtbReceive.Text = ""
            txtSend.Text = ""
            booKeyboardHIDPreview = True
            ' The terminal timer stays off in mode 3 and after leaving it.
            tmrSerialMonitorTerminal.Enabled = False
            strBuffer = "" : strOldBuffer = ""

            '-- Update the GUI menu status, GUI buttons and LEDs
            chkMode0.Checked = False
            chkMode1.Checked = False
            chkMode2.Checked = False
            chkMode4.Checked = False
            chkMode5.Checked = False
            chkMode6.Checked = False
            ledMode0Active.Value = False
            ledMode1Active.Value = False
            ledMode2Active.Value = False
            ledMode4Active.Value = False
            ledMode5Active.Value = False
            ledMode6Active.Value = False
            ledMode3Active.Value = True

            '-- Configuration Mode specific GUI elements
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
            intMode = 3

            '-- Send the command to place the pad into a defined state.
            strLastCommandSent = "X"
            WriteCOM("X" & vbCrLf)
            Wait(250)
            ' Set before the write, so it already names a mode change when MOD3 goes out.
            strLastCommandSent = "MODx"

            '-- Command pad into Configuration Mode 3
            WriteCOM("MOD3" & vbCrLf)            ' Change to mode 3
        Else
            '-- Deselect of button, so turn mode off by sending a character and return to autt
            '-- Mode  detection
            If ToolStripButtonStopFile.Enabled = True Or StartRecordingToXiDDataFileToolStripMenuItem.Enabled = True Then

                '-- Stop the recording file!
                ToolStripButtonStopFile.Enabled = False
                StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False

                ToolStripButtonRecordFile.Enabled = False
                StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False

                '-- Make sure last record is updated first!
                SaveRTLFile()

                '-- Remove the indicator on the tittle bar that we are recording!
                Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"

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
            intMode = 0

            '-- Send the command to place the pad into a defined state.
            strLastCommandSent = "X"
            WriteCOM("X" & vbCrLf)
            Wait(250)

        End If
    End Sub

    ''' <summary>
    ''' Same body as chkMode3_Click, for calls from code. It does not toggle chkMode3; it acts on
    ''' the box's current state, so set chkMode3.Checked before calling. Checked enters mode 3,
    ''' unchecked returns to mode 0. A change to either copy needs the same change in the other.
    ''' </summary>
    Public Sub AutoCheckMode3RecordExpGenData()
        '-- Only process if we have a COM or Bluetooth Link                
        If booCOMPortOrJALROTECConnected = False Then Exit Sub

        '-- Clear any data in the serial port before sending command
        ClearCOMPort()

        If chkMode3.CheckState = CheckState.Checked Then

            '-- Configuration mode changing - so need to set the TTL mask to the default for the mode as shown on the screen
            chkTTLClearAll.Checked = True
            CheckManualOutput(15)

            '-- Only send Record/Stop if we are changing modes
            If ToolStripButtonStopFile.Enabled = True Or ToolStripButtonRecordFile.Enabled = True Then
                '-- Stop the recording file!
                ToolStripButtonStopFile.Enabled = False
                StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False

                ToolStripButtonRecordFile.Enabled = False
                StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False

                '-- Make sure last record is updated first!
                SaveRTLFile()

                '-- Make it so we can choose a new file
                ToolStripButtonChooseRecordFile.Enabled = True
                ChooseXiDDataFileToolStripMenuItem.Enabled = True

                '-- Remove the indicator on the tittle bar that we are recording!
                Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"

            End If

            '-- Clear the data any set any GUI elements on the Mode 1 form
            grpMode6PortValues.Visible = False
            Enable_Mode6_LEDs()

            cmdReadTimer.Enabled = True
            cmdReset.Enabled = True
            rtbReceive.Text = ""
            txtSend.Text = ""
            booKeyboardHIDPreview = True
            tmrSerialMonitorTerminal.Enabled = False
            strBuffer = "" : strOldBuffer = ""

            '-- Update the GUI menu status, GUI buttons and LEDs
            chkMode0.Checked = False
            chkMode1.Checked = False
            chkMode2.Checked = False
            chkMode4.Checked = False
            chkMode5.Checked = False
            chkMode6.Checked = False
            ledMode0Active.Value = False
            ledMode1Active.Value = False
            ledMode2Active.Value = False
            ledMode4Active.Value = False
            ledMode5Active.Value = False
            ledMode6Active.Value = False
            ledMode3Active.Value = True

            '-- Configuration Mode specific GUI elements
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
            intMode = 3

            '-- Send the command to place the pad into a defined state.
            strLastCommandSent = "X"
            WriteCOM("X" & vbCrLf)
            Wait(250)
            strLastCommandSent = "MODx"

            '-- Command pad into Configuration Mode 3
            WriteCOM("MOD3" & vbCrLf)            ' Change to mode 3
        Else
            '-- Deselect of button, so turn mode off by sending a character and return to autt
            '-- Mode  detection
            If ToolStripButtonStopFile.Enabled = True Or StartRecordingToXiDDataFileToolStripMenuItem.Enabled = True Then

                '-- Stop the recording file!
                ToolStripButtonStopFile.Enabled = False
                StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False

                ToolStripButtonRecordFile.Enabled = False
                StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False

                '-- Make sure last record is updated first!
                SaveRTLFile()

                '-- Remove the indicator on the tittle bar that we are recording!
                Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"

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
            intMode = 0
            '-- Send the command to place the pad into a defined state.
            strLastCommandSent = "X"
            WriteCOM("X" & vbCrLf)
            Wait(250)

        End If
    End Sub

    Public Sub Auto_Adjust_Opto(intOpto As Integer)
    End Sub

    ''' <summary>
    ''' Calibrates one opto (intOpto 1 or 2) in three steps: raise the level sent with AAO over a
    ''' black patch until the pad reports 1, lower it over a white patch until the pad reports 0,
    ''' then send a threshold between the two switch points. Any other intOpto value still sends AAO
    ''' commands but updates no controls. Nothing in this method sets strLastARMData to a reading,
    ''' so both loops depend on it changing during the waits after each write.
    ''' </summary>
    Public Sub New_Auto_Adjust_Opto(intOpto As Integer)
        Dim strMessage As String

        Dim intLightLevel As Integer
        Dim intLightLevelIncrement As Integer
        Dim intBlackToWhite As Integer
        Dim intWhiteToBlack As Integer
        Dim intNewThreshold As Integer
        Dim intMaxLightLevel As Integer

        '-- Max light range on opto = 255
        intMaxLightLevel = 255

        '-- Set defaults
        intLightLevelIncrement = 0
        intBlackToWhite = 0
        intWhiteToBlack = 0
        intNewThreshold = 0

        '-- Initially the optos are dark, so make sure the lights reflect this
        ledOpto1.Value = False
        ledOpto2.Value = False

        '-- Set auto setting detection to true so that we never overload the serial port
        '-- As the process of getting multiple TTLs back at the same time from the Opto
        '-- ARM can cause buffer overflow
        booAutoSettingOptos = booCOMPortOrJALROTECConnected

        '-- Only process if we have a COM or Bluetooth Link                
        If booCOMPortOrJALROTECConnected = False Then Exit Sub

        '-- Disable the normal modes
        chkMode1.Checked = False
        chkMode2.Checked = False
        chkMode3.Checked = False
        ledMode1Active.Value = False
        ledMode2Active.Value = False
        ledMode3Active.Value = False

        '-- Make sure the opto patch is just showing black
        frmOptoCalibration.BackColor = System.Drawing.Color.Black
        frmOptoCalibration.Refresh()
        If booDebugOn = True Then Debug("Debug: Show BLACK Opto patch")

        '-- Make sure we are not in a mode
        WriteCOM("X" & vbCrLf)
        ' The 100 ms wait lets replies to X arrive, so ClearCOMPort discards them before the sweep
        ' starts.
        Wait(100)  '-- just in case we have responses still to catch up.
        ClearCOMPort()
        ' Preset to "0" so the black sweep stops only on a "1" that arrives after this point, not
        ' on a stale value.
        strLastARMData = "0"
        strBuffer = ""
        strBufferTemp = ""

        '-- Pause for a couple of seconds - avoid checking too quickly and stabalise opto values
        Wait(2000)

        '-- Now start increment the light level from 0 to 255 in steps of two, it should sense a change in status for at least one sensor
        intLightLevel = 0

        '-- Loop if we don't see any change in sensor status while increment the light level
        Do
            ' The sweep sends 0, 2, 4 ... 254. After 254 the level becomes 256 and the loop ends,
            ' so 255 itself is never sent here.
            If intOpto = 1 Then
                '-- Show the last measured light level
                sliOpto1Sensitivity.Value = intLightLevel
                txtOpto1Black.Text = intLightLevel
            End If

            If intOpto = 2 Then
                '-- Show the last measured light level
                sliOpto2Sensitivity.Value = intLightLevel
                txtOpto2Black.Text = intLightLevel
            End If

            '-- try with next light level
            If booDebugOn = True Then Debug("Sent: AAO" & intOpto & " " & intLightLevel)
            ' Set before every AAO write in this method. Each write is followed by a short Wait
            ' before strLastARMData is checked.
            booSerialCommandSent = True
            strMessage = "AAO" & intOpto & " " & intLightLevel
            comPort.Write(strMessage & vbCrLf)
            Wait(25)  '-- just in case we have responses still to catch up.

            '-- Check if we have changed to 1 - because we were seeing the opto white - if so, break out of loop
            If strLastARMData = "1" Then
                If intOpto = 1 Then
                    '-- Show the last measured light level
                    ledOpto1.Value = True
                    txtOpto1Black.Text = intLightLevel
                    ' Levels in this sweep are always even, so intBlackToWhite is even here, or
                    ' 255 from the fallback below.
                    intBlackToWhite = intLightLevel
                End If

                If intOpto = 2 Then
                    '-- Show the last measured light level
                    ledOpto2.Value = True
                    txtOpto2Black.Text = intLightLevel
                    intBlackToWhite = intLightLevel
                End If
                Exit Do
            End If

            '-- Increment light level
            intLightLevel += 2

        Loop Until intLightLevel > 255

        ' No switch was seen over black, so the top of the range is taken as the black-to-white
        ' point. If strLastARMData holds anything other than "0" or "1" here, intBlackToWhite
        ' stays 0.
        If strLastARMData = "0" Then
            intBlackToWhite = 255

            If intOpto = 1 Then
                '-- Show the last measured light level
                ledOpto1.Value = True
                txtOpto1Black.Text = intBlackToWhite
            End If

            If intOpto = 2 Then
                '-- Show the last measured light level
                ledOpto2.Value = True
                txtOpto2Black.Text = intBlackToWhite
            End If
        End If

        '-- STEP 2: MEASURE WHITE FOR EACH SENSOR

        '-- Make sure the opto patch is just showing white
        frmOptoCalibration.BackColor = System.Drawing.Color.White
        frmOptoCalibration.Refresh()
        If booDebugOn = True Then Debug("Debug: Show WHITE Opto patch")

        ClearCOMPort()
        ' Preset to "1" so the white sweep stops only once a "0" arrives.
        strLastARMData = "1"
        strBuffer = ""
        strBufferTemp = ""

        '-- Pause for a couple of seconds - avoid checking too quickly and stabalise opto values
        Wait(2000)

        If intOpto = 1 Then ledOpto1.Value = False
        If intOpto = 2 Then ledOpto2.Value = False

        '-- Now decrement the light level from 255 to 0 in steps of two, it should sense a change in status for at least one sensor
        intLightLevel = 255
        ' The sweep sends 255, 253 ... 1, all odd. The level then becomes -1 and the loop ends, so
        ' 0 is never sent.
        Do
            If intOpto = 1 Then
                '-- Show the last measured light level
                sliOpto1Sensitivity.Value = intLightLevel
                txtOpto1White.Text = intLightLevel
            End If

            If intOpto = 2 Then
                '-- Show the last measured light level
                sliOpto2Sensitivity.Value = intLightLevel
                txtOpto2White.Text = intLightLevel
            End If

            '-- try with next light level
            If booDebugOn = True Then Debug("Sent: AAO" & intOpto & " " & intLightLevel)
            booSerialCommandSent = True
            strMessage = "AAO" & intOpto & " " & intLightLevel
            comPort.Write(strMessage & vbCrLf)
            Wait(25)  '-- just in case we have responses still to catch up.

            ' The black sweep uses even levels and this sweep uses odd ones, so the inequality can
            ' only reject a switch at 255. That happens only when the black sweep found no switch
            ' and intBlackToWhite was forced to 255.
            If strLastARMData = "0" And intLightLevel <> intBlackToWhite Then
                '-- pickup what level of light made the switch from black to white, save this as the WHITE level
                '-- but if it has just flicked through - try again!
                If intOpto = 1 Then
                    ledOpto1.Value = True
                    txtOpto1White.Text = intLightLevel
                End If

                If intOpto = 2 Then
                    ledOpto2.Value = True
                    txtOpto2White.Text = intLightLevel
                End If

                intWhiteToBlack = intLightLevel
                Exit Do
            End If

            ' Tracks the last level sent, so with no switch at all intWhiteToBlack ends at 1.
            intWhiteToBlack = intLightLevel
            intLightLevel += -2
        Loop Until intLightLevel < 0


        '-- Make sure the opto patch is black
        frmOptoCalibration.BackColor = System.Drawing.Color.Black
        ' The two-second pause on black comes before the threshold is worked out and sent.
        Wait(2000)
        If intOpto = 1 Then
            '-- Show the last measured light level
            ledOpto1.Value = False
        End If

        If intOpto = 2 Then
            '-- Show the last measured light level
            ledOpto2.Value = False
        End If

        '-- calculate the new threshold
        If Math.Abs(intBlackToWhite - intWhiteToBlack) > 10 Then
            '-- Max opto is 255 and 0 max
            intNewThreshold = intBlackToWhite - ((intBlackToWhite - intWhiteToBlack) / 2.5)
        Else
            ' Reached when the two switch points lie 10 or fewer apart, for example 130 and 125.
            ' No threshold is sent, the slider keeps the last swept level and the threshold boxes
            ' are left unchanged.
            booAutoSettingOptos = False
            ClearCOMPort()
            strLastARMData = ""
            strBuffer = ""
            strBufferTemp = ""
            MessageBox.Show("Cannot automatically set sensitivity." & vbCrLf & vbCrLf &
                            "Please ensure that brightness and contrast are set correctly on your display device." & vbCrLf & vbCrLf &
                            "Check the opto is plugged into the correct socket and position the opto in the opto patch and click on Auto Adjust.",
                            "Automatically Set Opto Sensitivity (ASOS)",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '-- Make sure the sensitivity reflects the most recent change and does not zero out when we set the threshold value down below!!
        If intOpto = 1 Then
            ' intNewThreshold = intBlackToWhite - (intBlackToWhite - intWhiteToBlack) / 2.5,
            ' stored as an Integer. For example, 200 and 101 give 200 - 39.6 = 160.4, which is
            ' stored as 160. The threshold always lies 40% of the way from the black switch point
            ' toward the white one.
            sliOpto1Sensitivity.Value = intNewThreshold
            txtCurentOpto1Threshold.Text = intNewThreshold
            numOpto1Threshold.Value = intNewThreshold
        End If

        If intOpto = 2 Then
            sliOpto2Sensitivity.Value = intNewThreshold
            txtCurentOpto2Threshold.Text = intNewThreshold
            numOpto2Threshold.Value = intNewThreshold
        End If

        ' This write sends the computed threshold to the pad. The controls above only display it.
        If booDebugOn = True Then Debug("Sent: AAO" & intOpto & " " & intNewThreshold)
        booSerialCommandSent = True
        strMessage = "AAO" & intOpto & " " & intNewThreshold
        comPort.Write(strMessage & vbCrLf)
        Wait(200)  '-- just in case we have responses still to catch up.

        '-- Remove the auto detection of opto settings as it can stuff up transmit buffers on serial boards.
        booAutoSettingOptos = False

        ' Discards replies still queued from the sweeps and resets the buffers to empty before
        ' normal use resumes.
        ClearCOMPort()
        strLastARMData = ""
        strBuffer = ""
        strBufferTemp = ""

        MessageBox.Show("Your opro sensitivity has now been set." & vbCrLf & vbCrLf &
                        "If you wish to use it as the default at power on, click on Save As Default.",
                        "Automatically Set Opto Sensitivity (ASOS)",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
