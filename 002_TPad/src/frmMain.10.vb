' Calibrates the sensitivity threshold of either of the two optos on a serial-connected device,
' and handles the form controls around that calibration. Each routine sends "AAO", the opto
' number, a space and a level over comPort, and paints frmOptoCalibration black or white as the
' sample. After each Wait it reads the opto's state from the shared strLastARMData field. A run
' first raises the level until a "1" appears over black, then lowers it over white until a "0"
' appears, and combines the two levels into a final threshold. That threshold is sent to the
' device and copied into the slider, text box and numeric control for that opto.
' booAutoSettingOptos is True while a run is active, so the manual numeric-entry handler sends
' nothing, and every measuring phase starts with ClearCOMPort and reset buffers.
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Routines used to set the sensitivity of the optos

    Public Sub BBTKv3_Auto_Adjust_Opto(ByVal intOpto As Integer)
        'Automatically find the sensitivity level for the optos
        Dim intThresholdWhite As Integer = 255
        ' Halving-search calibration for opto intOpto, which is 1 or 2; any other value still
        ' sends commands but updates no controls. intThresholdBlack is the lower bound of the
        ' search and is raised to each level tried. intThresholdWhite stays at 255 as the upper
        ' bound.
        Dim intThresholdBlack As Integer = 0
        Dim intCount As Integer, intOLT As Integer
        Dim intThresholdOLT As Integer, intFinalThreshold As Integer
        Dim strSendDataTemp As String

        ledOpto1.Value = False
        ledOpto2.Value = False
        ' booAutoSettingOptos copies the connection flag, so with no connection it stays False and
        ' everything below is skipped.
        booAutoSettingOptos = booCOMPortOrJALROTECConnected

        'Set opto threshold parameters
        If booCOMPortOrJALROTECConnected = True Then

            'Set background colour to BLACK
            frmOptoCalibration.BackColor = Color.Black

            'clear up any connection problems
            ClearCOMPort()

            ' Seeding "0" means the black loop stops early only after a "1" arrives. This routine
            ' never writes strLastARMData again until the white phase, so each check reads
            ' whatever updated the field during the preceding Wait.
            strLastARMData = "0"
            strBuffer = ""
            strBufferTemp = ""

            Wait(100)
            ' The "X" command and the one-second pause come before the first AAO command of the
            ' black phase.
            WriteCOM("X" & vbCrLf)

            Wait(1000)

            'Start the opto thresholds
            intThresholdOLT = (intThresholdWhite - intThresholdBlack) / 2
            'Step the opto threshold to the opto OLT threshold 
            intCount = 1
            ' The first level is (255 - 0) / 2 = 127.5, which the implicit Integer conversion
            ' rounds to the even 128. Each pass then moves halfway toward 255 with the same
            ' rounding: 128, 192, 224, 240, 248, 252, 254. After that, 254 + 0.5 rounds back to
            ' 254, so the loop sends at most ten commands and never reaches 255.
            Do
                If intOpto = 1 Then
                    sliOpto1Sensitivity.Value = intThresholdOLT
                    txtOpto1Black.Text = (intThresholdOLT)
                End If
                If intOpto = 2 Then
                    sliOpto2Sensitivity.Value = intThresholdOLT
                    txtOpto2Black.Text = (intThresholdOLT)
                End If

                ' booSerialCommandSent is raised before every AAO write, and each command ends in
                ' CR LF.
                booSerialCommandSent = True
                strSendDataTemp = "AAO" & intOpto & " " & (intThresholdOLT)
                comPort.Write(strSendDataTemp & vbCrLf)

                Wait(200)

                ' The bounds are advanced before the reading is checked. On a "1" the level
                ' recorded below is therefore the next midpoint, not the one just sent: a "1"
                ' after sending 192 records 224.
                intThresholdBlack = intThresholdOLT
                intThresholdOLT = intThresholdBlack + (intThresholdWhite - intThresholdBlack) / 2

                If strLastARMData = "1" Then
                    'Stored the opto sensitivity in the array... finished this routine, exit
                    If intOpto = 1 Then
                        ledOpto1.Value = True
                        txtOpto1Black.Text = (intThresholdOLT)
                    End If
                    If intOpto = 2 Then
                        ledOpto2.Value = True
                        txtOpto2Black.Text = (intThresholdOLT)
                    End If
                    Exit Do
                End If

                intCount = intCount + 1
            Loop While intCount <= 10

            ' A "0" here means ten steps never produced a "1". 255 becomes the black level, so the
            ' white scan starts from the top of the range.
            If strLastARMData = "0" Then
                'Can't get a black threshold, so set it to maximum white and continue with the white routine
                intThresholdOLT = 255
                If intOpto = 1 Then
                    ledOpto1.Value = True
                    txtOpto1Black.Text = intThresholdOLT
                End If
                If intOpto = 2 Then
                    ledOpto2.Value = True
                    txtOpto2Black.Text = intThresholdOLT
                End If
            End If
            ' The two-second pause leaves the lit LED and the level visible before the LED is
            ' cleared.
            Wait(2000)

            If intOpto = 1 Then
                ledOpto1.Value = False

                txtOpto1Black.Text = intThresholdOLT
            End If
            If intOpto = 2 Then
                ledOpto2.Value = False
                txtOpto2Black.Text = intThresholdOLT
            End If

            'Set background colour to WHITE
            frmOptoCalibration.BackColor = Color.White

            'CHECKED
            'clear up any connection problems
            ClearCOMPort()

            ' Seeding "1" makes the white scan stop only when a "0" reading appears.
            strLastARMData = "1"
            strBuffer = ""
            strBufferTemp = ""

            ' Counts down one level at a time from the black level. The starting level is excluded
            ' from the "0" test by the intCount <> intThresholdOLT guard. If no lower level reads
            ' "0", intOLT ends at 0; starting from 254 that takes 255 commands at 200 ms each,
            ' about 51 seconds.
            For intCount = intThresholdOLT To 0 Step -1

                'Set ledOPTO1 and Sliders to variable
                If intOpto = 1 Then
                    sliOpto1Sensitivity.Value = intCount
                    txtOpto1White.Text = intCount
                End If
                If intOpto = 2 Then
                    sliOpto2Sensitivity.Value = intCount
                    txtOpto2White.Text = intCount
                End If

                booSerialCommandSent = True
                strSendDataTemp = "AAO" & intOpto & " " & (intCount)
                comPort.Write(strSendDataTemp & vbCrLf)
                Wait(200)

                'If optio is HIGH (on a white bakcground) return it to the OLT
                If strLastARMData = "0" And intCount <> intThresholdOLT Then
                    If intOpto = 1 Then
                        ledOpto1.Value = True
                        txtOpto1White.Text = intCount
                    End If
                    If intOpto = 2 Then
                        ledOpto2.Value = True
                        txtOpto2White.Text = intCount
                    End If
                    intOLT = intCount
                    Exit For
                Else
                    intOLT = intCount
                End If
            Next

            Wait(2000)

            'Set background colour to BLACK
            frmOptoCalibration.BackColor = Color.Black

            ' The white textbox is refreshed with intOLT, the level the scan stopped on.
            If intOpto = 1 Then
                ledOpto1.Value = False
                txtOpto1White.Text = intOLT
            End If
            If intOpto = 2 Then
                ledOpto2.Value = False
                txtOpto2White.Text = intOLT
            End If

            'Set the thresholds for the opto
            intFinalThreshold = intThresholdOLT - (intThresholdOLT - intOLT) / 10

            ' The final threshold sits a tenth of the black-to-white gap below the black level.
            ' With 224 and 180 that is 224 - 44 / 10 = 219.6, which converts to 220. With 255 and
            ' a scan that ran to 0 it is 229.5, which rounds to the even 230.
            If intOpto = 1 Then
                sliOpto1Sensitivity.Value = intFinalThreshold
                txtCurentOpto1Threshold.Text = intFinalThreshold
                Me.numOpto1Threshold.Value = intFinalThreshold

            End If
            If intOpto = 2 Then
                sliOpto2Sensitivity.Value = intFinalThreshold
                txtCurentOpto2Threshold.Text = intFinalThreshold
                Me.numOpto2Threshold.Value = intFinalThreshold

            End If

            ' The final level goes to the device with the same AAO command. booAutoSettingOptos
            ' stays True until after this send, so numOpto1Threshold_MouseUp sends nothing while
            ' the run is active.
            booSerialCommandSent = True
            strSendDataTemp = "AAO" & intOpto & " " & (intFinalThreshold)
            comPort.Write(strSendDataTemp & vbCrLf)

            Wait(200)

            booAutoSettingOptos = False
            MessageBox.Show("Your opro sensitivity has now been set." & vbCrLf & vbCrLf & "If you wish to use it as the default at power on, click on Save As Default.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    ''' <summary>
    ''' Linear-scan calibration. The black phase steps up by 2 and the white phase steps down by 2,
    ''' each with 100 ms between commands. The result is the midpoint of the two levels, and it is
    ''' refused when they are 10 or fewer apart.
    ''' </summary>
    Public Sub TEST_Auto_Adjust_Opto(ByVal intOpto As Integer)
        'Automatically find the sensitivity level for the optos
        Dim intThresholdWhite As Integer = 255
        Dim intThresholdBlack As Integer = 0
        Dim intCount As Integer, intOLT As Integer
        Dim intThresholdOLT As Integer, intFinalThreshold As Integer
        Dim strSendDataTemp As String

        ledOpto1.Value = False
        ledOpto2.Value = False
        booAutoSettingOptos = booCOMPortOrJALROTECConnected

        'Set opto threshold parameters
        If booCOMPortOrJALROTECConnected = True Then

            'Set background colour to BLACK
            frmOptoCalibration.BackColor = Color.Black

            'clear up any connection problems
            ClearCOMPort()

            ' Same seeding as the halving routine: "0" for the black phase, so only a fresh "1"
            ' stops it.
            strLastARMData = "0"
            strBuffer = ""
            strBufferTemp = ""

            Wait(100)
            WriteCOM("X" & vbCrLf)

            Wait(1000)

            'set black threshold. Turn OPTO on to white 0
            For intCount = 0 To 255 Step 2
                ' The loop visits 0, 2, ..., 254, so intThresholdOLT is always even here. It holds
                ' exactly the level just sent, so a "1" records the level that produced it. A full
                ' pass without a "1" takes about 13 seconds.
                intThresholdOLT = intCount

                If intOpto = 1 Then
                    sliOpto1Sensitivity.Value = intCount
                    txtOpto1Black.Text = intCount
                End If
                If intOpto = 2 Then
                    sliOpto2Sensitivity.Value = intCount
                    txtOpto2Black.Text = intCount
                End If

                booSerialCommandSent = True
                strSendDataTemp = "AAO" & intOpto & " " & (intThresholdOLT)
                comPort.Write(strSendDataTemp & vbCrLf)

                Wait(100)

                If strLastARMData = "1" Then
                    If intOpto = 1 Then
                        ledOpto1.Value = True
                        txtOpto1Black.Text = intThresholdOLT
                    End If
                    If intOpto = 2 Then
                        ledOpto2.Value = True
                        txtOpto2Black.Text = intThresholdOLT
                    End If
                    Exit For
                End If
            Next

            ' No "1" anywhere in the upward scan sets the black level to 255, as in the halving
            ' routine.
            If strLastARMData = "0" Then
                intThresholdOLT = 255
                If intOpto = 1 Then
                    ledOpto1.Value = True
                    txtOpto1Black.Text = intThresholdOLT
                End If
                If intOpto = 2 Then
                    ledOpto2.Value = True
                    txtOpto2Black.Text = intThresholdOLT
                End If
            End If
            Wait(2000)

            ' Only the LEDs are cleared here; the black textbox keeps the level recorded above.
            If intOpto = 1 Then
                ledOpto1.Value = False
            End If
            If intOpto = 2 Then
                ledOpto2.Value = False
            End If

            'Set background colour to WHITE
            frmOptoCalibration.BackColor = Color.White

            'CHECKED
            'clear up any connection problems
            ClearCOMPort()

            ' Seeding "1" lets the downward scan run until a genuine "0" is read.
            strLastARMData = "1"
            strBuffer = ""
            strBufferTemp = ""

            'reset black threshold. Turn OPTO on to white 255
            For intCount = 255 To 0 Step -2
                'Set ledOPTO1 and Sliders to variable
                If intOpto = 1 Then
                    ' The downward pass visits 255, 253, ..., 1. Those levels are odd and
                    ' intThresholdOLT is even unless it fell back to 255. In practice the guard
                    ' excludes only the first level, and only in that fallback case. With no "0"
                    ' reading, intOLT ends at 1.
                    sliOpto1Sensitivity.Value = intCount
                    txtOpto1White.Text = intCount
                End If
                If intOpto = 2 Then
                    sliOpto2Sensitivity.Value = intCount
                    txtOpto2White.Text = intCount
                End If

                booSerialCommandSent = True
                strSendDataTemp = "AAO" & intOpto & " " & (intCount)
                comPort.Write(strSendDataTemp & vbCrLf)
                Wait(100)

                'Turn on when background colour white
                If strLastARMData = "0" And intCount <> intThresholdOLT Then
                    If intOpto = 1 Then
                        ledOpto1.Value = True
                        txtOpto1White.Text = intCount
                    End If

                    If intOpto = 2 Then
                        ledOpto2.Value = True
                        txtOpto2White.Text = intCount
                    End If

                    intOLT = intCount

                    Exit For
                Else
                    intOLT = intCount
                End If
            Next
            Wait(2000)

            'Set background colour to BLACK
            frmOptoCalibration.BackColor = Color.Black

            ' The patch is back on black before the result is judged.
            If intOpto = 1 Then
                ledOpto1.Value = False
            End If
            If intOpto = 2 Then
                ledOpto2.Value = False
            End If

            'Set the thresholds for the opto
            If Math.Abs(intThresholdOLT - intOLT) > 10 Then
                'Set Threshold Level
                intFinalThreshold = (intThresholdOLT - intOLT) / 2 + intOLT
            Else
                ' Reached when the two levels are 10 or fewer apart. Nothing more is sent, the
                ' current-threshold textbox and numeric control keep their old values, and the
                ' slider keeps the last scanned level.
                booAutoSettingOptos = False
                MessageBox.Show("Cannot automatically set sensitivity." & vbCrLf & vbCrLf & "Please ensure that brightness and contrast are set correctly on your display device." & vbCrLf & vbCrLf & "Check the opto is plugged into the correct socket and position the opto in the opto patch and click on Auto Adjust.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            ' Past the check, the threshold is the midpoint of the two levels. 120 and 61 give 59
            ' / 2 + 61 = 90.5, which rounds to the even 90.
            If intOpto = 1 Then
                sliOpto1Sensitivity.Value = intFinalThreshold
                txtCurentOpto1Threshold.Text = (intFinalThreshold)
                Me.numOpto1Threshold.Value = (intFinalThreshold)
            End If
            If intOpto = 2 Then
                sliOpto2Sensitivity.Value = intFinalThreshold
                txtCurentOpto2Threshold.Text = (intFinalThreshold)
                Me.numOpto2Threshold.Value = (intFinalThreshold)
            End If


            ' The midpoint is sent as the opto's working threshold before booAutoSettingOptos is
            ' released.
            booSerialCommandSent = True
            strSendDataTemp = "AAO" & intOpto & " " & (intFinalThreshold)
            comPort.Write(strSendDataTemp & vbCrLf)


            Wait(200)

            booAutoSettingOptos = False
            MessageBox.Show("Your opro sensitivity has now been set." & vbCrLf & vbCrLf & "If you wish to use it as the default at power on, click on Save As Default.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub
    ''' <summary>
    ''' Guided calibration for a patch shown on another display. The user confirms the opto is over
    ''' a black patch, then over a white one, before each phase. It uses the halving search for
    ''' black, a downward scan in steps of 10 for white, and the midpoint plus 10 as the result.
    ''' </summary>
    Public Sub New_Manual_Adjust_Opto(ByVal intOpto As Integer)
        'Automatically find the sensitivity level for the optos
        Dim intThresholdWhite As Integer = 255
        Dim intThresholdBlack As Integer = 0
        Dim intCount As Integer = 0
        Dim intThresholdOLT As Integer = 0, intOLT As Integer = 0
        Dim intFinalThreshold As Integer = 0, intResponse As DialogResult
        Dim strSendDataTemp As String

        ledOpto1.Value = False
        ledOpto2.Value = False
        booAutoSettingOptos = booCOMPortOrJALROTECConnected

        'Set opto threshold parameters
        If booCOMPortOrJALROTECConnected = True Then

            'PROMPT USER TO SET UP THE OPTO PATCH
            Do

                ' Answering No at the black prompt repeats both messages, including the
                ' introductory one; Yes or Cancel leaves the loop.
                MessageBox.Show("To be able to automatically set the opto sensitivity using a remote display device/tablet/phone screen you will need to prepare two patches/squares:" & vbCrLf & vbCrLf & _
                "     1 x BLACK" & vbCrLf & vbCrLf & _
                "     1 x WHITE" & vbCrLf & vbCrLf & _
                "When prompted place the opto on the black patch/square." & vbCrLf & vbCrLf & _
                "Once the sensitivity has been set for black you will then need to place the opto on a white patch/square.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)

                intResponse = MessageBox.Show("Place the opto on the remote display device/tablet/phone over a BLACK patch/square." & vbCrLf & vbCrLf & _
                                "Please ensure that brightness and contrast are set correctly on your device." & vbCrLf & vbCrLf & _
                                "Have you placed the opto over a BLACK patch/square?", "Automatically Set Opto Sensitivity (ASOS): BLACK", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            Loop While intResponse = DialogResult.No

            ' Cancel clears booAutoSettingOptos and leaves before any command is sent to the opto.
            If intResponse = DialogResult.Cancel Then
                booAutoSettingOptos = False
                Exit Sub
            Else

                'Continue to adjust opto

            End If



            'Set background colour to BLACK
            frmOptoCalibration.BackColor = Color.Black

            'clear up any connection problems
            ClearCOMPort()

            strLastARMData = "0"
            strBuffer = ""
            strBufferTemp = ""
            Wait(100)
            WriteCOM("X" & vbCrLf)
            Wait(1000)
            'Start the opto thresholds
            intThresholdOLT = (intThresholdWhite - intThresholdBlack) / 2
            'Step the opto threshold to the opto OLT threshold 
            intCount = 1
            ' Same halving sequence as the first routine: 128, 192, 224, ... up to 254, at most
            ' ten commands. A "1" records the next midpoint rather than the level sent.
            Do
                If intOpto = 1 Then
                    sliOpto1Sensitivity.Value = intThresholdOLT
                    txtOpto1Black.Text = intThresholdOLT
                End If
                If intOpto = 2 Then
                    sliOpto2Sensitivity.Value = intThresholdOLT
                    txtOpto2Black.Text = intThresholdOLT
                End If

                booSerialCommandSent = True
                strSendDataTemp = "AAO" & intOpto & " " & (intThresholdOLT)
                comPort.Write(strSendDataTemp & vbCrLf)
                Wait(200)
                intThresholdBlack = intThresholdOLT
                intThresholdOLT = intThresholdBlack + (intThresholdWhite - intThresholdBlack) / 2

                If strLastARMData = "1" Then
                    'Stored the opto sensitivity in the array... finished this routine, exit
                    If intOpto = 1 Then
                        ledOpto1.Value = True
                        txtOpto1Black.Text = intThresholdOLT
                    End If
                    If intOpto = 2 Then
                        ledOpto2.Value = True
                        txtOpto2Black.Text = intThresholdOLT
                    End If
                    Exit Do
                End If

                intCount = intCount + 1
            Loop While intCount <= 10

            If strLastARMData = "0" Then
                'Can't get a black threshold, so set it to maximum white and continue with the white routine
                intThresholdOLT = 255
                If intOpto = 1 Then
                    ledOpto1.Value = True
                    txtOpto1Black.Text = intThresholdOLT
                End If
                If intOpto = 2 Then
                    ledOpto2.Value = True
                    txtOpto2Black.Text = intThresholdOLT
                End If
            End If

            ' The two-second pause is inside each opto branch, so it only happens for intOpto 1 or
            ' 2.
            If intOpto = 1 Then
                Wait(2000)
                ledOpto1.Value = False
                txtOpto1Black.Text = intThresholdOLT
            End If
            If intOpto = 2 Then
                Wait(2000)
                ledOpto2.Value = False
                txtOpto2Black.Text = intThresholdOLT
            End If


            'PROMPT USER TO PUT OPTO PATCH DOWN OVER WHITE OPTO
            Do
                ' No repeats only the white prompt, not the introductory message.
                intResponse = MessageBox.Show("Place the opto on the remote display device/tablet/phone over a WHITE patch/square." & vbCrLf & vbCrLf & _
                                "Please ensure that brightness and contrast are set correctly on your device." & vbCrLf & vbCrLf & _
                                "Have you placed the opto over a WHITE patch/square?", "Automatically Set Opto Sensitivity (ASOS): WHITE", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            Loop While intResponse = DialogResult.No

            ' Cancelling here leaves after the black search. The device keeps the last AAO level
            ' sent in that search and no final threshold is stored.
            If intResponse = DialogResult.Cancel Then
                booAutoSettingOptos = False
                Exit Sub
            Else

                'Continue to adjust opto

            End If


            'Set background colour to WHITE
            frmOptoCalibration.BackColor = Color.White

            'clear up any connection problems
            ClearCOMPort()

            strLastARMData = "1"
            strBuffer = ""
            strBufferTemp = ""

            ' Steps of 10 down from the black level; from 192 it sends 192, 182, ..., 2. The
            ' starting level is excluded from the "0" test. With no "0" reading, intOLT ends at
            ' the last level sent, 2 in that example.
            For intCount = intThresholdOLT To 0 Step -10

                'Set ledOPTO1 and Sliders to variable
                If intOpto = 1 Then
                    sliOpto1Sensitivity.Value = intCount
                    txtOpto1White.Text = intCount
                End If
                If intOpto = 2 Then
                    sliOpto2Sensitivity.Value = intCount
                    txtOpto2White.Text = intCount
                End If

                booSerialCommandSent = True
                strSendDataTemp = "AAO" & intOpto & " " & (intCount)
                comPort.Write(strSendDataTemp & vbCrLf)
                Wait(200)

                'If optio is HIGH (on a white bakcground) return it to the OLT
                If strLastARMData = "0" And intCount <> intThresholdOLT Then
                    If intOpto = 1 Then
                        ledOpto1.Value = True
                        txtOpto1White.Text = intCount
                        intOLT = intCount
                    End If
                    If intOpto = 2 Then
                        ledOpto2.Value = True
                        txtOpto2White.Text = intCount
                        intOLT = intCount
                    End If
                    Exit For
                Else
                    intOLT = intCount
                End If
            Next
            ' Only for opto 1 or 2 are the LED cleared and the white textbox updated with intOLT.
            Wait(2000)
            If intOpto = 1 Then
                ledOpto1.Value = False
                txtOpto1White.Text = intOLT
            End If
            If intOpto = 2 Then
                ledOpto2.Value = False
                txtOpto2White.Text = intOLT
            End If

            'Set background colour to BLACK
            frmOptoCalibration.BackColor = Color.Black

            'Set Threshold Level
            intFinalThreshold = (intThresholdOLT - intOLT) / 2 + intOLT + 10

            ' The threshold is half the gap above intOLT plus 10: 192 and 152 give 20 + 152 + 10 =
            ' 182. The check trips only when the black level is near the top. For example, 255
            ' with a "0" at 245 gives 5 + 245 + 10 = 260, which is refused with no command sent.
            ' 255 with 235 gives exactly 255 and is accepted.
            If intFinalThreshold > 255 Then
                booAutoSettingOptos = False
                MessageBox.Show("Cannot automatically set sensitivity for opto." & vbCrLf & vbCrLf & "Please ensure that brightness and contrast are set correctly on your display device/tablet/phone." & vbCrLf & vbCrLf & "Check the opto is plugged into the correct socket and position the opto in the opto 1 box and click on Auto Adjust.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            ' Slider, current-threshold textbox and numeric control all receive the same final
            ' level.
            If intOpto = 1 Then
                sliOpto1Sensitivity.Value = intFinalThreshold
                txtCurentOpto1Threshold.Text = intFinalThreshold
                'SET THE COMMAND LINK FOR THE OPTO
                Me.numOpto1Threshold.Value = intFinalThreshold

            End If
            If intOpto = 2 Then
                sliOpto2Sensitivity.Value = intFinalThreshold
                txtCurentOpto2Threshold.Text = intFinalThreshold
                'SET THE COMMAND LINK FOR THE OPTO
                Me.numOpto2Threshold.Value = intFinalThreshold

            End If

            ' The final level goes to the device, then booAutoSettingOptos is cleared and the
            ' result is announced.
            booSerialCommandSent = True
            strSendDataTemp = "AAO" & intOpto & " " & (intFinalThreshold)
            comPort.Write(strSendDataTemp & vbCrLf)
            Wait(200)

            booAutoSettingOptos = False
            MessageBox.Show("Your opro sensitivity has now been set." & vbCrLf & vbCrLf & "If you wish to use it as the default at power on, click on Save As Default.", "Manually Set Opto Sensitivity", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub
    Public Sub Manual_Adjust_Opto(ByVal intOpto As Integer)

    End Sub

    ''' <summary>
    ''' Clears the port, sends "X" and pauses 100 ms before passing opto 1 to Auto_Adjust_Opto.
    ''' </summary>
    Private Sub cmdAdjustOpto1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdjustOpto1.Click
        ClearCOMPort()
        Wait(100)
        WriteCOM("X" & vbCrLf)
        Wait(100)

        Auto_Adjust_Opto(1)


    End Sub
    ''' <summary>
    ''' Same sequence for opto 2, except there is no pause between ClearCOMPort and "X".
    ''' </summary>
    Private Sub cmdAdjustOpto2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdjustOpto2.Click

        ClearCOMPort()
        WriteCOM("X" & vbCrLf)
        Wait(100)

        Auto_Adjust_Opto(2)

    End Sub

    ''' <summary>
    ''' The menu entry only forwards to About_TPad.
    ''' </summary>
    Private Sub FirmwareVersionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirmwareVersionToolStripMenuItem1.Click
        About_TPad()


    End Sub

    ''' <summary>
    ''' With a connection, it first returns the mode controls and intMode to mode 0 and turns off
    ''' the HID keyboard preview, then queries the firmware. Without one, frmAbout opens with
    ''' whatever strFirmwareVersion already holds.
    ''' </summary>
    Private Sub About_TPad()
        'MAKE SURE CONNECTED TO A COM PORT
        If booCOMPortOrJALROTECConnected = True Then

            grpMode6PortValues.Visible = False

            ' Only mode 0 stays checked and every mode-active LED is turned off, so the UI matches
            ' intMode = 0 below.
            chkMode0.Checked = True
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

            'Set tpad to mode 0
            intMode = 0

            'Make sure HID keyboard is turned off
            booKeyboardHIDPreview = False

            ' The port is cleared and booSerialCommandSent raised before DoEvents lets pending UI
            ' messages run ahead of the commands.
            ClearCOMPort()
            booSerialCommandSent = True

            System.Windows.Forms.Application.DoEvents()

            'Clear the X from buffer
            WriteCOM("X" & vbCrLf)
            Wait(200)

            'Ask ARM for the firmware version
            booSerialCommandSent = True
            ' "FIRM" asks for the firmware version; its reply is expected in strLastARMData.
            WriteCOM("FIRM" & vbCrLf)
            Wait(100)

            ' strFirmwareVersion takes whatever strLastARMData holds after the 100 ms wait, so a
            ' reply that arrives later is not captured here.
            strFirmwareVersion = strLastARMData

            frmAbout.ShowDialog()
        Else
            frmAbout.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Pressing the button turns the patch white and releasing it turns it back to black, giving a
    ''' manual black and white toggle. BringToFront keeps the patch above other windows on both
    ''' edges.
    ''' </summary>
    Private Sub cmdFlashBoth_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdFlashBoth.MouseDown
        frmOptoCalibration.BringToFront()

        'Set background colour to WHITE
        frmOptoCalibration.BackColor = Color.White
    End Sub

    Private Sub cmdFlashBoth_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdFlashBoth.MouseUp
        frmOptoCalibration.BringToFront()

        'Set background colour to BLACK
        frmOptoCalibration.BackColor = Color.Black

    End Sub


    ''' <summary>
    ''' Acts only on mouse release and only when no calibration run is active, so programmatic value
    ''' changes during a run send nothing.
    ''' </summary>
    Private Sub numOpto1Threshold_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles numOpto1Threshold.MouseUp
        'Only let the command happen when the user releases the MouseUp command
        If booAutoSettingOptos = False Then

            ClearCOMPort()
            WriteCOM("X" & vbCrLf)
            Wait(100)

            booSerialCommandSent = True
            ' The typed threshold goes to opto 1 terminated by LF alone, where the other AAO
            ' commands use CR LF. The slider is set to the same value.
            WriteCOM("AAO1 " & Me.numOpto1Threshold.Value & vbLf)
            sliOpto1Sensitivity.Value = Me.numOpto1Threshold.Value
            sliOpto1Sensitivity.Refresh()

            Wait(100)
            ' After 100 ms the LED follows strLastARMData: "1" lights it, "0" turns it off, and
            ' any other content leaves it as it was.
            If strLastARMData = "1" Then
                ledOpto1.Value = True
            End If
            If strLastARMData = "0" Then
                ledOpto1.Value = False
            End If

        End If
    End Sub

    Private Sub numOpto1Threshold_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numOpto1Threshold.ValueChanged

        'Dont't use this one
    End Sub

    ''' <summary>
    ''' The button caption holds the patch state. "Show Opto Patch" opens frmOptoCalibration on
    ''' black in front of other windows and enables the probe and flash buttons. Any other caption
    ''' closes the patch and disables those buttons. The button and the menu item captions are
    ''' switched together so they stay in step.
    ''' </summary>
    Private Sub cmdShowOpto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowOpto.Click
        'INITIALISE THE OPTO ADJUSTMENT

        'load the opto square and flash the opto


        If cmdShowOpto.Text = "Show Opto Patch" Then

            'The opto patch is loaded when PLUS was clicked on in the ASOS
            'Therefore the user just needs to click on Hide Opto Plate and Hide Opto, then on Auto Adjust Opto

            'We want to take the user step by step through the ASOS, as follows

            'Turn on the form
            frmOptoCalibration.Show()

            'Set background colour to BLACK
            frmOptoCalibration.BackColor = Color.Black

            'Set the opto box to the front of the screen
            frmOptoCalibration.BringToFront()

            'Enable the opto buttons
            cmdNewOptoProbe1.Enabled = True
            cmdNewOptoProbe2.Enabled = True
            cmdFlashBoth.Enabled = True

            cmdShowOpto.Text = "Hide Opto Patch"
            ShowOptoPatchToolStripMenuItem.Text = "Hide Opto Patch"

            'Let the system do any events before we ask the user to move the square out of the way
            System.Windows.Forms.Application.DoEvents()

            ' DoEvents and the one-second pause let the patch appear on screen before the
            ' instruction message blocks the UI.
            Wait(1000)

            'Ask user to position the opto square
            MessageBox.Show("Please move the Opto Patch and position it under the Opto you wish to automatically set the sensitivity for." & vbCrLf & vbCrLf & _
                            "Once the Opto Patch is in under the Opto click on 'Adjust To Any Screen On This PC'.", "Automatically Set Opto Sensitivity (ASOS)", MessageBoxButtons.OK, MessageBoxIcon.Information)


        Else

            'Closing the forms means that when the auto adjust is clicked on, the frormopto patch loads up automatically

            'Close Opto Square Form
            frmOptoCalibration.Close()

            'Disable the opto buttons
            cmdNewOptoProbe1.Enabled = False
            ' Closing the patch also disables the flash button, so its mouse handlers cannot
            ' recolour a closed form.
            cmdNewOptoProbe2.Enabled = False
            cmdFlashBoth.Enabled = False

            cmdShowOpto.Text = "Show Opto Patch"
            ShowOptoPatchToolStripMenuItem.Text = "Show Opto Patch"

        End If

    End Sub
    ''' <summary>
    ''' Clears the port, sends "X" and pauses 100 ms before calling Manual_Adjust_Opto with opto 1.
    ''' </summary>
    Private Sub cmdManualOpto1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManualOpto1.Click


        ClearCOMPort()
        WriteCOM("X" & vbCrLf)
        Wait(100)

        Manual_Adjust_Opto(1)

    End Sub

    Private Sub cmdManualOpto2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManualOpto2.Click

        ' Same clear, "X" and pause sequence for opto 2 before Manual_Adjust_Opto.
        ClearCOMPort()
        WriteCOM("X" & vbCrLf)
        Wait(100)

        Manual_Adjust_Opto(2)
    End Sub

End Class
