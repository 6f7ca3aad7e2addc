' Translates the latest message from the connected device, held in the shared field
' strLastARMData, into on/off states of the form's input indicator LEDs and button switches. There
' are three decoders for three message formats. One reads a spaced record of port, action, input
' and timestamp. One reads single-character press and release codes. One reads a hex port value
' whose bits each drive one indicator. All three read only that shared field, so the caller must
' store the new message first and then call the decoder that matches the active protocol.
Imports NationalInstruments.UI

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '=============================Module Level Parameters==========================================
    'Checking the IN led state with XID
    'Checking the IN led state with serial protocol

    Public Sub Check_XID_LEDS() ' sub updates IN boxes with relevent LEDs on or off IF a button press or
        'release has been received both in the Tpad.vb behaviour sub and the check XID Labjack commands sub
        intModeInReturn = InStr(strLastARMData, "MODE")
        ' InStr returns the 1-based position of "MODE", or 0 when it is absent. Any message that
        ' contains the word is therefore neither echoed nor decoded here.
        If intModeInReturn = 0 Then
            ' Each decoded message is followed by a blank line. Moving the caret to the end and
            ' scrolling to it keeps the newest entry in view.
            rtbReceive.Text = rtbReceive.Text & strLastARMData & vbCrLf & vbCrLf
            rtbReceive.Select(rtbReceive.TextLength, 0)
            rtbReceive.ScrollToCaret()
            lngReceiveRTBLength = strLastARMData.Length
            If lngReceiveRTBLength > 0 Then
                ' Fields sit at fixed positions: port at 1, action at 3, input at 5 and timestamp
                ' from 7, with separators at 2, 4 and 6. For example, "A P 3 12345" (length 11)
                ' gives port "A", action "P", input "3" and Mid(...,7,11-6) = "12345". If the data
                ' is empty, this block is skipped and the previous message's port, action and
                ' input stay in place for the checks below.
                strLastXIDCommandPortNumber = Mid(strLastARMData, 1, 1)
                strLastXIDCommandInputAction = Mid(strLastARMData, 3, 1)
                strLastXIDCommandInputNumber = Mid(strLastARMData, 5, 1)
                ' The timestamp text is converted implicitly into the Long field, so everything
                ' from position 7 onward must be a whole number.
                lngLastXIDmSTimeStamp = Mid(strLastARMData, 7, lngReceiveRTBLength - 6)
                ' The "N0" format shows the count with no decimals and with group separators. For
                ' example, 12345 appears as "12,345" under a culture that groups with commas.
                lblmSTimer.Text = lngLastXIDmSTimeStamp.ToString("N0")
            End If
            ' A press sets the matching indicators True, and the release block further down
            ' mirrors it with False. Any action other than "P" or "R", any unlisted port and any
            ' unlisted input number leave every indicator unchanged.
            If strLastXIDCommandInputAction = "P" Then 'pressed
                If strLastXIDCommandPortNumber = "A" Then 'button box
                    If strLastXIDCommandInputNumber = "1" Then
                        ledTTLr1.Value = True
                        swiButton1.Value = True
                    End If
                    If strLastXIDCommandInputNumber = "2" Then
                        ledTTLr2.Value = True
                        swiButton2.Value = True
                    End If
                    If strLastXIDCommandInputNumber = "3" Then
                        ledTTLr3.Value = True
                        swiButton3.Value = True
                    End If
                    If strLastXIDCommandInputNumber = "4" Then
                        ledTTLr4.Value = True
                        swiButton4.Value = True
                    End If
                    If strLastXIDCommandInputNumber = "5" Then
                        ledTTLr5.Value = True
                        swiButton5.Value = True
                    End If
                    If strLastXIDCommandInputNumber = "6" Then
                        ledTTLr6.Value = True
                        swiButton6.Value = True
                    End If
                    If strLastXIDCommandInputNumber = "7" Then
                        ledTTLr7.Value = True
                        swiButton7.Value = True
                    End If
                    If strLastXIDCommandInputNumber = "8" Then
                        ledTTLr8.Value = True
                        swiButton8.Value = True
                    End If
                    If strLastXIDCommandInputNumber = "9" Then
                        ledTTLr9.Value = True
                        swiButton9.Value = True
                    End If
                    ' The input number is a single character, so "0" stands for the tenth button.
                    If strLastXIDCommandInputNumber = "0" Then
                        ledTTLr10.Value = True
                        swiButton10.Value = True
                    End If
                End If
                ' On port "C", only inputs "1" and "2" are handled. Each one drives a TTL input
                ' LED (11 or 12) together with its optical LED.
                If strLastXIDCommandPortNumber = "C" Then 'optical key
                    If strLastXIDCommandInputNumber = "1" Then
                        ledTTLr11.Value = True
                        ledOpto1.Value = True
                    End If
                    If strLastXIDCommandInputNumber = "2" Then
                        ledTTLr12.Value = True
                        ledOpto2.Value = True
                    End If
                End If
                If strLastXIDCommandPortNumber = "M" Then 'voice key
                    If strLastXIDCommandInputNumber = "1" Then
                        ledTTLr13.Value = True
                        ledVK.Value = True
                    End If
                End If
                ' Port "T" has no paired switch or second LED, so only the fourteenth TTL LED
                ' follows it.
                If strLastXIDCommandPortNumber = "T" Then 'TTL out 14
                    If strLastXIDCommandInputNumber = "1" Then
                        ledTTLr14.Value = True
                    End If
                End If
            End If
            ' This block undoes exactly what the press block above sets, port by port and input by
            ' input, so that a press followed by a release returns the display to its earlier
            ' state.
            If strLastXIDCommandInputAction = "R" Then 'released
                If strLastXIDCommandPortNumber = "A" Then 'button box
                    If strLastXIDCommandInputNumber = "1" Then
                        ledTTLr1.Value = False
                        swiButton1.Value = False
                    End If
                    If strLastXIDCommandInputNumber = "2" Then
                        ledTTLr2.Value = False
                        swiButton2.Value = False
                    End If
                    If strLastXIDCommandInputNumber = "3" Then
                        ledTTLr3.Value = False
                        swiButton3.Value = False
                    End If
                    If strLastXIDCommandInputNumber = "4" Then
                        ledTTLr4.Value = False
                        swiButton4.Value = False
                    End If
                    If strLastXIDCommandInputNumber = "5" Then
                        ledTTLr5.Value = False
                        swiButton5.Value = False
                    End If
                    If strLastXIDCommandInputNumber = "6" Then
                        ledTTLr6.Value = False
                        swiButton6.Value = False
                    End If
                    If strLastXIDCommandInputNumber = "7" Then
                        ledTTLr7.Value = False
                        swiButton7.Value = False
                    End If
                    If strLastXIDCommandInputNumber = "8" Then
                        ledTTLr8.Value = False
                        swiButton8.Value = False
                    End If
                    If strLastXIDCommandInputNumber = "9" Then
                        ledTTLr9.Value = False
                        swiButton9.Value = False
                    End If
                    If strLastXIDCommandInputNumber = "0" Then
                        ledTTLr10.Value = False
                        swiButton10.Value = False
                    End If
                End If
                If strLastXIDCommandPortNumber = "C" Then 'optical key
                    If strLastXIDCommandInputNumber = "1" Then
                        ledTTLr11.Value = False
                        ledOpto1.Value = False
                    End If
                    If strLastXIDCommandInputNumber = "2" Then
                        ledTTLr12.Value = False
                        ledOpto2.Value = False
                    End If
                End If
                If strLastXIDCommandPortNumber = "M" Then 'voice key
                    If strLastXIDCommandInputNumber = "1" Then
                        ledTTLr13.Value = False
                        ledVK.Value = False
                    End If
                End If
                If strLastXIDCommandPortNumber = "T" Then 'TTL out 14
                    If strLastXIDCommandInputNumber = "1" Then
                        ledTTLr14.Value = False
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The whole message is compared as one string, so it must be exactly one character. A digit,
    ''' bracket, hyphen or equals sign turns an indicator on. The character typed with Shift on the
    ''' same key of a US keyboard layout turns that indicator off, for example "3" for press and "#"
    ''' for release.
    ''' </summary>
    Public Sub Check_Serial_LEDS() ' sub updates IN boxes with relevent LEDs on for serial protocol
        ' No line break is added here, unlike the record decoder, so successive codes run together
        ' in the box, for example "1!2@". Characters not listed below are still echoed but change
        ' nothing.
        rtbReceive.Text = rtbReceive.Text & strLastARMData
        rtbReceive.Select(rtbReceive.TextLength, 0)
        rtbReceive.ScrollToCaret()
        Select Case strLastARMData
            Case "1"
                ledTTLr1.Value = True
                swiButton1.Value = True
            Case "!"
                ledTTLr1.Value = False
                swiButton1.Value = False
            Case "2"
                ledTTLr2.Value = True
                swiButton2.Value = True
            Case "@"
                ledTTLr2.Value = False
                swiButton2.Value = False
            Case "3"
                ledTTLr3.Value = True
                swiButton3.Value = True
            Case "#"
                ledTTLr3.Value = False
                swiButton3.Value = False
            Case "4"
                ledTTLr4.Value = True
                swiButton4.Value = True
            Case "$"
                ledTTLr4.Value = False
                swiButton4.Value = False
            Case "5"
                ledTTLr5.Value = True
                swiButton5.Value = True
            Case "%"
                ledTTLr5.Value = False
                swiButton5.Value = False
            Case "6"
                ledTTLr6.Value = True
                swiButton6.Value = True
            Case "^"
                ledTTLr6.Value = False
                swiButton6.Value = False
            Case "7"
                ledTTLr7.Value = True
                swiButton7.Value = True
            Case "&"
                ledTTLr7.Value = False
                swiButton7.Value = False
            Case "8"
                ledTTLr8.Value = True
                swiButton8.Value = True
            Case "*"
                ledTTLr8.Value = False
                swiButton8.Value = False
            Case "9"
                ledTTLr9.Value = True
                swiButton9.Value = True
            Case "("
                ledTTLr9.Value = False
                swiButton9.Value = False
            Case "0"
                ledTTLr10.Value = True
                swiButton10.Value = True
            Case ")"
                ledTTLr10.Value = False
                swiButton10.Value = False
            ' The brackets drive the optical pair and TTL LEDs 11 and 12, "-" drives the voice LED
            ' with TTL 13, and "=" drives TTL 14 alone. Their shifted forms release them.
            Case "["
                ledTTLr11.Value = True
                ledOpto1.Value = True
            Case "{"
                ledTTLr11.Value = False
                ledOpto1.Value = False
            Case "]"
                ledTTLr12.Value = True
                ledOpto2.Value = True
            Case "}"
                ledTTLr12.Value = False
                ledOpto2.Value = False
            Case "-"
                ledTTLr13.Value = True
                ledVK.Value = True
            Case "_"
                ledTTLr13.Value = False
                ledVK.Value = False
            Case "="
                ledTTLr14.Value = True
            Case "+"
                ledTTLr14.Value = False
        End Select
    End Sub
    Public Sub CheckInLEDs() ' sub updates IN boxes with relevent LEDs on or off 'USED FOR T1 not TPad
        Try
            ' This test must come before the base-16 conversion below, because "XX" is not valid
            ' hex text.
            If strLastARMData <> "XX" Then ' "XX" is the Hex value used when Timer Output Mode is used
                intRemainder = 0
                rtbReceive.Text = rtbReceive.Text & strLastARMData
                ' Refresh repaints the box at once instead of waiting for the next paint message.
                rtbReceive.Refresh()
                rtbReceive.Select(rtbReceive.TextLength, 0)
                rtbReceive.ScrollToCaret()
                ' The raw hex text is shown in the port box as well as in the log.
                txtPortInValue.Text = strLastARMData
                ' The port text is parsed as base 16, so "A5" becomes 165. A value of 256 or more
                ' fails the range check below and leaves every indicator as it was. Text that is
                ' not valid hex throws, the Catch at the end absorbs the error, and the indicators
                ' are likewise left unchanged.
                intInputPortValue = Convert.ToInt32(strLastARMData, 16)

                ' the below code uses flags secondly for the LEDs on the bank
                If intInputPortValue < 256 Then ' so 0 to 255 in this case
                    ' Bits are tested from the highest down. Integer division by a bit's weight
                    ' gives 1 only when that bit is set, and subtracting the weight leaves just
                    ' the lower bits for the next test. Trace for 165: 165\128=1 (TTL 14 on, 37
                    ' left), 37\64=0 (voice off), 37\32=1 (Opto2 on, 5 left), 5\16=0 (Opto1 off),
                    ' 5\8=0 (switch 4 off), 5\4=1 (switch 3 on, 1 left), 1\2=0 (switch 2 off),
                    ' 1\1=1 (switch 1 on).
                    intRemainder = intInputPortValue \ 128
                    If intRemainder = 1 Then
                        ledTTLr14.Value = True
                        intInputPortValue = intInputPortValue - 128
                    Else
                        ledTTLr14.Value = False
                    End If
                    ' Every indicator in this chain is written on each call, either True or False.
                    ' The display therefore reflects the full port value rather than just a
                    ' change, unlike the two press/release decoders above.
                    intRemainder = intInputPortValue \ 64
                    If intRemainder = 1 Then
                        ledVK.Value = True
                        intInputPortValue = intInputPortValue - 64
                    Else
                        ledVK.Value = False
                    End If
                    intRemainder = intInputPortValue \ 32
                    If intRemainder = 1 Then
                        ledOpto2.Value = True
                        intInputPortValue = intInputPortValue - 32
                    Else
                        ledOpto2.Value = False
                    End If
                    intRemainder = intInputPortValue \ 16
                    If intRemainder = 1 Then
                        ledOpto1.Value = True
                        intInputPortValue = intInputPortValue - 16
                    Else
                        ledOpto1.Value = False
                    End If
                    ' The low four bits drive only switches 1 to 4. This decoder never touches
                    ' ledTTLr1 to ledTTLr13, so those LEDs keep whatever the other decoders last
                    ' set.
                    intRemainder = intInputPortValue \ 8
                    If intRemainder = 1 Then
                        swiButton4.Value = True
                        intInputPortValue = intInputPortValue - 8
                    Else
                        swiButton4.Value = False
                    End If
                    intRemainder = intInputPortValue \ 4
                    If intRemainder = 1 Then
                        swiButton3.Value = True
                        intInputPortValue = intInputPortValue - 4
                    Else
                        swiButton3.Value = False
                    End If
                    intRemainder = intInputPortValue \ 2
                    If intRemainder = 1 Then
                        swiButton2.Value = True
                        intInputPortValue = intInputPortValue - 2
                    Else
                        swiButton2.Value = False
                    End If
                    intRemainder = intInputPortValue \ 1
                    If intRemainder = 1 Then
                        swiButton1.Value = True
                        intInputPortValue = intInputPortValue - 1
                    Else
                        swiButton1.Value = False
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Check_XID_LEDS_LOG_original() ' sub updates IN boxes with relevent LEDs on or off IF a button press or release has been received both in the Tpad.vb behaviour sub and the check XID Labjack commands sub

    End Sub
End Class
