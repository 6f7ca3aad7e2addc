Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
''' <summary>
''' Label Input/Output Lines: for each of the 20 scope rows, the row's label and a box holding the
''' description of the line drawn on it. Row k's description is the k-th of the strRTL*Description
''' values that Save writes after the row's line placeholder (strLineLabels(k)) and Open reads back.
''' OK keeps the text typed; Cancel or Esc leaves the descriptions as they were.
''' </summary>
Public Class frmLineLabels
    Inherits System.Windows.Forms.Form

    Private ReadOnly lblLine(19) As Label
    Private ReadOnly txtDescription(19) As TextBox
    Private WithEvents cmdOK As New Button With {.Text = "OK"}
    Private WithEvents cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Label Input/Output Lines"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(480, 20 * 26 + 48)
        ' Row 19 is the top row of the scope, so it is listed first, as on the scope.
        For k As Integer = 0 To 19
            lblLine(k) = New Label With {.Location = New Point(8, 11 + (19 - k) * 26), .Size = New Size(96, 20), .TextAlign = ContentAlignment.MiddleRight}
            txtDescription(k) = New TextBox With {.Location = New Point(112, 10 + (19 - k) * 26), .Size = New Size(360, 20)}
            Me.Controls.Add(lblLine(k))
            Me.Controls.Add(txtDescription(k))
        Next
        cmdOK.Location = New Point(316, 20 * 26 + 16)
        cmdCancel.Location = New Point(397, 20 * 26 + 16)
        Me.Controls.Add(cmdOK)
        Me.Controls.Add(cmdCancel)
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
    End Sub

    ''' <summary>
    ''' Fills the rows each time the dialog is shown, so it always shows the scope's current labels
    ''' and the descriptions as they are now.
    ''' </summary>
    Private Sub frmLineLabels_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Dim strDescriptions() As String = {strRTLKeypad4Description, strRTLKeypad3Description, strRTLKeypad2Description, strRTLKeypad1Description,
            strRTLOpto4Description, strRTLOpto3Description, strRTLOpto2Description, strRTLOpto1Description, strRTLTTLIn2Description, strRTLTTLIn1Description,
            strRTLAudIn2Description, strRTLAudIn1Description, strRTLASC4Description, strRTLASC3Description, strRTLASC2Description, strRTLASC1Description,
            strRTLTTLOut2Description, strRTLTTLOut1Description, strRTLAudOut2Description, strRTLAudOut1Description}
        For k As Integer = 0 To 19
            lblLine(k).Text = frmScopeNEW.yAxis.CustomDivisions(k).Text
            lblLine(k).ForeColor = frmScopeNEW.yAxis.CustomDivisions(k).LabelForeColor
            txtDescription(k).Text = strDescriptions(k)
        Next
    End Sub

    ''' <summary>
    ''' Keeps the descriptions in the same row order Save writes them: row 0 is Keypad4 ... row 19
    ''' is AudOut1.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        strRTLKeypad4Description = txtDescription(0).Text
        strRTLKeypad3Description = txtDescription(1).Text
        strRTLKeypad2Description = txtDescription(2).Text
        strRTLKeypad1Description = txtDescription(3).Text
        strRTLOpto4Description = txtDescription(4).Text
        strRTLOpto3Description = txtDescription(5).Text
        strRTLOpto2Description = txtDescription(6).Text
        strRTLOpto1Description = txtDescription(7).Text
        strRTLTTLIn2Description = txtDescription(8).Text
        strRTLTTLIn1Description = txtDescription(9).Text
        strRTLAudIn2Description = txtDescription(10).Text
        strRTLAudIn1Description = txtDescription(11).Text
        strRTLASC4Description = txtDescription(12).Text
        strRTLASC3Description = txtDescription(13).Text
        strRTLASC2Description = txtDescription(14).Text
        strRTLASC1Description = txtDescription(15).Text
        strRTLTTLOut2Description = txtDescription(16).Text
        strRTLTTLOut1Description = txtDescription(17).Text
        strRTLAudOut2Description = txtDescription(18).Text
        strRTLAudOut1Description = txtDescription(19).Text
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
End Namespace
