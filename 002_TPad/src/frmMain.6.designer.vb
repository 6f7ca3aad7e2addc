Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'cmdAPITime
        '
        Me.cmdAPITime.Name = "cmdAPITime"
        Me.cmdAPITime.Size = New System.Drawing.Size(105, 23)
        Me.cmdAPITime.TabIndex = 74
        Me.cmdAPITime.Text = "&Round Trip Timing"
        Me.cmdAPITime.UseVisualStyleBackColor = True
        Me.cmdAPITime.Visible = False
        '
        'cmdDTLQPC
        '
        Me.cmdDTLQPC.ForeColor = System.Drawing.Color.Black
        Me.cmdDTLQPC.Location = New System.Drawing.Point(941, 1517)
        Me.cmdDTLQPC.Name = "cmdDTLQPC"
        Me.cmdDTLQPC.Size = New System.Drawing.Size(180, 23)
        Me.cmdDTLQPC.TabIndex = 116
        Me.cmdDTLQPC.Text = "Dou&ble Tap Latency QPC"
        Me.cmdDTLQPC.UseVisualStyleBackColor = True
        Me.cmdDTLQPC.Visible = False
        '
        'Label54
        '
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Location = New System.Drawing.Point(1040, 1441)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(254, 28)
        Me.Label54.TabIndex = 112
        Me.Label54.Text = "Uses the PCs onboard clock to time the duration of TTL Input 1 going high to low," &
    " i.e. 01 to 00."
        Me.Label54.Visible = False
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(1040, 1400)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(256, 41)
        Me.Label29.TabIndex = 77
        Me.Label29.Text = "Sends ## to the USB/TTL module which replies with XX. Roundtrip timing is calculat" &
    "ed using the PCs onboard clock."
        Me.Label29.Visible = False
        '
        'tmrAutoDoubleTapTest
        '
        Me.tmrAutoDoubleTapTest.Interval = 250
        '
        'tmrAutoRoundTripTest
        '
        Me.tmrAutoRoundTripTest.Interval = 250
        '
        'tmrFlashLED
        '
        Me.tmrFlashLED.Interval = 500
        '
        'cmdX
        '
        Me.cmdX.Location = New System.Drawing.Point(405, 24)
        Me.cmdX.Name = "cmdX"
        Me.cmdX.Size = New System.Drawing.Size(75, 23)
        Me.cmdX.TabIndex = 249
        Me.cmdX.Text = "X"
        Me.cmdX.UseVisualStyleBackColor = True
        Me.cmdX.Visible = False
        '
        'cmdMode1
        '
        Me.cmdMode1.Location = New System.Drawing.Point(483, 24)
        Me.cmdMode1.Name = "cmdMode1"
        Me.cmdMode1.Size = New System.Drawing.Size(75, 23)
        Me.cmdMode1.TabIndex = 250
        Me.cmdMode1.Text = "Mode 1"
        Me.cmdMode1.UseVisualStyleBackColor = True
        Me.cmdMode1.Visible = False
        '
        'cmdMode2
        '
        Me.cmdMode2.Location = New System.Drawing.Point(559, 24)
        Me.cmdMode2.Name = "cmdMode2"
        Me.cmdMode2.Size = New System.Drawing.Size(75, 23)
        Me.cmdMode2.TabIndex = 251
        Me.cmdMode2.Text = "Mode 2"
        Me.cmdMode2.UseVisualStyleBackColor = True
        Me.cmdMode2.Visible = False
        '
        'cmdMode3
        '
        Me.cmdMode3.Location = New System.Drawing.Point(636, 24)
        Me.cmdMode3.Name = "cmdMode3"
        Me.cmdMode3.Size = New System.Drawing.Size(75, 23)
        Me.cmdMode3.TabIndex = 252
        Me.cmdMode3.Text = "Mode 3"
        Me.cmdMode3.UseVisualStyleBackColor = True
        Me.cmdMode3.Visible = False
        '
        'cmdMode4
        '
        Me.cmdMode4.Location = New System.Drawing.Point(713, 24)
        Me.cmdMode4.Name = "cmdMode4"
        Me.cmdMode4.Size = New System.Drawing.Size(75, 23)
        Me.cmdMode4.TabIndex = 253
        Me.cmdMode4.Text = "Mode 4"
        Me.cmdMode4.UseVisualStyleBackColor = True
        Me.cmdMode4.Visible = False
        '
        'cmdMode5
        '
        Me.cmdMode5.Location = New System.Drawing.Point(789, 24)
        Me.cmdMode5.Name = "cmdMode5"
        Me.cmdMode5.Size = New System.Drawing.Size(75, 23)
        Me.cmdMode5.TabIndex = 254
        Me.cmdMode5.Text = "Mode 5"
        Me.cmdMode5.UseVisualStyleBackColor = True
        Me.cmdMode5.Visible = False
        '
        'cmdMode6
        '
        Me.cmdMode6.Location = New System.Drawing.Point(865, 24)
        Me.cmdMode6.Name = "cmdMode6"
        Me.cmdMode6.Size = New System.Drawing.Size(75, 23)
        Me.cmdMode6.TabIndex = 255
        Me.cmdMode6.Text = "Mode 6"
        Me.cmdMode6.UseVisualStyleBackColor = True
        Me.cmdMode6.Visible = False
        '
        'cmdTest
        '
        Me.cmdTest.Location = New System.Drawing.Point(946, 24)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(75, 23)
        Me.cmdTest.TabIndex = 257
        Me.cmdTest.Text = "Test"
        Me.cmdTest.UseVisualStyleBackColor = True
        Me.cmdTest.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1356, 735)
        Me.Controls.Add(Me.cmdTest)
        Me.Controls.Add(Me.cmdResetMode4Timer)
        Me.Controls.Add(Me.cmdMode6)
        Me.Controls.Add(Me.cmdResetMode5Timer)
        Me.Controls.Add(Me.cmdMode5)
        Me.Controls.Add(Me.cmdGetSettings)
        Me.Controls.Add(Me.cmdMode4)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.cmdMode3)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.FpSpread1)
        Me.Controls.Add(Me.cmdAdjustOptoTEST)
        Me.Controls.Add(Me.cmdMode2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdMode1)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.cmdX)
        Me.Controls.Add(Me.cmdAdjustOptoBBTKv3)
        Me.Controls.Add(Me.WaveformGraph1)
        Me.Controls.Add(Me.grpDebugging)
        Me.Controls.Add(Me.chkTTLr14)
        Me.Controls.Add(Me.cmdShowOpto)
        Me.Controls.Add(Me.cmdStopLineCheck)
        Me.Controls.Add(Me.cmdManualOpto2)
        Me.Controls.Add(Me.cmdSaveOpto1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cboCOMSpeed)
        Me.Controls.Add(Me.cmdAutoCalibrationTest)
        Me.Controls.Add(Me.cboPollingRate)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.rtbReceived)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblSerialSpeed)
        Me.Controls.Add(Me.grpPreview)
        Me.Controls.Add(Me.cmdAdjustOpto1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.cmdManualOpto1)
        Me.Controls.Add(Me.cmdFlashBoth)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.cmdDTLQPC)
        Me.Controls.Add(Me.cmdAPITime)
        Me.Controls.Add(Me.cmdAdjustOpto2)
        Me.Controls.Add(Me.cmdAutoRoundTripTest)
        Me.Controls.Add(Me.cmdPICLatencyTest)
        Me.Controls.Add(Me.lblElapsed)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Was 1366, 768"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ledNotConnected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledConnected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledTTLr1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.grpPreview.ResumeLayout(False)
        Me.grpPreview.PerformLayout()
        Me.grpMode6PortValues.ResumeLayout(False)
        Me.grpMode6PortValues.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.ledMode6Active, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.ledMode5Active, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.ledMode4Active, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ledMode0Active, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpKeyboard.ResumeLayout(False)
        Me.grpKeyboard.PerformLayout()
        Me.grpMode3.ResumeLayout(False)
        Me.grpMode3.PerformLayout()
        CType(Me.ledMode3Active, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpResponsePad.ResumeLayout(False)
        CType(Me.swiButton10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.swiButton9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.swiButton8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.swiButton7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.swiButton6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.swiButton5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.swiButton4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.swiButton3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.swiButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.swiButton1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMode2.ResumeLayout(False)
        Me.grpMode2.PerformLayout()
        CType(Me.ledMode2Active, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMode1.ResumeLayout(False)
        Me.grpMode1.PerformLayout()
        CType(Me.ledMode1Active, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOpto1Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sliOpto1Sensitivity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ledOpto1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.ledOpto2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sliOpto2Sensitivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOpto2Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.ledVK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVKThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sliVKThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDebugging.ResumeLayout(False)
        Me.grpDebugging.PerformLayout()
        CType(Me.numGapBetweenBytes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtTimingTestData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTTCycles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCycleMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTimingData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaveformGraph1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
