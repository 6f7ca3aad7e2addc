Imports NationalInstruments.UI


Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScopeNEW
    Inherits System.Windows.Forms.Form




#Region "User subroutines"
    ''' <summary>
    ''' Maps cursor A's vertical position to one of twenty traces. It then finds the onset row
    ''' nearest the cursor's time in that trace's onset column, colours the row and scrolls it into
    ''' view. The search assumes the onset column ascends down the sheet, because it stops at the
    ''' first value later than the cursor.
    ''' </summary>
    Public Sub HighlightDataCursorA_ORIGINAL()
        Dim intRow As Integer

        ' Each trace owns a band three units tall. Trace n (from 0) matches n*3+1 to n*3+2, so
        ' index 3 matches 10 to 11. A position between bands (such as 3 or 9.5), below 1 or above
        ' 59 matches no Case. In that case WhatDataToHighlight is not called, and the time and
        ' colour from the previous call are reused.
        Select Case ScatterGraph.Cursors(1).YPosition
            Case 1 To 2
                WhatDataToHighlight(0)
                ' XPosition is a Double, and assigning it to an Integer rounds to the nearest
                ' whole number with ties to even. For example, 12.5 becomes 12 and 13.5 becomes
                ' 14.
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot1.LineColor

            Case 4 To 5
                WhatDataToHighlight(1)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot2.LineColor

            Case 7 To 8
                WhatDataToHighlight(2)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot3.LineColor

            Case 10 To 11
                WhatDataToHighlight(3)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot4.LineColor

            Case 13 To 14
                WhatDataToHighlight(4)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot5.LineColor

            Case 16 To 17
                WhatDataToHighlight(5)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot6.LineColor

            Case 19 To 20
                WhatDataToHighlight(6)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot7.LineColor

            Case 22 To 23
                WhatDataToHighlight(7)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot8.LineColor

            Case 25 To 26
                WhatDataToHighlight(8)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot9.LineColor

            Case 28 To 29
                WhatDataToHighlight(9)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot10.LineColor

            Case 31 To 32
                WhatDataToHighlight(10)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot11.LineColor

            Case 34 To 35
                WhatDataToHighlight(11)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot12.LineColor

            Case 37 To 38
                WhatDataToHighlight(12)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot13.LineColor

            Case 40 To 41
                WhatDataToHighlight(13)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot14.LineColor

            Case 43 To 44
                WhatDataToHighlight(14)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot15.LineColor

            Case 46 To 47
                WhatDataToHighlight(15)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot16.LineColor

            Case 49 To 50
                WhatDataToHighlight(16)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot17.LineColor

            Case 52 To 53
                WhatDataToHighlight(17)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot18.LineColor

            Case 55 To 56
                WhatDataToHighlight(18)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot19.LineColor

            Case 58 To 59
                WhatDataToHighlight(19)
                intHighlightDataElapsed = ScatterGraph.Cursors(1).XPosition
                colHighlightedLineColor = ScatterPlot20.LineColor

        End Select
        'First check if vertical cursor A is roughly aligning with a data point in the values of this data type. A flag will signal whether such a point was found


        booHighlightedDataFound = False
        ' The midpoint branch only runs from row 1 onwards, and by then this holds the previous
        ' row's onset. The zero set here never enters a midpoint.
        intHighlightedDataLastValueInSpreadsheet = 0

        'Deselect the latest highlighted cell in spreadsheet to prevent it being locked for original colour
        frmAnalysis.sprLineByLine.Item(Me.intHighlightedLastColCursorA, Me.intHighlightedLastRowCursorA).Style.BackColor = Color.White

        ' After the loop, intRow is the row where the scan stopped: the matched row, the first
        ' blank row, or intTotalNoOfAnalysisLines if every row held data. The end-point step below
        ' relies on this value.
        For intRow = 0 To Module1.intTotalNoOfAnalysisLines - 1

            strHighlightDataFromSpreadsheet = frmAnalysis.sprLineByLine.Item(Me.intHighlightDataOnsetCol, intRow).Value

            ' A blank cell ends the scan, because comparing a String with Nothing is also true for
            ' an empty string. Rows after the first blank are never read.
            If strHighlightDataFromSpreadsheet = Nothing Then
                Exit For
            End If

            ' CInt rounds fractional text to the nearest integer with ties to even. It throws
            ' InvalidCastException on text that is not a number.
            intHighlightDataFromSpreadsheet = CInt(strHighlightDataFromSpreadsheet)

            'if cursor is at exact time point that has data, set colour to the appropriate data type
            If intHighlightDataElapsed = intHighlightDataFromSpreadsheet Then
                frmAnalysis.sprLineByLine.Item(Me.intHighlightDataOnsetCol, intRow).Style.BackColor = colHighlightedLineColor
                Me.booHighlightedDataFound = True
                intHighlightedLastColCursorA = Me.intHighlightDataOnsetCol
                intHighlightedLastRowCursorA = intRow
                Exit For

            ElseIf intHighlightDataFromSpreadsheet > intHighlightDataElapsed Then 'need to use elapsed time for comparision, not time of sample point that datatype starts (intHighlightDataFromSpreadsheet)
                ' Inside this branch the first condition always holds, so only intRow = 0 decides.
                ' A cursor earlier than the first onset selects row 0 however far away it is, e.g.
                ' first onset 30 with the cursor at 5.
                If intHighlightDataElapsed <= intHighlightDataFromSpreadsheet And intRow = 0 Then 'to deal with fact that sometimes 1st data row is not 0:00
                    frmAnalysis.sprLineByLine.Item(Me.intHighlightDataOnsetCol, intRow).Style.BackColor = colHighlightedLineColor
                    Me.booHighlightedDataFound = True
                    intHighlightedLastColCursorA = Me.intHighlightDataOnsetCol
                    intHighlightedLastRowCursorA = intRow
                    Exit For

                Else 'highlight data to nearest point
                    ' This is the integer midpoint between the previous and current onsets,
                    ' rounded with ties to even. Onsets 100 and 105 give 102.5, which is stored as
                    ' 102.
                    intHighlightedMidpoint = (intHighlightDataFromSpreadsheet + intHighlightedDataLastValueInSpreadsheet) / 2
                    ' The later row wins a tie. With midpoint 102, a cursor at 102 selects the 105
                    ' row and a cursor at 101 selects the 100 row.
                    If intHighlightDataElapsed >= intHighlightedMidpoint Then
                        'select data implicated by cursor (the later one)
                        frmAnalysis.sprLineByLine.Item(Me.intHighlightDataOnsetCol, intRow).Style.BackColor = colHighlightedLineColor
                        Me.booHighlightedDataFound = True
                        intHighlightedLastColCursorA = Me.intHighlightDataOnsetCol
                        intHighlightedLastRowCursorA = intRow
                        Exit For
                    ElseIf intHighlightDataElapsed < intHighlightedMidpoint Then
                        If intRow = 0 Then 'probably will never occur
                            Exit For
                        Else
                            'select previous row data
                            frmAnalysis.sprLineByLine.Item(Me.intHighlightDataOnsetCol, intRow - 1).Style.BackColor = colHighlightedLineColor
                            Me.booHighlightedDataFound = True
                            intHighlightedLastColCursorA = Me.intHighlightDataOnsetCol
                            intHighlightedLastRowCursorA = intRow - 1
                            Exit For
                        End If
                    End If
                End If
            End If

            ' Kept so the next row can form its midpoint.
            Me.intHighlightedDataLastValueInSpreadsheet = intHighlightDataFromSpreadsheet
        Next
        'necessary to deal with end points, i.e. at the end of all data (just check last point)
        If intRow > 0 Then 'to deal with no data in spreadsheet at all
            ' This is reached unmatched only when the cursor is at or after the last onset read,
            ' and intRow - 1 is then the last data row. The intRow > 0 guard skips an empty
            ' column. booHighlightedDataFound stays False here even though a cell is coloured.
            If intHighlightDataElapsed >= intHighlightDataFromSpreadsheet And Me.booHighlightedDataFound = False Then
                frmAnalysis.sprLineByLine.Item(Me.intHighlightDataOnsetCol, intRow - 1).Style.BackColor = colHighlightedLineColor
                intHighlightedLastColCursorA = Me.intHighlightDataOnsetCol
                intHighlightedLastRowCursorA = intRow - 1
            End If
        End If

        'Show active cell
        'Note, cannot get to show top-most cell on display, always seems to show one cell below regardless of how set (maybe linked to conditional formatting?)
        frmAnalysis.sprLineByLine.FirstDisplayedCell = frmAnalysis.sprLineByLine(intHighlightedLastColCursorA, intHighlightedLastRowCursorA)
    End Sub

    ''' <summary>
    ''' Same search for cursor B, with these differences: it reads cursor index 2 and addresses
    ''' cells through fpLineByLine.Sheets(0). It sets and shows the active cell instead of
    ''' FirstDisplayedCell.
    ''' </summary>
    Public Sub HighlightDataCursorB()

        Dim intRow As Integer

        Select Case ScatterGraph.Cursors(2).YPosition
            Case 1 To 2
                WhatDataToHighlight(0)
                ' Rounds to the nearest whole number with ties to even, as for cursor A.
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot1.LineColor

            Case 4 To 5
                WhatDataToHighlight(1)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot2.LineColor

            Case 7 To 8
                WhatDataToHighlight(2)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot3.LineColor

            Case 10 To 11
                WhatDataToHighlight(3)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot4.LineColor

            Case 13 To 14
                WhatDataToHighlight(4)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot5.LineColor

            Case 16 To 17
                WhatDataToHighlight(5)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot6.LineColor

            Case 19 To 20
                WhatDataToHighlight(6)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot7.LineColor

            Case 22 To 23
                WhatDataToHighlight(7)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot8.LineColor

            Case 25 To 26
                WhatDataToHighlight(8)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot9.LineColor

            Case 28 To 29
                WhatDataToHighlight(9)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot10.LineColor

            Case 31 To 32
                WhatDataToHighlight(10)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot11.LineColor

            Case 34 To 35
                WhatDataToHighlight(11)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot12.LineColor

            Case 37 To 38
                WhatDataToHighlight(12)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot13.LineColor

            Case 40 To 41
                WhatDataToHighlight(13)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot14.LineColor

            Case 43 To 44
                WhatDataToHighlight(14)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot15.LineColor

            Case 46 To 47
                WhatDataToHighlight(15)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot16.LineColor

            Case 49 To 50
                WhatDataToHighlight(16)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot17.LineColor

            Case 52 To 53
                WhatDataToHighlight(17)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot18.LineColor

            Case 55 To 56
                WhatDataToHighlight(18)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot19.LineColor

            Case 58 To 59
                WhatDataToHighlight(19)
                intHighlightDataElapsed = ScatterGraph.Cursors(2).XPosition
                colHighlightedLineColor = ScatterPlot20.LineColor

        End Select
        'First check if vertical cursor B is roughly aligning with a data point in the values of this data type. A flag will signal whether such a point was found


        booHighlightedDataFound = False
        ' As for cursor A, this zero never enters a midpoint, because row 0 is handled by its own
        ' branch.
        intHighlightedDataLastValueInSpreadsheet = 0

        'Deselect the latest highlighted cell in spreadsheet to prevent it being locked for original colour
        frmAnalysis.fpLineByLine.Sheets(0).Cells(Me.intHighlightedLastRowCursorB, Me.intHighlightedLastColCursorB).BackColor = Color.White

        ' After the loop, intRow is the row where the scan stopped. The end-point step below relies on it.
        For intRow = 0 To Module1.intTotalNoOfAnalysisLines - 1

            ' Cells takes row first, then column.
            strHighlightDataFromSpreadsheet = frmAnalysis.fpLineByLine.Sheets(0).Cells(intRow, intHighlightDataOnsetCol).Value

            ' A blank cell ends the scan; rows below it are never read.
            If strHighlightDataFromSpreadsheet = Nothing Then
                Exit For
            End If

            ' Rounds fractional text with ties to even, and throws InvalidCastException on
            ' non-numeric text.
            intHighlightDataFromSpreadsheet = CInt(strHighlightDataFromSpreadsheet)

            If intHighlightDataElapsed = intHighlightDataFromSpreadsheet Then
                frmAnalysis.fpLineByLine.Sheets(0).Cells(intRow, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                'make active cell: not necessary to add 3 because of the previously inserted columns
                frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(intRow, Me.intHighlightDataOnsetCol)
                frmAnalysis.fpLineByLine.ShowActiveCell(intRow, Me.intHighlightDataOnsetCol)
                Me.booHighlightedDataFound = True
                intHighlightedLastColCursorB = Me.intHighlightDataOnsetCol
                intHighlightedLastRowCursorB = intRow
                Exit For

            ElseIf intHighlightDataFromSpreadsheet > intHighlightDataElapsed Then 'need to use elapsed time for comparision, not time of sample point that datatype starts (intHighlightDataFromSpreadsheet)
                ' Only intRow = 0 decides here, so a cursor earlier than the first onset selects
                ' row 0.
                If intHighlightDataElapsed <= intHighlightDataFromSpreadsheet And intRow = 0 Then 'to deal with fact that sometimes 1st data row is not 0:00
                    frmAnalysis.fpLineByLine.Sheets(0).Cells(intRow, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                    'make active cell: not necessary to add 3 because of the previously inserted columns
                    frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(intRow, Me.intHighlightDataOnsetCol)
                    frmAnalysis.fpLineByLine.ShowActiveCell(intRow, Me.intHighlightDataOnsetCol)
                    Me.booHighlightedDataFound = True
                    intHighlightedLastColCursorB = Me.intHighlightDataOnsetCol
                    intHighlightedLastRowCursorB = intRow
                    Exit For

                Else 'highlight data to nearest point
                    ' Onsets 100 and 105 give 102.5, stored as 102.
                    intHighlightedMidpoint = (intHighlightDataFromSpreadsheet + intHighlightedDataLastValueInSpreadsheet) / 2
                    ' The later row wins a tie, so a cursor at the midpoint selects the current
                    ' row.
                    If intHighlightDataElapsed >= intHighlightedMidpoint Then
                        'select data implicated by cursor (the later one)
                        frmAnalysis.fpLineByLine.Sheets(0).Cells(intRow, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                        'make active cell: not necessary to add 3 because of the previously inserted columns
                        frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(intRow, Me.intHighlightDataOnsetCol)
                        frmAnalysis.fpLineByLine.ShowActiveCell(intRow, Me.intHighlightDataOnsetCol)
                        Me.booHighlightedDataFound = True
                        intHighlightedLastColCursorB = Me.intHighlightDataOnsetCol
                        intHighlightedLastRowCursorB = intRow
                        Exit For
                    ElseIf intHighlightDataElapsed < intHighlightedMidpoint Then
                        If intRow = 0 Then 'probably will never occur
                            Exit For
                        Else
                            'select previous row data
                            frmAnalysis.fpLineByLine.Sheets(0).Cells(intRow - 1, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                            'make active cell: not necessary to add 3 because of the previously inserted columns
                            frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(intRow - 1, Me.intHighlightDataOnsetCol)
                            frmAnalysis.fpLineByLine.ShowActiveCell(intRow - 1, Me.intHighlightDataOnsetCol)
                            Me.booHighlightedDataFound = True
                            intHighlightedLastColCursorB = Me.intHighlightDataOnsetCol
                            intHighlightedLastRowCursorB = intRow - 1
                            Exit For
                        End If
                    End If
                End If
            End If

            ' Kept so the next row can form its midpoint.
            Me.intHighlightedDataLastValueInSpreadsheet = intHighlightDataFromSpreadsheet
        Next
        'necessary to deal with end points, i.e. at the end of all data (just check last point)
        If intRow > 0 Then 'to deal with no data in spreadsheet at all
            If intHighlightDataElapsed >= intHighlightDataFromSpreadsheet And Me.booHighlightedDataFound = False Then
                frmAnalysis.fpLineByLine.Sheets(0).Cells(intRow - 1, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(intRow - 1, Me.intHighlightDataOnsetCol)
                frmAnalysis.fpLineByLine.ShowActiveCell(intRow - 1, Me.intHighlightDataOnsetCol)
                intHighlightedLastColCursorB = Me.intHighlightDataOnsetCol
                intHighlightedLastRowCursorB = intRow - 1
            End If
        End If

    End Sub
#End Region


End Class
End Namespace
