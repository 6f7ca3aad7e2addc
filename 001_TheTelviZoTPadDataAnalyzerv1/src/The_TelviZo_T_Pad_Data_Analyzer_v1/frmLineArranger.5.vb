Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmLineArranger
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This runs on every close request, and e.Cancel is never set, so no close is refused. The
    ''' close under way finishes by itself; calling Close again here would start a second one.
    ''' </summary>
    Private Sub frmLineArranger_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
End Class
End Namespace
