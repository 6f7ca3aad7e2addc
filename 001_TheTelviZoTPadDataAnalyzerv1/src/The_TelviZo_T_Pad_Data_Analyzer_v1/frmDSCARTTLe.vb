Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
''' <summary>
''' The constructor sets only the caption, the same DSCAR title with "Elite" prefixed.
''' </summary>
Public Class frmDSCARTTLe
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Elite Digital Stimulus Capture And Response (DSCAR)"
    End Sub
End Class
End Namespace
