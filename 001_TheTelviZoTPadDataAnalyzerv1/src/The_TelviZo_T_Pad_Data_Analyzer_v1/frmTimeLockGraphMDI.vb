' Drives a graph window holding five scatter plots and five cursors, with menus that change how
' the graph and the T-pad data sheet behave. Zoom and pan entries and keyboard shortcuts set the
' graph's interaction mode, and the MouseUp handler returns it to None after every mouse release.
' One set of menu entries shows or hides each cursor at the middle of the visible X range. A
' second set reads a cursor's X position and highlights the matching row on frmTPadDataMDI in the
' plot's colour. A third set toggles each plot's visibility, and copy entries place the graph or a
' whole data sheet on the clipboard.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmTimeLockGraphMDI

    ''' <summary>
    ''' The menu entry only delegates to Copy_Graph, so every caller shares one copy path.
    ''' </summary>
    Private Sub CopyLogicAnalyserToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyLogicAnalyserToClipboardToolStripMenuItem.Click
        Call Copy_Graph()
    End Sub
    ''' <summary>
    ''' Public, so code outside this form can also copy the graph; ToClipboard puts the graph
    ''' control's rendering on the clipboard.
    ''' </summary>
    Public Sub Copy_Graph()
        Me.nicButtonGraph.ToClipboard()
    End Sub
    ''' <summary>
    ''' Copies the whole experiment sheet on frmExpGenDataMDI, reached through its default form
    ''' instance, by selecting it, copying it and then clearing the selection.
    ''' </summary>
    Private Sub CopyExperimentDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyExperimentDataToolStripMenuItem.Click
        ' The selection spans RowCount rows and ColumnCount columns from column 0, so it grows
        ' with however many rows are loaded; an empty sheet gives a zero-sized selection.
        frmExpGenDataMDI.fpExpGenData.Sheets(0).AddSelection(-1, 0, frmExpGenDataMDI.fpExpGenData.Sheets(0).RowCount, frmExpGenDataMDI.fpExpGenData.Sheets(0).ColumnCount)
        ' The first copy uses ClipboardCopyOptions.All, and the parameterless call after it copies
        ' the same selection again with default options.
        frmExpGenDataMDI.fpExpGenData.Sheets(0).ClipboardCopy(FarPoint.Win.Spread.ClipboardCopyOptions.All)
        frmExpGenDataMDI.fpExpGenData.Sheets(0).ClipboardCopy()
        ' Clearing afterwards removes the whole-sheet highlight that was needed only for the copy.
        frmExpGenDataMDI.fpExpGenData.Sheets(0).ClearSelection()
    End Sub
    ''' <summary>
    ''' Copies the T-pad data sheet on frmTPadDataMDI to the clipboard with the same select, copy
    ''' and clear sequence as the experiment copy; no image is created here.
    ''' </summary>
    Private Sub ExportLogicAnalyserPlotToImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportLogicAnalyserPlotToImageToolStripMenuItem.Click
        frmTPadDataMDI.fpTPadData.Sheets(0).AddSelection(-1, 0, frmTPadDataMDI.fpTPadData.Sheets(0).RowCount, frmTPadDataMDI.fpTPadData.Sheets(0).ColumnCount)
        frmTPadDataMDI.fpTPadData.Sheets(0).ClipboardCopy(FarPoint.Win.Spread.ClipboardCopyOptions.All)
        frmTPadDataMDI.fpTPadData.Sheets(0).ClipboardCopy()
        frmTPadDataMDI.fpTPadData.Sheets(0).ClearSelection()
    End Sub

    ''' <summary>
    ''' ZoomXY makes the next drag zoom both axes; MouseUp resets the mode afterwards, so each
    ''' choice lasts for one drag.
    ''' </summary>
    Private Sub ZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomIn.Click
        Me.nicButtonGraph.InteractionModeDefault = NationalInstruments.UI.GraphDefaultInteractionMode.ZoomXY
    End Sub

    ''' <summary>
    ''' Zoom Out and Un-Pan both call UndoZoomPan, which steps back one zoom or pan action,
    ''' whichever kind came last.
    ''' </summary>
    Private Sub ZoomOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomOutToolStripMenuItem.Click
        Me.nicButtonGraph.UndoZoomPan()
    End Sub
    ''' <summary>
    ''' PanX lets a drag move only the X axis and leaves the Y range fixed.
    ''' </summary>
    Private Sub PanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanToolStripMenuItem.Click
        Me.nicButtonGraph.InteractionModeDefault = NationalInstruments.UI.GraphDefaultInteractionMode.PanX
    End Sub
    Private Sub UnPanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnPanToolStripMenuItem.Click
        Me.nicButtonGraph.UndoZoomPan()
    End Sub
    ''' <summary>
    ''' ResetZoomPan returns to the full ranges in one step, where UndoZoomPan goes back only one
    ''' action.
    ''' </summary>
    Private Sub ZoomAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomAllToolStripMenuItem.Click
        Me.nicButtonGraph.ResetZoomPan()
    End Sub
    ''' <summary>
    ''' None stops drags from changing the axes; MouseUp sets this same state.
    ''' </summary>
    Private Sub DefaultInteractionModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultInteractionModeToolStripMenuItem.Click
        Me.nicButtonGraph.InteractionModeDefault = NationalInstruments.UI.GraphDefaultInteractionMode.None
    End Sub
    ''' <summary>
    ''' Key shortcuts follow the menu, except that '=' zooms Y only while the menu zoom uses XY.
    ''' Matching is case-sensitive, so 'P' or 'D' does nothing, and any key without a Case has no
    ''' effect.
    ''' </summary>
    Private Sub nicButtonGraph_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nicButtonGraph.KeyPress


        Select Case e.KeyChar
            Case "="c

                Me.nicButtonGraph.InteractionModeDefault = NationalInstruments.UI.GraphDefaultInteractionMode.ZoomY

            Case "-"c
                Me.nicButtonGraph.UndoZoomPan()

            Case "p"c
                Me.nicButtonGraph.InteractionModeDefault = NationalInstruments.UI.GraphDefaultInteractionMode.PanX

            Case "0"c

                Me.nicButtonGraph.ResetZoomPan()
            Case "d"c
                Me.nicButtonGraph.InteractionModeDefault = NationalInstruments.UI.GraphDefaultInteractionMode.None
            Case "h"c

                If Me.curButton1.Visible = True Then
                Else
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Toggles cursor 1 from the menu item's Checked state. When checked, the cursor is moved to
    ''' the middle of the current visible X range, so it appears on screen at any zoom level.
    ''' Unchecking only hides it and leaves its last position unchanged.
    ''' </summary>
    Private Sub Button1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1ToolStripMenuItem.Click
        Dim lngXPos As Long
        Dim lngMaxPos As Long
        Dim lngMinPos As Long

        If Me.Button1ToolStripMenuItem.Checked = True Then
            ' The axis range bounds are Double, and storing them in a Long rounds them to whole
            ' numbers, with .5 rounded to the even neighbour.
            lngMaxPos = Me.XAxis1.Range.Maximum
            lngMinPos = Me.XAxis1.Range.Minimum
            ' Example: a visible range of 10 to 15 gives 10 + 5 / 2 = 12.5, which is stored as 12,
            ' while a range of 0 to 100 gives 50. The cursor therefore starts on a whole X value.
            lngXPos = lngMinPos + ((lngMaxPos - lngMinPos) / 2)
            Me.curButton1.XPosition = lngXPos
            Me.curButton1.Visible = True
        Else
            Me.curButton1.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Same placement for curButton2; the five toggles differ only in the menu item and cursor they
    ''' use.
    ''' </summary>
    Private Sub Button2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2ToolStripMenuItem.Click
        Dim lngXPos As Long
        Dim lngMaxPos As Long
        Dim lngMinPos As Long

        If Me.Button2ToolStripMenuItem.Checked = True Then
            lngMaxPos = Me.XAxis1.Range.Maximum
            lngMinPos = Me.XAxis1.Range.Minimum
            lngXPos = lngMinPos + ((lngMaxPos - lngMinPos) / 2)
            Me.curButton2.XPosition = lngXPos
            Me.curButton2.Visible = True
        Else
            Me.curButton2.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Cursor 3 version of the toggle above.
    ''' </summary>
    Private Sub Button3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3ToolStripMenuItem.Click
        Dim lngXPos As Long
        Dim lngMaxPos As Long
        Dim lngMinPos As Long

        If Me.Button3ToolStripMenuItem.Checked = True Then
            lngMaxPos = Me.XAxis1.Range.Maximum
            lngMinPos = Me.XAxis1.Range.Minimum
            lngXPos = lngMinPos + ((lngMaxPos - lngMinPos) / 2)
            Me.curButton3.XPosition = lngXPos
            Me.curButton3.Visible = True
        Else
            Me.curButton3.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Cursor 4 version of the toggle above.
    ''' </summary>
    Private Sub Button4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4ToolStripMenuItem.Click
        Dim lngXPos As Long
        Dim lngMaxPos As Long
        Dim lngMinPos As Long

        If Me.Button4ToolStripMenuItem.Checked = True Then
            lngMaxPos = Me.XAxis1.Range.Maximum
            lngMinPos = Me.XAxis1.Range.Minimum
            lngXPos = lngMinPos + ((lngMaxPos - lngMinPos) / 2)
            Me.curButton4.XPosition = lngXPos
            Me.curButton4.Visible = True
        Else
            Me.curButton4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Cursor 5 version of the toggle above.
    ''' </summary>
    Private Sub Button5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5ToolStripMenuItem.Click
        Dim lngXPos As Long
        Dim lngMaxPos As Long
        Dim lngMinPos As Long

        If Me.Button5ToolStripMenuItem.Checked = True Then
            lngMaxPos = Me.XAxis1.Range.Maximum
            lngMinPos = Me.XAxis1.Range.Minimum
            lngXPos = lngMinPos + ((lngMaxPos - lngMinPos) / 2)
            Me.curButton5.XPosition = lngXPos
            Me.curButton5.Visible = True
        Else
            Me.curButton5.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Every mouse release returns the mode to None, which makes each zoom or pan mode last for one
    ''' drag. Without this, the graph would keep the last chosen mode.
    ''' </summary>
    Private Sub nicButtonGraph_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nicButtonGraph.MouseUp

        Me.nicButtonGraph.InteractionModeDefault = NationalInstruments.UI.GraphDefaultInteractionMode.None

    End Sub

    ''' <summary>
    ''' Highlights the sheet row under cursor 1. Its X position is used directly as the row index in
    ''' sheet 0 of frmTPadDataMDI, and column 3 takes ScatterPlot1's line colour. That cell is then
    ''' made active and scrolled into view. The position and colour are also kept in
    ''' lngHighlightDataSample and colHighlightedLineColor, which are not locals.
    ''' </summary>
    Private Sub Button1ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1ToolStripMenuItem1.Click
        lngHighlightDataSample = Me.curButton1.XPosition()
        colHighlightedLineColor = Me.ScatterPlot1.LineColor
        ' Example: a cursor at X 42 colours cell (42, 3). Earlier highlights are not cleared, so
        ' repeated use leaves several coloured cells.
        frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngHighlightDataSample, 3).BackColor = colHighlightedLineColor
        frmTPadDataMDI.fpTPadData.Sheets(0).SetActiveCell(lngHighlightDataSample, 3)
        frmTPadDataMDI.fpTPadData.ShowActiveCell(lngHighlightDataSample, 3)
    End Sub

    ''' <summary>
    ''' Cursor 2 maps to column 4, and the pattern runs to cursor 5 at column 7, so plot n pairs
    ''' with column n + 2.
    ''' </summary>
    Private Sub Button2ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2ToolStripMenuItem1.Click
        lngHighlightDataSample = Me.curButton2.XPosition()
        colHighlightedLineColor = Me.ScatterPlot2.LineColor
        frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngHighlightDataSample, 4).BackColor = colHighlightedLineColor
        frmTPadDataMDI.fpTPadData.Sheets(0).SetActiveCell(lngHighlightDataSample, 4)
        frmTPadDataMDI.fpTPadData.ShowActiveCell(lngHighlightDataSample, 4)
    End Sub

    ''' <summary>
    ''' Cursor 3, ScatterPlot3 colour, column 5.
    ''' </summary>
    Private Sub Button3ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3ToolStripMenuItem1.Click
        lngHighlightDataSample = Me.curButton3.XPosition()
        colHighlightedLineColor = Me.ScatterPlot3.LineColor
        frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngHighlightDataSample, 5).BackColor = colHighlightedLineColor
        frmTPadDataMDI.fpTPadData.Sheets(0).SetActiveCell(lngHighlightDataSample, 5)
        frmTPadDataMDI.fpTPadData.ShowActiveCell(lngHighlightDataSample, 5)
    End Sub

    ''' <summary>
    ''' Cursor 4, ScatterPlot4 colour, column 6.
    ''' </summary>
    Private Sub Button4ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4ToolStripMenuItem1.Click
        lngHighlightDataSample = Me.curButton4.XPosition()
        colHighlightedLineColor = Me.ScatterPlot4.LineColor
        frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngHighlightDataSample, 6).BackColor = colHighlightedLineColor
        frmTPadDataMDI.fpTPadData.Sheets(0).SetActiveCell(lngHighlightDataSample, 6)
        frmTPadDataMDI.fpTPadData.ShowActiveCell(lngHighlightDataSample, 6)
    End Sub

    ''' <summary>
    ''' Cursor 5, ScatterPlot5 colour, column 7.
    ''' </summary>
    Private Sub Button5ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5ToolStripMenuItem1.Click
        lngHighlightDataSample = Me.curButton5.XPosition()
        colHighlightedLineColor = Me.ScatterPlot5.LineColor
        frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngHighlightDataSample, 7).BackColor = colHighlightedLineColor
        frmTPadDataMDI.fpTPadData.Sheets(0).SetActiveCell(lngHighlightDataSample, 7)
        frmTPadDataMDI.fpTPadData.ShowActiveCell(lngHighlightDataSample, 7)
    End Sub

    ''' <summary>
    ''' Shows or hides ScatterPlot1 to match the menu item's check state when Click fires. Only the
    ''' plot's visibility changes; its data stays in place.
    ''' </summary>
    Private Sub Button1ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1ToolStripMenuItem2.Click
        If Me.Button1ToolStripMenuItem2.CheckState = CheckState.Checked Then
            Me.ScatterPlot1.Visible = True
        Else
            Me.ScatterPlot1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same visibility toggle for ScatterPlot2.
    ''' </summary>
    Private Sub Button2ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2ToolStripMenuItem2.Click
        If Me.Button2ToolStripMenuItem2.CheckState = CheckState.Checked Then
            Me.ScatterPlot2.Visible = True
        Else
            Me.ScatterPlot2.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same visibility toggle for ScatterPlot3.
    ''' </summary>
    Private Sub Button3ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3ToolStripMenuItem2.Click
        If Me.Button3ToolStripMenuItem2.CheckState = CheckState.Checked Then
            Me.ScatterPlot3.Visible = True
        Else
            Me.ScatterPlot3.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same visibility toggle for ScatterPlot4.
    ''' </summary>
    Private Sub Button4ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4ToolStripMenuItem2.Click
        If Me.Button4ToolStripMenuItem2.CheckState = CheckState.Checked Then
            Me.ScatterPlot4.Visible = True
        Else
            Me.ScatterPlot4.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same visibility toggle for ScatterPlot5.
    ''' </summary>
    Private Sub Button5ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5ToolStripMenuItem2.Click
        If Me.Button5ToolStripMenuItem2.CheckState = CheckState.Checked Then
            Me.ScatterPlot5.Visible = True
        Else
            Me.ScatterPlot5.Visible = False
        End If

    End Sub

    Private Sub HighlightDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighlightDataToolStripMenuItem.Click

    End Sub

    Private Sub nicButtonGraph_PlotDataChanged(ByVal sender As Object, ByVal e As NationalInstruments.UI.XYPlotDataChangedEventArgs) Handles nicButtonGraph.PlotDataChanged

    End Sub

    Private Sub frmTimeLockGraphMDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
End Namespace
