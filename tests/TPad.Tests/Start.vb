Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>Starts each program the way its application framework does: MyApplication.OnCreateMainForm.</summary>
Friend Module Start
    Function MainFormOf(ByVal program As Assembly) As Form
        Dim appType As Type = program.GetTypes().First(Function(t) t.FullName.EndsWith("My.MyApplication"))
        Dim app As Object = Activator.CreateInstance(appType, True)
        appType.GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim frm As Form = CType(appType.GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(app), Form)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function
End Module

Public Class TPadStartTests
    <Fact>
    Public Sub ProgramStartShowsMainWindowWithPortList()
        Dim frm As T_Pad.frmMain = CType(MainFormOf(GetType(T_Pad.frmMain).Assembly), T_Pad.frmMain)
        Try
            Assert.Equal("T-Pad Configuration & Test (20251204)", frm.Text)
            Assert.Equal(IO.Ports.SerialPort.GetPortNames().Length, frm.cboCOMPort.Items.Count)
            Assert.Equal(255, frm.cboPollingRate.Items.Count)
        Finally
            frm.Hide()
        End Try
    End Sub
End Class
