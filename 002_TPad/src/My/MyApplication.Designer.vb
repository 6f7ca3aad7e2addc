Option Strict On
Option Explicit On


Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Global.SerialEvents.Start()
            Me.MainForm = Global.T_Pad.frmMain
        End Sub
    End Class
End Namespace
