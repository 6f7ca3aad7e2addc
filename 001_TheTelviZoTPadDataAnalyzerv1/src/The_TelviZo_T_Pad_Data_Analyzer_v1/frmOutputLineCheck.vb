Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmOutputLineCheck
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Output Line Check"
    End Sub
End Class
End Namespace
