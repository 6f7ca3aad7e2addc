Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cmdFlashBoth = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tooStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChooseXiDDataFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartRecordingToXiDDataFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopRecordingToXiDDataFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigureSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckDriverLatencyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SensorCheckUtilotyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowOptoPatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetTPadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowCurrentModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDebugWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwitchToXiDDataFileAnalyzerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstallationGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuickStartGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FirmwareVersionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonChooseRecordFile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonRecordFile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonStopFile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonRunner = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAuto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonDataAnalyzer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonLatency = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSensorCheck = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonShowOptoPatch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAbout = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonShowCurrentMode = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDebug = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonConfig = New System.Windows.Forms.ToolStripButton()
        Me.comPort = New System.IO.Ports.SerialPort(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ledNotConnected = New NationalInstruments.UI.WindowsForms.Led()
        Me.cmdDisconnect = New System.Windows.Forms.Button()
        Me.ledConnected = New NationalInstruments.UI.WindowsForms.Led()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSerialSpeed = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboPollingRate = New System.Windows.Forms.ComboBox()
        Me.cboCOMPort = New System.Windows.Forms.ComboBox()
        Me.cboCOMSpeed = New System.Windows.Forms.ComboBox()
        Me.cmdCheckSettings = New System.Windows.Forms.Button()
        Me.tmrOpenCOMPort = New System.Windows.Forms.Timer(Me.components)
        Me.rtbReceive = New System.Windows.Forms.RichTextBox()
        Me.txtSend = New System.Windows.Forms.TextBox()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.rtbReceived = New System.Windows.Forms.RichTextBox()
        Me.tmrSerialMonitorTerminal = New System.Windows.Forms.Timer(Me.components)
        Me.ledTTLr15 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr14 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr16 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr5 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr3 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr11 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr2 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr4 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr6 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr7 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr8 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr9 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr10 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr12 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr13 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledTTLr1 = New NationalInstruments.UI.WindowsForms.Led()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdStopLineCheck = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cmdCopySend = New System.Windows.Forms.Button()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.cmdClearReceive = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdGetSettings = New System.Windows.Forms.Button()
        Me.grpPreview = New System.Windows.Forms.GroupBox()
        Me.grpMode6PortValues = New System.Windows.Forms.GroupBox()
        Me.txtPortOutValue = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtPortInValue = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.cmdReadTimer = New System.Windows.Forms.Button()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.lblmSTimer = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.chkMode6 = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ledMode6Active = New NationalInstruments.UI.WindowsForms.Led()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkMode5 = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ledMode5Active = New NationalInstruments.UI.WindowsForms.Led()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmdUploadAgain = New System.Windows.Forms.Button()
        Me.cmdSaveRTLFile = New System.Windows.Forms.Button()
        Me.chkMode4 = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ledMode4Active = New NationalInstruments.UI.WindowsForms.Led()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkMode0 = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ledMode0Active = New NationalInstruments.UI.WindowsForms.Led()
        Me.cmdClearAllTTLLines = New System.Windows.Forms.Button()
        Me.chkTTLr13 = New System.Windows.Forms.CheckBox()
        Me.chkTTLr12 = New System.Windows.Forms.CheckBox()
        Me.chkTTLr11 = New System.Windows.Forms.CheckBox()
        Me.chkTTLr10 = New System.Windows.Forms.CheckBox()
        Me.chkTTLr9 = New System.Windows.Forms.CheckBox()
        Me.chkTTLr8 = New System.Windows.Forms.CheckBox()
        Me.chkTTLr7 = New System.Windows.Forms.CheckBox()
        Me.chkTTLr6 = New System.Windows.Forms.CheckBox()
        Me.chkTTLr5 = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkTTLr4 = New System.Windows.Forms.CheckBox()
        Me.chkTTLr3 = New System.Windows.Forms.CheckBox()
        Me.chkTTLr2 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkTTLr1 = New System.Windows.Forms.CheckBox()
        Me.grpKeyboard = New System.Windows.Forms.GroupBox()
        Me.Button105 = New System.Windows.Forms.Button()
        Me.lblCurrentKey = New System.Windows.Forms.Label()
        Me.Button104 = New System.Windows.Forms.Button()
        Me.Button103 = New System.Windows.Forms.Button()
        Me.Button102 = New System.Windows.Forms.Button()
        Me.Button101 = New System.Windows.Forms.Button()
        Me.Button100 = New System.Windows.Forms.Button()
        Me.Button99 = New System.Windows.Forms.Button()
        Me.Button98 = New System.Windows.Forms.Button()
        Me.Button97 = New System.Windows.Forms.Button()
        Me.Button96 = New System.Windows.Forms.Button()
        Me.Button95 = New System.Windows.Forms.Button()
        Me.Button94 = New System.Windows.Forms.Button()
        Me.Button93 = New System.Windows.Forms.Button()
        Me.Button92 = New System.Windows.Forms.Button()
        Me.Button91 = New System.Windows.Forms.Button()
        Me.Button90 = New System.Windows.Forms.Button()
        Me.Button89 = New System.Windows.Forms.Button()
        Me.Button88 = New System.Windows.Forms.Button()
        Me.Button87 = New System.Windows.Forms.Button()
        Me.lblKey = New System.Windows.Forms.Label()
        Me.Button86 = New System.Windows.Forms.Button()
        Me.Button85 = New System.Windows.Forms.Button()
        Me.Button84 = New System.Windows.Forms.Button()
        Me.Button83 = New System.Windows.Forms.Button()
        Me.Button82 = New System.Windows.Forms.Button()
        Me.Button81 = New System.Windows.Forms.Button()
        Me.Button80 = New System.Windows.Forms.Button()
        Me.Button79 = New System.Windows.Forms.Button()
        Me.Button78 = New System.Windows.Forms.Button()
        Me.Button77 = New System.Windows.Forms.Button()
        Me.Button76 = New System.Windows.Forms.Button()
        Me.Button75 = New System.Windows.Forms.Button()
        Me.Button74 = New System.Windows.Forms.Button()
        Me.Button73 = New System.Windows.Forms.Button()
        Me.Button72 = New System.Windows.Forms.Button()
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Button70 = New System.Windows.Forms.Button()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button58 = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.Button56 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button106 = New System.Windows.Forms.Button()
        Me.grpMode3 = New System.Windows.Forms.GroupBox()
        Me.chkMode3 = New System.Windows.Forms.CheckBox()
        Me.ledMode3Active = New NationalInstruments.UI.WindowsForms.Led()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.grpResponsePad = New System.Windows.Forms.GroupBox()
        Me.swiButton10 = New NationalInstruments.UI.WindowsForms.Switch()
        Me.swiButton9 = New NationalInstruments.UI.WindowsForms.Switch()
        Me.swiButton8 = New NationalInstruments.UI.WindowsForms.Switch()
        Me.swiButton7 = New NationalInstruments.UI.WindowsForms.Switch()
        Me.swiButton6 = New NationalInstruments.UI.WindowsForms.Switch()
        Me.swiButton5 = New NationalInstruments.UI.WindowsForms.Switch()
        Me.swiButton4 = New NationalInstruments.UI.WindowsForms.Switch()
        Me.swiButton3 = New NationalInstruments.UI.WindowsForms.Switch()
        Me.swiButton2 = New NationalInstruments.UI.WindowsForms.Switch()
        Me.swiButton1 = New NationalInstruments.UI.WindowsForms.Switch()
        Me.grpMode2 = New System.Windows.Forms.GroupBox()
        Me.chkMode2 = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ledMode2Active = New NationalInstruments.UI.WindowsForms.Led()
        Me.grpMode1 = New System.Windows.Forms.GroupBox()
        Me.chkMode1 = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ledMode1Active = New NationalInstruments.UI.WindowsForms.Led()
        Me.chkTTLClearAll = New System.Windows.Forms.CheckBox()
        Me.cmdResetMode4Timer = New System.Windows.Forms.Button()
        Me.cmdResetMode5Timer = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdAdjustOptoTEST = New System.Windows.Forms.Button()
        Me.cmdAdjustOptoBBTKv3 = New System.Windows.Forms.Button()
        Me.chkTTLr14 = New System.Windows.Forms.CheckBox()
        Me.cmdManualOpto1 = New System.Windows.Forms.Button()
        Me.txtCurentOpto1Threshold = New System.Windows.Forms.Label()
        Me.txtOpto1Black = New System.Windows.Forms.Label()
        Me.txtOpto1White = New System.Windows.Forms.Label()
        Me.numOpto1Threshold = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdSaveOpto1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdAdjustOpto1 = New System.Windows.Forms.Button()
        Me.sliOpto1Sensitivity = New NationalInstruments.UI.WindowsForms.Slide()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ledOpto1 = New NationalInstruments.UI.WindowsForms.Led()
        Me.cmdNewManualOpto1 = New System.Windows.Forms.Button()
        Me.cmdNewOptoProbe1 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmdShowOpto = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ledOpto2 = New NationalInstruments.UI.WindowsForms.Led()
        Me.cmdNewManualOpto2 = New System.Windows.Forms.Button()
        Me.sliOpto2Sensitivity = New NationalInstruments.UI.WindowsForms.Slide()
        Me.cmdNewOptoProbe2 = New System.Windows.Forms.Button()
        Me.txtOpto2White = New System.Windows.Forms.Label()
        Me.txtOpto2Black = New System.Windows.Forms.Label()
        Me.txtCurentOpto2Threshold = New System.Windows.Forms.Label()
        Me.numOpto2Threshold = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmdManualOpto2 = New System.Windows.Forms.Button()
        Me.cmdAdjustOpto2 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ledVK = New NationalInstruments.UI.WindowsForms.Led()
        Me.cmdDoneVKAdjust = New System.Windows.Forms.Button()
        Me.cmdSetVK = New System.Windows.Forms.Button()
        Me.numVKThreshold = New System.Windows.Forms.NumericUpDown()
        Me.sliVKThreshold = New NationalInstruments.UI.WindowsForms.Slide()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmdAutoDoubleTapTest = New System.Windows.Forms.Button()
        Me.grpDebugging = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.numGapBetweenBytes = New System.Windows.Forms.NumericUpDown()
        Me.lblSD = New System.Windows.Forms.Label()
        Me.lblMean = New System.Windows.Forms.Label()
        Me.chtTimingTestData = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.txtPICFactor = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.numTTCycles = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.numCycleMS = New System.Windows.Forms.NumericUpDown()
        Me.sprTimingData = New System.Windows.Forms.DataGridView()
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.WaveformGraph1 = New NationalInstruments.UI.WindowsForms.WaveformGraph()
        Me.WaveformPlot1 = New NationalInstruments.UI.WaveformPlot()
        Me.XAxis1 = New NationalInstruments.UI.XAxis()
        Me.YAxis1 = New NationalInstruments.UI.YAxis()
        Me.cmdAutoCalibrationTest = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmdAutoRoundTripTest = New System.Windows.Forms.Button()
        Me.lblElapsed = New System.Windows.Forms.Label()
        Me.cmdPICLatencyTest = New System.Windows.Forms.Button()
        Me.cmdAPITime = New System.Windows.Forms.Button()
        Me.cmdDTLQPC = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tmrAutoDoubleTapTest = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAutoRoundTripTest = New System.Windows.Forms.Timer(Me.components)
        Me.tmrVKAdjustment = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFlashLED = New System.Windows.Forms.Timer(Me.components)
        Me.cmdX = New System.Windows.Forms.Button()
        Me.cmdMode1 = New System.Windows.Forms.Button()
        Me.cmdMode2 = New System.Windows.Forms.Button()
        Me.cmdMode3 = New System.Windows.Forms.Button()
        Me.cmdMode4 = New System.Windows.Forms.Button()
        Me.cmdMode5 = New System.Windows.Forms.Button()
        Me.cmdMode6 = New System.Windows.Forms.Button()
        Me.cmdTest = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ledNotConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledTTLr1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.grpPreview.SuspendLayout()
        Me.grpMode6PortValues.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.ledMode6Active, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.ledMode5Active, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.ledMode4Active, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ledMode0Active, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpKeyboard.SuspendLayout()
        Me.grpMode3.SuspendLayout()
        CType(Me.ledMode3Active, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpResponsePad.SuspendLayout()
        CType(Me.swiButton10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.swiButton9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.swiButton8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.swiButton7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.swiButton6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.swiButton5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.swiButton4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.swiButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.swiButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.swiButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMode2.SuspendLayout()
        CType(Me.ledMode2Active, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMode1.SuspendLayout()
        CType(Me.ledMode1Active, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOpto1Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sliOpto1Sensitivity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ledOpto1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ledOpto2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sliOpto2Sensitivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOpto2Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ledVK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVKThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sliVKThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDebugging.SuspendLayout()
        CType(Me.numGapBetweenBytes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtTimingTestData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTTCycles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCycleMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTimingData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaveformGraph1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdFlashBoth
        '
        Me.cmdFlashBoth.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFlashBoth.Enabled = False
        Me.cmdFlashBoth.Location = New System.Drawing.Point(1235, 60)
        Me.cmdFlashBoth.Name = "cmdFlashBoth"
        Me.cmdFlashBoth.Size = New System.Drawing.Size(110, 23)
        Me.cmdFlashBoth.TabIndex = 100
        Me.cmdFlashBoth.Text = "Flash" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Both Optos"
        Me.cmdFlashBoth.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tooStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 713)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1356, 22)
        Me.StatusStrip1.TabIndex = 126
        Me.StatusStrip1.Text = "StatusStrip1"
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
        Me.tooStatus.Size = New System.Drawing.Size(1299, 17)
        Me.tooStatus.Spring = True
        Me.tooStatus.Text = "Ready"
        Me.tooStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.DataToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1356, 24)
        Me.MenuStrip1.TabIndex = 127
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChooseXiDDataFileToolStripMenuItem, Me.StartRecordingToXiDDataFileToolStripMenuItem, Me.StopRecordingToXiDDataFileToolStripMenuItem, Me.ToolStripSeparator3, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ChooseXiDDataFileToolStripMenuItem
        '
        Me.ChooseXiDDataFileToolStripMenuItem.Image = CType(resources.GetObject("ChooseXiDDataFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChooseXiDDataFileToolStripMenuItem.Name = "ChooseXiDDataFileToolStripMenuItem"
        Me.ChooseXiDDataFileToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.ChooseXiDDataFileToolStripMenuItem.Text = "Choose XiD Data File"
        '
        'StartRecordingToXiDDataFileToolStripMenuItem
        '
        Me.StartRecordingToXiDDataFileToolStripMenuItem.Image = CType(resources.GetObject("StartRecordingToXiDDataFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StartRecordingToXiDDataFileToolStripMenuItem.Name = "StartRecordingToXiDDataFileToolStripMenuItem"
        Me.StartRecordingToXiDDataFileToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.StartRecordingToXiDDataFileToolStripMenuItem.Text = "Start Recording to XiD Data File"
        '
        'StopRecordingToXiDDataFileToolStripMenuItem
        '
        Me.StopRecordingToXiDDataFileToolStripMenuItem.Image = CType(resources.GetObject("StopRecordingToXiDDataFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StopRecordingToXiDDataFileToolStripMenuItem.Name = "StopRecordingToXiDDataFileToolStripMenuItem"
        Me.StopRecordingToXiDDataFileToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.StopRecordingToXiDDataFileToolStripMenuItem.Text = "Stop Recording to XiD Data File"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(235, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigureSettingsToolStripMenuItem, Me.CheckDriverLatencyToolStripMenuItem, Me.SensorCheckUtilotyToolStripMenuItem, Me.ShowOptoPatchToolStripMenuItem, Me.ToolStripSeparator2, Me.ResetTPadToolStripMenuItem, Me.ToolStripSeparator8, Me.ShowCurrentModeToolStripMenuItem, Me.ShowDebugWindowToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'ConfigureSettingsToolStripMenuItem
        '
        Me.ConfigureSettingsToolStripMenuItem.Image = CType(resources.GetObject("ConfigureSettingsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConfigureSettingsToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConfigureSettingsToolStripMenuItem.Name = "ConfigureSettingsToolStripMenuItem"
        Me.ConfigureSettingsToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ConfigureSettingsToolStripMenuItem.Text = "Configuration && Running Settings..."
        Me.ConfigureSettingsToolStripMenuItem.Visible = False
        '
        'CheckDriverLatencyToolStripMenuItem
        '
        Me.CheckDriverLatencyToolStripMenuItem.Image = CType(resources.GetObject("CheckDriverLatencyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CheckDriverLatencyToolStripMenuItem.Name = "CheckDriverLatencyToolStripMenuItem"
        Me.CheckDriverLatencyToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.CheckDriverLatencyToolStripMenuItem.Text = "Check Driver Latency"
        '
        'SensorCheckUtilotyToolStripMenuItem
        '
        Me.SensorCheckUtilotyToolStripMenuItem.Image = CType(resources.GetObject("SensorCheckUtilotyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SensorCheckUtilotyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SensorCheckUtilotyToolStripMenuItem.Name = "SensorCheckUtilotyToolStripMenuItem"
        Me.SensorCheckUtilotyToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.SensorCheckUtilotyToolStripMenuItem.Text = "Sensor Check Utility"
        '
        'ShowOptoPatchToolStripMenuItem
        '
        Me.ShowOptoPatchToolStripMenuItem.Image = CType(resources.GetObject("ShowOptoPatchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ShowOptoPatchToolStripMenuItem.Name = "ShowOptoPatchToolStripMenuItem"
        Me.ShowOptoPatchToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ShowOptoPatchToolStripMenuItem.Text = "Show Opto Patch"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(260, 6)
        '
        'ResetTPadToolStripMenuItem
        '
        Me.ResetTPadToolStripMenuItem.Image = CType(resources.GetObject("ResetTPadToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ResetTPadToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ResetTPadToolStripMenuItem.Name = "ResetTPadToolStripMenuItem"
        Me.ResetTPadToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ResetTPadToolStripMenuItem.Text = "Reset T-Pad"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(260, 6)
        '
        'ShowCurrentModeToolStripMenuItem
        '
        Me.ShowCurrentModeToolStripMenuItem.Image = CType(resources.GetObject("ShowCurrentModeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ShowCurrentModeToolStripMenuItem.Name = "ShowCurrentModeToolStripMenuItem"
        Me.ShowCurrentModeToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ShowCurrentModeToolStripMenuItem.Text = "Show Current Mode"
        '
        'ShowDebugWindowToolStripMenuItem
        '
        Me.ShowDebugWindowToolStripMenuItem.CheckOnClick = True
        Me.ShowDebugWindowToolStripMenuItem.Image = CType(resources.GetObject("ShowDebugWindowToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ShowDebugWindowToolStripMenuItem.Name = "ShowDebugWindowToolStripMenuItem"
        Me.ShowDebugWindowToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ShowDebugWindowToolStripMenuItem.Text = "Show Debug Window"
        '
        'DataToolStripMenuItem
        '
        Me.DataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SwitchToXiDDataFileAnalyzerToolStripMenuItem})
        Me.DataToolStripMenuItem.Name = "DataToolStripMenuItem"
        Me.DataToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.DataToolStripMenuItem.Text = "Data"
        '
        'SwitchToXiDDataFileAnalyzerToolStripMenuItem
        '
        Me.SwitchToXiDDataFileAnalyzerToolStripMenuItem.Image = CType(resources.GetObject("SwitchToXiDDataFileAnalyzerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SwitchToXiDDataFileAnalyzerToolStripMenuItem.Name = "SwitchToXiDDataFileAnalyzerToolStripMenuItem"
        Me.SwitchToXiDDataFileAnalyzerToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SwitchToXiDDataFileAnalyzerToolStripMenuItem.Text = "Switch to XiD Data File Analyzer"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InstallationGuideToolStripMenuItem, Me.QuickStartGuideToolStripMenuItem, Me.UserGuideToolStripMenuItem, Me.ToolStripMenuItem1, Me.FirmwareVersionToolStripMenuItem1})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'InstallationGuideToolStripMenuItem
        '
        Me.InstallationGuideToolStripMenuItem.Image = CType(resources.GetObject("InstallationGuideToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InstallationGuideToolStripMenuItem.Name = "InstallationGuideToolStripMenuItem"
        Me.InstallationGuideToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.InstallationGuideToolStripMenuItem.Text = "Installation Guide"
        '
        'QuickStartGuideToolStripMenuItem
        '
        Me.QuickStartGuideToolStripMenuItem.Image = CType(resources.GetObject("QuickStartGuideToolStripMenuItem.Image"), System.Drawing.Image)
        Me.QuickStartGuideToolStripMenuItem.Name = "QuickStartGuideToolStripMenuItem"
        Me.QuickStartGuideToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.QuickStartGuideToolStripMenuItem.Text = "Quick Start Guide"
        '
        'UserGuideToolStripMenuItem
        '
        Me.UserGuideToolStripMenuItem.Image = CType(resources.GetObject("UserGuideToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UserGuideToolStripMenuItem.Name = "UserGuideToolStripMenuItem"
        Me.UserGuideToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.UserGuideToolStripMenuItem.Text = "User Guide"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(220, 6)
        '
        'FirmwareVersionToolStripMenuItem1
        '
        Me.FirmwareVersionToolStripMenuItem1.Image = CType(resources.GetObject("FirmwareVersionToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.FirmwareVersionToolStripMenuItem1.Name = "FirmwareVersionToolStripMenuItem1"
        Me.FirmwareVersionToolStripMenuItem1.Size = New System.Drawing.Size(223, 22)
        Me.FirmwareVersionToolStripMenuItem1.Text = "About Hardware && Software"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonChooseRecordFile, Me.ToolStripButtonRecordFile, Me.ToolStripButtonStopFile, Me.ToolStripButtonRunner, Me.ToolStripSeparator9, Me.ToolStripButtonAuto, Me.ToolStripSeparator1, Me.ToolStripButtonDataAnalyzer, Me.ToolStripSeparator7, Me.ToolStripButtonLatency, Me.ToolStripButtonSensorCheck, Me.ToolStripButtonShowOptoPatch, Me.ToolStripSeparator5, Me.ToolStripButtonReset, Me.ToolStripSeparator6, Me.ToolStripButtonAbout, Me.ToolStripSeparator4, Me.ToolStripButtonShowCurrentMode, Me.ToolStripButtonDebug, Me.ToolStripButtonConfig})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1356, 25)
        Me.ToolStrip1.TabIndex = 128
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonChooseRecordFile
        '
        Me.ToolStripButtonChooseRecordFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonChooseRecordFile.Image = CType(resources.GetObject("ToolStripButtonChooseRecordFile.Image"), System.Drawing.Image)
        Me.ToolStripButtonChooseRecordFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonChooseRecordFile.Name = "ToolStripButtonChooseRecordFile"
        Me.ToolStripButtonChooseRecordFile.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonChooseRecordFile.ToolTipText = "Choose XiD Data File"
        '
        'ToolStripButtonRecordFile
        '
        Me.ToolStripButtonRecordFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonRecordFile.Image = CType(resources.GetObject("ToolStripButtonRecordFile.Image"), System.Drawing.Image)
        Me.ToolStripButtonRecordFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRecordFile.Name = "ToolStripButtonRecordFile"
        Me.ToolStripButtonRecordFile.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonRecordFile.ToolTipText = "Start Recording to XiD Data File"
        '
        'ToolStripButtonStopFile
        '
        Me.ToolStripButtonStopFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonStopFile.Image = CType(resources.GetObject("ToolStripButtonStopFile.Image"), System.Drawing.Image)
        Me.ToolStripButtonStopFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonStopFile.Name = "ToolStripButtonStopFile"
        Me.ToolStripButtonStopFile.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonStopFile.ToolTipText = "Stop Recording to XiD Data File"
        '
        'ToolStripButtonRunner
        '
        Me.ToolStripButtonRunner.BackColor = System.Drawing.Color.Red
        Me.ToolStripButtonRunner.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonRunner.Image = CType(resources.GetObject("ToolStripButtonRunner.Image"), System.Drawing.Image)
        Me.ToolStripButtonRunner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRunner.Name = "ToolStripButtonRunner"
        Me.ToolStripButtonRunner.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonRunner.Text = "Use XiD_runner.txt File to Control Data Logging"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonAuto
        '
        Me.ToolStripButtonAuto.BackColor = System.Drawing.Color.Black
        Me.ToolStripButtonAuto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAuto.Enabled = False
        Me.ToolStripButtonAuto.Image = CType(resources.GetObject("ToolStripButtonAuto.Image"), System.Drawing.Image)
        Me.ToolStripButtonAuto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAuto.Name = "ToolStripButtonAuto"
        Me.ToolStripButtonAuto.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonAuto.Text = "Automatically Collect Experiment Generator Data"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonDataAnalyzer
        '
        Me.ToolStripButtonDataAnalyzer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonDataAnalyzer.Image = CType(resources.GetObject("ToolStripButtonDataAnalyzer.Image"), System.Drawing.Image)
        Me.ToolStripButtonDataAnalyzer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDataAnalyzer.Name = "ToolStripButtonDataAnalyzer"
        Me.ToolStripButtonDataAnalyzer.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonDataAnalyzer.Text = "Switch to XiD Data File Analyzer"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonLatency
        '
        Me.ToolStripButtonLatency.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonLatency.Image = CType(resources.GetObject("ToolStripButtonLatency.Image"), System.Drawing.Image)
        Me.ToolStripButtonLatency.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonLatency.Name = "ToolStripButtonLatency"
        Me.ToolStripButtonLatency.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonLatency.Text = "Check Driver Latency"
        '
        'ToolStripButtonSensorCheck
        '
        Me.ToolStripButtonSensorCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonSensorCheck.Image = CType(resources.GetObject("ToolStripButtonSensorCheck.Image"), System.Drawing.Image)
        Me.ToolStripButtonSensorCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSensorCheck.Name = "ToolStripButtonSensorCheck"
        Me.ToolStripButtonSensorCheck.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonSensorCheck.Text = "Sensor Check Utility"
        '
        'ToolStripButtonShowOptoPatch
        '
        Me.ToolStripButtonShowOptoPatch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonShowOptoPatch.Image = CType(resources.GetObject("ToolStripButtonShowOptoPatch.Image"), System.Drawing.Image)
        Me.ToolStripButtonShowOptoPatch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonShowOptoPatch.Name = "ToolStripButtonShowOptoPatch"
        Me.ToolStripButtonShowOptoPatch.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonShowOptoPatch.Text = "Show Opto Patch"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonReset
        '
        Me.ToolStripButtonReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonReset.Image = CType(resources.GetObject("ToolStripButtonReset.Image"), System.Drawing.Image)
        Me.ToolStripButtonReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonReset.Name = "ToolStripButtonReset"
        Me.ToolStripButtonReset.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonReset.Text = "Reset T-Pad"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonAbout
        '
        Me.ToolStripButtonAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAbout.Image = CType(resources.GetObject("ToolStripButtonAbout.Image"), System.Drawing.Image)
        Me.ToolStripButtonAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAbout.Name = "ToolStripButtonAbout"
        Me.ToolStripButtonAbout.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonAbout.Text = "About Hardware & Software"
        Me.ToolStripButtonAbout.ToolTipText = "About Hardware  &  Software"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonShowCurrentMode
        '
        Me.ToolStripButtonShowCurrentMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonShowCurrentMode.Image = CType(resources.GetObject("ToolStripButtonShowCurrentMode.Image"), System.Drawing.Image)
        Me.ToolStripButtonShowCurrentMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonShowCurrentMode.Name = "ToolStripButtonShowCurrentMode"
        Me.ToolStripButtonShowCurrentMode.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonShowCurrentMode.Text = "Show Current Mode"
        '
        'ToolStripButtonDebug
        '
        Me.ToolStripButtonDebug.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonDebug.Image = CType(resources.GetObject("ToolStripButtonDebug.Image"), System.Drawing.Image)
        Me.ToolStripButtonDebug.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDebug.Name = "ToolStripButtonDebug"
        Me.ToolStripButtonDebug.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonDebug.Text = "Show Debug Window"
        '
        'ToolStripButtonConfig
        '
        Me.ToolStripButtonConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonConfig.Image = CType(resources.GetObject("ToolStripButtonConfig.Image"), System.Drawing.Image)
        Me.ToolStripButtonConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonConfig.Name = "ToolStripButtonConfig"
        Me.ToolStripButtonConfig.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonConfig.Text = "ToolStripButton1"
        Me.ToolStripButtonConfig.ToolTipText = "Configuration & Running Settings..."
        '
        'comPort
        '
        Me.comPort.BaudRate = 19200
        Me.comPort.PortName = "COM8"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 186
        Me.Label6.Text = "Conn"
        '
        'ledNotConnected
        '
        Me.ledNotConnected.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ledNotConnected.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledNotConnected.Location = New System.Drawing.Point(25, 34)
        Me.ledNotConnected.Margin = New System.Windows.Forms.Padding(0)
        Me.ledNotConnected.Name = "ledNotConnected"
        Me.ledNotConnected.OffColor = System.Drawing.Color.DarkRed
        Me.ledNotConnected.OnColor = System.Drawing.Color.Red
        Me.ledNotConnected.Size = New System.Drawing.Size(28, 28)
        Me.ledNotConnected.TabIndex = 184
        '
        'cmdDisconnect
        '
        Me.cmdDisconnect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDisconnect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDisconnect.Location = New System.Drawing.Point(57, 67)
        Me.cmdDisconnect.Name = "cmdDisconnect"
        Me.cmdDisconnect.Size = New System.Drawing.Size(120, 23)
        Me.cmdDisconnect.TabIndex = 140
        Me.cmdDisconnect.Text = "Disconnect"
        Me.cmdDisconnect.UseVisualStyleBackColor = False
        '
        'ledConnected
        '
        Me.ledConnected.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledConnected.Location = New System.Drawing.Point(4, 34)
        Me.ledConnected.Name = "ledConnected"
        Me.ledConnected.Size = New System.Drawing.Size(28, 28)
        Me.ledConnected.TabIndex = 183
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefresh.Location = New System.Drawing.Point(837, 1501)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(15, 21)
        Me.cmdRefresh.TabIndex = 139
        Me.cmdRefresh.Text = "R"
        Me.cmdRefresh.UseVisualStyleBackColor = True
        Me.cmdRefresh.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(452, 1558)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 138
        Me.Label2.Text = "Latency"
        Me.Label2.Visible = False
        '
        'lblSerialSpeed
        '
        Me.lblSerialSpeed.AutoSize = True
        Me.lblSerialSpeed.Location = New System.Drawing.Point(374, 1557)
        Me.lblSerialSpeed.Name = "lblSerialSpeed"
        Me.lblSerialSpeed.Size = New System.Drawing.Size(38, 13)
        Me.lblSerialSpeed.TabIndex = 118
        Me.lblSerialSpeed.Text = "Speed"
        Me.lblSerialSpeed.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(54, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 117
        Me.Label3.Text = "Ports"
        '
        'cboPollingRate
        '
        Me.cboPollingRate.Enabled = False
        Me.cboPollingRate.FormattingEnabled = True
        Me.cboPollingRate.Location = New System.Drawing.Point(456, 1573)
        Me.cboPollingRate.Name = "cboPollingRate"
        Me.cboPollingRate.Size = New System.Drawing.Size(33, 21)
        Me.cboPollingRate.TabIndex = 117
        Me.cboPollingRate.Text = "1"
        Me.cboPollingRate.Visible = False
        '
        'cboCOMPort
        '
        Me.cboCOMPort.FormattingEnabled = True
        Me.cboCOMPort.Location = New System.Drawing.Point(57, 37)
        Me.cboCOMPort.Name = "cboCOMPort"
        Me.cboCOMPort.Size = New System.Drawing.Size(58, 21)
        Me.cboCOMPort.TabIndex = 117
        '
        'cboCOMSpeed
        '
        Me.cboCOMSpeed.Enabled = False
        Me.cboCOMSpeed.FormattingEnabled = True
        Me.cboCOMSpeed.Items.AddRange(New Object() {"230400", "115200", "57600", "38400", "19200", "9600"})
        Me.cboCOMSpeed.Location = New System.Drawing.Point(377, 1573)
        Me.cboCOMSpeed.Name = "cboCOMSpeed"
        Me.cboCOMSpeed.Size = New System.Drawing.Size(68, 21)
        Me.cboCOMSpeed.TabIndex = 117
        Me.cboCOMSpeed.Text = "115200"
        Me.cboCOMSpeed.Visible = False
        '
        'cmdCheckSettings
        '
        Me.cmdCheckSettings.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCheckSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCheckSettings.Location = New System.Drawing.Point(121, 35)
        Me.cmdCheckSettings.Name = "cmdCheckSettings"
        Me.cmdCheckSettings.Size = New System.Drawing.Size(57, 23)
        Me.cmdCheckSettings.TabIndex = 117
        Me.cmdCheckSettings.Text = "Connect"
        Me.cmdCheckSettings.UseVisualStyleBackColor = False
        '
        'tmrOpenCOMPort
        '
        Me.tmrOpenCOMPort.Interval = 1000
        '
        'rtbReceive
        '
        Me.rtbReceive.Location = New System.Drawing.Point(10, 120)
        Me.rtbReceive.Name = "rtbReceive"
        Me.rtbReceive.Size = New System.Drawing.Size(168, 371)
        Me.rtbReceive.TabIndex = 143
        Me.rtbReceive.Text = ""
        '
        'txtSend
        '
        Me.txtSend.Location = New System.Drawing.Point(10, 556)
        Me.txtSend.Multiline = True
        Me.txtSend.Name = "txtSend"
        Me.txtSend.Size = New System.Drawing.Size(168, 49)
        Me.txtSend.TabIndex = 142
        '
        'cmdSend
        '
        Me.cmdSend.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSend.Location = New System.Drawing.Point(103, 611)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(75, 23)
        Me.cmdSend.TabIndex = 144
        Me.cmdSend.Text = "Send"
        Me.cmdSend.UseVisualStyleBackColor = False
        '
        'rtbReceived
        '
        Me.rtbReceived.Location = New System.Drawing.Point(472, 1505)
        Me.rtbReceived.Name = "rtbReceived"
        Me.rtbReceived.Size = New System.Drawing.Size(123, 16)
        Me.rtbReceived.TabIndex = 145
        Me.rtbReceived.TabStop = False
        Me.rtbReceived.Text = ""
        Me.rtbReceived.Visible = False
        '
        'tmrSerialMonitorTerminal
        '
        Me.tmrSerialMonitorTerminal.Interval = 10
        '
        'ledTTLr15
        '
        Me.ledTTLr15.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr15.Location = New System.Drawing.Point(467, 84)
        Me.ledTTLr15.Name = "ledTTLr15"
        Me.ledTTLr15.OffColor = System.Drawing.Color.Black
        Me.ledTTLr15.Size = New System.Drawing.Size(28, 28)
        Me.ledTTLr15.TabIndex = 197
        '
        'ledTTLr14
        '
        Me.ledTTLr14.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledTTLr14.Location = New System.Drawing.Point(444, 84)
        Me.ledTTLr14.Name = "ledTTLr14"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
