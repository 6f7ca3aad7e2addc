Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
''' <summary>
''' Form that sets only its window title to Summary Report.
''' </summary>
Public Class frmSummaryReport
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Summary Report"
    End Sub
End Class
End Namespace
