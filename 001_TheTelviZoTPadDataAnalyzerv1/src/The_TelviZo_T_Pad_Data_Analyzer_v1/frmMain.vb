' Declares the main Windows Forms window as a designer-marked class. Its fields hold the menu
' items, toolbar buttons, status strip parts, dialog, timers, serial port, web browser, labels,
' text boxes and buttons the window shows, along with a few private strings and integers for
' received text, version numbers, counters and widths. Every control field is Friend and
' WithEvents, so any handler in this class can bind to its events with a Handles clause, and
' reassigning the field moves those bindings to the new object. The imports bring in the FarPoint
' Spread and Chart namespaces, compression, printing and threading. They also import the Color,
' Char and EnhancedColorComboBoxCellType types themselves, so their shared members can be named
' without qualification, and a bare name may resolve to one of those members.
Imports System.IO.Compression
Imports System.Drawing.Printing
Imports FarPoint.Win.Chart
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports System.Drawing.Color
Imports System.Char
Imports System.Threading
Imports FarPoint.Win.Spread.CellType.EnhancedColorComboBoxCellType
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds non-visual components under the Windows Forms designer convention. Unlike the control
    ''' fields it is Private and not WithEvents, so no Handles clause can target events through it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolTip is a provider component: it shows no text of its own, and each control's tip text
    ''' is registered on this one object against that control.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' This label and lblStatusBarText are separate status labels of the same type, so text written
    ''' to one does not appear in the other.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A StatusStrip is only a container; its labels and progress bar are declared as their own
    ''' fields, and hiding the strip hides all of them together.
    ''' </summary>
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The top-level menu bar. Menu item fields declared here can sit at any depth under it, and
    ''' their Click events fire however deeply they are nested.
    ''' </summary>
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStatusBarText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AboutHardwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The serial port raises DataReceived on a secondary thread, not the UI thread. Any handler
    ''' that writes to controls such as rtbReceived, or to the text fields below, runs off the UI
    ''' thread unless it marshals the call back with Invoke or BeginInvoke.
    ''' </summary>
    Friend WithEvents comPort As System.IO.Ports.SerialPort
    ''' <summary>
    ''' A ToolStripProgressBar clamps nothing by itself. Setting Value outside Minimum..Maximum
    ''' throws ArgumentOutOfRangeException, so with the default 0..100 range a value of 101 fails.
    ''' </summary>
    Friend WithEvents prgProgressBar As System.Windows.Forms.ToolStripProgressBar
    ''' <summary>
    ''' The tool strip holding the toolbar buttons declared below. Its buttons are independent
    ''' objects from the menu items with similar names, so each raises its own Click.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' ShowDialog on this dialog blocks until the user closes it. FileName holds the chosen path
    ''' only when the result is DialogResult.OK.
    ''' </summary>
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CopyRawDataToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyRawDataSpreadsheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyLineByLineAnalysisToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyOscilloscpePlotToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportRawDataToTABFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportLineByLineAnalysisToTABFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportOscilloscopePlotToImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Windows Forms timers tick through the UI message loop, so Tick handlers may touch controls
    ''' directly but stall the window while they run. A timer does nothing until Enabled is set or
    ''' Start is called.
    ''' </summary>
    Friend WithEvents tmrSTM As System.Windows.Forms.Timer
    Friend WithEvents ShowMeHowToUseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelfValidateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputLineCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbbOutputLineCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SensorCheckUtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SensorThresholdManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FormatJALROTECMemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetARMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DEBUGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DigitalStimulusCaptureDSCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventGenerationEGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DigitalStimulusCaptureAndResponseDSCARToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EventGenerationPulseTrainEGPTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DigitalStimulusResponseEchoDSREToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DSCToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EGToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DSCARToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EGPTToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DSREToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SCUToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents STMToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DebugToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ResetToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OptionsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProofToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SelfCertifyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelfCertifyWithTheProofRepositoryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCursorA As System.Windows.Forms.Label
    Friend WithEvents lblCursorB As System.Windows.Forms.Label
    Friend WithEvents lblMeasure As System.Windows.Forms.Label
    Friend WithEvents SetSensorThresholdsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaptureTimingDataWithDigitalStimulsCaptureDSCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerateEventsWithEventGenerationEGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimulateAHumanStimulusReponseWithMillisecondAccuracyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelfValidateMyExperimentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseTheProofRepositoryToSelfCertifyMyStudyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckInputLinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckOutputLinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseTheSensorCheckUtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetProgramOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GenerateAnUnlimitedNumberOfEventsWithEventGenerationPulseTrainEGPTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RespondToAnUnlimitedNumberOfEventsWithDigitalStimulusResponseEchoDSTREToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KnowWhatICanUseValdeFenForToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActiveModuleSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ActiveModuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CRTTFTCorrectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlockOpto1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlockOpto2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlockOpto3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlockOpto4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshesBlockedOnAllOptosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlushUSBBufferToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JALROTECMemoryDiagnosticCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultPositonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A RichTextBox keeps all its text in memory. Appending without ever clearing makes it grow
    ''' for as long as text keeps arriving.
    ''' </summary>
    Friend WithEvents rtbReceived As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' This timer, like the other Windows Forms timers here, ticks on the UI thread. A tick
    ''' arriving while a long handler still runs is delayed, not run concurrently.
    ''' </summary>
    Friend WithEvents tmrRAMCheck As System.Windows.Forms.Timer
    ''' <summary>
    ''' Ticks only while enabled. If its handler stops the timer, a single run happens per Start.
    ''' </summary>
    Friend WithEvents tmrFormatCheck As System.Windows.Forms.Timer
    Friend WithEvents CopyNotesToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' WebBrowser navigation is asynchronous: Navigate returns at once, and the page content is
    ''' only available once DocumentCompleted has been raised.
    ''' </summary>
    Friend WithEvents wwwUpdateCheck As System.Windows.Forms.WebBrowser
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Declared as a ToolStripButton despite its name, so it is clickable and raises Click like the
    ''' other toolbar buttons.
    ''' </summary>
    Friend WithEvents ToolStripLabel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LabelJALROTECInputOutputLinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Another UI-thread timer. Its interval counts from when it is started, not from when the form
    ''' is shown.
    ''' </summary>
    Friend WithEvents tmrUpdateCheck As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Plain text boxes accept any user edit unless ReadOnly is set, so text read back from this
    ''' field or txtPCVer may not be what the code last wrote.
    ''' </summary>
    Friend WithEvents txtARMVer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPCVer As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A UI-thread timer. Because its ticks go through the message loop, a tick can only arrive
    ''' once the message loop is running.
    ''' </summary>
    Friend WithEvents tmrStartup As System.Windows.Forms.Timer
    ''' <summary>
    ''' A toolbar button alongside a menu item of similar name. Each has its own Click event, so an
    ''' action reachable from both needs a handler bound to each.
    ''' </summary>
    Friend WithEvents SummaryReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents SummaryReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MicrophoneSmoothingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mic1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mic2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BothMicsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogicAnalyserLineWidthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlotWidth1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlotWidth2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlotWidth3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogicAnalyserBackgroundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursorThicknessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursorWidth1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursorWidth2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursorWidth3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlotBlackDefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlotWhiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PSRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RoboticKeyActuatorCalibrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents JALROTECEliteExtensionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DigitalStimulusCaptureDSCToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyRawTTLeDataToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyRawTTLeSpreadsheetToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportRawTTLeDataToTABFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyCombinedRawDataToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A TextBox's MaxLength defaults to 32767 characters for typed input; text assigned through
    ''' the Text property is not cut to that limit.
    ''' </summary>
    Friend WithEvents txtSourceRawData As System.Windows.Forms.TextBox
    Friend WithEvents EventGenerationPulseTrainEGPTToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliteDigitalStimulusCaptureAndResponseDSCARToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliteEventGenerationEGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DigitalStimulusResponseEchoDSREToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A standard button. Its Click also fires when it is the form's AcceptButton and Enter is
    ''' pressed, or when it has focus and Space is pressed.
    ''' </summary>
    Friend WithEvents cmdDebug As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CurrentOperatingModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BBTKV2EntryProToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BBTKV2EliteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MBBTKToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimestampToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MBBTKToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TEMToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EventMarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EMToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EliteExtensionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliteInputLineCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliteOutputLineCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BBTKV2EntryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAllRawDataToTXTFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents AutomaticallySetOptoThresholdsASOTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckSerialSpeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A UI-thread timer. Any timing measured from inside its Tick handler includes the delay of
    ''' the message loop, which is coarse, often in the tens of milliseconds.
    ''' </summary>
    Friend WithEvents tmrVCOMLatencyCheck As System.Windows.Forms.Timer
    Friend WithEvents TestVisualStimulusRTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A toolbar button with its default designer name. Its role comes only from the handler bound
    ''' to its Click.
    ''' </summary>
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Dim at class level makes this a Private field. It starts as Nothing, not as an empty string:
    ''' the &amp; operator and Len treat Nothing as empty, so Len(strBuffer) is 0, but
    ''' strBuffer.Length throws NullReferenceException until something is assigned.
    ''' </summary>
    Dim strBuffer As String
    ''' <summary>
    ''' Starts at 0. Integer tops out at 2,147,483,647, and with the default Visual Basic overflow
    ''' checking, adding 1 past that throws OverflowException instead of wrapping.
    ''' </summary>
    Dim intBytesReceived As Integer
    ''' <summary>
    ''' Like every String field here, this starts as Nothing. Member calls on it fail until it is
    ''' assigned, while String.IsNullOrEmpty returns True for it.
    ''' </summary>
    Dim strHTML As String
    ''' <summary>
    ''' This field and intARMServerVersion both start at 0, so any comparison made before they are
    ''' assigned compares against 0.
    ''' </summary>
    Dim intPCServerVersion As Integer
    Dim intARMServerVersion As Integer
    ''' <summary>
    ''' Starts at 0 and keeps its value between calls, because it is a field and not a local. Any
    ''' count-up logic sees the value left by earlier runs unless it is reset to 0 first.
    ''' </summary>
    Dim intUpdateServerWaitCount As Integer
    ''' <summary>
    ''' Starts as Nothing. Concatenating onto it with &amp; yields just the appended text, because
    ''' Nothing joins as an empty string.
    ''' </summary>
    Dim strUpdateMessage As String
    ''' <summary>
    ''' A form-lifetime counter starting at 0. Unlike a Static local, any method in the class can
    ''' read or reset it.
    ''' </summary>
    Dim intUpdateCount As Integer
    ''' <summary>
    ''' Starts as Nothing. Passing Nothing where a URL string is required, such as to
    ''' WebBrowser.Navigate, throws instead of navigating.
    ''' </summary>
    Dim strServerUpdateURL As String
    ''' <summary>
    ''' Starts as Nothing. Comparing it with = "" in Visual Basic is True while it is Nothing,
    ''' because VB string equality treats Nothing as empty.
    ''' </summary>
    Dim strServerPushMessage As String
    ''' <summary>
    ''' This and the three width fields below start at 0. Using them as sizes before assignment
    ''' gives zero-width results, for example a progress bar or label with Width 0 is invisible.
    ''' </summary>
    Dim intScreenWidth As Integer
    Dim intLabelWidth As Integer
    Dim intStatusTextWidth As Integer
    ''' <summary>
    ''' A zero or negative difference computed from these widths, such as 800 - 600 - 250 = -50,
    ''' cannot be used as a control Width.
    ''' </summary>
    Dim intProgressBarWidth As Integer
End Class
End Namespace
