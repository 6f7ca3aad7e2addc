Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmTestKeyRT

    Public Declare Function QueryPerformanceCounter Lib "Kernel32" (ByRef X As Long) As Short
    Public Declare Function QueryPerformanceFrequency Lib "Kernel32" (ByRef X As Long) As Short

    Dim Ctr1 As Long
    Dim Ctr2 As Long
    Dim Freq As Long
    Dim dblElapsedTime As Double
    Dim intMSCounter As Integer  'high speed clock in mS
    Dim intRTCounter As Integer  'MS counter that is reset for each RT measurement
    Dim booKeyPressed As Boolean = False
    Dim booUSBTTLConnected As Boolean = False
    Dim strMessageText As String


    Dim dblStartRT As Double
    Dim dblEndRT As Double
    Dim dblRT As Double
    Dim booStimulusShown As Boolean = False

    ''' <summary>
    ''' An empty port list gives UBound of -1 and the loop is skipped. Any failure here leaves the
    ''' combo list partly filled with no message.
    ''' </summary>
    Public Sub CheckCOMPorts()
        Dim Loopi As Integer
        Dim stCOMPorts As Array

        Try
            'clear the list of COM ports
            cboCOMPort.Items.Clear()
            'get string array of available COM Ports
            stCOMPorts = IO.Ports.SerialPort.GetPortNames()
            'loop through the available COM ports
            For Loopi = 0 To UBound(stCOMPorts)
                'and add the COM ports available to the combo list
                Wait(100)
                cboCOMPort.Items.Add(stCOMPorts(Loopi)) 'add each COM port to combo box
                Try
                Catch ex As Exception

                End Try

            Next
        Catch ex As Exception

        End Try
    End Sub


    Private Sub cmdShowStimulus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowStimulus.Click
        Dim dblTemp As Double

        'take focus off of the Show Stimulus button.
        cmdFocus.Focus()
        'Set trial has not yet begun flag
        booKeyPressed = False
        'turn off stimulus in case it is already on
        panStimulus.BackColor = Color.Black
        'reset RT timer counter
        intMSCounter = 0
        intRTCounter = 0
        booStimulusShown = False
        'set flag to let subroutine know that key has not been pressed and to start RT sampling.
        booKeyPressed = False
        lblLastRT.Text = "RT = 0 mS"        'show last RT value
        'start high speed counter
        'Read the starting time from high resolution timer.
        QueryPerformanceCounter(Ctr1)

        ' A key press ends this loop, because KeyDown sets booKeyPressed; reaching 5000 mS
        ' also ends it. A key pressed before onset also ends it.
        Do While booKeyPressed = False
            QueryPerformanceCounter(Ctr2)
            ' Freq must already hold the counter frequency read in Load. For example, a count
            ' difference of 5,000,000 at 10,000,000 counts per second gives 500 mS.
            dblElapsedTime = ((Ctr2 - Ctr1) / Freq) * 1000  'Elapsed time in msecs.
            dblTemp = dblElapsedTime
            Select Case dblTemp
                ' Only the first pass at or after 500 mS runs the block, so dblStartRT keeps
                ' the first sample taken at or after onset.
                Case 500 To 1000
                    If booStimulusShown = False Then
                    booStimulusShown = True
                    panStimulus.BackColor = Color.White ' start ON at 500 mS.

                    dblStartRT = dblElapsedTime
                    'reset RT counter 
                    intRTCounter = 0
                    If booUSBTTLConnected = True Then
                        'port # 1 HIGH  
                        comPort.Write("01")
                        'get back into message system
                    End If
                    Application.DoEvents()
                    End If

                Case 1000 To 5000
                    panStimulus.BackColor = Color.Black  'turn off stimulus at 1000 mS from start of sequence

                Case Is >= 5000
                    booKeyPressed = True

                Case Else

            End Select


            ' Handling events on every pass is what lets KeyDown run inside this loop; without it
            ' the flag is never set.
            Application.DoEvents()

        Loop

    End Sub

    Private Sub tmrMaster_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMaster.Tick
        Dim dblTemp As Double

        intMSCounter = intMSCounter + 2
        dblTemp = intMSCounter
        Select Case dblTemp
            Case 250 To 254
                panStimulus.BackColor = Color.White ' start ON at 250 mS
                intRTCounter = 0
                If booUSBTTLConnected = True Then
                    'port # 1 HIGH  
                    comPort.Write("01")
                    'get back into message system
                End If
                Application.DoEvents()

            Case 500 To 504
                panStimulus.BackColor = Color.Black  'turn off stimulus at 500 ms from start of sequence

            Case 2500 To 2504
                tmrMaster.Enabled = False
        End Select
    End Sub

    Private Sub frmTestKeyRT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If booKeyPressed = False Then ' ignore any Keydown event until a new START sequence has been done
            ' The end time is the loop's latest sample, not a fresh counter read, so RT resolution
            ' is one loop pass.
            dblEndRT = dblElapsedTime
            If booUSBTTLConnected = True Then
                'port # 1 LOW  
                comPort.Write("00")
            End If
            ' For example, a start of 500.2 and an end of 812.7 give RT = 312.5 mS.
            If booStimulusShown = True Then
                dblRT = dblEndRT - dblStartRT
                lblLastRT.Text = "RT = " & dblRT & " mS"
                lblLastRT.Refresh()
            End If

            Application.DoEvents()
        End If


        booKeyPressed = True

        panStimulus.BackColor = Color.Black  ' turn off the SQ with black 
        panStimulus.Refresh()

        lblKeyCode.Text = e.KeyCode
        ' For letter keys the KeyCode value matches the uppercase character code, so 65 shows "A".
        lblKey.Text = Chr(e.KeyCode)
    End Sub

    Private Sub frmTestKeyRT_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        lblKeyCode.Text = "-"
        lblKey.Text = "-"
    End Sub

    Private Sub frmTestKeyRT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form see key presses even though a button has focus.
        KeyPreview = True
        ledNotConnected.Value = True

        'get the CPU's clock frequency
        QueryPerformanceFrequency(Freq)
        CheckCOMPorts()
        'take focus off of the Start button.
        cmdFocus.Focus()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ledConnected.Value = False
        ledNotConnected.Value = True

        ' The flag is cleared before Close so that no handler writes to a closed port.
        booUSBTTLConnected = False
        comPort.Close()
    End Sub

    Private Sub cmdOpenCOM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenCOM.Click
        Try
            If comPort.IsOpen Then comPort.Close()
            comPort.PortName = cboCOMPort.Text               'set port to selected port
            ' This overrides the designer's 19200 baud.
            comPort.BaudRate = "115200"
            comPort.Parity = IO.Ports.Parity.None
            comPort.StopBits = IO.Ports.StopBits.One
            comPort.DataBits = 8
            comPort.DiscardNull = True
            comPort.RtsEnable = True
            comPort.DtrEnable = True
            comPort.ReceivedBytesThreshold = 1
            comPort.Open()
            booUSBTTLConnected = True
        Catch ex As Exception
            booUSBTTLConnected = False
        End Try
        ' When Open fails the flag stays False, so every later Write to the port is skipped.
        If booUSBTTLConnected = True Then    'only if USB TTL is connected
            ledConnected.Value = True
            ledNotConnected.Value = False
            'only if com port connection was successful
            'Port # 1 HIGH then low to reset the boards
            comPort.BreakState = True
            comPort.BreakState = False
            Wait(250)
            comPort.BreakState = True
            comPort.BreakState = False
            Wait(250)
            comPort.Write("RR")     'turn on Relay
            Wait(250)

            comPort.Write("00")     'clear message to reset TTL out 1
            ' Replies produced by the reset sequence are dropped, so the buffer starts empty.
            comPort.ReadExisting()
            comPort.DiscardInBuffer() 'clear out the serial port buffer to start fresh
        Else
            ledConnected.Value = False
            ledNotConnected.Value = True
            strMessageText = "Cannot open COM port: " & cboCOMPort.Text & vbNewLine & vbNewLine & _
                "Confirm that the JALROTEC USB TTL module " & "is connected or choose another COM port."
            MessageBox.Show(strMessageText, "Communications Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub
End Class
End Namespace
