' Holds the control references and private state of the main Windows Forms window, plus two native
' timing functions from Kernel32. Every control is a Friend WithEvents field, so event handlers in
' the class can bind to it with a Handles clause. The plain Private fields carry counters, flags,
' text buffers and timestamps from one event to the next. Because the class is Partial, all these
' members belong to the single frmMain type, and any of its methods share them. Option Explicit On
' requires a declaration for every name used in the class.
Option Explicit On
Imports NationalInstruments
Imports NationalInstruments.UI
Imports System.IO
Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Drawing.Printing
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents Button93 As System.Windows.Forms.Button
    ''' <summary>
    ''' No control is created on these lines, so each button field stays Nothing until it is
    ''' assigned, and reading one before that throws NullReferenceException.
    ''' </summary>
    Friend WithEvents Button92 As System.Windows.Forms.Button
    Friend WithEvents Button91 As System.Windows.Forms.Button
    Friend WithEvents Button90 As System.Windows.Forms.Button
    Friend WithEvents Button89 As System.Windows.Forms.Button
    Friend WithEvents Button88 As System.Windows.Forms.Button
    Friend WithEvents Button87 As System.Windows.Forms.Button
    ''' <summary>
    ''' Declared as a Label, so whatever it shows is only its Text string, and that text is not read
    ''' back as a number anywhere here.
    ''' </summary>
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents Button86 As System.Windows.Forms.Button
    Friend WithEvents Button85 As System.Windows.Forms.Button
    Friend WithEvents Button84 As System.Windows.Forms.Button
    Friend WithEvents Button83 As System.Windows.Forms.Button
    Friend WithEvents Button82 As System.Windows.Forms.Button
    Friend WithEvents Button81 As System.Windows.Forms.Button
    Friend WithEvents Button80 As System.Windows.Forms.Button
    Friend WithEvents Button79 As System.Windows.Forms.Button
    Friend WithEvents Button78 As System.Windows.Forms.Button
    Friend WithEvents Button77 As System.Windows.Forms.Button
    Friend WithEvents Button76 As System.Windows.Forms.Button
    Friend WithEvents Button75 As System.Windows.Forms.Button
    Friend WithEvents Button74 As System.Windows.Forms.Button
    Friend WithEvents Button73 As System.Windows.Forms.Button
    Friend WithEvents Button72 As System.Windows.Forms.Button
    Friend WithEvents Button71 As System.Windows.Forms.Button
    Friend WithEvents Button70 As System.Windows.Forms.Button
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents Button67 As System.Windows.Forms.Button
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents Button62 As System.Windows.Forms.Button
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button54 As System.Windows.Forms.Button
    Friend WithEvents Button53 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button106 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' chkTTLr1 and chkTTLr8 through chkTTLr14 are separate CheckBox fields with no array linking
    ''' them, so code that walks them must name each one.
    ''' </summary>
    Friend WithEvents chkTTLr1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTTLr14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTTLr13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTTLr12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTTLr11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTTLr10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTTLr9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTTLr8 As System.Windows.Forms.CheckBox

    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkMode5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Led type comes from the imported NationalInstruments.UI.WindowsForms namespace rather
    ''' than System.Windows.Forms, so that library must be referenced for the form to build.
    ''' </summary>
    Friend WithEvents ledMode5Active As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSaveRTLFile As System.Windows.Forms.Button
    Friend WithEvents chkMode4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ledMode4Active As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents cmdUploadAgain As System.Windows.Forms.Button
    Friend WithEvents cmdResetMode4Timer As System.Windows.Forms.Button
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler may touch controls
    ''' directly, but any long work in Tick freezes the window.
    ''' </summary>
    Friend WithEvents tmrFlashLED As System.Windows.Forms.Timer
    Friend WithEvents cmdResetMode5Timer As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdReadTimer As System.Windows.Forms.Button
    Friend WithEvents ShowCurrentModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonShowCurrentMode As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdX As System.Windows.Forms.Button
    Friend WithEvents cmdMode1 As System.Windows.Forms.Button
    Friend WithEvents cmdMode2 As System.Windows.Forms.Button
    Friend WithEvents cmdMode3 As System.Windows.Forms.Button
    Friend WithEvents cmdMode4 As System.Windows.Forms.Button
    Friend WithEvents cmdMode5 As System.Windows.Forms.Button
    Friend WithEvents cmdMode6 As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' Both port fields are TextBoxes, so a numeric port value must be formatted into Text or
    ''' parsed out of it, and parsing can fail on empty or non-numeric input.
    ''' </summary>
    Friend WithEvents txtPortOutValue As System.Windows.Forms.TextBox
    Friend WithEvents txtPortInValue As System.Windows.Forms.TextBox
    Friend WithEvents grpMode6PortValues As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents cmdCopySend As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonAuto As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum, so using it as a
    ''' whole-number gap needs an explicit conversion.
    ''' </summary>
    Friend WithEvents numGapBetweenBytes As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents InstallationGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuickStartGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator

    'Opto Calibration Vars:
    Private Ctr1 As Long
    ''' <summary>
    ''' Ctr2 and Freq are Long, which is 64-bit in VB.NET and matches the ByRef Long parameters of
    ''' the Kernel32 declarations below, so they can be passed straight to those functions.
    ''' </summary>
    Private Ctr2 As Long
    ''' <summary>
    ''' Counts per second from QueryPerformanceFrequency. For example, with Freq = 10,000,000 and
    ''' Ctr2 − Ctr1 = 25,000, the elapsed time is 25,000 / 10,000,000 = 0.0025 s, or 2.5 ms.
    ''' </summary>
    Private Freq As Long


    ''' <summary>
    ''' A Double keeps fractional milliseconds that integer division of counter ticks would drop.
    ''' </summary>
    Private dblElapsedTime As Double
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string. VB's &amp; operator and Len treat
    ''' Nothing as empty, but calling .Length on it throws.
    ''' </summary>
    Private strBufferTemp As String
    Private intOptoRequestBlacks As Integer
    Private intOptoRequestWhites As Integer
    Private strCommandFeedback As String
    Private intOptoRequestBlacksCount As Integer
    Private intOptoRequestWhitesCount As Integer
    Private intOptoRequestTCount As Integer
    ''' <summary>
    ''' A one-character history like this starts as Nothing, so the first comparison against it
    ''' cannot match a real character.
    ''' </summary>
    Private strLastChar As String
    '-----------------

    'Experiment Variables
    ''' <summary>
    ''' This is a plain Integer state. Nothing in its type limits it to the states the code
    ''' handles.
    ''' </summary>
    Private intExperimentState As Integer
    ''' <summary>
    ''' Shares its Double type with dblStimShownAtTime and dblKeydownTime, so differences between
    ''' them keep fractional time.
    ''' </summary>
    Private dblExperimentTime As Double
    ''' <summary>
    ''' Boolean fields default to False, so each flag here starts cleared when the form is
    ''' constructed.
    ''' </summary>
    Private booExperimentStateTriggered As Boolean
    Private intTrialCounter As Integer
    Private dblStimShownAtTime As Double
    Private booAcceptKeys As Boolean
    Private booAcceptKeysUp As Boolean
    Private dblKeydownTime As Double

    ''' <summary>
    ''' Spelled strtScratchPadData. Any reference must use that exact spelling, because Option
    ''' Explicit rejects undeclared names.
    ''' </summary>
    Private strtScratchPadData As String
    Private intScratchDataCount As Integer
    Private strOldBuffer As String
    Private intHIDKeyboardTestCount As Integer
    Private intExpKeyboardTestCount As Integer
    ''' <summary>
    ''' intBufferLength, intOldBufferLength and intDifferenceInInputLength all start at 0. VB's
    ''' default integer checking throws OverflowException past 2,147,483,647.
    ''' </summary>
    Private intBufferLength As Integer
    Private intOldBufferLength As Integer
    Private intDifferenceInInputLength As Integer
    Private strLastMode2Character As String

    ''' <summary>
    ''' The byte counter is an Integer starting at 0, so it counts from zero for the life of the
    ''' form unless it is reset.
    ''' </summary>
    Private intStreamByteCounter As Integer
    Private strByte As String
    Private strReceiveRTB As String
    ''' <summary>
    ''' Stored as Long, while intStopCharPos2 is Integer. String indexes in .NET are Integer, so a
    ''' Long position must be narrowed before it is used to index text.
    ''' </summary>
    Private lngReceiveRTBLength As Long
    Private lngStopCharPos As Long
    Private lngLastStopCharPos As Long
    Private strLastXIDCommand As String
    Private strLastXIDCommandPortNumber As String
    Private strLastXIDCommandInputAction As String
    Private strLastXIDCommandInputNumber As String
    ''' <summary>
    ''' A millisecond timestamp kept as Long. lngLastXIDmSTimeStampInMicroSeconds below holds the
    ''' same kind of value at a finer unit.
    ''' </summary>
    Private lngLastXIDmSTimeStamp As Long
    Private booDebugging As Boolean
    ''' <summary>
    ''' intMode and intModeInReturn are plain Integers, so, as with intExperimentState, nothing in
    ''' their type restricts them to the mode buttons cmdMode1 through cmdMode6.
    ''' </summary>
    Private intMode As Integer
    Private intStopCharPos2 As Integer
    Private intModeInReturn As Integer

    'Timing Test Variables:
    Private intTimingTestCounter As Integer
    ''' <summary>
    ''' intTTCycles and intCycleMS start at 0, so any division by them before assignment throws
    ''' DivideByZeroException for Integer operands.
    ''' </summary>
    Private intTTCycles As Integer
    Private intCycleMS As Integer
    Private booSingleTap As Boolean
    Private booDoubleTap As Boolean
    Private booTTLCalibration As Boolean
    Private strTTLCalibration As String
    Private strDoubleTap As String
    Private intDoubleTap As Integer
    ''' <summary>
    ''' A Double, so fractional factors survive multiplication without rounding to whole numbers.
    ''' </summary>
    Private dblPICFactor As Double
    Private booDoubleTapQPC As Boolean
    ''' <summary>
    ''' Holds whole milliseconds only; a delay of 1.5 ms cannot be represented here.
    ''' </summary>
    Private intTimingDelayInMs As Integer
    Private booPICLatencyTest As Boolean
    Private intResetCounter As Integer
    Private strBytesReceived As String
    Private intBytesReceived As Integer
    Private strMessageText As String
    Private strRTFFile As String
    Private booAutoSettingOptos As Boolean
    ''' <summary>
    ''' A Long holds microsecond counts far beyond Integer's limit of 2,147,483,647, which is about
    ''' 35.8 minutes of microseconds.
    ''' </summary>
    Private lngLastXIDmSTimeStampInMicroSeconds As Long
    Private strDialogText As String
    Private intSerialCommandCounter As Integer
    Private intRemainder As Integer
    Private intInputPortValue As Integer
    ''' <summary>
    ''' The field is named file and stays Nothing until a StreamWriter is opened. A StreamWriter
    ''' buffers text, so written lines reach disk only on Flush, Close or Dispose.
    ''' </summary>
    Private file As System.IO.StreamWriter
    Private strTodaysDate As String
    ''' <summary>
    ''' A Char is one UTF-16 code unit, not a byte, and its default value is Chr(0).
    ''' </summary>
    Private chrBufferByteToCheck As Char
    Private intLFByteOffset As Integer
    Private intByteOffset As Integer
    ''' <summary>
    ''' The name keeps the spelling "Positon", and every reference must match it exactly.
    ''' </summary>
    Private intCurrentSerialByteBufferProcessingPositon As Integer


    ''' <summary>
    ''' The Declare binds to the Kernel32 export. The ByRef Long passes a pointer to a 64-bit slot
    ''' that receives the current tick count, and a nonzero return means the call succeeded.
    ''' </summary>
    Public Declare Function QueryPerformanceCounter Lib "Kernel32" (ByRef X As Long) As Short
    ''' <summary>
    ''' Reports the counter's ticks per second, which stays fixed while the system runs, so reading
    ''' it once is enough to convert every later tick difference into seconds.
    ''' </summary>
    Public Declare Function QueryPerformanceFrequency Lib "Kernel32" (ByRef X As Long) As Short

End Class
