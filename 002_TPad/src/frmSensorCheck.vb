' Form for exercising the keyboard, mouse, screen and speakers by hand: it lights an on-screen
' keyboard as keys go down and up, counts key and mouse presses, and runs flashing visual, audio
' and combined stimuli from menu items. Key events reach the form through KeyPreview and are
' mapped to buttons by SetKeyButtonColour, while Load wires the mouse handlers onto the form and
' every nested control. Each stimulus runs on its own timer: a menu item sets the interval, puts
' the starting state in place and enables the timer, and the Tick handler flips between two states
' on every tick. The audio, ping-pong and cross-modal timers share panLeftSpeaker.Tag as their
' phase flag, so each start handler writes its own starting value before enabling its timer. Sound
' files are read from a System folder under Application.StartupPath.
Partial Public Class frmSensorCheck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Running count of MouseDown events from the form and all its wired controls; raised by
    ''' MouseDownHandling, shown in lblMouseCount and set back to 0 only by the reset-counters menu
    ''' item.
    ''' </summary>
    Dim intMouseActivityCount As Integer = 0
    ''' <summary>
    ''' Running count of KeyDown events, shown in lblKeyboardCount; holding a key raises repeated
    ''' KeyDown events, so a held key keeps adding to it.
    ''' </summary>
    Dim intKeyboardActivityCount As Integer = 0

    ''' <summary>
    ''' Undoes what KeyDown did for the released key and shows its numeric key code. Because
    ''' KeyPreview is on, this runs before the focused control sees the release.
    ''' </summary>
    Private Sub frmSensorCheck_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        panKeyboardActivity.BackColor = Color.Black

        ' The Integer is turned into text implicitly; releasing A shows 65 and releasing Left
        ' arrow shows 37.
        lblCurrentKey.Text = CInt(e.KeyCode)

        ' Puts the key's button back to the form's default colour; keys with no button in
        ' SetKeyButtonColour change nothing here either.
        SetKeyButtonColour(e.KeyCode, DefaultBackColor)

        ' Marks the release handled so the focused control gets no KeyUp for it.
        e.Handled = True

        ' Every release puts focus back on cmdFocus, so the next key starts from the same control
        ' whatever the last key did to focus.
        cmdFocus.Focus()

    End Sub

    ''' <summary>
    ''' Handles key press. The pressed key's on-screen button lights, the keyboard activity panel
    ''' turns white and the press is counted.
    ''' </summary>
    Private Sub frmSensorCheck_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        intKeyboardActivityCount = intKeyboardActivityCount + 1

        lblKeyboardCount.Text = intKeyboardActivityCount
        panKeyboardActivity.BackColor = Color.White
        ' Lime marks a key that is down until KeyUp paints it back; auto-repeat repaints the same
        ' colour, so a held key stays lime.
        SetKeyButtonColour(e.KeyCode, Color.Lime)

    End Sub

    ''' <summary>
    ''' Maps a key code to its on-screen button or buttons and paints them colButton; KeyDown calls
    ''' it with Lime and KeyUp with DefaultBackColor. Select Case runs only the first Case that
    ''' matches a code, and a code with no Case falls to Case Else and changes nothing.
    ''' </summary>
    Private Sub SetKeyButtonColour(ByVal keyCode As Keys, ByVal colButton As Color)

        Select Case keyCode

            Case Keys.Left
                Button94.BackColor = colButton

            Case Keys.Right
                Button96.BackColor = colButton

            Case Keys.Up
                Button93.BackColor = colButton

            Case Keys.Down
                Button95.BackColor = colButton

            Case Keys.Enter
                Button104.BackColor = colButton

            Case Keys.CapsLock
                Button82.BackColor = colButton

            Case Keys.D0
                Button37.BackColor = colButton
            Case Keys.D1
                Button28.BackColor = colButton
            Case Keys.D2
                Button29.BackColor = colButton
            Case Keys.D3
                Button30.BackColor = colButton
            Case Keys.D4
                Button31.BackColor = colButton
            Case Keys.D5
                Button32.BackColor = colButton
            Case Keys.D6
                Button33.BackColor = colButton
            Case Keys.D7
                Button34.BackColor = colButton
            Case Keys.D8
                Button35.BackColor = colButton
            Case Keys.D9
                Button36.BackColor = colButton

            Case Keys.NumPad0
                Button47.BackColor = colButton
            Case Keys.NumPad1
                Button44.BackColor = colButton
            Case Keys.NumPad2
                Button45.BackColor = colButton
            Case Keys.NumPad3
                Button46.BackColor = colButton
            Case Keys.NumPad4
                Button41.BackColor = colButton
            Case Keys.NumPad5
                Button42.BackColor = colButton
            Case Keys.NumPad6
                Button43.BackColor = colButton
            Case Keys.NumPad7
                Button38.BackColor = colButton
            Case Keys.NumPad8
                Button39.BackColor = colButton
            Case Keys.NumPad9
                Button40.BackColor = colButton

            Case Keys.Q
                Button106.BackColor = colButton
            Case Keys.W
                Button2.BackColor = colButton
            Case Keys.E
                Button3.BackColor = colButton
            Case Keys.R
                Button4.BackColor = colButton
            Case Keys.T
                Button5.BackColor = colButton
            Case Keys.Y
                Button6.BackColor = colButton
            Case Keys.U
                Button7.BackColor = colButton
            Case Keys.I
                Button8.BackColor = colButton
            Case Keys.O
                Button9.BackColor = colButton
            Case Keys.P
                Button10.BackColor = colButton

            Case Keys.A
                Button11.BackColor = colButton
            Case Keys.S
                Button12.BackColor = colButton
            Case Keys.D
                Button13.BackColor = colButton
            Case Keys.F
                Button14.BackColor = colButton
            Case Keys.G
                Button15.BackColor = colButton
            Case Keys.H
                Button16.BackColor = colButton
            Case Keys.J
                Button17.BackColor = colButton
            Case Keys.K
                Button18.BackColor = colButton
            Case Keys.L
                Button19.BackColor = colButton

            Case Keys.Z
                Button20.BackColor = colButton
            Case Keys.X
                Button21.BackColor = colButton
            Case Keys.C
                Button22.BackColor = colButton
            Case Keys.V
                Button23.BackColor = colButton
            Case Keys.B
                Button24.BackColor = colButton
            Case Keys.N
                Button25.BackColor = colButton
            Case Keys.M
                Button26.BackColor = colButton


            Case Keys.Space
                Button27.BackColor = colButton

            Case Keys.OemOpenBrackets
                Button48.BackColor = colButton
            Case Keys.OemCloseBrackets
                Button49.BackColor = colButton
            Case Keys.Back
                Button52.BackColor = colButton
            Case Keys.OemMinus
                Button50.BackColor = colButton
            Case Keys.Oemplus
                Button51.BackColor = colButton
            Case Keys.OemSemicolon
                Button53.BackColor = colButton
            Case Keys.Oemtilde
                Button54.BackColor = colButton
            Case Keys.OemQuotes
                Button55.BackColor = colButton
            Case Keys.Oemcomma
                Button56.BackColor = colButton
            Case Keys.OemPeriod
                Button57.BackColor = colButton
            Case Keys.OemQuestion
                Button58.BackColor = colButton

            ' KeyCode gives ShiftKey for both Shift keys, so both Shift buttons light together;
            ' Menu (Alt) and ControlKey below work the same way.
            Case Keys.ShiftKey
                Button59.BackColor = colButton
                Button83.BackColor = colButton


            Case Keys.Menu
                Button60.BackColor = colButton
                Button86.BackColor = colButton

            ' The two Windows keys have their own codes, RWin here and LWin further down, so each
            ' lights only its own button.
            Case Keys.RWin
                Button61.BackColor = colButton

            Case Keys.Apps
                Button62.BackColor = colButton

            Case Keys.ControlKey
                Button63.BackColor = colButton
                Button84.BackColor = colButton

            Case Keys.Escape
                Button65.BackColor = colButton

            Case Keys.F1
                Button66.BackColor = colButton
            Case Keys.F2
                Button67.BackColor = colButton
            Case Keys.F3
                Button68.BackColor = colButton
            Case Keys.F4
                Button69.BackColor = colButton
            Case Keys.F5
                Button70.BackColor = colButton
            Case Keys.F6
                Button71.BackColor = colButton
            Case Keys.F7
                Button72.BackColor = colButton
            Case Keys.F8
                Button73.BackColor = colButton
            Case Keys.F9
                Button74.BackColor = colButton
            Case Keys.F10
                Button75.BackColor = colButton
            Case Keys.F11
                Button76.BackColor = colButton
            Case Keys.F12
                Button77.BackColor = colButton

            Case Keys.Oem8
                Button64.BackColor = colButton

            Case 999
                Button81.BackColor = colButton

            Case Keys.F9
                Button82.BackColor = colButton

            Case Keys.LWin
                Button85.BackColor = colButton

            Case Keys.Scroll
                Button79.BackColor = colButton

            Case Keys.Pause
                Button80.BackColor = colButton

            Case Keys.Insert
                Button87.BackColor = colButton

            Case Keys.Home
                Button88.BackColor = colButton

            Case Keys.PageUp ' = 33
                Button89.BackColor = colButton

            Case Keys.Decimal
                Button103.BackColor = colButton

            Case Keys.End
                Button91.BackColor = colButton

            Case Keys.PageDown ' = 34
                Button92.BackColor = colButton

            Case Keys.NumLock '= 144
                Button97.BackColor = colButton

            Case Keys.Multiply '= 106
                Button99.BackColor = colButton

            Case Keys.Subtract '= 109
                Button100.BackColor = colButton

            Case Keys.Add ' = 107
                Button101.BackColor = colButton

            Case Keys.Delete '=46
                Button90.BackColor = colButton


            Case Keys.OemPipe '=220
                Button105.BackColor = colButton

            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Sets up input capture once at start-up; KeyPreview lets the form-level KeyDown and KeyUp
    ''' handlers see keys while a child control has focus.
    ''' </summary>
    Private Sub frmSensorCheck_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        KeyPreview = True
        cmdFocus.Focus()

        ' The form gets the handler directly and MouseDownSetting adds it to every child; mouse
        ' events go to the control under the pointer, so without that walk clicks on buttons or
        ' panels would not be counted.
        AddHandler MouseDown, AddressOf MouseDownHandling
        MouseDownSetting(Me)

        ' MouseUp is wired the same way, so every control that can turn the mouse panel white can
        ' also turn it back to black.
        AddHandler MouseUp, AddressOf MouseUpHandling
        MouseUpSetting(Me)

    End Sub

    ''' <summary>
    ''' Depth-first walk of parentCtr's Controls, adding MouseDownHandling to each control and then
    ''' to that control's children. Only controls present when Load runs are wired; a control added
    ''' later gets no handler.
    ''' </summary>
    Private Sub MouseDownSetting(ByVal parentCtr As Control)

        Dim sControl As Control

        For Each sControl In parentCtr.Controls
            AddHandler sControl.MouseDown, AddressOf MouseDownHandling
            MouseDownSetting(sControl)
        Next
    End Sub

    ''' <summary>
    ''' Shared by the form and every wired control, so a press anywhere counts once, whichever mouse
    ''' button it is. The panel stays white until MouseUpHandling runs.
    ''' </summary>
    Private Sub MouseDownHandling(ByVal sender As Object, ByVal e As MouseEventArgs)

        intMouseActivityCount = intMouseActivityCount + 1

        lblMouseCount.Text = intMouseActivityCount
        panMouseActivity.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Same recursive walk as MouseDownSetting, adding MouseUpHandling instead.
    ''' </summary>
    Private Sub MouseUpSetting(ByVal parentCtr As Control)

        Dim sControl As Control

        For Each sControl In parentCtr.Controls
            AddHandler sControl.MouseUp, AddressOf MouseUpHandling
            MouseUpSetting(sControl)
        Next
    End Sub

    Private Sub MouseUpHandling(ByVal sender As Object, ByVal e As MouseEventArgs)

        panMouseActivity.BackColor = Color.Black

    End Sub

    ''' <summary>
    ''' Each tick flips panOpto between black and white, so one full flash cycle takes two
    ''' intervals: at Interval 5, nominally 5 ms white then 5 ms black. The WinForms timer ticks on
    ''' the UI message loop, so very short intervals are not kept exactly.
    ''' </summary>
    Private Sub tmrOptoTest_Tick(sender As Object, e As System.EventArgs) Handles tmrOptoTest.Tick

        If panOpto.BackColor = Color.Black Then
            panOpto.BackColor = Color.White
        Else
            panOpto.BackColor = Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Each opto menu item only sets tmrOptoTest.Interval and enables the timer; the panel keeps
    ''' whatever colour it has, so flashing starts from that colour.
    ''' </summary>
    Private Sub MSToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MSToolStripMenuItem.Click

        tmrOptoTest.Interval = 5
        tmrOptoTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem.Click

        tmrOptoTest.Interval = 10
        tmrOptoTest.Enabled = True

    End Sub

    ''' <summary>
    ''' Leaves the panel black, which is also the colour the Tick handler checks for first on a
    ''' later restart.
    ''' </summary>
    Private Sub StopToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles StopToolStripMenuItem.Click

        tmrOptoTest.Enabled = False
        panOpto.BackColor = Color.Black

    End Sub

    ''' <summary>
    ''' While tmrOptoTest runs, the next tick overwrites this colour; this item and the show item
    ''' below only hold while the timer is stopped.
    ''' </summary>
    Private Sub HideWhiteBlockToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles HideWhiteBlockToolStripMenuItem.Click

        panOpto.BackColor = Color.Black

    End Sub

    Private Sub ShowWhiteBlockToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ShowWhiteBlockToolStripMenuItem.Click

        panOpto.BackColor = Color.White

    End Sub

    Private Sub MSOnOffToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem1.Click

        tmrOptoTest.Interval = 25
        tmrOptoTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem2_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem2.Click

        tmrOptoTest.Interval = 50
        tmrOptoTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem3_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem3.Click

        tmrOptoTest.Interval = 100
        tmrOptoTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem4_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem4.Click

        tmrOptoTest.Interval = 250
        tmrOptoTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem5_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem5.Click

        tmrOptoTest.Interval = 500
        tmrOptoTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem6_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem6.Click

        tmrOptoTest.Interval = 1000
        tmrOptoTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem7_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem7.Click

        tmrOptoTest.Interval = 2500
        tmrOptoTest.Enabled = True

    End Sub

    ''' <summary>
    ''' Bitmap test start: resets picStimulus to picImage1 with Tag "1" so the first tick always
    ''' shows picImage2, then shows the picture box and starts tmrBitmapTest. The other bitmap items
    ''' repeat this with their own intervals.
    ''' </summary>
    Private Sub MSOnOffToolStripMenuItem8_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem8.Click

        tmrBitmapTest.Interval = 5

        picStimulus.Image = picImage1.Image
        picStimulus.Tag = "1"
        picStimulus.Visible = True
        tmrBitmapTest.Enabled = True

    End Sub

    ''' <summary>
    ''' Hides the picture box but leaves its last image in place.
    ''' </summary>
    Private Sub StopToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles StopToolStripMenuItem1.Click

        tmrBitmapTest.Enabled = False
        picStimulus.Visible = False

    End Sub

    ''' <summary>
    ''' picStimulus.Tag records which image is showing; any tag other than "1", including Nothing,
    ''' is treated as image 2 and switches to image 1.
    ''' </summary>
    Private Sub tmrBitmapTest_Tick(sender As Object, e As System.EventArgs) Handles tmrBitmapTest.Tick

        If picStimulus.Tag = "1" Then
            picStimulus.Image = picImage2.Image
            picStimulus.Tag = "2"
        Else
            picStimulus.Image = picImage1.Image
            picStimulus.Tag = "1"
        End If

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click

        tmrBitmapTest.Interval = 10

        picStimulus.Image = picImage1.Image
        picStimulus.Tag = "1"
        picStimulus.Visible = True
        tmrBitmapTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem9_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem9.Click

        tmrBitmapTest.Interval = 25

        picStimulus.Image = picImage1.Image
        picStimulus.Tag = "1"

        picStimulus.Visible = True
        tmrBitmapTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem10_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem10.Click

        tmrBitmapTest.Interval = 50

        picStimulus.Image = picImage1.Image
        picStimulus.Tag = "1"

        picStimulus.Visible = True
        tmrBitmapTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem11_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem11.Click

        tmrBitmapTest.Interval = 100

        picStimulus.Image = picImage1.Image
        picStimulus.Tag = "1"

        picStimulus.Visible = True
        tmrBitmapTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem12_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem12.Click

        tmrBitmapTest.Interval = 250

        picStimulus.Image = picImage1.Image
        picStimulus.Tag = "1"

        picStimulus.Visible = True
        tmrBitmapTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem13_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem13.Click

        tmrBitmapTest.Interval = 500

        picStimulus.Image = picImage1.Image
        picStimulus.Tag = "1"

        picStimulus.Visible = True
        tmrBitmapTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem14_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem14.Click

        tmrBitmapTest.Interval = 1000

        picStimulus.Image = picImage1.Image
        picStimulus.Tag = "1"

        picStimulus.Visible = True
        tmrBitmapTest.Enabled = True

    End Sub

    Private Sub MSOnOffToolStripMenuItem15_Click(sender As Object, e As System.EventArgs) Handles MSOnOffToolStripMenuItem15.Click

        tmrBitmapTest.Interval = 2500

        picStimulus.Image = picImage1.Image
        picStimulus.Tag = "1"

        picStimulus.Visible = True
        tmrBitmapTest.Enabled = True

    End Sub

    ''' <summary>
    ''' WaitToComplete blocks the UI thread until 250ms.wav finishes, so keys, clicks and timer
    ''' ticks are not handled during playback.
    ''' </summary>
    Private Sub Play500mSStereoToneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Play500mSStereoToneToolStripMenuItem.Click

        My.Computer.Audio.Play(Application.StartupPath & "\System\250ms.wav", AudioPlayMode.WaitToComplete)

    End Sub

    ''' <summary>
    ''' Disables every timer that plays sound, including tmrCrossModal, so a running cross-modal
    ''' test also stops with its image frozen on the last frame; both speaker panels go black.
    ''' </summary>
    Private Sub StopAllTonesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StopAllTonesToolStripMenuItem.Click

        tmrAudio.Enabled = False
        tmrAudioPingPong.Enabled = False
        tmrCrossModal.Enabled = False

        My.Computer.Audio.Stop()

        panLeftSpeaker.BackColor = Color.Black
        panRightSpeaker.BackColor = Color.Black

    End Sub

    ''' <summary>
    ''' Stop ends whatever sound is playing first; Background returns at once so the form stays
    ''' responsive while the file plays.
    ''' </summary>
    Private Sub PlayLeftChannel500mSToneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PlayLeftChannel500mSToneToolStripMenuItem.Click

        My.Computer.Audio.Stop()
        My.Computer.Audio.Play(Application.StartupPath & "\System\L250ms.wav", AudioPlayMode.Background)

    End Sub

    Private Sub PlayRightChannel500mSToneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PlayRightChannel500mSToneToolStripMenuItem.Click

        My.Computer.Audio.Stop()
        My.Computer.Audio.Play(Application.StartupPath & "\System\R250ms.wav", AudioPlayMode.Background)

    End Sub

    ''' <summary>
    ''' panLeftSpeaker.Tag starts at "On" so the first tick plays. At Interval 500 a tone starts on
    ''' every second tick, once every 1000 ms, and the panels are white for the 500 ms after each
    ''' start.
    ''' </summary>
    Private Sub Play500mSToneEvery1000mSToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Play500mSToneEvery1000mSToolStripMenuItem.Click

        panLeftSpeaker.Tag = "On"

        tmrAudio.Interval = 500
        tmrAudio.Enabled = True

    End Sub

    ''' <summary>
    ''' Alternates a sounding phase and a silent phase on the shared tag; the panels only show the
    ''' phase, and how long the sound lasts depends on the file, not on the timer.
    ''' </summary>
    Private Sub tmrAudio_Tick(sender As Object, e As System.EventArgs) Handles tmrAudio.Tick

        If panLeftSpeaker.Tag = "On" Then
            panLeftSpeaker.Tag = "Off"
            panLeftSpeaker.BackColor = Color.White
            panRightSpeaker.BackColor = Color.White
            My.Computer.Audio.Play(Application.StartupPath & "\System\250ms.wav", AudioPlayMode.Background)
        Else
            panLeftSpeaker.Tag = "On"
            panLeftSpeaker.BackColor = Color.Black
            panRightSpeaker.BackColor = Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Starting at "L" makes the first tick take the Else branch and play the left channel; ticks
    ''' then alternate sides, so at Interval 500 each side plays once every 1000 ms.
    ''' </summary>
    Private Sub PingPongLeftRightChannelsEvey1000mSToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PingPongLeftRightChannelsEvey1000mSToolStripMenuItem.Click

        panLeftSpeaker.Tag = "L"

        tmrAudioPingPong.Interval = 500
        tmrAudioPingPong.Enabled = True

    End Sub

    ''' <summary>
    ''' Tag "R" means the right side is next: play it and set "L". Any other value, including "On"
    ''' or "Off" left by tmrAudio, plays the left side.
    ''' </summary>
    Private Sub tmrAudioPingPong_Tick(sender As Object, e As System.EventArgs) Handles tmrAudioPingPong.Tick

        If panLeftSpeaker.Tag = "R" Then
            panLeftSpeaker.Tag = "L"
            panLeftSpeaker.BackColor = Color.Black
            panRightSpeaker.BackColor = Color.White
            My.Computer.Audio.Play(Application.StartupPath & "\System\R250ms.wav", AudioPlayMode.Background)
        Else
            panLeftSpeaker.Tag = "R"
            panLeftSpeaker.BackColor = Color.White
            panRightSpeaker.BackColor = Color.Black
            My.Computer.Audio.Play(Application.StartupPath & "\System\L250ms.wav", AudioPlayMode.Background)
        End If

    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CloseToolStripMenuItem.Click

        Me.DestroyHandle()
        Me.Close()

    End Sub

    ''' <summary>
    ''' The labels are reset here because the handlers only write them on the next key or mouse
    ''' event.
    ''' </summary>
    Private Sub ResetCountersToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ResetCountersToolStripMenuItem.Click

        intKeyboardActivityCount = 0
        intMouseActivityCount = 0
        lblKeyboardCount.Text = "0"
        lblMouseCount.Text = "0"

    End Sub

    ''' <summary>
    ''' Clears the image but leaves the picture box visible, so it shows empty; tmrAudio and
    ''' tmrAudioPingPong keep running, and sound already started by tmrCrossModal is not stopped
    ''' here.
    ''' </summary>
    Private Sub StopAllVisualsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StopAllVisualsToolStripMenuItem.Click

        tmrOptoTest.Enabled = False
        tmrCrossModal.Enabled = False
        tmrBitmapTest.Enabled = False

        panOpto.BackColor = Color.Black
        picStimulus.Image = Nothing
        picStimulus.Visible = True

    End Sub

    Private Sub CustomTimingToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles CustomTimingToolStripMenuItem3.Click

        Dim Ans As Integer

        ' InputBox returns text. Empty input (which Cancel gives), non-numeric input or a value
        ' below 1 leaves without touching any timer.
        If Not Integer.TryParse(InputBox("Enter duty cycle in milliseconds.", "Delay"), Ans) OrElse Ans < 1 Then Exit Sub

        ' Same start state as the fixed ping-pong item, so the first tick plays the left channel.
        ' Entering 300 swaps sides every 300 ms, and each side repeats every 600 ms.
        panLeftSpeaker.Tag = "L"

        tmrAudioPingPong.Interval = Ans
        tmrAudioPingPong.Enabled = True


    End Sub

    Private Sub CustomTimingToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles CustomTimingToolStripMenuItem2.Click

        Dim Ans As Integer

        ' Empty or non-numeric input leaves Ans at 0, which takes the fallback below.
        Integer.TryParse(InputBox("Enter duty cycle in milliseconds.", "Delay"), Ans)

        panLeftSpeaker.Tag = "On"

        ' Example: "300" gives a tone every 600 ms; "abc", "0" or "-5" all fall back to 1000, a
        ' tone every 2000 ms.
        If Ans > 0 Then
            tmrAudio.Interval = Ans
        Else
            tmrAudio.Interval = 1000
        End If
        tmrAudio.Enabled = True

    End Sub

    ''' <summary>
    ''' Cross-modal start: shows picImage1 and plays the left channel at once, with Tag "R" so the
    ''' first tick moves to picImage2 and the right channel. The tick reads panLeftSpeaker.Tag, not
    ''' picStimulus.Tag, and picImage1 always pairs with the left tone, picImage2 with the right.
    ''' </summary>
    Private Sub MSToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles MSToolStripMenuItem1.Click

        tmrCrossModal.Interval = 1000

        picStimulus.Image = picImage1.Image
        picStimulus.Tag = "1"


        panLeftSpeaker.Tag = "R"
        picStimulus.Visible = True

        panLeftSpeaker.BackColor = Color.White
        My.Computer.Audio.Play(Application.StartupPath & "\System\L250ms.wav", AudioPlayMode.Background)

        tmrCrossModal.Enabled = True

    End Sub

    ''' <summary>
    ''' Each tick swaps image, lit speaker panel and channel together; at Interval 1000 each pairing
    ''' lasts one second and the whole pattern repeats every two.
    ''' </summary>
    Private Sub tmrCrossModal_Tick(sender As Object, e As System.EventArgs) Handles tmrCrossModal.Tick

        If panLeftSpeaker.Tag = "R" Then

            picStimulus.Image = picImage2.Image
            panLeftSpeaker.Tag = "L"
            panLeftSpeaker.BackColor = Color.Black
            panRightSpeaker.BackColor = Color.White
            My.Computer.Audio.Play(Application.StartupPath & "\System\R250ms.wav", AudioPlayMode.Background)

        Else
            picStimulus.Image = picImage1.Image
            panLeftSpeaker.Tag = "R"
            panLeftSpeaker.BackColor = Color.White
            panRightSpeaker.BackColor = Color.Black
            My.Computer.Audio.Play(Application.StartupPath & "\System\L250ms.wav", AudioPlayMode.Background)

        End If

    End Sub

    Private Sub CustomTimingToolStripMenuItem4_Click(sender As System.Object, e As System.EventArgs) Handles CustomTimingToolStripMenuItem4.Click

        Dim Ans As Integer

        ' The entered value goes straight to Interval. Empty or non-numeric text, or a value below
        ' 1, leaves without starting anything.
        If Not Integer.TryParse(InputBox("Enter duty cycle in milliseconds.", "Delay"), Ans) OrElse Ans < 1 Then Exit Sub

        ' Same start sequence as the fixed 1000 ms cross-modal item, run at the entered interval.
        tmrCrossModal.Interval = Ans

        picStimulus.Image = picImage1.Image
        picStimulus.Tag = "1"

        panLeftSpeaker.Tag = "R"
        picStimulus.Visible = True

        panLeftSpeaker.BackColor = Color.White
        My.Computer.Audio.Play(Application.StartupPath & "\System\L250ms.wav", AudioPlayMode.Background)

        tmrCrossModal.Enabled = True

    End Sub

    ''' <summary>
    ''' Full stop for the cross-modal test: timer off, sound stopped, picture blank but still
    ''' visible, both speaker panels black.
    ''' </summary>
    Private Sub StopToolStripMenuItem2_Click(sender As Object, e As System.EventArgs) Handles StopToolStripMenuItem2.Click

        tmrCrossModal.Enabled = False
        My.Computer.Audio.Stop()

        panOpto.BackColor = Color.Black
        picStimulus.Image = Nothing
        picStimulus.Visible = True

        panLeftSpeaker.BackColor = Color.Black
        panRightSpeaker.BackColor = Color.Black

    End Sub

    Private Sub frmSensorCheck_MouseDown(sender As Object, e As MouseEventArgs)

    End Sub

End Class
