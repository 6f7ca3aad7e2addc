' Ties the scope display to the analysis spreadsheet and tints the scope's line labels.
' HighlightDataCursorB uses cursor B's vertical position to pick one of twenty traces. It takes
' cursor B's horizontal position and that trace's line colour, then colours the nearest onset cell
' in frmAnalysis.sprLineByLine. The last highlighted column and row persist between calls, so each
' call first resets that cell to white and later scrolls to the new one. CheckLineLabelColour
' paints y-axis labels green or red by interface type and label text. The remaining handlers open
' the line-labels and line-arranger dialogs modally.
Imports Microsoft.VisualBasic.FileIO
Imports System.Environment
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.SheetView
Imports FarPoint.Excel


Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScope
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Finds and colours the spreadsheet row whose onset time is closest to cursor B on the
    ''' selected trace. WhatDataToHighlight is called with the trace index before the scan, and the
    ''' scan then reads intHighlightDataOnsetCol, so that call must come first. Nothing is returned;
    ''' the results are the cell colour and the updated last-highlighted column and row fields.
    ''' </summary>
    Public Sub HighlightDataCursorB()

        ' Holds cursor B's Y position as a Double, so fractional positions inside a band are kept
        ' for the range tests below.
        Dim intSelectedDatumFromScope As Double

        ' determine which scope channel was selected
        intSelectedDatumFromScope = sampleWaveformGraph.Cursors(2).YPosition

        ' Trace n (0 to 19) owns the Y band from 3n+1 to 3n+2, so bands are three units apart with
        ' gaps between them. For example, Y = 4.5 falls in 4 to 5, giving index 1, waveformPlot2's
        ' colour and cursor B's X as the elapsed time. A Y in a gap, such as 3, matches no branch.
        ' WhatDataToHighlight is then not called, and the elapsed time and colour keep their
        ' values from the previous call.
        If intSelectedDatumFromScope >= 1 And intSelectedDatumFromScope <= 2 Then
            WhatDataToHighlight(0)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot1.LineColor
        ElseIf intSelectedDatumFromScope >= 4 And intSelectedDatumFromScope <= 5 Then
            WhatDataToHighlight(1)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot2.LineColor
        ElseIf intSelectedDatumFromScope >= 7 And intSelectedDatumFromScope <= 8 Then
            WhatDataToHighlight(2)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot3.LineColor
        ElseIf intSelectedDatumFromScope >= 10 And intSelectedDatumFromScope <= 11 Then
            WhatDataToHighlight(3)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot4.LineColor
        ElseIf intSelectedDatumFromScope >= 13 And intSelectedDatumFromScope <= 14 Then
            WhatDataToHighlight(4)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot5.LineColor
        ElseIf intSelectedDatumFromScope >= 16 And intSelectedDatumFromScope <= 17 Then
            WhatDataToHighlight(5)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot6.LineColor
        ElseIf intSelectedDatumFromScope >= 19 And intSelectedDatumFromScope <= 20 Then
            WhatDataToHighlight(6)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot7.LineColor
        ElseIf intSelectedDatumFromScope >= 22 And intSelectedDatumFromScope <= 23 Then
            WhatDataToHighlight(7)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot8.LineColor
        ElseIf intSelectedDatumFromScope >= 25 And intSelectedDatumFromScope <= 26 Then
            WhatDataToHighlight(8)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot9.LineColor
        ElseIf intSelectedDatumFromScope >= 28 And intSelectedDatumFromScope <= 29 Then
            WhatDataToHighlight(9)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot10.LineColor
        ElseIf intSelectedDatumFromScope >= 31 And intSelectedDatumFromScope <= 32 Then
            WhatDataToHighlight(10)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot11.LineColor
        ElseIf intSelectedDatumFromScope >= 34 And intSelectedDatumFromScope <= 35 Then
            WhatDataToHighlight(11)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot12.LineColor
        ElseIf intSelectedDatumFromScope >= 37 And intSelectedDatumFromScope <= 38 Then
            WhatDataToHighlight(12)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot13.LineColor
        ElseIf intSelectedDatumFromScope >= 40 And intSelectedDatumFromScope <= 41 Then
            WhatDataToHighlight(13)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot14.LineColor
        ElseIf intSelectedDatumFromScope >= 43 And intSelectedDatumFromScope <= 44 Then
            WhatDataToHighlight(14)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot15.LineColor
        ElseIf intSelectedDatumFromScope >= 46 And intSelectedDatumFromScope <= 47 Then
            WhatDataToHighlight(15)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot16.LineColor
        ElseIf intSelectedDatumFromScope >= 49 And intSelectedDatumFromScope <= 50 Then
            WhatDataToHighlight(16)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot17.LineColor
        ElseIf intSelectedDatumFromScope >= 52 And intSelectedDatumFromScope <= 53 Then
            WhatDataToHighlight(17)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot18.LineColor
        ElseIf intSelectedDatumFromScope >= 55 And intSelectedDatumFromScope <= 56 Then
            WhatDataToHighlight(18)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot19.LineColor
        ElseIf intSelectedDatumFromScope >= 58 And intSelectedDatumFromScope <= 59 Then
            WhatDataToHighlight(19)
            intHighlightDataElapsed = sampleWaveformGraph.Cursors(2).XPosition         'cursor B x position, which is elapsed time
            colHighlightedLineColor = waveformPlot20.LineColor
        End If

        ' Clears the found flag and the previous-row value before the scan. The earlier highlight
        ' is whitened through the stored column and row, so only one cell per call stays coloured.
        booHighlightedDataFound = False
        intHighlightedDataLastValueInSpreadsheet = 0

        ' initialise colour back to white
        frmAnalysis.sprLineByLine(intHighlightedLastColCursorB, intHighlightedLastRowCursorB).Style.BackColor = Color.White

        Dim rowIndex As Integer
        ' Walks the onset column from the top and stops at the first empty cell. It also stops at
        ' the first exact match or at the first onset later than the cursor. The nearest-row
        ' choice below works by comparing each value with the one before it.
        For rowIndex = 0 To intTotalNoOfAnalysisLines - 1
            strHighlightDataFromSpreadsheet = frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, rowIndex).Value
            If strHighlightDataFromSpreadsheet = Nothing Then
                Exit For
            Else
                ' CInt rounds any fractional text and raises an exception on text that is not
                ' numeric. An empty cell never reaches this line because the loop has already
                ' exited.
                intHighlightDataFromSpreadsheet = CInt(strHighlightDataFromSpreadsheet)
            End If
            ' An exact match on elapsed time colours the current row and records it as the last
            ' highlighted cell.
            If intHighlightDataElapsed = intHighlightDataFromSpreadsheet Then 'Data found
                frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, rowIndex).Style.BackColor = colHighlightedLineColor
                booHighlightedDataFound = True
                intHighlightedLastColCursorB = intHighlightDataOnsetCol
                intHighlightedLastRowCursorB = rowIndex
                Exit For
            ElseIf intHighlightDataFromSpreadsheet > intHighlightDataElapsed Then 'datum found occurred after cursor position, so datum before matches cursor
                ' Only row 0 reaches here with no earlier value, meaning the cursor lies before
                ' the first onset. The first row is then taken as the nearest.
                If intHighlightDataElapsed <= intHighlightDataFromSpreadsheet And rowIndex = 0 Then     'special case cursor event occurred before first event
                    frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, rowIndex).Style.BackColor = colHighlightedLineColor
                    booHighlightedDataFound = True
                    intHighlightedLastColCursorB = intHighlightDataOnsetCol
                    intHighlightedLastRowCursorB = rowIndex
                    Exit For
                End If
                ' The cursor lies between the previous onset and this one, so the nearer of the
                ' two wins. For example, with onsets 100 and 140 the midpoint is 120. A cursor at
                ' 125 colours the current row, while a cursor at 110 colours the previous row at
                ' rowIndex - 1. A cursor exactly on the midpoint goes to the later row.
                intHighlightedMidpoint = (intHighlightDataFromSpreadsheet + intHighlightedDataLastValueInSpreadsheet) / 2
                If intHighlightDataElapsed >= intHighlightedMidpoint Then
                    frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, rowIndex).Style.BackColor = colHighlightedLineColor
                    booHighlightedDataFound = True
                    intHighlightedLastColCursorB = intHighlightDataOnsetCol
                    intHighlightedLastRowCursorB = rowIndex
                    Exit For
                ElseIf intHighlightDataElapsed < intHighlightedMidpoint Then
                    If rowIndex = 0 Then
                        Exit For
                    Else
                        frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, rowIndex - 1).Style.BackColor = colHighlightedLineColor
                        booHighlightedDataFound = True
                        intHighlightedLastColCursorB = intHighlightDataOnsetCol
                        intHighlightedLastRowCursorB = rowIndex - 1
                        Exit For
                    End If
                End If
            End If
            ' Remembers this row's onset so the next iteration can form the midpoint with it.
            intHighlightedDataLastValueInSpreadsheet = intHighlightDataFromSpreadsheet
        Next rowIndex
        ' Handles a cursor after every onset in the column. If the loop ran out, rowIndex is
        ' intTotalNoOfAnalysisLines. If an empty cell ended it, rowIndex is that cell's row, and
        ' intHighlightDataFromSpreadsheet still holds the last filled row's value. Either way
        ' rowIndex - 1 is the last filled row. With onsets 100 and 140 and the cursor at 200, row
        ' 1 is coloured. The scroll that follows uses the last highlighted cell, so a call that
        ' finds nothing keeps the earlier position.
        If rowIndex > 0 Then
            If intHighlightDataElapsed >= intHighlightDataFromSpreadsheet And Not booHighlightedDataFound Then
                frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, rowIndex - 1).Style.BackColor = colHighlightedLineColor
                intHighlightedLastColCursorB = intHighlightDataOnsetCol
                intHighlightedLastRowCursorB = rowIndex - 1
            End If
        End If

        ' move display so that cursor can be seen on the screen (this takes effect when form clicked to load it)
        frmAnalysis.sprLineByLine.FirstDisplayedCell = frmAnalysis.sprLineByLine(intHighlightedLastColCursorB, intHighlightedLastRowCursorB)

    End Sub

    ''' <summary>
    ''' Double-clicking the graph opens the line arranger modally, blocking until it is closed.
    ''' </summary>
    Private Sub sampleWaveformGraph_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles sampleWaveformGraph.DoubleClick
        frmLineArranger.ShowDialog()
    End Sub


    ''' <summary>
    ''' Colours each y-axis custom division label and tick green when its text is in the list for
    ''' the current interface type, and red otherwise. For interface types not tested here, the
    ''' colours are left unchanged. The loops address divisions 0 to 19, so each axis touched must
    ''' hold at least twenty custom divisions.
    ''' </summary>
    Public Sub CheckLineLabelColour()

        Dim indexNumber As Integer

        ' For the three BBTKv2 interface types, the primary axis accepts "B8 HH FP/APT L" and "Mic
        ' 1" among its green labels. Any text not listed, including an empty label, turns red.
        If strInterfaceType = "BBTKv2ELITE" Or strInterfaceType = "BBTKv2PRO" Or strInterfaceType = "BBTKv2ENTRY" Then
            For indexNumber = 0 To 19
                If yAxis.CustomDivisions(indexNumber).Text = "B1 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B2 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B3 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B4 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B5 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B6 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B7 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B8 HH FP/APT L" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B9 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B10 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "Opto 1" _
                Or yAxis.CustomDivisions(indexNumber).Text = "Mic 1" _
                Or yAxis.CustomDivisions(indexNumber).Text = "TTLe in 1" _
                Or yAxis.CustomDivisions(indexNumber).Text = "TTLe in 2" _
                Or yAxis.CustomDivisions(indexNumber).Text = "TTLe in 3" _
                Or yAxis.CustomDivisions(indexNumber).Text = "TTLe in 4" _
                Or yAxis.CustomDivisions(indexNumber).Text = "TTLe in 5" _
                Or yAxis.CustomDivisions(indexNumber).Text = "TTLe in 6" _
                Or yAxis.CustomDivisions(indexNumber).Text = "TTLe in 7" _
                Or yAxis.CustomDivisions(indexNumber).Text = "TTLe in 8" Then

                    yAxis.CustomDivisions(indexNumber).LabelForeColor = Color.Green
                    yAxis.CustomDivisions(indexNumber).TickColor = Color.Green
                Else
                    yAxis.CustomDivisions(indexNumber).LabelForeColor = Color.Red
                    yAxis.CustomDivisions(indexNumber).TickColor = Color.Red
                End If
            Next indexNumber
        End If
        ' The same three interface types also recolour YAxis2. Its list has "B8 HH FP" and "Opto
        ' 2" in place of the primary axis's "B8 HH FP/APT L" and "Mic 1", so the same text can end
        ' up in different colours on the two axes.
        If strInterfaceType = "BBTKv2ELITE" Or strInterfaceType = "BBTKv2PRO" Or strInterfaceType = "BBTKv2ENTRY" Then
            For indexNumber = 0 To 19

                If YAxis2.CustomDivisions(indexNumber).Text = "B1 HH FP" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "B2 HH FP" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "B3 HH FP" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "B4 HH FP" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "B5 HH FP" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "B6 HH FP" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "B7 HH FP" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "B8 HH FP" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "B9 HH FP" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "B10 HH FP" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "Opto 1" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "Opto 2" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "TTLe in 1" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "TTLe in 2" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "TTLe in 3" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "TTLe in 4" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "TTLe in 5" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "TTLe in 6" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "TTLe in 7" _
                Or YAxis2.CustomDivisions(indexNumber).Text = "TTLe in 8" Then

                    YAxis2.CustomDivisions(indexNumber).LabelForeColor = Color.Green
                    YAxis2.CustomDivisions(indexNumber).TickColor = Color.Green
                Else
                    YAxis2.CustomDivisions(indexNumber).LabelForeColor = Color.Red
                    YAxis2.CustomDivisions(indexNumber).TickColor = Color.Red
                End If
            Next indexNumber
        End If

        ' For mBBTKv2 only the primary axis is recoloured, with its own list of button, optical
        ' and TTL labels. YAxis2 keeps whatever colours it already had.
        If strInterfaceType = "mBBTKv2" Then
            For indexNumber = 0 To 19
                If yAxis.CustomDivisions(indexNumber).Text = "Button 8" _
                Or yAxis.CustomDivisions(indexNumber).Text = "Button 7" _
                Or yAxis.CustomDivisions(indexNumber).Text = "Button 6" _
                Or yAxis.CustomDivisions(indexNumber).Text = "Button 5" _
                Or yAxis.CustomDivisions(indexNumber).Text = "Button 4" _
                Or yAxis.CustomDivisions(indexNumber).Text = "Button 3" _
                Or yAxis.CustomDivisions(indexNumber).Text = "Button 2" _
                Or yAxis.CustomDivisions(indexNumber).Text = "Button 1" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B7 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B8 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "Opto 1" _
                Or yAxis.CustomDivisions(indexNumber).Text = "Opto 2" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B10 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "B9 HH FP" _
                Or yAxis.CustomDivisions(indexNumber).Text = "TTL in 3" _
                Or yAxis.CustomDivisions(indexNumber).Text = "TTL in 4" Then

                    yAxis.CustomDivisions(indexNumber).LabelForeColor = Color.Green
                    yAxis.CustomDivisions(indexNumber).TickColor = Color.Green
                Else
                    yAxis.CustomDivisions(indexNumber).LabelForeColor = Color.Red
                    yAxis.CustomDivisions(indexNumber).TickColor = Color.Red
                End If
            Next indexNumber
        End If

    End Sub

    ''' <summary>
    ''' The menu item opens the line labels dialog modally.
    ''' </summary>
    Private Sub LabelJALROTECInputOutputLinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelJALROTECInputOutputLinesToolStripMenuItem.Click
        frmLineLabels.ShowDialog()
    End Sub

    ''' <summary>
    ''' The menu item opens the same line arranger dialog as double-clicking the graph.
    ''' </summary>
    Private Sub LineArrangerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineArrangerToolStripMenuItem.Click
        frmLineArranger.ShowDialog()
    End Sub


End Class
End Namespace
