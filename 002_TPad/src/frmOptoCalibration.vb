''' <summary>
''' Opto patch window that turns white while a mouse button is held and black on release, and on
''' closing disables the main form's opto probe and flash buttons and resets its show-patch labels.
''' </summary>
Public Class frmOptoCalibration


    Private Sub frmOptoCalibration_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        frmMain.cmdNewOptoProbe1.Enabled = False

        frmMain.cmdNewOptoProbe2.Enabled = False

        frmMain.cmdFlashBoth.Enabled = False

        frmMain.cmdShowOpto.Text = "Show Opto Patch"
        frmMain.ShowOptoPatchToolStripMenuItem.Text = "Show Opto Patch"

        frmMain.Refresh()

    End Sub

    Private Sub frmOptoCalibration_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub frmOptoCalibration_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' Bringing the form to the front keeps the patch on top of other windows while it is
        ' clicked.
        Me.BringToFront()

        Me.BackColor = Color.White

    End Sub

    Private Sub frmOptoCalibration_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        Me.BringToFront()

        Me.BackColor = Color.Black

    End Sub
End Class
