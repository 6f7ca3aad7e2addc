Public Class frmAutoExpGen

    ''' <summary>
    ''' Closing always stops recording and returns frmMain to mode 0, whether or not a run was
    ''' started, so the main window is never left hidden or recording.
    ''' </summary>
    Private Sub frmAutoExpGen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Cursor = Cursors.Default
        frmMain.Visible = True
        frmMain.ToolStripButtonAuto.BackColor = Color.Red
        cmdStart.Enabled = True
        cmdStop.Enabled = False
        cmdChooseFolder.Enabled = True
        frmMain.AutoStopExpGenData()

        ' set back to mode 0
        frmMain.ToolStripButtonAuto.BackColor = Color.Black
        frmMain.chkMode3.Checked = False
        frmMain.chkMode0.Checked = True
        frmMain.AutoMode0ExpGen()


        ' Once disposed this form cannot be shown again, so a new instance is needed for the next
        ' session.
        Me.Dispose()

    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Me.Cursor = Cursors.AppStarting
        Me.BackColor = Color.Green
        frmMain.ToolStripButtonAuto.BackColor = Color.Lime
        cmdStart.Enabled = False
        cmdStop.Enabled = True
        cmdChooseFolder.Enabled = False
        ' The ID box is locked for the run so the title and stored ID keep matching the file names
        ' in use.
        txtUserID.Enabled = False

        ' build filenames - they are setup implicitly to remove need to ask user for them as a file save dialog whilst the test is running could stop the test - it would need a manual override by the user to start the test in the background to avoid this
        strRecordRTLFilename = strFolderToStoreAutoTPEFilesIn & "\" & txtUserID.Text & ".rtl"
        ' Both names share folder and ID, e.g. folder C:\Data and ID P01 give C:\Data\P01.rtl and
        ' C:\Data\P01.tpe.
        strRecordTPEFilename = strFolderToStoreAutoTPEFilesIn & "\" & txtUserID.Text & ".tpe"

        'start recording data to **rtl file
        Call frmMain.SaveAsRTLFileAuto()

        'start expgen exp
        Call frmMain.AutoRecordExpGenData()

        'hide frmMain so we cant access any of the controls
        frmMain.Visible = False

    End Sub

    ''' <summary>
    ''' Stop leaves frmMain hidden; only closing this window shows it again.
    ''' </summary>
    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        Me.Cursor = Cursors.Default
        Me.BackColor = Color.Red
        frmMain.ToolStripButtonAuto.BackColor = Color.Red
        cmdStart.Enabled = True
        cmdStop.Enabled = False
        cmdChooseFolder.Enabled = True
        txtUserID.Enabled = True
        frmMain.AutoStopExpGenData()

    End Sub

    Private Sub cmdChooseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChooseFolder.Click
        FolderBrowserDialog.ShowDialog()

        ' An empty path leaves the stored folder as it was.
        If FolderBrowserDialog.SelectedPath.Length > 0 Then
            strFolderToStoreAutoTPEFilesIn = FolderBrowserDialog.SelectedPath
            If txtUserID.TextLength > 0 And strFolderToStoreAutoTPEFilesIn.Length > 0 Then
                Me.Text = "Auto Collect Exp Gen Data - " & strFolderToStoreAutoTPEFilesIn & "\" & txtUserID.Text
                strExpGenParticpantID = txtUserID.Text
                cmdStart.Enabled = True
            End If
        End If

    End Sub

    Private Sub txtUserID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserID.TextChanged

        ' Start is enabled only while both the ID and the folder are non-empty, the same rule as
        ' after choosing a folder.
        If txtUserID.TextLength > 0 And strFolderToStoreAutoTPEFilesIn.Length > 0 Then
            cmdStart.Enabled = True
            strExpGenParticpantID = txtUserID.Text
            Me.Text = "Auto Collect Exp Gen Data - " & strFolderToStoreAutoTPEFilesIn & "\" & txtUserID.Text
        Else
            cmdStart.Enabled = False
        End If

    End Sub

    Private Sub frmAutoExpGen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
End Class
