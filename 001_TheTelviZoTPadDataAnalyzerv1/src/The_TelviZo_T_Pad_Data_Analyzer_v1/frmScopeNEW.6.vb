' Maps a graph cursor onto the matching row of an analysis grid on another form and highlights
' that row. The cursor's vertical position picks one of twenty plot bands, which gives the band's
' line colour and is passed as an index to WhatDataToHighlight. Its horizontal position becomes
' the value to search for. The method then scans the grid column held in intHighlightDataOnsetCol
' from the top, stopping at the first empty cell, and colours the row whose value equals the
' cursor or lies nearest to it, choosing between two neighbours at their rounded midpoint.
' Form-level fields carry the previously highlighted cell between calls so that it can be reset to
' white before a new cell is coloured.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScopeNEW
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Relies on intHighlightDataOnsetCol and intTotalNoOfAnalysisLines being set outside this
    ''' method. intHighlightedLastColCursorB and intHighlightedLastRowCursorB must point at an
    ''' existing cell, because that cell is whitened on every call.
    ''' </summary>
    Public Sub HighlightDataCursorB_ORIGINAL()
        Dim intRowLoopFromForm As Integer
        Dim dblCursor2Pos As Double

        ' Each band is one unit tall and starts at 1 + 3k, for k = 0 to 19, so a Y of 25.4 selects
        ' index 8 and ScatterPlot9's colour. A Y in a gap (such as 2.5 or 3) or above 59 matches
        ' no branch, and the elapsed value and colour from the previous call are kept.
        dblCursor2Pos = ScatterGraph.Cursors(2).YPosition


        If dblCursor2Pos >= 1 And dblCursor2Pos <= 2 Then
            Call WhatDataToHighlight(0)
            ' The Double X position is converted to Integer on assignment, so it is rounded before
            ' being compared with the grid's integer values.
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot1.LineColor

        ElseIf dblCursor2Pos >= 4 And dblCursor2Pos <= 5 Then
            Call WhatDataToHighlight(1)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot2.LineColor

        ElseIf dblCursor2Pos >= 7 And dblCursor2Pos <= 8 Then
            Call WhatDataToHighlight(2)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot3.LineColor

        ElseIf dblCursor2Pos >= 10 And dblCursor2Pos <= 11 Then
            Call WhatDataToHighlight(3)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot4.LineColor

        ElseIf dblCursor2Pos >= 13 And dblCursor2Pos <= 14 Then
            Call WhatDataToHighlight(4)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot5.LineColor

        ElseIf dblCursor2Pos >= 16 And dblCursor2Pos <= 17 Then
            Call WhatDataToHighlight(5)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot6.LineColor

        ElseIf dblCursor2Pos >= 19 And dblCursor2Pos <= 20 Then
            Call WhatDataToHighlight(6)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot7.LineColor

        ElseIf dblCursor2Pos >= 22 And dblCursor2Pos <= 23 Then
            Call WhatDataToHighlight(7)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot8.LineColor

        ElseIf dblCursor2Pos >= 25 And dblCursor2Pos <= 26 Then
            Call WhatDataToHighlight(8)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot9.LineColor

        ElseIf dblCursor2Pos >= 28 And dblCursor2Pos <= 29 Then
            Call WhatDataToHighlight(9)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot10.LineColor

        ElseIf dblCursor2Pos >= 31 And dblCursor2Pos <= 32 Then
            Call WhatDataToHighlight(10)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot11.LineColor

        ElseIf dblCursor2Pos >= 34 And dblCursor2Pos <= 35 Then
            Call WhatDataToHighlight(11)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot12.LineColor

        ElseIf dblCursor2Pos >= 37 And dblCursor2Pos <= 38 Then
            Call WhatDataToHighlight(12)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot13.LineColor

        ElseIf dblCursor2Pos >= 40 And dblCursor2Pos <= 41 Then
            Call WhatDataToHighlight(13)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot14.LineColor

        ElseIf dblCursor2Pos >= 43 And dblCursor2Pos <= 44 Then
            Call WhatDataToHighlight(14)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot15.LineColor

        ElseIf dblCursor2Pos >= 46 And dblCursor2Pos <= 47 Then
            Call WhatDataToHighlight(15)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot16.LineColor

        ElseIf dblCursor2Pos >= 49 And dblCursor2Pos <= 50 Then
            Call WhatDataToHighlight(16)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot17.LineColor

        ElseIf dblCursor2Pos >= 52 And dblCursor2Pos <= 53 Then
            Call WhatDataToHighlight(17)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot18.LineColor

        ElseIf dblCursor2Pos >= 55 And dblCursor2Pos <= 56 Then
            Call WhatDataToHighlight(18)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot19.LineColor

        ElseIf dblCursor2Pos >= 58 And dblCursor2Pos <= 59 Then
            Call WhatDataToHighlight(19)
            intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
            colHighlightedLineColor = ScatterPlot20.LineColor

        End If

        ' Reset on every call, so the midpoint logic treats the value before row 0 as 0.
        booHighlightedDataFound = 0
        intHighlightedDataLastValueInSpreadsheet = 0


        ' Whitens the cell coloured on the previous call before anything new is coloured, so
        ' highlights do not pile up across calls.
        frmAnalysis.sprLineByLine(intHighlightedLastColCursorB, intHighlightedLastRowCursorB).Style.BackColor = System.Drawing.Color.White

        For intRowLoopFromForm = 0 To intTotalNoOfAnalysisLines - 1
            ' Cells are addressed as (column, row). An empty cell marks the end of the data, so
            ' rows after a gap are never searched.
            strHighlightDataFromSpreadsheet = (CStr(frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, intRowLoopFromForm).Value))
            If strHighlightDataFromSpreadsheet = Nothing Then
                Exit For

            End If
            ' CInt throws if the cell holds text that is not numeric.
            intHighlightDataFromSpreadsheet = CInt(strHighlightDataFromSpreadsheet)
            'Scenario 1.  The data appears exactly
            If intHighlightDataElapsed = intHighlightDataFromSpreadsheet Then
                frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, intRowLoopFromForm).Style.BackColor = colHighlightedLineColor
                booHighlightedDataFound = 1
                intHighlightedLastColCursorB = intHighlightDataOnsetCol
                intHighlightedLastRowCursorB = intRowLoopFromForm
                Exit For

                'Scenario 2.  The data doesn't appear exactly, so the nearest line must be chosen for highlighting
            ElseIf intHighlightDataFromSpreadsheet > intHighlightDataElapsed Then
                'It is 2a if it is between the first point on the line and 0 ms, or it is 2b if it is between two points on lines in form.
                If intHighlightDataElapsed <= intHighlightDataFromSpreadsheet And intRowLoopFromForm = 0 Then
                    ' On row 0, any value above the cursor means the cursor lies before the first
                    ' point, so the first row is taken without a midpoint check.
                    frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, intRowLoopFromForm).Style.BackColor = colHighlightedLineColor
                    booHighlightedDataFound = 1
                    intHighlightedLastColCursorB = intHighlightDataOnsetCol
                    intHighlightedLastRowCursorB = intRowLoopFromForm
                    Exit For
                End If
                ' For example, with a previous value of 100 and a current value of 140, the
                ' midpoint is 120. A cursor at 125 highlights this row, a cursor at 110 highlights
                ' the previous row, and a cursor at exactly 120 picks this row. CInt rounds halves
                ' to even, so 100 and 141 also give a midpoint of 120.
                intHighlightedMidpoint = CInt((intHighlightDataFromSpreadsheet + intHighlightedDataLastValueInSpreadsheet) / 2)
                If intHighlightDataElapsed >= intHighlightedMidpoint Then
                    frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, intRowLoopFromForm).Style.BackColor = colHighlightedLineColor
                    booHighlightedDataFound = 1
                    intHighlightedLastColCursorB = intHighlightDataOnsetCol
                    intHighlightedLastRowCursorB = intRowLoopFromForm
                    Exit For

                ElseIf intHighlightDataElapsed < intHighlightedMidpoint Then
                    'This code is required if the row is 0 because it has no previous value which can be highlighted instead
                    If intRowLoopFromForm = 0 Then

                        Exit For
                    End If
                    frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, intRowLoopFromForm - 1).Style.BackColor = colHighlightedLineColor
                    booHighlightedDataFound = 1
                    intHighlightedLastColCursorB = intHighlightDataOnsetCol
                    intHighlightedLastRowCursorB = intRowLoopFromForm - 1
                    Exit For

                End If
            End If

            ' Stored only for rows whose value is below the cursor, because an equal or larger
            ' value always leaves the loop before reaching this line.
            intHighlightedDataLastValueInSpreadsheet = intHighlightDataFromSpreadsheet
        Next

        ' This is reached when every scanned value was below the cursor. The loop stopped either
        ' at an empty cell or after the last line, and in both cases intRowLoopFromForm is one
        ' past the last filled row, so that row is taken. The row > 0 test keeps an empty first
        ' cell from indexing row -1.
        If intRowLoopFromForm > 0 And intHighlightDataElapsed >= intHighlightDataFromSpreadsheet And booHighlightedDataFound = 0 Then
            frmAnalysis.sprLineByLine(intHighlightDataOnsetCol, intRowLoopFromForm - 1).Style.BackColor = colHighlightedLineColor
            intHighlightedLastColCursorB = intHighlightDataOnsetCol
            intHighlightedLastRowCursorB = intRowLoopFromForm - 1
        End If

        ' Scrolls the grid so the chosen cell is the first one shown. If no cell was chosen, this
        ' points back at the cell that was just whitened.
        frmAnalysis.sprLineByLine.FirstDisplayedCell = frmAnalysis.sprLineByLine(intHighlightedLastColCursorB, intHighlightedLastRowCursorB)

    End Sub
End Class
End Namespace
