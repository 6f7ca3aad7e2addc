Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>The Sensor Check Utility, opened from the T-Pad program's Tools menu.</summary>
Public Class TPadSensorCheckTests

    ''' <summary>
    ''' The window is opened through the main form's Tools menu, as a user would. The Visible wait
    ''' only passes if the menu handler showed this same instance.
    ''' </summary>
    Private Shared Function OpenSensorCheck() As T_Pad.frmSensorCheck
        Dim main As T_Pad.frmMain = DefaultOf(Of T_Pad.frmMain)()
        main.SensorCheckUtilotyToolStripMenuItem.PerformClick()
        Dim frm As T_Pad.frmSensorCheck = DefaultOf(Of T_Pad.frmSensorCheck)()
        Assert.True(WaitFor(Function() frm.Visible))
        Return frm
    End Function

    <Fact>
    Public Sub FlashingBlockAndBitmapTestsAlternateUntilStopped()
        OnUi(Sub()
                 Dim frm As T_Pad.frmSensorCheck = OpenSensorCheck()
                 ' KeyPreview lets the form see key events before the focused child control does.
                 ' The key test below depends on this.
                 Assert.True(frm.KeyPreview)
                 frm.MSOnOffToolStripMenuItem3.PerformClick()
                 Dim first As Color = frm.panOpto.BackColor
                 Assert.True(WaitFor(Function() frm.panOpto.BackColor <> first, 1000), "the block does not flash")
                 frm.StopToolStripMenuItem.PerformClick()
                 ' Stop must leave the block black, not stuck on whichever colour the last flash
                 ' left.
                 Assert.Equal(Color.Black, frm.panOpto.BackColor)

                 frm.MSOnOffToolStripMenuItem15.PerformClick()
                 Assert.True(frm.picStimulus.Visible)
                 Assert.Same(frm.picImage1.Image, frm.picStimulus.Image)
                 ' The interval is set after the menu click, so the 1000 ms wait covers several
                 ' ticks and does not depend on the menu item's own period.
                 frm.tmrBitmapTest.Interval = 50
                 Assert.True(WaitFor(Function() frm.picStimulus.Image Is frm.picImage2.Image, 1000), "the bitmap does not change")
                 frm.StopAllVisualsToolStripMenuItem.PerformClick()
                 Assert.False(frm.tmrBitmapTest.Enabled)
                 frm.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub TonesAndCrossModalPlayEachSideInTurn()
        OnUi(Sub()
                 Dim frm As T_Pad.frmSensorCheck = OpenSensorCheck()
                 frm.PingPongLeftRightChannelsEvey1000mSToolStripMenuItem.PerformClick()
                 frm.tmrAudioPingPong.Interval = 50
                 ' Each side is checked in turn, first left white and right black, then the
                 ' reverse. This shows the two sides alternate rather than both lighting at once.
                 Assert.True(WaitFor(Function() frm.panLeftSpeaker.BackColor = Color.White AndAlso frm.panRightSpeaker.BackColor = Color.Black, 1000))
                 Assert.True(WaitFor(Function() frm.panRightSpeaker.BackColor = Color.White AndAlso frm.panLeftSpeaker.BackColor = Color.Black, 1000))
                 frm.StopAllTonesToolStripMenuItem.PerformClick()
                 Assert.False(frm.tmrAudioPingPong.Enabled)

                 ' Cross-modal: image 1 with the left tone now, image 2 with the right tone on the next tick.
                 frm.MSToolStripMenuItem1.PerformClick()
                 Assert.Same(frm.picImage1.Image, frm.picStimulus.Image)
                 Assert.Equal(Color.White, frm.panLeftSpeaker.BackColor)
                 ' Shortened after the menu click, which already showed image 1 with the left
                 ' tone, so the next tick arrives within the wait.
                 frm.tmrCrossModal.Interval = 50
                 Assert.True(WaitFor(Function() frm.picStimulus.Image Is frm.picImage2.Image, 1000))
                 Assert.Equal(Color.White, frm.panRightSpeaker.BackColor)
                 frm.StopToolStripMenuItem2.PerformClick()
                 Assert.False(frm.tmrCrossModal.Enabled)
                 frm.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub MousePressesCountOnEveryControlUntilReset()
        OnUi(Sub()
                 Dim frm As T_Pad.frmSensorCheck = OpenSensorCheck()
                 frm.ResetCountersToolStripMenuItem.PerformClick()
                 Dim press As MethodInfo = GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic)
                 ' The form, a panel and a button each get one left press. A count of "3" shows
                 ' every control feeds the same counter.
                 For Each target As Control In {CType(frm, Control), frm.panOpto, frm.Button2}
                     press.Invoke(target, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
                 Next
                 Assert.Equal("3", frm.lblMouseCount.Text)
                 Assert.Equal(Color.White, frm.panMouseActivity.BackColor)
                 frm.ResetCountersToolStripMenuItem.PerformClick()
                 Assert.Equal("0", frm.lblMouseCount.Text)
                 frm.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub KeyPressesLightTheirButtonsAndCount()
        OnUi(Sub()
                 Dim frm As T_Pad.frmSensorCheck = OpenSensorCheck()
                 frm.ResetCountersToolStripMenuItem.PerformClick()
                 ' Looks up a protected Control method by name so key events can be raised without
                 ' a real keyboard.
                 Dim key As Func(Of String, MethodInfo) = Function(n) GetType(Control).GetMethod(n, BindingFlags.Instance Or BindingFlags.NonPublic)
                 key("OnKeyDown").Invoke(frm, {New KeyEventArgs(Keys.A)})
                 Assert.Equal(Color.Lime, frm.Button11.BackColor)
                 Assert.Equal(Color.White, frm.panKeyboardActivity.BackColor)
                 key("OnKeyUp").Invoke(frm, {New KeyEventArgs(Keys.A)})
                 ' The A key was released first, so its button must be back to its normal colour
                 ' while Delete lights Button90. The count is 2, one per key down.
                 key("OnKeyDown").Invoke(frm, {New KeyEventArgs(Keys.Delete)})
                 Assert.Equal(Color.Lime, frm.Button90.BackColor)
                 Assert.NotEqual(Color.Lime, frm.Button11.BackColor)
                 Assert.Equal("2", frm.lblKeyboardCount.Text)
                 key("OnKeyUp").Invoke(frm, {New KeyEventArgs(Keys.Delete)})
                 ' The activity panel goes dark only after the last key is released.
                 Assert.Equal(Color.Black, frm.panKeyboardActivity.BackColor)
                 frm.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub CancelledCustomTimingsStartNoTimerOrTheToneFallback()
        OnUi(Sub()
                 Dim frm As T_Pad.frmSensorCheck = OpenSensorCheck()
                 ' Cancel on the duty-cycle prompt gives an empty answer.
                 Using answers As New ModalAnswers()
                     frm.CustomTimingToolStripMenuItem3.PerformClick()
                     Assert.False(frm.tmrAudioPingPong.Enabled)
                     frm.CustomTimingToolStripMenuItem4.PerformClick()
                     Assert.False(frm.tmrCrossModal.Enabled)
                     ' Setting 50 first means reading 1000 afterwards proves the cancelled prompt
                     ' wrote the fallback. The tone timer still starts, unlike the two timers
                     ' above.
                     frm.tmrAudio.Interval = 50
                     frm.CustomTimingToolStripMenuItem2.PerformClick()
                     Assert.Equal(1000, frm.tmrAudio.Interval)
                     Assert.True(frm.tmrAudio.Enabled)
                     ' Three prompts were closed, one for each Custom Timing item clicked.
                     Assert.Equal(3, answers.Closed.Count)
                 End Using
                 ' The fallback left tmrAudio running, so it is stopped before hiding.
                 frm.StopAllTonesToolStripMenuItem.PerformClick()
                 frm.Hide()
             End Sub)
    End Sub
End Class
