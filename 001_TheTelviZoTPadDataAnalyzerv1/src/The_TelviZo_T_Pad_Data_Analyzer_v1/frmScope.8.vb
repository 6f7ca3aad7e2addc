' Drives the scope view: the user picks a window of 1, 5, 10 or 15 minutes, pages through the
' capture one window at a time, and sees lines drawn on a scatter graph from spreadsheet data on
' frmAnalysis. Each minute switch stores its value in intScopeViewMins, and CheckViewSwitches then
' sets the window fields, recounts the pages and replots. Next and Prev shift those same
' class-level fields by one window length before calling ScopePlot, so they rely on
' CheckViewSwitches having set them first. Keys pressed on the graph control zoom and pan, and the
' "c" key shows a cursor at the X value stored by cmdTest_Click.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Excel
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScope
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All four switches are cleared before one is set, so only the chosen switch stays on. If
    ''' intScopeViewMins matches no case, no switch is on and the window fields keep their old
    ''' values, but the pages are still recounted and the plot redrawn.
    ''' </summary>
    Private Sub CheckViewSwitches()
        Me.swi1Min.Value = False
        Me.swi5Min.Value = False
        Me.swi10Min.Value = False
        Me.swi15Min.Value = False
        Select Case intScopeViewMins
            Case 1
                Me.swi1Min.Value = True
                ' Each case sets the window length to the minutes times 60,000, so 5 minutes gives
                ' 300,000. Start goes back to 1, which returns the view to the first page, and
                ' stop is start plus length minus 1.
                intBlockSize = 60000
                intStartDataIndex = 1
                intLengthOfData = 60000
                intStartXOriginAt = 1
                intIncrementXAxisBy = 1
                intStartTime = 1
                intStopTime = 60000
            Case 5
                Me.swi5Min.Value = True
                intBlockSize = 300000
                intStartDataIndex = 1
                intLengthOfData = 300000
                intStartXOriginAt = 1
                intIncrementXAxisBy = 1
                intStartTime = 1
                intStopTime = 300000
            Case 10
                Me.swi10Min.Value = True
                intBlockSize = 600000
                intStartDataIndex = 1
                intLengthOfData = 600000
                intStartXOriginAt = 1
                intIncrementXAxisBy = 1
                intStartTime = 1
                intStopTime = 600000
            Case 15
                Me.swi15Min.Value = True
                intBlockSize = 900000
                intStartDataIndex = 1
                intLengthOfData = 900000
                intStartXOriginAt = 1
                intIncrementXAxisBy = 1
                intStartTime = 1
                intStopTime = 900000
        End Select
        ' Pages must be recounted from the new intBlockSize before plotting.
        CalcNoOfPagesAtCurrentView()
        ScopePlot()
    End Sub

    ''' <summary>
    ''' Each switch handler only records the minutes, and CheckViewSwitches does the rest.
    ''' </summary>
    Private Sub swi1Min_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles swi1Min.Click
        intScopeViewMins = 1
        CheckViewSwitches()
    End Sub

    Private Sub swi5Min_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles swi5Min.Click
        intScopeViewMins = 5
        CheckViewSwitches()
    End Sub

    Private Sub swi10Min_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles swi10Min.Click
        intScopeViewMins = 10
        CheckViewSwitches()
    End Sub

    Private Sub swi15Min_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles swi15Min.Click
        intScopeViewMins = 15
        CheckViewSwitches()
    End Sub


    Private Sub cmdScopeNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScopeNext.Click
        ' The page never passes intNoOfPages. Every start and stop moves forward by one window, so
        ' at 1 minute page 2 runs from 60,001 to 120,000. The block shown in the text is
        ' intCurrentBlock, which neither Next nor Prev changes.
        If intCurrentPage < intNoOfPages Then
            intCurrentPage = intCurrentPage + 1
            txtNavigationFeedback.Text = "Page " & intCurrentPage & " of " & intNoOfPages & " / " & "Block " & intCurrentBlock
            txtNavigationFeedback.Refresh()

            intStartDataIndex = intStartDataIndex + intLengthOfData
            intStartXOriginAt = intStartXOriginAt + intLengthOfData
            intStartTime = intStartTime + intLengthOfData
            intStopTime = intStopTime + intLengthOfData
            ScopePlot()

        End If
    End Sub

    Private Sub cmdScopePrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScopePrev.Click
        ' This mirrors Next. Stopping at page 1 keeps the start index at 1 or above, as long as
        ' Next advanced it with the same window length.
        If intCurrentPage > 1 Then
            intCurrentPage = intCurrentPage - 1
            txtNavigationFeedback.Text = "Page " & intCurrentPage & " of " & intNoOfPages & " / " & "Block " & intCurrentBlock
            txtNavigationFeedback.Refresh()
            intStartDataIndex = intStartDataIndex - intLengthOfData
            intStartXOriginAt = intStartXOriginAt - intLengthOfData
            intStartTime = intStartTime - intLengthOfData
            intStopTime = intStopTime - intLengthOfData
            ScopePlot()
        End If
    End Sub

    Private Sub CalcNoOfPagesAtCurrentView()
        ' Runtime times 1000 gives milliseconds, e.g. 3600 at 5 minutes is 3,600,000 / 300,000 =
        ' 12 pages. A part page counts as a page, so 150 at 1 minute gives 2.5, which becomes 3.
        intNoOfPages = CInt(Math.Ceiling((lngLastCaptureRuntime * 1000) / intBlockSize))
        ' Page 1 matches the start index of 1 that CheckViewSwitches sets.
        intCurrentPage = 1
        ' Blocks are 30,000-unit steps. CInt rounds half to even instead of taking the ceiling, so
        ' a 75-second runtime gives 2.5 and becomes 2 blocks.
        intNoOfBlocks = CInt(((lngLastCaptureRuntime * 1000) / 30000))
        ' A runtime of 0 gives 0 pages, and the text falls back to "Page 1 of 1".
        If intNoOfPages > 0 Then
            txtNavigationFeedback.Text = "Page 1 of " & intNoOfPages & " / " & "Block 1"
            txtNavigationFeedback.Refresh()
        Else
            txtNavigationFeedback.Text = "Page 1 of 1 / Block 1"
            txtNavigationFeedback.Refresh()
        End If
    End Sub

    Private Sub cmdScopeNextBlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScopeNextBlock.Click
        ' Sets a fixed window from 1001 to 2000, whatever the current view. The page, page count
        ' and feedback text are left unchanged.
        intBlockSize = 1000
        intStartDataIndex = 1001
        intLengthOfData = 1000
        intStartXOriginAt = 1001
        intIncrementXAxisBy = 1
        intStartTime = 1001
        intStopTime = 2000
        ScopePlot()
    End Sub

    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        ' Each array holds 1,892 points, indexes 0 to 1891, which is two points for each of 946
        ' rows.
        Dim x(1891) As Double, y(1891) As Double
        Dim i As Integer

        ScatterGraph.ClearData()
        ScatterGraph.ZoomAnimation = False
        ScatterPlot1.LineStep = NationalInstruments.UI.LineStep.XYStep
        ScatterPlot2.LineStep = NationalInstruments.UI.LineStep.XYStep

        intDataPointCounter = 946

        ' The loop below reads intPlotDataOnset, intPlotDataOffset, intPlotLineMax and
        ' intPlotLineMin as they stand after this call for division 8.
        WhatToPlot(yAxis.CustomDivisions(8).Text, 8)
        intXYDataCounter = 0

        intXYDataCounter = 0
        ' Each row adds two points: its onset value at the max height, then its offset value at
        ' the min height. With XYStep, the line steps between these two points. One is subtracted
        ' from each column field to give the sheet column index.
        For i = 0 To intDataPointCounter - 1
            x(intXYDataCounter) = frmAnalysis.sprLineByLine(intPlotDataOnset - 1, i).Value
            y(intXYDataCounter) = intPlotLineMax
            intXYDataCounter = intXYDataCounter + 1
            x(intXYDataCounter) = frmAnalysis.sprLineByLine(intPlotDataOffset - 1, i).Value
            y(intXYDataCounter) = intPlotLineMin
            intXYDataCounter = intXYDataCounter + 1
        Next
        ScatterPlot1.PlotXY(x, y)

        WhatToPlot(yAxis.CustomDivisions(9).Text, 9)
        ' The same arrays are reused. The second loop has the same count, so it overwrites every
        ' element.
        intXYDataCounter = 0

        For i = 0 To intDataPointCounter - 1
            x(intXYDataCounter) = frmAnalysis.sprLineByLine(intPlotDataOnset - 1, i).Value
            y(intXYDataCounter) = intPlotLineMax
            intXYDataCounter = intXYDataCounter + 1
            x(intXYDataCounter) = frmAnalysis.sprLineByLine(intPlotDataOffset - 1, i).Value
            y(intXYDataCounter) = intPlotLineMin
            intXYDataCounter = intXYDataCounter + 1
        Next
        ScatterPlot2.PlotXY(x, y)

        ' Index 946 is even, so it holds the onset of row 473 from the second series. Half of that
        ' value becomes the cursor's default X.
        intCursorXDefault = x(intDataPointCounter) / 2
    End Sub

    Private Sub ScatterGraph_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScatterGraph.KeyPress
        ' "=" sets interaction mode 1 until the next mouse release, "-" undoes the last zoom or
        ' pan, "0" resets them all, and "c" shows the cursor at intCursorXDefault.
        Select Case e.KeyChar
            Case "="
                ScatterGraph.InteractionModeDefault = 1
            Case "-"
                ScatterGraph.UndoZoomPan()
            Case "0"
                ScatterGraph.ResetZoomPan()
            Case "c"
                XyCursor1.XPosition = intCursorXDefault
                XyCursor1.LabelVisible = True
                XyCursor1.Visible = True
        End Select
    End Sub

    Private Sub ScatterGraph_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScatterGraph.MouseUp
        ' Resetting to mode 0 on every mouse release means the "=" mode lasts for one mouse action
        ' only.
        ScatterGraph.InteractionModeDefault = 0
    End Sub

    Private Sub ScatterGraph_PlotDataChanged(ByVal sender As Object, ByVal e As NationalInstruments.UI.XYPlotDataChangedEventArgs) Handles ScatterGraph.PlotDataChanged

    End Sub

    Private Sub sampleWaveformGraph_PlotDataChanged(ByVal sender As Object, ByVal e As NationalInstruments.UI.XYPlotDataChangedEventArgs) Handles sampleWaveformGraph.PlotDataChanged

    End Sub

End Class
End Namespace
