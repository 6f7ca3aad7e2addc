Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmEGTTLe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the title-bar caption is set, the EG title prefixed with "Elite".
    ''' </summary>
    Public Sub New()
        Me.Text = "Elite Event Generation (EG)"
    End Sub
End Class
End Namespace
