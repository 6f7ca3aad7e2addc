Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmDSResponseEcho
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The constructor only gives the window its title text; it sets nothing else.
    ''' </summary>
    Public Sub New()
        Me.Text = "Digital Stimulus Response Echo (DSRE)"
    End Sub
End Class
End Namespace
