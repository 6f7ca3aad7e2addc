' An About dialog that fades in under a timer, shows fixed placeholder registration text, and
' builds an info block from the assembly's metadata, the running executable's file attributes, and
' the shared values intPCDate and strFirmwareVersion. The info block can be copied to the
' clipboard, and System Information can be launched.
Imports System.Windows.Forms
Imports System.IO

Public Class frmAbout
    Private intSplashCount As Integer
    Private dblOpacityCount As Double

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub tmrSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSplash.Tick
        'Routine to handle splash screen fade in
        intSplashCount += 100

        ' Each tick adds 0.05, so opacity reaches 1.0 after about 20 ticks.
        dblOpacityCount += 0.05
        If dblOpacityCount <= 1.05 Then Me.Opacity = dblOpacityCount

        ' The count rises by 100 from zero, so this equality is met on the 30th tick, which stops
        ' the timer.
        If intSplashCount = 3000 Then
            tmrSplash.Enabled = False
        End If
    End Sub

    Private Sub frmAbout_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These shared fields are overwritten with fixed text before being shown.
        strJALROTECUser = "BETA User"
        strJALROTECOrg = "BETA Organization"
        strJALROTECSerial = "BETA Serial"

        lblUser.Text = strJALROTECUser
        lblOrg.Text = strJALROTECOrg
        lblSerial.Text = strJALROTECSerial

        ' The path is the startup folder plus the assembly name with ".exe"; its write time and
        ' length feed the lines below.
        Dim strProgram As String = Application.StartupPath & "\" & My.Application.Info.AssemblyName & ".exe"
        Dim filPC As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(strProgram)

        txtInfo.Text = ""
        txtInfo.Text = My.Application.Info.Title & ".exe" & vbNewLine
        txtInfo.Text &= "Installer Version:" & vbTab & String.Format(My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision) & vbNewLine

        txtInfo.Text &= "Date/Time:" & vbTab & filPC.LastWriteTime.ToString & vbNewLine
        ' "#,0" groups digits, so 1234567 shows as "1,234,567".
        txtInfo.Text &= "Size on Disk:" & vbTab & Format(filPC.Length, "#,0") & " bytes" & vbNewLine
        txtInfo.Text &= "PC Version:" & vbTab & intPCDate & vbNewLine
        If strFirmwareVersion = "N/A" Then
            txtInfo.Text &= "Firmware:" & vbTab & vbTab & "N/A" & vbNewLine
        Else
            txtInfo.Text &= "Firmware:" & vbTab & vbTab & strFirmwareVersion & vbNewLine
        End If
        txtInfo.Text &= "PC Folder:" & vbTab & strProgram
    End Sub

    Private Sub cmdSysInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSysInfo.Click
        Shell("msinfo32.exe", AppWinStyle.NormalFocus)
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        ' The whole text box is copied as plain text.
        Clipboard.SetText(txtInfo.Text, TextDataFormat.Text)
    End Sub
End Class
