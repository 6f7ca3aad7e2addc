Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmAutoAdjustOptos

    Private Sub Refresh_Thresholds()
    End Sub
End Class
End Namespace
