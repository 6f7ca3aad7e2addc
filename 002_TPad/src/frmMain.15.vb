' Partial code for the main form: it switches the connected device into and out of mode 6, copies
' terminal text to the clipboard, passes each TTL output checkbox click to CheckManualOutput with
' that box's number, opens the bundled PDF guides and starts the automatic experiment generator.
' The mode handler keeps the mode checkboxes, the LEDs, intMode and Module1.strLastCommandSent
' consistent, then writes commands over the COM link. On entering mode 6 it writes X, waits 250
' ms, then writes MOD6. On leaving mode 6 it falls back to mode 0 and writes only X. A nested
' Label subclass, RotateText, draws its text rotated by an angle in degrees, either centred or
' pinned to a corner.
Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless a device is connected. On a WinForms CheckBox, Click is raised after the
    ''' box toggles, so CheckState already holds the state the user just chose.
    ''' </summary>
    Private Sub chkMode6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMode6.Click
        If Module1.booCOMPortOrJALROTECConnected Then
            ' Clears the port before any of the commands below are written.
            ClearCOMPort()
            If chkMode6.CheckState = CheckState.Checked Then
                ' Any recording in progress or ready to start is closed and saved before the mode
                ' changes, and the window title drops its file name.
                If ToolStripButtonStopFile.Enabled Or ToolStripButtonRecordFile.Enabled Then
                    ToolStripButtonStopFile.Enabled = False
                    StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    ToolStripButtonRecordFile.Enabled = False
                    StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    SaveRTLFile()
                    ' The data file chooser is enabled again so a fresh file can be picked for
                    ' mode 6.
                    ToolStripButtonChooseRecordFile.Enabled = True
                    ChooseXiDDataFileToolStripMenuItem.Enabled = True
                    Me.Text = "T-Pad Configuration & Test (" & Module1.intPCDate & ")"
                End If
                cmdReadTimer.Enabled = False
                cmdReset.Enabled = False
                rtbReceive.Text = ""
                txtSend.Text = ""
                tmrFlashLED.Enabled = True
                tmrSerialMonitorTerminal.Enabled = False
                ' The shared receive buffer and the form's previous copy are emptied together, so
                ' no text from the earlier mode carries over.
                Module1.strBuffer = "" : strOldBuffer = ""
                ' Mode checkboxes are kept mutually exclusive here by hand. Setting Checked in
                ' code does not raise Click, so these lines do not re-enter the other mode
                ' handlers.
                chkMode0.Checked = False
                chkMode1.Checked = False
                chkMode2.Checked = False
                chkMode3.Checked = False
                chkMode4.Checked = False
                chkMode5.Checked = False
                ledMode0Active.Value = False
                ledMode1Active.Value = False
                ledMode2Active.Value = False
                ledMode3Active.Value = False
                ledMode4Active.Value = False
                ledMode5Active.Value = False
                ledMode6Active.Value = True
                ' TTL outputs 1 to 14 can only be clicked while mode 6 is active. The other branch
                ' disables them again.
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
                grpMode6PortValues.Visible = True
                Disable_Mode6_LEDs()
                lblmSTimer.Text = CStr(0)
                Enable_XiD_File()
                Disable_OptoVKSetting()
                ' intMode records the current mode for the rest of the form.
                intMode = 6
                ' strLastCommandSent is set just before each write. For MOD6 it holds the generic
                ' "MODx" rather than the exact command.
                Module1.strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)
                ' This 250 ms pause separates the X command from MOD6.
                Wait(250)
                Module1.strLastCommandSent = "MODx"
                WriteCOM("MOD6" & vbCrLf)
            Else
                ' Leaving mode 6 closes and saves any recording in the same way. Unlike the entry
                ' branch, it does not re-enable the file chooser.
                If ToolStripButtonStopFile.Enabled Or StartRecordingToXiDDataFileToolStripMenuItem.Enabled Then
                    ToolStripButtonStopFile.Enabled = False
                    StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    ToolStripButtonRecordFile.Enabled = False
                    StartRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    SaveRTLFile()
                    Me.Text = "T-Pad Configuration & Test (" & Module1.intPCDate & ")"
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
                ' Unchecking mode 6 leaves the form in mode 0, not in a state with no mode
                ' selected.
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
                grpMode6PortValues.Visible = False
                Enable_Mode6_LEDs()
                ' Called with 0, outside the 1 to 13 range that the TTL checkbox handlers pass.
                CheckManualOutput(0)
                rtbReceive.Text = ""
                txtSend.Text = ""
                ' The settings buffer is cleared only on this exit path.
                Module1.strGetSettings = ""
                Module1.strBuffer = ""
                lblmSTimer.Text = CStr(0)
                Disable_XiD_File()
                Enable_OptoVKSetting()
                intMode = 0
                Module1.strLastCommandSent = "X"
                ' Only X is written for mode 0. No MOD command follows.
                WriteCOM("X" & vbCrLf)
                Wait(250)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clipboard.SetText throws on an empty string, so the copy runs only when there is text.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        If rtbReceive.Text.Length > 0 Then
            Clipboard.SetText(rtbReceive.Text)
        End If
    End Sub

    ''' <summary>
    ''' Each TTL checkbox handler passes its own number to CheckManualOutput.
    ''' </summary>
    Private Sub chkTTLr1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr1.Click
        CheckManualOutput(1)
    End Sub

    Private Sub chkTTLr2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr2.Click
        CheckManualOutput(2)
    End Sub

    Private Sub chkTTLr3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr3.Click
        CheckManualOutput(3)
    End Sub

    Private Sub chkTTLr4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr4.Click
        CheckManualOutput(4)
    End Sub

    Private Sub chkTTLr5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr5.Click
        CheckManualOutput(5)
    End Sub

    Private Sub chkTTLr6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr6.Click
        CheckManualOutput(6)
    End Sub

    Private Sub chkTTLr7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr7.Click
        CheckManualOutput(7)
    End Sub

    Private Sub chkTTLr8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr8.Click
        CheckManualOutput(8)
    End Sub

    Private Sub chkTTLr9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr9.Click
        CheckManualOutput(9)
    End Sub

    Private Sub chkTTLr10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr10.Click
        CheckManualOutput(10)
    End Sub

    Private Sub chkTTLr11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr11.Click
        CheckManualOutput(11)
    End Sub

    Private Sub chkTTLr12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr12.Click
        CheckManualOutput(12)
    End Sub

    Private Sub chkTTLr13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTTLr13.Click
        CheckManualOutput(13)
    End Sub

    Private Sub cmdCopySend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopySend.Click
        If txtSend.Text.Length > 0 Then
            Clipboard.SetText(txtSend.Text)
        End If
    End Sub

    ''' <summary>
    ''' Marks the button red and selects mode 3 by setting checkboxes in code, so the mode 3 Click
    ''' handler does not run. ShowDialog blocks until the generator form closes.
    ''' </summary>
    Private Sub ToolStripButtonAuto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonAuto.Click
        If Module1.booCOMPortOrJALROTECConnected Then
            ToolStripButtonAuto.BackColor = Color.Red
            chkMode0.Checked = False
            chkMode3.Checked = True
            AutoCheckMode3RecordExpGenData()
            My.Forms.frmAutoExpGen.ShowDialog()
        End If
    End Sub

    Private Sub cmdTest_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        sprTimingData.ForeColor = Color.Black
    End Sub

    Private Sub InstallationGuideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InstallationGuideToolStripMenuItem.Click
        ' The path is built from the application's startup folder, so the Documentation folder
        ' must sit beside the executable.
        Dim strFile As String = Application.StartupPath & "\Documentation\Installation Guide.pdf"
        OpenDocument(strFile)
    End Sub

    Private Sub QuickStartGuideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuickStartGuideToolStripMenuItem.Click
        Dim strFile As String = Application.StartupPath & "\Documentation\Quick Start Guide.pdf"
        OpenDocument(strFile)
    End Sub

    Private Sub UserGudieToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserGuideToolStripMenuItem.Click
        Dim strFile As String = Application.StartupPath & "\Documentation\User Guide.pdf"
        OpenDocument(strFile)
    End Sub

    ''' <summary>
    ''' A Label whose text is drawn rotated. Both property setters call Refresh, so a change shows
    ''' at once.
    ''' </summary>
    Public Class RotateText

        Inherits Label

        ''' <summary>
        ''' The angle is in degrees and may be any Int32, including negative values.
        ''' </summary>
        Private _rotationAngle As Int32
        Private _quadrantMode As Boolean

        Public Property rotationAngle() As Int32
            Get
                Return Me._rotationAngle
            End Get

            Set(ByVal value As Int32)
                Me._rotationAngle = value
                Me.Refresh()
            End Set

        End Property

        Public Property quadrantMode() As Boolean
            Get
                Return Me._quadrantMode
            End Get

            Set(ByVal value As Boolean)
                Me._quadrantMode = value
                Me.Refresh()
            End Set

        End Property

        ''' <summary>
        ''' MyBase.OnPaint is not called, so the normal Label text is not drawn. Only this white,
        ''' rotated string appears.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

            Dim sngWidth As Double = e.Graphics.MeasureString(Me.Text, Me.Font).Width
            Dim sngHeight As Double = e.Graphics.MeasureString(Me.Text, Me.Font).Height

            ' VB Mod keeps the sign, so 450 becomes 90 (π/2 radians) and -90 stays -90 (-π/2
            ' radians).
            Dim sngRadianAngle As Double = (Me._rotationAngle Mod 360) / 180.0 * Math.PI
            Dim objBrush As Brush = New SolidBrush(Color.White)

            ' Quadrant mode pins the text to a corner chosen by the angle. Otherwise the rotated
            ' text is centred in the client area.
            If Me._quadrantMode Then

                Select Case True

                    ' With GDI+ angles clockwise, at 30° the lower-left corner of the text swings
                    ' left of the origin. Moving right by sin 30 × height (0.5 × 20 = 10 px) keeps
                    ' it inside.
                    Case _
       (Me._rotationAngle >= 0 AndAlso Me._rotationAngle < 90) _
       OrElse (Me._rotationAngle >= -360 AndAlso Me._rotationAngle < -270)
                        'First Quadrant Rotation

                        e.Graphics.TranslateTransform(CInt(Math.Sin(sngRadianAngle) * sngHeight), 0)


                    ' The origin moves to the right edge. At 90°, sin is 1, so y = height - height
                    ' = 0.
                    Case _
        (Me._rotationAngle >= 90 AndAlso Me._rotationAngle < 180) _
        OrElse (Me._rotationAngle >= -270 AndAlso Me._rotationAngle < -180)
                        'Second Quadrant Rotation

                        e.Graphics.TranslateTransform(Me.ClientRectangle.Width, CInt(sngHeight - Math.Sin(sngRadianAngle) * sngHeight))


                    ' The origin starts at the bottom-right. Sin is zero or negative here, so
                    ' adding sin × height moves it left.
                    Case _
       (Me._rotationAngle >= 180 AndAlso Me._rotationAngle < 270) _
       OrElse (Me._rotationAngle >= -180 AndAlso Me._rotationAngle < -90)
                        'Third Quadrant Rotation

                        e.Graphics.TranslateTransform(Me.ClientRectangle.Width + CInt(Math.Sin(sngRadianAngle) * sngHeight), Me.ClientRectangle.Height)


                    ' Catches 270 to 359 and -90 to -1. It also catches any angle at or beyond 360
                    ' or below -360, because the cases test the raw angle, not the reduced one.
                    Case Else
                        'Fourth Quadrant Rotation

                        e.Graphics.TranslateTransform(0, Me.ClientRectangle.Height - CInt(Math.Cos(sngRadianAngle) * sngHeight))

                End Select

            Else
                ' At 0° this reduces to ((W - textWidth) / 2, (H - textHeight) / 2), plain
                ' centring. The sin and cos terms offset for the rotated box.
                e.Graphics.TranslateTransform(CInt((Me.ClientRectangle.Width + sngHeight * Math.Sin(sngRadianAngle) - sngWidth * Math.Cos(sngRadianAngle)) / 2), CInt((Me.ClientRectangle.Height - sngHeight * Math.Cos(sngRadianAngle) - sngWidth * Math.Sin(sngRadianAngle)) / 2))

            End If

            ' Rotation is applied after translation, so the text turns about the shifted origin.
            ' Passing the unreduced angle gives the same result, since rotation repeats every
            ' 360°.
            e.Graphics.RotateTransform(Me._rotationAngle)

            e.Graphics.DrawString(Me.Text, Me.Font, objBrush, 0, 0)
            objBrush.Dispose()

            ' The Graphics transform is reset so any later drawing in this paint pass is not
            ' rotated or shifted.
            e.Graphics.ResetTransform()

        End Sub

    End Class

    ''' <summary>
    ''' A callback type for any Sub that takes a single String.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal [text] As String)

End Class
