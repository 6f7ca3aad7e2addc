Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmRKACalibration
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Robotic Key Actuator Calibration"
    End Sub
End Class
End Namespace
