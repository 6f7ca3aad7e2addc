' Holds the designer-managed half of an MDI parent form: its menu, toolbar, status-bar and timer
' controls, plus form-level file readers and writers, scratch strings, line counters and PSL
' settings flags. Because they are fields, these values persist between method calls on the same
' form instance. Dispose releases the designer's component container and then always hands off to
' the base form's cleanup.
Imports System.IO

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTimeLockMDI
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and reassigning a field moves those
    ''' bindings to the new instance; Friend exposes each control to the whole assembly.
    ''' </summary>
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToCSVFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatusBar As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatusUpdate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents prgProgressBar As System.Windows.Forms.ToolStripProgressBar
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch status-bar
    ''' items such as the progress bar without marshaling calls.
    ''' </summary>
    Friend WithEvents tmrHideProgressBar As System.Windows.Forms.Timer
    Friend WithEvents OpenPSURPLFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tooToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonTimeLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripGraph As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyExperimentDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyPSURPLogTimelockedDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportExperimentSpreadsheetToTABToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimelockExperimentDataToPSURPLogFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportExperimentSpreadsheetToExcelFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DefaultPositonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonOpenPSLFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonOpenExperimentFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertPSLFileToTABFiletxtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblRAMCPU As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdDebug As System.Windows.Forms.Button

    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic, so this field and those below are visible only
    ''' inside this class.
    ''' </summary>
    Dim strStartupPath As String

    'Set PSL files and TAB folder input file stream
    Dim filPSLFile As StreamReader
    ''' <summary>
    ''' These readers are fields rather than locals, so an open stream and its read position survive
    ''' from one method call to the next.
    ''' </summary>
    Dim filPSLFile2 As StreamReader
    Dim filCSVFile As StreamReader

    'Set TAB files output file stream
    Dim filTMPFile As StreamWriter

    'Set Temporary strings
    Dim strPSLTemp As String
    Dim strOldPSLTemp As String
    Dim strCSVTemp As String
    Dim strTLFTemp As String

    'Set Temporary Integers
    Dim lngPSLFileLineCounter As Long
    ''' <summary>
    ''' Unlike the Long PSL line counter, these counters are 32-bit, so incrementing past
    ''' 2,147,483,647 raises an OverflowException under Visual Basic's default checked arithmetic.
    ''' </summary>
    Dim intCSVFileLineCounter As Integer
    Dim intTLFFileLineCounter As Integer

    'Create a file to write to
    Dim file As StreamWriter

    'PAM PSL Firmware version
    Dim strPSLFirmwareVersion As String
    ''' <summary>
    ''' Until assigned, this Integer reads 0 and each Boolean below reads False, so an unset flag
    ''' reads the same as one that was explicitly disabled.
    ''' </summary>
    Dim intPSLCalibrationWeight As Integer
    Dim booPSLConstantlyStreamEnabled As Boolean
    Dim booPSLStreamOnlyWhenThresholdReachedEnabled As Boolean
    Dim booPSLTTLOutputsEnabled As Boolean
    Dim booPSLLEDOuputsEnabled As Boolean
    Dim booPSLTTLEventMarkersToHIDEnabled As Boolean

    'Number of PSL log data rows
    Dim lngDataRows As Long

    ''' <summary>
    ''' Until assigned, this String is Nothing, not an empty string.
    ''' </summary>
    Dim strTABFilename As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' disposing is False when the call comes from finalization, where other managed
            ' objects must not be touched; components is Nothing if the designer never created a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base Form release its own window handle and child
            ' controls in the same mode.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
