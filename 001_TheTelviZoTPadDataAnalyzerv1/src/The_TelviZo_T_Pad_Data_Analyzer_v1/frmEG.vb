Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmEG
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the window caption is set when this form is constructed, nothing else.
    ''' </summary>
    Public Sub New()
        Me.Text = "Event Generation (EG)"
    End Sub
End Class
End Namespace
