Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
''' <summary>
''' A plain form whose constructor does nothing but set its title.
''' </summary>
Public Class frmMBBTK
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Timestamp & Event Mark"
    End Sub
End Class
End Namespace
