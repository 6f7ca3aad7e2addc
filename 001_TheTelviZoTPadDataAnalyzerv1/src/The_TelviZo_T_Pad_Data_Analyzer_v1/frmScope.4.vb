' Configures the scope form's plotting aids: tick labels on two vertical axes, a single cursor or
' a pair of measuring cursors, and the default view settings applied when the form loads. The two
' cursor routines share the same colour logic and each clears the other's menu item, so only one
' cursor mode is shown at a time. Cursor positions come from lngTotalRunTime, and both cursor
' routines finish by calling CheckCursorPosition. On load, all twenty waveform plots get the same
' history capacity and a 300000-sample view before the page count is worked out.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScope
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives yAxis and YAxis2 the same twenty custom divisions. Division i sits at value 1 + 3*i,
    ''' so index 0 is at 1, index 5 at 16 and index 19 at 58. Its text is entry i of
    ''' strScopeLabelDefaults, which must therefore hold at least twenty entries. Each axis must
    ''' already have twenty custom divisions, because the code assigns to existing indexes and adds
    ''' none.
    ''' </summary>
    Public Sub Format_Y_Axis()

        'set y axis values
        yAxis.CustomDivisions(0).Value = 1
        yAxis.CustomDivisions(0).Text = strScopeLabelDefaults(0)
        yAxis.CustomDivisions(1).Value = 4
        yAxis.CustomDivisions(1).Text = strScopeLabelDefaults(1)
        yAxis.CustomDivisions(2).Value = 7
        yAxis.CustomDivisions(2).Text = strScopeLabelDefaults(2)
        yAxis.CustomDivisions(3).Value = 10
        yAxis.CustomDivisions(3).Text = strScopeLabelDefaults(3)
        yAxis.CustomDivisions(4).Value = 13
        yAxis.CustomDivisions(4).Text = strScopeLabelDefaults(4)
        yAxis.CustomDivisions(5).Value = 16
        yAxis.CustomDivisions(5).Text = strScopeLabelDefaults(5)
        yAxis.CustomDivisions(6).Value = 19
        yAxis.CustomDivisions(6).Text = strScopeLabelDefaults(6)
        yAxis.CustomDivisions(7).Value = 22
        yAxis.CustomDivisions(7).Text = strScopeLabelDefaults(7)
        yAxis.CustomDivisions(8).Value = 25
        yAxis.CustomDivisions(8).Text = strScopeLabelDefaults(8)
        yAxis.CustomDivisions(9).Value = 28
        yAxis.CustomDivisions(9).Text = strScopeLabelDefaults(9)
        yAxis.CustomDivisions(10).Value = 31
        yAxis.CustomDivisions(10).Text = strScopeLabelDefaults(10)
        yAxis.CustomDivisions(11).Value = 34
        yAxis.CustomDivisions(11).Text = strScopeLabelDefaults(11)
        yAxis.CustomDivisions(12).Value = 37
        yAxis.CustomDivisions(12).Text = strScopeLabelDefaults(12)
        yAxis.CustomDivisions(13).Value = 40
        yAxis.CustomDivisions(13).Text = strScopeLabelDefaults(13)
        yAxis.CustomDivisions(14).Value = 43
        yAxis.CustomDivisions(14).Text = strScopeLabelDefaults(14)
        yAxis.CustomDivisions(15).Value = 46
        yAxis.CustomDivisions(15).Text = strScopeLabelDefaults(15)
        yAxis.CustomDivisions(16).Value = 49
        yAxis.CustomDivisions(16).Text = strScopeLabelDefaults(16)
        yAxis.CustomDivisions(17).Value = 52
        yAxis.CustomDivisions(17).Text = strScopeLabelDefaults(17)
        yAxis.CustomDivisions(18).Value = 55
        yAxis.CustomDivisions(18).Text = strScopeLabelDefaults(18)
        yAxis.CustomDivisions(19).Value = 58
        yAxis.CustomDivisions(19).Text = strScopeLabelDefaults(19)

        ' CheckLineLabelColour runs once after yAxis has its labels and again after YAxis2, so it
        ' is run for each axis in turn.
        Call CheckLineLabelColour()

        ' The values and texts here match yAxis exactly, so a change to one axis must be copied to
        ' the other to keep them aligned.
        YAxis2.CustomDivisions(0).Value = 1
        YAxis2.CustomDivisions(0).Text = strScopeLabelDefaults(0)
        YAxis2.CustomDivisions(1).Value = 4
        YAxis2.CustomDivisions(1).Text = strScopeLabelDefaults(1)
        YAxis2.CustomDivisions(2).Value = 7
        YAxis2.CustomDivisions(2).Text = strScopeLabelDefaults(2)
        YAxis2.CustomDivisions(3).Value = 10
        YAxis2.CustomDivisions(3).Text = strScopeLabelDefaults(3)
        YAxis2.CustomDivisions(4).Value = 13
        YAxis2.CustomDivisions(4).Text = strScopeLabelDefaults(4)
        YAxis2.CustomDivisions(5).Value = 16
        YAxis2.CustomDivisions(5).Text = strScopeLabelDefaults(5)
        YAxis2.CustomDivisions(6).Value = 19
        YAxis2.CustomDivisions(6).Text = strScopeLabelDefaults(6)
        YAxis2.CustomDivisions(7).Value = 22
        YAxis2.CustomDivisions(7).Text = strScopeLabelDefaults(7)
        YAxis2.CustomDivisions(8).Value = 25
        YAxis2.CustomDivisions(8).Text = strScopeLabelDefaults(8)
        YAxis2.CustomDivisions(9).Value = 28
        YAxis2.CustomDivisions(9).Text = strScopeLabelDefaults(9)
        YAxis2.CustomDivisions(10).Value = 31
        YAxis2.CustomDivisions(10).Text = strScopeLabelDefaults(10)
        YAxis2.CustomDivisions(11).Value = 34
        YAxis2.CustomDivisions(11).Text = strScopeLabelDefaults(11)
        YAxis2.CustomDivisions(12).Value = 37
        YAxis2.CustomDivisions(12).Text = strScopeLabelDefaults(12)
        YAxis2.CustomDivisions(13).Value = 40
        YAxis2.CustomDivisions(13).Text = strScopeLabelDefaults(13)
        YAxis2.CustomDivisions(14).Value = 43
        YAxis2.CustomDivisions(14).Text = strScopeLabelDefaults(14)
        YAxis2.CustomDivisions(15).Value = 46
        YAxis2.CustomDivisions(15).Text = strScopeLabelDefaults(15)
        YAxis2.CustomDivisions(16).Value = 49
        YAxis2.CustomDivisions(16).Text = strScopeLabelDefaults(16)
        YAxis2.CustomDivisions(17).Value = 52
        YAxis2.CustomDivisions(17).Text = strScopeLabelDefaults(17)
        YAxis2.CustomDivisions(18).Value = 55
        YAxis2.CustomDivisions(18).Text = strScopeLabelDefaults(18)
        YAxis2.CustomDivisions(19).Value = 58
        YAxis2.CustomDivisions(19).Text = strScopeLabelDefaults(19)

        Call CheckLineLabelColour()

    End Sub

    ''' <summary>
    ''' Switches between the two-cursor measuring mode and no cursor at all, following
    ''' MeasureToolStripMenuItem.
    ''' </summary>
    Public Sub Measure_Cursors()

        ' If both plot colour items are checked, the second test wins and the cursors end up
        ' black. If neither is checked, the cursor colours stay as they were.
        If frmMain.PlotBlackDefaultToolStripMenuItem.Checked Then
            XYCursor.Color = System.Drawing.Color.White
            StartCursor.Color = System.Drawing.Color.White
            StopCursor.Color = System.Drawing.Color.White
        End If

        If frmMain.PlotWhiteToolStripMenuItem.Checked Then
            XYCursor.Color = System.Drawing.Color.Black
            StartCursor.Color = System.Drawing.Color.Black
            StopCursor.Color = System.Drawing.Color.Black
        End If

        If MeasureToolStripMenuItem.Checked Then 'if cursor exists, set as default values and make visible
            ' Unchecking the single-cursor item and hiding cursor 0 keeps the two cursor modes
            ' mutually exclusive.
            CursorToolStripMenuItem.Checked = False
            sampleWaveformGraph.Cursors(0).Visible = False 'turn off original cursor
            ' The cursors are placed at the middle of the run and 100 units to its right. For a
            ' run time of 300000, that puts them at 150000 and 150100. The / operator divides as
            ' floating point, so an odd run time gives a half-unit position.
            sampleWaveformGraph.Cursors(1).XPosition = lngTotalRunTime / 2
            sampleWaveformGraph.Cursors(2).XPosition = (lngTotalRunTime / 2) + 100
            sampleWaveformGraph.Cursors(1).Visible = True
            sampleWaveformGraph.Cursors(2).Visible = True
            ' All three labels are shown in this mode, and all three are hidden in the Else
            ' branch.
            frmMain.lblCursorA.Visible = True
            frmMain.lblCursorB.Visible = True
            frmMain.lblMeasure.Visible = True
            ' Called only when the cursors are turned on, after they have been placed and made
            ' visible.
            Call CheckCursorPosition()
        Else
            sampleWaveformGraph.Cursors(1).Visible = False
            sampleWaveformGraph.Cursors(2).Visible = False
            frmMain.lblCursorA.Visible = False
            frmMain.lblCursorB.Visible = False
            frmMain.lblMeasure.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The single-cursor counterpart of Measure_Cursors. It follows CursorToolStripMenuItem and
    ''' uses the same colour rules.
    ''' </summary>
    Public Sub Graph_Cursor()

        If frmMain.PlotBlackDefaultToolStripMenuItem.Checked Then
            XYCursor.Color = System.Drawing.Color.White
            StartCursor.Color = System.Drawing.Color.White
            StopCursor.Color = System.Drawing.Color.White
        End If

        If frmMain.PlotWhiteToolStripMenuItem.Checked Then
            XYCursor.Color = System.Drawing.Color.Black
            StartCursor.Color = System.Drawing.Color.Black
            StopCursor.Color = System.Drawing.Color.Black
        End If

        If CursorToolStripMenuItem.Checked Then 'if cursor exists, set as default values and make visible
            ' Clears the measuring mode and hides its two cursors so that only cursor 0 is shown.
            MeasureToolStripMenuItem.Checked = False
            sampleWaveformGraph.Cursors(1).Visible = False
            sampleWaveformGraph.Cursors(2).Visible = False
            ' lblCursorA is reused for the single cursor, while lblCursorB and lblMeasure stay
            ' hidden.
            frmMain.lblCursorA.Visible = True
            frmMain.lblCursorB.Visible = False
            frmMain.lblMeasure.Visible = False
            ' Each time this mode is turned on, cursor 0 is reset to the middle of the run, for
            ' example 150000 for a run time of 300000.
            sampleWaveformGraph.Cursors(0).XPosition = lngTotalRunTime / 2
            sampleWaveformGraph.Cursors(0).Visible = True
            Call CheckCursorPosition()
        Else
            ' Only cursor 0 and lblCursorA are hidden here. The measuring cursors are left as they
            ' were.
            sampleWaveformGraph.Cursors(0).Visible = False
            frmMain.lblCursorA.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Runs once when the form loads. It sizes the statistics list columns, applies one history
    ''' capacity to every plot and sets the default view.
    ''' </summary>
    Private Sub frmScope_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set column widths in listview object
        lstRTLStatistics.Columns(0).Width = 90
        lstRTLStatistics.Columns(1).Width = 80

        'set defaults
        waveformPlot1.HistoryCapacity = lngGraphHistoryCapacity
        ' All twenty plots must share lngGraphHistoryCapacity, so a newly added plot needs the
        ' same line.
        waveformPlot2.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot3.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot4.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot5.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot6.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot7.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot8.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot9.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot10.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot11.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot12.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot13.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot14.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot15.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot16.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot17.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot18.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot19.HistoryCapacity = lngGraphHistoryCapacity
        waveformPlot20.HistoryCapacity = lngGraphHistoryCapacity

        ' The block size, data length and stop time are all 300000, and every start value is 1.
        ' Together they give a first view that covers one block starting at index 1, with an x
        ' step of 1.
        intBlockSize = 300000
        intStartDataIndex = 1
        intLengthOfData = 300000
        intStartXOriginAt = 1
        intIncrementXAxisBy = 1
        intStartTime = 1
        intStopTime = 300000

        ' Called last, so that it runs only after every view default above has been assigned.
        Call CalcNoOfPagesAtCurrentView()

    End Sub

End Class
End Namespace
