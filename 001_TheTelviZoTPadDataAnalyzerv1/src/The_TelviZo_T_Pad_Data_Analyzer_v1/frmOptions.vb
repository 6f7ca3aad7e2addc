Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Startup Options"
    End Sub
End Class
End Namespace
