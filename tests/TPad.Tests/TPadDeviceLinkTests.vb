Imports Xunit

''' <summary>
''' Tests in the xUnit collection named "Device" never run in parallel with each other, so only one
''' test at a time drives the serial link.
''' </summary>
<Collection("Device")>
Public Class TPadDeviceLinkTests
    Private ReadOnly dev As Device

    ''' <summary>
    ''' xUnit passes in the Device shared by the collection, so every test here talks to the same
    ''' device and must leave it disconnected.
    ''' </summary>
    Public Sub New(ByVal device As Device)
        dev = device
    End Sub

    ''' <summary>Connects the T-Pad program's own way (port list, Connect) to the stand-in; returns the connected form.</summary>
    Friend Shared Function Connect(ByVal dev As Device) As T_Pad.frmMain
        Dim frm As T_Pad.frmMain = CType(MainFormOf(GetType(T_Pad.frmMain).Assembly), T_Pad.frmMain)
        ' The port is chosen by setting the combo box's Text, which works even if the name is not
        ' among its Items.
        frm.cboCOMPort.Text = dev.Port
        frm.cmdCheckSettings.PerformClick()
        ' Connect counts as finished only once "DONE" shows in the receive box, which ends the
        ' settings reply; otherwise the test fails with this message.
        Assert.True(WaitFor(Function() frm.rtbReceive.Text.Contains("DONE"), 10000), "no settings after Connect")
        Return frm
    End Function

    <Fact>
    Public Sub ConnectShowsTheSettingsTheDeviceSent()
        OnUi(Sub()
                 dev.Type("level opto1 30")
                 Dim frm As T_Pad.frmMain = Connect(dev)
                 Try
                     Assert.True(frm.ledConnected.Value)
                     ' GETS lines 2, 4 and 6: voice-key threshold, opto 1 and opto 2 thresholds.
                     Dim lines() As String = frm.rtbReceive.Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                     ' NumericUpDown.Value is a Decimal, so the text is turned into a number
                     ' first: Val("30") gives 30.0 and CDec makes it 30D. Because blank lines were
                     ' dropped by the split, the indexes count only non-empty lines.
                     Assert.Equal(CDec(Val(lines(2))), frm.numVKThreshold.Value)
                     Assert.Equal(lines(4), frm.txtCurentOpto1Threshold.Text)
                     Assert.Equal(lines(6), frm.txtCurentOpto2Threshold.Text)
                     ' The terminal: FIRM typed and sent, the reply shown.
                     frm.rtbReceive.Text = ""
                     frm.txtSend.Text = "FIRM"
                     frm.cmdSend.PerformClick()
                     Assert.True(WaitFor(Function() frm.rtbReceive.Text.Contains("20251204")), "no FIRM reply: " & frm.rtbReceive.Text)
                 Finally
                     ' This runs even when an assert fails, so the next test in the collection can
                     ' connect again.
                     frm.cmdDisconnect.PerformClick()
                     frm.Hide()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub SettingsDialogChecksOnlyTheModeTheDeviceReports()
        OnUi(Sub()
                 Dim frm As T_Pad.frmMain = Connect(dev)
                 Dim cfg As T_Pad.frmSettingsConfig = T_Pad.My.MyProject.Forms.frmSettingsConfig
                 Try
                     cfg.Show()
                     Assert.True(WaitFor(Function() cfg.txtFirmwareVersion.Text <> "", 5000), "no settings read")
                     ' A click as a person gives it: the box toggles, then its Click handler runs.
                     GetType(System.Windows.Forms.CheckBox).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(cfg.chkMode3, New Object() {EventArgs.Empty})
                     Assert.Equal("3", cfg.txtDefaultMode.Text)
                     ' Reading the settings from the device has to override the user's click. Mode
                     ' goes back to "1", and the mode 3 box is cleared, so only the reported mode
                     ' stays checked.
                     cfg.cmdGetCurrentSettings.PerformClick()
                     Assert.Equal("1", cfg.txtDefaultMode.Text)
                     Assert.True(cfg.chkMode1.Checked)
                     Assert.False(cfg.chkMode3.Checked, "the box clicked before the read stays checked")
                 Finally
                     ' A form opened with Show is disposed when closed, so the next My.Forms
                     ' access makes a fresh dialog.
                     cfg.Close()
                     frm.cmdDisconnect.PerformClick()
                     frm.Hide()
                 End Try
             End Sub)
    End Sub
End Class
