' Handles key presses on the main form for two independent jobs. Ctrl+Shift+D shows or hides a
' debugging group box together with the config toolbar button. While booKeyboardHIDPreview is True
' and intMode is 1, 3 or 4, each pressed key lights its on-screen key button in lime, and some
' keys also turn on matching switch and LED indicators. Both checks run on every key, so one press
' can do both, and this preview code only ever sets colours and values to on, never back off.
' Every key event is marked handled at the end.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form's own KeyDown fires for keys pressed while a child control has focus only when the
    ''' form's KeyPreview is enabled.
    ''' </summary>
    Private Sub Main_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Only the Control and Shift modifier states are tested, so Ctrl+Alt+Shift+D also matches,
        ' and any other key with Ctrl+Shift does nothing here.
        If e.Control AndAlso e.Shift AndAlso e.KeyCode = Keys.D Then
            If grpDebugging.Visible = False Then
                Dim x = grpDebugging.Location.X
                Dim y = grpDebugging.Location.Y
                ' The group is placed at the fixed point (8, 59) each time it is shown, so it
                ' reappears in the same spot wherever it was before.
                Dim pt As New System.Drawing.Point()
                pt.X = 8
                pt.Y = 59

                grpDebugging.Location = pt
                grpDebugging.Visible = True
                grpDebugging.Refresh()
                ' The config toolbar button is shown and hidden in step with the debugging group,
                ' so it is only reachable while debugging is visible.
                ToolStripButtonConfig.Visible = True
            Else
                ' Hiding leaves the group's location as set, so the next show moves it to (8, 59)
                ' again.
                grpDebugging.Visible = False
                grpDebugging.Refresh()
                ToolStripButtonConfig.Visible = False
            End If
        End If
        ' This check is separate from the toggle above, so with preview on Ctrl+Shift+D also falls
        ' into the Keys.D case below. It lights Button13 and switches on swiButton4 and ledTTLr4
        ' while toggling the group. With intMode = 2 or any other value outside 1, 3 and 4,
        ' nothing below runs.
        If booKeyboardHIDPreview = True AndAlso (intMode = 1 Or intMode = 3 Or intMode = 4) Then
            ' The KeyCode is converted implicitly to text, so the label shows the numeric key
            ' code, for example 65 for A, not the key name.
            lblCurrentKey.Text = e.KeyCode
            ' KeyCode carries no modifier bits, so Shift+A or Ctrl+A still matches Keys.A here.
            Select Case e.KeyCode
                Case Keys.Left
                    Button94.BackColor = Color.Lime
                Case Keys.Right
                    Button96.BackColor = Color.Lime
                Case Keys.Up
                    Button93.BackColor = Color.Lime
                Case Keys.Down
                    Button95.BackColor = Color.Lime
                Case Keys.Enter
                    Button104.BackColor = Color.Lime
                Case Keys.CapsLock
                    Button82.BackColor = Color.Lime
                Case Keys.D0
                    Button37.BackColor = Color.Lime
                Case Keys.D1
                    Button28.BackColor = Color.Lime
                    ' Number-row keys 1 to 4 switch on swiButton1 to swiButton4 only, with no LED.
                    ' The letters A, B, C and D set those same switches and also ledTTLr1 to
                    ' ledTTLr4.
                    swiButton1.Value = True
                Case Keys.D2
                    Button29.BackColor = Color.Lime
                    swiButton2.Value = True
                Case Keys.D3
                    Button30.BackColor = Color.Lime
                    swiButton3.Value = True
                Case Keys.D4
                    Button31.BackColor = Color.Lime
                    swiButton4.Value = True
                Case Keys.D5
                    Button32.BackColor = Color.Lime
                Case Keys.D6
                    Button33.BackColor = Color.Lime
                Case Keys.D7
                    Button34.BackColor = Color.Lime
                Case Keys.D8
                    Button35.BackColor = Color.Lime
                Case Keys.D9
                    Button36.BackColor = Color.Lime
                ' Numpad digits have their own codes, separate from the number row, so they light
                ' different buttons and never touch the switches.
                Case Keys.NumPad0
                    Button47.BackColor = Color.Lime
                Case Keys.NumPad1
                    Button44.BackColor = Color.Lime
                Case Keys.NumPad2
                    Button45.BackColor = Color.Lime
                Case Keys.NumPad3
                    Button46.BackColor = Color.Lime
                Case Keys.NumPad4
                    Button41.BackColor = Color.Lime
                Case Keys.NumPad5
                    Button42.BackColor = Color.Lime
                Case Keys.NumPad6
                    Button43.BackColor = Color.Lime
                Case Keys.NumPad7
                    Button38.BackColor = Color.Lime
                Case Keys.NumPad8
                    Button39.BackColor = Color.Lime
                Case Keys.NumPad9
                    Button40.BackColor = Color.Lime
                Case Keys.Q
                    Button106.BackColor = Color.Lime
                Case Keys.W
                    Button2.BackColor = Color.Lime
                Case Keys.E
                    Button3.BackColor = Color.Lime
                    ' Letters map to indicator numbers: A=1, B=2, C=3, D=4, E=5, F=6, G=7, H=8,
                    ' I=9 and J=10 each set both swiButtonN and ledTTLrN, so E turns on swiButton5
                    ' and ledTTLr5.
                    swiButton5.Value = True
                    ledTTLr5.Value = True
                Case Keys.R
                    Button4.BackColor = Color.Lime
                Case Keys.T
                    Button5.BackColor = Color.Lime
                Case Keys.Y
                    Button6.BackColor = Color.Lime
                Case Keys.U
                    Button7.BackColor = Color.Lime
                Case Keys.I
                    Button8.BackColor = Color.Lime
                    swiButton9.Value = True
                    ledTTLr9.Value = True
                Case Keys.O
                    Button9.BackColor = Color.Lime
                Case Keys.P
                    Button10.BackColor = Color.Lime
                Case Keys.A
                    Button11.BackColor = Color.Lime
                    swiButton1.Value = True
                    ledTTLr1.Value = True
                Case Keys.S
                    Button12.BackColor = Color.Lime
                Case Keys.D
                    Button13.BackColor = Color.Lime
                    swiButton4.Value = True
                    ledTTLr4.Value = True
                Case Keys.F
                    Button14.BackColor = Color.Lime
                    swiButton6.Value = True
                    ledTTLr6.Value = True
                Case Keys.G
                    Button15.BackColor = Color.Lime
                    swiButton7.Value = True
                    ledTTLr7.Value = True
                Case Keys.H
                    Button16.BackColor = Color.Lime
                    swiButton8.Value = True
                    ledTTLr8.Value = True
                Case Keys.J
                    Button17.BackColor = Color.Lime
                    swiButton10.Value = True
                    ledTTLr10.Value = True
                Case Keys.K
                    Button18.BackColor = Color.Lime
                    ' K and L have no switch; they light ledTTLr11 or ledTTLr12 together with
                    ' ledOpto1 or ledOpto2. M and N follow the same pattern with ledTTLr13 plus
                    ' ledVK, and ledTTLr14.
                    ledTTLr11.Value = True
                    ledOpto1.Value = True
                Case Keys.L
                    Button19.BackColor = Color.Lime
                    ledTTLr12.Value = True
                    ledOpto2.Value = True
                Case Keys.Z
                    Button20.BackColor = Color.Lime
                Case Keys.X
                    Button21.BackColor = Color.Lime
                Case Keys.C
                    Button22.BackColor = Color.Lime
                    swiButton3.Value = True
                    ledTTLr3.Value = True
                Case Keys.V
                    Button23.BackColor = Color.Lime
                Case Keys.B
                    Button24.BackColor = Color.Lime
                    swiButton2.Value = True
                    ledTTLr2.Value = True
                Case Keys.N
                    Button25.BackColor = Color.Lime
                    ledTTLr14.Value = True
                Case Keys.M
                    Button26.BackColor = Color.Lime
                    ledTTLr13.Value = True
                    ledVK.Value = True
                Case Keys.Space
                    Button27.BackColor = Color.Lime
                Case Keys.OemOpenBrackets
                    Button48.BackColor = Color.Lime
                Case Keys.OemCloseBrackets
                    Button49.BackColor = Color.Lime
                Case Keys.Back
                    Button52.BackColor = Color.Lime
                Case Keys.OemMinus
                    Button50.BackColor = Color.Lime
                Case Keys.Oemplus
                    Button51.BackColor = Color.Lime
                Case Keys.OemSemicolon
                    Button53.BackColor = Color.Lime
                Case Keys.Oemtilde
                    Button54.BackColor = Color.Lime
                Case Keys.OemQuotes
                    Button55.BackColor = Color.Lime
                Case Keys.Oemcomma
                    Button56.BackColor = Color.Lime
                Case Keys.OemPeriod
                    Button57.BackColor = Color.Lime
                Case Keys.OemQuestion
                    Button58.BackColor = Color.Lime
                ' KeyCode reports ShiftKey for either side, so both on-screen Shift buttons light
                ' whichever one is pressed. Menu (Alt) and ControlKey below light their left and
                ' right pairs the same way.
                Case Keys.ShiftKey '161 and 160
                    Button59.BackColor = Color.Lime
                    Button83.BackColor = Color.Lime
                Case Keys.Menu
                    Button60.BackColor = Color.Lime
                    Button86.BackColor = Color.Lime
                ' Unlike Shift, Ctrl and Alt, the Windows keys have separate codes for each side,
                ' so RWin and LWin each light only their own button.
                Case Keys.RWin
                    Button61.BackColor = Color.Lime
                Case Keys.Apps
                    Button62.BackColor = Color.Lime
                Case Keys.ControlKey
                    Button63.BackColor = Color.Lime
                    Button84.BackColor = Color.Lime
                Case Keys.Escape
                    Button65.BackColor = Color.Lime
                Case Keys.F1
                    Button66.BackColor = Color.Lime
                Case Keys.F2
                    Button67.BackColor = Color.Lime
                Case Keys.F3
                    Button68.BackColor = Color.Lime
                Case Keys.F4
                    Button69.BackColor = Color.Lime
                Case Keys.F5
                    Button70.BackColor = Color.Lime
                Case Keys.F6
                    Button71.BackColor = Color.Lime
                Case Keys.F7
                    Button72.BackColor = Color.Lime
                Case Keys.F8
                    Button73.BackColor = Color.Lime
                Case Keys.F9
                    Button74.BackColor = Color.Lime
                Case Keys.F10
                    Button75.BackColor = Color.Lime
                Case Keys.F11
                    Button76.BackColor = Color.Lime
                Case Keys.F12
                    Button77.BackColor = Color.Lime
                Case Keys.Oem8
                    Button64.BackColor = Color.Lime
                Case CType(999, System.Windows.Forms.Keys) 'Caps Lock on the mac is CL 364 but it isn't registered in windows.
                    Button81.BackColor = Color.Lime
                Case Keys.F9 'This is used because windows can't define the difference between the numlock and capslock key. 
                    Button82.BackColor = Color.Lime
                Case Keys.LWin
                    Button85.BackColor = Color.Lime
                Case Keys.Scroll
                    Button79.BackColor = Color.Lime
                Case Keys.Pause
                    Button80.BackColor = Color.Lime
                Case Keys.Insert
                    Button87.BackColor = Color.Lime
                Case Keys.Home
                    Button88.BackColor = Color.Lime
                Case Keys.Prior
                    Button89.BackColor = Color.Lime
                Case Keys.Decimal
                    Button103.BackColor = Color.Lime
                Case Keys.End
                    Button91.BackColor = Color.Lime
                Case Keys.Next
                    Button92.BackColor = Color.Lime
                Case Keys.NumLock
                    Button97.BackColor = Color.Lime
                Case Keys.Multiply
                    Button99.BackColor = Color.Lime
                Case Keys.Subtract
                    Button100.BackColor = Color.Lime
                Case Keys.Add
                    Button101.BackColor = Color.Lime
                Case Keys.Delete
                    Button90.BackColor = Color.Lime
                Case Keys.OemPipe
                    Button105.BackColor = Color.Lime
            End Select
        End If
        ' This runs for every key, including keys no case matched and presses while the preview is
        ' off or the mode does not match, so every KeyDown that reaches this handler is marked
        ' handled.
        e.Handled = True
    End Sub

End Class
