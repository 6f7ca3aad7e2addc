Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmLineLabels
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Label Input/Output Lines"
    End Sub
End Class
End Namespace
