Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns every module toolbar button and menu item off, then turns back on only the pair that
    ''' belongs to strWhichModuleActive. It also labels the ActiveModule menu item and brings that
    ''' module's form forward. The input-line, output-line and sensor-threshold items and
    ''' STMToolStripButton stay disabled after any call, whatever code is passed.
    ''' </summary>
    Private Sub DisableModuleButtons(ByVal strWhichModuleActive As String)
        Me.DSCToolStripButton.Enabled = False
        Me.EGToolStripButton.Enabled = False
        Me.DSCARToolStripButton.Enabled = False
        Me.EGPTToolStripButton.Enabled = False
        Me.DSREToolStripButton.Enabled = False
        Me.STMToolStripButton.Enabled = False
        Me.DigitalStimulusCaptureDSCToolStripMenuItem.Enabled = False
        Me.EventGenerationEGToolStripMenuItem.Enabled = False
        Me.DigitalStimulusCaptureAndResponseDSCARToolStripMenuItem.Enabled = False
        Me.EventGenerationPulseTrainEGPTToolStripMenuItem.Enabled = False
        Me.DigitalStimulusResponseEchoDSREToolStripMenuItem.Enabled = False
        Me.InputLineCheckToolStripMenuItem.Enabled = False
        Me.tbbOutputLineCheck.Enabled = False
        Me.SensorThresholdManagerToolStripMenuItem.Enabled = False

        ' The separator is shown on every call, even when the code matches no case below and so no
        ' module item is re-enabled.
        Me.ActiveModuleSeperator.Visible = True

        Select Case strWhichModuleActive
            ' "RKA" only focuses the calibration form; it leaves every button disabled and does
            ' not update ActiveModuleToolStripMenuItem.
            Case "RKA"
                frmRKACalibration.Focus()
            Case "DSC"
                Me.DSCToolStripButton.Enabled = True
                Me.DigitalStimulusCaptureDSCToolStripMenuItem.Enabled = True
                Me.ActiveModuleToolStripMenuItem.Text = "Digital Stimulus Capture (DSC)"
                Me.ActiveModuleToolStripMenuItem.Image = Me.DSCToolStripButton.Image
                Me.ActiveModuleToolStripMenuItem.Visible = True
                ' The Tag stores the same code passed in, so ActiveModuleToolStripMenuItem_Click
                ' can replay this call and restore this module's state.
                Me.ActiveModuleToolStripMenuItem.Tag = "DSC"
                frmTestCode.Focus()
            Case "EG"
                Me.EGToolStripButton.Enabled = True
                Me.EventGenerationEGToolStripMenuItem.Enabled = True
                Me.ActiveModuleToolStripMenuItem.Text = "Event Generation (EG)"
                Me.ActiveModuleToolStripMenuItem.Image = Me.EGToolStripButton.Image
                Me.ActiveModuleToolStripMenuItem.Visible = True
                Me.ActiveModuleToolStripMenuItem.Tag = "EG"
                frmEG.Focus()
            Case "DSCAR"
                Me.DSCARToolStripButton.Enabled = True
                Me.DigitalStimulusCaptureAndResponseDSCARToolStripMenuItem.Enabled = True
                Me.ActiveModuleToolStripMenuItem.Text = "Digital Stimulus Capture And Response (DSCAR)"
                Me.ActiveModuleToolStripMenuItem.Image = Me.DSCARToolStripButton.Image
                Me.ActiveModuleToolStripMenuItem.Visible = True
                Me.ActiveModuleToolStripMenuItem.Tag = "DSCAR"
                frmDSCAR.Focus()
            Case "EGPT"
                Me.EGPTToolStripButton.Enabled = True
                Me.EventGenerationPulseTrainEGPTToolStripMenuItem.Enabled = True
                Me.ActiveModuleToolStripMenuItem.Text = "Event Generation Pulse Train (EGPT)"
                Me.ActiveModuleToolStripMenuItem.Image = Me.EGPTToolStripButton.Image
                Me.ActiveModuleToolStripMenuItem.Visible = True
                Me.ActiveModuleToolStripMenuItem.Tag = "EGPT"
                frmEGPluseTrain.Focus()
            Case "DSRE"
                Me.DSREToolStripButton.Enabled = True
                Me.DigitalStimulusResponseEchoDSREToolStripMenuItem.Enabled = True
                Me.ActiveModuleToolStripMenuItem.Text = "Digital Stimulus Response Echo (DSRE)"
                Me.ActiveModuleToolStripMenuItem.Image = Me.DSREToolStripButton.Image
                Me.ActiveModuleToolStripMenuItem.Visible = True
                Me.ActiveModuleToolStripMenuItem.Tag = "DSRE"
                frmDSResponseEcho.Focus()
        End Select
    End Sub

    Private Sub ActiveModuleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveModuleToolStripMenuItem.Click
        ' CStr of a Tag that is Nothing gives an empty string, which matches no case, so every
        ' module item ends up disabled.
        Call DisableModuleButtons(CStr(Me.ActiveModuleToolStripMenuItem.Tag))

    End Sub

    ''' <summary>
    ''' Builds an eight-character flag string from the menu check marks and sends it after the
    ''' "SMOO" line when a port is connected. The order is Mic1, Mic2, Opto4, Opto3, Opto2, Opto1,
    ''' then a fixed "11". Each True/False pair of Ifs appends exactly one digit. Example: Mic1
    ''' ticked, Mic2 unticked and only BlockOpto1 ticked gives "10000111".
    ''' </summary>
    Public Sub CheckSmoothing()
        ' Reset first so repeated calls do not keep lengthening the string.
        strSmoothingCorrectionPortValue = ""
        If Mic1ToolStripMenuItem.Checked = True Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "1"
        End If
        If Mic1ToolStripMenuItem.Checked = False Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "0"
        End If
        If Mic2ToolStripMenuItem.Checked = True Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "1"
        End If
        If Mic2ToolStripMenuItem.Checked = False Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "0"
        End If
        If BlockOpto4ToolStripMenuItem.Checked = True Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "1"
        End If
        If BlockOpto4ToolStripMenuItem.Checked = False Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "0"
        End If
        If BlockOpto3ToolStripMenuItem.Checked = True Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "1"
        End If
        If BlockOpto3ToolStripMenuItem.Checked = False Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "0"
        End If
        If BlockOpto2ToolStripMenuItem.Checked = True Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "1"
        End If
        If BlockOpto2ToolStripMenuItem.Checked = False Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "0"
        End If
        If BlockOpto1ToolStripMenuItem.Checked = True Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "1"
        End If
        If BlockOpto1ToolStripMenuItem.Checked = False Then
            strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "0"
        End If
        strSmoothingCorrectionPortValue = strSmoothingCorrectionPortValue & "11"

        ' Clearing the receive buffer and the display here means replies that arrive later are not
        ' mixed with older data.
        strBuffer = ""
        rtbReceived.Text = ""

        ' With no connection the string is still rebuilt, so strSmoothingCorrectionPortValue
        ' always reflects the current check marks.
        If booCOMPortOrJALROTECConnected = True Then
            comPort.PortName = strCOMPort
            ' The port is opened and closed around each send, so it must not already be open from
            ' another operation when this runs.
            comPort.Open()
            comPort.Write("SMOO" & vbLf)
            comPort.Write(strSmoothingCorrectionPortValue & vbLf)
            comPort.Close()
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Mirrors the item's Checked state into booOpto1CorrectionOn and keeps the "all optos" item
    ''' consistent. That item is ticked only once all four opto items are ticked, and is unticked as
    ''' soon as any one is cleared. The same pattern is repeated in the three handlers below.
    ''' </summary>
    Private Sub BlockOpto1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlockOpto1ToolStripMenuItem.Click
        If BlockOpto1ToolStripMenuItem.Checked = True Then
            booOpto1CorrectionOn = True
            If BlockOpto1ToolStripMenuItem.Checked = True And BlockOpto2ToolStripMenuItem.Checked = True And BlockOpto3ToolStripMenuItem.Checked = True And BlockOpto4ToolStripMenuItem.Checked = True Then
                RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = True
            End If
        Else
            booOpto1CorrectionOn = False
            RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = False
        End If
        ' Each opto and mic handler ends by calling CheckSmoothing, so every change is sent to the
        ' port at once.
        Call CheckSmoothing()
    End Sub

    Private Sub BlockOpto2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlockOpto2ToolStripMenuItem.Click
        If BlockOpto2ToolStripMenuItem.Checked = True Then
            booOpto2CorrectionOn = True
            If BlockOpto1ToolStripMenuItem.Checked = True And BlockOpto2ToolStripMenuItem.Checked = True And BlockOpto3ToolStripMenuItem.Checked = True And BlockOpto4ToolStripMenuItem.Checked = True Then
                RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = True
            End If
        Else
            booOpto2CorrectionOn = False
            RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = False
        End If
        Call CheckSmoothing()
    End Sub

    Private Sub BlockOpto3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlockOpto3ToolStripMenuItem.Click
        If BlockOpto3ToolStripMenuItem.Checked = True Then
            booOpto3CorrectionOn = True
            If BlockOpto1ToolStripMenuItem.Checked = True And BlockOpto2ToolStripMenuItem.Checked = True And BlockOpto3ToolStripMenuItem.Checked = True And BlockOpto4ToolStripMenuItem.Checked = True Then
                RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = True
            End If
        Else
            booOpto3CorrectionOn = False
            RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = False
        End If
        Call CheckSmoothing()
    End Sub

    Private Sub BlockOpto4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlockOpto4ToolStripMenuItem.Click
        If BlockOpto4ToolStripMenuItem.Checked = True Then
            booOpto4CorrectionOn = True
            If BlockOpto1ToolStripMenuItem.Checked = True And BlockOpto2ToolStripMenuItem.Checked = True And BlockOpto3ToolStripMenuItem.Checked = True And BlockOpto4ToolStripMenuItem.Checked = True Then
                RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = True
            End If
        Else
            booOpto4CorrectionOn = False
            RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = False
        End If
        Call CheckSmoothing()
    End Sub

    ''' <summary>
    ''' Setting Checked from code does not raise Click, so the four single-opto handlers do not run
    ''' here. That is why this handler sets all four correction flags itself before calling
    ''' CheckSmoothing once.
    ''' </summary>
    Private Sub RefreshesBlockedOnAllOptosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshesBlockedOnAllOptosToolStripMenuItem.Click
        If RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = True Then
            booOpto1CorrectionOn = True
            booOpto2CorrectionOn = True
            booOpto3CorrectionOn = True
            booOpto4CorrectionOn = True

            BlockOpto1ToolStripMenuItem.Checked = True
            BlockOpto2ToolStripMenuItem.Checked = True
            BlockOpto3ToolStripMenuItem.Checked = True
            BlockOpto4ToolStripMenuItem.Checked = True
        Else
            booOpto1CorrectionOn = False
            booOpto2CorrectionOn = False
            booOpto3CorrectionOn = False
            booOpto4CorrectionOn = False

            BlockOpto1ToolStripMenuItem.Checked = False
            BlockOpto2ToolStripMenuItem.Checked = False
            BlockOpto3ToolStripMenuItem.Checked = False
            BlockOpto4ToolStripMenuItem.Checked = False
        End If
        Call CheckSmoothing()
    End Sub

    ''' <summary>
    ''' Same pattern as the opto handlers, but the "both" test reads the two boolean flags instead
    ''' of the menu items. The flags and check marks must therefore stay in step.
    ''' </summary>
    Private Sub Mic1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mic1ToolStripMenuItem.Click
        If Mic1ToolStripMenuItem.Checked = True Then
            booAudio1CorrectionOn = True
            If booAudio1CorrectionOn = True And booAudio2CorrectionOn = True Then
                BothMicsToolStripMenuItem.Checked = True
            End If
        Else
            booAudio1CorrectionOn = False
            BothMicsToolStripMenuItem.Checked = False
        End If
        Call CheckSmoothing()
    End Sub

    Private Sub Mic2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mic2ToolStripMenuItem.Click
        If Mic2ToolStripMenuItem.Checked = True Then
            booAudio2CorrectionOn = True
            If booAudio1CorrectionOn = True And booAudio2CorrectionOn = True Then
                BothMicsToolStripMenuItem.Checked = True
            End If
        Else
            booAudio2CorrectionOn = False
            BothMicsToolStripMenuItem.Checked = False
        End If
        Call CheckSmoothing()
    End Sub

    ''' <summary>
    ''' Sets both flags and both mic items directly, because the changes made to Checked here do not
    ''' raise the mic items' Click handlers.
    ''' </summary>
    Private Sub BothMicsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BothMicsToolStripMenuItem.Click
        If BothMicsToolStripMenuItem.Checked = True Then
            booAudio1CorrectionOn = True
            booAudio2CorrectionOn = True
            Mic1ToolStripMenuItem.Checked = True
            Mic2ToolStripMenuItem.Checked = True
        Else
            booAudio1CorrectionOn = False
            booAudio2CorrectionOn = False
            Mic1ToolStripMenuItem.Checked = False
            Mic2ToolStripMenuItem.Checked = False
        End If
        Call CheckSmoothing()
    End Sub

    ''' <summary>
    ''' Sends the single "FLUS" line only when connected; nothing is read back, so the port is
    ''' closed straight after writing.
    ''' </summary>
    Private Sub FlushUSBBufferToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlushUSBBufferToolStripMenuItem1.Click
        If booCOMPortOrJALROTECConnected = True Then
            comPort.PortName = strCOMPort
            comPort.Open()
            comPort.Write("FLUS" & vbLf)
            comPort.Close()
        End If
    End Sub

    ''' <summary>
    ''' Restores a fixed window arrangement: raw data, analysis and scope are tiled horizontally,
    ''' then notes is docked to the right of raw data.
    ''' </summary>
    Private Sub DefaultPositonsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultPositonsToolStripMenuItem.Click
        frmRawData.MdiParent = Me
        frmAnalysis.MdiParent = Me
        frmScopeNEW.MdiParent = Me
        frmNotes.MdiParent = Me

        ' The windows are set to Normal before LayoutMdi because LayoutMdi does not rearrange
        ' minimised or maximised children.
        frmScopeNEW.WindowState = FormWindowState.Normal
        frmAnalysis.WindowState = FormWindowState.Normal

        frmRawData.WindowState = FormWindowState.Normal


        frmNotes.WindowState = FormWindowState.Normal

        ' Notes is hidden before tiling so it does not take a share of the tiled area; it is shown
        ' again afterwards and positioned by hand.
        frmNotes.Hide()
        frmScopeNEW.Show()
        frmAnalysis.Show()
        frmRawData.Show()
        Me.LayoutMdi(MdiLayout.TileHorizontal)

        ' Raw data is made 470 pixels narrower than the main form. Notes then takes the same top
        ' and height and starts at raw data's right edge, so the two sit side by side.
        frmRawData.Width = Me.Width - 470
        frmNotes.Show()
        frmNotes.Top = frmRawData.Top
        frmNotes.Height = frmRawData.Height
        frmNotes.Left = frmRawData.Right

    End Sub

    ''' <summary>
    ''' Starts the memory check and returns at once; the result is read later by tmrRAMCheck_Tick.
    ''' The port is deliberately left open so the reply can arrive, and it is closed in that tick
    ''' handler.
    ''' </summary>
    Private Sub JALROTECMemoryDiagnosticCheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JALROTECMemoryDiagnosticCheckToolStripMenuItem.Click

        If booCOMPortOrJALROTECConnected = True Then
            ' The default button is Cancel, so pressing Enter does not start the check; only Yes
            ' proceeds.
            If MessageBox.Show("Are you sure you want to check your JALROTEC's internal memory? This will take approximately 2 minutes.", "JALROTEC Memory Check", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3) = Windows.Forms.DialogResult.Yes Then
                lblStatusBarText.Text = "Checking JALROTEC Internal Memory"
                Call Disable_Main_Interface()
                Me.Cursor = Cursors.WaitCursor
                Dim x As String
                Dim y As Integer
                Randomize()
                ' Rnd returns a value in [0, 1), so 26 * Rnd floors to 0..25 and y falls in
                ' 65..90. Chr(y) is therefore a single uppercase letter A to Z, sent on its own
                ' line after "PARC".
                y = Math.Floor(26 * Rnd()) + 65
                strBuffer = ""
                rtbReceived.Text = ""

                comPort.PortName = strCOMPort
                comPort.Open()

                comPort.Write("PARC" & vbLf)
                x = Chr(y)
                comPort.Write("" & x & vbLf)
                ' The main interface stays disabled and the wait cursor shown until the timer sees
                ' a reply.
                tmrRAMCheck.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Polls strBuffer for a result digit. A "0" anywhere means success and a "1" anywhere means a
    ''' parity error. Either one stops the timer, restores the cursor, status bar and interface, and
    ''' closes the port opened by the memory-check menu handler. InStr returns 0 only when the text
    ''' is absent.
    ''' </summary>
    Private Sub tmrRAMCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRAMCheck.Tick
        If InStr(strBuffer, "0") <> 0 Then
            tmrRAMCheck.Enabled = False
            Me.Cursor = Cursors.Default
            lblStatusBarText.Text = "Ready"
            MessageBox.Show("Your internal JALROTEC memory has been verified successfully.", "JALROTEC Memory Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call Enable_Main_Interface()
            comPort.Close()
        End If
        If InStr(strBuffer, "1") <> 0 Then
            tmrRAMCheck.Enabled = False
            Me.Cursor = Cursors.Default
            lblStatusBarText.Text = "Ready"
            MessageBox.Show("A memory parity error has been detected in your JALROTEC's internal RAM. Please contact the JALROTEC for advice.", "JALROTEC Memory Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call Enable_Main_Interface()
            comPort.Close()
        End If

    End Sub

    ''' <summary>
    ''' Polls for the "DONE;" marker. Until it appears the timer keeps running, and the port and the
    ''' disabled interface stay as they are.
    ''' </summary>
    Private Sub tmrFormatCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFormatCheck.Tick
        If InStr(strBuffer, "DONE;") <> 0 Then
            tmrFormatCheck.Enabled = False
            Me.Cursor = Cursors.Default
            lblStatusBarText.Text = "Ready"
            MessageBox.Show("Your internal JALROTEC memory has been formatted successfully.", "JALROTEC Format Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call Enable_Main_Interface()
            comPort.Close()

        End If
    End Sub

    Private Sub CopyNotesToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyNotesToClipboardToolStripMenuItem.Click
        ' An empty notes box is skipped because Clipboard.SetText throws on an empty string.
        If frmNotes.txtNotes.Text.Length <> 0 Then
            Clipboard.SetText(frmNotes.txtNotes.Text, TextDataFormat.Text)
        End If
    End Sub

    ''' <summary>
    ''' Manual update check. It reads the firmware version from the device when possible, then asks
    ''' the update server by navigating the hidden browser. The reply is parsed by
    ''' tmrUpdateCheck_Tick.
    ''' </summary>
    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        If booCOMPortOrJALROTECConnected = True Then
            strBuffer = ""
            rtbReceived.Text = ""
            comPort.Open()
            comPort.Write("FIRM" & vbLf)
            ' After the wait, strBuffer is read for the reply. A ";" is taken as proof that a full
            ' version reply arrived, and its first eight characters are used as the firmware
            ' version.
            Call Wait(200)
            If InStr(strBuffer, ";") <> 0 Then   'ONLY COLLECT FIRMWARE VERSION IF IT HAS BEEN AVAILABLE VIA RESPONSE DATA
                txtARMVer.Text = Mid(strBuffer, 1, 8)
            Else
                ' 99999999 is the marker that tmrUpdateCheck_Tick treats as "firmware version
                ' cannot be determined".
                txtARMVer.Text = "99999999"
                intARMDate = txtARMVer.Text
            End If
        Else
            txtARMVer.Text = "99999999"
            intARMDate = txtARMVer.Text
        End If
        ' These counters and message fields are shared with tmrUpdateCheck_Tick and must be reset
        ' before each new request, or an earlier result would leak into this one.
        strHTML = ""
        intUpdateServerWaitCount = 0
        intUpdateCount = 0
        strUpdateMessage = ""

        ' Both versions are taken from the text boxes here, which overwrites any values set
        ' earlier in this method.
        intARMDate = txtARMVer.Text 'TRANSFER MANUAL UPDATE VERSIONS
        intPCDate = txtPCVer.Text

        ' False marks a manual check. tmrUpdateCheck_Tick then also compares firmware and shows a
        ' dialog even when nothing is newer.
        booAutomaticUpdateCheck = False
        wwwUpdateCheck.Navigate("https://" & strJALROTECUpdateServer & "/jalrotec_update_check/update.php?pc=" & intPCDate & "&arm=" & intARMDate & "&serial=" & strJALROTECSerial)
        tmrUpdateCheck.Enabled = True
        comPort.Close()
    End Sub

    Private Sub ToolStripLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel.Click
        frmLineLabels.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs until the browser's document text contains "EDAT;", "ERROR", or more than 15 ticks pass
    ''' without "EDAT;". The first 16 ticks without a reply only raise the wait count; the 16th one
    ''' reports a timeout.
    ''' </summary>
    Private Sub tmrUpdateCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateCheck.Tick
        strHTML = wwwUpdateCheck.DocumentText
        Dim strTempArr() As String
        If InStrRev(strHTML, "EDAT;") <> 0 Then
            tmrUpdateCheck.Enabled = False
            ' The reply is read as fields separated by ";": index 0 is the PC version, 1 the
            ' firmware version, 2 the update URL and 3 a server message. Example: "12;7;u;m;EDAT;"
            ' gives PC 12, firmware 7, URL "u" and message "m".
            strTempArr = strHTML.Split(";"c)
            intPCServerVersion = strTempArr(0)
            strServerUpdateURL = strTempArr(2)
            strServerPushMessage = strTempArr(3)
            ' The PC message is assigned rather than appended, so at most one PC line starts the
            ' message. Being on the latest version adds no line during automatic checks.
            If booAutomaticUpdateCheck = False And intPCDate = intPCServerVersion Then
                strUpdateMessage = "You are using the latest version of the PC software." & vbCrLf & vbCrLf
            End If
            ' Both a newer server version and a newer local version (reported as beta) count as an
            ' update and so cause the "updates are available" dialog.
            If intPCDate < intPCServerVersion Then
                intUpdateCount += 1
                strUpdateMessage = "Software ver " & intPCServerVersion & " is now available, " & intPCDate & " currently installed." & vbCrLf & vbCrLf
            End If
            If intPCDate > intPCServerVersion Then
                intUpdateCount += 1
                strUpdateMessage = "You are currently using a BETA version of the PC software and should switch to a final release version when available." & vbCrLf & vbCrLf
            End If
            ' Firmware is compared only on manual checks, so automatic checks report PC software
            ' and the server message alone.
            If booAutomaticUpdateCheck = False Then
                intARMServerVersion = strTempArr(1)
                If intARMDate = 99999999 Then
                    strUpdateMessage = strUpdateMessage & "Cannot determine your current version of the JALROTEC firmware." & vbCrLf & vbCrLf
                Else
                    If intARMDate = intARMServerVersion Then
                        strUpdateMessage = strUpdateMessage & "You are using the latest version of the JALROTEC firmware." & vbCrLf & vbCrLf
                    End If
                    If intARMDate < intARMServerVersion Then
                        intUpdateCount += 1
                        strUpdateMessage = strUpdateMessage & "Firmware ver " & intARMServerVersion & " is now available, " & intARMDate & " currently installed." & vbCrLf & vbCrLf
                    End If
                    If intARMDate > intARMServerVersion Then
                        intUpdateCount += 1
                        strUpdateMessage = strUpdateMessage & "You are currently using a BETA version of the JALROTEC firmware and should switch to a final release version when available." & vbCrLf & vbCrLf
                    End If
                End If
            End If
        ' The server's message is always appended, even when it is empty.
        strUpdateMessage = strUpdateMessage & strServerPushMessage & vbCrLf & vbCrLf
        ' Example: manual check, PC version equal to the server's, firmware lower than the
        ' server's. The count is 1, so the "updates are available" dialog appears listing both
        ' lines.
        If intUpdateCount > 0 Then
            Dim y As DialogResult = MessageBox.Show("Updates are available for your TelviZo." & vbCrLf & vbCrLf & strUpdateMessage & "Would you like to update?", "JALROTEC Automatic Update Service", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If y = DialogResult.Yes Then
                Call OpenUpdateURL("" & strServerUpdateURL)
            End If
        Else
            ' Automatic checks stay silent when there is nothing to update; only manual checks
            ' show the "no updates" dialog.
            If booAutomaticUpdateCheck = False Then
                Dim y As DialogResult = MessageBox.Show("There are currently no available updates for your TelviZo." & vbCrLf & vbCrLf & strUpdateMessage & "Would you like to vist the support website anyway?", "JALROTEC Automatic Update Service", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If y = DialogResult.Yes Then
                    Call OpenUpdateURL("" & strServerUpdateURL)
                End If
            End If
        End If
        Else
            intUpdateServerWaitCount += 1
        End If
        ' Checked on every tick independently of the "EDAT;" branch, so an error page also stops
        ' the polling.
        If InStrRev(strHTML, "ERROR") <> 0 Then
            tmrUpdateCheck.Enabled = False
            MessageBox.Show("An error has occurred when communicating with the update server.", "JALROTEC Automatic Update Service", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If intUpdateServerWaitCount > 15 Then
            tmrUpdateCheck.Enabled = False
            MessageBox.Show("A timeout has occurred when contacting the update server. Please check your network connection.", "JALROTEC Automatic Update Service", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Opens the URL only if it parses as an absolute http or https address. Any other text is
    ''' ignored without a message.
    ''' </summary>
    Private Sub OpenUpdateURL(ByVal strURL As String)
        Dim uriUpdate As Uri = Nothing
        If Uri.TryCreate(strURL, UriKind.Absolute, uriUpdate) AndAlso (uriUpdate.Scheme = Uri.UriSchemeHttp OrElse uriUpdate.Scheme = Uri.UriSchemeHttps) Then
            System.Diagnostics.Process.Start(uriUpdate.AbsoluteUri)
        End If
    End Sub

    ''' <summary>
    ''' One-shot automatic update check. The timer disables itself first so it never fires twice. It
    ''' uses whatever intPCDate and intARMDate hold at that moment, and the Catch discards any
    ''' exception from starting the request.
    ''' </summary>
    Private Sub tmrStartup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartup.Tick
        Try
            tmrStartup.Enabled = False
            strHTML = ""
            intUpdateServerWaitCount = 0
            intUpdateCount = 0
            strUpdateMessage = ""

            ' True suppresses the firmware comparison and the "no updates" dialog in
            ' tmrUpdateCheck_Tick.
            booAutomaticUpdateCheck = True
            wwwUpdateCheck.Navigate("https://" & strJALROTECUpdateServer & "/jalrotec_update_check/update.php?pc=" & intPCDate & "&arm=" & intARMDate & "&serial=" & strJALROTECSerial)
            tmrUpdateCheck.Enabled = True

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item below both open the same summary report as a modal
    ''' dialog.
    ''' </summary>
    Private Sub SummaryReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryReport.Click
        frmSummaryReport.ShowDialog()
    End Sub

    Private Sub SummaryReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryReportToolStripMenuItem.Click
        frmSummaryReport.ShowDialog()
    End Sub


    ''' <summary>
    ''' Prints the current raw-data text in 8-point Tahoma through TextPrint; what is printed is
    ''' fixed when the object is built.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        Dim PS As TextPrint
        PS = New TextPrint(frmRawData.txtRawData.Text)
        PS.Font = New Font("Tahoma", 8)
        PS.Print()
    End Sub

End Class

End Namespace
