' Mirrors a serial-connected device in the form: a timer decodes newly arrived characters from the
' shared strBuffer into LED and switch states, and button and menu handlers send short
' line-terminated commands through WriteCOM. Received text lands in strBuffer, and the tick
' handler compares it with strOldBuffer and intOldBufferLength, which it updates itself, so only
' the tail added since the previous tick is decoded. The command handlers require
' booCOMPortOrJALROTECConnected and usually re-enable tmrSerialMonitorTerminal after sending.
' Disconnect and clear reset the buffers and indicators so the next session starts from an empty
' buffer.
Option Explicit On
Imports System.Threading
Imports System.IO.Ports
Imports System.Net.Sockets
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each tick of tmrSerialMonitorTerminal and does work only when mode 2 is checked and
    ''' strBuffer has changed since the last tick; otherwise the display and indicators stay as they
    ''' are.
    ''' </summary>
    Private Sub tmrSerialMonitor_Tick(sender As Object, e As System.EventArgs) Handles tmrSerialMonitorTerminal.Tick

        ' Text beginning with "MODE" is not decoded here. Because And does not short-circuit, both
        ' sides are evaluated; Mid simply returns a shorter string when the buffer is under four
        ' characters.
        If chkMode2.Checked = True And Mid(strBuffer, 1, 4) <> "MODE" Then
            If strOldBuffer <> strBuffer Then

                rtbReceive.Text = strBuffer
                rtbReceive.Refresh()
                ' Placing a zero-length selection at the end and then scrolling keeps the newest
                ' received text in view.
                rtbReceive.Select(rtbReceive.TextLength, 0)

                rtbReceive.ScrollToCaret()
                intBufferLength = strBuffer.Length
                If intOldBufferLength <> intBufferLength Then
                    ' Decoding happens only when the length changed. A buffer that changed content
                    ' but kept its length skips decoding, yet strOldBuffer is still updated
                    ' further down.
                    intDifferenceInInputLength = (intBufferLength - intOldBufferLength)
                    ' Empty buffers are not decoded, but strOldBuffer still advances below.
                    If intBufferLength > 0 Then
                        ' Starts at the last character of the previous buffer, so that character
                        ' is decoded again. Example: old "12", new "12!" runs positions 2 to 3,
                        ' decoding "2" then "!", which leaves channel 1 off. If the buffer shrank,
                        ' say old length 10 and new length 1, the loop runs 10 To 1 and does
                        ' nothing.
                        For intStreamByteCounter = Math.Max(1, Len(strOldBuffer)) To strBuffer.Length
                            strByte = Mid(strBuffer, intStreamByteCounter, 1)
                            If booDebugOn Then
                                Debug("RRP Recd: " & strByte)
                            End If
                            ' A digit turns its channel on, and the character typed with Shift on
                            ' the same key of a US layout turns it off: "1"/"!" for channel 1
                            ' through "0"/")" for channel 10. Any character not listed here is
                            ' ignored.
                            Select Case strByte
                                Case Is = "1"
                                    ledTTLr1.Value = True
                                    swiButton1.Value = True
                                Case Is = "!"
                                    ledTTLr1.Value = False
                                    swiButton1.Value = False
                                Case Is = "2"
                                    ledTTLr2.Value = True
                                    swiButton2.Value = True
                                Case Is = "@"
                                    ledTTLr2.Value = False
                                    swiButton2.Value = False
                                Case Is = "3"
                                    ledTTLr3.Value = True
                                    swiButton3.Value = True
                                Case Is = "#"
                                    ledTTLr3.Value = False
                                    swiButton3.Value = False
                                Case Is = "4"
                                    ledTTLr4.Value = True
                                    swiButton4.Value = True
                                Case Is = "$"
                                    ledTTLr4.Value = False
                                    swiButton4.Value = False
                                Case Is = "5"
                                    ledTTLr5.Value = True
                                    swiButton5.Value = True
                                Case Is = "%"
                                    ledTTLr5.Value = False
                                    swiButton5.Value = False
                                Case Is = "6"
                                    ledTTLr6.Value = True
                                    swiButton6.Value = True
                                Case Is = "^"
                                    ledTTLr6.Value = False
                                    swiButton6.Value = False
                                Case Is = "7"
                                    ledTTLr7.Value = True
                                    swiButton7.Value = True
                                Case Is = "&"
                                    ledTTLr7.Value = False
                                    swiButton7.Value = False
                                Case Is = "8"
                                    ledTTLr8.Value = True
                                    swiButton8.Value = True
                                Case Is = "*"
                                    ledTTLr8.Value = False
                                    swiButton8.Value = False
                                Case Is = "9"
                                    ledTTLr9.Value = True
                                    swiButton9.Value = True
                                Case Is = "("
                                    ledTTLr9.Value = False
                                    swiButton9.Value = False
                                Case Is = "0"
                                    ledTTLr10.Value = True
                                    swiButton10.Value = True
                                Case Is = ")"
                                    ledTTLr10.Value = False
                                    swiButton10.Value = False
                                ' Channels 11 to 14 use "["/"{", "]"/"}", "-"/"_" and "="/"+";
                                ' channels 11 to 13 also drive the two opto LEDs and the VK LED,
                                ' and channel 14 drives only its own LED.
                                Case Is = "["
                                    ledTTLr11.Value = True
                                    ledOpto1.Value = True
                                Case Is = "{"
                                    ledTTLr11.Value = False
                                    ledOpto1.Value = False
                                Case Is = "]"
                                    ledTTLr12.Value = True
                                    ledOpto2.Value = True
                                Case Is = "}"
                                    ledTTLr12.Value = False
                                    ledOpto2.Value = False
                                Case Is = "-"
                                    ledTTLr13.Value = True
                                    ledVK.Value = True
                                Case Is = "_"
                                    ledTTLr13.Value = False
                                    ledVK.Value = False
                                Case Is = "="
                                    ledTTLr14.Value = True
                                Case Is = "+"
                                    ledTTLr14.Value = False
                            End Select

                        Next
                    End If
                    ' The mode 2 LED lights only when exactly one character arrived since the last
                    ' tick; it is never cleared here.
                    If intDifferenceInInputLength = 1 Then
                        ledMode2Active.Value = True
                    End If
                End If
                ' Saving the buffer and its length here is what limits the next tick to new
                ' characters. Resetting strBuffer elsewhere without this step would leave the
                ' comparison against stale text.
                strOldBuffer = strBuffer
                intOldBufferLength = strOldBuffer.Length
            End If
        End If

    End Sub
    Private Sub cmdICHK_Click(sender As System.Object, e As System.EventArgs)


    End Sub

    Private Sub txtLastARMData_TextChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        CheckCOMPorts()
    End Sub


    ''' <summary>
    ''' Clears the outgoing text box.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs)
        txtSend.Text = ""
    End Sub

    Private Sub Button16_Click(sender As System.Object, e As System.EventArgs)
        rtbReceive.Text = ""
    End Sub
    ''' <summary>
    ''' Selecting everything before Copy puts the whole send box on the clipboard, since Copy takes
    ''' only the current selection.
    ''' </summary>
    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs)
        txtSend.SelectAll()
        txtSend.Copy()
    End Sub

    ''' <summary>
    ''' Same as the send box copy, applied to the receive box.
    ''' </summary>
    Private Sub Button15_Click(sender As System.Object, e As System.EventArgs)
        rtbReceive.SelectAll()
        rtbReceive.Copy()
    End Sub
    ''' <summary>
    ''' Sends "X" followed by LF only while connected, then unchecks modes 1 to 3 and turns off
    ''' their LEDs. Modes 4 to 6 are left as they are.
    ''' </summary>
    Private Sub cmdStopLineCheck_Click(sender As System.Object, e As System.EventArgs) Handles cmdStopLineCheck.Click
        If booCOMPortOrJALROTECConnected Then
            booSerialCommandSent = True
            ' DoEvents lets pending window messages run after booSerialCommandSent is set and
            ' before the write, so other handlers can see the flag first.
            Application.DoEvents()
            WriteCOM("X" & vbLf)
            chkMode1.Checked = False
            ledMode1Active.Value = False
            chkMode2.Checked = False
            ledMode2Active.Value = False
            chkMode3.Checked = False
            ledMode3Active.Value = False
            txtSend.Text = ""
            txtSend.Focus()

        End If
    End Sub
    ''' <summary>
    ''' Clears both text boxes and the shared buffers, then discards pending port data so old bytes
    ''' are not decoded again. This handler does not check the connection flag, and SerialPort's
    ''' Discard methods throw when the port is not open.
    ''' </summary>
    Private Sub cmdClearReceive_Click(sender As System.Object, e As System.EventArgs) Handles cmdClearReceive.Click

        rtbReceive.SelectAll()
        rtbReceive.Text = ""
        txtSend.SelectAll()
        txtSend.Text = ""
        strBuffer = ""

        strBufferTemp = ""
        comPort.DiscardInBuffer()
        comPort.DiscardOutBuffer()
        ' Turns off channels 1 to 14 and buttons 1 to 10. ledOpto1, ledOpto2 and ledVK keep their
        ' values. strOldBuffer is not reset here; the next tick notices the empty buffer and
        ' resets it.
        ledMode2Active.Value = False
        ledTTLr1.Value = False
        swiButton1.Value = False
        ledTTLr2.Value = False
        swiButton2.Value = False
        ledTTLr3.Value = False
        swiButton3.Value = False
        ledTTLr4.Value = False
        swiButton4.Value = False
        ledTTLr5.Value = False
        swiButton5.Value = False
        ledTTLr6.Value = False
        swiButton6.Value = False
        ledTTLr7.Value = False
        swiButton7.Value = False
        ledTTLr8.Value = False
        swiButton8.Value = False
        ledTTLr9.Value = False
        swiButton9.Value = False
        ledTTLr10.Value = False
        swiButton10.Value = False
        ledTTLr11.Value = False
        ledTTLr12.Value = False
        ledTTLr13.Value = False
        ledTTLr14.Value = False
    End Sub

    ''' <summary>
    ''' Sends the ICHK command, records it in strLastCommandSent and waits intSerialSendDelay before
    ''' enabling the monitor timer, so the reply is picked up by the tick handler.
    ''' </summary>
    Private Sub CheckLinesToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If booCOMPortOrJALROTECConnected Then

            WriteCOM("ICHK" & vbLf)
            strLastCommandSent = "ICHK"
            Wait(intSerialSendDelay)
            tmrSerialMonitorTerminal.Enabled = True

        End If
    End Sub

    Private Sub StopToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Same send, wait and enable sequence as ICHK, but for TEST; strLastCommandSent is not
    ''' updated.
    ''' </summary>
    Private Sub GetTinternalTimerToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If booCOMPortOrJALROTECConnected Then
            WriteCOM("TEST" & vbLf)
            Wait(intSerialSendDelay)
            tmrSerialMonitorTerminal.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same sequence for REST, also leaving strLastCommandSent unchanged.
    ''' </summary>
    Private Sub ResetInternalTimerToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If booCOMPortOrJALROTECConnected Then
            WriteCOM("REST" & vbLf)
            Wait(intSerialSendDelay)
            tmrSerialMonitorTerminal.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Finds where the last complete line of the received text starts and then enables the monitor
    ''' timer.
    ''' </summary>
    Private Sub cmdParse_Click(sender As System.Object, e As System.EventArgs)
        Dim intPlace As Integer
        Dim intLastCOMMA As Integer
        Dim strTemp As String

        strTemp = rtbReceive.Text ' store text
        ' InStrRev returns a 1-based position, or 0 when there is no LF. Stepping back one
        ' position skips the LF that ends the final line.
        intPlace = InStrRev(strTemp, vbLf) 'locate last LF from end of text
        intPlace = intPlace - 1
        ' Example: for "AB" & vbLf & "CD" & vbLf, the last LF is at 6, the search starts at 5 and
        ' finds the LF at 3, and adding one gives 4, where "CD" begins.
        intLastCOMMA = InStrRev(strTemp, vbLf, intPlace) 'locate LF before last LF from end of text
        intLastCOMMA = intLastCOMMA + 1

        tmrSerialMonitorTerminal.Enabled = True
    End Sub

    ''' <summary>
    ''' Tears the connection down in a fixed order. It stops VK adjustment, clears port buffers,
    ''' sends the stop command, pauses, then closes the port and resets every mode, buffer and
    ''' indicator.
    ''' </summary>
    Private Sub cmdDisconnect_Click(sender As System.Object, e As System.EventArgs) Handles cmdDisconnect.Click

        If booCOMPortOrJALROTECConnected Then
            tmrVKAdjustment.Enabled = False
            ' Stopping tmrVKAdjustment first and pausing keeps that timer from writing to the port
            ' while it is being cleared and closed.
            Wait(250)

            comPort.DiscardInBuffer()
            comPort.DiscardOutBuffer()

            ' Unlike the stop button, this sends "X" with CR LF.
            WriteCOM("X" & vbCrLf)

            ' The 500 ms pause comes after the write and before the second discard and Close,
            ' giving the stop command time to leave the port.
            Wait(500)

            tmrSerialMonitorTerminal.Enabled = False
            ' The flag is cleared before Close, so handlers that check
            ' booCOMPortOrJALROTECConnected stop writing to the port.
            booCOMPortOrJALROTECConnected = False
            comPort.DiscardInBuffer()
            comPort.DiscardOutBuffer()
            comPort.Close()
            ledNotConnected.Value = True
            ledConnected.Value = False
            strBuffer = ""
            strBufferTemp = ""
            rtbReceive.Text = ""
            chkMode1.Checked = False
            chkMode2.Checked = False
            chkMode3.Checked = False
            chkMode4.Checked = False
            chkMode5.Checked = False
            chkMode6.Checked = False
            ledMode0Active.Value = False
            ledMode1Active.Value = False
            ledMode2Active.Value = False
            ledMode3Active.Value = False
            ledMode4Active.Value = False
            ledMode5Active.Value = False
            ledMode6Active.Value = False
            ' intMode returns to 0 along with all seven mode check boxes and LEDs, so a new
            ' connection starts with no mode selected.
            intMode = 0
            booKeyboardHIDPreview = False
            strLastARMData = ""
            ledTTLr1.Value = False
            swiButton1.Value = False
            ledTTLr2.Value = False
            swiButton2.Value = False
            ledTTLr3.Value = False
            swiButton3.Value = False
            ledTTLr4.Value = False
            swiButton4.Value = False
            ledTTLr5.Value = False
            swiButton5.Value = False
            ledTTLr6.Value = False
            swiButton6.Value = False
            ledTTLr7.Value = False
            swiButton7.Value = False
            ledTTLr8.Value = False
            swiButton8.Value = False
            ledTTLr9.Value = False
            swiButton9.Value = False
            ledTTLr10.Value = False
            swiButton10.Value = False
            ledTTLr11.Value = False
            ledTTLr12.Value = False
            ledTTLr13.Value = False
            ledTTLr14.Value = False
            ledVK.Value = False
            cmdSetVK.Enabled = True
            cmdDoneVKAdjust.Enabled = True
            ' Disable_Interface runs after all indicators are reset. cmdCheckSettings is then
            ' disabled and re-enabled, so it ends up enabled.
            Disable_Interface()
            cmdCheckSettings.Enabled = False
            cmdCheckSettings.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Stops the monitor timer, so no more received data is decoded, and clears the debug window's
    ''' text.
    ''' </summary>
    Private Sub cmdStopParse_Click(sender As System.Object, e As System.EventArgs)
        tmrSerialMonitorTerminal.Enabled = False
        frmDebugWindow.txtDebug.Text = ""
    End Sub
    ''' <summary>
    ''' Applies the single character in strLastMode2Character with the same on/off pairs as the tick
    ''' handler, but only for channels 1 to 10; the characters for channels 11 to 14 and any others
    ''' are ignored.
    ''' </summary>
    Public Sub Check_LEDS()
        Select Case strLastMode2Character

            Case Is = "1"
                ledTTLr1.Value = True
                swiButton1.Value = True
            Case Is = "!"
                ledTTLr1.Value = False
                swiButton1.Value = False
            Case Is = "2"
                ledTTLr2.Value = True
                swiButton2.Value = True
            Case Is = "@"
                ledTTLr2.Value = False
                swiButton2.Value = False
            Case Is = "3"
                ledTTLr3.Value = True
                swiButton3.Value = True
            Case Is = "#"
                ledTTLr3.Value = False
                swiButton3.Value = False
            Case Is = "4"
                ledTTLr4.Value = True
                swiButton4.Value = True
            Case Is = "$"
                ledTTLr4.Value = False
                swiButton4.Value = False
            Case Is = "5"
                ledTTLr5.Value = True
                swiButton5.Value = True
            Case Is = "%"
                ledTTLr5.Value = False
                swiButton5.Value = False
            Case Is = "6"
                ledTTLr6.Value = True
                swiButton6.Value = True
            Case Is = "^"
                ledTTLr6.Value = False
                swiButton6.Value = False
            Case Is = "7"
                ledTTLr7.Value = True
                swiButton7.Value = True
            Case Is = "&"
                ledTTLr7.Value = False
                swiButton7.Value = False
            Case Is = "8"
                ledTTLr8.Value = True
                swiButton8.Value = True
            Case Is = "*"
                ledTTLr8.Value = False
                swiButton8.Value = False
            Case Is = "9"
                ledTTLr9.Value = True
                swiButton9.Value = True
            Case Is = "("
                ledTTLr9.Value = False
                swiButton9.Value = False
            Case Is = "0"
                ledTTLr10.Value = True
                swiButton10.Value = True
            Case Is = ")"
                ledTTLr10.Value = False
                swiButton10.Value = False
        End Select
    End Sub

End Class
