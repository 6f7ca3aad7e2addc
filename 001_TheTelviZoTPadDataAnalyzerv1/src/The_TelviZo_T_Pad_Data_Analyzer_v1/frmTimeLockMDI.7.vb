#Region "Imports"

Imports System.Diagnostics
Imports System.Threading
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Chart

Imports System.Drawing
Imports System.Threading.Thread
Imports System
Imports System.Runtime.InteropServices

Imports FarPoint.CalcEngine
Imports FarPoint.Excel


#End Region

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmTimeLockMDI
    Inherits System.Windows.Forms.Form


#Region "Delarations"
    'The following variables that are defined as Public are global and can be changed/read from other forms
    'Warning: Global variables should be kept to a minimum and where alternative methods of parsing data are available these should
    'be perform otherwise the program will eventually become too complex to debug and/or develop/maintain
    ''' <summary>
    ''' A reference to the current Process object used to access memory utilisation on the current machine
    ''' </summary>
    ''' <remarks>Generally used to access current RAM being used by this software</remarks>
    Dim proc As Process = Process.GetCurrentProcess()
    ''' <summary>
    ''' Stores the values of the low thresholds the transitin the PSUR laser has to cross so that a change in state is detected
    ''' </summary>
    ''' <remarks>One index for each button</remarks>
    Public intPSLDownThresholds(5) As Integer
    ''' <summary>
    ''' Stores the values of the high thresholds the transitin the PSUR laser has to cross so that a change in state is detected
    ''' </summary>
    ''' <remarks>One index for each button</remarks>
    Public intPSLUpThresholds(5) As Integer
    ''' <summary>
    ''' Array of booleans that indicates which channels on the TPad have physical cables connected to the buttons
    ''' (and hence active)
    ''' </summary>
    ''' <remarks>Normally 6 but options for 4, 2 and 1 button implemented</remarks>
    Public booButtonsInstalled(5) As Boolean
    ''' <summary>
    ''' Declared upper bound 5 gives six elements, indexes 0 to 5, one per button, matching the
    ''' threshold and booButtonsInstalled arrays.
    ''' </summary>
    Public strPSLHIDCharsToOutput(5) As String
    ''' <summary>
    ''' Upper bound 2 gives three elements, indexes 0 to 2.
    ''' </summary>
    Public strPSLHIDEventMarkCharsToOutput(2) As String
    Public intPSLTAREValues(5) As Integer
    Public intPSLCalibrationValues(5) As Integer
    ''' <summary>
    ''' Stores a reference to the PerformanceCounter used to measure current CPU usage on the machine
    ''' </summary>
    ''' <remarks>Useful to check overall load on the machine</remarks>
    Dim cpuCounter As PerformanceCounter

#End Region

    ''' <summary>
    ''' InitializeComponent has to run first because it creates every control field declared above.
    ''' Any code that uses them must come after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' "_Total" sums all processors, so this reads overall machine load, not just this process.
        ' A rate counter needs two samples, so the first NextValue call returns 0.
        cpuCounter = New PerformanceCounter()
        cpuCounter.CategoryName = "Processor"
        cpuCounter.CounterName = "% Processor Time"
        cpuCounter.InstanceName = "_Total"
    End Sub

    Public Sub ShowWaitCursor()
        'Sets the Wait/busy cursor to be shown
        UseWaitCursor = True
        ' UseWaitCursor covers this form and its child controls, and setting Cursor as well covers
        ' the form's own surface.
        Cursor = Cursors.WaitCursor
        ' DoEvents lets the new cursor paint before a long task blocks the UI thread, but it also
        ' runs any queued clicks or key presses, so a menu handler can be re-entered while the
        ' busy cursor is showing.
        Application.DoEvents()
    End Sub

    Public Sub ShowCursor()
        'Restores the normal mouse cursor
        UseWaitCursor = False
        Cursor = Cursors.Default
        ' DoEvents repaints the normal cursor right away. Every ShowWaitCursor call needs a
        ' matching call here, or the wait cursor stays on the form and all its child controls.
        Application.DoEvents()
    End Sub
    Private Sub frmTimeLockMDI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' MdiParent must be set before Show, otherwise each form opens as a separate top-level
        ' window instead of inside this frame.
        frmTPadDataMDI.MdiParent = Me
        frmExpGenDataMDI.MdiParent = Me

        frmTPadDataMDI.Show()
        frmExpGenDataMDI.Show()
        'Place Raw Data to be shown in tile horizontal format
        Me.LayoutMdi(MdiLayout.TileHorizontal)

        'Relabel first column of Raw Data Sheet
        Relabel_Raw_Data()

    End Sub
End Class
End Namespace
