Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmProof
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Self-Certify With The Proof Repository"
    End Sub
End Class
End Namespace
