Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'ledTTLr14
        '
        Me.ledTTLr14.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr14.TabIndex = 196
        '
        'ledTTLr16
        '
        Me.ledTTLr16.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr16.Location = New System.Drawing.Point(490, 84)
        Me.ledTTLr16.Name = "ledTTLr16"
        Me.ledTTLr16.OffColor = System.Drawing.Color.Black
        Me.ledTTLr16.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr16.TabIndex = 198
        '
        'ledTTLr5
        '
        Me.ledTTLr5.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr5.Location = New System.Drawing.Point(236, 84)
        Me.ledTTLr5.Name = "ledTTLr5"
        Me.ledTTLr5.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr5.OnColor = System.Drawing.Color.Red
        Me.ledTTLr5.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr5.TabIndex = 192
        '
        'ledTTLr3
        '
        Me.ledTTLr3.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr3.Location = New System.Drawing.Point(190, 84)
        Me.ledTTLr3.Name = "ledTTLr3"
        Me.ledTTLr3.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr3.OnColor = System.Drawing.Color.Red
        Me.ledTTLr3.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr3.TabIndex = 185
        '
        'ledTTLr11
        '
        Me.ledTTLr11.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr11.Location = New System.Drawing.Point(375, 84)
        Me.ledTTLr11.Name = "ledTTLr11"
        Me.ledTTLr11.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr11.OnColor = System.Drawing.Color.Red
        Me.ledTTLr11.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr11.TabIndex = 187
        '
        'ledTTLr2
        '
        Me.ledTTLr2.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr2.Location = New System.Drawing.Point(167, 84)
        Me.ledTTLr2.Name = "ledTTLr2"
        Me.ledTTLr2.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr2.OnColor = System.Drawing.Color.Red
        Me.ledTTLr2.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr2.TabIndex = 184
        '
        'ledTTLr4
        '
        Me.ledTTLr4.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr4.Location = New System.Drawing.Point(213, 84)
        Me.ledTTLr4.Name = "ledTTLr4"
        Me.ledTTLr4.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr4.OnColor = System.Drawing.Color.Red
        Me.ledTTLr4.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr4.TabIndex = 191
        '
        'ledTTLr6
        '
        Me.ledTTLr6.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr6.Location = New System.Drawing.Point(259, 84)
        Me.ledTTLr6.Name = "ledTTLr6"
        Me.ledTTLr6.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr6.OnColor = System.Drawing.Color.Red
        Me.ledTTLr6.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr6.TabIndex = 194
        '
        'ledTTLr7
        '
        Me.ledTTLr7.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr7.Location = New System.Drawing.Point(282, 84)
        Me.ledTTLr7.Name = "ledTTLr7"
        Me.ledTTLr7.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr7.OnColor = System.Drawing.Color.Red
        Me.ledTTLr7.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr7.TabIndex = 193
        '
        'ledTTLr8
        '
        Me.ledTTLr8.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr8.Location = New System.Drawing.Point(305, 84)
        Me.ledTTLr8.Name = "ledTTLr8"
        Me.ledTTLr8.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr8.OnColor = System.Drawing.Color.Red
        Me.ledTTLr8.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr8.TabIndex = 190
        '
        'ledTTLr9
        '
        Me.ledTTLr9.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr9.Location = New System.Drawing.Point(329, 84)
        Me.ledTTLr9.Name = "ledTTLr9"
        Me.ledTTLr9.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr9.OnColor = System.Drawing.Color.Red
        Me.ledTTLr9.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr9.TabIndex = 183
        '
        'ledTTLr10
        '
        Me.ledTTLr10.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr10.Location = New System.Drawing.Point(352, 84)
        Me.ledTTLr10.Name = "ledTTLr10"
        Me.ledTTLr10.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr10.OnColor = System.Drawing.Color.Red
        Me.ledTTLr10.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr10.TabIndex = 186
        '
        'ledTTLr12
        '
        Me.ledTTLr12.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr12.Location = New System.Drawing.Point(398, 84)
        Me.ledTTLr12.Name = "ledTTLr12"
        Me.ledTTLr12.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr12.OnColor = System.Drawing.Color.Red
        Me.ledTTLr12.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr12.TabIndex = 188
        '
        'ledTTLr13
        '
        Me.ledTTLr13.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr13.Location = New System.Drawing.Point(421, 84)
        Me.ledTTLr13.Name = "ledTTLr13"
        Me.ledTTLr13.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr13.OnColor = System.Drawing.Color.Red
        Me.ledTTLr13.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr13.TabIndex = 189
        '
        'ledTTLr1
        '
        Me.ledTTLr1.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr1.Location = New System.Drawing.Point(144, 84)
        Me.ledTTLr1.Name = "ledTTLr1"
        Me.ledTTLr1.OffColor = System.Drawing.Color.DarkRed
        Me.ledTTLr1.OnColor = System.Drawing.Color.Red
        Me.ledTTLr1.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr1.TabIndex = 195
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(52, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 21)
        Me.Label4.TabIndex = 200
        Me.Label4.Text = "TTL I/O status"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdStopLineCheck
        '
        Me.cmdStopLineCheck.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStopLineCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStopLineCheck.Location = New System.Drawing.Point(57, 1484)
        Me.cmdStopLineCheck.Name = "cmdStopLineCheck"
        Me.cmdStopLineCheck.Size = New System.Drawing.Size(75, 23)
        Me.cmdStopLineCheck.TabIndex = 202
        Me.cmdStopLineCheck.Text = "Stop"
        Me.cmdStopLineCheck.UseVisualStyleBackColor = False
        Me.cmdStopLineCheck.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cmdCopySend)
        Me.GroupBox6.Controls.Add(Me.cmdCopy)
        Me.GroupBox6.Controls.Add(Me.cmdClearReceive)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.ledNotConnected)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.cmdDisconnect)
        Me.GroupBox6.Controls.Add(Me.rtbReceive)
        Me.GroupBox6.Controls.Add(Me.ledConnected)
        Me.GroupBox6.Controls.Add(Me.txtSend)
        Me.GroupBox6.Controls.Add(Me.cmdSend)
        Me.GroupBox6.Controls.Add(Me.cboCOMPort)
        Me.GroupBox6.Controls.Add(Me.cmdCheckSettings)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Location = New System.Drawing.Point(8, 59)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(188, 645)
        Me.GroupBox6.TabIndex = 204
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Serial COM port && serial debugging"
        '
        'cmdCopySend
        '
        Me.cmdCopySend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopySend.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopySend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopySend.Location = New System.Drawing.Point(9, 611)
        Me.cmdCopySend.Name = "cmdCopySend"
        Me.cmdCopySend.Size = New System.Drawing.Size(75, 23)
        Me.cmdCopySend.TabIndex = 212
        Me.cmdCopySend.Text = "Copy"
        Me.cmdCopySend.UseVisualStyleBackColor = False
        '
        'cmdCopy
        '
        Me.cmdCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopy.Location = New System.Drawing.Point(9, 499)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(75, 23)
        Me.cmdCopy.TabIndex = 211
        Me.cmdCopy.Text = "Copy"
        Me.cmdCopy.UseVisualStyleBackColor = False
        '
        'cmdClearReceive
        '
        Me.cmdClearReceive.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearReceive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearReceive.Location = New System.Drawing.Point(102, 499)
        Me.cmdClearReceive.Name = "cmdClearReceive"
        Me.cmdClearReceive.Size = New System.Drawing.Size(75, 23)
        Me.cmdClearReceive.TabIndex = 208
        Me.cmdClearReceive.Text = "Clear RXTX"
        Me.cmdClearReceive.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(5, 536)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 17)
        Me.Label9.TabIndex = 207
        Me.Label9.Text = "Send (TX)"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(6, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 17)
        Me.Label8.TabIndex = 206
        Me.Label8.Text = "Received (RX)"
        '
        'cmdGetSettings
        '
        Me.cmdGetSettings.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGetSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGetSettings.Location = New System.Drawing.Point(658, 1501)
        Me.cmdGetSettings.Name = "cmdGetSettings"
        Me.cmdGetSettings.Size = New System.Drawing.Size(75, 23)
        Me.cmdGetSettings.TabIndex = 247
        Me.cmdGetSettings.Text = "Get Settings"
        Me.cmdGetSettings.UseVisualStyleBackColor = False
        Me.cmdGetSettings.Visible = False
        '
        'grpPreview
        '
        Me.grpPreview.Controls.Add(Me.grpMode6PortValues)
        Me.grpPreview.Controls.Add(Me.GroupBox9)
        Me.grpPreview.Controls.Add(Me.GroupBox8)
        Me.grpPreview.Controls.Add(Me.GroupBox7)
        Me.grpPreview.Controls.Add(Me.GroupBox5)
        Me.grpPreview.Controls.Add(Me.GroupBox3)
        Me.grpPreview.Controls.Add(Me.cmdClearAllTTLLines)
        Me.grpPreview.Controls.Add(Me.chkTTLr13)
        Me.grpPreview.Controls.Add(Me.chkTTLr12)
        Me.grpPreview.Controls.Add(Me.chkTTLr11)
        Me.grpPreview.Controls.Add(Me.chkTTLr10)
        Me.grpPreview.Controls.Add(Me.chkTTLr9)
        Me.grpPreview.Controls.Add(Me.chkTTLr8)
        Me.grpPreview.Controls.Add(Me.chkTTLr7)
        Me.grpPreview.Controls.Add(Me.chkTTLr6)
        Me.grpPreview.Controls.Add(Me.chkTTLr5)
        Me.grpPreview.Controls.Add(Me.PictureBox1)
        Me.grpPreview.Controls.Add(Me.chkTTLr4)
        Me.grpPreview.Controls.Add(Me.chkTTLr3)
        Me.grpPreview.Controls.Add(Me.chkTTLr2)
        Me.grpPreview.Controls.Add(Me.Label1)
        Me.grpPreview.Controls.Add(Me.chkTTLr1)
        Me.grpPreview.Controls.Add(Me.grpKeyboard)
        Me.grpPreview.Controls.Add(Me.grpMode3)
        Me.grpPreview.Controls.Add(Me.grpResponsePad)
        Me.grpPreview.Controls.Add(Me.grpMode2)
        Me.grpPreview.Controls.Add(Me.grpMode1)
        Me.grpPreview.Controls.Add(Me.ledTTLr6)
        Me.grpPreview.Controls.Add(Me.ledTTLr10)
        Me.grpPreview.Controls.Add(Me.ledTTLr12)
        Me.grpPreview.Controls.Add(Me.Label4)
        Me.grpPreview.Controls.Add(Me.chkTTLClearAll)
        Me.grpPreview.Controls.Add(Me.ledTTLr4)
        Me.grpPreview.Controls.Add(Me.ledTTLr7)
        Me.grpPreview.Controls.Add(Me.ledTTLr16)
        Me.grpPreview.Controls.Add(Me.ledTTLr13)
        Me.grpPreview.Controls.Add(Me.ledTTLr9)
        Me.grpPreview.Controls.Add(Me.ledTTLr5)
        Me.grpPreview.Controls.Add(Me.ledTTLr2)
        Me.grpPreview.Controls.Add(Me.ledTTLr3)
        Me.grpPreview.Controls.Add(Me.ledTTLr15)
        Me.grpPreview.Controls.Add(Me.ledTTLr8)
        Me.grpPreview.Controls.Add(Me.ledTTLr14)
        Me.grpPreview.Controls.Add(Me.ledTTLr11)
        Me.grpPreview.Controls.Add(Me.ledTTLr1)
        Me.grpPreview.ForeColor = System.Drawing.Color.White
        Me.grpPreview.Location = New System.Drawing.Point(207, 59)
        Me.grpPreview.Name = "grpPreview"
        Me.grpPreview.Size = New System.Drawing.Size(898, 645)
        Me.grpPreview.TabIndex = 231
        Me.grpPreview.TabStop = False
        Me.grpPreview.Text = "Preview && current mode selection"
        '
        'grpMode6PortValues
        '
        Me.grpMode6PortValues.Controls.Add(Me.txtPortOutValue)
        Me.grpMode6PortValues.Controls.Add(Me.Label34)
        Me.grpMode6PortValues.Controls.Add(Me.txtPortInValue)
        Me.grpMode6PortValues.Controls.Add(Me.Label33)
        Me.grpMode6PortValues.ForeColor = System.Drawing.Color.White
        Me.grpMode6PortValues.Location = New System.Drawing.Point(15, 18)
        Me.grpMode6PortValues.Name = "grpMode6PortValues"
        Me.grpMode6PortValues.Size = New System.Drawing.Size(116, 66)
        Me.grpMode6PortValues.TabIndex = 245
        Me.grpMode6PortValues.TabStop = False
        Me.grpMode6PortValues.Text = "Mode 6 Port Value"
        Me.grpMode6PortValues.Visible = False
        '
        'txtPortOutValue
        '
        Me.txtPortOutValue.Location = New System.Drawing.Point(82, 40)
        Me.txtPortOutValue.Name = "txtPortOutValue"
        Me.txtPortOutValue.Size = New System.Drawing.Size(24, 20)
        Me.txtPortOutValue.TabIndex = 261
        Me.txtPortOutValue.Text = "00"
        Me.txtPortOutValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(7, 46)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(68, 13)
        Me.Label34.TabIndex = 259
        Me.Label34.Text = "Port Out Hex"
        '
        'txtPortInValue
        '
        Me.txtPortInValue.Location = New System.Drawing.Point(82, 18)
        Me.txtPortInValue.Name = "txtPortInValue"
        Me.txtPortInValue.Size = New System.Drawing.Size(24, 20)
        Me.txtPortInValue.TabIndex = 260
        Me.txtPortInValue.Text = "00"
        Me.txtPortInValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 21)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(60, 13)
        Me.Label33.TabIndex = 258
        Me.Label33.Text = "Port In Hex"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.cmdReadTimer)
        Me.GroupBox9.Controls.Add(Me.cmdReset)
        Me.GroupBox9.Controls.Add(Me.lblmSTimer)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.ForeColor = System.Drawing.Color.White
        Me.GroupBox9.Location = New System.Drawing.Point(535, 433)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(352, 82)
        Me.GroupBox9.TabIndex = 244
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "XID mS timer"
        '
        'cmdReadTimer
        '
        Me.cmdReadTimer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadTimer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReadTimer.Location = New System.Drawing.Point(266, 17)
        Me.cmdReadTimer.Name = "cmdReadTimer"
        Me.cmdReadTimer.Size = New System.Drawing.Size(75, 23)
        Me.cmdReadTimer.TabIndex = 242
        Me.cmdReadTimer.Text = "Read"
        Me.cmdReadTimer.UseVisualStyleBackColor = False
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReset.Location = New System.Drawing.Point(267, 46)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(75, 23)
        Me.cmdReset.TabIndex = 209
        Me.cmdReset.Text = "Reset"
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'lblmSTimer
        '
        Me.lblmSTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmSTimer.Location = New System.Drawing.Point(14, 21)
        Me.lblmSTimer.Name = "lblmSTimer"
        Me.lblmSTimer.Size = New System.Drawing.Size(188, 41)
        Me.lblmSTimer.TabIndex = 239
        Me.lblmSTimer.Text = "0"
        Me.lblmSTimer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(196, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 36)
        Me.Label12.TabIndex = 241
        Me.Label12.Text = "mS"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkMode6)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Controls.Add(Me.ledMode6Active)
        Me.GroupBox8.ForeColor = System.Drawing.Color.White
        Me.GroupBox8.Location = New System.Drawing.Point(606, 527)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(281, 107)
        Me.GroupBox8.TabIndex = 243
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Mode 6 Serial VCP: Flashing Orange LED"
        '
        'chkMode6
        '
        Me.chkMode6.AutoSize = True
        Me.chkMode6.Location = New System.Drawing.Point(16, 40)
        Me.chkMode6.Name = "chkMode6"
        Me.chkMode6.Size = New System.Drawing.Size(15, 14)
        Me.chkMode6.TabIndex = 239
        Me.chkMode6.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(40, 19)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(230, 78)
        Me.Label32.TabIndex = 235
        Me.Label32.Text = resources.GetString("Label32.Text")
        '
        'ledMode6Active
        '
        Me.ledMode6Active.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledMode6Active.Location = New System.Drawing.Point(9, 13)
        Me.ledMode6Active.Name = "ledMode6Active"
        Me.ledMode6Active.OffColor = System.Drawing.Color.Sienna
        Me.ledMode6Active.OnColor = System.Drawing.Color.Orange
        Me.ledMode6Active.Size = New System.Drawing.Size(28, 28)
        Me.ledMode6Active.TabIndex = 184
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkMode5)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.ledMode5Active)
        Me.GroupBox7.ForeColor = System.Drawing.Color.White
        Me.GroupBox7.Location = New System.Drawing.Point(309, 527)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(285, 107)
        Me.GroupBox7.TabIndex = 242
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Mode 5 Serial VCP: Flashing Green LED"
        '
        'chkMode5
        '
        Me.chkMode5.AutoSize = True
        Me.chkMode5.Location = New System.Drawing.Point(16, 40)
        Me.chkMode5.Name = "chkMode5"
        Me.chkMode5.Size = New System.Drawing.Size(15, 14)
        Me.chkMode5.TabIndex = 239
        Me.chkMode5.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(40, 19)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(239, 78)
        Me.Label31.TabIndex = 235
        Me.Label31.Text = "XiD Protocol only. Output over serial VCP along with timestamp in format A P 1 mS " & _
            "where A is channel, P|R is press|release or on|off, 1 is value, e.g. button numb" & _
            "er and mS is elapsed timer."
        '
        'ledMode5Active
        '
        Me.ledMode5Active.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledMode5Active.Location = New System.Drawing.Point(9, 13)
        Me.ledMode5Active.Name = "ledMode5Active"
        Me.ledMode5Active.Size = New System.Drawing.Size(28, 28)
        Me.ledMode5Active.TabIndex = 184
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdUploadAgain)
        Me.GroupBox5.Controls.Add(Me.cmdSaveRTLFile)
        Me.GroupBox5.Controls.Add(Me.chkMode4)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.ledMode4Active)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(13, 527)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(285, 106)
        Me.GroupBox5.TabIndex = 241
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Mode 4 Keyboard HID && Serial VCP: Flashing Red LED"
        '
        'cmdUploadAgain
        '
        Me.cmdUploadAgain.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUploadAgain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUploadAgain.Location = New System.Drawing.Point(99, 76)
        Me.cmdUploadAgain.Name = "cmdUploadAgain"
        Me.cmdUploadAgain.Size = New System.Drawing.Size(75, 23)
        Me.cmdUploadAgain.TabIndex = 243
        Me.cmdUploadAgain.Text = "Re-Upload"
        Me.cmdUploadAgain.UseVisualStyleBackColor = False
        '
        'cmdSaveRTLFile
        '
        Me.cmdSaveRTLFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveRTLFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveRTLFile.Location = New System.Drawing.Point(181, 76)
        Me.cmdSaveRTLFile.Name = "cmdSaveRTLFile"
        Me.cmdSaveRTLFile.Size = New System.Drawing.Size(94, 23)
        Me.cmdSaveRTLFile.TabIndex = 242
        Me.cmdSaveRTLFile.Text = "Save RTL File..."
        Me.cmdSaveRTLFile.UseVisualStyleBackColor = False
        '
        'chkMode4
        '
        Me.chkMode4.AutoSize = True
        Me.chkMode4.Location = New System.Drawing.Point(16, 40)
        Me.chkMode4.Name = "chkMode4"
        Me.chkMode4.Size = New System.Drawing.Size(15, 14)
        Me.chkMode4.TabIndex = 239
        Me.chkMode4.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(40, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(239, 52)
        Me.Label28.TabIndex = 235
        Me.Label28.Text = "Keyboard HID as per Mode 1. Timing data stored in T-Pad RAM and uploaded via Seria" & _
            "l VCP when unchecked."
        '
        'ledMode4Active
        '
        Me.ledMode4Active.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledMode4Active.Location = New System.Drawing.Point(9, 13)
        Me.ledMode4Active.Name = "ledMode4Active"
        Me.ledMode4Active.OffColor = System.Drawing.Color.DarkRed
        Me.ledMode4Active.OnColor = System.Drawing.Color.Red
        Me.ledMode4Active.Size = New System.Drawing.Size(28, 28)
        Me.ledMode4Active.TabIndex = 184
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkMode0)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.ledMode0Active)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(534, 164)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(352, 66)
        Me.GroupBox3.TabIndex = 240
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Mode 0 Command Mode: No LED"
        '
        'chkMode0
        '
        Me.chkMode0.AutoSize = True
        Me.chkMode0.Location = New System.Drawing.Point(16, 40)
        Me.chkMode0.Name = "chkMode0"
        Me.chkMode0.Size = New System.Drawing.Size(15, 14)
        Me.chkMode0.TabIndex = 239
        Me.chkMode0.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(40, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(306, 41)
        Me.Label27.TabIndex = 235
        Me.Label27.Text = "Puts the T-Pad in to Command Mode ready to accept serial commands. Buttons, Hand-h" & _
            "elds, Foot Pedals, Optos, Voice Key and TTL In produce no output."
        '
        'ledMode0Active
        '
        Me.ledMode0Active.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledMode0Active.Location = New System.Drawing.Point(9, 13)
        Me.ledMode0Active.Name = "ledMode0Active"
        Me.ledMode0Active.OffColor = System.Drawing.Color.DimGray
        Me.ledMode0Active.OnColor = System.Drawing.Color.Silver
        Me.ledMode0Active.Size = New System.Drawing.Size(28, 28)
        Me.ledMode0Active.TabIndex = 184
        '
        'cmdClearAllTTLLines
        '
        Me.cmdClearAllTTLLines.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearAllTTLLines.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearAllTTLLines.Location = New System.Drawing.Point(449, 110)
        Me.cmdClearAllTTLLines.Name = "cmdClearAllTTLLines"
        Me.cmdClearAllTTLLines.Size = New System.Drawing.Size(64, 21)
        Me.cmdClearAllTTLLines.TabIndex = 257
        Me.cmdClearAllTTLLines.Text = "Clear All"
        Me.cmdClearAllTTLLines.UseVisualStyleBackColor = False
        '
        'chkTTLr13
        '
        Me.chkTTLr13.AutoSize = True
        Me.chkTTLr13.Location = New System.Drawing.Point(428, 114)
        Me.chkTTLr13.Name = "chkTTLr13"
        Me.chkTTLr13.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr13.TabIndex = 255
        Me.chkTTLr13.UseVisualStyleBackColor = True
        '
        'chkTTLr12
        '
        Me.chkTTLr12.AutoSize = True
        Me.chkTTLr12.Location = New System.Drawing.Point(405, 114)
        Me.chkTTLr12.Name = "chkTTLr12"
        Me.chkTTLr12.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr12.TabIndex = 254
        Me.chkTTLr12.UseVisualStyleBackColor = True
        '
        'chkTTLr11
        '
        Me.chkTTLr11.AutoSize = True
        Me.chkTTLr11.Location = New System.Drawing.Point(382, 114)
        Me.chkTTLr11.Name = "chkTTLr11"
        Me.chkTTLr11.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr11.TabIndex = 253
        Me.chkTTLr11.UseVisualStyleBackColor = True
        '
        'chkTTLr10
        '
        Me.chkTTLr10.AutoSize = True
        Me.chkTTLr10.Location = New System.Drawing.Point(359, 114)
        Me.chkTTLr10.Name = "chkTTLr10"
        Me.chkTTLr10.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr10.TabIndex = 252
        Me.chkTTLr10.UseVisualStyleBackColor = True
        '
        'chkTTLr9
        '
        Me.chkTTLr9.AutoSize = True
        Me.chkTTLr9.Location = New System.Drawing.Point(336, 114)
        Me.chkTTLr9.Name = "chkTTLr9"
        Me.chkTTLr9.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr9.TabIndex = 251
        Me.chkTTLr9.UseVisualStyleBackColor = True
        '
        'chkTTLr8
        '
        Me.chkTTLr8.AutoSize = True
        Me.chkTTLr8.Location = New System.Drawing.Point(312, 114)
        Me.chkTTLr8.Name = "chkTTLr8"
        Me.chkTTLr8.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr8.TabIndex = 250
        Me.chkTTLr8.UseVisualStyleBackColor = True
        '
        'chkTTLr7
        '
        Me.chkTTLr7.AutoSize = True
        Me.chkTTLr7.Location = New System.Drawing.Point(289, 114)
        Me.chkTTLr7.Name = "chkTTLr7"
        Me.chkTTLr7.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr7.TabIndex = 249
        Me.chkTTLr7.UseVisualStyleBackColor = True
        '
        'chkTTLr6
        '
        Me.chkTTLr6.AutoSize = True
        Me.chkTTLr6.BackColor = System.Drawing.Color.Black
        Me.chkTTLr6.ForeColor = System.Drawing.Color.White
        Me.chkTTLr6.Location = New System.Drawing.Point(266, 114)
        Me.chkTTLr6.Name = "chkTTLr6"
        Me.chkTTLr6.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr6.TabIndex = 248
        Me.chkTTLr6.UseVisualStyleBackColor = False
        '
        'chkTTLr5
        '
        Me.chkTTLr5.AutoSize = True
        Me.chkTTLr5.Location = New System.Drawing.Point(243, 114)
        Me.chkTTLr5.Name = "chkTTLr5"
        Me.chkTTLr5.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr5.TabIndex = 247
        Me.chkTTLr5.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(149, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(362, 60)
        Me.PictureBox1.TabIndex = 238
        Me.PictureBox1.TabStop = False
        '
        'chkTTLr4
        '
        Me.chkTTLr4.AutoSize = True
        Me.chkTTLr4.Location = New System.Drawing.Point(220, 114)
        Me.chkTTLr4.Name = "chkTTLr4"
        Me.chkTTLr4.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr4.TabIndex = 246
        Me.chkTTLr4.UseVisualStyleBackColor = True
        '
        'chkTTLr3
        '
        Me.chkTTLr3.AutoSize = True
        Me.chkTTLr3.Location = New System.Drawing.Point(197, 114)
        Me.chkTTLr3.Name = "chkTTLr3"
        Me.chkTTLr3.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr3.TabIndex = 245
        Me.chkTTLr3.UseVisualStyleBackColor = True
        '
        'chkTTLr2
        '
        Me.chkTTLr2.AutoSize = True
        Me.chkTTLr2.Location = New System.Drawing.Point(174, 114)
        Me.chkTTLr2.Name = "chkTTLr2"
        Me.chkTTLr2.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr2.TabIndex = 244
        Me.chkTTLr2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(16, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 21)
        Me.Label1.TabIndex = 242
        Me.Label1.Text = "Manually latch TTL output"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkTTLr1
        '
        Me.chkTTLr1.AutoSize = True
        Me.chkTTLr1.Location = New System.Drawing.Point(151, 114)
        Me.chkTTLr1.Name = "chkTTLr1"
        Me.chkTTLr1.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr1.TabIndex = 232
        Me.chkTTLr1.UseVisualStyleBackColor = True
        '
        'grpKeyboard
        '
        Me.grpKeyboard.BackColor = System.Drawing.Color.DimGray
        Me.grpKeyboard.Controls.Add(Me.Button105)
        Me.grpKeyboard.Controls.Add(Me.lblCurrentKey)
        Me.grpKeyboard.Controls.Add(Me.Button104)
        Me.grpKeyboard.Controls.Add(Me.Button103)
        Me.grpKeyboard.Controls.Add(Me.Button102)
        Me.grpKeyboard.Controls.Add(Me.Button101)
        Me.grpKeyboard.Controls.Add(Me.Button100)
        Me.grpKeyboard.Controls.Add(Me.Button99)
        Me.grpKeyboard.Controls.Add(Me.Button98)
        Me.grpKeyboard.Controls.Add(Me.Button97)
        Me.grpKeyboard.Controls.Add(Me.Button96)
        Me.grpKeyboard.Controls.Add(Me.Button95)
        Me.grpKeyboard.Controls.Add(Me.Button94)
        Me.grpKeyboard.Controls.Add(Me.Button93)
        Me.grpKeyboard.Controls.Add(Me.Button92)
        Me.grpKeyboard.Controls.Add(Me.Button91)
        Me.grpKeyboard.Controls.Add(Me.Button90)
        Me.grpKeyboard.Controls.Add(Me.Button89)
        Me.grpKeyboard.Controls.Add(Me.Button88)
        Me.grpKeyboard.Controls.Add(Me.Button87)
        Me.grpKeyboard.Controls.Add(Me.lblKey)
        Me.grpKeyboard.Controls.Add(Me.Button86)
        Me.grpKeyboard.Controls.Add(Me.Button85)
        Me.grpKeyboard.Controls.Add(Me.Button84)
        Me.grpKeyboard.Controls.Add(Me.Button83)
        Me.grpKeyboard.Controls.Add(Me.Button82)
        Me.grpKeyboard.Controls.Add(Me.Button81)
        Me.grpKeyboard.Controls.Add(Me.Button80)
        Me.grpKeyboard.Controls.Add(Me.Button79)
        Me.grpKeyboard.Controls.Add(Me.Button78)
        Me.grpKeyboard.Controls.Add(Me.Button77)
        Me.grpKeyboard.Controls.Add(Me.Button76)
        Me.grpKeyboard.Controls.Add(Me.Button75)
        Me.grpKeyboard.Controls.Add(Me.Button74)
        Me.grpKeyboard.Controls.Add(Me.Button73)
        Me.grpKeyboard.Controls.Add(Me.Button72)
        Me.grpKeyboard.Controls.Add(Me.Button71)
        Me.grpKeyboard.Controls.Add(Me.Button70)
        Me.grpKeyboard.Controls.Add(Me.Button69)
        Me.grpKeyboard.Controls.Add(Me.Button68)
        Me.grpKeyboard.Controls.Add(Me.Button67)
        Me.grpKeyboard.Controls.Add(Me.Button66)
        Me.grpKeyboard.Controls.Add(Me.Button65)
        Me.grpKeyboard.Controls.Add(Me.Button64)
        Me.grpKeyboard.Controls.Add(Me.Button63)
        Me.grpKeyboard.Controls.Add(Me.Button62)
        Me.grpKeyboard.Controls.Add(Me.Button61)
        Me.grpKeyboard.Controls.Add(Me.Button60)
        Me.grpKeyboard.Controls.Add(Me.Button59)
        Me.grpKeyboard.Controls.Add(Me.Button58)
        Me.grpKeyboard.Controls.Add(Me.Button57)
        Me.grpKeyboard.Controls.Add(Me.Button56)
        Me.grpKeyboard.Controls.Add(Me.Button55)
        Me.grpKeyboard.Controls.Add(Me.Button54)
        Me.grpKeyboard.Controls.Add(Me.Button53)
        Me.grpKeyboard.Controls.Add(Me.Button52)
        Me.grpKeyboard.Controls.Add(Me.Button51)
        Me.grpKeyboard.Controls.Add(Me.Button50)
        Me.grpKeyboard.Controls.Add(Me.Button49)
        Me.grpKeyboard.Controls.Add(Me.Button48)
        Me.grpKeyboard.Controls.Add(Me.Button47)
        Me.grpKeyboard.Controls.Add(Me.Button46)
        Me.grpKeyboard.Controls.Add(Me.Button45)
        Me.grpKeyboard.Controls.Add(Me.Button44)
        Me.grpKeyboard.Controls.Add(Me.Button43)
        Me.grpKeyboard.Controls.Add(Me.Button42)
        Me.grpKeyboard.Controls.Add(Me.Button41)
        Me.grpKeyboard.Controls.Add(Me.Button40)
        Me.grpKeyboard.Controls.Add(Me.Button39)
        Me.grpKeyboard.Controls.Add(Me.Button38)
        Me.grpKeyboard.Controls.Add(Me.Button37)
        Me.grpKeyboard.Controls.Add(Me.Button36)
        Me.grpKeyboard.Controls.Add(Me.Button35)
        Me.grpKeyboard.Controls.Add(Me.Button34)
        Me.grpKeyboard.Controls.Add(Me.Button33)
        Me.grpKeyboard.Controls.Add(Me.Button32)
        Me.grpKeyboard.Controls.Add(Me.Button31)
        Me.grpKeyboard.Controls.Add(Me.Button30)
        Me.grpKeyboard.Controls.Add(Me.Button29)
        Me.grpKeyboard.Controls.Add(Me.Button28)
        Me.grpKeyboard.Controls.Add(Me.Button27)
        Me.grpKeyboard.Controls.Add(Me.Button26)
        Me.grpKeyboard.Controls.Add(Me.Button25)
        Me.grpKeyboard.Controls.Add(Me.Button24)
        Me.grpKeyboard.Controls.Add(Me.Button23)
        Me.grpKeyboard.Controls.Add(Me.Button22)
        Me.grpKeyboard.Controls.Add(Me.Button21)
        Me.grpKeyboard.Controls.Add(Me.Button20)
        Me.grpKeyboard.Controls.Add(Me.Button19)
        Me.grpKeyboard.Controls.Add(Me.Button18)
        Me.grpKeyboard.Controls.Add(Me.Button17)
        Me.grpKeyboard.Controls.Add(Me.Button16)
        Me.grpKeyboard.Controls.Add(Me.Button15)
        Me.grpKeyboard.Controls.Add(Me.Button14)
        Me.grpKeyboard.Controls.Add(Me.Button13)
        Me.grpKeyboard.Controls.Add(Me.Button12)
        Me.grpKeyboard.Controls.Add(Me.Button11)
        Me.grpKeyboard.Controls.Add(Me.Button10)
        Me.grpKeyboard.Controls.Add(Me.Button9)
        Me.grpKeyboard.Controls.Add(Me.Button8)
        Me.grpKeyboard.Controls.Add(Me.Button7)
        Me.grpKeyboard.Controls.Add(Me.Button6)
        Me.grpKeyboard.Controls.Add(Me.Button5)
        Me.grpKeyboard.Controls.Add(Me.Button4)
        Me.grpKeyboard.Controls.Add(Me.Button3)
        Me.grpKeyboard.Controls.Add(Me.Button2)
        Me.grpKeyboard.Controls.Add(Me.Button106)
        Me.grpKeyboard.Location = New System.Drawing.Point(534, 19)
        Me.grpKeyboard.Name = "grpKeyboard"
        Me.grpKeyboard.Size = New System.Drawing.Size(352, 133)
        Me.grpKeyboard.TabIndex = 232
        Me.grpKeyboard.TabStop = False
        '
        'Button105
        '
        Me.Button105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button105.Location = New System.Drawing.Point(40, 80)
        Me.Button105.Name = "Button105"
        Me.Button105.Size = New System.Drawing.Size(20, 20)
        Me.Button105.TabIndex = 140
        Me.Button105.Text = "\"
        Me.Button105.UseVisualStyleBackColor = True
        '
        'lblCurrentKey
        '
        Me.lblCurrentKey.AutoSize = True
        Me.lblCurrentKey.ForeColor = System.Drawing.Color.White
        Me.lblCurrentKey.Location = New System.Drawing.Point(7, 0)
        Me.lblCurrentKey.Name = "lblCurrentKey"
        Me.lblCurrentKey.Size = New System.Drawing.Size(19, 13)
        Me.lblCurrentKey.TabIndex = 235
        Me.lblCurrentKey.Text = "00"
        '
        'Button104
        '
        Me.Button104.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button104.Location = New System.Drawing.Point(316, 36)
        Me.Button104.Name = "Button104"
        Me.Button104.Size = New System.Drawing.Size(28, 42)
        Me.Button104.TabIndex = 139
        Me.Button104.Text = "Ret"
        Me.Button104.UseVisualStyleBackColor = True
        '
        'Button103
        '
        Me.Button103.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button103.Location = New System.Drawing.Point(462, 278)
        Me.Button103.Name = "Button103"
        Me.Button103.Size = New System.Drawing.Size(20, 20)
        Me.Button103.TabIndex = 138
        Me.Button103.Text = "."
        Me.Button103.UseVisualStyleBackColor = True
        '
        'Button102
        '
        Me.Button102.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button102.Location = New System.Drawing.Point(483, 256)
        Me.Button102.Name = "Button102"
        Me.Button102.Size = New System.Drawing.Size(20, 42)
        Me.Button102.TabIndex = 137
        Me.Button102.Text = "E"
        Me.Button102.UseVisualStyleBackColor = True
        '
        'Button101
        '
        Me.Button101.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button101.Location = New System.Drawing.Point(483, 212)
        Me.Button101.Name = "Button101"
        Me.Button101.Size = New System.Drawing.Size(20, 42)
        Me.Button101.TabIndex = 136
        Me.Button101.Text = "+"
        Me.Button101.UseVisualStyleBackColor = True
        '
        'Button100
        '
        Me.Button100.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button100.Location = New System.Drawing.Point(483, 190)
        Me.Button100.Name = "Button100"
        Me.Button100.Size = New System.Drawing.Size(20, 20)
        Me.Button100.TabIndex = 135
        Me.Button100.Text = "-"
        Me.Button100.UseVisualStyleBackColor = True
        '
        'Button99
        '
        Me.Button99.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button99.Location = New System.Drawing.Point(462, 190)
        Me.Button99.Name = "Button99"
        Me.Button99.Size = New System.Drawing.Size(20, 20)
        Me.Button99.TabIndex = 134
        Me.Button99.Text = "*"
        Me.Button99.UseVisualStyleBackColor = True
        '
        'Button98
        '
        Me.Button98.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button98.Location = New System.Drawing.Point(441, 190)
        Me.Button98.Name = "Button98"
        Me.Button98.Size = New System.Drawing.Size(20, 20)
        Me.Button98.TabIndex = 133
        Me.Button98.Text = "/"
        Me.Button98.UseVisualStyleBackColor = True
        '
        'Button97
        '
        Me.Button97.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button97.Location = New System.Drawing.Point(419, 190)
        Me.Button97.Name = "Button97"
        Me.Button97.Size = New System.Drawing.Size(20, 20)
        Me.Button97.TabIndex = 132
        Me.Button97.Text = "N"
        Me.Button97.UseVisualStyleBackColor = True
        '
        'Button96
        '
        Me.Button96.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button96.Location = New System.Drawing.Point(394, 279)
        Me.Button96.Name = "Button96"
        Me.Button96.Size = New System.Drawing.Size(20, 20)
        Me.Button96.TabIndex = 131
        Me.Button96.Text = "R"
        Me.Button96.UseVisualStyleBackColor = True
        '
        'Button95
        '
        Me.Button95.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button95.Location = New System.Drawing.Point(372, 279)
        Me.Button95.Name = "Button95"
        Me.Button95.Size = New System.Drawing.Size(20, 20)
        Me.Button95.TabIndex = 130
        Me.Button95.Text = "D"
        Me.Button95.UseVisualStyleBackColor = True
        '
        'Button94
        '
        Me.Button94.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button94.Location = New System.Drawing.Point(350, 279)
        Me.Button94.Name = "Button94"
        Me.Button94.Size = New System.Drawing.Size(20, 20)
        Me.Button94.TabIndex = 129
        Me.Button94.Text = "L"
        Me.Button94.UseVisualStyleBackColor = True
        '
        'Button93
        '
        Me.Button93.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button93.Location = New System.Drawing.Point(372, 257)
        Me.Button93.Name = "Button93"
        Me.Button93.Size = New System.Drawing.Size(20, 20)
        Me.Button93.TabIndex = 128
        Me.Button93.Text = "U"
        Me.Button93.UseVisualStyleBackColor = True
        '
        'Button92
        '
        Me.Button92.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button92.Location = New System.Drawing.Point(394, 212)
        Me.Button92.Name = "Button92"
        Me.Button92.Size = New System.Drawing.Size(20, 20)
        Me.Button92.TabIndex = 127
        Me.Button92.Text = "D"
        Me.Button92.UseVisualStyleBackColor = True
        '
        'Button91
        '
        Me.Button91.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button91.Location = New System.Drawing.Point(372, 212)
        Me.Button91.Name = "Button91"
        Me.Button91.Size = New System.Drawing.Size(20, 20)
        Me.Button91.TabIndex = 126
        Me.Button91.Text = "E"
        Me.Button91.UseVisualStyleBackColor = True
        '
        'Button90
        '
        Me.Button90.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button90.Location = New System.Drawing.Point(350, 212)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(20, 20)
        Me.Button90.TabIndex = 125
        Me.Button90.Text = "D"
        Me.Button90.UseVisualStyleBackColor = True
    End Sub
End Class
