Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Class frmMain
    Inherits System.Windows.Forms.Form

End Class
End Namespace
