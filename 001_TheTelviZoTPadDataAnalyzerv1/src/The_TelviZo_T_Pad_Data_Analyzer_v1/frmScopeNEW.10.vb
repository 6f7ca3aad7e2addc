' Links cursors on the scatter graph to the line-by-line spreadsheet on frmAnalysis, so a point
' chosen on the graph is found and coloured in the table. For cursor 0, its Y position picks one
' of twenty plotted lines. WhatDataToHighlight then turns that line into the spreadsheet column
' holding its onset times, using the label tables in Module1. The cursor's X position is matched
' against that column to find the nearest onset row, and the row is painted in the plot's line
' colour. The row and column of the last painted cell are kept in shared fields, so the next
' search, and the menu handler, can return that cell to white first. The mouse and menu handlers
' decide when the status label shows and when a search runs.
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScopeNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a y-axis custom division index to the spreadsheet column that holds that line's onset
    ''' times. The division's text label is compared with the configured labels in Module1 at
    ''' indices 1 to 36. When several labels match, the last one wins. When none match,
    ''' intHighlightDataOnsetCol keeps its old value, so the search that follows reads whatever
    ''' column was chosen before.
    ''' </summary>
    Private Sub WhatDataToHighlight(ByVal intLine As Integer)
        ' Based on Cursor location.....
        Dim intCount As Integer
        ' HighlightData passes indices 0 through 19, one for each Y band, so the axis must carry a
        ' custom division at every index a band can select.
        Dim strScopeLineLabelFromYAxis As String = yAxis.CustomDivisions.Item(intLine).Text
        For intCount = 1 To 36
            If strScopeLineLabelFromYAxis = Module1.strScopeLineLabelConfig(intCount) Then
                ' Column that holds data onset times for corresponding selected line
                intHighlightDataOnsetCol = Module1.intScopeLineSpreadsheetColOnset(intCount)
            End If
        Next intCount
    End Sub
    ''' <summary>
    ''' Finds the onset time nearest to cursor 0 on the line the cursor sits on, then highlights
    ''' that cell in the line-by-line sheet, selects it and scrolls it into view.
    ''' booHighlightedDataFound reports whether a cell was marked. It stays False when the cursor
    ''' lies after the last onset time, and in that case the last onset row is marked.
    ''' </summary>
    Public Sub HighlightData()
        Dim i As Integer
        Dim dblCursorPosition As Double
        ' Only cursor 0 drives this search: its Y value chooses the line and its X value the time.
        dblCursorPosition = ScatterGraph.Cursors(0).YPosition()
        ' Each line owns a one-unit Y band starting at 3k + 1, for k = 0 to 19, and both ends are
        ' inclusive. For example, Y = 10.4 falls in 10–11, so k = 3, division 3 and ScatterPlot4
        ' are used. A Y between bands, such as 2.5 or 3, matches no branch and leaves the onset
        ' column, elapsed time and colour from the previous call.
        If dblCursorPosition >= 1 And dblCursorPosition <= 2 Then
            WhatDataToHighlight(0)
            ' The cursor's X position becomes the elapsed time compared with the onset values. The
            ' plot's line colour becomes the highlight colour, so the marked cell matches the
            ' trace.
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot1.LineColor
        ElseIf (dblCursorPosition >= 4 And dblCursorPosition <= 5) Then
            WhatDataToHighlight(1)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot2.LineColor
        ElseIf (dblCursorPosition >= 7 And dblCursorPosition <= 8) Then
            WhatDataToHighlight(2)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot3.LineColor
        ElseIf (dblCursorPosition >= 10 And dblCursorPosition <= 11) Then
            WhatDataToHighlight(3)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot4.LineColor
        ElseIf (dblCursorPosition >= 13 And dblCursorPosition <= 14) Then
            WhatDataToHighlight(4)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot5.LineColor
        ElseIf (dblCursorPosition >= 16 And dblCursorPosition <= 17) Then
            WhatDataToHighlight(5)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot6.LineColor
        ElseIf (dblCursorPosition >= 19 And dblCursorPosition <= 20) Then
            WhatDataToHighlight(6)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot7.LineColor
        ElseIf (dblCursorPosition >= 22 And dblCursorPosition <= 23) Then
            WhatDataToHighlight(7)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot8.LineColor
        ElseIf (dblCursorPosition >= 25 And dblCursorPosition <= 26) Then
            WhatDataToHighlight(8)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot9.LineColor
        ElseIf (dblCursorPosition >= 28 And dblCursorPosition <= 29) Then
            WhatDataToHighlight(9)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot10.LineColor
        ElseIf (dblCursorPosition >= 31 And dblCursorPosition <= 32) Then
            WhatDataToHighlight(10)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot11.LineColor
        ElseIf (dblCursorPosition >= 34 And dblCursorPosition <= 35) Then
            WhatDataToHighlight(11)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot12.LineColor
        ElseIf (dblCursorPosition >= 37 And dblCursorPosition <= 38) Then
            WhatDataToHighlight(12)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot13.LineColor
        ElseIf (dblCursorPosition >= 40 And dblCursorPosition <= 41) Then
            WhatDataToHighlight(13)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot14.LineColor
        ElseIf (dblCursorPosition >= 43 And dblCursorPosition <= 44) Then
            WhatDataToHighlight(14)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot15.LineColor
        ElseIf (dblCursorPosition >= 46 And dblCursorPosition <= 47) Then
            WhatDataToHighlight(15)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot16.LineColor
        ElseIf (dblCursorPosition >= 49 And dblCursorPosition <= 50) Then
            WhatDataToHighlight(16)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot17.LineColor
        ElseIf (dblCursorPosition >= 52 And dblCursorPosition <= 53) Then
            WhatDataToHighlight(17)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot18.LineColor
        ElseIf (dblCursorPosition >= 55 And dblCursorPosition <= 56) Then
            WhatDataToHighlight(18)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot19.LineColor
        ElseIf (dblCursorPosition >= 58 And dblCursorPosition <= 59) Then
            WhatDataToHighlight(19)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot20.LineColor
        End If
        ' Searching for data corresponding to first occurrence in lineByline spreadsheet.

        booHighlightedDataFound = False
        ' The previous onset starts at 0, but a midpoint is only taken after at least one earlier
        ' row has stored a real value, because row 0 is settled before any midpoint.
        intHighlightedDataLastValueInSpreadsheet = 0
        ' Returns the cell marked by the previous call to white before searching.
        ' intHighlightedLastRow and intHighlightedLastCol are the only record of that cell, so
        ' every path that marks a cell must update both.
        frmAnalysis.fpLineByLine.Sheets(0).Cells(intHighlightedLastRow, intHighlightedLastCol).BackColor = Color.White
        ' Scans rows in order and assumes the onset column is ascending: the first value above the
        ' cursor ends the search, with the cursor lying between that row and the one before. The
        ' bound includes intTotalNoOfAnalysisLines itself.
        For i = 0 To intTotalNoOfAnalysisLines
            strHighlightDataFromSpreadsheet = frmAnalysis.fpLineByLine.Sheets(0).Cells(i, intHighlightDataOnsetCol).Value
            ' Comparing a String to Nothing with = is also true for an empty string, so the first
            ' blank cell ends the scan. i then holds that row's index for the end-point check
            ' after the loop.
            If strHighlightDataFromSpreadsheet = Nothing Then Exit For
            ' The cell text is converted to a number implicitly, so each onset cell must hold
            ' numeric text. Because this assignment comes after the blank check, an early exit
            ' leaves the last non-blank onset in intHighlightDataFromSpreadsheet.
            intHighlightDataFromSpreadsheet = strHighlightDataFromSpreadsheet
            ' An exact match marks this row with no midpoint test.
            If intHighlightDataElapsed = intHighlightDataFromSpreadsheet Then
                frmAnalysis.fpLineByLine.Sheets(0).Cells(i, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                ' SetActiveCell moves the selection to the marked cell, and ShowActiveCell scrolls
                ' the sheet until that cell is visible.
                frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(i, intHighlightDataOnsetCol)
                frmAnalysis.fpLineByLine.ShowActiveCell(i, intHighlightDataOnsetCol)
                booHighlightedDataFound = True
                intHighlightedLastCol = intHighlightDataOnsetCol
                intHighlightedLastRow = i
                Exit For
            Else
                ' Rows whose onset is still below the cursor skip this block and only store their
                ' value as the previous onset.
                If intHighlightDataFromSpreadsheet > intHighlightDataElapsed Then
                    'confirms that the cursor position is less than the earliest timestamp in the scope data
                    If (intHighlightDataElapsed <= intHighlightDataFromSpreadsheet) And i = 0 Then
                        frmAnalysis.fpLineByLine.Sheets(0).Cells(i, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                        frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(i, intHighlightDataOnsetCol)
                        frmAnalysis.fpLineByLine.ShowActiveCell(i, intHighlightDataOnsetCol)
                        booHighlightedDataFound = True
                        intHighlightedLastCol = intHighlightDataOnsetCol
                        intHighlightedLastRow = i
                        Exit For
                    End If
                    ' Calculating midpoint between this and the previous spreadsheet time
                    intHighlightedMidpoint = (intHighlightDataFromSpreadsheet + intHighlightedDataLastValueInSpreadsheet) / 2
                    ' Picks the nearer of the two neighbouring onsets. With onsets 100, 200, 300
                    ' and the cursor at 240, row 2 gives midpoint (300 + 200) / 2 = 250; 240 is
                    ' below it, so row 1 (200) is marked. A cursor at 260 marks row 2 (300). A
                    ' cursor exactly on the midpoint goes to the later row.
                    If intHighlightDataElapsed >= intHighlightedMidpoint Then
                        frmAnalysis.fpLineByLine.Sheets(0).Cells(i, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                        frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(i, intHighlightDataOnsetCol)
                        frmAnalysis.fpLineByLine.ShowActiveCell(i, intHighlightDataOnsetCol)
                        booHighlightedDataFound = True
                        intHighlightedLastCol = intHighlightDataOnsetCol
                        intHighlightedLastRow = i
                        Exit For
                    ElseIf intHighlightDataElapsed < intHighlightedMidpoint Then
                        If i = 0 Then
                            Exit For
                        Else
                            ' Marks the earlier neighbour, row i - 1, and records it as the cell
                            ' for the next call to clear.
                            frmAnalysis.fpLineByLine.Sheets(0).Cells(i - 1, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                            frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(i - 1, intHighlightDataOnsetCol)
                            frmAnalysis.fpLineByLine.ShowActiveCell(i - 1, intHighlightDataOnsetCol)
                            booHighlightedDataFound = True
                            intHighlightedLastCol = intHighlightDataOnsetCol
                            intHighlightedLastRow = i - 1
                            Exit For
                        End If
                    End If
                End If
            End If
            ' Reached only when this onset is below the cursor, so it becomes the lower neighbour
            ' for the next row's midpoint.
            intHighlightedDataLastValueInSpreadsheet = intHighlightDataFromSpreadsheet
        Next i
        'necessary to deal with end points, i.e. at the end of all data (just check last point)
        If i > 0 Then 'to deal with no data in spreadsheet at all
            ' Handles a cursor at or past the last onset read. After a full pass or a blank-cell
            ' exit with nothing marked, i - 1 is the last row read and
            ' intHighlightDataFromSpreadsheet holds its onset. Example: onsets 100 and 200, a
            ' blank at row 2, cursor at 500. The loop exits with i = 2, 500 >= 200, so row 1 is
            ' marked. When the first cell is blank, i is 0 and nothing is marked.
            If intHighlightDataElapsed >= intHighlightDataFromSpreadsheet And booHighlightedDataFound = False Then
                frmAnalysis.fpLineByLine.Sheets(0).Cells(i - 1, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(i - 1, intHighlightDataOnsetCol)
                frmAnalysis.fpLineByLine.ShowActiveCell(i - 1, intHighlightDataOnsetCol)
                intHighlightedLastCol = intHighlightDataOnsetCol
                intHighlightedLastRow = i - 1
            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs the same search against sprLineByLine, whose Item takes the column first and then the
    ''' row, the reverse of fpLineByLine.Cells. Unlike HighlightData, it sets FirstDisplayedCell
    ''' instead of an active cell.
    ''' </summary>
    Public Sub HighlightData_ORIGINAL()
        Dim i As Integer
        Dim dblCursorPosition As Double
        ' Band selection here is identical to HighlightData, so both methods pick the same line,
        ' colour and onset column for the same cursor.
        dblCursorPosition = ScatterGraph.Cursors(0).YPosition()
        If dblCursorPosition >= 1 And dblCursorPosition <= 2 Then
            WhatDataToHighlight(0)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot1.LineColor
        ElseIf (dblCursorPosition >= 4 And dblCursorPosition <= 5) Then
            WhatDataToHighlight(1)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot2.LineColor
        ElseIf (dblCursorPosition >= 7 And dblCursorPosition <= 8) Then
            WhatDataToHighlight(2)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot3.LineColor
        ElseIf (dblCursorPosition >= 10 And dblCursorPosition <= 11) Then
            WhatDataToHighlight(3)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot4.LineColor
        ElseIf (dblCursorPosition >= 13 And dblCursorPosition <= 14) Then
            WhatDataToHighlight(4)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot5.LineColor
        ElseIf (dblCursorPosition >= 16 And dblCursorPosition <= 17) Then
            WhatDataToHighlight(5)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot6.LineColor
        ElseIf (dblCursorPosition >= 19 And dblCursorPosition <= 20) Then
            WhatDataToHighlight(6)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot7.LineColor
        ElseIf (dblCursorPosition >= 22 And dblCursorPosition <= 23) Then
            WhatDataToHighlight(7)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot8.LineColor
        ElseIf (dblCursorPosition >= 25 And dblCursorPosition <= 26) Then
            WhatDataToHighlight(8)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot9.LineColor
        ElseIf (dblCursorPosition >= 28 And dblCursorPosition <= 29) Then
            WhatDataToHighlight(9)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot10.LineColor
        ElseIf (dblCursorPosition >= 31 And dblCursorPosition <= 32) Then
            WhatDataToHighlight(10)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot11.LineColor
        ElseIf (dblCursorPosition >= 34 And dblCursorPosition <= 35) Then
            WhatDataToHighlight(11)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot12.LineColor
        ElseIf (dblCursorPosition >= 37 And dblCursorPosition <= 38) Then
            WhatDataToHighlight(12)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot13.LineColor
        ElseIf (dblCursorPosition >= 40 And dblCursorPosition <= 41) Then
            WhatDataToHighlight(13)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot14.LineColor
        ElseIf (dblCursorPosition >= 43 And dblCursorPosition <= 44) Then
            WhatDataToHighlight(14)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot15.LineColor
        ElseIf (dblCursorPosition >= 46 And dblCursorPosition <= 47) Then
            WhatDataToHighlight(15)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot16.LineColor
        ElseIf (dblCursorPosition >= 49 And dblCursorPosition <= 50) Then
            WhatDataToHighlight(16)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot17.LineColor
        ElseIf (dblCursorPosition >= 52 And dblCursorPosition <= 53) Then
            WhatDataToHighlight(17)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot18.LineColor
        ElseIf (dblCursorPosition >= 55 And dblCursorPosition <= 56) Then
            WhatDataToHighlight(18)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot19.LineColor
        ElseIf (dblCursorPosition >= 58 And dblCursorPosition <= 59) Then
            WhatDataToHighlight(19)
            intHighlightDataElapsed = ScatterGraph.Cursors(0).XPosition
            colHighlightedLineColor = ScatterPlot20.LineColor
        End If
        ' Searching for data corresponding to first occurrence in lineByline spreadsheet.

        booHighlightedDataFound = False
        intHighlightedDataLastValueInSpreadsheet = 0
        ' Item takes the column first, so the stored column and row must be passed in that order
        ' to clear the right cell.
        frmAnalysis.sprLineByLine.Item(intHighlightedLastCol, intHighlightedLastRow).Style.BackColor = Color.White
        ' The bound stops at intTotalNoOfAnalysisLines - 1, one row earlier than the scan in
        ' HighlightData.
        For i = 0 To intTotalNoOfAnalysisLines - 1
            strHighlightDataFromSpreadsheet = frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, i).Value
            If strHighlightDataFromSpreadsheet = Nothing Then Exit For
            ' As above, the conversion comes after the blank check, so an early exit keeps the
            ' last non-blank onset for the end-point test.
            intHighlightDataFromSpreadsheet = strHighlightDataFromSpreadsheet
            If intHighlightDataElapsed = intHighlightDataFromSpreadsheet Then
                frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, i).Style.BackColor = colHighlightedLineColor
                booHighlightedDataFound = True
                intHighlightedLastCol = intHighlightDataOnsetCol
                intHighlightedLastRow = i
                Exit For
            Else
                If intHighlightDataFromSpreadsheet > intHighlightDataElapsed Then
                    'confirms that the cursor position is less than the earliest timestamp in the scope data
                    If (intHighlightDataElapsed <= intHighlightDataFromSpreadsheet) And i = 0 Then
                        frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, i).Style.BackColor = colHighlightedLineColor
                        booHighlightedDataFound = True
                        intHighlightedLastCol = intHighlightDataOnsetCol
                        intHighlightedLastRow = i
                        Exit For
                    End If
                    ' Calculating midpoint between this and the previous spreadsheet time
                    intHighlightedMidpoint = (intHighlightDataFromSpreadsheet + intHighlightedDataLastValueInSpreadsheet) / 2
                    ' Uses the same nearest-onset rule as HighlightData: a cursor at or past the
                    ' midpoint marks row i, and one below it marks row i - 1.
                    If intHighlightDataElapsed >= intHighlightedMidpoint Then
                        frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, i).Style.BackColor = colHighlightedLineColor
                        booHighlightedDataFound = True
                        intHighlightedLastCol = intHighlightDataOnsetCol
                        intHighlightedLastRow = i
                        Exit For
                    ElseIf intHighlightDataElapsed < intHighlightedMidpoint Then
                        If i = 0 Then
                            Exit For
                        Else
                            frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, i - 1).Style.BackColor = colHighlightedLineColor
                            booHighlightedDataFound = True
                            intHighlightedLastCol = intHighlightDataOnsetCol
                            intHighlightedLastRow = i - 1
                            Exit For
                        End If
                    End If
                End If
            End If
            intHighlightedDataLastValueInSpreadsheet = intHighlightDataFromSpreadsheet
        Next i
        ' This will highlight the data if the data is at the end of the file.
        If i > 0 And intHighlightDataElapsed >= intHighlightDataFromSpreadsheet And booHighlightedDataFound = False Then
            ' Marks the last row read when the cursor lies at or past its onset and nothing else
            ' was marked. This is the same end-point rule as HighlightData, written as one
            ' combined condition.
            frmAnalysis.sprLineByLine.Item(intHighlightDataOnsetCol, i - 1).Style.BackColor = colHighlightedLineColor
            intHighlightedLastCol = intHighlightDataOnsetCol
            intHighlightedLastRow = i - 1
        End If
        ' Runs on every call, found or not. When no cell was marked, it scrolls to the cell
        ' recorded by an earlier call.
        frmAnalysis.sprLineByLine.FirstDisplayedCell = frmAnalysis.sprLineByLine.Item(intHighlightedLastCol, intHighlightedLastRow)
    End Sub
    ''' <summary>
    ''' Shows the status label only when at least one of the three cursors is visible and the Show
    ''' Tooltip menu item is checked.
    ''' </summary>
    Private Sub ScatterGraph_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScatterGraph.MouseEnter
        If ScatterGraph.Cursors(0).Visible = True Or ScatterGraph.Cursors(1).Visible = True Or ScatterGraph.Cursors(2).Visible = True Then
            If ShowTooltipToolStripMenuItem.Checked = True Then
                lblMouseStatus.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides the label whenever any cursor is visible, without checking the menu item, so leaving
    ''' the graph always removes a label that entering may have shown.
    ''' </summary>
    Private Sub ScatterGraph_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScatterGraph.MouseLeave
        If ScatterGraph.Cursors(0).Visible = True Or ScatterGraph.Cursors(1).Visible = True Or ScatterGraph.Cursors(2).Visible = True Then
            lblMouseStatus.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Every mouse move over the graph hands control to CheckCursorPosition, so its work runs
    ''' continuously while the pointer moves.
    ''' </summary>
    Private Sub ScatterGraph_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScatterGraph.MouseMove
        Call CheckCursorPosition()
    End Sub
    Private Sub ScatterGraph_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScatterGraph.MouseUp
        ' Each mouse release sets the graph's default interaction mode back to None, so a default
        ' interaction chosen before the press does not carry past it.
        ScatterGraph.InteractionModeDefault = GraphDefaultInteractionMode.None
    End Sub
    ''' <summary>
    ''' The two cursor checks are independent. With cursors 0 and 1 both visible, the cursor 0
    ''' search runs first and the cursor A/B highlights run after it.
    ''' </summary>
    Private Sub HighlightInDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighlightInDataToolStripMenuItem.Click
        If ScatterGraph.Cursors(0).Visible = True Then
            HighlightData()
        End If
        If ScatterGraph.Cursors(1).Visible = True Then
            ' Returns the cell recorded by the last highlight to white and clears the sheet
            ' selection before the cursor A and B highlights run.
            frmAnalysis.fpLineByLine.Sheets(0).Cells(intHighlightedLastRow, intHighlightedLastCol).BackColor = Color.White
            frmAnalysis.fpLineByLine.Sheets(0).ClearSelection()
            HighlightDataCursorA()
            HighlightDataCursorB()
        End If

    End Sub
    Private Sub CursorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorToolStripMenuItem.Click
        ' Cursor setup is left entirely to Graph_Cursor.
        Graph_Cursor()
    End Sub
End Class
End Namespace
