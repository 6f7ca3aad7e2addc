Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmDSTTestCode
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Only the title-bar text is set here; the caption reads as capture (DSC).
        Me.Text = "Elite Digital Stimulus Capture (DSC)"
    End Sub
End Class
End Namespace
