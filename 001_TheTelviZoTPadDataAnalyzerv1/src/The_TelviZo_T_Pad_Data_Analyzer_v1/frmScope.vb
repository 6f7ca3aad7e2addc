' Declares the state and controls of a scope form that plots data on National Instruments graphs:
' a scatter graph with a cursor, twenty scatter plots and a second pair of axes, plus a waveform
' graph with two waveform plots. The fields fall into groups: highlight tracking for spreadsheet
' cells and cursors A and B, onset and offset checks, and page and block counters for stepping
' through a large sample buffer. The constructor builds the controls first and then a random
' generator, and Dispose releases the designer component container before the base form.
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms
Imports System.Windows.Forms.Form
Imports System.Drawing.Imaging
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScope
    Inherits System.Windows.Forms.Form

    Private intHighlightDataOnsetCol As Integer
    Private intHighlightDataElapsed As Integer
    Private intHighlightDataFromSpreadsheet As Integer
    Private strHighlightDataFromSpreadsheet As String
    Private intHighlightedDataLastValueInSpreadsheet As Integer
    Private intHighlightedDataCurrentValueInSpreadsheet As Integer
    Private intHighlightedMidpoint As Integer
    Private booHighlightedDataFound As Boolean
    Private intHighlightedLastRow As Integer 'Variable for storing last row of data highlighted
    Private intHighlightedLastCol As Integer
    ''' <summary>
    ''' Cursor A and cursor B each keep their own last highlighted row and column, separate from the
    ''' general last row and column pair above.
    ''' </summary>
    Private intHighlightedLastRowCursorA As Integer
    Private intHighlightedLastColCursorA As Integer
    Private intHighlightedLastRowCursorB As Integer
    Private intHighlightedLastColCursorB As Integer
    Private colHighlightedLineColor As Object
    Private intCursorLastSelected As Integer

    Dim intPlotDataOnset As Integer
    Dim intPlotDataOffset As Integer
    Dim intPlotLineMin As Integer
    Dim intPlotLineMax As Integer

    Dim intScopeWindowSize As Integer

    ''' <summary>
    ''' The number is the upper bound, not the length, so the buffer holds 900001 samples at indices
    ''' 0 through 900000, and any index past 900000 throws IndexOutOfRangeException.
    ''' </summary>
    Dim data(900000) As Double
    Dim lngOnDivPosition As Long = 0
    Dim lngOffDivPosition As Long = 0
    Dim lngOnsetCheck As Long
    Dim lngOffsetCheck As Long
    Dim dblOnsetCheckA As Double
    Dim dblOffsetCheckA As Double
    Dim intNotJitteringSample As Integer


    Dim intBlockSize As Integer
    Dim intStartTime As Integer
    Dim intStopTime As Integer
    Dim intDataBlockCount As Integer
    Dim intDataPageCount As Integer
    Dim intStartDataIndex As Integer
    Dim intLengthOfData As Integer
    Dim intStartXOriginAt As Integer
    Dim intIncrementXAxisBy As Integer
    ''' <summary>
    ''' Page and block counters start at 1, so a freshly opened form has one page and one block, and
    ''' the first of each is current; numbering is one-based.
    ''' </summary>
    Dim intNoOfPages As Integer = 1
    Dim intCurrentPage As Integer = 1
    Dim intNoOfBlocks As Integer = 1
    Dim intCurrentBlock As Integer = 1
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new instance to a
    ''' field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents cmdCustomEpoch As System.Windows.Forms.Button
    Friend WithEvents ScatterGraph As NationalInstruments.UI.WindowsForms.ScatterGraph
    Friend WithEvents XyCursor1 As NationalInstruments.UI.XYCursor
    Friend WithEvents ScatterPlot1 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents XAxis2 As NationalInstruments.UI.XAxis
    Friend WithEvents YAxis2 As NationalInstruments.UI.YAxis
    Friend WithEvents ScatterPlot2 As NationalInstruments.UI.ScatterPlot
    Private intCursorXDefault As Integer
    Private rnd As Random
    Dim booFirstPlotAtGivenViewSize As Boolean = True
    Dim intDataPointCounter As Integer
    Dim intXYDataCounter As Integer
    Friend WithEvents ScatterPlot3 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot4 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot5 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot6 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot7 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot8 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot9 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot10 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot11 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot12 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot13 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot14 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot15 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot16 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot17 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot18 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot19 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot20 As NationalInstruments.UI.ScatterPlot

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdScopeNextBlock As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents sampleWaveformGraph As NationalInstruments.UI.WindowsForms.WaveformGraph
    Friend WithEvents waveformPlot1 As NationalInstruments.UI.WaveformPlot
    Friend WithEvents waveformPlot2 As NationalInstruments.UI.WaveformPlot

    Public Sub New()
        InitializeComponent()
        ' Random() with no seed takes its seed from the system clock, so its sequence differs
        ' between runs; it is created only after InitializeComponent has built the controls.
        rnd = New Random()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call, where disposing is True, releases the component
        ' container; a finalizer call skips managed objects, and a container that is Nothing is
        ' left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's Dispose runs in every case, so the form's own resources are released
        ' whether or not the container was.
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
