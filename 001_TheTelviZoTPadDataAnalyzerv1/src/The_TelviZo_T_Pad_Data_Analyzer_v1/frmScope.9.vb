' Draws event data from a spreadsheet as square-wave traces on a waveform graph, and handles the
' graph's keyboard, mouse and menu input. WhatToPlot turns a plot label and a display position
' into spreadsheet column numbers, which it stores in form fields. GenerateData reads onset and
' offset times from frmAnalysis.sprLineByLine and fills the shared data array with minValue or
' maxValue for each sample between a start time and a stop time. The key and menu handlers change
' the zoom and pan mode and toggle either a single cursor or a pair of measurement cursors. The
' booGraphCursor and booCursorMeasure flags keep these two cursor modes apart, and the handlers
' update labels on frmMain and a floating status label.
Imports System.Drawing.Drawing2D
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices


Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScope
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Entry point when the form is started on its own: visual styles are turned on before Run
    ''' builds and shows the form, because the setting only affects controls created after it.
    ''' </summary>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmScope())
    End Sub

    ''' <summary>
    ''' Builds the trace for one spreadsheet line. sprOnset and sprOffset are column numbers in
    ''' frmAnalysis.sprLineByLine, and the grid's rows are read as a list of events. Only samples
    ''' intStartTime to intStopTime - 1 of the data array are written; values outside that window
    ''' keep whatever earlier calls left there.
    ''' </summary>
    Private Function GenerateData(ByVal sprOnset As Integer, ByVal sprOffset As Integer, ByVal minValue As Integer, ByVal maxValue As Integer, ByVal intBlockSize As Integer, ByVal intStartTime As Integer, ByVal intStopTime As Integer) As Double()

        'This function plots each line at a time by reading the onset
        'and offset sprreadsheet values for a particular line number (scopeplot 0-19) , irrespective of what plot label it is ie (0-107 if JALROTEC2(e) or 0-49 if mJALROTEC2).

        Dim lngOnset(intMaxChangesPerScopeLine + 1) As Long   'is the "line-specific" onset counter
        ' Both arrays are filled from index 1. Slot 0 and any unused slots stay zero, and the
        ' extra top slot gives the read pointers a place to land after the last stored event has
        ' been passed, so they stay in range.
        Dim lngOffset(intMaxChangesPerScopeLine + 1) As Long  'is the line-specific offset counter

        ' These counters and check values are form-level fields. Each is reset here so that values
        ' left over from the previous line cannot shift this line's trace.
        lngOnDivPosition = 0          'divider used to count through "intMaxChangesPerScopeLine" 
        lngOffDivPosition = 0         'divider used to count through "intMaxChangesPerScopeLine" 
        lngOnsetCheck = 0 'initiate value of lngOnsetCheck to zero when plotting begins for each line
        lngOffsetCheck = 0 'initiate value of lngOffsetCheck to zero when plotting begins for each line
        dblOnsetCheckA = 0
        dblOffsetCheckA = 0
        intNotJitteringSample = 0 'This is set to zero when plotting begins each sample waveform and goes up by one every time a background sample event is detected on line
        booDataPresentOnLine = False

        Dim intAnalysisCounter As Integer
        Dim intAnalysisArrayPositionCounter As Integer
        '
        'Loop to generate the onset and offset values for each line which will determine if J=1 or J=0

        For intAnalysisCounter = 0 To intTotalNoOfAnalysisLines - 1

            ' Rows are read in order until one whose sprOnset column evaluates to zero, which ends
            ' the event list for this line.
            If Val(frmAnalysis.sprLineByLine(sprOnset, intAnalysisCounter).Value) = 0 Then  'this method was used instead because onset value can be zero if there is an event at "Time 0ms" 
                Exit For
            End If
            ' The times used come from the column one to the left of each given column number, so
            ' the column checked for the end of the list is not the one that supplies the onset
            ' time.
            dblOnsetCheckA = frmAnalysis.sprLineByLine((sprOnset - 1), intAnalysisCounter).Value
            dblOffsetCheckA = frmAnalysis.sprLineByLine((sprOffset - 1), intAnalysisCounter).Value 'Need to account for extra column before offset row when loading

            ' An event is kept only if it lies wholly inside the start-stop window and lasts more
            ' than one unit. With start 0 and stop 1000, an event from 10 to 12 is kept, 10 to 11
            ' is dropped as too short, and 990 to 1005 is dropped because it runs past the stop
            ' time.
            If (dblOnsetCheckA >= intStartTime And dblOffsetCheckA <= intStopTime) AndAlso (dblOffsetCheckA - dblOnsetCheckA) > 1 Then ' When cursor is set, only get data between cursors to speed up plotting and reduce CPU

                ' intNotJitteringSample counts kept events and serves as the 1-based slot index.
                ' It keeps counting past intMaxChangesPerScopeLine, but events beyond that limit
                ' are not stored and so are not drawn.
                intNotJitteringSample = intNotJitteringSample + 1
                ' Onsets are raised to at least 1 so that no stored onset equals 0, the value held
                ' by unused slots.
                If dblOnsetCheckA < 1 Then
                    dblOnsetCheckA = 1
                End If
                If intNotJitteringSample <= intMaxChangesPerScopeLine Then lngOnset(intNotJitteringSample) = dblOnsetCheckA
                ' The offset is stored one less than read, so the trace stays high for exactly
                ' offset minus onset samples: onset 10 and offset 15 make samples 10 to 14 high,
                ' five samples in all.
                If intNotJitteringSample <= intMaxChangesPerScopeLine Then lngOffset(intNotJitteringSample) = CLng(dblOffsetCheckA - 1)
            End If

            ' Once a row's offset passes the stop time, no later rows are read. This expects the
            ' rows to be in ascending time order; an in-window event listed after such a row would
            ' not be drawn.
            If dblOffsetCheckA > intStopTime Then ' When cursor is set, only get data between cursors to speed up plotting and reduce CPU
                Exit For
            End If
        Next
        '
        'Loop to fill the data() array with zeros and ones for each line (if or when the onsets and offsets for a given line are present
        'between cursor start and stop times).  Otherwise the data array is filled with zeros. The data array can then be plotted on
        'a graph by the scope control.
        '
        lngOnDivPosition = 1 ' Set values to 1 to ensure data comparison in For loop begins from minimum values of 1 from lngOnset and lngOffset arrays
        ' Both pointers start at slot 1, the first stored event, and each moves on only when the
        ' sample index reaches the value it points at.
        lngOffDivPosition = 1
        ' Trace of one stored event with onset 10 and stored offset 14: at 10 the onset matches,
        ' the sample goes high and the onset pointer moves to 2. At 11 to 13 the offset pointer
        ' (1) is behind the onset pointer (2), so the samples stay high. At 14 the offset matches,
        ' the sample is high and the offset pointer catches up to 2. From 15 on the sample is
        ' minValue.
        For intAnalysisArrayPositionCounter = intStartTime To intStopTime - 1 ' Now just scan between cursor start and stop times to speed up scope plotting
            lngOnsetCheck = lngOnset(lngOnDivPosition) 'subscript out of range errors could be due to cursor start and stop time of 0 - the "Start=0" etc.
            lngOffsetCheck = lngOffset(lngOffDivPosition)

            '* Generate the data for the sampleWaveformGraph.

            data(intAnalysisArrayPositionCounter) = minValue

            ' Index 0 is held at minValue and skips the onset test, so an unused onset slot
            ' holding 0 cannot start a pulse there.
            If intAnalysisArrayPositionCounter = 0 Then
                data(intAnalysisArrayPositionCounter) = minValue
            ElseIf lngOnsetCheck = intAnalysisArrayPositionCounter Then
                data(intAnalysisArrayPositionCounter) = maxValue
                lngOnDivPosition = (lngOnDivPosition + 1)
            End If

            ' booDataPresentOnLine is set only when an offset is reached, so a line counts as
            ' having data once a whole event has been drawn inside the window.
            If lngOffsetCheck = intAnalysisArrayPositionCounter Then
                data(intAnalysisArrayPositionCounter) = maxValue
                lngOffDivPosition = (lngOffDivPosition + 1)      '// Increment the counter.
                booDataPresentOnLine = True
            End If

            ' The offset pointer lags the onset pointer only between an onset and its offset, and
            ' that lag keeps the samples in between at maxValue.
            If lngOffDivPosition < lngOnDivPosition Then
                data(intAnalysisArrayPositionCounter) = maxValue
            End If
        Next

        ' The returned reference is the form-level data array itself, so every caller shares one
        ' buffer that the next call overwrites.
        GenerateData = data

    End Function

    ''' <summary>
    ''' Keyboard shortcuts for the graph: "=" selects the same interaction mode as the zoom-in
    ''' button and "p" the same as the pan menu item. "-" undoes the last zoom or pan and "0" resets
    ''' them. "m" and "c" toggle the two cursor modes, "h" refreshes the spreadsheet highlighting
    ''' and "a" opens frmLineArranger modally.
    ''' </summary>
    Private Sub sampleWaveformGraph_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) _
        Handles sampleWaveformGraph.KeyPress

        Select Case (e.KeyChar)
            Case "="c
                sampleWaveformGraph.InteractionModeDefault = CType(1, GraphDefaultInteractionMode)
            Case "-"c
                sampleWaveformGraph.UndoZoomPan()
            Case "p"c
                sampleWaveformGraph.InteractionModeDefault = CType(6, GraphDefaultInteractionMode)
            Case "0"c
                sampleWaveformGraph.ResetZoomPan()
            Case "m"c
                ' Cursor colours are chosen to contrast with the plot background picked in
                ' frmMain's menu. If neither item is checked, the colours stay as they were.
                If (frmMain.PlotBlackDefaultToolStripMenuItem.Checked = True) Then
                    XYCursor.Color = Color.White
                    StartCursor.Color = Color.White
                    StopCursor.Color = Color.White
                End If
                If (frmMain.PlotWhiteToolStripMenuItem.Checked = True) Then
                    XYCursor.Color = Color.Black
                    StartCursor.Color = Color.Black
                    StopCursor.Color = Color.Black
                End If

                ' Turning measurement on hides the single cursor and clears booGraphCursor, so
                ' only one cursor mode is active at a time. Cursors A and B start at half the
                ' total run time and 1000 units after it; with a run time of 10000 the label reads
                ' A = 5,000, B = 6,000 and M = 1,000.
                If booCursorMeasure = False Then
                    MeasureToolStripMenuItem.Checked = True
                    CursorToolStripMenuItem.Checked = False
                    sampleWaveformGraph.Cursors(0).Visible = False
                    sampleWaveformGraph.Cursors(1).XPosition = lngTotalRunTime / 2
                    sampleWaveformGraph.Cursors(2).XPosition = (lngTotalRunTime / 2) + 1000
                    sampleWaveformGraph.Cursors(1).Visible = True
                    sampleWaveformGraph.Cursors(2).Visible = True
                    frmMain.lblCursorA.Visible = True
                    frmMain.lblCursorB.Visible = True
                    frmMain.lblMeasure.Visible = True
                    booCursorMeasure = True
                    booGraphCursor = False

                    If ShowTooltipToolStripMenuItem.Checked = True Then
                        lblMouseStatus.Text = "A = " & Format((sampleWaveformGraph.Cursors(1).XPosition), "#,0") & vbCrLf & "B = " & Format((sampleWaveformGraph.Cursors(2).XPosition), "#,0") & vbCrLf & "M = " & Format((sampleWaveformGraph.Cursors(2).XPosition - sampleWaveformGraph.Cursors(1).XPosition), "#,0")
                        ' The floating label is placed relative to the form by subtracting the
                        ' form's screen position from the mouse's screen position, then moved 10
                        ' to the right and 115 up.
                        lblMouseStatus.Left = (Control.MousePosition.X - Me.Left + 10)
                        lblMouseStatus.Top = (Control.MousePosition.Y - Me.Top - 115)
                        lblMouseStatus.Visible = True
                    End If

                    ' CheckCursorPosition runs here at once, as well as on every mouse move over
                    ' the graph.
                    CheckCursorPosition()
                Else
                    ' Pressing "m" again while measuring hides both measurement cursors, their
                    ' frmMain labels and the floating label.
                    sampleWaveformGraph.Cursors(1).Visible = False
                    sampleWaveformGraph.Cursors(2).Visible = False
                    frmMain.lblCursorA.Visible = False
                    frmMain.lblCursorB.Visible = False
                    frmMain.lblMeasure.Visible = False
                    booCursorMeasure = False
                    lblMouseStatus.Visible = False
                End If
            Case "c"c
                If (frmMain.PlotBlackDefaultToolStripMenuItem.Checked = True) Then
                    XYCursor.Color = Color.White
                    StartCursor.Color = Color.White
                    StopCursor.Color = Color.White
                End If
                If (frmMain.PlotWhiteToolStripMenuItem.Checked = True) Then
                    XYCursor.Color = Color.Black
                    StartCursor.Color = Color.Black
                    StopCursor.Color = Color.Black
                End If

                ' The single-cursor mode mirrors "m": it hides the measurement pair, shows only
                ' cursor 0 at half the run time with label A, and clears booCursorMeasure.
                If booGraphCursor = False Then
                    MeasureToolStripMenuItem.Checked = False
                    CursorToolStripMenuItem.Checked = True
                    sampleWaveformGraph.Cursors(1).Visible = False
                    sampleWaveformGraph.Cursors(2).Visible = False
                    frmMain.lblCursorA.Visible = True
                    frmMain.lblCursorB.Visible = False
                    frmMain.lblMeasure.Visible = False
                    sampleWaveformGraph.Cursors(0).XPosition = lngTotalRunTime / 2
                    sampleWaveformGraph.Cursors(0).Visible = True
                    booGraphCursor = True
                    booCursorMeasure = False

                    If ShowTooltipToolStripMenuItem.Checked = True Then
                        lblMouseStatus.Text = "A = " & Format((sampleWaveformGraph.Cursors(0).XPosition), "#,0")
                        lblMouseStatus.Left = (Control.MousePosition.X - Me.Left + 10)
                        lblMouseStatus.Top = (Control.MousePosition.Y - Me.Top - 115)
                        lblMouseStatus.Visible = True
                    End If

                    CheckCursorPosition()
                Else
                    ' A second "c" press hides cursor 0, its frmMain label and the floating label.
                    sampleWaveformGraph.Cursors(0).Visible = False
                    frmMain.lblCursorA.Visible = False
                    booGraphCursor = False
                    lblMouseStatus.Visible = False
                End If
            Case "h"c
                ' When the single cursor is shown, the cells recorded in the CursorA and CursorB
                ' highlight positions are reset to white and the selection is cleared before
                ' HighlightData runs. When the measurement pair is shown, the cell recorded in
                ' intHighlightedLastCol and intHighlightedLastRow is reset and both cursor
                ' highlighters run. Both blocks run if cursors of both kinds are visible.
                If sampleWaveformGraph.Cursors(0).Visible Then
                    frmAnalysis.sprLineByLine(intHighlightedLastColCursorA, intHighlightedLastRowCursorA).Style.BackColor = Color.White
                    frmAnalysis.sprLineByLine(intHighlightedLastColCursorB, intHighlightedLastRowCursorB).Style.BackColor = Color.White
                    frmAnalysis.sprLineByLine.ClearSelection()
                    HighlightData()
                End If
                If sampleWaveformGraph.Cursors(1).Visible Then
                    frmAnalysis.sprLineByLine(intHighlightedLastCol, intHighlightedLastRow).Style.BackColor = Color.White
                    frmAnalysis.sprLineByLine.ClearSelection()
                    HighlightDataCursorA()
                    HighlightDataCursorB()
                End If
            Case "a"c
                frmLineArranger.ShowDialog()
        End Select
    End Sub

    Private Sub sampleWaveformGraph_MouseEnter(sender As Object, e As System.EventArgs) _
        Handles sampleWaveformGraph.MouseEnter

        ' Visible is a Boolean, and compared with 0 it is true when the cursor is shown. The label
        ' therefore appears on entry only if some cursor is visible and tooltips are enabled.
        If (sampleWaveformGraph.Cursors(0).Visible) <> 0 Or (sampleWaveformGraph.Cursors(1).Visible) <> 0 Or (sampleWaveformGraph.Cursors(2).Visible) <> 0 Then

            If ShowTooltipToolStripMenuItem.Checked = True Then
                lblMouseStatus.Visible = True
            End If

        End If

    End Sub

    Private Sub sampleWaveformGraph_MouseLeave(sender As Object, e As System.EventArgs) _
        Handles sampleWaveformGraph.MouseLeave

        ' On leaving, the label is hidden whenever any cursor is visible, whatever the tooltip
        ' setting.
        If (sampleWaveformGraph.Cursors(0).Visible) <> 0 Or (sampleWaveformGraph.Cursors(1).Visible) <> 0 Or (sampleWaveformGraph.Cursors(2).Visible) <> 0 Then

            lblMouseStatus.Visible = False
        End If

    End Sub

    Private Sub sampleWaveformGraph_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
        Handles sampleWaveformGraph.MouseMove

        ' Every mouse move over the graph runs CheckCursorPosition again.
        CheckCursorPosition()

    End Sub

    Private Sub sampleWaveformGraph_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
        Handles sampleWaveformGraph.MouseUp

        ' After every mouse release the default interaction mode goes back to the value 0, so a
        ' zoom or pan mode chosen by key or menu lasts only until the button is released.
        sampleWaveformGraph.InteractionModeDefault = CType(0, GraphDefaultInteractionMode)

    End Sub

    Private Sub ZoomIn_Click_1(sender As System.Object, e As System.EventArgs) Handles ZoomIn.Click
        ' Uses the same mode value as the "=" key.
        sampleWaveformGraph.InteractionModeDefault = CType(1, GraphDefaultInteractionMode)
    End Sub

    Private Sub CursorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CursorToolStripMenuItem.Click
        Graph_Cursor()
    End Sub

    Private Sub MeasureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MeasureToolStripMenuItem.Click
        Measure_Cursors()
    End Sub

    ''' <summary>
    ''' This item and UnPan both undo the last zoom or pan step, the same as the "-" key.
    ''' </summary>
    Private Sub ZoomOutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZoomOutToolStripMenuItem.Click
        sampleWaveformGraph.UndoZoomPan()
    End Sub

    Private Sub UnPanToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UnPanToolStripMenuItem.Click
        sampleWaveformGraph.UndoZoomPan()
    End Sub

    Private Sub PanToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PanToolStripMenuItem.Click
        sampleWaveformGraph.InteractionModeDefault = CType(6, GraphDefaultInteractionMode)
    End Sub

    ''' <summary>
    ''' Same action as the "0" key.
    ''' </summary>
    Private Sub ZoomAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZoomAllToolStripMenuItem.Click
        sampleWaveformGraph.ResetZoomPan()
    End Sub

    ''' <summary>
    ''' Turns a plot label and a position into column numbers stored in form fields.
    ''' intPlotDataOnset and intPlotDataOffset name the spreadsheet columns that hold the label's
    ''' data, and intPlotLineMin and intPlotLineMax name the columns of the slot the trace is drawn
    ''' in. Column numbers advance by three per line.
    ''' </summary>
    Private Sub WhatToPlot(ByVal strPlotLabel As String, ByVal intPlotLinePosition As Integer)

        'This Sub identifies the specific plot label which is to be plotted.  The intPlotLinePosition
        '  variable gives the order in which the plot should be plotted

        If strJALROTECMode = "BBTKv2ELITE" Or strJALROTECMode = "BBTKv2PRO" Or strJALROTECMode = "BBTKv2ENTRY" Then

            ' In these three modes the label at place n in this list gets onset column 3n+1 and
            ' offset column 3n+2. For example, "TTLe in 8" is at place 20, giving 61 and 62. A
            ' label that is not listed leaves both fields at their previous values.
            Select Case strPlotLabel
                Case "B1 HH FP"
                    intPlotDataOnset = 1
                    intPlotDataOffset = 2
                Case "B2 HH FP"
                    intPlotDataOnset = 4
                    intPlotDataOffset = 5
                Case "B3 HH FP"
                    intPlotDataOnset = 7
                    intPlotDataOffset = 8
                Case "B4 HH FP"
                    intPlotDataOnset = 10
                    intPlotDataOffset = 11
                Case "B5 HH FP"
                    intPlotDataOnset = 13
                    intPlotDataOffset = 14
                Case "B6 HH FP"
                    intPlotDataOnset = 16
                    intPlotDataOffset = 17
                Case "B7 HH FP"
                    intPlotDataOnset = 19
                    intPlotDataOffset = 20
                Case "B8 HH FP"
                    intPlotDataOnset = 22
                    intPlotDataOffset = 23
                Case "B9 HH FP"
                    intPlotDataOnset = 25
                    intPlotDataOffset = 26
                Case "B10 HH FP"
                    intPlotDataOnset = 28
                    intPlotDataOffset = 29

                Case "Opto 1"
                    intPlotDataOnset = 31
                    intPlotDataOffset = 32
                Case "Opto 2"
                    intPlotDataOnset = 34
                    intPlotDataOffset = 35
                Case "Voice K"
                    intPlotDataOnset = 37
                    intPlotDataOffset = 38
                Case "TTL in"
                    intPlotDataOnset = 40
                    intPlotDataOffset = 41

                    'Blank lines which were removed and extra TTLe lines added.
                Case "N/A"
                    intPlotDataOnset = 43
                    intPlotDataOffset = 44
                Case "N/A"
                    intPlotDataOnset = 46
                    intPlotDataOffset = 47
                Case "N/A"
                    intPlotDataOnset = 49
                    intPlotDataOffset = 50
                Case "N/A"
                    intPlotDataOnset = 52
                    intPlotDataOffset = 53
                Case "N/A"
                    intPlotDataOnset = 55
                    intPlotDataOffset = 56
                Case "N/A"
                    intPlotDataOnset = 58
                    intPlotDataOffset = 59

                    'TTLe lines
                Case "TTLe in 8"
                    intPlotDataOnset = 61
                    intPlotDataOffset = 62
                Case "TTLe in 7"
                    intPlotDataOnset = 64
                    intPlotDataOffset = 65
                Case "TTLe in 6"
                    intPlotDataOnset = 67
                    intPlotDataOffset = 68
                Case "TTLe in 5"
                    intPlotDataOnset = 70
                    intPlotDataOffset = 71
                Case "TTLe in 4"
                    intPlotDataOnset = 73
                    intPlotDataOffset = 74
                Case "TTLe in 3"
                    intPlotDataOnset = 76
                    intPlotDataOffset = 77
                Case "TTLe in 2"
                    intPlotDataOnset = 79
                    intPlotDataOffset = 80
                Case "TTLe in 1"
                    intPlotDataOnset = 82
                    intPlotDataOffset = 83

                Case "TTLe out 8"
                    intPlotDataOnset = 85
                    intPlotDataOffset = 86
                Case "TTLe out 7"
                    intPlotDataOnset = 88
                    intPlotDataOffset = 89
                Case "TTLe out 6"
                    intPlotDataOnset = 91
                    intPlotDataOffset = 92
                Case "TTLe out 5"
                    intPlotDataOnset = 94
                    intPlotDataOffset = 95
                Case "TTLe out 4"
                    intPlotDataOnset = 97
                    intPlotDataOffset = 98
                Case "TTLe out 3"
                    intPlotDataOnset = 100
                    intPlotDataOffset = 101
                Case "TTLe out 2"
                    intPlotDataOnset = 103
                    intPlotDataOffset = 104
                Case "TTLe out 1"
                    intPlotDataOnset = 106
                    intPlotDataOffset = 107

            End Select

        End If

        ' In this mode the same label can map to different columns: "B9 HH FP" gives 43 and 44
        ' here but 25 and 26 in the modes above, so strJALROTECMode must be set before this runs.
        ' If the mode matches neither test, the onset and offset fields are not changed.
        If strJALROTECMode = "mBBTKv2" Then

            Select Case strPlotLabel
                Case "Button 8"
                    intPlotDataOnset = 1
                    intPlotDataOffset = 2
                Case "Button 7"
                    intPlotDataOnset = 4
                    intPlotDataOffset = 5
                Case "Button 6"
                    intPlotDataOnset = 7
                    intPlotDataOffset = 8
                Case "Button 5"
                    intPlotDataOnset = 10
                    intPlotDataOffset = 11
                Case "Button 4"
                    intPlotDataOnset = 13
                    intPlotDataOffset = 14
                Case "Button 3"
                    intPlotDataOnset = 16
                    intPlotDataOffset = 17
                Case "Button 2"
                    intPlotDataOnset = 19
                    intPlotDataOffset = 20
                Case "Button 1"
                    intPlotDataOnset = 22
                    intPlotDataOffset = 23
                Case "B7 HH FP"
                    intPlotDataOnset = 25
                    intPlotDataOffset = 26
                Case "B8 HH FP"
                    intPlotDataOnset = 28
                    intPlotDataOffset = 29
                Case "Opto 1"
                    intPlotDataOnset = 31
                    intPlotDataOffset = 32
                Case "Opto 2"
                    intPlotDataOnset = 34
                    intPlotDataOffset = 35
                Case "TTL in 4"
                    intPlotDataOnset = 37
                    intPlotDataOffset = 38
                Case "TTL in 3"
                    intPlotDataOnset = 40
                    intPlotDataOffset = 41
                Case "B9 HH FP"
                    intPlotDataOnset = 43
                    intPlotDataOffset = 44
                Case "B10 HH FP"
                    intPlotDataOnset = 46
                    intPlotDataOffset = 47
                Case "N/A"
                    intPlotDataOnset = 49
                    intPlotDataOffset = 50
                Case "N/A"
                    intPlotDataOnset = 52
                    intPlotDataOffset = 53
                Case "N/A"
                    intPlotDataOnset = 55
                    intPlotDataOffset = 56
                Case "N/A"
                    intPlotDataOnset = 58
                    intPlotDataOffset = 59

            End Select

        End If

        ' Slot columns follow the same rule as the labels: position p gives 3p+1 and 3p+2, so
        ' position 5 gives 16 and 17. Positions outside 0 to 19 leave intPlotLineMin and
        ' intPlotLineMax unchanged.
        Select Case intPlotLinePosition 'this is the order in which the lines will be plotted ie: 0-49 if mJALROTEC or 0-107 if JALROTEC2

            Case 0
                intPlotLineMin = 1
                intPlotLineMax = 2
            Case 1
                intPlotLineMin = 4
                intPlotLineMax = 5
            Case 2
                intPlotLineMin = 7
                intPlotLineMax = 8
            Case 3
                intPlotLineMin = 10
                intPlotLineMax = 11
            Case 4
                intPlotLineMin = 13
                intPlotLineMax = 14
            Case 5
                intPlotLineMin = 16
                intPlotLineMax = 17
            Case 6
                intPlotLineMin = 19
                intPlotLineMax = 20
            Case 7
                intPlotLineMin = 22
                intPlotLineMax = 23
            Case 8
                intPlotLineMin = 25
                intPlotLineMax = 26
            Case 9
                intPlotLineMin = 28
                intPlotLineMax = 29
            Case 10
                intPlotLineMin = 31
                intPlotLineMax = 32
            Case 11
                intPlotLineMin = 34
                intPlotLineMax = 35
            Case 12
                intPlotLineMin = 37
                intPlotLineMax = 38
            Case 13
                intPlotLineMin = 40
                intPlotLineMax = 41
            Case 14
                intPlotLineMin = 43
                intPlotLineMax = 44
            Case 15
                intPlotLineMin = 46
                intPlotLineMax = 47
            Case 16
                intPlotLineMin = 49
                intPlotLineMax = 50
            Case 17
                intPlotLineMin = 52
                intPlotLineMax = 53
            Case 18
                intPlotLineMin = 55
                intPlotLineMax = 56
            Case 19
                intPlotLineMin = 58
                intPlotLineMax = 59
        End Select
    End Sub

End Class
End Namespace
