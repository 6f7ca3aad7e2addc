' Builds point arrays for twenty scatter-plot traces from the line-by-line analysis grid and
' passes each trace to its own plot control, then resets cursors, re-enables the main interface
' and clears the status bar. For each trace index the loop calls WhatToPlot with that index's
' y-axis division label. It then reads this class's onset/offset column fields and min/max line
' levels, plus the shared count intDataPointCounter(intDataPointCount), to fill the shared arrays
' dblXData and dblYData. The three methods share this flow. They differ in which grid they read,
' how the arrays are sized, whether a leading point is added, and whether failures are caught.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScopeNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One-based column number of the onset values in the grid; every read subtracts 1 to get the
    ''' zero-based column.
    ''' </summary>
    Private intPlotDataOnset As Integer
    ''' <summary>
    ''' One-based column number of the offset values, read the same way as the onset column.
    ''' </summary>
    Private intPlotDataOffset As Integer
    ''' <summary>
    ''' Y value given to every offset point and to the leading point, so it is the low level of each
    ''' trace.
    ''' </summary>
    Private intPlotLineMin As Integer
    ''' <summary>
    ''' Y value given to every onset point, so it is the high level of each trace.
    ''' </summary>
    Private intPlotLineMax As Integer
    ''' <summary>
    ''' Write position into dblXData and dblYData, reset to zero at the start of each trace.
    ''' </summary>
    Private intXYDataCounter As Integer

    ''' <summary>
    ''' Current plotting routine, which reads grid cells through fpLineByLine.Sheets(0).Cells(row,
    ''' column) and starts each trace with an extra low point.
    ''' </summary>
    Public Sub ScopePlot()

        frmMain.lblStatusBarText.Text = "Plotting"
        frmMain.lblStatusBarText.Invalidate()
        ' Pumps pending messages so the "Plotting" label repaints before the long loop below holds
        ' the UI thread.
        Application.DoEvents()

        Dim intInput As Integer
        ' Index 1 to 20 matches ScatterPlot1 to ScatterPlot20, and index minus 1 selects
        ' CustomDivisions entries 0 to 19.
        For intInput = 1 To 20
            MainProgressBar(intInput, 20)
            WhatToPlot(yAxis.CustomDivisions(intInput - 1).Text, intInput - 1)
            ' An upper bound of n*2 gives 2n+1 elements: one leading point plus two per row. For n
            ' = 3 that is indices 0 to 6. ReDim without Preserve also discards the previous
            ' trace's values.
            ReDim dblXData(intDataPointCounter(intDataPointCount) * 2)
            ReDim dblYData(intDataPointCounter(intDataPointCount) * 2)
            intXYDataCounter = 0

            ' The counter was just reset, so only the nonzero-count test decides this. With a
            ' count of 0 the loop below also runs zero times, and the plot gets the single default
            ' element (0, 0).
            If intXYDataCounter = 0 And
                    intDataPointCounter(intDataPointCount) <> 0 Then
                ' The leading point takes the first row's onset time at the low level, so the
                ' trace starts low before its first rise.
                dblXData(0) = frmAnalysis.fpLineByLine.Sheets(0).Cells(0, intPlotDataOnset - 1).Value
                dblYData(0) = intPlotLineMin

            End If

            ' Each row adds two points: (onset, max) then (offset, min). For example, with min 0,
            ' max 1 and rows 10/15 and 20/25, the points are (10,0), (10,1), (15,0), (20,1),
            ' (25,0).
            For intXcounter As Integer = 0 To intDataPointCounter(intDataPointCount) - 1
                intXYDataCounter += 1
                dblXData(intXYDataCounter) = frmAnalysis.fpLineByLine.Sheets(0).Cells(intXcounter, intPlotDataOnset - 1).Value
                dblYData(intXYDataCounter) = intPlotLineMax
                intXYDataCounter += 1
                dblXData(intXYDataCounter) = frmAnalysis.fpLineByLine.Sheets(0).Cells(intXcounter, intPlotDataOffset - 1).Value
                dblYData(intXYDataCounter) = intPlotLineMin

            Next

            ' Routes the finished arrays to the control for this index; no Case Else is needed
            ' because the loop never leaves 1 to 20.
            Select Case intInput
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

        ' Puts the default cursor back on this form, the other forms and their grid, notes box and
        ' pan knob once all traces are drawn.
        Me.Cursor = Cursors.Default
        frmRawData.Cursor = Cursors.Default
        frmAnalysis.Cursor = Cursors.Default
        frmAnalysis.sprLineByLine.Cursor = Cursors.Default
        frmNotes.Cursor = Cursors.Default
        frmNotes.txtNotes.Cursor = Cursors.Default
        nobPanX.Cursor = Cursors.Default
        nobPanX.Enabled = True
        ' Re-enables the main window's controls and the pan knob now that the arrays are no longer
        ' being rebuilt.
        frmMain.Enable_Main_Interface()

        frmMain.lblStatusBarText.Text = "Ready"
        frmMain.lblStatusBarText.Invalidate()
        ' Clears the progress bar that MainProgressBar advanced during the loop.
        frmMain.prgProgressBar.Value = 0
        frmMain.prgProgressBar.Invalidate()
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Same points as ScopePlot, but it reads through the sprLineByLine indexer, which takes
    ''' (column, row), the reverse order of Cells in ScopePlot. Any failure in the loop is caught.
    ''' </summary>
    Public Sub ScopePlot_ORIGINAL2()

        ''''''Main Sub''''''
        frmMain.lblStatusBarText.Text = "Plotting"
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()

        Dim intInput As Integer

        Try 'if you get here and tell this program to play more data than you have memory it will crash. 

            For intInput = 1 To 20
                MainProgressBar(intInput, 20)
                WhatToPlot(yAxis.CustomDivisions(intInput - 1).Text, intInput - 1)
                ReDim dblXData(intDataPointCounter(intDataPointCount) * 2)
                ReDim dblYData(intDataPointCounter(intDataPointCount) * 2)
                intXYDataCounter = 0


                If intXYDataCounter = 0 And
                    intDataPointCounter(intDataPointCount) <> 0 Then
                    ' The first argument is the zero-based onset column and the second is row 0,
                    ' matching the leading point in ScopePlot.
                    dblXData(0) = frmAnalysis.sprLineByLine(intPlotDataOnset - 1, 0).Value
                    dblYData(0) = intPlotLineMin
                End If

                For intXcounter As Integer = 0 To intDataPointCounter(intDataPointCount) - 1
                    intXYDataCounter += 1
                    ' Row intXcounter in the onset column gives the rise time; the next read uses
                    ' the offset column for the fall time.
                    dblXData(intXYDataCounter) = frmAnalysis.sprLineByLine(intPlotDataOnset - 1, intXcounter).Value
                    dblYData(intXYDataCounter) = intPlotLineMax
                    intXYDataCounter += 1
                    dblXData(intXYDataCounter) = frmAnalysis.sprLineByLine(intPlotDataOffset - 1, intXcounter).Value
                    dblYData(intXYDataCounter) = intPlotLineMin

                Next




                ' Same index-to-control routing as in ScopePlot.
                Select Case intInput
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
            ''''''end main sub''''''


        Catch ex As Exception ' if you plot more points than there are memory available you will get an error that needs to be caught.
            ' The message reports the last capture's line-change, sample and runtime counters. End
            ' then stops the whole program, so the cursor and status cleanup below never runs
            ' after a failure.
            MessageBox.Show("The captured data you are attempting to display is too large for the" &
                                " memory available." & vbCrLf & vbCrLf & "Line changes: " &
                                lngLastEventsDetected & vbCrLf _
                                & "Samples: " & lngLastSamplesTaken & vbCrLf _
                                & "Seconds: " & lngLastCaptureRuntime,
                                "Available Memory Full",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try


        ' Reached only when all twenty traces plotted without an exception.
        Me.Cursor = Cursors.Default
        frmRawData.Cursor = Cursors.Default
        frmAnalysis.Cursor = Cursors.Default
        frmAnalysis.sprLineByLine.Cursor = Cursors.Default
        frmNotes.Cursor = Cursors.Default
        frmNotes.txtNotes.Cursor = Cursors.Default
        nobPanX.Cursor = Cursors.Default
        nobPanX.Enabled = True
        frmMain.Enable_Main_Interface()

        frmMain.lblStatusBarText.Text = "Ready"
        frmMain.lblStatusBarText.Invalidate()
        frmMain.prgProgressBar.Value = 0
        frmMain.prgProgressBar.Invalidate()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Variant with no leading point and no exception handling: the arrays hold exactly two points
    ''' per row.
    ''' </summary>
    Public Sub ScopePlot_ORIGINAL()

        frmMain.lblStatusBarText.Text = "Plotting"
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()

        Dim intInput As Integer

        For intInput = 1 To 20
            MainProgressBar(intInput, 20)
            WhatToPlot(yAxis.CustomDivisions(intInput - 1).Text, intInput - 1)
            ' An upper bound of n*2-1 gives exactly 2n elements, so n = 3 gives indices 0 to 5.
            ' With a count of 0 the bound is -1, which makes a zero-length array, so the plot
            ' receives no points.
            ReDim dblXData(intDataPointCounter(intDataPointCount) * 2 - 1)
            ReDim dblYData(intDataPointCounter(intDataPointCount) * 2 - 1)
            intXYDataCounter = 0

            For intXcounter As Integer = 0 To intDataPointCounter(intDataPointCount) - 1

                ' The write comes before the increment, so the first pair lands at indices 0 and 1
                ' instead of 1 and 2.
                dblXData(intXYDataCounter) = frmAnalysis.sprLineByLine(intPlotDataOnset - 1, intXcounter).Value
                dblYData(intXYDataCounter) = intPlotLineMax

                intXYDataCounter += 1
                dblXData(intXYDataCounter) = frmAnalysis.sprLineByLine(intPlotDataOffset - 1, intXcounter).Value
                dblYData(intXYDataCounter) = intPlotLineMin


                ' This second increment moves the counter past the offset point, ready for the
                ' next row's onset at the next even index.
                intXYDataCounter += 1

            Next

            ' Same index-to-control routing as the other two methods.
            Select Case intInput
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

        ' The cleanup matches ScopePlot: default cursors, pan knob enabled, main interface
        ' restored, status set to "Ready" and progress cleared.
        Me.Cursor = Cursors.Default
        frmRawData.Cursor = Cursors.Default
        frmAnalysis.Cursor = Cursors.Default
        frmAnalysis.sprLineByLine.Cursor = Cursors.Default
        frmNotes.Cursor = Cursors.Default
        frmNotes.txtNotes.Cursor = Cursors.Default
        nobPanX.Cursor = Cursors.Default
        nobPanX.Enabled = True
        frmMain.Enable_Main_Interface()

        frmMain.lblStatusBarText.Text = "Ready"
        frmMain.lblStatusBarText.Invalidate()
        frmMain.prgProgressBar.Value = 0
        frmMain.prgProgressBar.Invalidate()
        Application.DoEvents()

    End Sub

End Class
End Namespace
