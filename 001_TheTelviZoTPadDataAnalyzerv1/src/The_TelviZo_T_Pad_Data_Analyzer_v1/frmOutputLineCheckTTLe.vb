Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmOutputLineCheckTTLe
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Elite Output Line Check"
    End Sub
End Class
End Namespace
