Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Class frmAutoAdjustOptos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutoAdjustOptos))
        Me.panOpto1 = New System.Windows.Forms.Panel()
        Me.panOpto2 = New System.Windows.Forms.Panel()
        Me.panOpto3 = New System.Windows.Forms.Panel()
        Me.panOpto4 = New System.Windows.Forms.Panel()
        Me.cmdAdjustOpto1 = New System.Windows.Forms.Button()
        Me.cmdAdjustOpto2 = New System.Windows.Forms.Button()
        Me.cmdAdjustOpto3 = New System.Windows.Forms.Button()
        Me.cmdAdjustOpto4 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdSaveOpto1 = New System.Windows.Forms.Button()
        Me.cmdSaveOpto2 = New System.Windows.Forms.Button()
        Me.cmdSaveOpto3 = New System.Windows.Forms.Button()
        Me.cmdSaveOpto4 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.comPort = New System.IO.Ports.SerialPort(Me.components)
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tooStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.prgRunTime = New System.Windows.Forms.ToolStripProgressBar()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.tmrStartInputLineCheck = New System.Windows.Forms.Timer(Me.components)
        Me.txtPotValue = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkLog = New System.Windows.Forms.CheckBox()
        Me.rtbReceived = New System.Windows.Forms.RichTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.cmdDebug = New System.Windows.Forms.Button()
        Me.ledOpto3 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledOpto1 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledOpto2 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledOpto4 = New NationalInstruments.UI.WindowsForms.Led()
        Me.cmdTestBlackOpto1 = New System.Windows.Forms.Button()
        Me.numOpto1 = New System.Windows.Forms.NumericUpDown()
        Me.cmdOpto1SetAndCheck = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.rtfInstructions = New System.Windows.Forms.RichTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdUseYourDefaults = New System.Windows.Forms.Button()
        Me.savOpto3 = New System.Windows.Forms.Label()
        Me.savOpto4 = New System.Windows.Forms.Label()
        Me.savOpto1 = New System.Windows.Forms.Label()
        Me.savOpto2 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.numOpto1Threshold = New System.Windows.Forms.NumericUpDown()
        Me.numOpto2Threshold = New System.Windows.Forms.NumericUpDown()
        Me.numOpto3Threshold = New System.Windows.Forms.NumericUpDown()
        Me.numOpto4Threshold = New System.Windows.Forms.NumericUpDown()
        Me.txtOpto1White = New System.Windows.Forms.Label()
        Me.txtOpto1Black = New System.Windows.Forms.Label()
        Me.txtCurentOpto1Threshold = New System.Windows.Forms.Label()
        Me.txtCurentOpto2Threshold = New System.Windows.Forms.Label()
        Me.txtCurentOpto3Threshold = New System.Windows.Forms.Label()
        Me.txtCurentOpto4Threshold = New System.Windows.Forms.Label()
        Me.txtOpto2Black = New System.Windows.Forms.Label()
        Me.txtOpto2White = New System.Windows.Forms.Label()
        Me.txtOpto3Black = New System.Windows.Forms.Label()
        Me.txtOpto3White = New System.Windows.Forms.Label()
        Me.txtOpto4Black = New System.Windows.Forms.Label()
        Me.txtOpto4White = New System.Windows.Forms.Label()
        Me.savAudioOut1 = New System.Windows.Forms.Label()
        Me.savAudioOut2 = New System.Windows.Forms.Label()
        Me.savAudioIn1 = New System.Windows.Forms.Label()
        Me.savAudioIn2 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.curOpto4 = New System.Windows.Forms.Label()
        Me.curOpto3 = New System.Windows.Forms.Label()
        Me.curOpto2 = New System.Windows.Forms.Label()
        Me.curOpto1 = New System.Windows.Forms.Label()
        Me.curAudioOut2 = New System.Windows.Forms.Label()
        Me.curAudioOut1 = New System.Windows.Forms.Label()
        Me.curAudioIn2 = New System.Windows.Forms.Label()
        Me.curAudioIn1 = New System.Windows.Forms.Label()
        Me.cmdManualOpto1 = New System.Windows.Forms.Button()
        Me.cmdManualOpto2 = New System.Windows.Forms.Button()
        Me.cmdManualOpto3 = New System.Windows.Forms.Button()
        Me.cmdManualOpto4 = New System.Windows.Forms.Button()
        Me.StatusStrip.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ledOpto3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledOpto1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledOpto2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledOpto4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOpto1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numOpto1Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOpto2Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOpto3Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOpto4Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'panOpto1
        '
        Me.panOpto1.BackColor = System.Drawing.Color.Black
        Me.panOpto1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panOpto1.Location = New System.Drawing.Point(11, 51)
        Me.panOpto1.Name = "panOpto1"
        Me.panOpto1.Size = New System.Drawing.Size(144, 144)
        Me.panOpto1.TabIndex = 55
        '
        'panOpto2
        '
        Me.panOpto2.BackColor = System.Drawing.Color.Black
        Me.panOpto2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panOpto2.Location = New System.Drawing.Point(174, 51)
        Me.panOpto2.Name = "panOpto2"
        Me.panOpto2.Size = New System.Drawing.Size(144, 144)
        Me.panOpto2.TabIndex = 56
        '
        'panOpto3
        '
        Me.panOpto3.BackColor = System.Drawing.Color.Black
        Me.panOpto3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panOpto3.Location = New System.Drawing.Point(337, 51)
        Me.panOpto3.Name = "panOpto3"
        Me.panOpto3.Size = New System.Drawing.Size(144, 144)
        Me.panOpto3.TabIndex = 56
        '
        'panOpto4
        '
        Me.panOpto4.BackColor = System.Drawing.Color.Black
        Me.panOpto4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panOpto4.Location = New System.Drawing.Point(500, 51)
        Me.panOpto4.Name = "panOpto4"
        Me.panOpto4.Size = New System.Drawing.Size(144, 144)
        Me.panOpto4.TabIndex = 56
        '
        'cmdAdjustOpto1
        '
        Me.cmdAdjustOpto1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdjustOpto1.Location = New System.Drawing.Point(11, 209)
        Me.cmdAdjustOpto1.Name = "cmdAdjustOpto1"
        Me.cmdAdjustOpto1.Size = New System.Drawing.Size(56, 50)
        Me.cmdAdjustOpto1.TabIndex = 57
        Me.cmdAdjustOpto1.Text = "Adjust" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To This" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Screen"
        Me.cmdAdjustOpto1.UseVisualStyleBackColor = True
        '
        'cmdAdjustOpto2
        '
        Me.cmdAdjustOpto2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdjustOpto2.Location = New System.Drawing.Point(174, 209)
        Me.cmdAdjustOpto2.Name = "cmdAdjustOpto2"
        Me.cmdAdjustOpto2.Size = New System.Drawing.Size(56, 50)
        Me.cmdAdjustOpto2.TabIndex = 58
        Me.cmdAdjustOpto2.Text = "Adjust" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To This" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Screen"
        Me.cmdAdjustOpto2.UseVisualStyleBackColor = True
        '
        'cmdAdjustOpto3
        '
        Me.cmdAdjustOpto3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdjustOpto3.Location = New System.Drawing.Point(337, 209)
        Me.cmdAdjustOpto3.Name = "cmdAdjustOpto3"
        Me.cmdAdjustOpto3.Size = New System.Drawing.Size(56, 50)
        Me.cmdAdjustOpto3.TabIndex = 59
        Me.cmdAdjustOpto3.Text = "Adjust" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To This" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Screen"
        Me.cmdAdjustOpto3.UseVisualStyleBackColor = True
        '
        'cmdAdjustOpto4
        '
        Me.cmdAdjustOpto4.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdjustOpto4.Location = New System.Drawing.Point(501, 209)
        Me.cmdAdjustOpto4.Name = "cmdAdjustOpto4"
        Me.cmdAdjustOpto4.Size = New System.Drawing.Size(56, 50)
        Me.cmdAdjustOpto4.TabIndex = 60
        Me.cmdAdjustOpto4.Text = "Adjust" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To This" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Screen"
        Me.cmdAdjustOpto4.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 347)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 31)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Black triggers Opto"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(11, 381)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 31)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "White triggers Opto"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(11, 313)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 31)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "Automatic sensitivity"
        '
        'cmdSaveOpto1
        '
        Me.cmdSaveOpto1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveOpto1.Location = New System.Drawing.Point(11, 433)
        Me.cmdSaveOpto1.Name = "cmdSaveOpto1"
        Me.cmdSaveOpto1.Size = New System.Drawing.Size(143, 23)
        Me.cmdSaveOpto1.TabIndex = 65
        Me.cmdSaveOpto1.Text = "Save As Default"
        Me.cmdSaveOpto1.UseVisualStyleBackColor = True
        '
        'cmdSaveOpto2
        '
        Me.cmdSaveOpto2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveOpto2.Location = New System.Drawing.Point(174, 433)
        Me.cmdSaveOpto2.Name = "cmdSaveOpto2"
        Me.cmdSaveOpto2.Size = New System.Drawing.Size(142, 23)
        Me.cmdSaveOpto2.TabIndex = 66
        Me.cmdSaveOpto2.Text = "Save As Default"
        Me.cmdSaveOpto2.UseVisualStyleBackColor = True
        '
        'cmdSaveOpto3
        '
        Me.cmdSaveOpto3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveOpto3.Location = New System.Drawing.Point(337, 433)
        Me.cmdSaveOpto3.Name = "cmdSaveOpto3"
        Me.cmdSaveOpto3.Size = New System.Drawing.Size(143, 23)
        Me.cmdSaveOpto3.TabIndex = 67
        Me.cmdSaveOpto3.Text = "Save As Default"
        Me.cmdSaveOpto3.UseVisualStyleBackColor = True
        '
        'cmdSaveOpto4
        '
        Me.cmdSaveOpto4.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveOpto4.Location = New System.Drawing.Point(501, 433)
        Me.cmdSaveOpto4.Name = "cmdSaveOpto4"
        Me.cmdSaveOpto4.Size = New System.Drawing.Size(143, 23)
        Me.cmdSaveOpto4.TabIndex = 68
        Me.cmdSaveOpto4.Text = "Save As Default"
        Me.cmdSaveOpto4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(6, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 33)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "B8 HH FP"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(168, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 33)
        Me.Label5.TabIndex = 71
        Me.Label5.Text = "B7 HH FP"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(331, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 33)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "B6 HH FP"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(494, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 33)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "B5 HH FP"
        '
        'comPort
        '
        Me.comPort.BaudRate = 19200
        Me.comPort.ReadTimeout = 2500
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tooStatus, Me.prgRunTime})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 520)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(988, 22)
        Me.StatusStrip.TabIndex = 95
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(42, 17)
        Me.ToolStripStatusLabel1.Text = "Status:"
        '
        'tooStatus
        '
        Me.tooStatus.BackColor = System.Drawing.SystemColors.Control
        Me.tooStatus.Name = "tooStatus"
        Me.tooStatus.Size = New System.Drawing.Size(329, 17)
        Me.tooStatus.Spring = True
        Me.tooStatus.Text = "Ready"
        Me.tooStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prgRunTime
        '
        Me.prgRunTime.Name = "prgRunTime"
        Me.prgRunTime.Size = New System.Drawing.Size(600, 16)
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(820, 484)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 97
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdDone
        '
        Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDone.Enabled = False
        Me.cmdDone.Location = New System.Drawing.Point(901, 484)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 96
        Me.cmdDone.Text = "&Done"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'tmrStartInputLineCheck
        '
        Me.tmrStartInputLineCheck.Interval = 1000
        Me.tmrStartInputLineCheck.Tag = "Was 5000"
        '
        'txtPotValue
        '
        Me.txtPotValue.Location = New System.Drawing.Point(1000, 30)
        Me.txtPotValue.Multiline = True
        Me.txtPotValue.Name = "txtPotValue"
        Me.txtPotValue.Size = New System.Drawing.Size(258, 175)
        Me.txtPotValue.TabIndex = 98
        Me.txtPotValue.TabStop = False
        Me.txtPotValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(997, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 13)
        Me.Label17.TabIndex = 99
        Me.Label17.Text = "Last ARM Data"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkLog)
        Me.GroupBox2.Controls.Add(Me.rtbReceived)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(11, 570)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(258, 220)
        Me.GroupBox2.TabIndex = 100
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Received Data"
        Me.GroupBox2.Visible = False
        '
        'chkLog
        '
        Me.chkLog.AutoSize = True
        Me.chkLog.Location = New System.Drawing.Point(345, 31)
        Me.chkLog.Name = "chkLog"
        Me.chkLog.Size = New System.Drawing.Size(44, 17)
        Me.chkLog.TabIndex = 11
        Me.chkLog.Text = "Log"
        Me.chkLog.UseVisualStyleBackColor = True
        '
        'rtbReceived
        '
        Me.rtbReceived.Location = New System.Drawing.Point(6, 19)
        Me.rtbReceived.Name = "rtbReceived"
        Me.rtbReceived.Size = New System.Drawing.Size(246, 195)
        Me.rtbReceived.TabIndex = 0
        Me.rtbReceived.Text = ""
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(12, 276)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 31)
        Me.Label18.TabIndex = 102
        Me.Label18.Text = "Current sensitivity"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRefresh.Location = New System.Drawing.Point(663, 484)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(123, 23)
        Me.cmdRefresh.TabIndex = 109
        Me.cmdRefresh.Text = "Use F&actory Defaults"
        Me.cmdRefresh.UseVisualStyleBackColor = True
        '
        'cmdDebug
        '
        Me.cmdDebug.Location = New System.Drawing.Point(298, 624)
        Me.cmdDebug.Name = "cmdDebug"
        Me.cmdDebug.Size = New System.Drawing.Size(75, 23)
        Me.cmdDebug.TabIndex = 110
        Me.cmdDebug.Text = "Debug"
        Me.cmdDebug.UseVisualStyleBackColor = True
        Me.cmdDebug.Visible = False
        '
        'ledOpto3
        '
        Me.ledOpto3.BackColor = System.Drawing.Color.Black
        Me.ledOpto3.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOpto3.Location = New System.Drawing.Point(456, 15)
        Me.ledOpto3.Name = "ledOpto3"
        Me.ledOpto3.Size = New System.Drawing.Size(28, 28)
        Me.ledOpto3.TabIndex = 113
        '
        'ledOpto1
        '
        Me.ledOpto1.BackColor = System.Drawing.Color.Black
        Me.ledOpto1.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOpto1.Location = New System.Drawing.Point(132, 15)
        Me.ledOpto1.Name = "ledOpto1"
        Me.ledOpto1.Size = New System.Drawing.Size(28, 28)
        Me.ledOpto1.TabIndex = 111
        '
        'ledOpto2
        '
        Me.ledOpto2.BackColor = System.Drawing.Color.Black
        Me.ledOpto2.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOpto2.Location = New System.Drawing.Point(294, 15)
        Me.ledOpto2.Name = "ledOpto2"
        Me.ledOpto2.Size = New System.Drawing.Size(28, 28)
        Me.ledOpto2.TabIndex = 112
        '
        'ledOpto4
        '
        Me.ledOpto4.BackColor = System.Drawing.Color.Black
        Me.ledOpto4.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOpto4.Location = New System.Drawing.Point(619, 15)
        Me.ledOpto4.Name = "ledOpto4"
        Me.ledOpto4.Size = New System.Drawing.Size(28, 28)
        Me.ledOpto4.TabIndex = 114
        '
        'cmdTestBlackOpto1
        '
        Me.cmdTestBlackOpto1.Location = New System.Drawing.Point(298, 662)
        Me.cmdTestBlackOpto1.Name = "cmdTestBlackOpto1"
        Me.cmdTestBlackOpto1.Size = New System.Drawing.Size(132, 23)
        Me.cmdTestBlackOpto1.TabIndex = 115
        Me.cmdTestBlackOpto1.Text = "Test Black B8 HH FP"
        Me.cmdTestBlackOpto1.UseVisualStyleBackColor = True
        Me.cmdTestBlackOpto1.Visible = False
        '
        'numOpto1
        '
        Me.numOpto1.Location = New System.Drawing.Point(298, 591)
        Me.numOpto1.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.numOpto1.Name = "numOpto1"
        Me.numOpto1.Size = New System.Drawing.Size(63, 20)
        Me.numOpto1.TabIndex = 116
        Me.numOpto1.Value = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numOpto1.Visible = False
        '
        'cmdOpto1SetAndCheck
        '
        Me.cmdOpto1SetAndCheck.Location = New System.Drawing.Point(367, 591)
        Me.cmdOpto1SetAndCheck.Name = "cmdOpto1SetAndCheck"
        Me.cmdOpto1SetAndCheck.Size = New System.Drawing.Size(75, 23)
        Me.cmdOpto1SetAndCheck.TabIndex = 117
        Me.cmdOpto1SetAndCheck.Text = "Set && Check"
        Me.cmdOpto1SetAndCheck.UseVisualStyleBackColor = True
        Me.cmdOpto1SetAndCheck.Visible = False
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(111, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 18)
        Me.Label22.TabIndex = 123
        Me.Label22.Text = "Set"
        Me.Label22.Visible = False
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(273, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 18)
        Me.Label23.TabIndex = 124
        Me.Label23.Text = "Set"
        Me.Label23.Visible = False
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(436, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 18)
        Me.Label24.TabIndex = 125
        Me.Label24.Text = "Set"
        Me.Label24.Visible = False
        '
        'Label25
        '
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(599, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 18)
        Me.Label25.TabIndex = 126
        Me.Label25.Text = "Set"
        Me.Label25.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(8, 494)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(613, 13)
        Me.Label26.TabIndex = 127
        Me.Label26.Text = "WARNING: If you adjust sensitivity values but don’t Save them the next time you u" & _
            "se the JALROTEC you will need to alter them again."
        '
        'rtfInstructions
        '
        Me.rtfInstructions.BackColor = System.Drawing.Color.White
        Me.rtfInstructions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfInstructions.Location = New System.Drawing.Point(663, 10)
        Me.rtfInstructions.Name = "rtfInstructions"
        Me.rtfInstructions.ReadOnly = True
        Me.rtfInstructions.Size = New System.Drawing.Size(313, 379)
        Me.rtfInstructions.TabIndex = 128
        Me.rtfInstructions.Text = resources.GetString("rtfInstructions.Text")
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(174, 276)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 31)
        Me.Label8.TabIndex = 132
        Me.Label8.Text = "Current sensitivity"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(173, 313)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 31)
        Me.Label9.TabIndex = 131
        Me.Label9.Text = "Automatic sensitivity"
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(173, 381)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 31)
        Me.Label10.TabIndex = 130
        Me.Label10.Text = "White triggers Opto"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(173, 347)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 31)
        Me.Label11.TabIndex = 129
        Me.Label11.Text = "Black triggers Opto"
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(340, 276)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 31)
        Me.Label12.TabIndex = 136
        Me.Label12.Text = "Current sensitivity"
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(339, 313)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 31)
        Me.Label13.TabIndex = 135
        Me.Label13.Text = "Automatic sensitivity"
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(339, 381)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 31)
        Me.Label14.TabIndex = 134
        Me.Label14.Text = "White triggers Opto"
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(339, 347)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 31)
        Me.Label15.TabIndex = 133
        Me.Label15.Text = "Black triggers Opto"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(504, 276)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 31)
        Me.Label16.TabIndex = 140
        Me.Label16.Text = "Current sensitivity"
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(503, 313)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(67, 31)
        Me.Label19.TabIndex = 139
        Me.Label19.Text = "Automatic sensitivity"
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(503, 381)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 31)
        Me.Label20.TabIndex = 138
        Me.Label20.Text = "White triggers Opto"
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(503, 347)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(67, 31)
        Me.Label21.TabIndex = 137
        Me.Label21.Text = "Black triggers Opto"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdUseYourDefaults)
        Me.GroupBox1.Controls.Add(Me.savOpto3)
        Me.GroupBox1.Controls.Add(Me.savOpto4)
        Me.GroupBox1.Controls.Add(Me.savOpto1)
        Me.GroupBox1.Controls.Add(Me.savOpto2)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(663, 395)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(313, 73)
        Me.GroupBox1.TabIndex = 141
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Your startup default sensor sensitivity values"
        '
        'cmdUseYourDefaults
        '
        Me.cmdUseYourDefaults.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUseYourDefaults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUseYourDefaults.Location = New System.Drawing.Point(182, 39)
        Me.cmdUseYourDefaults.Name = "cmdUseYourDefaults"
        Me.cmdUseYourDefaults.Size = New System.Drawing.Size(123, 23)
        Me.cmdUseYourDefaults.TabIndex = 168
        Me.cmdUseYourDefaults.Text = "Use &Your Defaults"
        Me.cmdUseYourDefaults.UseVisualStyleBackColor = True
        '
        'savOpto3
        '
        Me.savOpto3.BackColor = System.Drawing.Color.White
        Me.savOpto3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.savOpto3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.savOpto3.Location = New System.Drawing.Point(97, 40)
        Me.savOpto3.Name = "savOpto3"
        Me.savOpto3.Size = New System.Drawing.Size(33, 20)
        Me.savOpto3.TabIndex = 128
        Me.savOpto3.Text = "-"
        Me.savOpto3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'savOpto4
        '
        Me.savOpto4.BackColor = System.Drawing.Color.White
        Me.savOpto4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.savOpto4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.savOpto4.Location = New System.Drawing.Point(140, 40)
        Me.savOpto4.Name = "savOpto4"
        Me.savOpto4.Size = New System.Drawing.Size(33, 20)
        Me.savOpto4.TabIndex = 127
        Me.savOpto4.Text = "-"
        Me.savOpto4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'savOpto1
        '
        Me.savOpto1.BackColor = System.Drawing.Color.White
        Me.savOpto1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.savOpto1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.savOpto1.Location = New System.Drawing.Point(11, 40)
        Me.savOpto1.Name = "savOpto1"
        Me.savOpto1.Size = New System.Drawing.Size(33, 20)
        Me.savOpto1.TabIndex = 125
        Me.savOpto1.Text = "-"
        Me.savOpto1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'savOpto2
        '
        Me.savOpto2.BackColor = System.Drawing.Color.White
        Me.savOpto2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.savOpto2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.savOpto2.Location = New System.Drawing.Point(54, 40)
        Me.savOpto2.Name = "savOpto2"
        Me.savOpto2.Size = New System.Drawing.Size(33, 20)
        Me.savOpto2.TabIndex = 126
        Me.savOpto2.Text = "-"
        Me.savOpto2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(95, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(39, 13)
        Me.Label27.TabIndex = 100
        Me.Label27.Text = "B6 HH FP"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(138, 22)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(39, 13)
        Me.Label30.TabIndex = 101
        Me.Label30.Text = "B5 HH FP"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(52, 22)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(39, 13)
        Me.Label31.TabIndex = 99
        Me.Label31.Text = "B7 HH FP"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(9, 22)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(39, 13)
        Me.Label32.TabIndex = 98
        Me.Label32.Text = "B8 HH FP"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'numOpto1Threshold
        '
        Me.numOpto1Threshold.Location = New System.Drawing.Point(99, 313)
        Me.numOpto1Threshold.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.numOpto1Threshold.Name = "numOpto1Threshold"
        Me.numOpto1Threshold.Size = New System.Drawing.Size(54, 20)
        Me.numOpto1Threshold.TabIndex = 142
        Me.numOpto1Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numOpto2Threshold
        '
        Me.numOpto2Threshold.Location = New System.Drawing.Point(261, 313)
        Me.numOpto2Threshold.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.numOpto2Threshold.Name = "numOpto2Threshold"
        Me.numOpto2Threshold.Size = New System.Drawing.Size(54, 20)
        Me.numOpto2Threshold.TabIndex = 143
        Me.numOpto2Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numOpto3Threshold
        '
        Me.numOpto3Threshold.Location = New System.Drawing.Point(424, 311)
        Me.numOpto3Threshold.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.numOpto3Threshold.Name = "numOpto3Threshold"
        Me.numOpto3Threshold.Size = New System.Drawing.Size(54, 20)
        Me.numOpto3Threshold.TabIndex = 144
        Me.numOpto3Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numOpto4Threshold
        '
        Me.numOpto4Threshold.Location = New System.Drawing.Point(589, 313)
        Me.numOpto4Threshold.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.numOpto4Threshold.Name = "numOpto4Threshold"
        Me.numOpto4Threshold.Size = New System.Drawing.Size(54, 20)
        Me.numOpto4Threshold.TabIndex = 145
        Me.numOpto4Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOpto1White
        '
        Me.txtOpto1White.BackColor = System.Drawing.Color.White
        Me.txtOpto1White.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto1White.Location = New System.Drawing.Point(99, 381)
        Me.txtOpto1White.Name = "txtOpto1White"
        Me.txtOpto1White.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto1White.TabIndex = 146
        Me.txtOpto1White.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOpto1Black
        '
        Me.txtOpto1Black.BackColor = System.Drawing.Color.White
        Me.txtOpto1Black.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto1Black.Location = New System.Drawing.Point(99, 347)
        Me.txtOpto1Black.Name = "txtOpto1Black"
        Me.txtOpto1Black.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto1Black.TabIndex = 147
        Me.txtOpto1Black.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCurentOpto1Threshold
        '
        Me.txtCurentOpto1Threshold.BackColor = System.Drawing.Color.White
        Me.txtCurentOpto1Threshold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCurentOpto1Threshold.Location = New System.Drawing.Point(100, 278)
        Me.txtCurentOpto1Threshold.Name = "txtCurentOpto1Threshold"
        Me.txtCurentOpto1Threshold.Size = New System.Drawing.Size(55, 20)
        Me.txtCurentOpto1Threshold.TabIndex = 148
        Me.txtCurentOpto1Threshold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCurentOpto2Threshold
        '
        Me.txtCurentOpto2Threshold.BackColor = System.Drawing.Color.White
        Me.txtCurentOpto2Threshold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCurentOpto2Threshold.Location = New System.Drawing.Point(260, 278)
        Me.txtCurentOpto2Threshold.Name = "txtCurentOpto2Threshold"
        Me.txtCurentOpto2Threshold.Size = New System.Drawing.Size(55, 20)
        Me.txtCurentOpto2Threshold.TabIndex = 149
        Me.txtCurentOpto2Threshold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCurentOpto3Threshold
        '
        Me.txtCurentOpto3Threshold.BackColor = System.Drawing.Color.White
        Me.txtCurentOpto3Threshold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCurentOpto3Threshold.Location = New System.Drawing.Point(424, 278)
        Me.txtCurentOpto3Threshold.Name = "txtCurentOpto3Threshold"
        Me.txtCurentOpto3Threshold.Size = New System.Drawing.Size(55, 20)
        Me.txtCurentOpto3Threshold.TabIndex = 150
        Me.txtCurentOpto3Threshold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCurentOpto4Threshold
        '
        Me.txtCurentOpto4Threshold.BackColor = System.Drawing.Color.White
        Me.txtCurentOpto4Threshold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCurentOpto4Threshold.Location = New System.Drawing.Point(588, 278)
        Me.txtCurentOpto4Threshold.Name = "txtCurentOpto4Threshold"
        Me.txtCurentOpto4Threshold.Size = New System.Drawing.Size(55, 20)
        Me.txtCurentOpto4Threshold.TabIndex = 151
        Me.txtCurentOpto4Threshold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOpto2Black
        '
        Me.txtOpto2Black.BackColor = System.Drawing.Color.White
        Me.txtOpto2Black.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto2Black.Location = New System.Drawing.Point(260, 347)
        Me.txtOpto2Black.Name = "txtOpto2Black"
        Me.txtOpto2Black.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto2Black.TabIndex = 152
        Me.txtOpto2Black.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOpto2White
        '
        Me.txtOpto2White.BackColor = System.Drawing.Color.White
        Me.txtOpto2White.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto2White.Location = New System.Drawing.Point(260, 381)
        Me.txtOpto2White.Name = "txtOpto2White"
        Me.txtOpto2White.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto2White.TabIndex = 153
        Me.txtOpto2White.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOpto3Black
        '
        Me.txtOpto3Black.BackColor = System.Drawing.Color.White
        Me.txtOpto3Black.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto3Black.Location = New System.Drawing.Point(423, 347)
        Me.txtOpto3Black.Name = "txtOpto3Black"
        Me.txtOpto3Black.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto3Black.TabIndex = 154
        Me.txtOpto3Black.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOpto3White
        '
        Me.txtOpto3White.BackColor = System.Drawing.Color.White
        Me.txtOpto3White.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto3White.Location = New System.Drawing.Point(424, 381)
        Me.txtOpto3White.Name = "txtOpto3White"
        Me.txtOpto3White.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto3White.TabIndex = 155
        Me.txtOpto3White.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOpto4Black
        '
        Me.txtOpto4Black.BackColor = System.Drawing.Color.White
        Me.txtOpto4Black.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto4Black.Location = New System.Drawing.Point(588, 347)
        Me.txtOpto4Black.Name = "txtOpto4Black"
        Me.txtOpto4Black.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto4Black.TabIndex = 156
        Me.txtOpto4Black.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOpto4White
        '
        Me.txtOpto4White.BackColor = System.Drawing.Color.White
        Me.txtOpto4White.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOpto4White.Location = New System.Drawing.Point(588, 381)
        Me.txtOpto4White.Name = "txtOpto4White"
        Me.txtOpto4White.Size = New System.Drawing.Size(55, 20)
        Me.txtOpto4White.TabIndex = 157
        Me.txtOpto4White.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'savAudioOut1
        '
        Me.savAudioOut1.BackColor = System.Drawing.Color.White
        Me.savAudioOut1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.savAudioOut1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.savAudioOut1.Location = New System.Drawing.Point(121, 85)
        Me.savAudioOut1.Name = "savAudioOut1"
        Me.savAudioOut1.Size = New System.Drawing.Size(33, 20)
        Me.savAudioOut1.TabIndex = 164
        Me.savAudioOut1.Text = "-"
        Me.savAudioOut1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'savAudioOut2
        '
        Me.savAudioOut2.BackColor = System.Drawing.Color.White
        Me.savAudioOut2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.savAudioOut2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.savAudioOut2.Location = New System.Drawing.Point(121, 38)
        Me.savAudioOut2.Name = "savAudioOut2"
        Me.savAudioOut2.Size = New System.Drawing.Size(33, 20)
        Me.savAudioOut2.TabIndex = 165
        Me.savAudioOut2.Text = "-"
        Me.savAudioOut2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'savAudioIn1
        '
        Me.savAudioIn1.BackColor = System.Drawing.Color.White
        Me.savAudioIn1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.savAudioIn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.savAudioIn1.Location = New System.Drawing.Point(24, 85)
        Me.savAudioIn1.Name = "savAudioIn1"
        Me.savAudioIn1.Size = New System.Drawing.Size(33, 20)
        Me.savAudioIn1.TabIndex = 163
        Me.savAudioIn1.Text = "-"
        Me.savAudioIn1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'savAudioIn2
        '
        Me.savAudioIn2.BackColor = System.Drawing.Color.White
        Me.savAudioIn2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.savAudioIn2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.savAudioIn2.Location = New System.Drawing.Point(24, 38)
        Me.savAudioIn2.Name = "savAudioIn2"
        Me.savAudioIn2.Size = New System.Drawing.Size(33, 20)
        Me.savAudioIn2.TabIndex = 162
        Me.savAudioIn2.Text = "-"
        Me.savAudioIn2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(108, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 13)
        Me.Label28.TabIndex = 161
        Me.Label28.Text = "N/A"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(108, 67)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(56, 13)
        Me.Label29.TabIndex = 160
        Me.Label29.Text = "N/A"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(6, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 13)
        Me.Label33.TabIndex = 159
        Me.Label33.Text = "Opto 1"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(6, 67)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(68, 13)
        Me.Label34.TabIndex = 158
        Me.Label34.Text = "Opto 2"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Controls.Add(Me.savAudioOut1)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.savAudioOut2)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.savAudioIn1)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.savAudioIn2)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(1000, 211)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(258, 121)
        Me.GroupBox3.TabIndex = 166
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Other default thresholds"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(345, 31)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(44, 17)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.Text = "Log"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(107, 97)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(39, 13)
        Me.Label35.TabIndex = 169
        Me.Label35.Text = "B6 HH FP"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(61, 28)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(39, 26)
        Me.Label36.TabIndex = 172
        Me.Label36.Text = "Mic 2/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "APT R"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(17, 28)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(38, 26)
        Me.Label37.TabIndex = 171
        Me.Label37.Text = "Mic 1/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "APT L"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(154, 28)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(31, 13)
        Me.Label38.TabIndex = 174
        Me.Label38.Text = "TG 2"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(106, 28)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(31, 13)
        Me.Label39.TabIndex = 173
        Me.Label39.Text = "TG 1"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(152, 97)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(39, 13)
        Me.Label40.TabIndex = 170
        Me.Label40.Text = "B5 HH FP"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(62, 97)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(39, 13)
        Me.Label41.TabIndex = 168
        Me.Label41.Text = "B7 HH FP"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(17, 97)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(39, 13)
        Me.Label42.TabIndex = 167
        Me.Label42.Text = "B8 HH FP"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.curOpto4)
        Me.GroupBox4.Controls.Add(Me.curOpto3)
        Me.GroupBox4.Controls.Add(Me.curOpto2)
        Me.GroupBox4.Controls.Add(Me.curOpto1)
        Me.GroupBox4.Controls.Add(Me.curAudioOut2)
        Me.GroupBox4.Controls.Add(Me.curAudioOut1)
        Me.GroupBox4.Controls.Add(Me.curAudioIn2)
        Me.GroupBox4.Controls.Add(Me.curAudioIn1)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(1000, 341)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(258, 166)
        Me.GroupBox4.TabIndex = 167
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Current values at startup"
        '
        'curOpto4
        '
        Me.curOpto4.BackColor = System.Drawing.Color.White
        Me.curOpto4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.curOpto4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.curOpto4.Location = New System.Drawing.Point(158, 126)
        Me.curOpto4.Name = "curOpto4"
        Me.curOpto4.Size = New System.Drawing.Size(33, 20)
        Me.curOpto4.TabIndex = 181
        Me.curOpto4.Text = "-"
        Me.curOpto4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'curOpto3
        '
        Me.curOpto3.BackColor = System.Drawing.Color.White
        Me.curOpto3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.curOpto3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.curOpto3.Location = New System.Drawing.Point(110, 126)
        Me.curOpto3.Name = "curOpto3"
        Me.curOpto3.Size = New System.Drawing.Size(33, 20)
        Me.curOpto3.TabIndex = 180
        Me.curOpto3.Text = "-"
        Me.curOpto3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'curOpto2
        '
        Me.curOpto2.BackColor = System.Drawing.Color.White
        Me.curOpto2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.curOpto2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.curOpto2.Location = New System.Drawing.Point(65, 126)
        Me.curOpto2.Name = "curOpto2"
        Me.curOpto2.Size = New System.Drawing.Size(33, 20)
        Me.curOpto2.TabIndex = 179
        Me.curOpto2.Text = "-"
        Me.curOpto2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'curOpto1
        '
        Me.curOpto1.BackColor = System.Drawing.Color.White
        Me.curOpto1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.curOpto1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.curOpto1.Location = New System.Drawing.Point(17, 126)
        Me.curOpto1.Name = "curOpto1"
        Me.curOpto1.Size = New System.Drawing.Size(33, 20)
        Me.curOpto1.TabIndex = 178
        Me.curOpto1.Text = "-"
        Me.curOpto1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'curAudioOut2
        '
        Me.curAudioOut2.BackColor = System.Drawing.Color.White
        Me.curAudioOut2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.curAudioOut2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.curAudioOut2.Location = New System.Drawing.Point(157, 57)
        Me.curAudioOut2.Name = "curAudioOut2"
        Me.curAudioOut2.Size = New System.Drawing.Size(33, 20)
        Me.curAudioOut2.TabIndex = 177
        Me.curAudioOut2.Text = "-"
        Me.curAudioOut2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'curAudioOut1
        '
        Me.curAudioOut1.BackColor = System.Drawing.Color.White
        Me.curAudioOut1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.curAudioOut1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.curAudioOut1.Location = New System.Drawing.Point(109, 57)
        Me.curAudioOut1.Name = "curAudioOut1"
        Me.curAudioOut1.Size = New System.Drawing.Size(33, 20)
        Me.curAudioOut1.TabIndex = 176
        Me.curAudioOut1.Text = "-"
        Me.curAudioOut1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'curAudioIn2
        '
        Me.curAudioIn2.BackColor = System.Drawing.Color.White
        Me.curAudioIn2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.curAudioIn2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.curAudioIn2.Location = New System.Drawing.Point(64, 57)
        Me.curAudioIn2.Name = "curAudioIn2"
        Me.curAudioIn2.Size = New System.Drawing.Size(33, 20)
        Me.curAudioIn2.TabIndex = 175
        Me.curAudioIn2.Text = "-"
        Me.curAudioIn2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'curAudioIn1
        '
        Me.curAudioIn1.BackColor = System.Drawing.Color.White
        Me.curAudioIn1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.curAudioIn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.curAudioIn1.Location = New System.Drawing.Point(20, 57)
        Me.curAudioIn1.Name = "curAudioIn1"
        Me.curAudioIn1.Size = New System.Drawing.Size(33, 20)
        Me.curAudioIn1.TabIndex = 166
        Me.curAudioIn1.Text = "-"
        Me.curAudioIn1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdManualOpto1
        '
        Me.cmdManualOpto1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdManualOpto1.Location = New System.Drawing.Point(99, 209)
        Me.cmdManualOpto1.Name = "cmdManualOpto1"
        Me.cmdManualOpto1.Size = New System.Drawing.Size(56, 50)
        Me.cmdManualOpto1.TabIndex = 168
        Me.cmdManualOpto1.Text = "Adj. To" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Remote" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Screen"
        Me.cmdManualOpto1.UseVisualStyleBackColor = True
        '
        'cmdManualOpto2
        '
        Me.cmdManualOpto2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdManualOpto2.Location = New System.Drawing.Point(261, 209)
        Me.cmdManualOpto2.Name = "cmdManualOpto2"
        Me.cmdManualOpto2.Size = New System.Drawing.Size(56, 50)
        Me.cmdManualOpto2.TabIndex = 169
        Me.cmdManualOpto2.Text = "Adj. To" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Remote" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Screen"
        Me.cmdManualOpto2.UseVisualStyleBackColor = True
        '
        'cmdManualOpto3
        '
        Me.cmdManualOpto3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdManualOpto3.Location = New System.Drawing.Point(425, 209)
        Me.cmdManualOpto3.Name = "cmdManualOpto3"
        Me.cmdManualOpto3.Size = New System.Drawing.Size(56, 50)
        Me.cmdManualOpto3.TabIndex = 170
        Me.cmdManualOpto3.Text = "Adj. To" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Remote" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Screen"
        Me.cmdManualOpto3.UseVisualStyleBackColor = True
        '
        'cmdManualOpto4
        '
        Me.cmdManualOpto4.BackColor = System.Drawing.SystemColors.Control
        Me.cmdManualOpto4.Location = New System.Drawing.Point(587, 209)
        Me.cmdManualOpto4.Name = "cmdManualOpto4"
        Me.cmdManualOpto4.Size = New System.Drawing.Size(56, 50)
        Me.cmdManualOpto4.TabIndex = 171
        Me.cmdManualOpto4.Text = "Adj. To" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Remote" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Screen"
        Me.cmdManualOpto4.UseVisualStyleBackColor = True
        '
        'frmAutoAdjustOptos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(988, 542)
        Me.Controls.Add(Me.cmdManualOpto4)
        Me.Controls.Add(Me.cmdManualOpto3)
        Me.Controls.Add(Me.cmdManualOpto2)
        Me.Controls.Add(Me.cmdManualOpto1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.txtOpto4White)
        Me.Controls.Add(Me.txtOpto4Black)
        Me.Controls.Add(Me.txtOpto3White)
        Me.Controls.Add(Me.txtOpto3Black)
        Me.Controls.Add(Me.txtOpto2White)
        Me.Controls.Add(Me.txtOpto2Black)
        Me.Controls.Add(Me.txtCurentOpto4Threshold)
        Me.Controls.Add(Me.txtCurentOpto3Threshold)
        Me.Controls.Add(Me.txtCurentOpto2Threshold)
        Me.Controls.Add(Me.txtCurentOpto1Threshold)
        Me.Controls.Add(Me.txtOpto1Black)
        Me.Controls.Add(Me.txtOpto1White)
        Me.Controls.Add(Me.numOpto4Threshold)
        Me.Controls.Add(Me.numOpto3Threshold)
        Me.Controls.Add(Me.numOpto2Threshold)
        Me.Controls.Add(Me.numOpto1Threshold)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.rtfInstructions)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cmdOpto1SetAndCheck)
        Me.Controls.Add(Me.numOpto1)
        Me.Controls.Add(Me.cmdTestBlackOpto1)
        Me.Controls.Add(Me.ledOpto3)
        Me.Controls.Add(Me.ledOpto1)
        Me.Controls.Add(Me.ledOpto2)
        Me.Controls.Add(Me.ledOpto4)
        Me.Controls.Add(Me.cmdDebug)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtPotValue)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdSaveOpto4)
        Me.Controls.Add(Me.cmdSaveOpto3)
        Me.Controls.Add(Me.cmdSaveOpto2)
        Me.Controls.Add(Me.cmdSaveOpto1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdAdjustOpto4)
        Me.Controls.Add(Me.cmdAdjustOpto3)
        Me.Controls.Add(Me.cmdAdjustOpto2)
        Me.Controls.Add(Me.cmdAdjustOpto1)
        Me.Controls.Add(Me.panOpto4)
        Me.Controls.Add(Me.panOpto3)
        Me.Controls.Add(Me.panOpto2)
        Me.Controls.Add(Me.panOpto1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoAdjustOptos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Was 994, 571"
        Me.Text = "Automatically Set Opto Sensitivity (ASOS)"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ledOpto3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledOpto1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledOpto2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledOpto4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOpto1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numOpto1Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOpto2Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOpto3Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOpto4Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
