Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
''' <summary>
''' Shows a borderless, centred window with the program's title, then after one timer tick opens the
''' main form and hides itself, closing once the main form closes.
''' </summary>
Public Class frmSplash
    Inherits System.Windows.Forms.Form

    Private WithEvents tmrSplash As New System.Windows.Forms.Timer With {.Interval = 1500, .Enabled = True}

    Public Sub New()
        Me.Text = "T-Pad Data Analyzer"
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Size = New Size(420, 160)
        Me.Controls.Add(New Label With {.Text = "T-Pad Data Analyzer", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Arial", 20)})
    End Sub

    Private Sub tmrSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSplash.Tick
        ' The timer is stopped first so the 1.5 second tick runs only once.
        tmrSplash.Enabled = False
        ' The splash is only hidden, so it stays open until the main form closes and this handler
        ' closes it too.
        AddHandler frmMain.FormClosed, Sub() Me.Close()
        frmMain.Show()
        Me.Hide()
    End Sub
End Class
End Namespace
