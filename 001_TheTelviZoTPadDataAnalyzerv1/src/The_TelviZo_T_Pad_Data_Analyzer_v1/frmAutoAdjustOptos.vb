' Declares a Windows form's controls and state, builds it in its constructor and releases it in
' Dispose. Most controls repeat once for each of opto channels 1 to 4: a panel, adjust, save and
' manual buttons, an LED, a threshold spinner, and black, white and current-threshold labels. The
' form also holds a serial port, a status strip with a progress bar, a timer, a log box and a few
' class-level strings. Every control field is declared WithEvents, so event handlers declared with
' Handles clauses in any part of this partial class are attached when the control is assigned.
Option Explicit On

Imports System.Globalization.CultureInfo

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAutoAdjustOptos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the assembly reach these controls directly. WithEvents makes each
    ''' assignment to the field unhook the handlers from the old object and hook them to the new
    ''' one.
    ''' </summary>
    Friend WithEvents panOpto1 As System.Windows.Forms.Panel
    Friend WithEvents panOpto2 As System.Windows.Forms.Panel
    Friend WithEvents panOpto3 As System.Windows.Forms.Panel
    Friend WithEvents panOpto4 As System.Windows.Forms.Panel
    Friend WithEvents cmdAdjustOpto1 As System.Windows.Forms.Button
    Friend WithEvents cmdAdjustOpto2 As System.Windows.Forms.Button
    Friend WithEvents cmdAdjustOpto3 As System.Windows.Forms.Button
    Friend WithEvents cmdAdjustOpto4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdSaveOpto1 As System.Windows.Forms.Button
    Friend WithEvents cmdSaveOpto2 As System.Windows.Forms.Button
    Friend WithEvents cmdSaveOpto3 As System.Windows.Forms.Button
    Friend WithEvents cmdSaveOpto4 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' SerialPort raises DataReceived on a thread-pool thread, not the UI thread, so a handler that
    ''' updates these controls from received data has to marshal the call through Invoke or
    ''' BeginInvoke.
    ''' </summary>
    Friend WithEvents comPort As System.IO.Ports.SerialPort
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tooStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents prgRunTime As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows.Forms.Timer raises Tick on the UI thread, so its handler can touch the form's
    ''' controls without marshalling.
    ''' </summary>
    Friend WithEvents tmrStartInputLineCheck As System.Windows.Forms.Timer
    Friend WithEvents txtPotValue As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLog As System.Windows.Forms.CheckBox
    Friend WithEvents rtbReceived As System.Windows.Forms.RichTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents cmdDebug As System.Windows.Forms.Button
    ''' <summary>
    ''' These Led controls come from the National Instruments UI library rather than Windows Forms,
    ''' so the form needs that assembly referenced to load.
    ''' </summary>
    Friend WithEvents ledOpto3 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledOpto1 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledOpto2 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledOpto4 As NationalInstruments.UI.WindowsForms.Led
    ''' <summary>
    ''' The test-black button, the plain numOpto1 spinner and the set-and-check button exist only
    ''' for channel 1; channels 2 to 4 have no counterparts.
    ''' </summary>
    Friend WithEvents cmdTestBlackOpto1 As System.Windows.Forms.Button
    Friend WithEvents numOpto1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOpto1SetAndCheck As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents rtfInstructions As System.Windows.Forms.RichTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents savOpto3 As System.Windows.Forms.Label
    Friend WithEvents savOpto4 As System.Windows.Forms.Label
    Friend WithEvents savOpto1 As System.Windows.Forms.Label
    Friend WithEvents savOpto2 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal bounded by the control's Minimum and Maximum, so code
    ''' reading a threshold as an integer must convert it.
    ''' </summary>
    Friend WithEvents numOpto1Threshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents numOpto2Threshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents numOpto3Threshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents numOpto4Threshold As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Despite the txt prefix, these are Labels, not TextBoxes, so the user cannot type in them and
    ''' code sets their Text.
    ''' </summary>
    Friend WithEvents txtOpto1White As System.Windows.Forms.Label
    Friend WithEvents txtOpto1Black As System.Windows.Forms.Label
    Friend WithEvents txtCurentOpto1Threshold As System.Windows.Forms.Label
    Friend WithEvents txtCurentOpto2Threshold As System.Windows.Forms.Label
    Friend WithEvents txtCurentOpto3Threshold As System.Windows.Forms.Label
    Friend WithEvents txtCurentOpto4Threshold As System.Windows.Forms.Label
    Friend WithEvents txtOpto2Black As System.Windows.Forms.Label
    Friend WithEvents txtOpto2White As System.Windows.Forms.Label
    Friend WithEvents txtOpto3Black As System.Windows.Forms.Label
    Friend WithEvents txtOpto3White As System.Windows.Forms.Label
    Friend WithEvents txtOpto4Black As System.Windows.Forms.Label
    Friend WithEvents txtOpto4White As System.Windows.Forms.Label
    ''' <summary>
    ''' The sav labels and the cur labels further down are paired by name for opto 1 to 4, audio out
    ''' 1 and 2, and audio in 1 and 2.
    ''' </summary>
    Friend WithEvents savAudioOut1 As System.Windows.Forms.Label
    Friend WithEvents savAudioOut2 As System.Windows.Forms.Label
    Friend WithEvents savAudioIn1 As System.Windows.Forms.Label
    Friend WithEvents savAudioIn2 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents curOpto4 As System.Windows.Forms.Label
    Friend WithEvents curOpto3 As System.Windows.Forms.Label
    Friend WithEvents curOpto2 As System.Windows.Forms.Label
    Friend WithEvents curOpto1 As System.Windows.Forms.Label
    Friend WithEvents curAudioOut2 As System.Windows.Forms.Label
    Friend WithEvents curAudioOut1 As System.Windows.Forms.Label
    Friend WithEvents curAudioIn2 As System.Windows.Forms.Label
    Friend WithEvents curAudioIn1 As System.Windows.Forms.Label
    Friend WithEvents cmdUseYourDefaults As System.Windows.Forms.Button
    Friend WithEvents cmdManualOpto1 As System.Windows.Forms.Button
    Friend WithEvents cmdManualOpto2 As System.Windows.Forms.Button
    Friend WithEvents cmdManualOpto3 As System.Windows.Forms.Button
    Friend WithEvents cmdManualOpto4 As System.Windows.Forms.Button

#Region "--- Class Level Declarations ---"

    ''' <summary>
    ''' Dim at class level declares a Private field. The strings start as Nothing and the integer
    ''' starts at 0 until code assigns them.
    ''' </summary>
    Dim strBuffer As String
    Dim intStopCharPos As Integer
    Dim strLastPot As String
    Dim strLastPotSelected As String
    ''' <summary>
    ''' Unlike the other fields, this one is Public, so any code holding a reference to the form can
    ''' read or overwrite it.
    ''' </summary>
    Public strLastARMData As String

#End Region

    ''' <summary>
    ''' Until InitializeComponent runs, every control field is still Nothing. Any extra setup added
    ''' here must therefore come after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form disposes its handle and child controls even
        ' if disposing the component container throws.
        Try
            ' disposing is False when the call comes from the finalizer, and managed objects must
            ' not be touched then. components is Nothing if no container was created, so both
            ' checks guard this call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal runs last, after this class's own components are released,
            ' and it must run on both the explicit and the finalizer paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
