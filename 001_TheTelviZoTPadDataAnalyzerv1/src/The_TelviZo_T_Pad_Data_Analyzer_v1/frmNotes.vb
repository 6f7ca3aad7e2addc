Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
''' <summary>
''' The notes of the open recording: the loader fills txtNotes from the file's notes block and
''' Save and Save As write its text back.
''' </summary>
Public Class frmNotes

End Class
End Namespace
