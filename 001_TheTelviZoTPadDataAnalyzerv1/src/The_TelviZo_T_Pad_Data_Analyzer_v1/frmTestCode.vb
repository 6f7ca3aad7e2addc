Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
''' <summary>
''' Form whose only set-up is its window title text.
''' </summary>
Public Class frmTestCode
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Digital Stimulus Capture (DSC)"
    End Sub
End Class
End Namespace
