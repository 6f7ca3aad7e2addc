Imports System
Imports System.IO.Ports
Imports System.IO.File
Imports System.Math
Imports System.Threading
Imports NationalInstruments.UI.WindowsForms
Imports NationalInstruments.UI
Imports NationalInstruments
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Resources
Imports System.Diagnostics

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears highlights and indicators only in Keyboard HID modes 1, 3 and 4 with preview enabled.
    ''' lblCurrentKey shows the numeric code, so releasing A shows 65.
    ''' </summary>
    Private Sub Main_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        'Highlight the  on-screen QWERTY keybaord when keys are pressed.
        'Detect value of key pressed and switch off background colour of associated on-screen BUTTON button when key is released.
        'Job done. :)

        'Only run this bit if we are in a Keyboard HID mode, and if we have enabled the key reverse highlighting.
        If booKeyboardHIDPreview = True And (intMode = 1 Or intMode = 3 Or intMode = 4) Then

            'Display key value.
            lblCurrentKey.Text = CInt(e.KeyCode)

            ' KeyCode carries no modifier bits, so Shift+A still matches Keys.A. Left and right
            ' Shift, Ctrl and Alt arrive as the same code.
            Select Case e.KeyCode

                Case Is = Keys.Left

                    Button94.BackColor = DefaultBackColor

                Case Is = Keys.Right

                    Button96.BackColor = DefaultBackColor

                Case Is = Keys.Up

                    Button93.BackColor = DefaultBackColor

                Case Is = Keys.Down

                    Button95.BackColor = DefaultBackColor

                Case Is = Keys.Enter

                    Button104.BackColor = DefaultBackColor

                Case Is = Keys.CapsLock

                    Button82.BackColor = DefaultBackColor

                Case Is = Keys.D0

                    Button37.BackColor = DefaultBackColor

                Case Is = Keys.D1

                    Button28.BackColor = DefaultBackColor
                    ' Releasing digits 1 to 4 sets swiButton1 to 4 True. Releasing A, B, C and D
                    ' sets the same switches False, so whichever key is released last decides the
                    ' state.
                    swiButton1.Value = True

                Case Is = Keys.D2

                    Button29.BackColor = DefaultBackColor
                    swiButton2.Value = True

                Case Is = Keys.D3

                    Button30.BackColor = DefaultBackColor
                    swiButton3.Value = True

                Case Is = Keys.D4

                    Button31.BackColor = DefaultBackColor
                    swiButton4.Value = True

                Case Is = Keys.D5

                    Button32.BackColor = DefaultBackColor

                Case Is = Keys.D6

                    Button33.BackColor = DefaultBackColor

                Case Is = Keys.D7

                    Button34.BackColor = DefaultBackColor

                Case Is = Keys.D8

                    Button35.BackColor = DefaultBackColor

                Case Is = Keys.D9

                    Button36.BackColor = DefaultBackColor

                Case Is = Keys.NumPad0

                    Button47.BackColor = DefaultBackColor

                Case Is = Keys.NumPad1

                    Button44.BackColor = DefaultBackColor

                Case Is = Keys.NumPad2

                    Button45.BackColor = DefaultBackColor

                Case Is = Keys.NumPad3

                    Button46.BackColor = DefaultBackColor

                Case Is = Keys.NumPad4

                    Button41.BackColor = DefaultBackColor

                Case Is = Keys.NumPad5

                    Button42.BackColor = DefaultBackColor

                Case Is = Keys.NumPad6

                    Button43.BackColor = DefaultBackColor

                Case Is = Keys.NumPad7

                    Button38.BackColor = DefaultBackColor

                Case Is = Keys.NumPad8

                    Button39.BackColor = DefaultBackColor

                Case Is = Keys.NumPad9

                    Button40.BackColor = DefaultBackColor

                Case Is = Keys.Q

                    Button106.BackColor = DefaultBackColor

                Case Is = Keys.W

                    Button2.BackColor = DefaultBackColor

                Case Is = Keys.E

                    Button3.BackColor = DefaultBackColor
                    swiButton5.Value = False
                    ledTTLr5.Value = False

                Case Is = Keys.R

                    Button4.BackColor = DefaultBackColor

                Case Is = Keys.T

                    Button5.BackColor = DefaultBackColor

                Case Is = Keys.Y

                    Button6.BackColor = DefaultBackColor

                Case Is = Keys.U

                    Button7.BackColor = DefaultBackColor

                Case Is = Keys.I

                    Button8.BackColor = DefaultBackColor
                    swiButton9.Value = False
                    ledTTLr9.Value = False

                Case Is = Keys.O

                    Button9.BackColor = DefaultBackColor

                Case Is = Keys.P

                    Button10.BackColor = DefaultBackColor

                Case Is = Keys.A

                    Button11.BackColor = DefaultBackColor
                    ' Letters A to J map in order to swiButton1..10 and ledTTLr1..10, though the
                    ' cases are laid out in QWERTY order. A is 1, B is 2, and J is 10.
                    swiButton1.Value = False
                    ledTTLr1.Value = False

                Case Is = Keys.S

                    Button12.BackColor = DefaultBackColor

                Case Is = Keys.D

                    Button13.BackColor = DefaultBackColor
                    swiButton4.Value = False
                    ledTTLr4.Value = False

                Case Is = Keys.F

                    Button14.BackColor = DefaultBackColor
                    swiButton6.Value = False
                    ledTTLr6.Value = False

                Case Is = Keys.G

                    Button15.BackColor = DefaultBackColor
                    swiButton7.Value = False
                    ledTTLr7.Value = False

                Case Is = Keys.H

                    Button16.BackColor = DefaultBackColor
                    swiButton8.Value = False
                    ledTTLr8.Value = False

                Case Is = Keys.J

                    Button17.BackColor = DefaultBackColor
                    swiButton10.Value = False
                    ledTTLr10.Value = False

                Case Is = Keys.K

                    Button18.BackColor = DefaultBackColor
                    ' K and L have no swiButton. They clear ledTTLr11/12 together with ledOpto1/2.
                    ledTTLr11.Value = False
                    ledOpto1.Value = False

                Case Is = Keys.L

                    Button19.BackColor = DefaultBackColor
                    ledTTLr12.Value = False
                    ledOpto2.Value = False

                Case Is = Keys.Z

                    Button20.BackColor = DefaultBackColor

                Case Is = Keys.X

                    Button21.BackColor = DefaultBackColor

                Case Is = Keys.C

                    Button22.BackColor = DefaultBackColor
                    swiButton3.Value = False
                    ledTTLr3.Value = False

                Case Is = Keys.V

                    Button23.BackColor = DefaultBackColor

                Case Is = Keys.B

                    Button24.BackColor = DefaultBackColor
                    swiButton2.Value = False
                    ledTTLr2.Value = False

                Case Is = Keys.N

                    Button25.BackColor = DefaultBackColor
                    ledTTLr14.Value = False

                Case Is = Keys.M

                    Button26.BackColor = DefaultBackColor
                    ' M clears ledTTLr13 and also ledVK. N clears only ledTTLr14.
                    ledTTLr13.Value = False
                    ledVK.Value = False

                Case Is = Keys.Space

                    Button27.BackColor = DefaultBackColor

                Case Is = Keys.OemOpenBrackets

                    Button48.BackColor = DefaultBackColor

                Case Is = Keys.OemCloseBrackets

                    Button49.BackColor = DefaultBackColor

                Case Is = Keys.Back

                    Button52.BackColor = DefaultBackColor

                Case Is = Keys.OemMinus

                    Button50.BackColor = DefaultBackColor

                Case Is = Keys.Oemplus

                    Button51.BackColor = DefaultBackColor

                Case Is = Keys.OemSemicolon

                    Button53.BackColor = DefaultBackColor

                Case Is = Keys.Oemtilde

                    Button54.BackColor = DefaultBackColor

                Case Is = Keys.OemQuotes

                    Button55.BackColor = DefaultBackColor

                Case Is = Keys.Oemcomma

                    Button56.BackColor = DefaultBackColor

                Case Is = Keys.OemPeriod

                    Button57.BackColor = DefaultBackColor

                Case Is = Keys.OemQuestion

                    Button58.BackColor = DefaultBackColor

                Case Is = Keys.ShiftKey

                    'Shift key is used twice  but raise both events.
                    Button59.BackColor = DefaultBackColor
                    ' ShiftKey cannot tell left from right, so both on-screen Shift buttons are
                    ' reset together. Menu and ControlKey below follow the same rule.
                    Button83.BackColor = DefaultBackColor

                Case Is = Keys.Menu

                    Button60.BackColor = DefaultBackColor
                    Button86.BackColor = DefaultBackColor

                Case Is = Keys.RWin

                    Button61.BackColor = DefaultBackColor

                Case Is = Keys.Apps

                    Button62.BackColor = DefaultBackColor

                Case Is = Keys.ControlKey

                    Button63.BackColor = DefaultBackColor
                    Button84.BackColor = DefaultBackColor

                Case Is = Keys.Escape

                    Button65.BackColor = DefaultBackColor

                Case Is = Keys.F1

                    Button66.BackColor = DefaultBackColor

                Case Is = Keys.F2

                    Button67.BackColor = DefaultBackColor

                Case Is = Keys.F3

                    Button68.BackColor = DefaultBackColor

                Case Is = Keys.F4

                    Button69.BackColor = DefaultBackColor

                Case Is = Keys.F5

                    Button70.BackColor = DefaultBackColor

                Case Is = Keys.F6

                    Button71.BackColor = DefaultBackColor

                Case Is = Keys.F7

                    Button72.BackColor = DefaultBackColor

                Case Is = Keys.F8

                    Button73.BackColor = DefaultBackColor

                Case Is = Keys.F9

                    Button74.BackColor = DefaultBackColor

                Case Is = Keys.F10

                    Button75.BackColor = DefaultBackColor

                Case Is = Keys.F11

                    Button76.BackColor = DefaultBackColor

                Case Is = Keys.F12

                    Button77.BackColor = DefaultBackColor

                Case Is = Keys.Oem8

                    Button64.BackColor = DefaultBackColor

                Case Is = 999

                    Button81.BackColor = DefaultBackColor

                Case Is = 120

                    Button82.BackColor = DefaultBackColor

                Case Is = Keys.LWin

                    Button85.BackColor = DefaultBackColor

                Case Is = Keys.Scroll

                    Button79.BackColor = DefaultBackColor

                Case Is = Keys.Pause

                    Button80.BackColor = DefaultBackColor

                Case Is = Keys.Insert

                    Button87.BackColor = DefaultBackColor

                Case Is = Keys.Home

                    Button88.BackColor = DefaultBackColor

                Case Is = Keys.PageUp

                    Button89.BackColor = DefaultBackColor

                Case Is = Keys.Decimal

                    Button103.BackColor = DefaultBackColor

                Case Is = Keys.End

                    Button91.BackColor = DefaultBackColor

                Case Is = Keys.PageDown

                    Button92.BackColor = DefaultBackColor

                Case Is = Keys.NumLock

                    Button97.BackColor = DefaultBackColor

                Case Is = Keys.Multiply

                    Button99.BackColor = DefaultBackColor

                Case Is = Keys.Subtract

                    Button100.BackColor = DefaultBackColor

                Case Is = Keys.Add

                    Button101.BackColor = DefaultBackColor

                Case Is = Keys.Delete

                    Button90.BackColor = DefaultBackColor

                Case Is = Keys.OemPipe

                    Button105.BackColor = DefaultBackColor

            End Select

        End If

        ' Runs whether or not the guard above matched, so every key-up on the form is marked
        ' handled.
        e.Handled = True

    End Sub

    ''' <summary>
    ''' DoEvents lets pending messages run so that loops polling booSTOP can see the change.
    ''' </summary>
    Private Sub cmdStop_Click(sender As System.Object, e As System.EventArgs)

        'Stop any running functions (set a global variable  to True).
        booSTOP = True

        'Immediately step through any waiting processes.
        Application.DoEvents()

    End Sub

    Private Sub Main_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Stops VK adjustment, sends "X", then flushes and closes the port before ending the process.
    ''' The order matters: first the timer, then the command, then the flag.
    ''' </summary>
    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        'Stop any automatic ARM adjustments.
        Try

            'Only run this bit if T-Pad is connected.
            If booCOMPortOrJALROTECConnected = True Then

                'Turn off any multiple attempts to set VK.
                tmrVKAdjustment.Enabled = False
                Wait(250)

                'Flush serial buffers.
                comPort.DiscardInBuffer()
                ' The connected flag must still be True here, because WriteCOM silently sends
                ' nothing once it is False. Clearing it before the "X" below would drop the stop
                ' command without any error.
                comPort.DiscardOutBuffer()

                'Send over a stop VK command to the T-Pad.
                WriteCOM("X" & vbNewLine)

                'Wait for T-Pad to reply.
                Wait(250)

                'Disable the serial terminal tmrSerialMonitorTerminal. Speeds up exit procedure, otherwise tmrSerialMonitorTerminal.enabled wont be set to False until transmitting to the SerialMonitorTerminal has timed out.
                tmrSerialMonitorTerminal.Enabled = False

                'Set T-Pad not connected as control flag.
                booCOMPortOrJALROTECConnected = False

                'Flush serial buffers.
                comPort.DiscardInBuffer()
                comPort.DiscardOutBuffer()

                ClearCOMPort()
                Application.DoEvents()

                'Disconnect the serial port gracefully.
                CloseCOMPort()
                Application.DoEvents()

                'Destroy the handles to all un-needed objects and dispose of form controls gracefully.
                Me.DestroyHandle()
                ' Whichever branch runs, End terminates the process immediately, including after
                ' any exception in the close sequence.
                Me.Dispose()

                'Terminate all timers.
                Application.Exit()

                'Close down the application completely and gracefully.
                End

            Else

                End

            End If

        Catch ex As Exception

            End

        End Try

    End Sub

#Region "COM Port Related"
    ''' <summary>
    ''' Sets no timeouts and no RTS/DTR, so those keep whatever values comPort already holds. On
    ''' failure, a warning is shown and booCOMPortOrJALROTECConnected follows comPort.IsOpen.
    ''' </summary>
    Public Sub OpenCOMPort()
        Try

            'Open the COM port once the COM port has been selected.
            comPort.PortName = strCOMPort
            ' strBaudRate is a String assigned to an Integer property, so "9600" becomes 9600.
            ' Non-numeric text throws, and the Catch below reports it.
            comPort.BaudRate = strBaudRate
            comPort.Parity = Parity.None
            comPort.StopBits = StopBits.One
            comPort.DataBits = 8
            comPort.DiscardNull = True
            comPort.ReadBufferSize = 4096
            comPort.WriteBufferSize = 2048
            ' Only affects ReadLine/WriteLine. WriteCOM callers append vbNewLine (CR LF)
            ' themselves.
            comPort.NewLine = vbLf
            ' With a threshold of 1, DataReceived is raised for every byte that arrives.
            comPort.ReceivedBytesThreshold = 1

            'Open selected comport.
            comPort.Open()

            'Set COM Port as connected control flag.
            booCOMPortOrJALROTECConnected = True

        Catch ex As Exception

            'Keep the connected control flag in step with the port state.
            booCOMPortOrJALROTECConnected = comPort.IsOpen

            'Display message.
            MessageBox.Show("Can't open COM port: " & strCOMPort & vbNewLine & vbNewLine & ex.Message, "Communications Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    'Write serial data.
    Public Sub WriteCOM(ByVal strCommand As String)

        Try
            'Only send if a COM port is open or a JALROTEC is paired.
            If booCOMPortOrJALROTECConnected = True Then

                'Debug mode.
                If booDebugOn = True Then
                    Debug("Sent: " & strCommand)
                End If

                'Send slowly character by character (to avoid overflow at ARM.
                For intSerialCommandCounter = 0 To strCommand.Length - 1
                    ' One character per Write, with a Wait(intSerialSendDelay) after each. "GETS"
                    ' plus CR LF is 6 characters, so 6 waits before the call returns.
                    comPort.Write(strCommand(intSerialCommandCounter))
                    Wait(intSerialSendDelay)
                Next intSerialCommandCounter

            End If

        Catch Ex As Exception
            ' Characters written before the exception have already gone out, so the device may be
            ' left holding a partial command.
            MessageBox.Show("Cannot communicate with the TPad." & vbNewLine & vbNewLine & "Check your connection and connection settings in Options.", "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    'Clear COM Port.
    Public Sub ClearCOMPort()
        ' If the port is closed, ReadExisting throws, and the resets of strLastARMData and
        ' strBuffer below are skipped as well.
        Try

            'Flush serial port.
            comPort.ReadExisting()
            comPort.BaseStream.Flush()
            comPort.DiscardInBuffer()
            comPort.DiscardOutBuffer()

            Application.DoEvents()

            'Reset variables.
            strLastARMData = ""
            strBuffer = ""

            Application.DoEvents()

        Catch ex As Exception

        End Try

    End Sub

    'Close COM Port.
    Public Sub CloseCOMPort()
        ' Has no Try, so a failure propagates to the caller.
        comPort.Close()
    End Sub

    'Reset COM port (BREAK).
    Public Sub ResetCOMPort()
        ' The line is held in break only between these two assignments. On a closed port, the
        ' first one throws, and there is no Try here.
        comPort.BreakState = True
        comPort.BreakState = False
    End Sub

    'Check available COM ports.
    Public Sub CheckCOMPorts()
        Try

            cboCOMPort.Items.Clear()

            Dim intCOMPortCounter As Integer

            'Check via SerialPort method.
            'Write to combo box.
            Dim arr As Array = System.IO.Ports.SerialPort.GetPortNames()
            ' With no ports, GetPortNames returns an empty array, UBound is -1 and the loop is
            ' skipped. Each port found costs one Wait(100).
            For intCOMPortCounter = 0 To UBound(arr)
                Wait(100)
                cboCOMPort.Items.Add(arr(intCOMPortCounter))
                Try
                Catch
                End Try
            Next

            'Empty to combo box and add values for T-Pad sampling rate from 1 to 255.
            cboPollingRate.Items.Clear()
            ' Both lists are cleared before refilling, so repeated calls never duplicate entries.
            For intItemCounter = 1 To 255
                cboPollingRate.Items.Add(intItemCounter)
            Next

        Catch ex As Exception

        End Try
    End Sub

    'Check available COM Ports.
    Private Sub cmdCheckRegistry_Click(sender As System.Object, e As System.EventArgs)

        'Check available COM Ports.
        CheckCOMPorts()

    End Sub

    'Open COM Port.
    Private Sub tmrOpenCOMPort_Tick(sender As System.Object, e As System.EventArgs) Handles tmrOpenCOMPort.Tick

        'Turn off polling timer.
        tmrOpenCOMPort.Enabled = False
        ' The timer is switched off at the start of the tick, so each enable from cmdCheckSettings
        ' gives exactly one open attempt.
        Application.DoEvents()

        'Refresh available COM ports.
        CheckCOMPorts()

        ' If comPort is already open, setting PortName throws. The Catch then reports the port as
        ' unopenable and clears the connected flag.
        Try
            'Open the COM port once the COM port has been selected.
            comPort.PortName = strCOMPort
            comPort.BaudRate = strBaudRate
            comPort.Parity = Parity.None
            comPort.StopBits = StopBits.One
            comPort.DataBits = 8
            ' Any read or write that cannot finish within 1 ms throws TimeoutException. In
            ' WriteCOM that surfaces as the Communication Error dialog.
            comPort.ReadTimeout = 1
            comPort.WriteTimeout = 1
            ' Mono's SerialPort implements neither DiscardNull nor ReceivedBytesThreshold (setting either throws
            ' NotImplementedException); the threshold is 1 by default and the T-Pad sends no NUL bytes.
            If Type.GetType("Mono.Runtime") Is Nothing Then comPort.DiscardNull = True
            comPort.RtsEnable = True
            comPort.DtrEnable = True
            If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1

            'Open selected comport.
            comPort.Open()

            'Set COM Port as connected control flag.
            booCOMPortOrJALROTECConnected = True
            ' Recordings of this T-Pad carry the 20 raw lines that the Data Analyzer reads in this mode.
            strJALROTECMode = "BBTKv2PRO"

            'Enable interface.
            Enable_Interface()

            'Switch comms LED.
            ledNotConnected.Value = False
            ledConnected.Value = True

            ' The connected flag was set just above on purpose. Both the "X" and "GETS" writes
            ' below go through WriteCOM, which sends nothing while the flag is False.
            Wait(100)

            'Execute 'X' on the T-Pad to ensure we are in a clean state. We can then send commands like 'VK0, without any potential problems. We don't want to use this to set CLK or DBC since we we would need to remember to set the vreg to V11.
            rtbReceive.Text = ""
            strGetSettings = ""
            ' Each group of state resets comes before its WriteCOM, not after. That way nothing
            ' received once the first character is out gets wiped.
            strLastCommandSent = "X"
            booGSETSTOPReceived = False
            WriteCOM("X" + vbNewLine)

            Wait(100)

            'Execute 'GETS' on the T-Pad to quickly check for presence of ARM.
            rtbReceive.Text = ""
            strGetSettings = ""
            strLastCommandSent = "GETS"
            booGSETSTOPReceived = False
            strBuffer = ""
            ledMode0Active.Value = True
            chkMode0.Checked = True
            ' WriteCOM catches its own exceptions and shows its own dialog. A failed "X" or "GETS"
            ' therefore never reaches the Catch below, and the flag stays True.
            WriteCOM("GETS" + vbNewLine)

            'Disable check settings button and enable disconnect button.
            cmdCheckSettings.Enabled = False
            cmdDisconnect.Enabled = True

        Catch ex As Exception

            'Set T-Pad not connected as control flag.
            booCOMPortOrJALROTECConnected = False

            'Display message.
            strMessageText = "Can't open COM port: " & strCOMPort _
                & vbNewLine & vbNewLine _
                & "Confirm that the JALROTEC T-Pad is connected or choose another COM port." & vbNewLine & vbNewLine _
                & "Also check the COM port is not aleady open in another application."

            MessageBox.Show(strMessageText, "Communications Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

    Private Sub cmdCheckSettings_Click(sender As System.Object, e As System.EventArgs) Handles cmdCheckSettings.Click

        ' With no port chosen, the click does nothing. A non-numeric cboCOMSpeed value only shows
        ' up later, as the "Can't open COM port" warning from the timer tick.
        If cboCOMPort.Text <> "" Then

            'Set global COM Port variable.
            strCOMPort = cboCOMPort.Text

            'Switch comms LED.
            ledNotConnected.Value = True

            'Display current sampling frequency settings.
            cboPollingRate.Text = "1"

            'Display baud rate.
            strBaudRate = cboCOMSpeed.Text

            'Wait for polling timer tmrOpenCOMPort to open comport.
            tmrOpenCOMPort.Enabled = True

            'Clear receive terminal incase there was a previous connection whilst this session had not yet been closed (i.e. log files are closed on disconnect).
            rtbReceived.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' When not connected, nothing is sent and txtSend keeps its text, because the clear is inside
    ''' the If. An empty box still sends a bare CR LF.
    ''' </summary>
    Private Sub cmdSend_Click(sender As System.Object, e As System.EventArgs) Handles cmdSend.Click

        'Only send if a COM port is open or a JALROTEC is paired.
        If booCOMPortOrJALROTECConnected = True Then

            'Flag that a serial command has been sent.
            booSerialCommandSent = True
            Application.DoEvents()

            'Send new line (vbNewLine) at end of command.
            WriteCOM("" & txtSend.Text & vbNewLine)

            'Clear send box after we have pressed the send button and sent the command to the T-Pad.
            txtSend.Text = ""

            'Set command box back to focus after send has been pressed.
            'NOTE: Here we want to go back to txtSend rather than rtbReceive.
            txtSend.Focus()

        End If

    End Sub

#End Region

End Class
