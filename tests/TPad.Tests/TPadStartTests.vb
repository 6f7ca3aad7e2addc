Imports Xunit

Public Class TPadStartTests
    <Fact>
    Public Sub ProgramStartShowsMainWindowWithPortList()
        OnUi(Sub()
                 Dim frm As T_Pad.frmMain = CType(MainFormOf(GetType(T_Pad.frmMain).Assembly), T_Pad.frmMain)
                 Try
                     Assert.Equal("T-Pad Configuration & Test (20251204)", frm.Text)
                     ' One combo entry per serial port the system reports, so the list is built
                     ' from the machine's real ports.
                     Assert.Equal(IO.Ports.SerialPort.GetPortNames().Length, frm.cboCOMPort.Items.Count)
                     ' The polling-rate list holds 255 entries.
                     Assert.Equal(255, frm.cboPollingRate.Items.Count)
                 Finally
                     frm.Hide()
                 End Try
             End Sub)
    End Sub
End Class
