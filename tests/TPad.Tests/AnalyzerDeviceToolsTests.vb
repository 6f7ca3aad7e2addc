Imports System.Configuration
Imports System.Windows.Forms
Imports Xunit
Imports A = The_TelviZo_T_Pad_Data_Analyzer_v1

''' <summary>The Analyzer's device tools on its hidden Tools menu (opto thresholds, Sensor Check, format) against the stand-in.</summary>
<Collection("Device")>
Public Class AnalyzerDeviceToolsTests
    Private ReadOnly dev As Device

    Public Sub New(ByVal device As Device)
        dev = device
    End Sub

    ''' <summary>The Analyzer started its own way, then its device settings pointed at the stand-in's port.</summary>
    Private Function StartAnalyzer() As A.frmMain
        MainFormOf(GetType(A.frmMain).Assembly)
        Dim main As A.frmMain = DefaultOf(Of A.frmMain)()
        Assert.True(WaitFor(Function() main.Visible, 10000), "no main window")
        A.Module1.strCOMPort = dev.Port
        A.Module1.strBaudRate = "115200"
        A.Module1.booCOMPortOrJALROTECConnected = True
        Return main
    End Function

    ''' <summary>A timer that answers every message box (Yes, else OK) while the UI waits in a modal loop, and runs step on each tick.</summary>
    Private Shared Function Answerer(ByVal stepAction As Action) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name.Contains("MessageBox") Then
                                       Dim buttons = f.Controls.OfType(Of Button)().ToList()
                                       Dim b As Button = If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = "Yes"), buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = "OK"))
                                       If b IsNot Nothing Then b.PerformClick()
                                   End If
                               Next
                               stepAction()
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Ctrl+F9's handler on the main window; while its modal dialog is up, runs inside and then Done.</summary>
    Private Shared Sub InTheDialog(ByVal main As A.frmMain, ByVal aao As A.frmAutoAdjustOptos, ByVal inside As Action)
        Dim failure As Exception = Nothing
        Dim starter As New Timer With {.Interval = 200}
        AddHandler starter.Tick, Sub()
                                     If Not aao.Visible Then Exit Sub
                                     starter.Stop()
                                     Try
                                         inside()
                                         aao.cmdDone.PerformClick()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         If aao.Visible Then aao.DialogResult = DialogResult.Cancel
                                     End Try
                                 End Sub
        starter.Start()
        Try
            main.AutomaticallySetOptoThresholdsASOTToolStripMenuItem.PerformClick()
        Finally
            starter.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>The lines the stand-in received after the last SEPV; of the sent frame.</summary>
    Private Function LastSepvFrame() As String()
        Dim lines As List(Of String) = Nothing
        Dim i As Integer
        Assert.True(WaitFor(Function()
                                lines = dev.Output.Where(Function(l) l.StartsWith("PC>  ")).Select(Function(l) l.Substring(5)).ToList()
                                i = lines.LastIndexOf("SEPV;")
                                Return i >= 0 AndAlso lines.Count >= i + 9
                            End Function, 3000), "no SEPV frame")
        Return lines.GetRange(i + 1, 8).ToArray()
    End Function

    <Fact>
    Public Sub CtrlF9AdjustsOpto1FromTheSensorLevelAndSavesIt()
        OnUi(Sub()
                 Dim main As A.frmMain = StartAnalyzer()
                 Dim aao As A.frmAutoAdjustOptos = DefaultOf(Of A.frmAutoAdjustOptos)()
                 dev.Type("level opto1 20")
                 Dim started As Boolean = False
                 Dim white As Boolean = False
                 ' Black patch: light 20, so 2v + 20 < 255 first at v = 117; white patch: light 200, so 2v + 200 >= 255 first at v = 28.
                 Dim answer As Timer = Answerer(Sub()
                                                    If started AndAlso Not white AndAlso aao.panOpto1.BackColor = Drawing.Color.White Then
                                                        white = True
                                                        dev.Type("level opto1 200")
                                                    End If
                                                End Sub)
                 ' Save As Default writes the running program's config file; it is put back afterwards.
                 Dim configFile As String = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).FilePath
                 Dim configText As String = IO.File.ReadAllText(configFile)
                 Try
                     InTheDialog(main, aao, Sub()
                                                started = True
                                                aao.cmdAdjustOpto1.PerformClick()
                                                aao.cmdSaveOpto1.PerformClick()
                                            End Sub)
                     Assert.Equal("117", aao.txtOpto1Black.Text)
                     Assert.Equal("28", aao.txtOpto1White.Text)
                     ' 117 - (117 - 28) / 10 = 108.1
                     Assert.Equal(108D, aao.numOpto1Threshold.Value)
                     Assert.Equal("108", aao.txtCurentOpto1Threshold.Text)
                     Assert.Equal("108", LastSepvFrame()(4))
                     Assert.Equal("108", ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings("STMOpto1").Value)
                 Finally
                     answer.Dispose()
                     IO.File.WriteAllText(configFile, configText)
                 End Try
             End Sub)
    End Sub

    ''' <summary>A sensor level that does not change between the patches gives black and white readings next to each other:
    ''' no threshold is set, the device gets the current values back and the form shows the saved ones.</summary>
    <Fact>
    Public Sub ReadingsTooCloseLeaveTheThresholdAndResendTheCurrentValues()
        OnUi(Sub()
                 Dim main As A.frmMain = StartAnalyzer()
                 Dim aao As A.frmAutoAdjustOptos = DefaultOf(Of A.frmAutoAdjustOptos)()
                 dev.Type("level opto2 0")
                 Dim answer As Timer = Answerer(Sub()
                                                End Sub)
                 Dim current As String = Nothing
                 Try
                     InTheDialog(main, aao, Sub()
                                                aao.numOpto2Threshold.Value = 90
                                                current = aao.txtCurentOpto2Threshold.Text
                                                aao.cmdAdjustOpto2.PerformClick()
                                            End Sub)
                     ' Light 0: 2 x 127 + 0 < 255 at once (black 127); the white sweep never reads 1 and ends at 127.
                     Assert.Equal("127", aao.txtOpto2Black.Text)
                     Assert.Equal("127", aao.txtOpto2White.Text)
                     Assert.Equal(current, LastSepvFrame()(5))
                     Assert.Equal(CDec(Val(aao.savOpto2.Text)), aao.numOpto2Threshold.Value)
                     Assert.Equal(aao.savOpto2.Text, aao.txtCurentOpto2Threshold.Text)
                 Finally
                     answer.Dispose()
                 End Try
             End Sub)
    End Sub

    ''' <summary>A black sweep that never reads 0 (light 255) leaves no black reading: however far the white one lies from
    ''' the label's 0, no threshold is set and the form shows the saved one.</summary>
    <Fact>
    Public Sub BlackSweepWithoutAReadingSetsNoThreshold()
        OnUi(Sub()
                 Dim main As A.frmMain = StartAnalyzer()
                 Dim aao As A.frmAutoAdjustOptos = DefaultOf(Of A.frmAutoAdjustOptos)()
                 dev.Type("level opto3 255")
                 Dim started As Boolean = False
                 Dim top As Boolean = False
                 Dim white As Boolean = False
                 Dim bottom As DateTime = DateTime.MinValue
                 ' The light changes in the pause after the black sweep's last step (0), before the patch turns white.
                 Dim answer As Timer = Answerer(Sub()
                                                    If Not started OrElse white Then Exit Sub
                                                    If aao.txtOpto3Black.Text = "127" Then top = True
                                                    If top AndAlso aao.txtOpto3Black.Text = "0" Then
                                                        If bottom = DateTime.MinValue Then bottom = DateTime.Now
                                                        If (DateTime.Now - bottom).TotalMilliseconds > 600 Then
                                                            white = True
                                                            dev.Type("level opto3 200")
                                                        End If
                                                    End If
                                                End Sub)
                 Try
                     InTheDialog(main, aao, Sub()
                                                started = True
                                                aao.numOpto3Threshold.Value = 90
                                                aao.cmdAdjustOpto3.PerformClick()
                                            End Sub)
                     ' Light 255: 2v + 255 >= 255 for every v, so the black sweep ends on 0 unmatched; white: 2v + 200 >= 255 first at v = 28.
                     Assert.True(white, "the light was not changed for the white patch")
                     Assert.Equal("0", aao.txtOpto3Black.Text)
                     Assert.Equal("28", aao.txtOpto3White.Text)
                     Assert.Equal(CDec(Val(aao.savOpto3.Text)), aao.numOpto3Threshold.Value)
                     Assert.Equal(aao.savOpto3.Text, aao.txtCurentOpto3Threshold.Text)
                 Finally
                     answer.Dispose()
                 End Try
             End Sub)
    End Sub

    ''' <summary>The device unplugged (its cable gone) while Save As Default, Use Your Defaults and Adj. To Remote Screen
    ''' write to it: each throws, and leaves the port closed and the form's buttons enabled.</summary>
    <Fact>
    Public Sub UnpluggingTheDeviceMidWriteClosesThePortAndFreesTheForm()
        OnUi(Sub()
                 Dim main As A.frmMain = StartAnalyzer()
                 Dim aao As A.frmAutoAdjustOptos = DefaultOf(Of A.frmAutoAdjustOptos)()
                 Dim cable As Process = Nothing
                 Dim opened As DateTime = DateTime.MaxValue
                 ' The cable is pulled 300 ms after the port opened.
                 Dim answer As Timer = Answerer(Sub()
                                                    If Not aao.comPort.IsOpen OrElse cable Is Nothing OrElse cable.HasExited Then Exit Sub
                                                    If opened = DateTime.MaxValue Then opened = DateTime.Now
                                                    If (DateTime.Now - opened).TotalMilliseconds > 300 Then cable.Kill()
                                                End Sub)
                 Dim unplug = Sub(button As Button)
                                  Dim link As String = IO.Path.Combine(IO.Path.GetTempPath(), "tpad-unplug-" & button.Name & IO.Path.GetFileName(dev.Port))
                                  cable = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & link & " pty,raw,echo=0") With {.UseShellExecute = False})
                                  Assert.True(WaitFor(Function() IO.File.Exists(link)), "no cable")
                                  A.Module1.strCOMPort = link
                                  opened = DateTime.MaxValue
                                  Assert.ThrowsAny(Of Exception)(Sub() button.PerformClick())
                                  Assert.True(cable.HasExited, button.Name & ": the cable was not pulled")
                                  Assert.False(aao.comPort.IsOpen, button.Name & ": the port is open")
                                  Assert.True(aao.cmdCancel.Enabled, button.Name & ": the form is disabled")
                              End Sub
                 Try
                     InTheDialog(main, aao, Sub()
                                                unplug(aao.cmdSaveOpto1)
                                                unplug(aao.cmdUseYourDefaults)
                                                unplug(aao.cmdManualOpto2)
                                            End Sub)
                 Finally
                     answer.Dispose()
                     If cable IsNot Nothing AndAlso Not cable.HasExited Then cable.Kill()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub F9OpensTheSensorCheckUtility()
        OnUi(Sub()
                 Dim main As A.frmMain = StartAnalyzer()
                 main.SensorCheckUtilityToolStripMenuItem.PerformClick()
                 Dim scu As Form = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "frmSensorCheck" AndAlso f.GetType().Assembly Is GetType(A.frmMain).Assembly)
                 Try
                     Assert.True(WaitFor(Function() scu.Visible))
                 Finally
                     scu.Hide()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub CtrlFFormatsTheMemoryAndReportsDone()
        OnUi(Sub()
                 Dim main As A.frmMain = StartAnalyzer()
                 Dim answer As Timer = Answerer(Sub()
                                                End Sub)
                 Try
                     main.FormatJALROTECMemoryToolStripMenuItem.PerformClick()
                     Assert.True(WaitFor(Function() Not main.tmrFormatCheck.Enabled, 5000), "no DONE; ")
                     Assert.Contains("DONE;", main.rtbReceived.Text)
                     Assert.Equal("Ready", main.lblStatusBarText.Text)
                     Assert.False(main.comPort.IsOpen)
                 Finally
                     answer.Dispose()
                 End Try
             End Sub)
    End Sub
End Class
