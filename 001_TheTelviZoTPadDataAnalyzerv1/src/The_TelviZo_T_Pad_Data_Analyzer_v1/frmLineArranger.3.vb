' Builds twenty traces from row data in the line-by-line grid of frmAnalysis and draws them on the
' form's twenty scatter plots. A timer tick turns itself off and calls ScopePlot. For each of
' twenty y-axis divisions, ScopePlot calls WhatToPlot with that division's label and index, then
' reads shared counters, column numbers and line levels to fill dblXData and dblYData. Each grid
' row adds a point at its onset value on the intPlotLineMax level, then a point at its offset
' value on the intPlotLineMin level, and the filled arrays go to the matching ScatterPlot control.
' Two other routines keep the same build step but first count leading rows within an x range into
' intDataPointCounterPreview.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmLineArranger
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Running write position into dblXData and dblYData, shared by all three plot routines and
    ''' reset to 0 before each trace is built, so no trace depends on a value left by an earlier
    ''' one.
    ''' </summary>
    Dim intXYDataCounter As Integer


    ''' <summary>
    ''' Redraws every trace from the current grid contents, one pass for each j from 1 to 20, so
    ''' YAxis1 must hold at least twenty CustomDivisions items or the Item call fails.
    ''' </summary>
    Private Sub ScopePlot()

        'Construct the data array for the points to be plotted

        Dim i As Integer
        Dim j As Integer

        For j = 1 To 20 'Will be 20 in final

            ' The lines below read intDataPointCount, intPlotDataOnset, intPlotDataOffset,
            ' intPlotLineMin and intPlotLineMax right after this call, so their values at that
            ' moment decide which rows and columns form trace j.
            WhatToPlot(YAxis1.CustomDivisions.Item(j - 1).Text, j - 1)

            ' An upper bound of 2N gives 2N+1 elements for N rows: one seed point plus two per
            ' row, so N = 3 gives indexes 0 to 6. When N is 0 each array still has one element,
            ' left at 0.
            ReDim dblXData(intDataPointCounter(intDataPointCount) * 2)
            ReDim dblYData(intDataPointCounter(intDataPointCount) * 2)

            'Construct array of points to be plotted 

            intXYDataCounter = 0

            ' The seed point puts the trace's start at the first row's onset value on the
            ' intPlotLineMin level, and it is only written when at least one row is counted.
            If (intXYDataCounter = 0) And (intDataPointCounter(intDataPointCount) <> 0) Then
                ' The column index is intPlotDataOnset - 1, in the same zero-based terms as the
                ' row index used below.
                dblXData(0) = frmAnalysis.fpLineByLine.Sheets(0).Cells(0, (intPlotDataOnset - 1)).Value
                dblYData(0) = intPlotLineMin
            End If

            ' Each row fills the next odd and even index. Example: onsets 10 and 40, offsets 20
            ' and 50, min 0 and max 1 give X = 10,10,20,40,50 and Y = 0,1,0,1,0.
            For i = 0 To intDataPointCounter(intDataPointCount) - 1

                intXYDataCounter = intXYDataCounter + 1
                dblXData(intXYDataCounter) = frmAnalysis.fpLineByLine.Sheets(0).Cells(i, (intPlotDataOnset - 1)).Value
                dblYData(intXYDataCounter) = intPlotLineMax
                intXYDataCounter = intXYDataCounter + 1
                dblXData(intXYDataCounter) = frmAnalysis.fpLineByLine.Sheets(0).Cells(i, (intPlotDataOffset - 1)).Value
                dblYData(intXYDataCounter) = intPlotLineMin

            Next

            ' Trace j goes to ScatterPlotj; a j outside 1 to 20 matches no case and is not drawn,
            ' so another division needs both a control and a case here.
            Select Case j

                Case 1

                    ScatterPlot1.PlotXY(dblXData, dblYData)

                Case 2

                    ScatterPlot2.PlotXY(dblXData, dblYData)

                Case 3

                    ScatterPlot3.PlotXY(dblXData, dblYData)

                Case 4

                    ScatterPlot4.PlotXY(dblXData, dblYData)

                Case 5

                    ScatterPlot5.PlotXY(dblXData, dblYData)

                Case 6

                    ScatterPlot6.PlotXY(dblXData, dblYData)

                Case 7

                    ScatterPlot7.PlotXY(dblXData, dblYData)

                Case 8

                    ScatterPlot8.PlotXY(dblXData, dblYData)

                Case 9

                    ScatterPlot9.PlotXY(dblXData, dblYData)

                Case 10

                    ScatterPlot10.PlotXY(dblXData, dblYData)

                Case 11

                    ScatterPlot11.PlotXY(dblXData, dblYData)

                Case 12

                    ScatterPlot12.PlotXY(dblXData, dblYData)

                Case 13

                    ScatterPlot13.PlotXY(dblXData, dblYData)

                Case 14

                    ScatterPlot14.PlotXY(dblXData, dblYData)

                Case 15

                    ScatterPlot15.PlotXY(dblXData, dblYData)

                Case 16

                    ScatterPlot16.PlotXY(dblXData, dblYData)

                Case 17

                    ScatterPlot17.PlotXY(dblXData, dblYData)

                Case 18

                    ScatterPlot18.PlotXY(dblXData, dblYData)

                Case 19

                    ScatterPlot19.PlotXY(dblXData, dblYData)

                Case 20

                    ScatterPlot20.PlotXY(dblXData, dblYData)


            End Select

        Next

    End Sub

    ''' <summary>
    ''' Same build step as ScopePlot, but it first records, per data set, how many leading rows have
    ''' an onset value from intFirstX up to but not including intLastX. The arrays are still sized
    ''' and filled from the full intDataPointCounter count, not from that preview count.
    ''' </summary>
    Private Sub ScopePlot_ORIGINAL2()

        Dim i As Integer
        Dim intXData As Double
        Dim intFirstX As Integer = 0
        Dim intLastX As Integer = 30001
        Dim j As Integer


        For j = 1 To 20 'Will be 20 in final

            WhatToPlot(YAxis1.CustomDivisions.Item(j - 1).Text, j - 1)

            ' Cleared before counting so that a data set with no rows leaves a preview count of 0.
            intDataPointCounterPreview(intDataPointCount) = 0

            'Discover the number of points in the chart - counter

            intXYDataCounter = 0

            For i = 0 To intDataPointCounter(intDataPointCount) - 1

                intXData = frmAnalysis.fpLineByLine.Sheets(0).Cells(i, (intPlotDataOnset - 1)).Value
                ' Counting stops at the first row outside the range, so only the unbroken run from
                ' row 0 counts. For example, onsets 5, 100, 40000, 20 give 2, even though the last
                ' row is in range.
                If intXData >= intFirstX And intXData < intLastX Then
                    intXYDataCounter = intXYDataCounter + 1
                Else
                    intDataPointCounterPreview(intDataPointCount) = intXYDataCounter
                    Exit For 'Force an exit from the loop
                End If

            Next

            ' Stored again after the loop so the count is also set when every row was in range and
            ' the loop ended without Exit For.
            intDataPointCounterPreview(intDataPointCount) = intXYDataCounter

            'Set the arrays to be plotted to the correct size

            ReDim dblXData(intDataPointCounter(intDataPointCount) * 2)
            ReDim dblYData(intDataPointCounter(intDataPointCount) * 2)

            'Construct array of points to be plotted 

            intXYDataCounter = 0

            If (intXYDataCounter = 0) And (intDataPointCounter(intDataPointCount) <> 0) Then
                dblXData(0) = frmAnalysis.fpLineByLine.Sheets(0).Cells(0, (intPlotDataOnset - 1)).Value
                dblYData(0) = intPlotLineMin
            End If

            For i = 0 To intDataPointCounter(intDataPointCount) - 1

                intXYDataCounter = intXYDataCounter + 1
                dblXData(intXYDataCounter) = frmAnalysis.fpLineByLine.Sheets(0).Cells(i, (intPlotDataOnset - 1)).Value
                dblYData(intXYDataCounter) = intPlotLineMax
                intXYDataCounter = intXYDataCounter + 1
                dblXData(intXYDataCounter) = frmAnalysis.fpLineByLine.Sheets(0).Cells(i, (intPlotDataOffset - 1)).Value
                dblYData(intXYDataCounter) = intPlotLineMin

            Next

            Select Case j

                Case 1

                    ScatterPlot1.PlotXY(dblXData, dblYData)

                Case 2

                    ScatterPlot2.PlotXY(dblXData, dblYData)

                Case 3

                    ScatterPlot3.PlotXY(dblXData, dblYData)

                Case 4

                    ScatterPlot4.PlotXY(dblXData, dblYData)

                Case 5

                    ScatterPlot5.PlotXY(dblXData, dblYData)

                Case 6

                    ScatterPlot6.PlotXY(dblXData, dblYData)

                Case 7

                    ScatterPlot7.PlotXY(dblXData, dblYData)

                Case 8

                    ScatterPlot8.PlotXY(dblXData, dblYData)

                Case 9

                    ScatterPlot9.PlotXY(dblXData, dblYData)

                Case 10

                    ScatterPlot10.PlotXY(dblXData, dblYData)

                Case 11

                    ScatterPlot11.PlotXY(dblXData, dblYData)

                Case 12

                    ScatterPlot12.PlotXY(dblXData, dblYData)

                Case 13

                    ScatterPlot13.PlotXY(dblXData, dblYData)

                Case 14

                    ScatterPlot14.PlotXY(dblXData, dblYData)

                Case 15

                    ScatterPlot15.PlotXY(dblXData, dblYData)

                Case 16

                    ScatterPlot16.PlotXY(dblXData, dblYData)

                Case 17

                    ScatterPlot17.PlotXY(dblXData, dblYData)

                Case 18

                    ScatterPlot18.PlotXY(dblXData, dblYData)

                Case 19

                    ScatterPlot19.PlotXY(dblXData, dblYData)

                Case 20

                    ScatterPlot20.PlotXY(dblXData, dblYData)


            End Select

        Next

    End Sub

    ''' <summary>
    ''' Same steps as ScopePlot_ORIGINAL2, but cells are read through the sprLineByLine indexer of
    ''' frmAnalysis instead of the first sheet's Cells collection.
    ''' </summary>
    Private Sub ScopePlot_ORIGINAL()

        Dim i As Integer
        Dim intXData As Double
        Dim intFirstX As Integer = 0
        Dim intLastX As Integer = 30001
        Dim j As Integer


        For j = 1 To 20 'Will be 20 in final

            WhatToPlot(YAxis1.CustomDivisions.Item(j - 1).Text, j - 1)

            intDataPointCounterPreview(intDataPointCount) = 0

            'Discover the number of points in the chart - counter

            intXYDataCounter = 0

            For i = 0 To intDataPointCounter(intDataPointCount) - 1

                intXData = frmAnalysis.sprLineByLine(intPlotDataOnset, i).Value
                If intXData >= intFirstX And intXData < intLastX Then
                    intXYDataCounter = intXYDataCounter + 1
                Else
                    intDataPointCounterPreview(intDataPointCount) = intXYDataCounter
                    Exit For 'Force an exit from the loop
                End If

            Next

            intDataPointCounterPreview(intDataPointCount) = intXYDataCounter

            'Set the arrays to be plotted to the correct size

            ReDim dblXData(intDataPointCounter(intDataPointCount) * 2)
            ReDim dblYData(intDataPointCounter(intDataPointCount) * 2)

            'Construct array of points to be plotted 

            intXYDataCounter = 0

            If (intXYDataCounter = 0) And (intDataPointCounter(intDataPointCount) <> 0) Then
                dblXData(0) = frmAnalysis.sprLineByLine(intPlotDataOnset - 1, 0).Value
                dblYData(0) = intPlotLineMin
            End If

            For i = 0 To intDataPointCounter(intDataPointCount) - 1

                intXYDataCounter = intXYDataCounter + 1
                ' This indexer takes the column first and the row second, the reverse of the
                ' Cells(row, column) calls in the other two routines.
                dblXData(intXYDataCounter) = frmAnalysis.sprLineByLine(intPlotDataOnset - 1, i).Value
                dblYData(intXYDataCounter) = intPlotLineMax
                intXYDataCounter = intXYDataCounter + 1
                dblXData(intXYDataCounter) = frmAnalysis.sprLineByLine(intPlotDataOffset - 1, i).Value
                dblYData(intXYDataCounter) = intPlotLineMin

            Next

            Select Case j

                Case 1

                    ScatterPlot1.PlotXY(dblXData, dblYData)

                Case 2

                    ScatterPlot2.PlotXY(dblXData, dblYData)

                Case 3

                    ScatterPlot3.PlotXY(dblXData, dblYData)

                Case 4

                    ScatterPlot4.PlotXY(dblXData, dblYData)

                Case 5

                    ScatterPlot5.PlotXY(dblXData, dblYData)

                Case 6

                    ScatterPlot6.PlotXY(dblXData, dblYData)

                Case 7

                    ScatterPlot7.PlotXY(dblXData, dblYData)

                Case 8

                    ScatterPlot8.PlotXY(dblXData, dblYData)

                Case 9

                    ScatterPlot9.PlotXY(dblXData, dblYData)

                Case 10

                    ScatterPlot10.PlotXY(dblXData, dblYData)

                Case 11

                    ScatterPlot11.PlotXY(dblXData, dblYData)

                Case 12

                    ScatterPlot12.PlotXY(dblXData, dblYData)

                Case 13

                    ScatterPlot13.PlotXY(dblXData, dblYData)

                Case 14

                    ScatterPlot14.PlotXY(dblXData, dblYData)

                Case 15

                    ScatterPlot15.PlotXY(dblXData, dblYData)

                Case 16

                    ScatterPlot16.PlotXY(dblXData, dblYData)

                Case 17

                    ScatterPlot17.PlotXY(dblXData, dblYData)

                Case 18

                    ScatterPlot18.PlotXY(dblXData, dblYData)

                Case 19

                    ScatterPlot19.PlotXY(dblXData, dblYData)

                Case 20

                    ScatterPlot20.PlotXY(dblXData, dblYData)


            End Select

        Next

    End Sub

    ''' <summary>
    ''' Turning the timer off before plotting makes each enabling of tmrScopePreview give exactly
    ''' one redraw. It also stays off if ScopePlot throws, so any further redraw needs the timer
    ''' enabled again.
    ''' </summary>
    Private Sub tmrScopePreview_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrScopePreview.Tick

        tmrScopePreview.Enabled = False
        ScopePlot()

    End Sub


End Class
End Namespace
