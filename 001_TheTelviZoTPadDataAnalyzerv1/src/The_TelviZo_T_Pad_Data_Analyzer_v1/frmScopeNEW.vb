Imports FarPoint.CalcEngine.Charts
Imports NationalInstruments
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Excel
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports NationalInstruments.UI.WindowsForms

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScopeNEW
    Inherits System.Windows.Forms.Form

    Friend WithEvents ScatterGraph As NationalInstruments.UI.WindowsForms.ScatterGraph
    Friend WithEvents XYCursor As NationalInstruments.UI.XYCursor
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
    Friend WithEvents StartCursor As NationalInstruments.UI.XYCursor
    Friend WithEvents StopCursor As NationalInstruments.UI.XYCursor
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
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

    Private Sub frmScopeNEW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns 0 and 1 must exist when the form loads, or these lines throw; widths are in
        ' pixels.
        lstRTLStatistics.Columns(0).Width = 90
        lstRTLStatistics.Columns(1).Width = 80
    End Sub

    ''' <summary>
    ''' Turns a millisecond count into "hours:minutes:seconds.milliseconds" text; for example
    ''' 3723456 ms gives "01:02:03.456".
    ''' </summary>
    Private Function mSecToHMS(ByVal millSec As Double) As String

        ts = TimeSpan.FromMilliseconds(millSec)
        ' Whole hours come from TotalHours, not ts.Hours, so durations of a day or more keep
        ' counting up instead of wrapping at 24; 90000000 ms gives "25:00:00.000".
        totHrs = Math.Truncate(ts.TotalHours)

        ' "0#" pads to at least two digits but does not cut longer values, so 100 hours or more
        ' makes the hour part three or more characters wide.
        H = Format(Math.Abs(totHrs), "0#") & ":"          'time format in an 8 character String, two character for hours
        M = Format((Math.Abs(ts.Minutes)), "0#") & ":"       'time format in an 8 character String, two character spaces for minutes
        S = Format(Math.Abs(ts.Seconds), "0#") & "."         'time format in an 8 character String, two character spaces for seconds
        ' "0##" keeps three digits so 7 ms shows as ".007" and not ".7".
        mS = Format(Math.Abs(ts.Milliseconds), "0##")     'time format in an 8 character String, three character spaces for milli seconds
        HMSmS = H & M & S & mS

        Return HMSmS

    End Function

End Class
End Namespace
