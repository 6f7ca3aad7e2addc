Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
''' <summary>
''' The constructor sets only the title-bar caption when the form is created.
''' </summary>
Public Class frmDSCAR
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Digital Stimulus Capture And Response (DSCAR)"
    End Sub
End Class
End Namespace
