<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingsConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettingsConfig))
        Me.cboCHB1 = New System.Windows.Forms.ComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatusBar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatusUpdate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.prgProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.txtDefaultSettings = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tmrInitialGetSettings = New System.Windows.Forms.Timer(Me.components)
        Me.cmdGetCurrentSettings = New System.Windows.Forms.Button()
        Me.rtbReceive = New System.Windows.Forms.RichTextBox()
        Me.cmdDefaults = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboCHB2 = New System.Windows.Forms.ComboBox()
        Me.cboCHB3 = New System.Windows.Forms.ComboBox()
        Me.cboCHB4 = New System.Windows.Forms.ComboBox()
        Me.cboCHB5 = New System.Windows.Forms.ComboBox()
        Me.cboCHB6 = New System.Windows.Forms.ComboBox()
        Me.cboCHB7 = New System.Windows.Forms.ComboBox()
        Me.cboCHB8 = New System.Windows.Forms.ComboBox()
        Me.cboCHB9 = New System.Windows.Forms.ComboBox()
        Me.cboCHB10 = New System.Windows.Forms.ComboBox()
        Me.cboCHOpto1 = New System.Windows.Forms.ComboBox()
        Me.cboCHOpto2 = New System.Windows.Forms.ComboBox()
        Me.cboCHVoiceK = New System.Windows.Forms.ComboBox()
        Me.cboCHTTLIn = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtOpto1Gain = New System.Windows.Forms.TextBox()
        Me.txtOpto1Threshold = New System.Windows.Forms.TextBox()
        Me.txtOpto2Gain = New System.Windows.Forms.TextBox()
        Me.txtOpto2Threshold = New System.Windows.Forms.TextBox()
        Me.txtVKThreshold = New System.Windows.Forms.TextBox()
        Me.txtDefaultMode = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cboKSDTTLIn = New System.Windows.Forms.ComboBox()
        Me.cboKSDVoiceK = New System.Windows.Forms.ComboBox()
        Me.cboKSDOpto2 = New System.Windows.Forms.ComboBox()
        Me.cboKSDOpto1 = New System.Windows.Forms.ComboBox()
        Me.cboKSD10 = New System.Windows.Forms.ComboBox()
        Me.cboKSD9 = New System.Windows.Forms.ComboBox()
        Me.cboKSD8 = New System.Windows.Forms.ComboBox()
        Me.cboKSD7 = New System.Windows.Forms.ComboBox()
        Me.cboKSD6 = New System.Windows.Forms.ComboBox()
        Me.cboKSD5 = New System.Windows.Forms.ComboBox()
        Me.cboKSD4 = New System.Windows.Forms.ComboBox()
        Me.cboKSD3 = New System.Windows.Forms.ComboBox()
        Me.cboKSD2 = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cboKSD1 = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cboKSUTTLIn = New System.Windows.Forms.ComboBox()
        Me.cboKSUVoiceK = New System.Windows.Forms.ComboBox()
        Me.cboKSUOpto2 = New System.Windows.Forms.ComboBox()
        Me.cboKSUOpto1 = New System.Windows.Forms.ComboBox()
        Me.cboKSU10 = New System.Windows.Forms.ComboBox()
        Me.cboKSU9 = New System.Windows.Forms.ComboBox()
        Me.cboKSU8 = New System.Windows.Forms.ComboBox()
        Me.cboKSU7 = New System.Windows.Forms.ComboBox()
        Me.cboKSU6 = New System.Windows.Forms.ComboBox()
        Me.cboKSU5 = New System.Windows.Forms.ComboBox()
        Me.cboKSU4 = New System.Windows.Forms.ComboBox()
        Me.cboKSU3 = New System.Windows.Forms.ComboBox()
        Me.cboKSU2 = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cboKSU1 = New System.Windows.Forms.ComboBox()
        Me.txtSerialKeystroke = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtButtonDebounceValue = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtSmoothingValueForOptos = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtSmoothingValueForVoiceK = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtFirmwareVersion = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboCHB1_Test = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.numOpto1Threshold = New System.Windows.Forms.NumericUpDown()
        Me.numOpto2Threshold = New System.Windows.Forms.NumericUpDown()
        Me.chkMode1 = New System.Windows.Forms.CheckBox()
        Me.chkMode2 = New System.Windows.Forms.CheckBox()
        Me.chkMode3 = New System.Windows.Forms.CheckBox()
        Me.chkMode0 = New System.Windows.Forms.CheckBox()
        Me.numSmoothingValueForOptos = New System.Windows.Forms.NumericUpDown()
        Me.numVKThreshold = New System.Windows.Forms.NumericUpDown()
        Me.numSmoothingValueForVoiceK = New System.Windows.Forms.NumericUpDown()
        Me.numButtonDebounceValue = New System.Windows.Forms.NumericUpDown()
        Me.chkMode4 = New System.Windows.Forms.CheckBox()
        Me.chkMode5 = New System.Windows.Forms.CheckBox()
        Me.chkMode6 = New System.Windows.Forms.CheckBox()
        Me.txtNewSettings = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cmdGetNewSettings = New System.Windows.Forms.Button()
        Me.cmdSaveNew = New System.Windows.Forms.Button()
        Me.cmdNewSave = New System.Windows.Forms.Button()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numOpto1Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOpto2Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSmoothingValueForOptos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVKThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSmoothingValueForVoiceK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numButtonDebounceValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboCHB1
        '
        Me.cboCHB1.FormattingEnabled = True
        Me.cboCHB1.Location = New System.Drawing.Point(10, 47)
        Me.cboCHB1.Name = "cboCHB1"
        Me.cboCHB1.Size = New System.Drawing.Size(70, 21)
        Me.cboCHB1.TabIndex = 618
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatusBar, Me.lblStatusUpdate, Me.prgProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 713)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1356, 22)
        Me.StatusStrip1.TabIndex = 631
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatusBar
        '
        Me.lblStatusBar.Name = "lblStatusBar"
        Me.lblStatusBar.Size = New System.Drawing.Size(42, 17)
        Me.lblStatusBar.Text = "Status:"
        '
        'lblStatusUpdate
        '
        Me.lblStatusUpdate.AutoSize = False
        Me.lblStatusUpdate.Name = "lblStatusUpdate"
        Me.lblStatusUpdate.Size = New System.Drawing.Size(250, 17)
        Me.lblStatusUpdate.Text = "Ready"
        Me.lblStatusUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prgProgressBar
        '
        Me.prgProgressBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.prgProgressBar.AutoSize = False
        Me.prgProgressBar.MarqueeAnimationSpeed = 50
        Me.prgProgressBar.Name = "prgProgressBar"
        Me.prgProgressBar.Size = New System.Drawing.Size(500, 16)
        Me.prgProgressBar.Step = 5
        '
        'txtDefaultSettings
        '
        Me.txtDefaultSettings.Location = New System.Drawing.Point(1278, 67)
        Me.txtDefaultSettings.Multiline = True
        Me.txtDefaultSettings.Name = "txtDefaultSettings"
        Me.txtDefaultSettings.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDefaultSettings.Size = New System.Drawing.Size(68, 534)
        Me.txtDefaultSettings.TabIndex = 633
        Me.txtDefaultSettings.Text = resources.GetString("txtDefaultSettings.Text")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(1111, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 32)
        Me.Label2.TabIndex = 634
        Me.Label2.Text = "Current Settings"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(1275, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 44)
        Me.Label3.TabIndex = 635
        Me.Label3.Text = "Default Settings"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tmrInitialGetSettings
        '
        '
        'cmdGetCurrentSettings
        '
        Me.cmdGetCurrentSettings.Location = New System.Drawing.Point(1114, 607)
        Me.cmdGetCurrentSettings.Name = "cmdGetCurrentSettings"
        Me.cmdGetCurrentSettings.Size = New System.Drawing.Size(68, 63)
        Me.cmdGetCurrentSettings.TabIndex = 0
        Me.cmdGetCurrentSettings.Text = "Get Current Settings"
        Me.cmdGetCurrentSettings.UseVisualStyleBackColor = True
        '
        'rtbReceive
        '
        Me.rtbReceive.Location = New System.Drawing.Point(1114, 64)
        Me.rtbReceive.Name = "rtbReceive"
        Me.rtbReceive.Size = New System.Drawing.Size(68, 537)
        Me.rtbReceive.TabIndex = 637
        Me.rtbReceive.Text = ""
        '
        'cmdDefaults
        '
        Me.cmdDefaults.Location = New System.Drawing.Point(1277, 610)
        Me.cmdDefaults.Name = "cmdDefaults"
        Me.cmdDefaults.Size = New System.Drawing.Size(68, 60)
        Me.cmdDefaults.TabIndex = 638
        Me.cmdDefaults.Text = "Send Defaults"
        Me.cmdDefaults.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 639
        Me.Label4.Text = "Default mode"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 240)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 640
        Me.Label5.Text = "Voice Key sensitivity"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(227, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 641
        Me.Label6.Text = "Opto 1 gain"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 642
        Me.Label7.Text = "Opto 1 sensitivity"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(599, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 643
        Me.Label8.Text = "Opto 2 gain"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(381, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 13)
        Me.Label9.TabIndex = 644
        Me.Label9.Text = "Opto 2 sensitivity"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 646
        Me.Label11.Text = "B1 HH FP"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboCHB2
        '
        Me.cboCHB2.FormattingEnabled = True
        Me.cboCHB2.Location = New System.Drawing.Point(86, 47)
        Me.cboCHB2.Name = "cboCHB2"
        Me.cboCHB2.Size = New System.Drawing.Size(70, 21)
        Me.cboCHB2.TabIndex = 647
        '
        'cboCHB3
        '
        Me.cboCHB3.FormattingEnabled = True
        Me.cboCHB3.Location = New System.Drawing.Point(162, 47)
        Me.cboCHB3.Name = "cboCHB3"
        Me.cboCHB3.Size = New System.Drawing.Size(70, 21)
        Me.cboCHB3.TabIndex = 648
        '
        'cboCHB4
        '
        Me.cboCHB4.FormattingEnabled = True
        Me.cboCHB4.Location = New System.Drawing.Point(238, 47)
        Me.cboCHB4.Name = "cboCHB4"
        Me.cboCHB4.Size = New System.Drawing.Size(70, 21)
        Me.cboCHB4.TabIndex = 649
        '
        'cboCHB5
        '
        Me.cboCHB5.FormattingEnabled = True
        Me.cboCHB5.Location = New System.Drawing.Point(314, 47)
        Me.cboCHB5.Name = "cboCHB5"
        Me.cboCHB5.Size = New System.Drawing.Size(70, 21)
        Me.cboCHB5.TabIndex = 650
        '
        'cboCHB6
        '
        Me.cboCHB6.FormattingEnabled = True
        Me.cboCHB6.Location = New System.Drawing.Point(390, 47)
        Me.cboCHB6.Name = "cboCHB6"
        Me.cboCHB6.Size = New System.Drawing.Size(70, 21)
        Me.cboCHB6.TabIndex = 651
        '
        'cboCHB7
        '
        Me.cboCHB7.FormattingEnabled = True
        Me.cboCHB7.Location = New System.Drawing.Point(466, 47)
        Me.cboCHB7.Name = "cboCHB7"
        Me.cboCHB7.Size = New System.Drawing.Size(70, 21)
        Me.cboCHB7.TabIndex = 652
        '
        'cboCHB8
        '
        Me.cboCHB8.FormattingEnabled = True
        Me.cboCHB8.Location = New System.Drawing.Point(542, 47)
        Me.cboCHB8.Name = "cboCHB8"
        Me.cboCHB8.Size = New System.Drawing.Size(70, 21)
        Me.cboCHB8.TabIndex = 653
        '
        'cboCHB9
        '
        Me.cboCHB9.FormattingEnabled = True
        Me.cboCHB9.Location = New System.Drawing.Point(618, 47)
        Me.cboCHB9.Name = "cboCHB9"
        Me.cboCHB9.Size = New System.Drawing.Size(70, 21)
        Me.cboCHB9.TabIndex = 654
        '
        'cboCHB10
        '
        Me.cboCHB10.FormattingEnabled = True
        Me.cboCHB10.Location = New System.Drawing.Point(694, 47)
        Me.cboCHB10.Name = "cboCHB10"
        Me.cboCHB10.Size = New System.Drawing.Size(70, 21)
        Me.cboCHB10.TabIndex = 655
        '
        'cboCHOpto1
        '
        Me.cboCHOpto1.FormattingEnabled = True
        Me.cboCHOpto1.Location = New System.Drawing.Point(777, 47)
        Me.cboCHOpto1.Name = "cboCHOpto1"
        Me.cboCHOpto1.Size = New System.Drawing.Size(70, 21)
        Me.cboCHOpto1.TabIndex = 656
        '
        'cboCHOpto2
        '
        Me.cboCHOpto2.FormattingEnabled = True
        Me.cboCHOpto2.Location = New System.Drawing.Point(853, 47)
        Me.cboCHOpto2.Name = "cboCHOpto2"
        Me.cboCHOpto2.Size = New System.Drawing.Size(70, 21)
        Me.cboCHOpto2.TabIndex = 657
        '
        'cboCHVoiceK
        '
        Me.cboCHVoiceK.FormattingEnabled = True
        Me.cboCHVoiceK.Location = New System.Drawing.Point(936, 47)
        Me.cboCHVoiceK.Name = "cboCHVoiceK"
        Me.cboCHVoiceK.Size = New System.Drawing.Size(70, 21)
        Me.cboCHVoiceK.TabIndex = 658
        '
        'cboCHTTLIn
        '
        Me.cboCHTTLIn.FormattingEnabled = True
        Me.cboCHTTLIn.Location = New System.Drawing.Point(1018, 47)
        Me.cboCHTTLIn.Name = "cboCHTTLIn"
        Me.cboCHTTLIn.Size = New System.Drawing.Size(70, 21)
        Me.cboCHTTLIn.TabIndex = 659
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(86, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 660
        Me.Label12.Text = "B2 HH FP"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(162, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.TabIndex = 661
        Me.Label13.Text = "B3 HH FP"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(238, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 13)
        Me.Label14.TabIndex = 662
        Me.Label14.Text = "B4 HH FP"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(314, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 663
        Me.Label15.Text = "B5 HH FP"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(390, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 13)
        Me.Label16.TabIndex = 664
        Me.Label16.Text = "B6 HH FP"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(466, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 665
        Me.Label17.Text = "B7 HH FP"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(542, 31)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 13)
        Me.Label18.TabIndex = 666
        Me.Label18.Text = "B8 HH FP"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(618, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 13)
        Me.Label19.TabIndex = 667
        Me.Label19.Text = "B9 HH FP"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(694, 31)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 13)
        Me.Label20.TabIndex = 668
        Me.Label20.Text = "B10 HH FP"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(777, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 13)
        Me.Label21.TabIndex = 669
        Me.Label21.Text = "Opto 1"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(853, 31)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 13)
        Me.Label22.TabIndex = 670
        Me.Label22.Text = "Opto 2"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(936, 31)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 13)
        Me.Label24.TabIndex = 671
        Me.Label24.Text = "Voice K"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(1018, 31)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(70, 13)
        Me.Label25.TabIndex = 672
        Me.Label25.Text = "TTL In"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOpto1Gain
        '
        Me.txtOpto1Gain.Location = New System.Drawing.Point(295, 164)
        Me.txtOpto1Gain.Name = "txtOpto1Gain"
        Me.txtOpto1Gain.Size = New System.Drawing.Size(57, 20)
        Me.txtOpto1Gain.TabIndex = 673
        Me.txtOpto1Gain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOpto1Threshold
        '
        Me.txtOpto1Threshold.Enabled = False
        Me.txtOpto1Threshold.Location = New System.Drawing.Point(101, 164)
        Me.txtOpto1Threshold.Name = "txtOpto1Threshold"
        Me.txtOpto1Threshold.Size = New System.Drawing.Size(57, 20)
        Me.txtOpto1Threshold.TabIndex = 674
        Me.txtOpto1Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOpto2Gain
        '
        Me.txtOpto2Gain.Location = New System.Drawing.Point(667, 165)
        Me.txtOpto2Gain.Name = "txtOpto2Gain"
        Me.txtOpto2Gain.Size = New System.Drawing.Size(57, 20)
        Me.txtOpto2Gain.TabIndex = 675
        Me.txtOpto2Gain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOpto2Threshold
        '
        Me.txtOpto2Threshold.Enabled = False
        Me.txtOpto2Threshold.Location = New System.Drawing.Point(474, 164)
        Me.txtOpto2Threshold.Name = "txtOpto2Threshold"
        Me.txtOpto2Threshold.Size = New System.Drawing.Size(57, 20)
        Me.txtOpto2Threshold.TabIndex = 676
        Me.txtOpto2Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVKThreshold
        '
        Me.txtVKThreshold.Enabled = False
        Me.txtVKThreshold.Location = New System.Drawing.Point(165, 237)
        Me.txtVKThreshold.Name = "txtVKThreshold"
        Me.txtVKThreshold.Size = New System.Drawing.Size(56, 20)
        Me.txtVKThreshold.TabIndex = 677
        Me.txtVKThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDefaultMode
        '
        Me.txtDefaultMode.Enabled = False
        Me.txtDefaultMode.Location = New System.Drawing.Point(101, 102)
        Me.txtDefaultMode.Name = "txtDefaultMode"
        Me.txtDefaultMode.Size = New System.Drawing.Size(57, 20)
        Me.txtDefaultMode.TabIndex = 678
        Me.txtDefaultMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(1019, 60)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 13)
        Me.Label26.TabIndex = 707
        Me.Label26.Text = "TTL In"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(937, 60)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 13)
        Me.Label27.TabIndex = 706
        Me.Label27.Text = "Voice K"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(854, 60)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(70, 13)
        Me.Label28.TabIndex = 705
        Me.Label28.Text = "Opto 2"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(778, 60)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(70, 13)
        Me.Label29.TabIndex = 704
        Me.Label29.Text = "Opto 1"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(692, 60)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(70, 13)
        Me.Label30.TabIndex = 703
        Me.Label30.Text = "B10 HH FP"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(616, 60)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 13)
        Me.Label31.TabIndex = 702
        Me.Label31.Text = "B9 HH FP"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(540, 60)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(70, 13)
        Me.Label32.TabIndex = 701
        Me.Label32.Text = "B8 HH FP"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(464, 60)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 13)
        Me.Label33.TabIndex = 700
        Me.Label33.Text = "B7 HH FP"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(388, 60)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(70, 13)
        Me.Label34.TabIndex = 699
        Me.Label34.Text = "B6 HH FP"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(312, 60)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(70, 13)
        Me.Label35.TabIndex = 698
        Me.Label35.Text = "B5 HH FP"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(236, 60)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(70, 13)
        Me.Label36.TabIndex = 697
        Me.Label36.Text = "B4 HH FP"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(160, 60)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 13)
        Me.Label37.TabIndex = 696
        Me.Label37.Text = "B3 HH FP"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(84, 60)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 13)
        Me.Label38.TabIndex = 695
        Me.Label38.Text = "B2 HH FP"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboKSDTTLIn
        '
        Me.cboKSDTTLIn.FormattingEnabled = True
        Me.cboKSDTTLIn.Location = New System.Drawing.Point(1019, 76)
        Me.cboKSDTTLIn.Name = "cboKSDTTLIn"
        Me.cboKSDTTLIn.Size = New System.Drawing.Size(70, 21)
        Me.cboKSDTTLIn.TabIndex = 694
        '
        'cboKSDVoiceK
        '
        Me.cboKSDVoiceK.FormattingEnabled = True
        Me.cboKSDVoiceK.Location = New System.Drawing.Point(937, 76)
        Me.cboKSDVoiceK.Name = "cboKSDVoiceK"
        Me.cboKSDVoiceK.Size = New System.Drawing.Size(70, 21)
        Me.cboKSDVoiceK.TabIndex = 693
        '
        'cboKSDOpto2
        '
        Me.cboKSDOpto2.FormattingEnabled = True
        Me.cboKSDOpto2.Location = New System.Drawing.Point(854, 76)
        Me.cboKSDOpto2.Name = "cboKSDOpto2"
        Me.cboKSDOpto2.Size = New System.Drawing.Size(70, 21)
        Me.cboKSDOpto2.TabIndex = 692
        '
        'cboKSDOpto1
        '
        Me.cboKSDOpto1.FormattingEnabled = True
        Me.cboKSDOpto1.Location = New System.Drawing.Point(778, 76)
        Me.cboKSDOpto1.Name = "cboKSDOpto1"
        Me.cboKSDOpto1.Size = New System.Drawing.Size(70, 21)
        Me.cboKSDOpto1.TabIndex = 691
        '
        'cboKSD10
        '
        Me.cboKSD10.FormattingEnabled = True
        Me.cboKSD10.Location = New System.Drawing.Point(692, 76)
        Me.cboKSD10.Name = "cboKSD10"
        Me.cboKSD10.Size = New System.Drawing.Size(70, 21)
        Me.cboKSD10.TabIndex = 690
        '
        'cboKSD9
        '
        Me.cboKSD9.FormattingEnabled = True
        Me.cboKSD9.Location = New System.Drawing.Point(616, 76)
        Me.cboKSD9.Name = "cboKSD9"
        Me.cboKSD9.Size = New System.Drawing.Size(70, 21)
        Me.cboKSD9.TabIndex = 689
        '
        'cboKSD8
        '
        Me.cboKSD8.FormattingEnabled = True
        Me.cboKSD8.Location = New System.Drawing.Point(540, 76)
        Me.cboKSD8.Name = "cboKSD8"
        Me.cboKSD8.Size = New System.Drawing.Size(70, 21)
        Me.cboKSD8.TabIndex = 688
        '
        'cboKSD7
        '
        Me.cboKSD7.FormattingEnabled = True
        Me.cboKSD7.Location = New System.Drawing.Point(464, 76)
        Me.cboKSD7.Name = "cboKSD7"
        Me.cboKSD7.Size = New System.Drawing.Size(70, 21)
        Me.cboKSD7.TabIndex = 687
        '
        'cboKSD6
        '
        Me.cboKSD6.FormattingEnabled = True
        Me.cboKSD6.Location = New System.Drawing.Point(388, 76)
        Me.cboKSD6.Name = "cboKSD6"
        Me.cboKSD6.Size = New System.Drawing.Size(70, 21)
        Me.cboKSD6.TabIndex = 686
        '
        'cboKSD5
        '
        Me.cboKSD5.FormattingEnabled = True
        Me.cboKSD5.Location = New System.Drawing.Point(312, 76)
        Me.cboKSD5.Name = "cboKSD5"
        Me.cboKSD5.Size = New System.Drawing.Size(70, 21)
        Me.cboKSD5.TabIndex = 685
        '
        'cboKSD4
        '
        Me.cboKSD4.FormattingEnabled = True
        Me.cboKSD4.Location = New System.Drawing.Point(236, 76)
        Me.cboKSD4.Name = "cboKSD4"
        Me.cboKSD4.Size = New System.Drawing.Size(70, 21)
        Me.cboKSD4.TabIndex = 684
        '
        'cboKSD3
        '
        Me.cboKSD3.FormattingEnabled = True
        Me.cboKSD3.Location = New System.Drawing.Point(160, 76)
        Me.cboKSD3.Name = "cboKSD3"
        Me.cboKSD3.Size = New System.Drawing.Size(70, 21)
        Me.cboKSD3.TabIndex = 683
        '
        'cboKSD2
        '
        Me.cboKSD2.FormattingEnabled = True
        Me.cboKSD2.Location = New System.Drawing.Point(84, 76)
        Me.cboKSD2.Name = "cboKSD2"
        Me.cboKSD2.Size = New System.Drawing.Size(70, 21)
        Me.cboKSD2.TabIndex = 682
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(8, 60)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(70, 13)
        Me.Label40.TabIndex = 681
        Me.Label40.Text = "B1 HH FP"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 32)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(100, 13)
        Me.Label41.TabIndex = 680
        Me.Label41.Text = "Serial byte for down"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboKSD1
        '
        Me.cboKSD1.FormattingEnabled = True
        Me.cboKSD1.Location = New System.Drawing.Point(8, 76)
        Me.cboKSD1.Name = "cboKSD1"
        Me.cboKSD1.Size = New System.Drawing.Size(70, 21)
        Me.cboKSD1.TabIndex = 679
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(1019, 148)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(70, 13)
        Me.Label42.TabIndex = 736
        Me.Label42.Text = "TTL In"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(937, 148)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(70, 13)
        Me.Label43.TabIndex = 735
        Me.Label43.Text = "Voice K"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(854, 148)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(70, 13)
        Me.Label44.TabIndex = 734
        Me.Label44.Text = "Opto 2"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(778, 148)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(70, 13)
        Me.Label45.TabIndex = 733
        Me.Label45.Text = "Opto 1"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(692, 148)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(70, 13)
        Me.Label46.TabIndex = 732
        Me.Label46.Text = "B10 HH FP"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(616, 148)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(70, 13)
        Me.Label47.TabIndex = 731
        Me.Label47.Text = "B9 HH FP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(540, 148)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(70, 13)
        Me.Label48.TabIndex = 730
        Me.Label48.Text = "B8 HH FP"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(464, 148)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(70, 13)
        Me.Label49.TabIndex = 729
        Me.Label49.Text = "B7 HH FP"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(388, 148)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(70, 13)
        Me.Label50.TabIndex = 728
        Me.Label50.Text = "B6 HH FP"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(312, 148)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(70, 13)
        Me.Label51.TabIndex = 727
        Me.Label51.Text = "B5 HH FP"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(236, 148)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(70, 13)
        Me.Label52.TabIndex = 726
        Me.Label52.Text = "B4 HH FP"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(160, 148)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(70, 13)
        Me.Label53.TabIndex = 725
        Me.Label53.Text = "B3 HH FP"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(84, 148)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(70, 13)
        Me.Label54.TabIndex = 724
        Me.Label54.Text = "B2 HH FP"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboKSUTTLIn
        '
        Me.cboKSUTTLIn.FormattingEnabled = True
        Me.cboKSUTTLIn.Location = New System.Drawing.Point(1019, 164)
        Me.cboKSUTTLIn.Name = "cboKSUTTLIn"
        Me.cboKSUTTLIn.Size = New System.Drawing.Size(70, 21)
        Me.cboKSUTTLIn.TabIndex = 723
        '
        'cboKSUVoiceK
        '
        Me.cboKSUVoiceK.FormattingEnabled = True
        Me.cboKSUVoiceK.Location = New System.Drawing.Point(937, 164)
        Me.cboKSUVoiceK.Name = "cboKSUVoiceK"
        Me.cboKSUVoiceK.Size = New System.Drawing.Size(70, 21)
        Me.cboKSUVoiceK.TabIndex = 722
        '
        'cboKSUOpto2
        '
        Me.cboKSUOpto2.FormattingEnabled = True
        Me.cboKSUOpto2.Location = New System.Drawing.Point(854, 164)
        Me.cboKSUOpto2.Name = "cboKSUOpto2"
        Me.cboKSUOpto2.Size = New System.Drawing.Size(70, 21)
        Me.cboKSUOpto2.TabIndex = 721
        '
        'cboKSUOpto1
        '
        Me.cboKSUOpto1.FormattingEnabled = True
        Me.cboKSUOpto1.Location = New System.Drawing.Point(778, 164)
        Me.cboKSUOpto1.Name = "cboKSUOpto1"
        Me.cboKSUOpto1.Size = New System.Drawing.Size(70, 21)
        Me.cboKSUOpto1.TabIndex = 720
        '
        'cboKSU10
        '
        Me.cboKSU10.FormattingEnabled = True
        Me.cboKSU10.Location = New System.Drawing.Point(692, 164)
        Me.cboKSU10.Name = "cboKSU10"
        Me.cboKSU10.Size = New System.Drawing.Size(70, 21)
        Me.cboKSU10.TabIndex = 719
        '
        'cboKSU9
        '
        Me.cboKSU9.FormattingEnabled = True
        Me.cboKSU9.Location = New System.Drawing.Point(616, 164)
        Me.cboKSU9.Name = "cboKSU9"
        Me.cboKSU9.Size = New System.Drawing.Size(70, 21)
        Me.cboKSU9.TabIndex = 718
        '
        'cboKSU8
        '
        Me.cboKSU8.FormattingEnabled = True
        Me.cboKSU8.Location = New System.Drawing.Point(540, 164)
        Me.cboKSU8.Name = "cboKSU8"
        Me.cboKSU8.Size = New System.Drawing.Size(70, 21)
        Me.cboKSU8.TabIndex = 717
        '
        'cboKSU7
        '
        Me.cboKSU7.FormattingEnabled = True
        Me.cboKSU7.Location = New System.Drawing.Point(464, 164)
        Me.cboKSU7.Name = "cboKSU7"
        Me.cboKSU7.Size = New System.Drawing.Size(70, 21)
        Me.cboKSU7.TabIndex = 716
        '
        'cboKSU6
        '
        Me.cboKSU6.FormattingEnabled = True
        Me.cboKSU6.Location = New System.Drawing.Point(388, 164)
        Me.cboKSU6.Name = "cboKSU6"
        Me.cboKSU6.Size = New System.Drawing.Size(70, 21)
        Me.cboKSU6.TabIndex = 715
        '
        'cboKSU5
        '
        Me.cboKSU5.FormattingEnabled = True
        Me.cboKSU5.Location = New System.Drawing.Point(312, 164)
        Me.cboKSU5.Name = "cboKSU5"
        Me.cboKSU5.Size = New System.Drawing.Size(70, 21)
        Me.cboKSU5.TabIndex = 714
        '
        'cboKSU4
        '
        Me.cboKSU4.FormattingEnabled = True
        Me.cboKSU4.Location = New System.Drawing.Point(236, 164)
        Me.cboKSU4.Name = "cboKSU4"
        Me.cboKSU4.Size = New System.Drawing.Size(70, 21)
        Me.cboKSU4.TabIndex = 713
        '
        'cboKSU3
        '
        Me.cboKSU3.FormattingEnabled = True
        Me.cboKSU3.Location = New System.Drawing.Point(160, 164)
        Me.cboKSU3.Name = "cboKSU3"
        Me.cboKSU3.Size = New System.Drawing.Size(70, 21)
        Me.cboKSU3.TabIndex = 712
        '
        'cboKSU2
        '
        Me.cboKSU2.FormattingEnabled = True
        Me.cboKSU2.Location = New System.Drawing.Point(84, 164)
        Me.cboKSU2.Name = "cboKSU2"
        Me.cboKSU2.Size = New System.Drawing.Size(70, 21)
        Me.cboKSU2.TabIndex = 711
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(8, 148)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(70, 13)
        Me.Label55.TabIndex = 710
        Me.Label55.Text = "B1 HH FP"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(5, 120)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(86, 13)
        Me.Label56.TabIndex = 709
        Me.Label56.Text = "Serial byte for up"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboKSU1
        '
        Me.cboKSU1.FormattingEnabled = True
        Me.cboKSU1.Location = New System.Drawing.Point(8, 164)
        Me.cboKSU1.Name = "cboKSU1"
        Me.cboKSU1.Size = New System.Drawing.Size(70, 21)
        Me.cboKSU1.TabIndex = 708
        '
        'txtSerialKeystroke
        '
        Me.txtSerialKeystroke.Location = New System.Drawing.Point(107, 203)
        Me.txtSerialKeystroke.Name = "txtSerialKeystroke"
        Me.txtSerialKeystroke.Size = New System.Drawing.Size(47, 20)
        Me.txtSerialKeystroke.TabIndex = 738
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(5, 207)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(97, 13)
        Me.Label57.TabIndex = 737
        Me.Label57.Text = "Send serial up byte"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtButtonDebounceValue
        '
        Me.txtButtonDebounceValue.Enabled = False
        Me.txtButtonDebounceValue.Location = New System.Drawing.Point(260, 308)
        Me.txtButtonDebounceValue.Name = "txtButtonDebounceValue"
        Me.txtButtonDebounceValue.Size = New System.Drawing.Size(57, 20)
        Me.txtButtonDebounceValue.TabIndex = 740
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(7, 311)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(247, 13)
        Me.Label58.TabIndex = 739
        Me.Label58.Text = "Button | Hand-held | Foot Pedal de-bounce window"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSmoothingValueForOptos
        '
        Me.txtSmoothingValueForOptos.Enabled = False
        Me.txtSmoothingValueForOptos.Location = New System.Drawing.Point(165, 201)
        Me.txtSmoothingValueForOptos.Name = "txtSmoothingValueForOptos"
        Me.txtSmoothingValueForOptos.Size = New System.Drawing.Size(57, 20)
        Me.txtSmoothingValueForOptos.TabIndex = 742
        Me.txtSmoothingValueForOptos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(8, 204)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(137, 13)
        Me.Label59.TabIndex = 741
        Me.Label59.Text = "Opto 1 && 2 smoothing value"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSmoothingValueForVoiceK
        '
        Me.txtSmoothingValueForVoiceK.Enabled = False
        Me.txtSmoothingValueForVoiceK.Location = New System.Drawing.Point(164, 272)
        Me.txtSmoothingValueForVoiceK.Name = "txtSmoothingValueForVoiceK"
        Me.txtSmoothingValueForVoiceK.Size = New System.Drawing.Size(57, 20)
        Me.txtSmoothingValueForVoiceK.TabIndex = 744
        Me.txtSmoothingValueForVoiceK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(8, 275)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(135, 13)
        Me.Label60.TabIndex = 743
        Me.Label60.Text = "Voice Key smoothing value"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFirmwareVersion
        '
        Me.txtFirmwareVersion.Enabled = False
        Me.txtFirmwareVersion.Location = New System.Drawing.Point(101, 64)
        Me.txtFirmwareVersion.Name = "txtFirmwareVersion"
        Me.txtFirmwareVersion.Size = New System.Drawing.Size(100, 20)
        Me.txtFirmwareVersion.TabIndex = 745
        Me.txtFirmwareVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 746
        Me.Label1.Text = "Firmware Version"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboCHOpto1)
        Me.GroupBox1.Controls.Add(Me.cboCHB1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.cboCHB2)
        Me.GroupBox1.Controls.Add(Me.cboCHB3)
        Me.GroupBox1.Controls.Add(Me.cboCHB4)
        Me.GroupBox1.Controls.Add(Me.cboCHB5)
        Me.GroupBox1.Controls.Add(Me.cboCHB6)
        Me.GroupBox1.Controls.Add(Me.cboCHB7)
        Me.GroupBox1.Controls.Add(Me.cboCHB8)
        Me.GroupBox1.Controls.Add(Me.cboCHB9)
        Me.GroupBox1.Controls.Add(Me.cboCHB10)
        Me.GroupBox1.Controls.Add(Me.cboCHOpto2)
        Me.GroupBox1.Controls.Add(Me.cboCHVoiceK)
        Me.GroupBox1.Controls.Add(Me.cboCHTTLIn)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 354)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1097, 90)
        Me.GroupBox1.TabIndex = 747
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "MODE 1 && 3 - Button | Hand-held | Foot Pedal USB keyboard HID keystroke value"
        '
        'cboCHB1_Test
        '
        Me.cboCHB1_Test.FormattingEnabled = True
        Me.cboCHB1_Test.Location = New System.Drawing.Point(5, 758)
        Me.cboCHB1_Test.Name = "cboCHB1_Test"
        Me.cboCHB1_Test.Size = New System.Drawing.Size(70, 21)
        Me.cboCHB1_Test.TabIndex = 761
        Me.cboCHB1_Test.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.cboKSD1)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.cboKSD2)
        Me.GroupBox2.Controls.Add(Me.cboKSD3)
        Me.GroupBox2.Controls.Add(Me.cboKSD4)
        Me.GroupBox2.Controls.Add(Me.cboKSD5)
        Me.GroupBox2.Controls.Add(Me.cboKSD6)
        Me.GroupBox2.Controls.Add(Me.cboKSD7)
        Me.GroupBox2.Controls.Add(Me.cboKSD8)
        Me.GroupBox2.Controls.Add(Me.cboKSD9)
        Me.GroupBox2.Controls.Add(Me.cboKSD10)
        Me.GroupBox2.Controls.Add(Me.txtSerialKeystroke)
        Me.GroupBox2.Controls.Add(Me.cboKSDOpto1)
        Me.GroupBox2.Controls.Add(Me.Label57)
        Me.GroupBox2.Controls.Add(Me.cboKSDOpto2)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.cboKSDVoiceK)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.cboKSDTTLIn)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.Label48)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label49)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.Label52)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label54)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.cboKSUTTLIn)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.cboKSUVoiceK)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.cboKSUOpto2)
        Me.GroupBox2.Controls.Add(Me.cboKSU1)
        Me.GroupBox2.Controls.Add(Me.cboKSUOpto1)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.cboKSU10)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.cboKSU9)
        Me.GroupBox2.Controls.Add(Me.cboKSU2)
        Me.GroupBox2.Controls.Add(Me.cboKSU8)
        Me.GroupBox2.Controls.Add(Me.cboKSU3)
        Me.GroupBox2.Controls.Add(Me.cboKSU7)
        Me.GroupBox2.Controls.Add(Me.cboKSU4)
        Me.GroupBox2.Controls.Add(Me.cboKSU6)
        Me.GroupBox2.Controls.Add(Me.cboKSU5)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 463)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1097, 241)
        Me.GroupBox2.TabIndex = 748
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MODE 2 - Button | Hand-held | Foot Pedal serial byte sent"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(160, 207)
        Me.Label39.Size = New System.Drawing.Size(79, 13)
        Me.Label39.TabIndex = 739
        Me.Label39.Text = "0 = no | 1 = yes"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(386, 310)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 13)
        Me.Label10.TabIndex = 749
        Me.Label10.Text = "mS"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(290, 275)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(22, 13)
        Me.Label23.TabIndex = 750
        Me.Label23.Text = "mS"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numOpto1Threshold
        '
        Me.numOpto1Threshold.Location = New System.Drawing.Point(166, 164)
        Me.numOpto1Threshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numOpto1Threshold.Name = "numOpto1Threshold"
        Me.numOpto1Threshold.Size = New System.Drawing.Size(55, 20)
        Me.numOpto1Threshold.TabIndex = 751
        Me.numOpto1Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numOpto2Threshold
        '
        Me.numOpto2Threshold.Location = New System.Drawing.Point(538, 164)
        Me.numOpto2Threshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numOpto2Threshold.Name = "numOpto2Threshold"
        Me.numOpto2Threshold.Size = New System.Drawing.Size(55, 20)
        Me.numOpto2Threshold.TabIndex = 752
        Me.numOpto2Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkMode1
        '
        Me.chkMode1.AutoSize = True
        Me.chkMode1.Location = New System.Drawing.Point(474, 101)
        Me.chkMode1.Name = "chkMode1"
        Me.chkMode1.Size = New System.Drawing.Size(182, 17)
        Me.chkMode1.TabIndex = 753
        Me.chkMode1.Text = "Mode 1 Keyboard HID: Red LED"
        Me.chkMode1.UseVisualStyleBackColor = True
        '
        'chkMode2
        '
        Me.chkMode2.AutoSize = True
        Me.chkMode2.Location = New System.Drawing.Point(696, 101)
        Me.chkMode2.Name = "chkMode2"
        Me.chkMode2.Size = New System.Drawing.Size(174, 17)
        Me.chkMode2.TabIndex = 754
        Me.chkMode2.Text = "Mode 2 Serial VCP: Green LED"
        Me.chkMode2.UseVisualStyleBackColor = True
        '
        'chkMode3
        '
        Me.chkMode3.AutoSize = True
        Me.chkMode3.Location = New System.Drawing.Point(922, 101)
        Me.chkMode3.Name = "chkMode3"
        Me.chkMode3.Size = New System.Drawing.Size(180, 17)
        Me.chkMode3.TabIndex = 755
        Me.chkMode3.Text = "Mode 3 Serial VCP: Orange LED"
        Me.chkMode3.UseVisualStyleBackColor = True
        '
        'chkMode0
        '
        Me.chkMode0.AutoSize = True
        Me.chkMode0.Location = New System.Drawing.Point(174, 104)
        Me.chkMode0.Name = "chkMode0"
        Me.chkMode0.Size = New System.Drawing.Size(184, 17)
        Me.chkMode0.TabIndex = 756
        Me.chkMode0.Text = "Mode 0 Command Mode: LED off"
        Me.chkMode0.UseVisualStyleBackColor = True
        '
        'numSmoothingValueForOptos
        '
        Me.numSmoothingValueForOptos.Location = New System.Drawing.Point(229, 201)
        Me.numSmoothingValueForOptos.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numSmoothingValueForOptos.Name = "numSmoothingValueForOptos"
        Me.numSmoothingValueForOptos.Size = New System.Drawing.Size(55, 20)
        Me.numSmoothingValueForOptos.TabIndex = 757
        Me.numSmoothingValueForOptos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numVKThreshold
        '
        Me.numVKThreshold.Location = New System.Drawing.Point(229, 237)
        Me.numVKThreshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numVKThreshold.Name = "numVKThreshold"
        Me.numVKThreshold.Size = New System.Drawing.Size(55, 20)
        Me.numVKThreshold.TabIndex = 758
        Me.numVKThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numSmoothingValueForVoiceK
        '
        Me.numSmoothingValueForVoiceK.Location = New System.Drawing.Point(229, 273)
        Me.numSmoothingValueForVoiceK.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numSmoothingValueForVoiceK.Name = "numSmoothingValueForVoiceK"
        Me.numSmoothingValueForVoiceK.Size = New System.Drawing.Size(55, 20)
        Me.numSmoothingValueForVoiceK.TabIndex = 759
        Me.numSmoothingValueForVoiceK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numButtonDebounceValue
        '
        Me.numButtonDebounceValue.Location = New System.Drawing.Point(325, 308)
        Me.numButtonDebounceValue.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numButtonDebounceValue.Name = "numButtonDebounceValue"
        Me.numButtonDebounceValue.Size = New System.Drawing.Size(55, 20)
        Me.numButtonDebounceValue.TabIndex = 760
        Me.numButtonDebounceValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkMode4
        '
        Me.chkMode4.AutoSize = True
        Me.chkMode4.Location = New System.Drawing.Point(174, 130)
        Me.chkMode4.Name = "chkMode4"
        Me.chkMode4.Size = New System.Drawing.Size(286, 17)
        Me.chkMode4.TabIndex = 761
        Me.chkMode4.Text = "Mode 4 Keyboard HID && Serial VCP: Flashing Red LED"
        Me.chkMode4.UseVisualStyleBackColor = True
        '
        'chkMode5
        '
        Me.chkMode5.AutoSize = True
        Me.chkMode5.Location = New System.Drawing.Point(474, 130)
        Me.chkMode5.Name = "chkMode5"
        Me.chkMode5.Size = New System.Drawing.Size(216, 17)
        Me.chkMode5.TabIndex = 762
        Me.chkMode5.Text = "Mode 5 Serial VCP: Flashing Green LED"
        Me.chkMode5.UseVisualStyleBackColor = True
        '
        'chkMode6
        '
        Me.chkMode6.AutoSize = True
        Me.chkMode6.Location = New System.Drawing.Point(696, 130)
        Me.chkMode6.Name = "chkMode6"
        Me.chkMode6.Size = New System.Drawing.Size(222, 17)
        Me.chkMode6.TabIndex = 763
        Me.chkMode6.Text = "Mode 6 Serial VCP: Flashing Orange LED"
        Me.chkMode6.UseVisualStyleBackColor = True
        '
        'txtNewSettings
        '
        Me.txtNewSettings.Location = New System.Drawing.Point(1195, 67)
        Me.txtNewSettings.Multiline = True
        Me.txtNewSettings.Name = "txtNewSettings"
        Me.txtNewSettings.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNewSettings.Size = New System.Drawing.Size(68, 534)
        Me.txtNewSettings.TabIndex = 764
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(1192, 18)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(68, 32)
        Me.Label61.TabIndex = 765
        Me.Label61.Text = "New Settings"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmdGetNewSettings
        '
        Me.cmdGetNewSettings.Location = New System.Drawing.Point(1195, 610)
        Me.cmdGetNewSettings.Name = "cmdGetNewSettings"
        Me.cmdGetNewSettings.Size = New System.Drawing.Size(68, 30)
        Me.cmdGetNewSettings.TabIndex = 766
        Me.cmdGetNewSettings.Text = "Build New"
        Me.cmdGetNewSettings.UseVisualStyleBackColor = True
        '
        'cmdSaveNew
        '
        Me.cmdSaveNew.Location = New System.Drawing.Point(1195, 640)
        Me.cmdSaveNew.Name = "cmdSaveNew"
        Me.cmdSaveNew.Size = New System.Drawing.Size(68, 30)
        Me.cmdSaveNew.TabIndex = 767
        Me.cmdSaveNew.Text = "Send New"
        Me.cmdSaveNew.UseVisualStyleBackColor = True
        '
        'cmdNewSave
        '
        Me.cmdNewSave.Location = New System.Drawing.Point(1195, 674)
        Me.cmdNewSave.Name = "cmdNewSave"
        Me.cmdNewSave.Size = New System.Drawing.Size(151, 30)
        Me.cmdNewSave.TabIndex = 768
        Me.cmdNewSave.Text = "Save Settings As Default"
        Me.cmdNewSave.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(8, 11)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(644, 44)
        Me.Label62.TabIndex = 769
        Me.Label62.Text = resources.GetString("Label62.Text")
        '
        'frmSettingsConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1356, 735)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.cboCHB1_Test)
        Me.Controls.Add(Me.cmdNewSave)
        Me.Controls.Add(Me.cmdSaveNew)
        Me.Controls.Add(Me.cmdGetNewSettings)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.txtNewSettings)
        Me.Controls.Add(Me.chkMode6)
        Me.Controls.Add(Me.chkMode5)
        Me.Controls.Add(Me.chkMode4)
        Me.Controls.Add(Me.numButtonDebounceValue)
        Me.Controls.Add(Me.numSmoothingValueForVoiceK)
        Me.Controls.Add(Me.numVKThreshold)
        Me.Controls.Add(Me.numSmoothingValueForOptos)
        Me.Controls.Add(Me.chkMode0)
        Me.Controls.Add(Me.chkMode3)
        Me.Controls.Add(Me.chkMode2)
        Me.Controls.Add(Me.chkMode1)
        Me.Controls.Add(Me.numOpto2Threshold)
        Me.Controls.Add(Me.numOpto1Threshold)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFirmwareVersion)
        Me.Controls.Add(Me.txtSmoothingValueForVoiceK)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.txtSmoothingValueForOptos)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.txtButtonDebounceValue)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.txtDefaultMode)
        Me.Controls.Add(Me.txtVKThreshold)
        Me.Controls.Add(Me.txtOpto2Threshold)
        Me.Controls.Add(Me.txtOpto2Gain)
        Me.Controls.Add(Me.txtOpto1Threshold)
        Me.Controls.Add(Me.txtOpto1Gain)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdDefaults)
        Me.Controls.Add(Me.rtbReceive)
        Me.Controls.Add(Me.cmdGetCurrentSettings)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDefaultSettings)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSettingsConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Was 1366, 768"
        Me.Text = "Configuration & Running Settings"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.numOpto1Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOpto2Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSmoothingValueForOptos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVKThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSmoothingValueForVoiceK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numButtonDebounceValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboCHB1 As System.Windows.Forms.ComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatusBar As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatusUpdate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents prgProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents txtDefaultSettings As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tmrInitialGetSettings As System.Windows.Forms.Timer
    Friend WithEvents cmdGetCurrentSettings As System.Windows.Forms.Button
    Friend WithEvents rtbReceive As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdDefaults As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboCHB2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHB3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHB4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHB5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHB6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHB7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHB8 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHB9 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHB10 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHOpto1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHOpto2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHVoiceK As System.Windows.Forms.ComboBox
    Friend WithEvents cboCHTTLIn As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtOpto1Gain As System.Windows.Forms.TextBox
    Friend WithEvents txtOpto1Threshold As System.Windows.Forms.TextBox
    Friend WithEvents txtOpto2Gain As System.Windows.Forms.TextBox
    Friend WithEvents txtOpto2Threshold As System.Windows.Forms.TextBox
    Friend WithEvents txtVKThreshold As System.Windows.Forms.TextBox
    Friend WithEvents txtDefaultMode As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboKSDTTLIn As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSDVoiceK As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSDOpto2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSDOpto1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSD10 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSD9 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSD8 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSD7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSD6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSD5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSD4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSD3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSD2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cboKSD1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents cboKSUTTLIn As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSUVoiceK As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSUOpto2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSUOpto1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSU10 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSU9 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSU8 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSU7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSU6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSU5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSU4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSU3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboKSU2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cboKSU1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtSerialKeystroke As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtButtonDebounceValue As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtSmoothingValueForOptos As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents txtSmoothingValueForVoiceK As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtFirmwareVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents numOpto1Threshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents numOpto2Threshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkMode1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMode2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMode3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMode0 As System.Windows.Forms.CheckBox
    Friend WithEvents numSmoothingValueForOptos As System.Windows.Forms.NumericUpDown
    Friend WithEvents numVKThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSmoothingValueForVoiceK As System.Windows.Forms.NumericUpDown
    Friend WithEvents numButtonDebounceValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboCHB1_Test As System.Windows.Forms.ComboBox
    Friend WithEvents chkMode4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMode5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMode6 As System.Windows.Forms.CheckBox
    Friend WithEvents txtNewSettings As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents cmdGetNewSettings As System.Windows.Forms.Button
    Friend WithEvents cmdSaveNew As System.Windows.Forms.Button
    Friend WithEvents cmdNewSave As System.Windows.Forms.Button
    Friend WithEvents Label62 As System.Windows.Forms.Label
End Class
