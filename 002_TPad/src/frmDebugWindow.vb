''' <summary>
''' Debug log window that clears or copies its text, and on closing unchecks the main form's debug
''' menu item and sets booDebugOn to False.
''' </summary>
Public Class frmDebugWindow
    Private Sub cmdClear_Click(sender As System.Object, e As System.EventArgs) Handles cmdClear.Click
        txtDebug.Text = ""
    End Sub

    Private Sub cmdCopy_Click(sender As System.Object, e As System.EventArgs) Handles cmdCopy.Click

        ' Clipboard.SetText rejects an empty string, so copy only when there is text.
        If Me.txtDebug.Text.Length > 0 Then
            Clipboard.SetText(Me.txtDebug.Text)
        End If

    End Sub

    Private Sub frmDebugWindow_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmMain.ShowDebugWindowToolStripMenuItem.CheckState = CheckState.Unchecked
        booDebugOn = False
    End Sub

    Private Sub frmDebugWindow_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub
End Class
