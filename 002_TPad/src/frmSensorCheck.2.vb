' Handles menu and key events for a sensor-check form. Arrow keys pressed while cmdFocus has focus
' mark one of four buttons. Two custom-timing items read a positive millisecond interval and start
' a timer. The bitmap variant first shows picImage1's image in picStimulus. A checkable item
' switches panOpto between two fixed sizes.
Partial Public Class frmSensorCheck
    Inherits System.Windows.Forms.Form

    Friend WithEvents LargeWhiteBlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button96 As System.Windows.Forms.Button
    Friend WithEvents Button95 As System.Windows.Forms.Button
    Friend WithEvents Button94 As System.Windows.Forms.Button
    Friend WithEvents Button93 As System.Windows.Forms.Button

    Private Sub IndexToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IndexToolStripMenuItem.Click

    End Sub

    Private Sub SearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchToolStripMenuItem.Click

    End Sub

    Private Sub VideoHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VideoHelpToolStripMenuItem.Click
        ' Only stores the file name in strVideoHelpURL; this handler does not open it.
        strVideoHelpURL = "analyse.mp4"
    End Sub

    Private Sub cmdFocus_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Each arrow maps to one button: Left→94, Right→96, Up→93, Down→95. This handler only ever
    ''' sets lime and never clears it, so buttons stay green once pressed.
    ''' </summary>
    Private Sub cmdFocus_KeyDown(sender As Object, e As KeyEventArgs) Handles cmdFocus.KeyDown
        Select Case e.KeyCode
            Case Keys.Left
                Button94.BackColor = Color.Lime
            Case Keys.Right
                Button96.BackColor = Color.Lime
            Case Keys.Up
                Button93.BackColor = Color.Lime
            Case Keys.Down
                Button95.BackColor = Color.Lime
        End Select
    End Sub

    Private Sub CustomTimingToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CustomTimingToolStripMenuItem1.Click
        Dim DutyCycle As Integer
        ' Cancel or non-numeric text fails TryParse. Zero or negative values also exit, since a
        ' Forms Timer rejects intervals below 1. For example, "0" leaves the timer untouched,
        ' while "250" gives a 250 ms interval.
        If Not Integer.TryParse(InputBox("Enter duty cycle in milliseconds.", "Delay"), DutyCycle) OrElse DutyCycle <= 0 Then Exit Sub
        tmrBitmapTest.Interval = DutyCycle
        picStimulus.Image = picImage1.Image
        ' The stimulus is set to the first image and tag "1" before the timer is enabled, so each
        ' run starts from that state.
        picStimulus.Tag = "1"
        picStimulus.Visible = True
        tmrBitmapTest.Enabled = True
    End Sub

    Private Sub CustomTimingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CustomTimingToolStripMenuItem.Click
        Dim DutyCycle As Integer
        If Not Integer.TryParse(InputBox("Enter duty cycle in milliseconds.", "Delay"), DutyCycle) OrElse DutyCycle <= 0 Then Exit Sub
        tmrOptoTest.Interval = DutyCycle
        tmrOptoTest.Enabled = True
    End Sub

    Private Sub LargeWhiteBlockToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LargeWhiteBlockToolStripMenuItem.Click
        ' Checked gives a 525×324 block at (415, 76). Unchecked gives a 144×144 square at (606,
        ' 163).
        If LargeWhiteBlockToolStripMenuItem.CheckState = CheckState.Checked Then
            panOpto.Left = 415
            panOpto.Top = 76
            panOpto.Width = 525
            panOpto.Height = 324
        Else
            panOpto.Left = 606
            panOpto.Top = 163
            panOpto.Width = 144
            panOpto.Height = 144
        End If
    End Sub

End Class
