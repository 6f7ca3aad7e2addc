Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmMain

    Public Sub Disable_Main_Interface()
        MenuStrip.Enabled = False
        ToolStrip.Enabled = False
    End Sub

    Public Sub Enable_Main_Interface()
        MenuStrip.Enabled = True
        ToolStrip.Enabled = True
    End Sub
End Class
End Namespace
