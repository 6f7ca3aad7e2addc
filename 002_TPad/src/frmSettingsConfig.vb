''' <summary>
''' Reads the device's running settings over the serial link into this form's text, check, numeric
''' and combo boxes, and writes edited or default settings back. Load fills the shared character and
''' code tables and the test combo, then starts a one-shot timer whose tick calls GetSettings once
''' the form can paint. GetSettings sends X and GETS, waits while other code fills strGetSettings,
''' and assigns each non-empty reply line to a control by its position. cmdGetNewSettings rebuilds
''' txtNewSettings in that same order, and the send handlers push X, SNDS and then each line. Module
''' state shared with other forms includes booSerialCommandSent, strLastCommandSent, strGetSettings,
''' strBuffer and strVariable.
''' </summary>
Public Class frmSettingsConfig

    Private Sub frmSettingsConfig_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' intCounter is the table index, intConfigCode the value stored with it, and intChar the
        ' character; all three advance together in each loop.
        Dim intCounter As Integer = 0

        ' Starting at 3 and adding 1 before storing gives the letter run codes 4 to 29.
        Dim intConfigCode As Integer = 3
        Dim intChar As Integer = Asc("a")
        ' Letters run from index 1 to 26: "a" gets index 1 and code 4, and "z" gets index 26 and
        ' code 29. The loop stops once intChar passes Asc("z").
        Do
            intCounter = intCounter + 1
            intConfigCode = intConfigCode + 1
            intConfigValues(intCounter) = intConfigCode
            strConfigCharacters(intCounter) = Chr(intChar)
            cboCHB1_Test.Items.Add("" & strConfigCharacters(intCounter))
            If booDebugOn Then Debug("" & intCounter & ": " & strConfigCharacters(intCounter) & " = " & intConfigValues(intCounter))
            intChar = intChar + 1
        Loop Until intChar = Asc("z") + 1

        ' The counter and code are set again here, though the letter loop already leaves them at
        ' 26 and 29. This makes the digit run start at index 27 with code 30.
        intCounter = 26
        intConfigCode = 29
        intChar = Asc("1")
        ' Digits "1" to "9" take indexes 27 to 35 and codes 30 to 38. For example, "5" is the
        ' fifth pass, so it gets index 31 and code 34.
        Do
            intCounter = intCounter + 1
            intConfigCode = intConfigCode + 1
            intConfigValues(intCounter) = intConfigCode
            strConfigCharacters(intCounter) = Chr(intChar)
            cboCHB1_Test.Items.Add("" & strConfigCharacters(intCounter))
            If booDebugOn Then Debug("" & intCounter & ": " & strConfigCharacters(intCounter) & " = " & intConfigValues(intCounter))
            intChar = intChar + 1
        Loop Until intChar = Asc("9") + 1

        ' "0" is stored after "9", at index 36 with code 39. The codes 30 to 38 already taken by
        ' the run above are skipped over, so there is no loop here.
        intCounter = 36
        intConfigCode = 39
        intChar = Asc("0")
        intConfigValues(intCounter) = intConfigCode
        strConfigCharacters(intCounter) = Chr(intChar)
        cboCHB1_Test.Items.Add("" & strConfigCharacters(intCounter))
        If booDebugOn Then Debug("" & intCounter & ": " & strConfigCharacters(intCounter) & " = " & intConfigValues(intCounter))

        ' Starting a timer instead of calling GetSettings here lets Load return first. The form
        ' shows before the serial waits block the UI thread.
        tmrInitialGetSettings.Enabled = True

    End Sub

    Private Sub tmrInitialGetSettings_Tick(sender As System.Object, e As System.EventArgs) Handles tmrInitialGetSettings.Tick

        ' The timer is disabled first so the fetch runs once per load, not on every tick.
        tmrInitialGetSettings.Enabled = False

        ' DoEvents lets the newly shown form finish painting before GetSettings blocks for about a
        ' second.
        Application.DoEvents()

        If booCOMPortOrJALROTECConnected = True Then
            Call GetSettings()
        End If

        ' The flag is checked again after GetSettings rather than with Else. The message shows
        ' only if the link is still reported as down at this point.
        If booCOMPortOrJALROTECConnected = False Then
            MessageBox.Show("Cannot retrieve currently running settings as not connected." & vbCr & vbLf & vbCr & vbLf & "Ensure you are connected before trying again.", "Configuration & Running Settings", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

    End Sub

    Public Sub GetSettings()

        cmdGetCurrentSettings.Focus()

        ' Both receive boxes are emptied so that only text from this request appears in them
        ' afterwards.
        frmMain.rtbReceive.Text = ""
        rtbReceive.Text = ""

        ' The collector and the stop flag are reset before anything is sent, so text from an
        ' earlier request cannot be parsed as this reply.
        strGetSettings = ""
        booGSETSTOPReceived = False
        ' The reply to X is taken by its own reader, as on connect, so the collected text starts
        ' at the GETS header and the main window reads the same line order as on connect.
        strLastCommandSent = "X"
        strBuffer = ""

        ' X goes out before GETS, with a fixed 500 ms pause after each, so the device has time to
        ' answer before the next step.
        WriteCOM("X" & vbCrLf)
        Wait(500)
        strLastCommandSent = "GETS"
        ' A send from this form leaves the terminal flag set, which would hand the first lines of
        ' the reply to the terminal instead.
        booSerialCommandSent = False
        WriteCOM("GETS" & vbCrLf)
        Wait(500)

        ' intCount starts at -1 so the first non-empty line gets index 0.
        Dim intHold As Integer, intCount As Integer = -1
        ' If nothing arrived during the waits, strGetSettings is empty. Split then yields one
        ' empty string, intCount ends at 0 (the X line) and no field on the form changes.
        ' Line 0 stands for the reply to X, which its own reader takes, so the GETS header is line 1.
        Dim strHold() As String = Split("X" & vbCrLf & strGetSettings, vbCrLf)

        ' Non-empty lines are moved down in place, so blank lines never use up a position. For
        ' example, Split of "X", "GETS", "", "2" keeps three lines with intCount = 2. Slots past
        ' intCount keep old values and are never read.
        For intHold = 0 To strHold.Length - 1
            If strHold(intHold) <> "" Then
                intCount = intCount + 1
                strHold(intCount) = strHold(intHold)
            End If
        Next
        For intHold = 0 To intCount

            strVariable = strHold(intHold)
            If booDebugOn Then Debug("Recd: " & strVariable)
            ' DONE ends the walk before it is shown, so neither it nor any later line reaches
            ' rtbReceive.
            If strVariable = "DONE" Then Exit For
            ' USE A STRING VARIABLE TO PLACE INTO, AND BYPASS THE NUMERIC FLOWLAYOUT CONVERSION PROBLEM

            ' Line 1 = GETS

            If intHold > 0 Then rtbReceive.Text = rtbReceive.Text & strVariable & vbCrLf

            ' Indices count non-empty lines. 0 is the X line and is not shown. 1 only appears
            ' in rtbReceive. Anything past 54 is shown but not applied.
            Select Case intHold

                ' Line 2 = default mode

                Case 2
                    txtDefaultMode.Text = strVariable
                    ' All seven mode boxes are cleared, then only the box matching the digit is
                    ' ticked. A value outside 0 to 6 leaves all of them unticked, though
                    ' txtDefaultMode still shows it.
                    Call chkModesClear()
                    If strVariable = "0" Then chkMode0.Checked = True
                    If strVariable = "1" Then chkMode1.Checked = True
                    If strVariable = "2" Then chkMode2.Checked = True
                    If strVariable = "3" Then chkMode3.Checked = True
                    If strVariable = "4" Then chkMode4.Checked = True
                    If strVariable = "5" Then chkMode5.Checked = True
                    If strVariable = "6" Then chkMode6.Checked = True

                    ' Line 3 = vk threshold

                Case 3
                    txtVKThreshold.Text = strVariable
                    ' The string is converted to Decimal on assignment. Text that is not a number,
                    ' or a number outside the control's Minimum and Maximum, makes NumericUpDown
                    ' throw and ends the walk.
                    numVKThreshold.Value = strVariable

                    ' Line 4 = opto 1 gain

                Case 4
                    ' Gains have only a text box, so cmdGetNewSettings sends back whatever text is
                    ' here, unchecked.
                    txtOpto1Gain.Text = strVariable

                    ' Line 5 = opto 1 threshold

                Case 5
                    txtOpto1Threshold.Text = strVariable
                    numOpto1Threshold.Value = strVariable

                    ' Line 6 = opto 2 gain

                Case 6
                    txtOpto2Gain.Text = strVariable

                    ' Line 7 = opto 2 threshold

                Case 7
                    txtOpto2Threshold.Text = strVariable
                    numOpto2Threshold.Value = strVariable

                    ' Line 8 to 21 = Configuration: mode 1 / 3 setting

                    ' pedal

                Case 8
                    ' Setting Text directly shows the value even when it is not one of the combo's
                    ' items.
                    cboCHB1.Text = strVariable
                Case 9
                    cboCHB2.Text = strVariable
                Case 10
                    cboCHB3.Text = strVariable
                Case 11
                    cboCHB4.Text = strVariable
                Case 12
                    cboCHB5.Text = strVariable
                Case 13
                    cboCHB6.Text = strVariable
                Case 14
                    cboCHB7.Text = strVariable
                Case 15
                    cboCHB8.Text = strVariable
                Case 16
                    cboCHB9.Text = strVariable
                Case 17
                    cboCHB10.Text = strVariable

                    ' optos and voicek

                Case 18
                    cboCHOpto1.Text = strVariable
                Case 19
                    cboCHOpto2.Text = strVariable
                Case 20
                    cboCHVoiceK.Text = strVariable
                Case 21
                    cboCHTTLIn.Text = strVariable

                    ' Configuration: mode 2 setting

                    ' buttons

                Case 22
                    ' Cases 22 to 35 fill the KSD controls in the same order as the CHB group: ten
                    ' buttons, then opto 1, opto 2, VoiceK and TTL in.
                    cboKSD1.Text = strVariable
                Case 23
                    cboKSD2.Text = strVariable
                Case 24
                    cboKSD3.Text = strVariable
                Case 25
                    cboKSD4.Text = strVariable
                Case 26
                    cboKSD5.Text = strVariable
                Case 27
                    cboKSD6.Text = strVariable
                Case 28
                    cboKSD7.Text = strVariable
                Case 29
                    cboKSD8.Text = strVariable
                Case 30
                    cboKSD9.Text = strVariable
                Case 31
                    cboKSD10.Text = strVariable

                    ' optos and voicek

                Case 32
                    cboKSDOpto1.Text = strVariable
                Case 33
                    cboKSDOpto2.Text = strVariable
                Case 34
                    cboKSDVoiceK.Text = strVariable
                Case 35
                    cboKSDTTLIn.Text = strVariable

                Case 36
                    ' Cases 36 to 49 fill the KSU controls in the same order again.
                    cboKSU1.Text = strVariable
                Case 37
                    cboKSU2.Text = strVariable
                Case 38
                    cboKSU3.Text = strVariable
                Case 39
                    cboKSU4.Text = strVariable
                Case 40
                    cboKSU5.Text = strVariable
                Case 41
                    cboKSU6.Text = strVariable
                Case 42
                    cboKSU7.Text = strVariable
                Case 43
                    cboKSU8.Text = strVariable
                Case 44
                    cboKSU9.Text = strVariable
                Case 45
                    cboKSU10.Text = strVariable

                Case 46
                    cboKSUOpto1.Text = strVariable
                Case 47
                    cboKSUOpto2.Text = strVariable
                Case 48
                    cboKSUVoiceK.Text = strVariable
                Case 49
                    cboKSUTTLIn.Text = strVariable

                Case 50
                    txtSerialKeystroke.Text = strVariable

                    ' OTHER

                Case 51
                    txtButtonDebounceValue.Text = strVariable
                    ' The text box and numeric box get the same value. cmdGetNewSettings reads the
                    ' numeric box, so that is the value sent back.
                    numButtonDebounceValue.Value = strVariable
                Case 52
                    txtSmoothingValueForOptos.Text = strVariable
                    numSmoothingValueForOptos.Value = strVariable
                Case 53
                    txtSmoothingValueForVoiceK.Text = strVariable
                    numSmoothingValueForVoiceK.Value = strVariable

                Case 54
                    ' Firmware version is display-only. cmdGetNewSettings stops at the VoiceK
                    ' smoothing value, so this line is never sent.
                    txtFirmwareVersion.Text = strVariable

            End Select

        Next

    End Sub

    Private Sub cmdGetCurrentSettings_Click(sender As System.Object, e As System.EventArgs) Handles cmdGetCurrentSettings.Click

        Call GetSettings()

    End Sub

    Private Sub cmdDefaults_Click(sender As System.Object, e As System.EventArgs) Handles cmdDefaults.Click

        ' An empty default list sends nothing and asks nothing.
        If txtDefaultSettings.Text = "" Then Exit Sub

        Dim response As DialogResult
        response = MessageBox.Show("Do you wish to send the default settings to the T-Pad?" & vbCr & vbLf & vbCr & vbLf & "NOTE: They wil only apply to this session until the USB is disconnected unless you save session settings.", "Configuration Settings", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes goes on, so closing the dialog or pressing No or Cancel leaves the device
        ' untouched.
        If response = DialogResult.No Then
            Exit Sub
        ElseIf response = DialogResult.Cancel Then
            Exit Sub
        ElseIf response = DialogResult.Yes Then
            Cursor = Cursors.WaitCursor
            ' The port is cleared and the flag is left set, unlike in GetSettings, because the
            ' replies to this send are not parsed here.
            ClearCOMPort()
            booSerialCommandSent = True
            Application.DoEvents()

            ' X is sent first, as in GetSettings, followed by a shorter 100 ms pause.
            WriteCOM("X" & vbCrLf)
            Wait(100)

            Dim intHold As Integer, intCount As Integer = -1
            ' Blank lines are dropped the same way as in GetSettings, so every line sent carries a
            ' value.
            Dim strHold() As String = Split(txtDefaultSettings.Text, vbCrLf)

            For intHold = 0 To strHold.Length - 1
                If strHold(intHold) <> "" Then
                    intCount = intCount + 1
                    strHold(intCount) = strHold(intHold)
                End If
            Next

            booSerialCommandSent = True
            ' SNDS opens the transfer. After it, each packed line goes out in order with 25 ms
            ' between lines. A 52-line list therefore takes about 1.3 s plus the 100 ms pauses.
            WriteCOM("SNDS" & vbCrLf)
            Wait(100)
            Application.DoEvents()

            For intHold = 0 To intCount

                ' USE A STRING VARIABLE TO PLACE INTO, AND BYPASS THE NUMERIC FLOWLAYOUT CONVERSION PROBLEM
                strVariable = strHold(intHold)

                ' Send each line of a serial command string
                WriteCOM(strVariable & vbCrLf)
                Wait(25)

            Next

            ' The last pause lets the device take the final line before the port is cleared of its
            ' replies.
            Wait(100)

            ClearCOMPort()
            booSerialCommandSent = True
            Application.DoEvents()
            Cursor = Cursors.Default
            MessageBox.Show("Your new settings have been sent to the T-Pad for this session.", "Configuration Settings", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Unticks all seven mode boxes. Callers then tick at most one, so the boxes act as a single
    ''' choice.
    ''' </summary>
    Public Sub chkModesClear()
        chkMode0.CheckState = CheckState.Unchecked
        chkMode1.CheckState = CheckState.Unchecked
        chkMode2.CheckState = CheckState.Unchecked
        chkMode3.CheckState = CheckState.Unchecked
        chkMode4.CheckState = CheckState.Unchecked
        chkMode5.CheckState = CheckState.Unchecked
        chkMode6.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Each mode box clears the group, ticks itself and writes its digit to txtDefaultMode. That
    ''' digit becomes the first line of the new settings.
    ''' </summary>
    Private Sub chkMode0_Click(sender As System.Object, e As System.EventArgs) Handles chkMode0.Click
        Call chkModesClear()
        chkMode0.CheckState = CheckState.Checked
        txtDefaultMode.Text = "0"
    End Sub

    Private Sub chkMode1_Click(sender As System.Object, e As System.EventArgs) Handles chkMode1.Click
        Call chkModesClear()
        chkMode1.CheckState = CheckState.Checked
        txtDefaultMode.Text = "1"
    End Sub

    Private Sub chkMode2_Click(sender As System.Object, e As System.EventArgs) Handles chkMode2.Click
        Call chkModesClear()
        chkMode2.CheckState = CheckState.Checked
        txtDefaultMode.Text = "2"
    End Sub

    Private Sub chkMode3_Click(sender As System.Object, e As System.EventArgs) Handles chkMode3.Click
        Call chkModesClear()
        chkMode3.CheckState = CheckState.Checked
        txtDefaultMode.Text = "3"
    End Sub

    Private Sub chkMode4_Click(sender As System.Object, e As System.EventArgs) Handles chkMode4.Click
        Call chkModesClear()
        chkMode4.CheckState = CheckState.Checked
        txtDefaultMode.Text = "4"
    End Sub

    Private Sub chkMode5_Click(sender As System.Object, e As System.EventArgs) Handles chkMode5.Click
        Call chkModesClear()
        chkMode5.CheckState = CheckState.Checked
        txtDefaultMode.Text = "5"
    End Sub

    Private Sub chkMode6_Click(sender As System.Object, e As System.EventArgs) Handles chkMode6.Click
        Call chkModesClear()
        chkMode6.CheckState = CheckState.Checked
        txtDefaultMode.Text = "6"
    End Sub

    Private Sub cmdGetNewSettings_Click(sender As System.Object, e As System.EventArgs) Handles cmdGetNewSettings.Click

        ' The list is rebuilt from scratch in the order GetSettings reads it, cases 2 to 53, which
        ' gives 52 lines. The GETS header and the firmware version are left out.
        txtNewSettings.Text = ""
        txtNewSettings.Text = txtNewSettings.Text & txtDefaultMode.Text & vbCr & vbLf
        ' Thresholds come from the numeric boxes rather than the text boxes, so edits made in the
        ' numeric controls are what get sent.
        txtNewSettings.Text = txtNewSettings.Text & numVKThreshold.Value & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & txtOpto1Gain.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & numOpto1Threshold.Value & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & txtOpto2Gain.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & numOpto2Threshold.Value & vbCr & vbLf

        ' An empty combo adds an empty line here. The send handlers drop empty lines, so every
        ' later value moves up one place.
        txtNewSettings.Text = txtNewSettings.Text & cboCHB1.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHB2.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHB3.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHB4.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHB5.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHB6.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHB7.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHB8.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHB9.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHB10.Text & vbCr & vbLf

        txtNewSettings.Text = txtNewSettings.Text & cboCHOpto1.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHOpto2.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHVoiceK.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboCHTTLIn.Text & vbCr & vbLf

        ' KSD lines follow the CH lines, and KSU lines follow them, in the same ten-then-four
        ' order GetSettings reads.
        txtNewSettings.Text = txtNewSettings.Text & cboKSD1.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSD2.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSD3.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSD4.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSD5.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSD6.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSD7.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSD8.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSD9.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSD10.Text & vbCr & vbLf

        txtNewSettings.Text = txtNewSettings.Text & cboKSDOpto1.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSDOpto2.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSDVoiceK.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSDTTLIn.Text & vbCr & vbLf

        txtNewSettings.Text = txtNewSettings.Text & cboKSU1.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSU2.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSU3.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSU4.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSU5.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSU6.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSU7.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSU8.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSU9.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSU10.Text & vbCr & vbLf

        txtNewSettings.Text = txtNewSettings.Text & cboKSUOpto1.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSUOpto2.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSUVoiceK.Text & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & cboKSUTTLIn.Text & vbCr & vbLf

        txtNewSettings.Text = txtNewSettings.Text & txtSerialKeystroke.Text & vbCr & vbLf

        ' Debounce and the two smoothing values end the list, taken from the numeric boxes.
        txtNewSettings.Text = txtNewSettings.Text & numButtonDebounceValue.Value & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & numSmoothingValueForOptos.Value & vbCr & vbLf
        txtNewSettings.Text = txtNewSettings.Text & numSmoothingValueForVoiceK.Value & vbCr & vbLf

    End Sub

    Private Sub cmdSaveNew_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveNew.Click

        ' Nothing is sent until cmdGetNewSettings or the user has put text here.
        If txtNewSettings.Text = "" Then Exit Sub

        Dim response As DialogResult
        response = MessageBox.Show("Do you wish to send the new settings to the T-Pad?" & vbCr & vbLf & vbCr & vbLf & "NOTE: They wil only apply to this session until the USB is disconnected unless you save session settings.", "Configuration Settings", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If response = DialogResult.No Then
            Exit Sub
        ElseIf response = DialogResult.Cancel Then
            Exit Sub
        ElseIf response = DialogResult.Yes Then
            Cursor = Cursors.WaitCursor
            ' From here on the steps match cmdDefaults_Click: clear the port, send X, then SNDS,
            ' then each packed line with 25 ms gaps.
            ClearCOMPort()
            booSerialCommandSent = True
            Application.DoEvents()

            WriteCOM("X" & vbCrLf)
            Wait(100)

            Dim intHold As Integer, intCount As Integer = -1
            ' Editing txtNewSettings by hand changes what is sent. Lines are taken in order, and
            ' blank lines are dropped.
            Dim strHold() As String = Split(txtNewSettings.Text, vbCrLf)

            For intHold = 0 To strHold.Length - 1
                If strHold(intHold) <> "" Then
                    intCount = intCount + 1
                    strHold(intCount) = strHold(intHold)
                End If
            Next

            booSerialCommandSent = True
            WriteCOM("SNDS" & vbCrLf)
            Wait(100)
            Application.DoEvents()

            For intHold = 0 To intCount

                ' USE A STRING VARIABLE TO PLACE INTO, AND BYPASS THE NUMERIC FLOWLAYOUT CONVERSION PROBLEM
                strVariable = strHold(intHold)

                ' Send each line of a serial command string
                WriteCOM(strVariable & vbCrLf)
                Wait(25)

            Next

            Wait(100)

            ' The port is cleared again so replies to the transfer do not stay queued for the next
            ' reader.
            ClearCOMPort()
            booSerialCommandSent = True
            Application.DoEvents()
            Cursor = Cursors.Default
            MessageBox.Show("Your new settings have been sent to the T-Pad for this session.", "Configuration Settings", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub cmdNewSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdNewSave.Click

        Dim response As DialogResult
        ' Only Yes goes on. No settings list is sent, only the SAVS command.
        response = MessageBox.Show("Do you wish to save the current session settings as default settings?", "Configuration Settings", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If response = DialogResult.No Then
            Exit Sub
        ElseIf response = DialogResult.Cancel Then
            Exit Sub
        ElseIf response = DialogResult.Yes Then
            Cursor = Cursors.WaitCursor
            ClearCOMPort()
            booSerialCommandSent = True
            Application.DoEvents()
            ' X is sent ahead of SAVS with a 100 ms pause, matching the order used by the send
            ' handlers.
            WriteCOM("X" & vbCrLf)
            Wait(100)
            booSerialCommandSent = True
            Application.DoEvents()
            WriteCOM("SAVS" & vbCrLf)
            Wait(100)
            ' The port is cleared after SAVS, and the Wait cursor is restored before the
            ' confirmation shows.
            ClearCOMPort()
            Cursor = Cursors.Default
            MessageBox.Show("Current session settings have been saved to the T-Pad as defaults.", "Configuration Settings", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

End Class
