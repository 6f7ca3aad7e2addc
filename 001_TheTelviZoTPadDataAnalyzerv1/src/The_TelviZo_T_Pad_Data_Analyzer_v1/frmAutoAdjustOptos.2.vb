Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmAutoAdjustOptos

    ''' <summary>
    ''' Shows the startup defaults (the sav labels) as the values in effect: the device starts with
    ''' them, and both callers leave it holding them. No command reads the values back from the
    ''' device.
    ''' </summary>
    Private Sub Refresh_Thresholds()
        curAudioIn1.Text = savAudioIn1.Text
        curAudioIn2.Text = savAudioIn2.Text
        curAudioOut1.Text = savAudioOut1.Text
        curAudioOut2.Text = savAudioOut2.Text
        curOpto1.Text = savOpto1.Text
        curOpto2.Text = savOpto2.Text
        curOpto3.Text = savOpto3.Text
        curOpto4.Text = savOpto4.Text
        txtCurentOpto1Threshold.Text = savOpto1.Text
        txtCurentOpto2Threshold.Text = savOpto2.Text
        txtCurentOpto3Threshold.Text = savOpto3.Text
        txtCurentOpto4Threshold.Text = savOpto4.Text
        numOpto1Threshold.Value = Val(savOpto1.Text)
        numOpto2Threshold.Value = Val(savOpto2.Text)
        numOpto3Threshold.Value = Val(savOpto3.Text)
        numOpto4Threshold.Value = Val(savOpto4.Text)
    End Sub

    Private Sub frmAutoAdjustOptos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' KeyDown below needs the keys before the focused button gets them.
        Me.KeyPreview = True
        savAudioIn1.Text = intConfigSTMAudioIn1
        savAudioIn2.Text = intConfigSTMAudioIn2
        savAudioOut1.Text = intConfigSTMAudioOut1
        savAudioOut2.Text = intConfigSTMAudioOut2
        savOpto1.Text = intConfigSTMOpto1
        savOpto2.Text = intConfigSTMOpto2
        savOpto3.Text = intConfigSTMOpto3
        savOpto4.Text = intConfigSTMOpto4
        Refresh_Thresholds()
    End Sub

    ''' <summary>
    ''' Ctrl+D (the main window's Debug key) brings in the debug controls kept past the form's
    ''' edges (the form was 994 x 571).
    ''' </summary>
    Private Sub frmAutoAdjustOptos_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.D Then
            Me.ClientSize = New Size(1270, 800)
            cmdDebug.Visible = True
            cmdTestBlackOpto1.Visible = True
            numOpto1.Visible = True
            cmdOpto1SetAndCheck.Visible = True
        End If
    End Sub

    Private Sub cmdDebug_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDebug.Click
        GroupBox2.Visible = Not GroupBox2.Visible
    End Sub

    ''' <summary>
    ''' The button's DialogResult closes the form; a port left open by an interrupted action is
    ''' closed here.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        If comPort.IsOpen Then comPort.Close()
    End Sub

    Private Sub cmdDone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDone.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click
        Interface_Disable()
        Refresh_Thresholds()
        Interface_Enable()
    End Sub

    Private Sub Open_Port()
        comPort.PortName = strCOMPort
        comPort.BaudRate = strBaudRate
        comPort.Parity = IO.Ports.Parity.None
        comPort.StopBits = IO.Ports.StopBits.One
        comPort.DataBits = 8
        If Type.GetType("Mono.Runtime") Is Nothing Then comPort.ReceivedBytesThreshold = 1
        comPort.Open()
        comPort.BaseStream.Flush()
        comPort.DiscardInBuffer()
        comPort.DiscardOutBuffer()
    End Sub

    ''' <summary>
    ''' panOpto1_Click's check with the debug spinner's value: the LED lights when the reply starts
    ''' with "1".
    ''' </summary>
    Private Sub cmdOpto1SetAndCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOpto1SetAndCheck.Click
        If booCOMPortOrJALROTECConnected = True Then
            Open_Port()
            Try
                comPort.Write("AAO1" & vbLf)
                Wait(100)
                comPort.Write("" & CInt(numOpto1.Value) & vbLf)
                Wait(100)
                Application.DoEvents()
                ledOpto1.Value = (Mid(txtPotValue.Text, 1, 1) = "1")
            Finally
                comPort.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The black half of Auto_Adjust_Opto(1) without its prompts: counts down from 127 to the
    ''' first level whose reply starts with "0".
    ''' </summary>
    Private Sub cmdTestBlackOpto1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTestBlackOpto1.Click
        If booCOMPortOrJALROTECConnected = True Then
            Interface_Disable()
            Try
                Open_Port()
                panOpto1.BackColor = Color.Black
                ledOpto1.Value = False
                Dim intLoop As Integer
                For intLoop = 127 To 0 Step -1
                    txtOpto1Black.Text = intLoop
                    txtOpto1Black.Refresh()
                    comPort.Write("AAO1" & vbLf)
                    Wait(50)
                    comPort.Write("" & intLoop & vbLf)
                    Wait(50)
                    Application.DoEvents()
                    Wait(50)
                    If Mid(txtPotValue.Text, 1, 1) = "0" Then
                        ledOpto1.Value = True
                        Exit For
                    End If
                Next
            Finally
                comPort.Close()
                Interface_Enable()
            End Try
        End If
    End Sub

    Private Sub numOpto1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numOpto1.ValueChanged

    End Sub

    Private Sub panOpto1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles panOpto1.MouseEnter

    End Sub

    ''' <summary>
    ''' Use Your Defaults starts this timer (a copy from the input line check); this form has no
    ''' line check to start, so the tick only stops it.
    ''' </summary>
    Private Sub tmrStartInputLineCheck_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrStartInputLineCheck.Tick
        tmrStartInputLineCheck.Enabled = False
    End Sub

    ''' <summary>
    ''' Replies come a line at a time (one ended by LF, CR before it). The last whole line is kept
    ''' in strLastARMData and goes to txtPotValue on the UI thread, where the sweeps read it.
    ''' </summary>
    Private Sub comPort_DataReceived(ByVal sender As Object, ByVal e As IO.Ports.SerialDataReceivedEventArgs) Handles comPort.DataReceived
        strBuffer = strBuffer & comPort.ReadExisting()
        intStopCharPos = InStr(strBuffer, vbLf)
        Do While intStopCharPos <> 0
            strLastARMData = Mid(strBuffer, 1, intStopCharPos - 1).TrimEnd(ControlChars.Cr)
            strBuffer = Mid(strBuffer, intStopCharPos + 1)
            ShowPotValue(strLastARMData)
            intStopCharPos = InStr(strBuffer, vbLf)
        Loop
    End Sub

    Private Sub ShowPotValue(ByVal [text] As String)
        If txtPotValue.InvokeRequired Then
            Dim x As New SetTextCallback(AddressOf ShowPotValue)
            Me.Invoke(x, New Object() {(text)})
        Else
            txtPotValue.Text = text
            If chkLog.Checked Then rtbReceived.AppendText(text & vbCrLf)
        End If
    End Sub
End Class
End Namespace
