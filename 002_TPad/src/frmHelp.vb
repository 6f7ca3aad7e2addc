''' <summary>
''' Help window that loads strRTFFile into a browser control and closes itself when tmrHelp first
''' ticks.
''' </summary>
Public Class frmHelp

    Private Sub frmHelp_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        wwwHelp.Navigate(strRTFFile)

    End Sub

    Private Sub tmrHelp_Tick(sender As System.Object, e As System.EventArgs) Handles tmrHelp.Tick

        tmrHelp.Enabled = False

        Me.Close()
        Me.DestroyHandle()

    End Sub
End Class
