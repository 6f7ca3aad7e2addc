' Handles the opto-threshold side of the frmAutoAdjustOptos dialog: four save buttons, a button
' that resends saved defaults, and four auto-adjust buttons that each calibrate one opto channel.
' Each save handler copies its numeric threshold into the matching current-threshold textbox. When
' booCOMPortOrJALROTECConnected is True, it also opens the shared comPort, sends SEPV followed by
' all eight current values, and closes the port, then writes the value to the ini settings and the
' form's fields. Manual_Adjust_Opto sweeps a channel over a black and then a white patch, reading
' txtPotValue after each step, and derives a threshold into the numeric control. It neither
' transmits nor saves that threshold; the save buttons do that afterwards. Each handler opens and
' closes comPort within the same call.
Imports System.IO
Imports System.IO.Ports
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Class frmAutoAdjustOptos
    Inherits System.Windows.Forms.Form

    Delegate Sub SetTextCallback(ByVal [text] As String)

    ''' <summary>
    ''' Sends the opto 1 threshold from numOpto1Threshold to the device and persists it; the
    ''' handlers for optos 2 to 4 below follow the same steps with their own controls, ini key and
    ''' message label. If anything inside the Try throws, the Finally still closes the port and
    ''' re-enables the interface, but the exception propagates, so the field updates and the
    ''' confirmation message after End Try are skipped.
    ''' </summary>
    Private Sub cmdSaveOpto1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveOpto1.Click
        Interface_Disable()
        Try
            ' Set before the port block so that the opto 1 line written further down already
            ' carries the new value; the other three opto lines are taken unchanged from their
            ' current-threshold textboxes.
            txtCurentOpto1Threshold.Text = numOpto1Threshold.Value
            'test if JALROTEC connected
            If booCOMPortOrJALROTECConnected = True Then
                'JALROTEC is connected
                comPort.PortName = strCOMPort
                comPort.BaudRate = strBaudRate
                comPort.Parity = Parity.None
                comPort.StopBits = StopBits.One
                comPort.DataBits = 8

                ' ReceivedBytesThreshold is set to 1 only when the Mono.Runtime type cannot be
                ' found, that is, when not running on Mono; under Mono this setting is left as it
                ' is.
                If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
                comPort.Open()
                'Clear the time taken to initialise the JALROTEC
                comPort.BaseStream.Flush()
                ' Both buffers are emptied after the flush so that bytes queued before this open
                ' are neither read back nor sent ahead of the new command sequence.
                comPort.DiscardInBuffer()
                comPort.DiscardOutBuffer()
                'Update the saved and current settings
                curOpto1.Text = numOpto1Threshold.Value
                savOpto1.Text = numOpto1Threshold.Value
                'Write new settings to the JALROTEC
                comPort.Write("SEPV" & ";" & ControlChars.Lf)
                comPort.Write(curAudioIn1.Text & ControlChars.Lf)
                ' Wait(100) follows every value line, pacing the eight writes instead of sending
                ' them back to back.
                Wait(100)
                comPort.Write(curAudioIn2.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(curAudioOut1.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(curAudioOut2.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto1Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto2Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto3Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto4Threshold.Text & ControlChars.Lf)
                Wait(100)
                ' Closing here and again in the Finally does no harm, because the Finally only
                ' calls Close while IsOpen is still True.
                comPort.Close()
            End If
            'both cases, update the ini file
            SaveConfigSettings("STMOpto1", "" & numOpto1Threshold.Value)
        Finally
            ' Runs on success and on any exception, so a failed Open or Write does not leave the
            ' port held or the controls disabled.
            If comPort.IsOpen Then comPort.Close()
            Interface_Enable()
        End Try
        ' This assignment, the next one and the message run only when the Try finished without an
        ' exception.
        intSTMOpto1 = numOpto1Threshold.Value
        ' The saved default this dialog shows the next time it opens (Load reads it).
        intConfigSTMOpto1 = numOpto1Threshold.Value
        ' The channels are labelled B8, B7, B6 and B5 for optos 1 to 4; the label is message text
        ' only and does not change what is sent.
        MessageBox.Show("Set and saved B8 HH FP sensitivity: " & numOpto1Threshold.Value, "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Same sequence as cmdSaveOpto1_Click, for opto 2: its value becomes the sixth of the eight
    ''' lines after SEPV, and the ini key is STMOpto2.
    ''' </summary>
    Private Sub cmdSaveOpto2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveOpto2.Click
        Interface_Disable()
        Try
            txtCurentOpto2Threshold.Text = numOpto2Threshold.Value
            'test if JALROTEC connected
            If booCOMPortOrJALROTECConnected = True Then
                'JALROTEC is connected
                comPort.PortName = strCOMPort
                comPort.BaudRate = strBaudRate
                comPort.Parity = Parity.None
                comPort.StopBits = StopBits.One
                comPort.DataBits = 8

                If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
                comPort.Open()
                'Clear the time taken to initialise the JALROTEC
                comPort.BaseStream.Flush()
                comPort.DiscardInBuffer()
                comPort.DiscardOutBuffer()
                'Update the saved and current settings
                curOpto2.Text = numOpto2Threshold.Value
                savOpto2.Text = numOpto2Threshold.Value
                'Write new settings to the JALROTEC
                comPort.Write("SEPV" & ";" & ControlChars.Lf)
                comPort.Write(curAudioIn1.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(curAudioIn2.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(curAudioOut1.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(curAudioOut2.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto1Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto2Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto3Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto4Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Close()
            End If
            'both cases, update the ini file
            SaveConfigSettings("STMOpto2", "" & numOpto2Threshold.Value)
        Finally
            If comPort.IsOpen Then comPort.Close()
            Interface_Enable()
        End Try
        intSTMOpto2 = numOpto2Threshold.Value
        intConfigSTMOpto2 = numOpto2Threshold.Value
        MessageBox.Show("Set and saved B7 HH FP sensitivity: " & numOpto2Threshold.Value, "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Same sequence as cmdSaveOpto1_Click, for opto 3: its value becomes the seventh of the eight
    ''' lines after SEPV, and the ini key is STMOpto3.
    ''' </summary>
    Private Sub cmdSaveOpto3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveOpto3.Click
        Interface_Disable()
        Try
            txtCurentOpto3Threshold.Text = numOpto3Threshold.Value
            'test if JALROTEC connected
            If booCOMPortOrJALROTECConnected = True Then
                'JALROTEC is connected
                comPort.PortName = strCOMPort
                comPort.BaudRate = strBaudRate
                comPort.Parity = Parity.None
                comPort.StopBits = StopBits.One
                comPort.DataBits = 8

                If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
                comPort.Open()
                'Clear the time taken to initialise the JALROTEC
                comPort.BaseStream.Flush()
                comPort.DiscardInBuffer()
                comPort.DiscardOutBuffer()
                'Update the saved and current settings
                curOpto3.Text = numOpto3Threshold.Value
                savOpto3.Text = numOpto3Threshold.Value
                'Write new settings to the JALROTEC
                comPort.Write("SEPV" & ";" & ControlChars.Lf)
                comPort.Write(curAudioIn1.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(curAudioIn2.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(curAudioOut1.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(curAudioOut2.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto1Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto2Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto3Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto4Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Close()
            End If
            'both cases, update the ini file
            SaveConfigSettings("STMOpto3", "" & numOpto3Threshold.Value)
        Finally
            If comPort.IsOpen Then comPort.Close()
            Interface_Enable()
        End Try
        intSTMOpto3 = numOpto3Threshold.Value
        intConfigSTMOpto3 = numOpto3Threshold.Value
        MessageBox.Show("Set and saved B6 HH FP sensitivity: " & numOpto3Threshold.Value, "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Same sequence as cmdSaveOpto1_Click, for opto 4: its value becomes the eighth and last line
    ''' after SEPV, and the ini key is STMOpto4.
    ''' </summary>
    Private Sub cmdSaveOpto4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveOpto4.Click
        Interface_Disable()
        Try
            txtCurentOpto4Threshold.Text = numOpto4Threshold.Value
            'test if JALROTEC connected
            If booCOMPortOrJALROTECConnected = True Then
                'JALROTEC is connected
                comPort.PortName = strCOMPort
                comPort.BaudRate = strBaudRate
                comPort.Parity = Parity.None
                comPort.StopBits = StopBits.One
                comPort.DataBits = 8

                If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
                comPort.Open()
                'Clear the time taken to initialise the JALROTEC
                comPort.BaseStream.Flush()
                comPort.DiscardInBuffer()
                comPort.DiscardOutBuffer()
                'Update the saved and current settings
                curOpto4.Text = numOpto4Threshold.Value
                savOpto4.Text = numOpto4Threshold.Value
                'Write new settings to the JALROTEC
                comPort.Write("SEPV" & ";" & ControlChars.Lf)
                comPort.Write(curAudioIn1.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(curAudioIn2.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(curAudioOut1.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(curAudioOut2.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto1Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto2Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto3Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Write(txtCurentOpto4Threshold.Text & ControlChars.Lf)
                Wait(100)
                comPort.Close()
            End If
            'both cases, update the ini file
            SaveConfigSettings("STMOpto4", "" & numOpto4Threshold.Value)
        Finally
            If comPort.IsOpen Then comPort.Close()
            Interface_Enable()
        End Try
        intSTMOpto4 = numOpto4Threshold.Value
        intConfigSTMOpto4 = numOpto4Threshold.Value
        MessageBox.Show("Set and saved B5 HH FP sensitivity: " & numOpto4Threshold.Value, "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Resends the values shown in the sav labels to the device and then calls Refresh_Thresholds.
    ''' The question's default is the third button, Cancel, so only an explicit Yes sends anything;
    ''' No and Cancel go straight to the Finally. Nothing is written to the ini file here.
    ''' </summary>
    Private Sub cmdUseYourDefaults_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUseYourDefaults.Click
        Interface_Disable()
        Try
            ' DoEvents processes pending window messages before the modal question is shown.
            Application.DoEvents()
            If MessageBox.Show("Are you sure you want to load your own default sensor sensitivity values?", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3) = Windows.Forms.DialogResult.Yes Then
                If booCOMPortOrJALROTECConnected = True Then
                    'JALROTEC is connected
                    comPort.PortName = strCOMPort
                    comPort.BaudRate = strBaudRate
                    comPort.Parity = Parity.None
                    comPort.StopBits = StopBits.One
                    comPort.DataBits = 8

                    If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
                    comPort.Open()
                    'Clear the time taken to initialise the JALROTEC
                    comPort.BaseStream.Flush()
                    comPort.DiscardInBuffer()
                    comPort.DiscardOutBuffer()
                    'Force the use of saved defaults
                    comPort.Write("SEPV" & ";" & ControlChars.Lf)
                    ' Unlike the save handlers, these eight lines come from the sav labels, in the
                    ' same audio-then-opto order, so the current-value labels are not what the
                    ' device receives here.
                    comPort.Write(savAudioIn1.Text & ControlChars.Lf)
                    Wait(100)
                    comPort.Write(savAudioIn2.Text & ControlChars.Lf)
                    Wait(100)
                    comPort.Write(savAudioOut1.Text & ControlChars.Lf)
                    Wait(100)
                    comPort.Write(savAudioOut2.Text & ControlChars.Lf)
                    Wait(100)
                    comPort.Write(savOpto1.Text & ControlChars.Lf)
                    Wait(100)
                    comPort.Write(savOpto2.Text & ControlChars.Lf)
                    Wait(100)
                    comPort.Write(savOpto3.Text & ControlChars.Lf)
                    Wait(100)
                    comPort.Write(savOpto4.Text & ControlChars.Lf)
                    Wait(100)
                    ' Called before comPort.Close, while the port is still open.
                    Refresh_Thresholds()
                    'close comport
                    comPort.Close()
                End If
            End If
        Finally
            If comPort.IsOpen Then comPort.Close()
            'enable START button
            tmrStartInputLineCheck.Enabled = True
            Interface_Enable()
        End Try
    End Sub

    ''' <summary>
    ''' Auto-calibrates one opto channel, intOpto 1 to 4, against a black patch and then a white
    ''' patch, and does nothing at all when the device is not connected. The computed threshold is
    ''' left in the channel's numeric control and is not sent or saved. Values outside 1 to 4 match
    ''' no Case, so the sweeps still write to the port, but no textbox, LED, panel or threshold
    ''' changes.
    ''' </summary>
    Sub Manual_Adjust_Opto(ByVal intOpto As Integer)
        Dim intLoop As Integer
        Dim inputvalue As DialogResult

        'test if JALROTEC connected
        If booCOMPortOrJALROTECConnected = True Then
            comPort.PortName = strCOMPort
            comPort.BaudRate = strBaudRate
            comPort.Parity = Parity.None
            comPort.StopBits = StopBits.One
            comPort.DataBits = 8

            If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
            ' Open sits outside the Try, so if it throws, the Finally's Close is not reached and
            ' the exception goes to the caller, whose own Finally re-enables the interface.
            comPort.Open()
            Try
                'Clear the time taken to initialise the JALROTEC
                comPort.BaseStream.Flush()
                comPort.DiscardInBuffer()
                comPort.DiscardOutBuffer()
                'black background
                Do
                    ' Answering No repeats both boxes, the instructions and the question; only Yes
                    ' or Cancel leaves the loop.
                    MessageBox.Show("To be able to automatically set the opto sensitivity using a remote display device/tablet/phone screen you will need to prepare two patches/squares:" & vbCrLf & vbCrLf & "     1 x BLACK" & vbCrLf & vbCrLf & "     1 x WHITE" & vbCrLf & vbCrLf & "When prompted place the opto on the black patch/square." & vbCrLf & vbCrLf & "Once the sensitivity has been set for black you will then need to place the opto on a white patch/square.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    inputvalue = MessageBox.Show("Place the opto on the remote display device/tablet/phone over a BLACK patch/square." & vbCrLf & vbCrLf & "Please ensure that brightness and contrast are set correctly on your device." & vbCrLf & vbCrLf & "Have you placed the opto over a BLACK patch/square?", "Automatically Set Opto Sensitivity (ASOS): BLACK", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Loop While inputvalue = Windows.Forms.DialogResult.No
                ' Cancel closes the port and returns before any AAO command is written, leaving
                ' every control as it was.
                If inputvalue = Windows.Forms.DialogResult.Cancel Then
                    comPort.Close()
                    Exit Sub
                End If
                'do background black activities
                Select Case intOpto
                    ' The LED is cleared and the panel turned black to show that the black phase
                    ' has begun.
                    Case 1
                        ledOpto1.Value = 0
                        panOpto1.BackColor = Color.Black
                    Case 2
                        ledOpto2.Value = 0
                        panOpto2.BackColor = Color.Black
                    Case 3
                        ledOpto3.Value = 0
                        panOpto3.BackColor = Color.Black
                    Case 4
                        ledOpto4.Value = 0
                        panOpto4.BackColor = Color.Black
                End Select
                ' The black sweep counts down from 127 and stops at the first step for which
                ' txtPotValue begins with 0. If no step matches, the loop runs out and the black
                ' textbox is left showing 0, the last value displayed.
                For intLoop = 127 To 0 Step -1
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
                    ' Each step sends two lines, AAO followed by the channel number, then the step
                    ' value; for example, opto 2 at step 95 sends AAO2 and then 95.
                    comPort.Write("AAO" & intOpto & ControlChars.Lf)
                    Wait(50)
                    comPort.Write(("") & intLoop & ControlChars.Lf)
                    Wait(50)
                    ' DoEvents processes pending window messages between the two pauses, before
                    ' txtPotValue is read; this method never writes txtPotValue itself.
                    Application.DoEvents()
                    Wait(50)
                    ' Only the first character is compared, so any text starting with 0 counts as
                    ' a match at this step.
                    If Mid(txtPotValue.Text, 1, 1) = "0" Then
                        'display the values
                        Select Case intOpto
                            Case 1
                                ledOpto1.Value = 1
                                ' Rewriting the matching step keeps it in the black textbox, which
                                ' the threshold calculation at the end reads.
                                txtOpto1Black.Text = intLoop
                                txtOpto1Black.Refresh()
                                Exit For
                            Case 2
                                ledOpto2.Value = 1
                                txtOpto2Black.Text = intLoop
                                txtOpto2Black.Refresh()
                                Exit For
                            Case 3
                                ledOpto3.Value = 1
                                txtOpto3Black.Text = intLoop
                                txtOpto3Black.Refresh()
                                Exit For
                            Case 4
                                ledOpto4.Value = 1
                                txtOpto4Black.Text = intLoop
                                txtOpto4Black.Refresh()
                                Exit For
                        End Select
                    Else
                        'turn the led off if it is on
                        Select Case intOpto
                            ' On a miss the LED is switched off, so it stays lit only after the
                            ' step that matched.
                            Case 1
                                ledOpto1.Value = 0
                            Case 2
                                ledOpto2.Value = 0
                            Case 3
                                ledOpto3.Value = 0
                            Case 4
                                ledOpto4.Value = 0
                        End Select
                    End If
                Next
                'make a warning noise
                Beep()
                ' The white prompt has no instruction box. No repeats the question, and Cancel
                ' closes the port and returns, leaving the black result in its textbox but no
                ' threshold set.
                Do
                    inputvalue = MessageBox.Show("Place the opto on the remote display device/tablet/phone over a WHITE patch/square." & vbCrLf & vbCrLf & "Please ensure that brightness and contrast are set correctly on your device." & vbCrLf & vbCrLf & "Have you placed the opto over a WHITE patch/square?", "Automatically Set Opto Sensitivity (ASOS): WHITE", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Loop While inputvalue = Windows.Forms.DialogResult.No
                If inputvalue = Windows.Forms.DialogResult.Cancel Then
                    comPort.Close()
                    Exit Sub
                End If
                ' Pause after Yes, before the LED is cleared and the white sweep begins.
                Wait(2000)
                Select Case intOpto
                    Case 1
                        ledOpto1.Value = 0
                    Case 2
                        ledOpto2.Value = 0
                    Case 3
                        ledOpto3.Value = 0
                    Case 4
                        ledOpto4.Value = 0
                End Select
                'white background
                Select Case intOpto
                    ' The panel turns white to show that the white phase has begun.
                    Case 1
                        ledOpto1.Value = 0
                        panOpto1.BackColor = Color.White
                    Case 2
                        ledOpto2.Value = 0
                        panOpto2.BackColor = Color.White
                    Case 3
                        ledOpto3.Value = 0
                        panOpto3.BackColor = Color.White
                    Case 4
                        ledOpto4.Value = 0
                        panOpto4.BackColor = Color.White
                End Select
                ' The white sweep counts up from 0 and stops at the first step whose txtPotValue
                ' begins with 1. If no step matches, the white textbox is left at 127.
                For intLoop = 0 To 127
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
                    comPort.Write("AAO" & intOpto & ControlChars.Lf)
                    Wait(50)
                    comPort.Write(("") & intLoop & ControlChars.Lf)
                    Wait(50)
                    Application.DoEvents()
                    Wait(50)
                    If Mid(txtPotValue.Text, 1, 1) = "1" Then
                        'display the values
                        Select Case intOpto
                            Case 1
                                ledOpto1.Value = 1
                                txtOpto1White.Text = intLoop
                                txtOpto1White.Refresh()
                                Exit For
                            Case 2
                                ledOpto2.Value = 1
                                ' txtOpto2WHITE names the same control as txtOpto2White, because
                                ' Visual Basic identifiers are case-insensitive.
                                txtOpto2WHITE.Text = intLoop
                                txtOpto2WHITE.Refresh()
                                Exit For
                            Case 3
                                ledOpto3.Value = 1
                                txtOpto3WHITE.Text = intLoop
                                txtOpto3WHITE.Refresh()
                                Exit For
                            Case 4
                                ledOpto4.Value = 1
                                txtOpto4WHITE.Text = intLoop
                                txtOpto4WHITE.Refresh()
                                Exit For
                        End Select
                    Else
                        'turn the led off if it is on
                        Select Case intOpto
                            Case 1
                                ledOpto1.Value = 0
                            Case 2
                                ledOpto2.Value = 0
                            Case 3
                                ledOpto3.Value = 0
                            Case 4
                                ledOpto4.Value = 0
                        End Select
                    End If
                Next
                ' After the white sweep, the panel goes back to black and the LED is cleared,
                ' whether or not a match was found.
                Wait(2000)
                'turn off led
                'put back colours 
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
                        ledOpto1.Value = 0
                    Case 2
                        ledOpto2.Value = 0
                    Case 3
                        ledOpto3.Value = 0
                    Case 4
                        ledOpto4.Value = 0
                End Select
                'save the result
                Select Case intOpto
                    ' The textboxes hold strings, and subtracting them converts both to numbers
                    ' implicitly. The gap must be strictly over 10: black 40 and white 30 give
                    ' exactly 10, which fails and takes the Port_Value_Not_Set branch.
                    Case 1
                        'check that black value differs from white value significantly enough to create the threshold
                        If Math.Abs(txtOpto1Black.Text - txtOpto1White.Text) > 10 Then
                            'the black - intercept/10 
                            intLoop = txtOpto1Black.Text - ((txtOpto1Black.Text - txtOpto1White.Text) / 10)
                            ' intLoop gets black minus a tenth of the gap, rounded to the nearest
                            ' integer with ties to even. Black 90 and white 30 give 90 - 6 = 84;
                            ' black 95 and white 20 give 95 - 7.5 = 87.5, stored as 88. Because
                            ' Math.Abs also accepts white above black, black 20 and white 50 give
                            ' 20 + 3 = 23.
                            numOpto1Threshold.Value = intLoop
                            ' The threshold only reaches the numeric control here; the device and
                            ' the ini file are updated only when the matching save button is
                            ' clicked.
                            MessageBox.Show("Your opro sensitivity has now been set." & vbCrLf & vbCrLf & "If you wish to use it as the default at power on, click on Save As Default.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            ' Port_Value_Not_Set runs before the warning, and the numeric
                            ' threshold keeps its previous value in this branch.
                            Port_Value_Not_Set()
                            MessageBox.Show("Cannot automatically set sensitivity for opto 1." & vbCrLf & vbCrLf & "Please ensure that brightness and contrast are set correctly on your display device/tablet/phone." & vbCrLf & vbCrLf & "Check the opto is plugged into the correct socket and position the opto in the opto 1 box and click on Auto Adjust.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    ' Cases 2 to 4 repeat the opto 1 calculation with their own textboxes, numeric
                    ' control and message text.
                    Case 2
                        'check that black value differs from white value significantly enough to create the threshold
                        If Math.Abs(txtOpto2Black.Text - txtOpto2White.Text) > 10 Then
                            'the black - intercept/10 
                            intLoop = txtOpto2Black.Text - ((txtOpto2Black.Text - txtOpto2White.Text) / 10)
                            numOpto2Threshold.Value = intLoop
                            MessageBox.Show("Your opro sensitivity has now been set." & vbCrLf & vbCrLf & "If you wish to use it as the default at power on, click on Save As Default.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Port_Value_Not_Set()
                            MessageBox.Show("Cannot automatically set sensitivity for opto 2." & vbCrLf & vbCrLf & "Please ensure that brightness and contrast are set correctly on your display device/tablet/phone." & vbCrLf & vbCrLf & "Check the opto is plugged into the correct socket and position the opto in the opto 2 box and click on Auto Adjust.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Case 3
                        'check that black value differs from white value significantly enough to create the threshold
                        If Math.Abs(txtOpto3Black.Text - txtOpto3White.Text) > 10 Then
                            'the black - intercept/10 
                            intLoop = txtOpto3Black.Text - ((txtOpto3Black.Text - txtOpto3White.Text) / 10)
                            numOpto3Threshold.Value = intLoop
                            MessageBox.Show("Your opro sensitivity has now been set." & vbCrLf & vbCrLf & "If you wish to use it as the default at power on, click on Save As Default.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Port_Value_Not_Set()
                            MessageBox.Show("Cannot automatically set sensitivity for opto 3." & vbCrLf & vbCrLf & "Please ensure that brightness and contrast are set correctly on your display device/tablet/phone." & vbCrLf & vbCrLf & "Check the opto is plugged into the correct socket and position the opto in the opto 3 box and click on Auto Adjust.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Case 4
                        'check that black value differs from white value significantly enough to create the threshold
                        If Math.Abs(txtOpto4Black.Text - txtOpto4White.Text) > 10 Then
                            'the black - intercept/10 
                            intLoop = txtOpto4Black.Text - ((txtOpto4Black.Text - txtOpto4White.Text) / 10)
                            numOpto4Threshold.Value = intLoop
                            MessageBox.Show("Your opro sensitivity has now been set." & vbCrLf & vbCrLf & "If you wish to use it as the default at power on, click on Save As Default.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Port_Value_Not_Set()
                            MessageBox.Show("Cannot automatically set sensitivity for opto 4." & vbCrLf & vbCrLf & "Please ensure that brightness and contrast are set correctly on your display device/tablet/phone." & vbCrLf & vbCrLf & "Check the opto is plugged into the correct socket and position the opto in the opto 4 box and click on Auto Adjust.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                End Select
            Finally
                ' Every way out closes the port here, a failed write included. Both Cancel exits
                ' also close it themselves before leaving.
                comPort.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Disables the interface for the whole calibration and re-enables it in the Finally, so the
    ''' controls come back even when Manual_Adjust_Opto throws or returns early on Cancel.
    ''' </summary>
    Private Sub cmdManualOpto1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdManualOpto1.Click
        Interface_Disable()
        Try
            Manual_Adjust_Opto(1)
        Finally
            Interface_Enable()
        End Try
    End Sub

    ''' <summary>
    ''' Same wrapper as cmdManualOpto1_Click, calibrating channel 2.
    ''' </summary>
    Private Sub cmdManualOpto2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdManualOpto2.Click
        Interface_Disable()
        Try
            Manual_Adjust_Opto(2)
        Finally
            Interface_Enable()
        End Try
    End Sub

    ''' <summary>
    ''' Same wrapper as cmdManualOpto1_Click, calibrating channel 3.
    ''' </summary>
    Private Sub cmdManualOpto3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdManualOpto3.Click
        Interface_Disable()
        Try
            Manual_Adjust_Opto(3)
        Finally
            Interface_Enable()
        End Try
    End Sub

    ''' <summary>
    ''' Same wrapper as cmdManualOpto1_Click, calibrating channel 4.
    ''' </summary>
    Private Sub cmdManualOpto4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdManualOpto4.Click
        Interface_Disable()
        Try
            Manual_Adjust_Opto(4)
        Finally
            Interface_Enable()
        End Try
    End Sub

End Class
End Namespace
