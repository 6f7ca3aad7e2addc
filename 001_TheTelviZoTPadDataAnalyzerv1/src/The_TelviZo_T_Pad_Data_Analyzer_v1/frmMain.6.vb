Imports System.Threading
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Timers

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmMain

#Region "Variables, Arrays, and Datatypes"

    'delegate to allow commuication thread / interface thread
    Delegate Sub SetTextCallback(ByVal [text] As String)

#End Region

#Region "TSIP Forms Buttons"

    Private Sub ToolStripButton1_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        Dim isRunning As Boolean = False

        ' scans for running instance of T-Pad

        For Each p As Process In Process.GetProcesses
            ' Match is by name prefix and is case-sensitive, so any process whose name begins with
            ' this text counts as a running copy.
            If p.ProcessName.StartsWith("JALROTEC T-Pad") Then
                isRunning = True
            End If
            ' Under Mono every program's process is named after mono itself ("mono-sgen"), so there
            ' T-Pad is known by the T-Pad.exe on its command line.
            If p.ProcessName.StartsWith("mono") AndAlso IO.File.Exists("/proc/" & p.Id & "/cmdline") Then
                If IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains("T-Pad.exe" & vbNullChar) Then isRunning = True
            End If
        Next

        ' if T-Pad was not found running, starts new instance

        If Not isRunning Then
            ' Path is built from the analyzer's own startup folder, so the capture program must
            ' sit beside it; Process.Start throws if the file is missing.
            Process.Start(Application.StartupPath() & "\T-Pad.exe")
        End If
    End Sub

#End Region

#Region "Key"

    Private Sub lblKey_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

#End Region

#Region "Measure Box"

    Private Sub lblMeasure_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblMeasure.Click

    End Sub


#End Region

#Region "Cursor A & B"

    Private Sub lblCursorA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblCursorA.Click

    End Sub

    Private Sub lblCursorB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblCursorB.Click

    End Sub

#End Region

End Class
End Namespace
