Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmEGPluseTrain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Event Generation Pulse Train (EGPT)"
    End Sub
End Class
End Namespace
