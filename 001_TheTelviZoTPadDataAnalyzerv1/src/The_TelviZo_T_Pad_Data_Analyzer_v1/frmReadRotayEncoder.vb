Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmReadRotayEncoder
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Input Line Check"
    End Sub
End Class
End Namespace
