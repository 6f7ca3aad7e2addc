' Calibrates and tests four opto sensors on a device reached over comPort, using on-screen panels
' that the opto is held against. Auto adjust sends a trial value with an "AAO" command, sweeping
' down from 127 over a black panel until the read-back starts with "0", then up from 0 over a
' white panel until it starts with "1", and derives a threshold from the two stopping points.
' Clicking a panel toggles it between black and white and sends the current threshold once to show
' whether the opto reads white. Each routine configures, opens and closes comPort itself and
' checks the first character of txtPotValue after Application.DoEvents. Interface_Disable and
' Interface_Enable bracket the long-running work.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmAutoAdjustOptos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Does nothing, with no message, unless booCOMPortOrJALROTECConnected is True. Callers wrap it
    ''' in Interface_Disable and Interface_Enable because it blocks the UI thread for the whole
    ''' sweep and pumps messages through DoEvents.
    ''' </summary>
    Public Sub Auto_Adjust_Opto(ByVal intOpto As Integer)
        If booCOMPortOrJALROTECConnected = True Then
            ' Port settings are reapplied on every run from strCOMPort and strBaudRate, so
            ' changing those shared values takes effect at the next adjustment; the string baud
            ' rate is converted implicitly to the integer BaudRate.
            comPort.PortName = strCOMPort
            comPort.BaudRate = strBaudRate
            comPort.Parity = IO.Ports.Parity.None
            comPort.StopBits = IO.Ports.StopBits.One
            comPort.DataBits = 8
            ' ReceivedBytesThreshold is set only when the Mono runtime type is absent; a value of
            ' 1 makes DataReceived fire as soon as one byte is waiting, while under Mono the
            ' port's default is left in place.
            If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
            ' Open sits before the Try, so if it throws, the Finally close below doesn't run and
            ' the exception reaches the click handler, whose own Finally still re-enables the
            ' form.
            comPort.Open()
            Try
            ' Flushing and discarding both buffers before the first command keeps bytes left from
            ' an earlier exchange out of the readings taken below.
            comPort.BaseStream.Flush()
            comPort.DiscardInBuffer()
            comPort.DiscardOutBuffer()

            Dim intLoop As Integer
            Dim booResponse As DialogResult
            ' Each pass shows the instruction and then asks the question; answering No repeats
            ' both boxes, so the loop ends only on Yes or Cancel.
            Do
                MessageBox.Show("To automatically set the opto sensitivity using this display device place the opto on the patch/square above.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
                booResponse = MessageBox.Show("Please ensure that brightness and contrast are set correctly on your device." & vbNewLine & vbNewLine & _
                                              "Have you placed the opto over the patch/square?", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Loop While booResponse = DialogResult.No
            ' Cancel returns before any panel or LED is touched; the Finally then runs Close once
            ' more on the way out.
            If booResponse = DialogResult.Cancel Then
                comPort.Close()
                Exit Sub
            End If

            ' The panel under the opto turns black and its LED is cleared before the black sweep,
            ' so the first readings are taken against black. A value other than 1 to 4 matches no
            ' case here or in the later Select blocks, so only the serial traffic runs for it.
            Select Case intOpto
                Case 1
                    ledOpto1.Value = False
                    panOpto1.BackColor = Color.Black
                Case 2
                    ledOpto2.Value = False
                    panOpto2.BackColor = Color.Black
                Case 3
                    ledOpto3.Value = False
                    panOpto3.BackColor = Color.Black
                Case 4
                    ledOpto4.Value = False
                    panOpto4.BackColor = Color.Black
            End Select

            ' The black sweep counts down from 127 to 0. The value being tried is shown in the
            ' black box as it goes, and the sweep stops at the first value whose read-back starts
            ' with "0".
            intLoop = 127
            Do
                Select Case intOpto
                    Case 1
                        txtOpto1Black.Text = intLoop
                        txtOpto1Black.Refresh()
                    Case 2
                        txtOpto2Black.Text = intLoop
                        txtOpto2Black.Refresh()
                    Case 3
                        txtOpto3Black.Text = intLoop
                        txtOpto3Black.Refresh()
                    Case 4
                        txtOpto4Black.Text = intLoop
                        txtOpto4Black.Refresh()
                End Select
                ' Each step sends two lines: "AAO" with the opto number, then the trial value. For
                ' opto 2 at 95 that is "AAO2" and then "95", each ended by a line feed.
                comPort.Write("AAO" & intOpto & vbLf)
                Wait(50)
                comPort.Write("" & intLoop & vbLf)
                Wait(50)
                ' DoEvents lets pending events run, including any that update txtPotValue, before
                ' the test below reads it.
                Application.DoEvents()
                Wait(50)

                ' Mid takes only the first character, so any text beginning with "0" counts as a
                ' match. An empty txtPotValue gives "" and never matches.
                If Mid(txtPotValue.Text, 1, 1) = "0" Then
                    Select Case intOpto
                        Case 1
                            ledOpto1.Value = True
                            txtOpto1Black.Text = intLoop
                            txtOpto1Black.Refresh()
                            ' Exit Do leaves intLoop at the matched value, which is what makes the
                            ' intLoop >= 0 test after the loop mean success.
                            Exit Do
                        Case 2
                            ledOpto2.Value = True
                            txtOpto2Black.Text = intLoop
                            txtOpto2Black.Refresh()
                            Exit Do
                        Case 3
                            ledOpto3.Value = True
                            txtOpto3Black.Text = intLoop
                            txtOpto3Black.Refresh()
                            Exit Do
                        Case 4
                            ledOpto4.Value = True
                            txtOpto4Black.Text = intLoop
                            txtOpto4Black.Refresh()
                            Exit Do
                    End Select
                End If

                ' On a miss the LED goes back off before the next, lower value is tried.
                Select Case intOpto
                    Case 1
                        ledOpto1.Value = False
                    Case 2
                        ledOpto2.Value = False
                    Case 3
                        ledOpto3.Value = False
                    Case 4
                        ledOpto4.Value = False
                End Select

                intLoop = intLoop - 1
            Loop Until intLoop < 0
            ' When nothing matched, the loop ends with intLoop at -1, so this is False, and the
            ' black box is left showing 0, the last value tried.
            Dim booBlackMatched As Boolean = intLoop >= 0
            ' The pause keeps the lit LED and the black result on screen before the panel switches
            ' to white.
            Wait(2000)
            Select Case intOpto
                Case 1
                    ledOpto1.Value = False
                Case 2
                    ledOpto2.Value = False
                Case 3
                    ledOpto3.Value = False
                Case 4
                    ledOpto4.Value = False
            End Select

            ' The panel turns white for the second sweep, so the opto now reads against white.
            Select Case intOpto
                Case 1
                    ledOpto1.Value = False
                    panOpto1.BackColor = Color.White
                Case 2
                    ledOpto2.Value = False
                    panOpto2.BackColor = Color.White
                Case 3
                    ledOpto3.Value = False
                    panOpto3.BackColor = Color.White
                Case 4
                    ledOpto4.Value = False
                    panOpto4.BackColor = Color.White
            End Select

            ' The white sweep runs upward from 0 to 127 and stops at the first value whose
            ' read-back begins with "1", the reverse of the black test.
            intLoop = 0
            Do
                Select Case intOpto
                    Case 1
                        txtOpto1White.Text = intLoop
                        txtOpto1White.Refresh()
                    Case 2
                        txtOpto2White.Text = intLoop
                        txtOpto2White.Refresh()
                    Case 3
                        txtOpto3White.Text = intLoop
                        txtOpto3White.Refresh()
                    Case 4
                        txtOpto4White.Text = intLoop
                        txtOpto4White.Refresh()
                End Select
                comPort.Write("AAO" & intOpto & vbLf)
                Wait(50)
                comPort.Write("" & intLoop & vbLf)
                Wait(50)
                Application.DoEvents()
                Wait(50)

                ' The same first-character test as the black sweep, but looking for "1".
                If Mid(txtPotValue.Text, 1, 1) = "1" Then
                    Select Case intOpto
                        Case 1
                            ledOpto1.Value = True
                            txtOpto1White.Text = intLoop
                            txtOpto1White.Refresh()
                            Exit Do
                        Case 2
                            ledOpto2.Value = True
                            txtOpto2White.Text = intLoop
                            txtOpto2White.Refresh()
                            Exit Do
                        Case 3
                            ledOpto3.Value = True
                            txtOpto3White.Text = intLoop
                            txtOpto3White.Refresh()
                            Exit Do
                        Case 4
                            ledOpto4.Value = True
                            txtOpto4White.Text = intLoop
                            txtOpto4White.Refresh()
                            Exit Do
                    End Select
                End If

                Select Case intOpto
                    Case 1
                        ledOpto1.Value = False
                    Case 2
                        ledOpto2.Value = False
                    Case 3
                        ledOpto3.Value = False
                    Case 4
                        ledOpto4.Value = False
                End Select

                ' Counting up past 127 ends the loop with intLoop at 128, which marks a white
                ' sweep that found nothing.
                intLoop = intLoop + 1
            Loop Until intLoop > 127
            ' booMatched is True only when both sweeps stopped on a value. A missed white sweep
            ' leaves the white box showing 127.
            Dim booMatched As Boolean = booBlackMatched AndAlso intLoop <= 127
            Wait(2000)

            ' The panel goes back to black and the LED is cleared whatever the outcome, so the
            ' display looks as it did before the run.
            Select Case intOpto
                Case 1
                    panOpto1.BackColor = Color.Black
                Case 2
                    panOpto2.BackColor = Color.Black
                Case 3
                    panOpto3.BackColor = Color.Black
                Case 4
                    panOpto4.BackColor = Color.Black
            End Select
            Select Case intOpto
                Case 1
                    ledOpto1.Value = False
                Case 2
                    ledOpto2.Value = False
                Case 3
                    ledOpto3.Value = False
                Case 4
                    ledOpto4.Value = False
            End Select

            Select Case intOpto
                Case 1
                    ' Both labels were written during this run's sweeps, so they hold numbers
                    ' here. A gap of 10 or less is rejected. A sweep that never matched leaves
                    ' black at 0 and white at 127 and is rejected as well.
                    If booMatched AndAlso Math.Abs(txtOpto1Black.Text - txtOpto1White.Text) > 10 Then
                        ' The threshold sits a tenth of the gap away from the black value, toward
                        ' the white one. With black 100 and white 20 it is 100 - 80/10 = 92. The
                        ' text is converted to numbers and "/" yields a Double, so black 30 and
                        ' white 5 give 27.5, which rounds to 28 when stored in the Integer.
                        intLoop = txtOpto1Black.Text - ((txtOpto1Black.Text - txtOpto1White.Text) / 10)
                        ' The result goes only into numOpto1Threshold; the message that follows
                        ' points the user to Save As Default to keep it at power on.
                        numOpto1Threshold.Value = intLoop
                        MessageBox.Show("Your opro sensitivity has now been set." & vbNewLine & vbNewLine & _
                                        "If you wish to use it as the default at power on, click on Save As Default.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ' On failure Port_Value_Not_Set runs while the port is still open, before
                        ' the warning is shown.
                        Port_Value_Not_Set()
                        MessageBox.Show("Cannot automatically set sensitivity for opto 1." & vbNewLine & vbNewLine & _
                                        "Please ensure that brightness and contrast are set correctly on your monitor." & vbNewLine & vbNewLine & _
                                        "Check the opto is plugged into the correct socket and position the opto in the opto 1 box and click on Auto Adjust.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Case 2
                    ' Same test and formula as opto 1, applied to opto 2's boxes.
                    If booMatched AndAlso Math.Abs(txtOpto2Black.Text - txtOpto2White.Text) > 10 Then
                        ' The formula also handles white above black. With black 20 and white 60
                        ' it gives 20 - (-40/10) = 24.
                        intLoop = txtOpto2Black.Text - ((txtOpto2Black.Text - txtOpto2White.Text) / 10)
                        numOpto2Threshold.Value = intLoop
                        MessageBox.Show("Your opro sensitivity has now been set." & vbNewLine & vbNewLine & _
                                        "If you wish to use it as the default at power on, click on Save As Default.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Port_Value_Not_Set()
                        MessageBox.Show("Cannot automatically set sensitivity for opto 2." & vbNewLine & vbNewLine & _
                                        "Please ensure that brightness and contrast are set correctly on your monitor." & vbNewLine & vbNewLine & _
                                        "Check the opto is plugged into the correct socket and position the opto in the opto 2 box and click on Auto Adjust.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Case 3
                    ' Same test and formula, applied to opto 3's boxes and threshold control.
                    If booMatched AndAlso Math.Abs(txtOpto3Black.Text - txtOpto3White.Text) > 10 Then
                        intLoop = txtOpto3Black.Text - ((txtOpto3Black.Text - txtOpto3White.Text) / 10)
                        numOpto3Threshold.Value = intLoop
                        MessageBox.Show("Your opro sensitivity has now been set." & vbNewLine & vbNewLine & _
                                        "If you wish to use it as the default at power on, click on Save As Default.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Port_Value_Not_Set()
                        MessageBox.Show("Cannot automatically set sensitivity for opto 3." & vbNewLine & vbNewLine & _
                                        "Please ensure that brightness and contrast are set correctly on your monitor." & vbNewLine & vbNewLine & _
                                        "Check the opto is plugged into the correct socket and position the opto in the opto 3 box and click on Auto Adjust.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Case 4
                    ' Same test and formula, applied to opto 4's boxes and threshold control.
                    If booMatched AndAlso Math.Abs(txtOpto4Black.Text - txtOpto4White.Text) > 10 Then
                        intLoop = txtOpto4Black.Text - ((txtOpto4Black.Text - txtOpto4White.Text) / 10)
                        numOpto4Threshold.Value = intLoop
                        MessageBox.Show("Your opro sensitivity has now been set." & vbNewLine & vbNewLine & _
                                        "If you wish to use it as the default at power on, click on Save As Default.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Port_Value_Not_Set()
                        MessageBox.Show("Cannot automatically set sensitivity for opto 4." & vbNewLine & vbNewLine & _
                                        "Please ensure that brightness and contrast are set correctly on your monitor." & vbNewLine & vbNewLine & _
                                        "Check the opto is plugged into the correct socket and position the opto in the opto 4 box and click on Auto Adjust.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
            End Select
            Finally
                ' Close runs on every exit from the Try, including the Cancel path and any
                ' exception thrown by Write or by the message boxes.
                comPort.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The form is disabled first and re-enabled in the Finally, so the controls come back even
    ''' when Auto_Adjust_Opto throws, for example when the port can't be opened.
    ''' </summary>
    Private Sub cmdAdjustOpto1_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdjustOpto1.Click
        Interface_Disable()
        Try
            Auto_Adjust_Opto(1)
        Finally
            Interface_Enable()
        End Try
    End Sub

    ''' <summary>
    ''' Same Disable, Try and Enable pattern as opto 1, for opto 2.
    ''' </summary>
    Private Sub cmdAdjustOpto2_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdjustOpto2.Click
        Interface_Disable()
        Try
            Auto_Adjust_Opto(2)
        Finally
            Interface_Enable()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, for opto 3.
    ''' </summary>
    Private Sub cmdAdjustOpto3_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdjustOpto3.Click
        Interface_Disable()
        Try
            Auto_Adjust_Opto(3)
        Finally
            Interface_Enable()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, for opto 4.
    ''' </summary>
    Private Sub cmdAdjustOpto4_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdjustOpto4.Click
        Interface_Disable()
        Try
            Auto_Adjust_Opto(4)
        Finally
            Interface_Enable()
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a black panel turns it white and, when connected, sends opto 1's current threshold
    ''' once, so the LED shows whether the opto reads white at that setting. Clicking it otherwise
    ''' puts it back to black.
    ''' </summary>
    Private Sub panOpto1_Click(sender As System.Object, e As System.EventArgs) Handles panOpto1.Click
        ' The threshold is read before anything changes and truncated to an Integer by CInt,
        ' because the device is sent a whole number.
        Dim intThreshold As Integer = CInt(numOpto1Threshold.Value)
        ' Only exact Black takes this branch; any other colour, including the white set here,
        ' falls to the Else.
        If panOpto1.BackColor = Color.Black Then
            panOpto1.BackColor = Color.White
            ' When not connected, the panel still turns white but the LED is left as it was.
            If booCOMPortOrJALROTECConnected = True Then
                comPort.PortName = strCOMPort
                comPort.BaudRate = strBaudRate
                comPort.Parity = IO.Ports.Parity.None
                comPort.StopBits = IO.Ports.StopBits.One
                comPort.DataBits = 8
                If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
                comPort.Open()
                Try
                    comPort.BaseStream.Flush()
                    comPort.DiscardInBuffer()
                    comPort.DiscardOutBuffer()
                    ' The same two-line exchange as the sweep, "AAO1" then the threshold, sent
                    ' once with longer Wait calls between the lines.
                    comPort.Write("AAO1" & vbLf)
                    Wait(100)
                    comPort.Write("" & intThreshold & vbLf)
                    Wait(100)
                    Application.DoEvents()
                    ' The LED lights only when the read-back starts with "1", the same test the
                    ' white sweep uses.
                    If Mid(txtPotValue.Text, 1, 1) = "1" Then
                        ledOpto1.Value = True
                    Else
                        ledOpto1.Value = False
                    End If
                Finally
                    comPort.Close()
                End Try
            End If
        Else
            panOpto1.BackColor = Color.Black
            ledOpto1.Value = False
            ' Resetting txtPotValue to "0" means the next test for "1" fails until a new value
            ' arrives.
            txtPotValue.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as opto 1, sending "AAO2" with numOpto2Threshold.
    ''' </summary>
    Private Sub panOpto2_Click(sender As System.Object, e As System.EventArgs) Handles panOpto2.Click
        Dim intThreshold As Integer = CInt(numOpto2Threshold.Value)
        If panOpto2.BackColor = Color.Black Then
            panOpto2.BackColor = Color.White
            If booCOMPortOrJALROTECConnected = True Then
                comPort.PortName = strCOMPort
                comPort.BaudRate = strBaudRate
                comPort.Parity = IO.Ports.Parity.None
                comPort.StopBits = IO.Ports.StopBits.One
                comPort.DataBits = 8
                If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
                comPort.Open()
                Try
                    comPort.BaseStream.Flush()
                    comPort.DiscardInBuffer()
                    comPort.DiscardOutBuffer()
                    comPort.Write("AAO2" & vbLf)
                    Wait(100)
                    comPort.Write("" & intThreshold & vbLf)
                    Wait(100)
                    Application.DoEvents()
                    If Mid(txtPotValue.Text, 1, 1) = "1" Then
                        ledOpto2.Value = True
                    Else
                        ledOpto2.Value = False
                    End If
                Finally
                    comPort.Close()
                End Try
            End If
        Else
            panOpto2.BackColor = Color.Black
            ledOpto2.Value = False
            txtPotValue.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as opto 1, sending "AAO3" with numOpto3Threshold.
    ''' </summary>
    Private Sub panOpto3_Click(sender As System.Object, e As System.EventArgs) Handles panOpto3.Click
        Dim intThreshold As Integer = CInt(numOpto3Threshold.Value)
        If panOpto3.BackColor = Color.Black Then
            panOpto3.BackColor = Color.White
            If booCOMPortOrJALROTECConnected = True Then
                comPort.PortName = strCOMPort
                comPort.BaudRate = strBaudRate
                comPort.Parity = IO.Ports.Parity.None
                comPort.StopBits = IO.Ports.StopBits.One
                comPort.DataBits = 8
                If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
                comPort.Open()
                Try
                    comPort.BaseStream.Flush()
                    comPort.DiscardInBuffer()
                    comPort.DiscardOutBuffer()
                    comPort.Write("AAO3" & vbLf)
                    Wait(100)
                    comPort.Write("" & intThreshold & vbLf)
                    Wait(100)
                    Application.DoEvents()
                    If Mid(txtPotValue.Text, 1, 1) = "1" Then
                        ledOpto3.Value = True
                    Else
                        ledOpto3.Value = False
                    End If
                Finally
                    comPort.Close()
                End Try
            End If
        Else
            panOpto3.BackColor = Color.Black
            ledOpto3.Value = False
            txtPotValue.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as opto 1, sending "AAO4" with numOpto4Threshold.
    ''' </summary>
    Private Sub panOpto4_Click(sender As System.Object, e As System.EventArgs) Handles panOpto4.Click
        Dim intThreshold As Integer = CInt(numOpto4Threshold.Value)
        If panOpto4.BackColor = Color.Black Then
            panOpto4.BackColor = Color.White
            If booCOMPortOrJALROTECConnected = True Then
                comPort.PortName = strCOMPort
                comPort.BaudRate = strBaudRate
                comPort.Parity = IO.Ports.Parity.None
                comPort.StopBits = IO.Ports.StopBits.One
                comPort.DataBits = 8
                If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
                comPort.Open()
                Try
                    comPort.BaseStream.Flush()
                    comPort.DiscardInBuffer()
                    comPort.DiscardOutBuffer()
                    comPort.Write("AAO4" & vbLf)
                    Wait(100)
                    comPort.Write("" & intThreshold & vbLf)
                    Wait(100)
                    Application.DoEvents()
                    If Mid(txtPotValue.Text, 1, 1) = "1" Then
                        ledOpto4.Value = True
                    Else
                        ledOpto4.Value = False
                    End If
                Finally
                    comPort.Close()
                End Try
            End If
        Else
            panOpto4.BackColor = Color.Black
            ledOpto4.Value = False
            txtPotValue.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Shows the wait cursor and disables each listed button, threshold box and panel. Refresh
    ''' repaints at once, because the caller then keeps the UI thread busy.
    ''' </summary>
    Private Sub Interface_Disable()
        Me.Cursor = Cursors.WaitCursor
        cmdDone.Enabled = False
        cmdCancel.Enabled = False
        cmdRefresh.Enabled = False
        cmdUseYourDefaults.Enabled = False
        numOpto1Threshold.Enabled = False
        numOpto2Threshold.Enabled = False
        numOpto3Threshold.Enabled = False
        numOpto4Threshold.Enabled = False
        panOpto1.Enabled = False
        panOpto2.Enabled = False
        panOpto3.Enabled = False
        panOpto4.Enabled = False
        cmdAdjustOpto1.Enabled = False
        cmdAdjustOpto2.Enabled = False
        cmdAdjustOpto3.Enabled = False
        cmdAdjustOpto4.Enabled = False
        cmdManualOpto1.Enabled = False
        cmdManualOpto2.Enabled = False
        cmdManualOpto3.Enabled = False
        cmdManualOpto4.Enabled = False
        cmdSaveOpto1.Enabled = False
        cmdSaveOpto2.Enabled = False
        cmdSaveOpto3.Enabled = False
        cmdSaveOpto4.Enabled = False
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Re-enables the same controls that Interface_Disable disables, in a different order, and
    ''' restores the default cursor. If a control is added to one list, it must be added to the
    ''' other.
    ''' </summary>
    Private Sub Interface_Enable()
        Me.Cursor = Cursors.Default
        cmdDone.Enabled = True
        cmdCancel.Enabled = True
        cmdRefresh.Enabled = True
        cmdUseYourDefaults.Enabled = True
        numOpto1Threshold.Enabled = True
        numOpto2Threshold.Enabled = True
        numOpto3Threshold.Enabled = True
        numOpto4Threshold.Enabled = True
        cmdManualOpto1.Enabled = True
        cmdManualOpto2.Enabled = True
        cmdManualOpto3.Enabled = True
        cmdManualOpto4.Enabled = True
        panOpto1.Enabled = True
        panOpto2.Enabled = True
        panOpto3.Enabled = True
        panOpto4.Enabled = True
        cmdAdjustOpto1.Enabled = True
        cmdAdjustOpto2.Enabled = True
        cmdAdjustOpto3.Enabled = True
        cmdAdjustOpto4.Enabled = True
        cmdSaveOpto1.Enabled = True
        cmdSaveOpto2.Enabled = True
        cmdSaveOpto3.Enabled = True
        cmdSaveOpto4.Enabled = True
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Nothing happens when opto 1's threshold changes; the value is read only when a panel is
    ''' clicked or values are sent.
    ''' </summary>
    Private Sub numOpto1Threshold_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numOpto1Threshold.ValueChanged

    End Sub

    ''' <summary>
    ''' Writes straight to comPort, so the port must already be open; Auto_Adjust_Opto calls it
    ''' before its Finally closes the port. It resends the device's current port values and then
    ''' reloads the thresholds through Refresh_Thresholds.
    ''' </summary>
    Private Sub Port_Value_Not_Set()
        Interface_Disable()
        comPort.BaseStream.Flush()
        comPort.DiscardInBuffer()
        comPort.DiscardOutBuffer()

        ' Only opto 1's labels are updated here, from numOpto1Threshold.
        curOpto1.Text = numOpto1Threshold.Value
        savOpto1.Text = numOpto1Threshold.Value

        ' After "SEPV;" come exactly eight lines in a fixed order: audio in 1 and 2, audio out 1
        ' and 2, then opto thresholds 1 to 4, with a Wait after each value but none after the
        ' command.
        comPort.Write("SEPV;" & vbLf)
        comPort.Write(curAudioIn1.Text & vbLf) : Wait(100)
        comPort.Write(curAudioIn2.Text & vbLf) : Wait(100)
        comPort.Write(curAudioOut1.Text & vbLf) : Wait(100)
        comPort.Write(curAudioOut2.Text & vbLf) : Wait(100)
        comPort.Write(txtCurentOpto1Threshold.Text & vbLf) : Wait(100)
        comPort.Write(txtCurentOpto2Threshold.Text & vbLf) : Wait(100)
        comPort.Write(txtCurentOpto3Threshold.Text & vbLf) : Wait(100)
        comPort.Write(txtCurentOpto4Threshold.Text & vbLf) : Wait(100)

        ' Refresh_Thresholds runs after all eight values are sent, and only then is the form
        ' enabled again.
        Refresh_Thresholds()
        Interface_Enable()
    End Sub

End Class
End Namespace
