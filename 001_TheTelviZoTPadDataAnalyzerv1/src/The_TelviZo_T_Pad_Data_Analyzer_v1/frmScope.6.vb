' Links cursor positions on the scope's waveform graph to rows of the line-by-line spreadsheet on
' the analysis form: it paints the matching cell in the plot's line colour and scrolls to it, and
' it also toggles the mouse-status label. The menu click handler repaints earlier highlights
' white. It then calls HighlightData when cursor 0 is visible, or HighlightDataCursorA and
' HighlightDataCursorB when cursor 1 is visible. Each highlight routine maps its cursor's Y
' position to a graph line, and WhatDataToHighlight turns that line's axis label into a
' spreadsheet column. The routine then walks that column's values to find the row nearest the
' cursor's X position. The routines share working fields (column, target, colour, found flag) but
' remember separate painted cells, which later calls use to repaint old highlights white.
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScope
    Inherits System.Windows.Forms.Form

    Private Sub ShowTooltipToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowTooltipToolStripMenuItem.Click

        ' Label visibility simply mirrors the item's Checked state at the moment of the click;
        ' nothing else on the form changes.
        If ShowTooltipToolStripMenuItem.Checked = True Then
            lblMouseStatus.Visible = True
        Else
            lblMouseStatus.Visible = False
        End If
    End Sub
    Private Sub HighlightInDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HighlightInDataToolStripMenuItem.Click
        ' With cursor 0 shown, the cells remembered for cursors A and B are repainted white before
        ' the single-cursor search, so stale two-cursor highlights do not stay on the spreadsheet.
        If sampleWaveformGraph.Cursors(0).Visible = True Then
            frmAnalysis.sprLineByLine.Item(intHighlightedLastColCursorA, intHighlightedLastRowCursorA).Style.BackColor = Color.White
            frmAnalysis.sprLineByLine.Item(intHighlightedLastColCursorB, intHighlightedLastRowCursorB).Style.BackColor = Color.White
            frmAnalysis.sprLineByLine.ClearSelection()
            HighlightData()
        End If
        ' With cursor 1 shown, the single-cursor cell is whitened instead and both A and B
        ' searches run; if both cursors are visible, both blocks run one after the other.
        If sampleWaveformGraph.Cursors(1).Visible = True Then
            frmAnalysis.sprLineByLine.Item(intHighlightedLastCol, intHighlightedLastRow).Style.BackColor = Color.White
            frmAnalysis.sprLineByLine.ClearSelection()
            HighlightDataCursorA()
            HighlightDataCursorB()
        End If

    End Sub
    ''' <summary>
    ''' Sets intHighlightDataOnsetCol to the spreadsheet column for the graph line at zero-based
    ''' index intLine. The line's Y-axis custom division label is compared with configured entries 1
    ''' to 36 (entry 0 is never checked). The loop never exits early, so the last matching entry
    ''' wins. If no entry matches, the column keeps whatever value the previous call left.
    ''' </summary>
    Private Sub WhatDataToHighlight(ByVal intLine As Integer)
        Dim strWhatDataState As String
        Dim intWhatDataLoop As Integer

        ' The custom division at index intLine carries that graph line's label, which is the key
        ' into the label configuration table.
        strWhatDataState = yAxis.CustomDivisions(intLine).Text

        For intWhatDataLoop = 1 To 36 Step 1
            If strWhatDataState = strScopeLineLabelConfig(intWhatDataLoop) Then
                intHighlightDataOnsetCol = intScopeLineSpreadsheetColOnset(intWhatDataLoop)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds and paints the spreadsheet cell nearest cursor 0. The Select chooses the column, the
    ''' target X value and the colour. The loop then scans that column top-down until it reaches a
    ''' value at or above the target. The row whose value lies closest by midpoint is painted and
    ''' remembered in intHighlightedLastCol/Row, and the grid scrolls to it.
    ''' </summary>
    Public Sub HighlightData()
        Dim intLoop As Integer

        Select Case sampleWaveformGraph.Cursors(0).YPosition

            Case 1 To 2
                WhatDataToHighlight(0) ' 0 represents line 1 on the NI graph

                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot1.LineColor
            Case 4 To 5
                WhatDataToHighlight(1) ' 1 represents line 2
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot2.LineColor
            Case 7 To 8
                WhatDataToHighlight(2) ' 2 represents line 3
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot3.LineColor
            Case 10 To 11
                WhatDataToHighlight(3) ' 3 represents line 4
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot4.LineColor
            Case 13 To 14
                WhatDataToHighlight(4) ' 4 represents line 5
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot5.LineColor
            Case 16 To 17
                WhatDataToHighlight(5) ' 5 represents line 6
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot6.LineColor
            Case 19 To 20
                WhatDataToHighlight(6) ' 6 represents line 7
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot7.LineColor
            Case 22 To 23
                WhatDataToHighlight(7) ' 7 represents line 8
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot8.LineColor
            Case 25 To 26
                WhatDataToHighlight(8) ' 8 represents line 9
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot9.LineColor
            Case 28 To 29
                WhatDataToHighlight(9)  ' 9 represents line 10
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot10.LineColor
            Case 31 To 32
                WhatDataToHighlight(10)  ' 10 represents line 11
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot11.LineColor
            Case 34 To 35
                WhatDataToHighlight(11)  ' 11 represents line 12
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot12.LineColor
            Case 37 To 38
                WhatDataToHighlight(12)  ' 12 represents line 13
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot13.LineColor
            Case 40 To 41
                WhatDataToHighlight(13)  ' 13 represents line 14
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot14.LineColor
            Case 43 To 44
                WhatDataToHighlight(14)  ' 14 represents line 15
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot15.LineColor
            Case 46 To 47
                WhatDataToHighlight(15)  ' 15 represents line 16
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot16.LineColor
            Case 49 To 50
                WhatDataToHighlight(16)  ' 16 represents line 17
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot17.LineColor
            Case 52 To 53
                WhatDataToHighlight(17)  ' 17 represents line 18
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot18.LineColor
            Case 55 To 56
                WhatDataToHighlight(18)  ' 18 represents line 19
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot19.LineColor
            Case 58 To 59
                WhatDataToHighlight(19)  ' 19 represents line 20
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(0).XPosition
                colHighlightedLineColor = waveformPlot20.LineColor
        End Select

        ' Lets find the data on the spreadsheet
        booHighlightedDataFound = False
        ' The midpoint is only computed for a row after the first, and every earlier row was below
        ' the target by then, so this always holds the value of the row just above it.
        intHighlightedDataLastValueInSpreadsheet = 0

        ' Whitening the previous single-cursor cell first keeps at most one cell coloured for this
        ' cursor.
        frmAnalysis.sprLineByLine.Item(intHighlightedLastCol, intHighlightedLastRow).Style.BackColor = Color.White
        ' The nearest-row logic relies on the column's values rising down the rows; the first
        ' value at or above the target ends the scan.
        For intLoop = 0 To intTotalNoOfAnalysisLines - 1 Step 1
            strHighlightDataFromSpreadsheet = frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop).Value
            ' An empty cell marks the end of the data, so the column may hold fewer rows than
            ' intTotalNoOfAnalysisLines.
            If strHighlightDataFromSpreadsheet = Nothing Then ' No more data in spreadsheet
                Exit For
            Else
                ' The cell value is converted to a number so it can be compared with the cursor's
                ' X position and averaged below.
                intHighlightDataFromSpreadsheet = strHighlightDataFromSpreadsheet ' recast as an integer so we can do maths below

                ' An exact match paints this row, and its column and row are stored so the next
                ' call or the menu handler can whiten it.
                If intHighlightDataElapsed = intHighlightDataFromSpreadsheet Then ' wow we have found an exact match
                    frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop).Style.BackColor = colHighlightedLineColor
                    booHighlightedDataFound = True
                    intHighlightedLastCol = intHighlightDataOnsetCol
                    intHighlightedLastRow = intLoop
                    Exit For
                ElseIf intHighlightDataFromSpreadsheet > intHighlightDataElapsed Then
                    ' Reached when the very first row already exceeds the target: there is no
                    ' earlier row to compare with, so row 0 is painted. The first half of the
                    ' condition is always true on this branch.
                    If intHighlightDataElapsed <= intHighlightDataFromSpreadsheet And intLoop = 0 Then
                        frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop).Style.BackColor = colHighlightedLineColor
                        booHighlightedDataFound = True
                        intHighlightedLastCol = intHighlightDataOnsetCol
                        intHighlightedLastRow = intLoop
                        Exit For
                    Else
                        ' Rounds to the nearer of the two rows around the target. For example, the
                        ' previous row holds 100 and this row holds 140, so the midpoint is 120. A
                        ' target of 125 paints this row, a target of 110 paints the previous row,
                        ' and a target of exactly 120 goes to this later row.
                        intHighlightedMidpoint = (intHighlightDataFromSpreadsheet + intHighlightedDataLastValueInSpreadsheet) / 2
                        If intHighlightDataElapsed >= intHighlightedMidpoint Then
                            frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop).Style.BackColor = colHighlightedLineColor
                            booHighlightedDataFound = True
                            intHighlightedLastCol = intHighlightDataOnsetCol
                            intHighlightedLastRow = intLoop
                            Exit For
                        ElseIf intHighlightDataElapsed < intHighlightedMidpoint Then
                            If intLoop = 0 Then Exit For ' No data at the begining of the spreadsheet to paint so get out
                            frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop - 1).Style.BackColor = colHighlightedLineColor
                            booHighlightedDataFound = True
                            intHighlightedLastCol = intHighlightDataOnsetCol
                            intHighlightedLastRow = intLoop - 1
                            Exit For
                        End If
                    End If
                Else    ' intHighlightDataFromSpreadsheet <= intHighlightDataElapsed
                    ' This row is still below the target, so its value is kept for the midpoint
                    ' and the scan continues.
                    intHighlightedDataLastValueInSpreadsheet = intHighlightDataFromSpreadsheet
                End If
            End If
        Next
        ' Lets deal with the case where the last data point chosen as the highlighted data point is in the last row of spreadsheet data
        If intLoop > 0 Then
            ' Handles a target beyond every value read. After a full loop intLoop equals
            ' intTotalNoOfAnalysisLines, so intLoop - 1 is the last row. After an exit on an empty
            ' cell at row k, intHighlightDataFromSpreadsheet still holds row k-1's number, so the
            ' last filled row is painted. booHighlightedDataFound is left False here.
            If intHighlightDataElapsed >= intHighlightDataFromSpreadsheet And booHighlightedDataFound = False Then
                frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop - 1).Style.BackColor = colHighlightedLineColor
                intHighlightedLastCol = intHighlightDataOnsetCol
                intHighlightedLastRow = intLoop - 1
            End If
        End If
        ' Scrolls so the remembered cell is the first one displayed. If nothing was painted in
        ' this call, this is the cell from the previous call, which was just repainted white.
        frmAnalysis.sprLineByLine.FirstDisplayedCell = frmAnalysis.sprLineByLine.Item(intHighlightedLastCol, intHighlightedLastRow)
    End Sub
    ''' <summary>
    ''' Runs the same search as HighlightData for cursor 1, but stores its painted cell in
    ''' intHighlightedLastColCursorA/RowCursorA. The column, target, colour and found-flag fields
    ''' are shared with HighlightData, so each call overwrites what the other left.
    ''' </summary>
    Public Sub HighlightDataCursorA()
        Dim intLoop As Integer

        ' Uses the same three-unit band layout as HighlightData (line n at Y 3n-2 to 3n-1), read
        ' from cursor 1 instead of cursor 0.
        Select Case sampleWaveformGraph.Cursors(1).YPosition

            Case 1 To 2
                WhatDataToHighlight(0) ' 0 represents line 1 on the NI graph

                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot1.LineColor
            Case 4 To 5
                WhatDataToHighlight(1) ' 1 represents line 2
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot2.LineColor
            Case 7 To 8
                WhatDataToHighlight(2) ' 2 represents line 3
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot3.LineColor
            Case 10 To 11
                WhatDataToHighlight(3) ' 3 represents line 4
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot4.LineColor
            Case 13 To 14
                WhatDataToHighlight(4) ' 4 represents line 5
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot5.LineColor
            Case 16 To 17
                WhatDataToHighlight(5) ' 5 represents line 6
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot6.LineColor
            Case 19 To 20
                WhatDataToHighlight(6) ' 6 represents line 7
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot7.LineColor
            Case 22 To 23
                WhatDataToHighlight(7) ' 7 represents line 8
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot8.LineColor
            Case 25 To 26
                WhatDataToHighlight(8) ' 8 represents line 9
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot9.LineColor
            Case 28 To 29
                WhatDataToHighlight(9)  ' 9 represents line 10
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot10.LineColor
            Case 31 To 32
                WhatDataToHighlight(10)  ' 10 represents line 11
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot11.LineColor
            Case 34 To 35
                WhatDataToHighlight(11)  ' 11 represents line 12
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot12.LineColor
            Case 37 To 38
                WhatDataToHighlight(12)  ' 12 represents line 13
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot13.LineColor
            Case 40 To 41
                WhatDataToHighlight(13)  ' 13 represents line 14
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot14.LineColor
            Case 43 To 44
                WhatDataToHighlight(14)  ' 14 represents line 15
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot15.LineColor
            Case 46 To 47
                WhatDataToHighlight(15)  ' 15 represents line 16
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot16.LineColor
            Case 49 To 50
                WhatDataToHighlight(16)  ' 16 represents line 17
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot17.LineColor
            Case 52 To 53
                WhatDataToHighlight(17)  ' 17 represents line 18
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot18.LineColor
            Case 55 To 56
                WhatDataToHighlight(18)  ' 18 represents line 19
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot19.LineColor
            Case 58 To 59
                WhatDataToHighlight(19)  ' 19 represents line 20
                intHighlightDataElapsed = sampleWaveformGraph.Cursors(1).XPosition
                colHighlightedLineColor = waveformPlot20.LineColor
        End Select

        ' Lets find the data on the spreadsheet
        booHighlightedDataFound = False
        intHighlightedDataLastValueInSpreadsheet = 0

        ' Only cursor A's previous cell is whitened here; the menu click handler whitens the
        ' single-cursor cell before calling this.
        frmAnalysis.sprLineByLine.Item(intHighlightedLastColCursorA, intHighlightedLastRowCursorA).Style.BackColor = Color.White
        For intLoop = 0 To intTotalNoOfAnalysisLines - 1 Step 1
            strHighlightDataFromSpreadsheet = frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop).Value
            If strHighlightDataFromSpreadsheet = Nothing Then ' No more data in spreadsheet
                Exit For
            Else
                ' The cell value is converted to a number so the comparisons and the midpoint
                ' below can be done with it.
                intHighlightDataFromSpreadsheet = strHighlightDataFromSpreadsheet ' recast as an integer so we can do maths below

                If intHighlightDataElapsed = intHighlightDataFromSpreadsheet Then ' wow we have found an exact match
                    frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop).Style.BackColor = colHighlightedLineColor
                    booHighlightedDataFound = True
                    intHighlightedLastColCursorA = intHighlightDataOnsetCol
                    intHighlightedLastRowCursorA = intLoop
                    Exit For
                ElseIf intHighlightDataFromSpreadsheet > intHighlightDataElapsed Then
                    ' Row 0 already exceeds the target, so it is painted without a midpoint
                    ' comparison, just as in HighlightData.
                    If intHighlightDataElapsed <= intHighlightDataFromSpreadsheet And intLoop = 0 Then
                        frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop).Style.BackColor = colHighlightedLineColor
                        booHighlightedDataFound = True
                        intHighlightedLastColCursorA = intHighlightDataOnsetCol
                        intHighlightedLastRowCursorA = intLoop
                        Exit For
                    Else
                        ' This is the same nearest-row rounding as HighlightData. For example,
                        ' with rows holding 200 and 260, the midpoint is 230, so a target of 240
                        ' paints the 260 row and a target of 215 paints the 200 row.
                        intHighlightedMidpoint = (intHighlightDataFromSpreadsheet + intHighlightedDataLastValueInSpreadsheet) / 2
                        If intHighlightDataElapsed >= intHighlightedMidpoint Then
                            frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop).Style.BackColor = colHighlightedLineColor
                            booHighlightedDataFound = True
                            intHighlightedLastColCursorA = intHighlightDataOnsetCol
                            intHighlightedLastRowCursorA = intLoop
                            Exit For
                        ElseIf intHighlightDataElapsed < intHighlightedMidpoint Then
                            If intLoop = 0 Then Exit For ' No data at the begining of the spreadsheet to paint so get out
                            frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop - 1).Style.BackColor = colHighlightedLineColor
                            booHighlightedDataFound = True
                            intHighlightedLastColCursorA = intHighlightDataOnsetCol
                            intHighlightedLastRowCursorA = intLoop - 1
                            Exit For
                        End If
                    End If
                Else    ' intHighlightDataFromSpreadsheet <= intHighlightDataElapsed
                    ' This row's value is below the target, so it is kept as the lower bound for
                    ' the midpoint.
                    intHighlightedDataLastValueInSpreadsheet = intHighlightDataFromSpreadsheet
                End If
            End If
        Next
        ' Lets deal with the case where the last data point chosen as the highlighted data point is in the last row of spreadsheet data
        If intLoop > 0 Then
            ' This is the same end-of-data fallback as HighlightData: when the target lies past
            ' every value read, the last filled row is painted and recorded in cursor A's fields.
            If intHighlightDataElapsed >= intHighlightDataFromSpreadsheet And booHighlightedDataFound = False Then
                frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, intLoop - 1).Style.BackColor = colHighlightedLineColor
                intHighlightedLastColCursorA = intHighlightDataOnsetCol
                intHighlightedLastRowCursorA = intLoop - 1
            End If
        End If
        ' Scrolls the grid to cursor A's remembered cell. When nothing was found, that is the cell
        ' just whitened at the start of the call.
        frmAnalysis.sprLineByLine.FirstDisplayedCell = frmAnalysis.sprLineByLine.Item(intHighlightedLastColCursorA, intHighlightedLastRowCursorA)
    End Sub
End Class
End Namespace
