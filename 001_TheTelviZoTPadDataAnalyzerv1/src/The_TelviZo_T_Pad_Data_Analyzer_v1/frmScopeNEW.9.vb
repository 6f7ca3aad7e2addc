' Declares the controls and per-form state for a form built around a scatter graph with twenty
' plot fields, cursors, knobs, a statistics list and a context menu. The constructor builds the
' controls, and Dispose releases the component container before handing off to the base form. Each
' control field is WithEvents, so any method with a Handles clause on one of them receives that
' control's events. The class is Partial, so these declarations combine with the class's other
' declarations into a single form type.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmScopeNEW
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the field is WithEvents, assigning a new graph instance moves any Handles-bound
    ''' handlers to that instance.
    ''' </summary>
    Friend WithEvents ScatterGraph As NationalInstruments.UI.WindowsForms.ScatterGraph
    Friend WithEvents XYCursor As NationalInstruments.UI.XYCursor
    ''' <summary>
    ''' There is one field per plot, ScatterPlot1 through ScatterPlot20, and no array, so code that
    ''' walks the plots must name each field. A twenty-first plot would need its own field here.
    ''' </summary>
    Friend WithEvents ScatterPlot1 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents XAxis2 As NationalInstruments.UI.XAxis
    Friend WithEvents yAxis As NationalInstruments.UI.YAxis
    Friend WithEvents ScatterPlot2 As NationalInstruments.UI.ScatterPlot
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPan As System.Windows.Forms.Label
    Friend WithEvents lblMouseStatus As System.Windows.Forms.Label
    Friend WithEvents lstRTLStatistics As System.Windows.Forms.ListView
    Friend WithEvents colAttribute As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblCursor As System.Windows.Forms.Label
    Friend WithEvents cmdResetPlot As System.Windows.Forms.Button
    Friend WithEvents cmdXYCursor As System.Windows.Forms.Button
    Friend WithEvents nobPanX As NationalInstruments.UI.WindowsForms.Knob
    Friend WithEvents nobCursorXY As NationalInstruments.UI.WindowsForms.Knob
    ''' <summary>
    ''' StartCursor and StopCursor are separate objects from XYCursor, so moving one of the three
    ''' does not move the others.
    ''' </summary>
    Friend WithEvents StartCursor As NationalInstruments.UI.XYCursor
    Friend WithEvents StopCursor As NationalInstruments.UI.XYCursor
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The menu items and separators below are separate fields, and their order in the menu is not
    ''' set by these declarations.
    ''' </summary>
    Friend WithEvents ctnFlyOutMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HighlightInDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CursorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MeasureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ZoomIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnPanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ZoomAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LineArrangerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelJALROTECInputOutputLinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowTooltipToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyLogicAnalyserToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportLogicAnalyserPlotToImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator

#Region "Module-level Variables"

    'Variables to control processing of the logic analyser and XY graph.
    Dim intCursorXDefault As Integer

    'Variables to handle labelling of highlighted data points in the spreadsheet
    Dim booHighlightedDataFound As Boolean
    ''' <summary>
    ''' Typed as Object, this field accepts any value, and member access on it is resolved at run
    ''' time rather than checked at compile time.
    ''' </summary>
    Dim colHighlightedLineColor As Object
    ''' <summary>
    ''' In VB.NET a single As clause applies to every name in the list, so both names here are
    ''' Integer. The same holds for the grouped declarations below.
    ''' </summary>
    Dim intHighlightDataElapsed, intHighlightDataFromSpreadsheet As Integer
    Dim strHighlightDataFromSpreadsheet As String
    Dim intHighlightDataOnsetCol, intHighlightedDataLastValueInSpreadsheet As Integer
    Dim intHighlightedDataCurrentValueInSpreadsheet As Integer
    Dim intHighlightedMidpoint As Integer
    Dim intHighlightedLastRow, intHighlightedLastCol As Integer
    ''' <summary>
    ''' These are the last row and column for cursor A, kept apart from the cursor B pair below.
    ''' This lets each cursor's previous highlight position be tracked independently.
    ''' </summary>
    Dim intHighlightedLastRowCursorA, intHighlightedLastColCursorA As Integer
    Dim intHighlightedLastRowCursorB, intHighlightedLastColCursorB As Integer

    'The value of m is calculated from the graphics absolute cursor settings and then used to divide the
    'plot window when a decision is made concerning plot colors when an imported dataset is plotted. In which
    'case, the larger part of the m setting is overidden. This variable was, thus, moved from frmReadJALROTEC and made
    'global.
    Dim intmSCursorDiff As Integer
#End Region

    ''' <summary>
    ''' InitializeComponent creates the controls, so every control field stays Nothing until it
    ''' returns. Any setup that touches a control must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is disposed only when disposing is True. The container may also be
            ' Nothing, so it is checked before Dispose is called.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
