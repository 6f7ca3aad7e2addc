' Turns serial replies from the connected device into log lines, and drives the TTL output lines
' from the form's checkboxes. Check_XID_LEDS_LOG parses the latest reply in strLastARMData and
' updates a 20-slot on/off array that persists across calls. It then writes one decoded line and
' one time-stamped raw line into the log arrays, at the index held in intLineCounter.
' CheckManualOutput turns checkbox states into single-character commands in modes 1 to 5, or into
' one two-digit hex byte in mode 6, and echoes everything it sends into txtSend. chkMode1_Click
' moves the device into or out of mode 1, and calls CheckManualOutput(15) while intMode still
' holds the previous mode.
Imports Microsoft.Win32
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the latest device reply as a press or release of one input. It marks that input's slot
    ''' in strBuildRTLDataFromXiD, then appends a 32-character state-and-time line to strRawData and
    ''' a wall-clock line to strRawTPEData.
    ''' </summary>
    Public Sub Check_XID_LEDS_LOG()
        'This Sub will Check for XiD Opt. Port Data


        'Check ARM Return Data to see if Mode has been switched to "Real-Time Log (RTL)" 
        intModeInReturn = InStr(strLastARMData, "MODE")
        ' InStr returns 0 when "MODE" is absent. So only replies without it are logged; a reply
        ' containing "MODE" anywhere changes no array and leaves intLineCounter as it is.
        If (intModeInReturn = 0) Then
            ' Ctr2 is sampled on entry, before any parsing, so the elapsed time computed below
            ' does not include the parsing work.
            QueryPerformanceCounter(Ctr2)
            ' Each logged reply takes the next index in both strRawData and strRawTPEData. The
            ' counter is advanced before either array is written, so the two lines for one reply
            ' share an index.
            intLineCounter = intLineCounter + 1
            lngReceiveRTBLength = strLastARMData.Length
            ' An empty reply skips parsing. The port, action, input and timestamp from the
            ' previous call then stay in place, and the code below applies those values again.
            If (lngReceiveRTBLength > 0) Then
                'Get Integer Time Stamp Value from Return Press/Release Data
                strLastXIDCommandPortNumber = Mid$(strLastARMData, 1, 1)
                strLastXIDCommandInputAction = Mid$(strLastARMData, 3, 1)
                strLastXIDCommandInputNumber = Mid$(strLastARMData, 5, 1)
                ' The timestamp is everything from position 7 to the end, which is the length
                ' minus 6 characters, and it must read as a whole number for CLng. "A,P,3,1500"
                ' gives 1500 milliseconds.
                lngLastXIDmSTimeStamp = CLng(Mid$(strLastARMData, 7, CInt(lngReceiveRTBLength - 6)))
            End If


            ' Only "P" counts as a press. Any other action character, including one left over from
            ' an earlier reply, is handled as a release.
            Select Case strLastXIDCommandInputAction
                Case "P" 'Pressed Input
                    'Change Latest XiD Press Action to TTL O/P Data String



                    'AudioCode XiD Data Check

                    Select Case strLastXIDCommandPortNumber
                        ' Port A has ten inputs: digits "1" to "9" map to slots 1 to 9, and "0"
                        ' maps to slot 10. An input character with no matching case leaves the
                        ' array unchanged.
                        Case "A" 'XiD Input Port Number 'A' i.e. Inputs 1 - 10
                            Select Case strLastXIDCommandInputNumber
                                Case "1" 'XiD Input Port Number "A" 1st Input
                                    strBuildRTLDataFromXiD(1) = "1"
                                Case "2" 'XiD Input Port Number "A" 2nd Input
                                    strBuildRTLDataFromXiD(2) = "1"
                                Case "3" 'XiD Input Port Number "A" 3rd Input
                                    strBuildRTLDataFromXiD(3) = "1"
                                Case "4" 'XiD Input Port Number "A" 4th Input
                                    strBuildRTLDataFromXiD(4) = "1"
                                Case "5" 'XiD Input Port Number "A" 5th Input
                                    strBuildRTLDataFromXiD(5) = "1"
                                Case "6" 'XiD Input Port Number "A" 6th Input
                                    strBuildRTLDataFromXiD(6) = "1"
                                Case "7" 'XiD Input Port Number "A" 7th Input
                                    strBuildRTLDataFromXiD(7) = "1"
                                Case "8" 'XiD Input Port Number "A" 8th Input
                                    strBuildRTLDataFromXiD(8) = "1"
                                Case "9" 'XiD Input Port Number "A" 9th Input
                                    strBuildRTLDataFromXiD(9) = "1"
                                Case "0" 'XiD Input Port Number "A" 10th Input
                                    strBuildRTLDataFromXiD(10) = "1"
                            End Select
                        Case Else
                    End Select
                    ' Ports C, M and T use slots 11 to 14. Each port has its own Select, so the
                    ' port character is tested four times, but it can match at most one of them.
                    Select Case strLastXIDCommandPortNumber
                        ' Port C inputs "1" and "2" map to slots 11 and 12; any other input
                        ' character on port C is ignored.
                        Case "C" 'XiD Input Port Number 'C' i.e. Inputs 1 - 2
                            Select Case strLastXIDCommandInputNumber
                                Case "1" 'XiD Input Port Number "C" 1st Input
                                    strBuildRTLDataFromXiD(11) = "1"
                                Case "2" 'XiD Input Port Number "C" 2nd Input
                                    strBuildRTLDataFromXiD(12) = "1"
                            End Select
                        Case Else
                    End Select
                    Select Case strLastXIDCommandPortNumber
                        ' Port M has a single input, "1", in slot 13, and port T below has a
                        ' single input, "1", in slot 14.
                        Case "M" 'XiD Input Port Number 'M' i.e. Inputs 1 
                            Select Case strLastXIDCommandInputNumber
                                Case "1" 'XiD Input Port Number "M" 1st Input
                                    strBuildRTLDataFromXiD(13) = "1"
                            End Select
                        Case Else
                    End Select
                    Select Case strLastXIDCommandPortNumber
                        Case "T" 'XiD Input Port Number 'T' i.e. Inputs 
                            Select Case strLastXIDCommandInputNumber
                                Case "1" 'XiD Input Port Number "T" 1st Input
                                    strBuildRTLDataFromXiD(14) = "1"
                            End Select
                        Case Else
                    End Select
                ' Mirrors the press branch slot for slot but writes "0". A release therefore
                ' clears exactly the slot that the same port and input set on press.
                Case Else 'Released Input
                    'Change Latest XiD Press Action to TTL O/P Data String


                    'AudioCode XiD Data Check

                    Select Case strLastXIDCommandPortNumber
                        Case "A" 'XiD Input Port Number 'A' i.e. Inputs 1 - 10
                            Select Case strLastXIDCommandInputNumber
                                Case "1" 'XiD Input Port Number "A" 1st Input
                                    strBuildRTLDataFromXiD(1) = "0"
                                Case "2" 'XiD Input Port Number "A" 2nd Input
                                    strBuildRTLDataFromXiD(2) = "0"
                                Case "3" 'XiD Input Port Number "A" 3rd Input
                                    strBuildRTLDataFromXiD(3) = "0"
                                Case "4" 'XiD Input Port Number "A" 4th Input
                                    strBuildRTLDataFromXiD(4) = "0"
                                Case "5" 'XiD Input Port Number "A" 5th Input
                                    strBuildRTLDataFromXiD(5) = "0"
                                Case "6" 'XiD Input Port Number "A" 6th Input
                                    strBuildRTLDataFromXiD(6) = "0"
                                Case "7" 'XiD Input Port Number "A" 7th Input
                                    strBuildRTLDataFromXiD(7) = "0"
                                Case "8" 'XiD Input Port Number "A" 8th Input
                                    strBuildRTLDataFromXiD(8) = "0"
                                Case "9" 'XiD Input Port Number "A" 9th Input
                                    strBuildRTLDataFromXiD(9) = "0"
                                Case "0" 'XiD Input Port Number "A" 10th Input
                                    strBuildRTLDataFromXiD(10) = "0"
                            End Select
                        Case Else
                    End Select
                    Select Case strLastXIDCommandPortNumber
                        Case "C" 'XiD Input Port Number 'C' i.e. Inputs 1 - 2
                            Select Case strLastXIDCommandInputNumber
                                Case "1" 'XiD Input Port Number "C" 1st Input
                                    strBuildRTLDataFromXiD(11) = "0"
                                Case "2" 'XiD Input Port Number "C" 2nd Input
                                    strBuildRTLDataFromXiD(12) = "0"
                            End Select
                        Case Else
                    End Select
                    Select Case strLastXIDCommandPortNumber
                        Case "M" 'XiD Input Port Number 'M' i.e. Inputs 1 
                            Select Case strLastXIDCommandInputNumber
                                Case "1" 'XiD Input Port Number "M" 1st Input
                                    strBuildRTLDataFromXiD(13) = "0"
                            End Select
                        Case Else
                    End Select
                    Select Case strLastXIDCommandPortNumber
                        Case "T" 'XiD Input Port Number 'T' i.e. Inputs 
                            Select Case strLastXIDCommandInputNumber
                                Case "1" 'XiD Input Port Number "T" 1st Input
                                    strBuildRTLDataFromXiD(14) = "0"
                            End Select
                        Case Else
                    End Select
            End Select
            ' Slots 15 to 20 carry no input. They are reset to "0" on every call, so these six
            ' characters read "0" in every logged line.
            For j1Loop As Integer = 15 To 20
                strBuildRTLDataFromXiD(j1Loop) = "0"
            Next
            strRawData(intLineCounter) = ""
            ' Joins slots 1 to 20 in order; slot 0 is not part of the line. For example, with only
            ' A3 held down and the other slots at "0", this gives "00100000000000000000".
            For z1Loop As Integer = 1 To 20

                strRawData(intLineCounter) = strRawData(intLineCounter) & strBuildRTLDataFromXiD(z1Loop)

            Next
            '(14 TTL O/P & 6 Unused = 20 Bytes) followed by the Last Time Stamp Value.
            lngLastXIDmSTimeStampInMicroSeconds = lngLastXIDmSTimeStamp * 1000
            ' The millisecond timestamp is multiplied by 1000 and zero-padded to 12 digits, so
            ' 1500 becomes "000001500000". A full line is the 20 state characters followed by
            ' these 12 digits.
            strRawData(intLineCounter) = strRawData(intLineCounter) & lngLastXIDmSTimeStampInMicroSeconds.ToString("D12")

            ' Performance-counter ticks since Ctr1, divided by Freq, give seconds; multiplying by
            ' 1000 gives milliseconds. Ctr1 is not set in this method. Example: a gap of 5,000,000
            ' ticks at a Freq of 10,000,000 gives 500.
            dblElapsedTime = (Ctr2 - Ctr1) / Freq * 1000  'ms
            ' The wall-clock stamp uses four-digit year, 24-hour time and milliseconds, so lines
            ' sort correctly as text.
            strTodaysDate = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss.fff")
            ' The second log line keeps the reply exactly as received, so it can be compared with
            ' the decoded line stored at the same index in strRawData.
            strRawTPEData(intLineCounter) = strTodaysDate & "," & dblElapsedTime & "," & strLastARMData

        End If

    End Sub
    Public Sub CheckManualOutput_OLD(ByVal intLine As Integer)

    End Sub
        ''' <summary>
        ''' Sends the state of one TTL line, chosen by intLine, to the device. Values 1 to 13 pick a
        ''' line and 15 clears all of them, while mode 6 ignores intLine and rebuilds a whole byte
        ''' from the checkboxes.
        ''' </summary>
        Public Sub CheckManualOutput(ByVal intLine As Integer)
        'Need to find out which item has been check or Unchecked
        Dim intBitsMode345, intPortOutValue As Integer

        ' Any intMode below 6 other than 0 takes the per-character path. In that path nothing is
        ' sent unless booCOMPortOrJALROTECConnected is set.
        If intMode <> 0 And intMode < 6 Then


            If booCOMPortOrJALROTECConnected Then
                Select Case intLine
                    Case Is = 1 'TTL r1 has changed so output TTL pulse string..

                        If chkTTLr1.CheckState = CheckState.Checked Then
                            WriteCOM("1")
                            txtSend.Text = txtSend.Text & "1"
                        Else
                            WriteCOM("!")
                            txtSend.Text = txtSend.Text & "!"
                        End If

                    Case Is = 2 'TTL r2 has changed so output TTL pulse string..


                        If chkTTLr2.CheckState = CheckState.Checked Then
                            WriteCOM("2")
                            txtSend.Text = txtSend.Text & "2"
                        Else
                            WriteCOM("@")
                            txtSend.Text = txtSend.Text & "@"
                        End If
                    Case Is = 3 'TTL r3 has changed so output TTL pulse string..

                        If chkTTLr3.CheckState = CheckState.Checked Then
                            WriteCOM("3")
                            txtSend.Text = txtSend.Text & "3"
                        Else
                            WriteCOM("#")
                            txtSend.Text = txtSend.Text & "#"
                        End If
                    Case Is = 4 'TTL r4 has changed so output TTL pulse string..

                        If chkTTLr4.CheckState = CheckState.Checked Then
                            WriteCOM("4")
                            txtSend.Text = txtSend.Text & "4"
                        Else
                            WriteCOM("$")
                            txtSend.Text = txtSend.Text & "$"
                        End If
                    Case Is = 5 'TTL r5 has changed so output TTL pulse string..

                        If chkTTLr5.CheckState = CheckState.Checked Then
                            WriteCOM("5")
                            txtSend.Text = txtSend.Text & "5"
                        Else
                            WriteCOM("%")
                            txtSend.Text = txtSend.Text & "%"
                        End If
                    Case Is = 6 'TTL r6 has changed so output TTL pulse string..

                        If chkTTLr6.CheckState = CheckState.Checked Then
                            WriteCOM("6")
                            txtSend.Text = txtSend.Text & "6"
                        Else
                            WriteCOM("^")
                            txtSend.Text = txtSend.Text & "^"
                        End If
                    Case Is = 7 'TTL r7 has changed so output TTL pulse string..

                        If chkTTLr7.CheckState = CheckState.Checked Then
                            WriteCOM("7")
                            txtSend.Text = txtSend.Text & "7"
                        Else
                            WriteCOM("&")
                            txtSend.Text = txtSend.Text & "&"
                        End If
                    Case Is = 8 'TTL r8 has changed so output TTL pulse string..

                        If chkTTLr8.CheckState = CheckState.Checked Then
                            WriteCOM("8")
                            txtSend.Text = txtSend.Text & "8"
                        Else
                            WriteCOM("*")
                            txtSend.Text = txtSend.Text & "*"
                        End If
                    Case Is = 9 'TTL r9 has changed so output TTL pulse string..

                        If chkTTLr9.CheckState = CheckState.Checked Then
                            WriteCOM("9")
                            txtSend.Text = txtSend.Text & "9"
                        Else
                            WriteCOM("(")
                            txtSend.Text = txtSend.Text & "("
                        End If
                    Case Is = 10 'TTL r10 Has changed so output TTL pulse string..

                        If chkTTLr10.CheckState = CheckState.Checked Then
                            WriteCOM("0")
                            txtSend.Text = txtSend.Text & "0"
                        Else
                            WriteCOM(")")
                            txtSend.Text = txtSend.Text & ")"
                        End If
                    Case Is = 11 'TTL r11 has changed so output TTL pulse string..

                        If chkTTLr11.CheckState = CheckState.Checked Then
                            WriteCOM("[")
                            txtSend.Text = txtSend.Text & "["
                        Else
                            WriteCOM("{")
                            txtSend.Text = txtSend.Text & "{"
                        End If
                    Case Is = 12 'TTL r12 has changed so output TTL pulse string..

                        If chkTTLr12.CheckState = CheckState.Checked Then
                            WriteCOM("]")
                            txtSend.Text = txtSend.Text & "]"
                        Else
                            WriteCOM("}")
                            txtSend.Text = txtSend.Text & "}"
                        End If
                    Case Is = 13 'TTL r13 has changed so output TTL pulse string..

                        If chkTTLr13.CheckState = CheckState.Checked Then
                            WriteCOM("-")
                            txtSend.Text = txtSend.Text & "-"
                        Else
                            WriteCOM("_")
                            txtSend.Text = txtSend.Text & "_"
                        End If
                    Case Is = 15 'Clear ALL TTL r1 - r13 outputs...
                        If chkTTLClearAll.CheckState = CheckState.Checked Then
                            WriteCOM("!")
                            WriteCOM("@")
                            WriteCOM("#")
                            WriteCOM("$")
                            WriteCOM("%")
                            WriteCOM("^")
                            WriteCOM("&")
                            WriteCOM("*")
                            WriteCOM("(")
                            WriteCOM(")")
                            WriteCOM("{")
                            WriteCOM("}")
                            WriteCOM("_")
                            txtSend.Text = txtSend.Text & "!"
                            txtSend.Text = txtSend.Text & "@"
                            txtSend.Text = txtSend.Text & "#"
                            txtSend.Text = txtSend.Text & "$"
                            txtSend.Text = txtSend.Text & "%"
                            txtSend.Text = txtSend.Text & "^"
                            txtSend.Text = txtSend.Text & "&"
                            txtSend.Text = txtSend.Text & "*"
                            txtSend.Text = txtSend.Text & "("
                            txtSend.Text = txtSend.Text & ")"
                            txtSend.Text = txtSend.Text & "{"
                            txtSend.Text = txtSend.Text & "}"
                            txtSend.Text = txtSend.Text & "_"
                            ' Unchecking in code raises CheckedChanged, whose handlers in this
                            ' class have empty bodies, so no further characters are sent while the
                            ' boxes are reset.
                            chkTTLr1.Checked = False
                            chkTTLr2.Checked = False
                            chkTTLr3.Checked = False
                            chkTTLr4.Checked = False
                            chkTTLr5.Checked = False
                            chkTTLr6.Checked = False
                            chkTTLr7.Checked = False
                            chkTTLr8.Checked = False
                            chkTTLr9.Checked = False
                            chkTTLr10.Checked = False
                            chkTTLr11.Checked = False
                            chkTTLr12.Checked = False
                            chkTTLr13.Checked = False
                            chkTTLClearAll.Checked = False
                            ' The LEDs are switched off directly, including ledTTLr14, which has
                            ' no command character in this method.
                            ledTTLr1.Value = False
                            ledTTLr2.Value = False
                            ledTTLr3.Value = False
                            ledTTLr4.Value = False
                            ledTTLr5.Value = False
                            ledTTLr6.Value = False
                            ledTTLr7.Value = False
                            ledTTLr8.Value = False
                            ledTTLr9.Value = False
                            ledTTLr10.Value = False
                            ledTTLr11.Value = False
                            ledTTLr12.Value = False
                            ledTTLr13.Value = False
                            ledTTLr14.Value = False
                        End If

                    ' No case exists for 14, so intLine 14 and any other unlisted value send
                    ' nothing in modes 1 to 5.
                    Case Else

                End Select
            End If
        End If

        ' Mode 6 sends one byte built from eight checkboxes instead of per-line characters. It
        ' runs on every call while chkMode6 is checked, whatever intLine is.
        If intMode = 6 And chkMode6.CheckState = CheckState.Checked Then


            ' Clearing the boxes before the byte is built means a clear-all request in mode 6
            ' results in the byte 00 being sent.
            If chkTTLClearAll.CheckState = CheckState.Checked Then
                chkTTLr1.Checked = False
                chkTTLr2.Checked = False
                chkTTLr3.Checked = False
                chkTTLr4.Checked = False
                chkTTLr5.Checked = False
                chkTTLr6.Checked = False
                chkTTLr7.Checked = False
                chkTTLr8.Checked = False
                chkTTLr9.Checked = False
                chkTTLr10.Checked = False
                chkTTLr11.Checked = False
                chkTTLr12.Checked = False
                chkTTLr13.Checked = False
                chkTTLClearAll.Checked = False
            End If
            intBitsMode345 = &H0
            ' Each of the eight LEDs is set to follow its own checkbox, whether or not that box
            ' adds to the sum.
            If chkTTLr5.CheckState = CheckState.Checked Then
                intBitsMode345 = intBitsMode345 + 128 'Set Bit                        
                ledTTLr5.Value = True
            Else
                ledTTLr5.Value = False
            End If
            If chkTTLr13.CheckState = CheckState.Checked Then
                intBitsMode345 = intBitsMode345 + 64 'Set Bit                    
                ledTTLr13.Value = True
            Else
                ledTTLr13.Value = False
            End If
            If chkTTLr12.CheckState = CheckState.Checked Then
                intBitsMode345 = intBitsMode345 + 32 'Set Bit   
                ledTTLr12.Value = True
            Else
                ledTTLr12.Value = False
            End If
            If chkTTLr11.CheckState = CheckState.Checked Then               
                intBitsMode345 = intBitsMode345 + 16  'Set Bit
                ledTTLr11.Value = True
            Else
                ledTTLr11.Value = False
            End If
            If chkTTLr4.CheckState = CheckState.Checked Then
                intBitsMode345 = intBitsMode345 + 8 'Set Bit                    
                ledTTLr4.Value = True
            Else
                ledTTLr4.Value = False
            End If
            If chkTTLr3.CheckState = CheckState.Checked Then                
                intBitsMode345 = intBitsMode345 + 4  'Set Bit
                ledTTLr3.Value = True
            Else
                ledTTLr3.Value = False
            End If
            If chkTTLr2.CheckState = CheckState.Checked Then               
                intBitsMode345 = intBitsMode345 + 2 'Set Bit
                ledTTLr2.Value = True
            Else
                ledTTLr2.Value = False
            End If
            If chkTTLr1.CheckState = CheckState.Checked Then               
                intBitsMode345 = intBitsMode345 + 1 'Set Bit
                ledTTLr1.Value = True
            Else
                ledTTLr1.Value = False
            End If
            intPortOutValue = intBitsMode345
            ' "X2" formats the byte as two uppercase hex digits, so 129 becomes "81" and 0 becomes
            ' "00".
            txtPortOutValue.Text = intPortOutValue.ToString("X2") 'convert to Hex value
            txtSend.Text = txtSend.Text & txtPortOutValue.Text
            If booDebugOn Then Debug("Sent: " & txtPortOutValue.Text)
            ' The two hex characters are written straight to comPort rather than through WriteCOM,
            ' with no line ending added.
            Me.comPort.Write("" & txtPortOutValue.Text)
        End If

        If intMode = 6 And chkMode6.CheckState = CheckState.Unchecked Then
            chkTTLr1.Checked = False
            ledTTLr1.Value = False
            chkTTLr2.Checked = False
            ledTTLr2.Value = False
            chkTTLr3.Checked = False
            ledTTLr3.Value = False
            chkTTLr4.Checked = False
            ledTTLr4.Value = False
            chkTTLr5.Checked = False
            ledTTLr5.Value = False
            chkTTLr6.Checked = False
            ledTTLr6.Value = False
            chkTTLr7.Checked = False
            ledTTLr7.Value = False
            chkTTLr8.Checked = False
            ledTTLr8.Value = False
            chkTTLr9.Checked = False
            ledTTLr9.Value = False
            chkTTLr10.Checked = False
            ledTTLr11.Value = False
            chkTTLr11.Checked = False
            ledTTLr10.Value = False
            chkTTLr12.Checked = False
            ledTTLr12.Value = False
            chkTTLr13.Checked = False
            ledTTLr13.Value = False
            ' The value is zero, so the text shown, echoed to txtSend and written to the port is
            ' "00".
            intBitsMode345 = &H0
            intPortOutValue = intBitsMode345
            txtPortOutValue.Text = intPortOutValue.ToString("X2") 'convert to Hex value
            txtSend.Text = txtSend.Text & txtPortOutValue.Text
            If booDebugOn Then Debug("Sent: " & txtPortOutValue.Text)
            Me.comPort.Write("" & txtPortOutValue.Text)
        End If

    End Sub
    ''' <summary>
    ''' The CheckedChanged handlers have empty bodies. Changing a box, whether in code or by the
    ''' user, sends nothing by itself; output goes out when CheckManualOutput is called.
    ''' </summary>
    Private Sub chkTTLr1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr1.CheckedChanged


    End Sub
    Private Sub chkTTLr2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr2.CheckedChanged


    End Sub
    Private Sub chkTTLr3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr3.CheckedChanged


    End Sub
    Private Sub chkTTLr4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr4.CheckedChanged


    End Sub
    Private Sub chkTTLr5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr5.CheckedChanged

    End Sub
    Private Sub chkTTLr6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr6.CheckedChanged

    End Sub
    Private Sub chkTTLr7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr7.CheckedChanged

    End Sub
    Private Sub chkTTLr8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr8.CheckedChanged

    End Sub
    Private Sub chkTTLr9_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr9.CheckedChanged

    End Sub
    Private Sub chkTTLr10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr10.CheckedChanged

    End Sub
    Private Sub chkTTLr11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr11.CheckedChanged

    End Sub
    Private Sub chkTTLr12_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr12.CheckedChanged

    End Sub
    Private Sub chkTTLr13_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr13.CheckedChanged

    End Sub
    Private Sub chkTTLr14_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLr14.CheckedChanged

    End Sub
    Private Sub chkTTLClearAll_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTTLClearAll.CheckedChanged

    End Sub

    ''' <summary>
    ''' Sends the single character "R" with no line ending, then shows 0 on the millisecond timer
    ''' label; the integer is converted to text implicitly.
    ''' </summary>
    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click

        WriteCOM("R")
        lblmSTimer.Text = 0

    End Sub

    ''' <summary>
    ''' All work is gated on the connection flag. Clicking while disconnected only toggles the box,
    ''' and ClearCOMPort then runs first in both branches.
    ''' </summary>
    Private Sub chkMode1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMode1.Click

        If booCOMPortOrJALROTECConnected Then

            ClearCOMPort()


            ' The box's state after the click decides the direction: checked enters mode 1,
            ' unchecked returns the form to mode 0.
            If chkMode1.CheckState = CheckState.Checked Then


                'Make sure clear the TTL line array and clean up any flashing led's
                chkTTLClearAll.Checked = True
                ' intMode still holds the previous mode here, because it is set to 1 further down.
                ' The clear characters therefore go out only if that mode was 1 to 5; a previous
                ' mode 6 takes the mode-6 path, and from mode 0 nothing is sent.
                CheckManualOutput(15)
                ' An enabled stop button is treated as a running recording. It is stopped and
                ' saved with SaveRTLFile before the mode changes, and the window title is reset
                ' using intPCDate.
                If ToolStripButtonStopFile.Enabled Then
                    ToolStripButtonStopFile.Enabled = False
                    StopRecordingToXiDDataFileToolStripMenuItem.Enabled = False
                    SaveRTLFile()
                    Me.Text = "T-Pad Configuration & Test (" & intPCDate & ")"
                End If

                grpMode6PortValues.Visible = False
                Enable_Mode6_LEDs()
                booKeyboardHIDPreview = True
                tmrSerialMonitorTerminal.Enabled = False
                strOldBuffer = ""
                strBuffer = ""
                ' Setting Checked in code raises CheckedChanged but not Click, so the other modes'
                ' Click handlers do not run. Their boxes and LEDs are therefore reset here
                ' directly.
                chkMode0.Checked = False
                chkMode2.Checked = False
                chkMode3.Checked = False
                chkMode4.Checked = False
                chkMode5.Checked = False
                chkMode6.Checked = False
                'Make sure to switch active checkbox item to 1 for correct display
                ledMode0Active.Value = False
                ledMode2Active.Value = False
                ledMode3Active.Value = False
                ledMode4Active.Value = False
                ledMode5Active.Value = False
                ledMode6Active.Value = False
                'Enable TTL Checkboxes

                chkTTLr1.Enabled = True
                ' All fourteen TTL boxes are enabled so that lines can be switched by hand in mode
                ' 1.
                chkTTLr2.Enabled = True
                chkTTLr3.Enabled = True
                chkTTLr4.Enabled = True
                chkTTLr5.Enabled = True
                chkTTLr6.Enabled = True
                chkTTLr7.Enabled = True
                chkTTLr8.Enabled = True
                chkTTLr9.Enabled = True
                chkTTLr10.Enabled = True
                chkTTLr11.Enabled = True
                chkTTLr12.Enabled = True
                chkTTLr13.Enabled = True
                chkTTLr14.Enabled = True

                cmdReadTimer.Enabled = False

                cmdReset.Enabled = False


                ledMode1Active.Value = True
                lblmSTimer.Text = 0
                Disable_XiD_File()
                Disable_OptoVKSetting()
                ' intMode changes to 1 only after CheckManualOutput(15) above has run under the
                ' old mode.
                intMode = 1
                ' strLastCommandSent is set just before each write. For the mode command the
                ' stored text is "MODx", not "MOD1". Both commands end in CR LF.
                strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)

                ' Wait(250) separates "X" from "MOD1", so the two commands are not written back to
                ' back.
                Wait(250)
                strLastCommandSent = "MODx"
                WriteCOM("MOD1" & vbCrLf)


            Else


                ' Leaving mode 1 returns the form to mode 0: every other mode box is unchecked and
                ' its LED switched off, chkMode0 and its LED are turned on, and the TTL boxes are
                ' disabled.
                cmdReset.Enabled = False
                tmrSerialMonitorTerminal.Enabled = False
                chkMode1.Checked = False
                chkMode2.Checked = False
                chkMode3.Checked = False
                chkMode4.Checked = False
                chkMode5.Checked = False
                chkMode6.Checked = False
                ledMode1Active.Value = False
                ledMode2Active.Value = False
                ledMode3Active.Value = False
                ledMode4Active.Value = False
                ledMode5Active.Value = False
                ledMode6Active.Value = False
                chkMode0.Checked = True
                ledMode0Active.Value = True
                'Disable TTL Checkboxes
                chkTTLr1.Enabled = False
                chkTTLr2.Enabled = False
                chkTTLr3.Enabled = False
                chkTTLr4.Enabled = False
                chkTTLr5.Enabled = False
                chkTTLr6.Enabled = False
                chkTTLr7.Enabled = False
                chkTTLr8.Enabled = False
                chkTTLr9.Enabled = False
                chkTTLr10.Enabled = False
                chkTTLr11.Enabled = False
                chkTTLr12.Enabled = False
                chkTTLr13.Enabled = False
                chkTTLr14.Enabled = False


                ' The receive, settings, send and buffer text are all emptied, so output left over
                ' from mode 1 does not carry into mode 0.
                rtbReceive.Text = ""
                strGetSettings = ""
                txtSend.Text = ""
                strBuffer = ""
                lblmSTimer.Text = 0
                booKeyboardHIDPreview = False
                Enable_OptoVKSetting()
                ' Unlike the branch that enters mode 1, only "X" is sent here, and no MOD command
                ' follows it.
                intMode = 0
                strLastCommandSent = "X"
                WriteCOM("X" & vbCrLf)
                ' Wait(250) is the last step, so the handler returns only after the pause that
                ' follows "X".
                Wait(250)


            End If
        End If

    End Sub


End Class
