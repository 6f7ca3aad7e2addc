' Fills a statistics list view from capture values held elsewhere in the form, and handles mouse
' and key input on the scatter graph. HighlightDataCursorA links the graph to the analysis
' spreadsheet: cursor 1's Y position picks one of twenty plots, and its X position is matched
' against the onset column of frmAnalysis.fpLineByLine. The chosen cell is coloured with that
' plot's line colour and scrolled into view. The row and column are kept in shared fields so the
' next call can reset that cell to white first. The 'h' key whitens the last highlighted cell and
' reruns the cursor searches.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Math
Imports System.Object
Imports System.Drawing

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScopeNEW
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds lstRTLStatistics from scratch. It always adds six summary rows, and adds fourteen
    ''' more only when the Save menu item on frmMain is disabled.
    ''' </summary>
    Public Sub ShowStats()

        ' Clearing first keeps repeated calls from stacking duplicate rows.
        lstRTLStatistics.Items.Clear()

        Dim li As ListViewItem

        li = lstRTLStatistics.Items.Add("Date")
        ' Concatenating with "" turns the value, or Nothing, into a string for the sub-item.
        li.SubItems.Add("" & strLastCaptureDate)

        li = lstRTLStatistics.Items.Add("Time")
        li.SubItems.Add("" & strLastCaptureTime)

        li = lstRTLStatistics.Items.Add("Run time (S)")
        ' "#,0" gives whole numbers with group separators, so 12345 shows as 12,345 with the
        ' current culture's separator.
        li.SubItems.Add("" & Format(lngLastCaptureRuntime, "#,0"))

        li = lstRTLStatistics.Items.Add("Changes")
        li.SubItems.Add("" & Format(lngLastEventsDetected, "#,0"))

        li = lstRTLStatistics.Items.Add("Samples")
        li.SubItems.Add("" & Format(lngLastSamplesTaken, "#,0"))

        li = lstRTLStatistics.Items.Add("Soak")
        ' The value is formatted as is and "%" is appended after it, so 7.5 shows as "7.50%". The
        ' code does not multiply it by 100.
        li.SubItems.Add("" & Format(dblLastSoakRate, "0.00") & "%")

        ' When Save is enabled this branch adds nothing, so the list holds only the six summary
        ' rows.
        If frmMain.SaveToolStripMenuItem.Enabled = True Then

        Else

            ' The fourteen rows here use the intRTLSTM and booRTL fields. The "N/A" placeholders
            ' keep Mic 1, its smoothing flag, the two Opto values and the two blocked flags at the
            ' same row positions that ShowStats_ORIGINAL uses for the matching fields.
            li = lstRTLStatistics.Items.Add("Mic 1")
            li.SubItems.Add("" & intRTLSTMAudioIn1)

            li = lstRTLStatistics.Items.Add("N/A")
            li.SubItems.Add("N/A")

            li = lstRTLStatistics.Items.Add("Mic 1 smoothing")
            ' Boolean fields concatenate as "True" or "False".
            li.SubItems.Add("" & booRTLAudio1CorrectionOn)

            li = lstRTLStatistics.Items.Add("N/A")
            li.SubItems.Add("N/A")

            li = lstRTLStatistics.Items.Add("N/A")
            li.SubItems.Add("N/A")

            li = lstRTLStatistics.Items.Add("N/A")
            li.SubItems.Add("N/A")

            li = lstRTLStatistics.Items.Add("Opto 1")
            li.SubItems.Add("" & intRTLSTMOpto1)

            li = lstRTLStatistics.Items.Add("Opto 2")
            li.SubItems.Add("" & intRTLSTMOpto2)

            li = lstRTLStatistics.Items.Add("N/A")
            li.SubItems.Add("N/A")

            li = lstRTLStatistics.Items.Add("N/A")
            li.SubItems.Add("N/A")


            li = lstRTLStatistics.Items.Add("Opto 1 blocked")
            li.SubItems.Add("" & booRTLOpto1CorrectionOn)

            li = lstRTLStatistics.Items.Add("Opto 2 blocked")
            li.SubItems.Add("" & booRTLOpto2CorrectionOn)

            li = lstRTLStatistics.Items.Add("N/A")
            li.SubItems.Add("N/A")

            li = lstRTLStatistics.Items.Add("N/A")
            li.SubItems.Add("N/A")

        End If

        ' Requests a repaint so the rebuilt rows appear at once.
        lstRTLStatistics.Invalidate()

    End Sub

    ''' <summary>
    ''' Adds the same six summary rows as ShowStats, then fourteen more in either case. Save enabled
    ''' reads the intSTM and boo fields; Save disabled reads the intRTLSTM and booRTL fields.
    ''' </summary>
    Public Sub ShowStats_ORIGINAL()

        lstRTLStatistics.Items.Clear()

        Dim li As ListViewItem

        li = lstRTLStatistics.Items.Add("Date")
        li.SubItems.Add("" & strLastCaptureDate)

        li = lstRTLStatistics.Items.Add("Time")
        li.SubItems.Add("" & strLastCaptureTime)

        li = lstRTLStatistics.Items.Add("Run time (S)")
        li.SubItems.Add("" & Format(lngLastCaptureRuntime, "#,0"))

        li = lstRTLStatistics.Items.Add("Changes")
        li.SubItems.Add("" & Format(lngLastEventsDetected, "#,0"))

        li = lstRTLStatistics.Items.Add("Samples")
        li.SubItems.Add("" & Format(lngLastSamplesTaken, "#,0"))

        li = lstRTLStatistics.Items.Add("Soak")
        li.SubItems.Add("" & Format(dblLastSoakRate, "0.00") & "%")

        ' The Save menu state decides which set of fields supplies the values. The labels are the
        ' same in both branches.
        If frmMain.SaveToolStripMenuItem.Enabled = True Then

            li = lstRTLStatistics.Items.Add("Opto 2")
            li.SubItems.Add("" & intSTMAudioIn1)

            li = lstRTLStatistics.Items.Add("Opto 1")
            li.SubItems.Add("" & intSTMAudioIn2)

            li = lstRTLStatistics.Items.Add("Opto 2 smoothing")
            li.SubItems.Add("" & booAudio1CorrectionOn)

            li = lstRTLStatistics.Items.Add("Opto 1 smoothing")
            li.SubItems.Add("" & booAudio2CorrectionOn)

            ' In "mBBTKv2" mode the two audio-out rows are labelled but show "N/A". In other modes
            ' the labels are "N/A" and the values are shown.
            If strJALROTECMode = "mBBTKv2" Then

                li = lstRTLStatistics.Items.Add("Audio out 1")
                li.SubItems.Add("N/A")

                li = lstRTLStatistics.Items.Add("Audio out 2")
                li.SubItems.Add("N/A")

            Else

                li = lstRTLStatistics.Items.Add("N/A")
                li.SubItems.Add("" & intSTMAudioOut1)

                li = lstRTLStatistics.Items.Add("N/A")
                li.SubItems.Add("" & intSTMAudioOut2)

            End If

            li = lstRTLStatistics.Items.Add("B8 HH FP")
            li.SubItems.Add("" & intSTMOpto1)

            li = lstRTLStatistics.Items.Add("B7 HH FP")
            li.SubItems.Add("" & intSTMOpto2)

            ' The same mode check blanks the third and fourth opto values. Their rows stay, so the
            ' count is fourteen either way.
            If strJALROTECMode = "mBBTKv2" Then

                li = lstRTLStatistics.Items.Add("B6 HH FP")
                li.SubItems.Add("N/A")

                li = lstRTLStatistics.Items.Add("B5 HH FP")
                li.SubItems.Add("N/A")

            Else

                li = lstRTLStatistics.Items.Add("B6 HH FP")
                li.SubItems.Add("" & intSTMOpto3)

                li = lstRTLStatistics.Items.Add("B5 HH FP")
                li.SubItems.Add("" & intSTMOpto4)

            End If

            ' All four blocked flags are listed whatever the mode, including those whose values
            ' were blanked above.
            li = lstRTLStatistics.Items.Add("B8 HH FP blocked")
            li.SubItems.Add("" & booOpto1CorrectionOn)

            li = lstRTLStatistics.Items.Add("B7 HH FP blocked")
            li.SubItems.Add("" & booOpto2CorrectionOn)

            li = lstRTLStatistics.Items.Add("B6 HH FP blocked")
            li.SubItems.Add("" & booOpto3CorrectionOn)

            li = lstRTLStatistics.Items.Add("B5 HH FP blocked")
            li.SubItems.Add("" & booOpto4CorrectionOn)

        Else

            ' Mirrors the Save-enabled branch row for row, reading the RTL copies of each field.
            li = lstRTLStatistics.Items.Add("Opto 2")
            li.SubItems.Add("" & intRTLSTMAudioIn1)

            li = lstRTLStatistics.Items.Add("Opto 1")
            li.SubItems.Add("" & intRTLSTMAudioIn2)

            li = lstRTLStatistics.Items.Add("Opto 2 smoothing")
            li.SubItems.Add("" & booRTLAudio1CorrectionOn)

            li = lstRTLStatistics.Items.Add("Opto 1 smoothing")
            li.SubItems.Add("" & booRTLAudio2CorrectionOn)

            If strJALROTECMode = "mBBTKv2" Then

                li = lstRTLStatistics.Items.Add("Audio out 1")
                li.SubItems.Add("N/A")

                li = lstRTLStatistics.Items.Add("Audio out 2")
                li.SubItems.Add("N/A")

            Else

                li = lstRTLStatistics.Items.Add("N/A")
                li.SubItems.Add("" & intRTLSTMAudioOut1)

                li = lstRTLStatistics.Items.Add("N/A")
                li.SubItems.Add("" & intRTLSTMAudioOut2)

            End If

            li = lstRTLStatistics.Items.Add("B8 HH FP")
            li.SubItems.Add("" & intRTLSTMOpto1)

            li = lstRTLStatistics.Items.Add("B7 HH FP")
            li.SubItems.Add("" & intRTLSTMOpto2)

            If strJALROTECMode = "mBBTKv2" Then

                li = lstRTLStatistics.Items.Add("B6 HH FP")
                li.SubItems.Add("N/A")

                li = lstRTLStatistics.Items.Add("B5 HH FP")
                li.SubItems.Add("N/A")

            Else

                li = lstRTLStatistics.Items.Add("B6 HH FP")
                li.SubItems.Add("" & intRTLSTMOpto3)

                li = lstRTLStatistics.Items.Add("B5 HH FP")
                li.SubItems.Add("" & intRTLSTMOpto4)

            End If

            li = lstRTLStatistics.Items.Add("B8 HH FP blocked")
            li.SubItems.Add("" & booRTLOpto1CorrectionOn)

            li = lstRTLStatistics.Items.Add("B7 HH FP blocked")
            li.SubItems.Add("" & booRTLOpto2CorrectionOn)

            li = lstRTLStatistics.Items.Add("B6 HH FP blocked")
            li.SubItems.Add("" & booRTLOpto3CorrectionOn)

            li = lstRTLStatistics.Items.Add("B5 HH FP blocked")
            li.SubItems.Add("" & booRTLOpto4CorrectionOn)

        End If

        ' Repaints the list once all rows are in place.
        lstRTLStatistics.Invalidate()

    End Sub

    Private Sub ScatterGraph_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScatterGraph.DoubleClick

        ' ShowDialog blocks until frmLineArranger closes; key "a" opens the same dialog. Disposed
        ' then, the next opening loads a fresh one.
        frmLineArranger.ShowDialog()
        frmLineArranger.Dispose()

    End Sub

    ''' <summary>
    ''' Maps single keys to graph actions. Keys not listed here do nothing.
    ''' </summary>
    Private Sub ScatterGraph_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScatterGraph.KeyPress

        Select Case e.KeyChar()

            Case "="
                ' Casts the integer to GraphDefaultInteractionMode to set the default mouse mode;
                ' "p" does the same with 6.
                ScatterGraph.InteractionModeDefault = CType(1, NationalInstruments.UI.GraphDefaultInteractionMode)
            Case "-"
                ' "-" and "0" hand off to the graph's own zoom and pan undo and reset.
                ScatterGraph.UndoZoomPan()
            Case "p"
                ScatterGraph.InteractionModeDefault = CType(6, NationalInstruments.UI.GraphDefaultInteractionMode)
            Case "0"
                ScatterGraph.ResetZoomPan()
            Case "m"
                Measure_Cursors()
            Case "c"
                Graph_Cursor()
            Case "h"
                ' The two cursors are checked separately, so one keypress can run both highlight
                ' paths.
                If ScatterGraph.Cursors.Item(0).Visible = True Then
                    HighlightData()
                End If

                If ScatterGraph.Cursors.Item(1).Visible = True Then
                    ' Resets the previously highlighted cell and clears the selection before both
                    ' cursor searches. Otherwise the old marks would stay beside the new ones.
                    frmAnalysis.fpLineByLine.Sheets(0).Cells(intHighlightedLastRow, intHighlightedLastCol).BackColor = System.Drawing.Color.White
                    frmAnalysis.fpLineByLine.Sheets(0).ClearSelection()
                    HighlightDataCursorA()
                    HighlightDataCursorB()
                End If
            Case "a"
                ' Same modal open-then-dispose sequence as the double-click handler.
                frmLineArranger.ShowDialog()
                frmLineArranger.Dispose()

        End Select

    End Sub

    ''' <summary>
    ''' Finds the spreadsheet row whose onset is nearest cursor 1's X position and colours it with
    ''' the colour of the plot under the cursor. The row and column are stored in
    ''' intHighlightedLastRowCursorA and intHighlightedLastColCursorA so the next call can whiten
    ''' that cell first.
    ''' </summary>
    Public Sub HighlightDataCursorA()

        ' Declared Double, so fractional cursor heights compare directly against the band edges
        ' below.
        Dim intElapsedTimeCursorA As Double
        Dim i As Integer
        intElapsedTimeCursorA = ScatterGraph.Cursors.Item(1).YPosition

        ' Each plot has a Y band from 3k+1 to 3k+2 for k from 0 to 19. For example, Y = 4.5 falls
        ' in 4–5, giving WhatDataToHighlight(1) and scatterplot2's colour. A Y in a gap such as
        ' 2.5 or 3 matches no branch. The search below then runs with the elapsed time and colour
        ' left from the earlier call.
        If intElapsedTimeCursorA >= 1 AndAlso intElapsedTimeCursorA <= 2 Then
            WhatDataToHighlight(0)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot1.LineColor
        ElseIf intElapsedTimeCursorA >= 4 AndAlso intElapsedTimeCursorA <= 5 Then
            WhatDataToHighlight(1)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot2.LineColor
        ElseIf intElapsedTimeCursorA >= 7 AndAlso intElapsedTimeCursorA <= 8 Then
            WhatDataToHighlight(2)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot3.LineColor
        ElseIf intElapsedTimeCursorA >= 10 AndAlso intElapsedTimeCursorA <= 11 Then
            WhatDataToHighlight(3)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot4.LineColor
        ElseIf intElapsedTimeCursorA >= 13 AndAlso intElapsedTimeCursorA <= 14 Then
            WhatDataToHighlight(4)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot5.LineColor
        ElseIf intElapsedTimeCursorA >= 16 AndAlso intElapsedTimeCursorA <= 17 Then
            WhatDataToHighlight(5)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot6.LineColor
        ElseIf intElapsedTimeCursorA >= 19 AndAlso intElapsedTimeCursorA <= 20 Then
            WhatDataToHighlight(6)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot7.LineColor
        ElseIf intElapsedTimeCursorA >= 22 AndAlso intElapsedTimeCursorA <= 23 Then
            WhatDataToHighlight(7)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot8.LineColor
        ElseIf intElapsedTimeCursorA >= 25 AndAlso intElapsedTimeCursorA <= 26 Then
            WhatDataToHighlight(8)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot9.LineColor
        ElseIf intElapsedTimeCursorA >= 28 AndAlso intElapsedTimeCursorA <= 29 Then
            WhatDataToHighlight(9)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot10.LineColor
        ElseIf intElapsedTimeCursorA >= 31 AndAlso intElapsedTimeCursorA <= 32 Then
            WhatDataToHighlight(10)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot11.LineColor
        ElseIf intElapsedTimeCursorA >= 34 AndAlso intElapsedTimeCursorA <= 35 Then
            WhatDataToHighlight(11)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot12.LineColor
        ElseIf intElapsedTimeCursorA >= 37 AndAlso intElapsedTimeCursorA <= 38 Then
            WhatDataToHighlight(12)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot13.LineColor
        ElseIf intElapsedTimeCursorA >= 40 AndAlso intElapsedTimeCursorA <= 41 Then
            WhatDataToHighlight(13)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot14.LineColor
        ElseIf intElapsedTimeCursorA >= 43 AndAlso intElapsedTimeCursorA <= 44 Then
            WhatDataToHighlight(14)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot15.LineColor
        ElseIf intElapsedTimeCursorA >= 46 AndAlso intElapsedTimeCursorA <= 47 Then
            WhatDataToHighlight(15)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot16.LineColor
        ElseIf intElapsedTimeCursorA >= 49 AndAlso intElapsedTimeCursorA <= 50 Then
            WhatDataToHighlight(16)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot17.LineColor
        ElseIf intElapsedTimeCursorA >= 52 AndAlso intElapsedTimeCursorA <= 53 Then
            WhatDataToHighlight(17)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot18.LineColor
        ElseIf intElapsedTimeCursorA >= 55 AndAlso intElapsedTimeCursorA <= 56 Then
            WhatDataToHighlight(18)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot19.LineColor
        ElseIf intElapsedTimeCursorA >= 58 AndAlso intElapsedTimeCursorA <= 59 Then
            WhatDataToHighlight(19)
            intHighlightDataElapsed = ScatterGraph.Cursors.Item(1).XPosition
            colHighlightedLineColor = scatterplot20.LineColor
        End If

        ' Resets the found flag and the previous onset before scanning. Starting the previous
        ' onset at 0 is what the midpoint test on the first rows compares against.
        booHighlightedDataFound = False
        intHighlightedDataLastValueInSpreadsheet = 0

        ' Whitens the cell this method highlighted on its previous run.
        frmAnalysis.fpLineByLine.Sheets(0).Cells(intHighlightedLastRowCursorA, intHighlightedLastColCursorA).BackColor = System.Drawing.Color.White


        ' Walks the onset column from the top and stops at the first row whose onset equals or
        ' exceeds the cursor time, so the column must be in ascending order for the nearest row to
        ' be found. If every onset is below the cursor, the end-point step after the loop marks
        ' the last row; if the first cell is empty, nothing is highlighted.
        For i = 0 To intTotalNoOfAnalysisLines - 1

            strHighlightDataFromSpreadsheet = frmAnalysis.fpLineByLine.Sheets(0).Cells(i, intHighlightDataOnsetCol).Value
            ' A cell with no value ends the scan early. i then stays at that row for the end-point
            ' step.
            If strHighlightDataFromSpreadsheet = Nothing Then Exit For
            intHighlightDataFromSpreadsheet = strHighlightDataFromSpreadsheet

            ' An exact match highlights this row and stops.
            If intHighlightDataElapsed = intHighlightDataFromSpreadsheet Then

                frmAnalysis.fpLineByLine.Sheets(0).Cells(i, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(i, intHighlightDataOnsetCol)
                frmAnalysis.fpLineByLine.ShowActiveCell(i, intHighlightDataOnsetCol)

                booHighlightedDataFound = True
                intHighlightedLastColCursorA = intHighlightDataOnsetCol
                intHighlightedLastRowCursorA = i
                Exit For
            ElseIf intHighlightDataFromSpreadsheet > intHighlightDataElapsed Then

                ' On the first row there is no earlier onset to compare with, so row 0 is chosen.
                If intHighlightDataElapsed <= intHighlightDataFromSpreadsheet And i = 0 Then

                    frmAnalysis.fpLineByLine.Sheets(0).Cells(i, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                    frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(i, intHighlightDataOnsetCol)
                    frmAnalysis.fpLineByLine.ShowActiveCell(i, intHighlightDataOnsetCol)

                    booHighlightedDataFound = True
                    intHighlightedLastColCursorA = intHighlightDataOnsetCol
                    intHighlightedLastRowCursorA = i
                    Exit For

                Else

                    ' The midpoint between this onset and the previous one decides the nearer row.
                    ' With onsets 10 and 20 the midpoint is 15. A cursor at 16 picks this row, and
                    ' a cursor at 12 picks the row above. A tie at exactly 15 goes to this row.
                    intHighlightedMidpoint = (intHighlightDataFromSpreadsheet + intHighlightedDataLastValueInSpreadsheet) / 2

                    If intHighlightDataElapsed >= intHighlightedMidpoint Then

                        frmAnalysis.fpLineByLine.Sheets(0).Cells(i, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                        frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(i, intHighlightDataOnsetCol)
                        frmAnalysis.fpLineByLine.ShowActiveCell(i, intHighlightDataOnsetCol)

                        booHighlightedDataFound = True
                        intHighlightedLastColCursorA = intHighlightDataOnsetCol
                        intHighlightedLastRowCursorA = i
                        Exit For


                    ElseIf intHighlightDataElapsed < intHighlightedMidpoint Then

                        If i = 0 Then 'catch to stop negative index error!

                            Exit For

                        Else

                            ' The cursor is nearer the earlier onset, so row i − 1 is highlighted
                            ' and recorded.
                            frmAnalysis.fpLineByLine.Sheets(0).Cells(i - 1, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                            frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(i - 1, intHighlightDataOnsetCol)
                            frmAnalysis.fpLineByLine.ShowActiveCell(i - 1, intHighlightDataOnsetCol)

                            booHighlightedDataFound = True
                            intHighlightedLastColCursorA = intHighlightDataOnsetCol
                            intHighlightedLastRowCursorA = i - 1
                            Exit For

                        End If

                    End If

                End If

            End If

            ' Saved only when no row was chosen, so it holds the onset of the row before the next
            ' one read.
            intHighlightedDataLastValueInSpreadsheet = intHighlightDataFromSpreadsheet

        Next
        'necessary to deal with end points, i.e. at the end of all data (just check last point)
        If i > 0 Then 'to deal with no data in spreadsheet at all
            ' This runs when the loop finished or hit an empty cell without a match.
            ' intHighlightDataFromSpreadsheet then holds the last onset read, and i − 1 is that
            ' row. For onsets 10, 20 and 30 and a cursor at 35, row 2 is highlighted. Unlike the
            ' loop, this step leaves booHighlightedDataFound False.
            If intHighlightDataElapsed >= intHighlightDataFromSpreadsheet And booHighlightedDataFound = False Then
                frmAnalysis.fpLineByLine.Sheets(0).Cells(i - 1, intHighlightDataOnsetCol).BackColor = colHighlightedLineColor
                frmAnalysis.fpLineByLine.Sheets(0).SetActiveCell(i - 1, intHighlightDataOnsetCol)
                frmAnalysis.fpLineByLine.ShowActiveCell(i - 1, intHighlightDataOnsetCol)
                intHighlightedLastColCursorA = intHighlightDataOnsetCol
                intHighlightedLastRowCursorA = i - 1
            End If
        End If

    End Sub

End Class
End Namespace
