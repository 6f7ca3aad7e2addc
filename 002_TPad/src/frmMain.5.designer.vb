Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'cmdResetMode5Timer
        '
        Me.cmdResetMode5Timer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdResetMode5Timer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResetMode5Timer.Location = New System.Drawing.Point(253, 1503)
        Me.cmdResetMode5Timer.Name = "cmdResetMode5Timer"
        Me.cmdResetMode5Timer.Size = New System.Drawing.Size(75, 23)
        Me.cmdResetMode5Timer.TabIndex = 244
        Me.cmdResetMode5Timer.Text = "Reset Timer"
        Me.cmdResetMode5Timer.UseVisualStyleBackColor = False
        Me.cmdResetMode5Timer.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(497, 1436)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 19)
        Me.Label5.TabIndex = 240
        Me.Label5.Text = "XID mS timer"
        Me.Label5.Visible = False
        '
        'cmdAdjustOptoTEST
        '
        Me.cmdAdjustOptoTEST.ForeColor = System.Drawing.Color.Black
        Me.cmdAdjustOptoTEST.Location = New System.Drawing.Point(338, 1440)
        Me.cmdAdjustOptoTEST.Name = "cmdAdjustOptoTEST"
        Me.cmdAdjustOptoTEST.Size = New System.Drawing.Size(56, 20)
        Me.cmdAdjustOptoTEST.TabIndex = 252
        Me.cmdAdjustOptoTEST.Text = "Adjust 3 To This Screen"
        Me.cmdAdjustOptoTEST.UseVisualStyleBackColor = True
        Me.cmdAdjustOptoTEST.Visible = False
        '
        'cmdAdjustOptoBBTKv3
        '
        Me.cmdAdjustOptoBBTKv3.ForeColor = System.Drawing.Color.Black
        Me.cmdAdjustOptoBBTKv3.Location = New System.Drawing.Point(338, 1418)
        Me.cmdAdjustOptoBBTKv3.Name = "cmdAdjustOptoBBTKv3"
        Me.cmdAdjustOptoBBTKv3.Size = New System.Drawing.Size(56, 20)
        Me.cmdAdjustOptoBBTKv3.TabIndex = 251
        Me.cmdAdjustOptoBBTKv3.Text = "Adjust 2 To This Screen"
        Me.cmdAdjustOptoBBTKv3.UseVisualStyleBackColor = True
        Me.cmdAdjustOptoBBTKv3.Visible = False
        '
        'chkTTLr14
        '
        Me.chkTTLr14.AutoSize = True
        Me.chkTTLr14.Location = New System.Drawing.Point(368, 1526)
        Me.chkTTLr14.Name = "chkTTLr14"
        Me.chkTTLr14.Size = New System.Drawing.Size(15, 14)
        Me.chkTTLr14.TabIndex = 256
        Me.chkTTLr14.UseVisualStyleBackColor = True
        Me.chkTTLr14.Visible = False
        '
        'cmdManualOpto1
        '
        Me.cmdManualOpto1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdManualOpto1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdManualOpto1.Location = New System.Drawing.Point(145, 1524)
        Me.cmdManualOpto1.Name = "cmdManualOpto1"
        Me.cmdManualOpto1.Size = New System.Drawing.Size(56, 50)
        Me.cmdManualOpto1.TabIndex = 242
        Me.cmdManualOpto1.Text = "Adj. To" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Remote" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Screen"
        Me.cmdManualOpto1.UseVisualStyleBackColor = True
        Me.cmdManualOpto1.Visible = False
        '
        'txtCurentOpto1Threshold
        '
        Me.txtCurentOpto1Threshold.BackColor = System.Drawing.Color.White
        Me.txtCurentOpto1Threshold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCurentOpto1Threshold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCurentOpto1Threshold.Location = New System.Drawing.Point(101, 23)
        Me.txtCurentOpto1Threshold.Name = "txtCurentOpto1Threshold"
        Me.txtCurentOpto1Threshold.Size = New System.Drawing.Size(55, 20)
        Me.txtCurentOpto1Threshold.TabIndex = 241
        Me.txtCurentOpto1Threshold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOpto1Black
        '
        Me.txtOpto1Black.BackColor = System.Drawing.Color.White
        Me.txtOpto1Black.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto1Black.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOpto1Black.Location = New System.Drawing.Point(101, 93)
        Me.txtOpto1Black.Name = "txtOpto1Black"
        Me.txtOpto1Black.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto1Black.TabIndex = 240
        Me.txtOpto1Black.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOpto1White
        '
        Me.txtOpto1White.BackColor = System.Drawing.Color.White
        Me.txtOpto1White.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto1White.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOpto1White.Location = New System.Drawing.Point(101, 128)
        Me.txtOpto1White.Name = "txtOpto1White"
        Me.txtOpto1White.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto1White.TabIndex = 239
        Me.txtOpto1White.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numOpto1Threshold
        '
        Me.numOpto1Threshold.Location = New System.Drawing.Point(101, 58)
        Me.numOpto1Threshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numOpto1Threshold.Name = "numOpto1Threshold"
        Me.numOpto1Threshold.Size = New System.Drawing.Size(54, 20)
        Me.numOpto1Threshold.TabIndex = 238
        Me.numOpto1Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(13, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 31)
        Me.Label18.TabIndex = 237
        Me.Label18.Text = "Current sensitivity"
        '
        'cmdSaveOpto1
        '
        Me.cmdSaveOpto1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveOpto1.Location = New System.Drawing.Point(1235, 681)
        Me.cmdSaveOpto1.Name = "cmdSaveOpto1"
        Me.cmdSaveOpto1.Size = New System.Drawing.Size(110, 23)
        Me.cmdSaveOpto1.TabIndex = 236
        Me.cmdSaveOpto1.Text = "Save As Defaults"
        Me.cmdSaveOpto1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(12, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 31)
        Me.Label7.TabIndex = 235
        Me.Label7.Text = "Automatic sensitivity"
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(12, 124)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 31)
        Me.Label10.TabIndex = 234
        Me.Label10.Text = "White triggers Opto"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(12, 90)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 31)
        Me.Label11.TabIndex = 233
        Me.Label11.Text = "Black triggers Opto"
        '
        'cmdAdjustOpto1
        '
        Me.cmdAdjustOpto1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdjustOpto1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdjustOpto1.Location = New System.Drawing.Point(57, 1523)
        Me.cmdAdjustOpto1.Name = "cmdAdjustOpto1"
        Me.cmdAdjustOpto1.Size = New System.Drawing.Size(56, 50)
        Me.cmdAdjustOpto1.TabIndex = 232
        Me.cmdAdjustOpto1.Text = "Adjust To This Screen"
        Me.cmdAdjustOpto1.UseVisualStyleBackColor = True
        Me.cmdAdjustOpto1.Visible = False
        '
        'sliOpto1Sensitivity
        '
        Me.sliOpto1Sensitivity.ForeColor = System.Drawing.Color.White
        Me.sliOpto1Sensitivity.InteractionMode = CType(0, NationalInstruments.UI.LinearNumericPointerInteractionModes)
        Me.sliOpto1Sensitivity.Location = New System.Drawing.Point(164, 10)
        Me.sliOpto1Sensitivity.Name = "sliOpto1Sensitivity"
        Me.sliOpto1Sensitivity.Range = New NationalInstruments.UI.Range(0.0R, 255.0R)
        Me.sliOpto1Sensitivity.Size = New System.Drawing.Size(56, 213)
        Me.sliOpto1Sensitivity.TabIndex = 243
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ledOpto1)
        Me.GroupBox1.Controls.Add(Me.cmdNewManualOpto1)
        Me.GroupBox1.Controls.Add(Me.cmdNewOptoProbe1)
        Me.GroupBox1.Controls.Add(Me.numOpto1Threshold)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.sliOpto1Sensitivity)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtCurentOpto1Threshold)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtOpto1Black)
        Me.GroupBox1.Controls.Add(Me.txtOpto1White)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(1116, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(229, 225)
        Me.GroupBox1.TabIndex = 244
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opto 1 sensitivity"
        '
        'ledOpto1
        '
        Me.ledOpto1.BackColor = System.Drawing.Color.Black
        Me.ledOpto1.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOpto1.Location = New System.Drawing.Point(189, -6)
        Me.ledOpto1.Name = "ledOpto1"
        Me.ledOpto1.Size = New System.Drawing.Size(28, 28)
        Me.ledOpto1.TabIndex = 251
        '
        'cmdNewManualOpto1
        '
        Me.cmdNewManualOpto1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewManualOpto1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewManualOpto1.Location = New System.Drawing.Point(90, 161)
        Me.cmdNewManualOpto1.Name = "cmdNewManualOpto1"
        Me.cmdNewManualOpto1.Size = New System.Drawing.Size(73, 50)
        Me.cmdNewManualOpto1.TabIndex = 250
        Me.cmdNewManualOpto1.Text = "Adj. To Another Device"
        Me.cmdNewManualOpto1.UseVisualStyleBackColor = True
        '
        'cmdNewOptoProbe1
        '
        Me.cmdNewOptoProbe1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewOptoProbe1.Enabled = False
        Me.cmdNewOptoProbe1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewOptoProbe1.Location = New System.Drawing.Point(11, 161)
        Me.cmdNewOptoProbe1.Name = "cmdNewOptoProbe1"
        Me.cmdNewOptoProbe1.Size = New System.Drawing.Size(73, 50)
        Me.cmdNewOptoProbe1.TabIndex = 249
        Me.cmdNewOptoProbe1.Text = "Adjust To Any Screen On This PC"
        Me.cmdNewOptoProbe1.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(83, 1435)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 18)
        Me.Label19.TabIndex = 249
        Me.Label19.Text = "Set"
        Me.Label19.Visible = False
        '
        'cmdShowOpto
        '
        Me.cmdShowOpto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowOpto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowOpto.Location = New System.Drawing.Point(1116, 60)
        Me.cmdShowOpto.Name = "cmdShowOpto"
        Me.cmdShowOpto.Size = New System.Drawing.Size(110, 23)
        Me.cmdShowOpto.TabIndex = 246
        Me.cmdShowOpto.Text = "Show Opto Patch"
        Me.cmdShowOpto.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ledOpto2)
        Me.GroupBox2.Controls.Add(Me.cmdNewManualOpto2)
        Me.GroupBox2.Controls.Add(Me.sliOpto2Sensitivity)
        Me.GroupBox2.Controls.Add(Me.cmdNewOptoProbe2)
        Me.GroupBox2.Controls.Add(Me.txtOpto2White)
        Me.GroupBox2.Controls.Add(Me.txtOpto2Black)
        Me.GroupBox2.Controls.Add(Me.txtCurentOpto2Threshold)
        Me.GroupBox2.Controls.Add(Me.numOpto2Threshold)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(1116, 328)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(229, 227)
        Me.GroupBox2.TabIndex = 245
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Opto 2 sensitivity"
        '
        'ledOpto2
        '
        Me.ledOpto2.BackColor = System.Drawing.Color.Black
        Me.ledOpto2.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOpto2.Location = New System.Drawing.Point(192, -6)
        Me.ledOpto2.Name = "ledOpto2"
        Me.ledOpto2.Size = New System.Drawing.Size(28, 28)
        Me.ledOpto2.TabIndex = 248
        '
        'cmdNewManualOpto2
        '
        Me.cmdNewManualOpto2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewManualOpto2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewManualOpto2.Location = New System.Drawing.Point(91, 163)
        Me.cmdNewManualOpto2.Name = "cmdNewManualOpto2"
        Me.cmdNewManualOpto2.Size = New System.Drawing.Size(73, 50)
        Me.cmdNewManualOpto2.TabIndex = 251
        Me.cmdNewManualOpto2.Text = "Adj. To Another Device"
        Me.cmdNewManualOpto2.UseVisualStyleBackColor = True
        '
        'sliOpto2Sensitivity
        '
        Me.sliOpto2Sensitivity.InteractionMode = CType(0, NationalInstruments.UI.LinearNumericPointerInteractionModes)
        Me.sliOpto2Sensitivity.Location = New System.Drawing.Point(167, 11)
        Me.sliOpto2Sensitivity.Name = "sliOpto2Sensitivity"
        Me.sliOpto2Sensitivity.Range = New NationalInstruments.UI.Range(0.0R, 255.0R)
        Me.sliOpto2Sensitivity.Size = New System.Drawing.Size(56, 211)
        Me.sliOpto2Sensitivity.TabIndex = 244
        '
        'cmdNewOptoProbe2
        '
        Me.cmdNewOptoProbe2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewOptoProbe2.Enabled = False
        Me.cmdNewOptoProbe2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewOptoProbe2.Location = New System.Drawing.Point(12, 163)
        Me.cmdNewOptoProbe2.Name = "cmdNewOptoProbe2"
        Me.cmdNewOptoProbe2.Size = New System.Drawing.Size(73, 50)
        Me.cmdNewOptoProbe2.TabIndex = 250
        Me.cmdNewOptoProbe2.Text = "Adjust To Any Screen On This PC"
        Me.cmdNewOptoProbe2.UseVisualStyleBackColor = False
        '
        'txtOpto2White
        '
        Me.txtOpto2White.BackColor = System.Drawing.Color.White
        Me.txtOpto2White.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto2White.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOpto2White.Location = New System.Drawing.Point(101, 129)
        Me.txtOpto2White.Name = "txtOpto2White"
        Me.txtOpto2White.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto2White.TabIndex = 178
        Me.txtOpto2White.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOpto2Black
        '
        Me.txtOpto2Black.BackColor = System.Drawing.Color.White
        Me.txtOpto2Black.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto2Black.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOpto2Black.Location = New System.Drawing.Point(101, 94)
        Me.txtOpto2Black.Name = "txtOpto2Black"
        Me.txtOpto2Black.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto2Black.TabIndex = 177
        Me.txtOpto2Black.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCurentOpto2Threshold
        '
        Me.txtCurentOpto2Threshold.BackColor = System.Drawing.Color.White
        Me.txtCurentOpto2Threshold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCurentOpto2Threshold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCurentOpto2Threshold.Location = New System.Drawing.Point(101, 24)
        Me.txtCurentOpto2Threshold.Name = "txtCurentOpto2Threshold"
        Me.txtCurentOpto2Threshold.Size = New System.Drawing.Size(55, 20)
        Me.txtCurentOpto2Threshold.TabIndex = 176
        Me.txtCurentOpto2Threshold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numOpto2Threshold
        '
        Me.numOpto2Threshold.Location = New System.Drawing.Point(101, 59)
        Me.numOpto2Threshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numOpto2Threshold.Name = "numOpto2Threshold"
        Me.numOpto2Threshold.Size = New System.Drawing.Size(54, 20)
        Me.numOpto2Threshold.TabIndex = 175
        Me.numOpto2Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(13, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 31)
        Me.Label14.TabIndex = 174
        Me.Label14.Text = "Current sensitivity"
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(12, 57)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 31)
        Me.Label15.TabIndex = 173
        Me.Label15.Text = "Automatic sensitivity"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(12, 125)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 31)
        Me.Label16.TabIndex = 172
        Me.Label16.Text = "White triggers Opto"
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(12, 91)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 31)
        Me.Label17.TabIndex = 171
        Me.Label17.Text = "Black triggers Opto"
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(116, 1435)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 18)
        Me.Label23.TabIndex = 250
        Me.Label23.Text = "Set"
        Me.Label23.Visible = False
        '
        'cmdManualOpto2
        '
        Me.cmdManualOpto2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdManualOpto2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdManualOpto2.Location = New System.Drawing.Point(145, 1590)
        Me.cmdManualOpto2.Name = "cmdManualOpto2"
        Me.cmdManualOpto2.Size = New System.Drawing.Size(56, 50)
        Me.cmdManualOpto2.TabIndex = 179
        Me.cmdManualOpto2.Text = "Adj. To" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Remote" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Screen"
        Me.cmdManualOpto2.UseVisualStyleBackColor = True
        Me.cmdManualOpto2.Visible = False
        '
        'cmdAdjustOpto2
        '
        Me.cmdAdjustOpto2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdjustOpto2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdjustOpto2.Location = New System.Drawing.Point(57, 1589)
        Me.cmdAdjustOpto2.Name = "cmdAdjustOpto2"
        Me.cmdAdjustOpto2.Size = New System.Drawing.Size(56, 50)
        Me.cmdAdjustOpto2.TabIndex = 170
        Me.cmdAdjustOpto2.Text = "Adjust To This Screen"
        Me.cmdAdjustOpto2.UseVisualStyleBackColor = True
        Me.cmdAdjustOpto2.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ledVK)
        Me.GroupBox4.Controls.Add(Me.cmdDoneVKAdjust)
        Me.GroupBox4.Controls.Add(Me.cmdSetVK)
        Me.GroupBox4.Controls.Add(Me.numVKThreshold)
        Me.GroupBox4.Controls.Add(Me.sliVKThreshold)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(1116, 566)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(229, 104)
        Me.GroupBox4.TabIndex = 245
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Voice key microphone sensitivity"
        '
        'ledVK
        '
        Me.ledVK.BackColor = System.Drawing.Color.Black
        Me.ledVK.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledVK.Location = New System.Drawing.Point(193, -6)
        Me.ledVK.Name = "ledVK"
        Me.ledVK.OffColor = System.Drawing.Color.DarkRed
        Me.ledVK.OnColor = System.Drawing.Color.Red
        Me.ledVK.Size = New System.Drawing.Size(28, 28)
        Me.ledVK.TabIndex = 250
        '
        'cmdDoneVKAdjust
        '
        Me.cmdDoneVKAdjust.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDoneVKAdjust.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDoneVKAdjust.Location = New System.Drawing.Point(173, 71)
        Me.cmdDoneVKAdjust.Name = "cmdDoneVKAdjust"
        Me.cmdDoneVKAdjust.Size = New System.Drawing.Size(48, 23)
        Me.cmdDoneVKAdjust.TabIndex = 253
        Me.cmdDoneVKAdjust.Text = "Done"
        Me.cmdDoneVKAdjust.UseVisualStyleBackColor = False
        '
        'cmdSetVK
        '
        Me.cmdSetVK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSetVK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSetVK.Location = New System.Drawing.Point(119, 71)
        Me.cmdSetVK.Name = "cmdSetVK"
        Me.cmdSetVK.Size = New System.Drawing.Size(48, 23)
        Me.cmdSetVK.TabIndex = 252
        Me.cmdSetVK.Text = "Adjust"
        Me.cmdSetVK.UseVisualStyleBackColor = False
        '
        'numVKThreshold
        '
        Me.numVKThreshold.Location = New System.Drawing.Point(11, 74)
        Me.numVKThreshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numVKThreshold.Name = "numVKThreshold"
        Me.numVKThreshold.Size = New System.Drawing.Size(43, 20)
        Me.numVKThreshold.TabIndex = 251
        Me.numVKThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numVKThreshold.Value = New Decimal(New Integer() {127, 0, 0, 0})
        '
        'sliVKThreshold
        '
        Me.sliVKThreshold.CoercionMode = NationalInstruments.UI.NumericCoercionMode.ToInterval
        Me.sliVKThreshold.InteractionMode = CType(0, NationalInstruments.UI.LinearNumericPointerInteractionModes)
        Me.sliVKThreshold.Location = New System.Drawing.Point(-6, 17)
        Me.sliVKThreshold.Name = "sliVKThreshold"
        Me.sliVKThreshold.Range = New NationalInstruments.UI.Range(0.0R, 255.0R)
        Me.sliVKThreshold.ScalePosition = CType(1, NationalInstruments.UI.NumericScalePosition)
        Me.sliVKThreshold.Size = New System.Drawing.Size(242, 48)
        Me.sliVKThreshold.TabIndex = 245
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(236, 1435)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 18)
        Me.Label20.TabIndex = 250
        Me.Label20.Text = "Mic"
        Me.Label20.Visible = False
        '
        'cmdAutoDoubleTapTest
        '
        Me.cmdAutoDoubleTapTest.ForeColor = System.Drawing.Color.Black
        Me.cmdAutoDoubleTapTest.Location = New System.Drawing.Point(1253, 14)
        Me.cmdAutoDoubleTapTest.Name = "cmdAutoDoubleTapTest"
        Me.cmdAutoDoubleTapTest.Size = New System.Drawing.Size(75, 23)
        Me.cmdAutoDoubleTapTest.TabIndex = 247
        Me.cmdAutoDoubleTapTest.Text = "Auto Test"
        Me.cmdAutoDoubleTapTest.UseVisualStyleBackColor = True
        '
        'grpDebugging
        '
        Me.grpDebugging.Controls.Add(Me.Label36)
        Me.grpDebugging.Controls.Add(Me.Label35)
        Me.grpDebugging.Controls.Add(Me.numGapBetweenBytes)
        Me.grpDebugging.Controls.Add(Me.lblSD)
        Me.grpDebugging.Controls.Add(Me.lblMean)
        Me.grpDebugging.Controls.Add(Me.chtTimingTestData)
        Me.grpDebugging.Controls.Add(Me.cmdAutoDoubleTapTest)
        Me.grpDebugging.Controls.Add(Me.txtPICFactor)
        Me.grpDebugging.Controls.Add(Me.Label24)
        Me.grpDebugging.Controls.Add(Me.Label25)
        Me.grpDebugging.Controls.Add(Me.Label53)
        Me.grpDebugging.Controls.Add(Me.numTTCycles)
        Me.grpDebugging.Controls.Add(Me.Label26)
        Me.grpDebugging.Controls.Add(Me.numCycleMS)
        Me.grpDebugging.Controls.Add(Me.sprTimingData)
        Me.grpDebugging.ForeColor = System.Drawing.Color.White
        Me.grpDebugging.Location = New System.Drawing.Point(7, 741)
        Me.grpDebugging.Name = "grpDebugging"
        Me.grpDebugging.Size = New System.Drawing.Size(1337, 645)
        Me.grpDebugging.TabIndex = 248
        Me.grpDebugging.TabStop = False
        Me.grpDebugging.Text = "Debugging Info"
        Me.grpDebugging.Visible = False
        '
        'Label36
        '
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(565, 46)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(583, 19)
        Me.Label36.TabIndex = 250
        Me.Label36.Text = "If set to above 0 this is the mS gap between sending >> && <<. The returned time s" & _
    "hould roughly equal this plus the latency."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(377, 46)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(75, 13)
        Me.Label35.TabIndex = 249
        Me.Label35.Text = "Byte Gap (mS)"
        '
        'numGapBetweenBytes
        '
        Me.numGapBetweenBytes.Location = New System.Drawing.Point(484, 44)
        Me.numGapBetweenBytes.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numGapBetweenBytes.Name = "numGapBetweenBytes"
        Me.numGapBetweenBytes.Size = New System.Drawing.Size(75, 20)
        Me.numGapBetweenBytes.TabIndex = 248
        Me.numGapBetweenBytes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSD
        '
        Me.lblSD.AutoSize = True
        Me.lblSD.ForeColor = System.Drawing.Color.White
        Me.lblSD.Location = New System.Drawing.Point(1147, 20)
        Me.lblSD.Name = "lblSD"
        Me.lblSD.Size = New System.Drawing.Size(25, 13)
        Me.lblSD.TabIndex = 117
        Me.lblSD.Text = "SD:"
        '
        'lblMean
        '
        Me.lblMean.AutoSize = True
        Me.lblMean.ForeColor = System.Drawing.Color.White
        Me.lblMean.Location = New System.Drawing.Point(1045, 20)
        Me.lblMean.Name = "lblMean"
        Me.lblMean.Size = New System.Drawing.Size(40, 13)
        Me.lblMean.TabIndex = 116
        Me.lblMean.Text = "Mean: "
        '
        'chtTimingTestData
        '
        ChartArea2.Name = "ChartArea1"
        Me.chtTimingTestData.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.chtTimingTestData.Legends.Add(Legend2)
        Me.chtTimingTestData.Location = New System.Drawing.Point(224, 70)
        Me.chtTimingTestData.Name = "chtTimingTestData"
        Series2.ChartArea = "ChartArea1"
        Series2.IsVisibleInLegend = False
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.chtTimingTestData.Series.Add(Series2)
        Me.chtTimingTestData.Size = New System.Drawing.Size(1104, 562)
        Me.chtTimingTestData.TabIndex = 114
        Me.chtTimingTestData.Text = "Chart1"
        '
        'txtPICFactor
        '
        Me.txtPICFactor.Location = New System.Drawing.Point(151, 19)
        Me.txtPICFactor.Name = "txtPICFactor"
        Me.txtPICFactor.Size = New System.Drawing.Size(63, 20)
        Me.txtPICFactor.TabIndex = 86
        Me.txtPICFactor.Text = "0.001742"
        Me.txtPICFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(7, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(146, 17)
        Me.Label24.TabIndex = 85
        Me.Label24.Text = "PIC scaling factor for timings"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(221, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 13)
        Me.Label25.TabIndex = 92
        Me.Label25.Text = "Timing Trials"
        '
        'Label53
        '
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Location = New System.Drawing.Point(566, 20)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(448, 19)
        Me.Label53.TabIndex = 111
        Me.Label53.Text = "The pause after sending << to the next trial after the round trip time is returne" & _
    "d from the T-Pad."
        '
        'numTTCycles
        '
        Me.numTTCycles.Location = New System.Drawing.Point(295, 18)
        Me.numTTCycles.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numTTCycles.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTTCycles.Name = "numTTCycles"
        Me.numTTCycles.Size = New System.Drawing.Size(75, 20)
        Me.numTTCycles.TabIndex = 96
        Me.numTTCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numTTCycles.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(376, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(104, 13)
        Me.Label26.TabIndex = 93
        Me.Label26.Text = "Trial Frequency (mS)"
        '
        'numCycleMS
        '
        Me.numCycleMS.Location = New System.Drawing.Point(484, 18)
        Me.numCycleMS.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numCycleMS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCycleMS.Name = "numCycleMS"
        Me.numCycleMS.Size = New System.Drawing.Size(75, 20)
        Me.numCycleMS.TabIndex = 97
        Me.numCycleMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numCycleMS.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'sprTimingData
        '
        Me.sprTimingData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.sprTimingData.DefaultCellStyle = DataGridViewCellStyle1
        Me.sprTimingData.Location = New System.Drawing.Point(10, 70)
        Me.sprTimingData.Name = "sprTimingData"
        Me.sprTimingData.Size = New System.Drawing.Size(206, 563)
        Me.sprTimingData.TabIndex = 98
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = ""
        Me.FpSpread1.Location = New System.Drawing.Point(950, 1700)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.Size = New System.Drawing.Size(330, 126)
        Me.FpSpread1.TabIndex = 249
        Me.FpSpread1.Visible = False
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        '
        'WaveformGraph1
        '
        Me.WaveformGraph1.Location = New System.Drawing.Point(950, 1597)
        Me.WaveformGraph1.Name = "WaveformGraph1"
        Me.WaveformGraph1.Plots.AddRange(New NationalInstruments.UI.WaveformPlot() {Me.WaveformPlot1})
        Me.WaveformGraph1.Size = New System.Drawing.Size(330, 97)
        Me.WaveformGraph1.TabIndex = 249
        Me.WaveformGraph1.UseColorGenerator = True
        Me.WaveformGraph1.Visible = False
        Me.WaveformGraph1.XAxes.AddRange(New NationalInstruments.UI.XAxis() {Me.XAxis1})
        Me.WaveformGraph1.YAxes.AddRange(New NationalInstruments.UI.YAxis() {Me.YAxis1})
        '
        'WaveformPlot1
        '
        Me.WaveformPlot1.XAxis = Me.XAxis1
        Me.WaveformPlot1.YAxis = Me.YAxis1
        '
        'cmdAutoCalibrationTest
        '
        Me.cmdAutoCalibrationTest.ForeColor = System.Drawing.Color.Black
        Me.cmdAutoCalibrationTest.Location = New System.Drawing.Point(1116, 1558)
        Me.cmdAutoCalibrationTest.Name = "cmdAutoCalibrationTest"
        Me.cmdAutoCalibrationTest.Size = New System.Drawing.Size(180, 23)
        Me.cmdAutoCalibrationTest.TabIndex = 100
        Me.cmdAutoCalibrationTest.Text = "TTL Duration Auto Test (trial limit)"
        Me.cmdAutoCalibrationTest.UseVisualStyleBackColor = True
        Me.cmdAutoCalibrationTest.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(1028, 1489)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 13)
        Me.Label30.TabIndex = 250
        Me.Label30.Text = "QPC:"
        Me.Label30.Visible = False
        '
        'cmdAutoRoundTripTest
        '
        Me.cmdAutoRoundTripTest.ForeColor = System.Drawing.Color.Black
        Me.cmdAutoRoundTripTest.Location = New System.Drawing.Point(1227, 1521)
        Me.cmdAutoRoundTripTest.Name = "cmdAutoRoundTripTest"
        Me.cmdAutoRoundTripTest.Size = New System.Drawing.Size(69, 23)
        Me.cmdAutoRoundTripTest.TabIndex = 99
        Me.cmdAutoRoundTripTest.Text = "Auto Test"
        Me.cmdAutoRoundTripTest.UseVisualStyleBackColor = True
        Me.cmdAutoRoundTripTest.Visible = False
        '
        'lblElapsed
        '
        Me.lblElapsed.AutoSize = True
        Me.lblElapsed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElapsed.ForeColor = System.Drawing.Color.White
        Me.lblElapsed.Location = New System.Drawing.Point(1074, 1489)
        Me.lblElapsed.Name = "lblElapsed"
        Me.lblElapsed.Size = New System.Drawing.Size(10, 13)
        Me.lblElapsed.TabIndex = 249
        Me.lblElapsed.Text = "-"
        Me.lblElapsed.Visible = False
        '
        'cmdPICLatencyTest
        '
        Me.cmdPICLatencyTest.ForeColor = System.Drawing.Color.Black
        Me.cmdPICLatencyTest.Location = New System.Drawing.Point(1116, 1488)
        Me.cmdPICLatencyTest.Name = "cmdPICLatencyTest"
        Me.cmdPICLatencyTest.Size = New System.Drawing.Size(180, 23)
        Me.cmdPICLatencyTest.TabIndex = 81
        Me.cmdPICLatencyTest.Text = "Dou&ble Tap Latency"
        Me.cmdPICLatencyTest.UseVisualStyleBackColor = True
        Me.cmdPICLatencyTest.Visible = False
        '
        'cmdAPITime
        '
        Me.cmdAPITime.ForeColor = System.Drawing.Color.Black
        Me.cmdAPITime.Location = New System.Drawing.Point(1116, 1521)
    End Sub

End Class
