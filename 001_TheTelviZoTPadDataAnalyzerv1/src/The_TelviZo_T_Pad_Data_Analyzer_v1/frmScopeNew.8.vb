' Handles the logic-analyser view's menu and control actions on the scatter graph: a single
' cursor, a pair of measuring cursors, zoom and pan, clipboard and image export, line dialogs and
' an X-range reset. The two cursor modes share the booGraphCursor and booCursorMeasure flags and
' exclude each other, because turning one on hides the other's cursors and clears its flag. Cursor
' 0 is the single cursor, and cursors 1 and 2 are the measuring pair. When a mode is shown, its
' state is mirrored in frmMain's labels and in the lblMouseStatus tooltip, and CheckCursorPosition
' is then called.
#Region "Imports"

Imports NationalInstruments.UI


#End Region

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScopeNEW
    Inherits System.Windows.Forms.Form

#Region "Logic Analyser"

    ''' <summary>
    ''' Toggles the single cursor. Cursor colours follow frmMain's plot background choice; if both
    ''' background items are checked, black wins because it is applied last, and if neither is
    ''' checked the colours are left unchanged.
    ''' </summary>
    Sub Graph_Cursor()
        If frmMain.PlotBlackDefaultToolStripMenuItem.Checked = True Then
            XYCursor.Color = Color.White
            StartCursor.Color = Color.White
            StopCursor.Color = Color.White
        End If

        If frmMain.PlotWhiteToolStripMenuItem.Checked = True Then
            XYCursor.Color = Color.Black
            StartCursor.Color = Color.Black
            StopCursor.Color = Color.Black
        End If

        ' Turning the cursor on first hides the measuring pair and clears booCursorMeasure, so
        ' only one mode is ever on screen.
        If booGraphCursor = False Then
            MeasureToolStripMenuItem.Checked = False
            CursorToolStripMenuItem.Checked = True

            ScatterGraph.Cursors.Item(1).Visible = False
            ScatterGraph.Cursors.Item(2).Visible = False
            booCursorMeasure = False

            frmMain.lblCursorA.Visible = True
            frmMain.lblKey.Visible = True
            frmMain.lblCursorB.Visible = False
            frmMain.lblMeasure.Visible = False

            Dim m2 As Integer = CInt(XAxis2.Range.Maximum)
            Dim j2 As Integer = CInt(XAxis2.Range.Minimum)
            ' Places cursor 0 mid-range. For the default 1..5000 range, 1 + 4999 / 2 = 2500.5, and
            ' CInt rounds half to even, giving 2500.
            Dim graph_x As Integer = CInt(j2 + (m2 - j2) / 2)

            ScatterGraph.Cursors.Item(0).XPosition = graph_x
            ScatterGraph.Cursors.Item(0).Visible = True
            booGraphCursor = True

            ' The tooltip is built only when the menu option is on; otherwise it keeps whatever
            ' visibility it had.
            If ShowTooltipToolStripMenuItem.Checked = True Then
                lblMouseStatus.Text = "HH:MM:SS.mS" & vbNewLine
                lblMouseStatus.Text = lblMouseStatus.Text & "A = " & Format(ScatterGraph.Cursors.Item(0).XPosition, "#,0")
                lblMouseStatus.Left = MousePosition.X - Me.Left + 10
                ' MousePosition is in screen coordinates, so the form's Left and Top are taken
                ' off the screen X and Y.
                lblMouseStatus.Top = MousePosition.Y - Me.Top - 115
                lblMouseStatus.Visible = True
            End If

            CheckCursorPosition()

        Else

            ' Turning the cursor off hides only cursor 0 and its labels; cursors 1 and 2 were
            ' already hidden when this mode was turned on.
            ScatterGraph.Cursors.Item(0).Visible = False
            frmMain.lblCursorA.Visible = False
            frmMain.lblKey.Visible = False

            booGraphCursor = False
            lblMouseStatus.Visible = False

            MeasureToolStripMenuItem.Checked = False
            CursorToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub MeasureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MeasureToolStripMenuItem.Click
        Measure_Cursors()
    End Sub

    ''' <summary>
    ''' Toggles the measuring pair, using the same colour rules and flag handling as Graph_Cursor
    ''' but in reverse.
    ''' </summary>
    Sub Measure_Cursors()

        If frmMain.PlotBlackDefaultToolStripMenuItem.Checked = True Then
            XYCursor.Color = Color.White
            StartCursor.Color = Color.White
            StopCursor.Color = Color.White
        End If

        If frmMain.PlotWhiteToolStripMenuItem.Checked = True Then
            XYCursor.Color = Color.Black
            StartCursor.Color = Color.Black
            StopCursor.Color = Color.Black
        End If

        If booCursorMeasure = False Then

            MeasureToolStripMenuItem.Checked = True
            CursorToolStripMenuItem.Checked = False

            ScatterGraph.Cursors.Item(0).Visible = False
            booGraphCursor = False

            Dim m2 As Integer = CInt(XAxis2.Range.Maximum)
            Dim j2 As Integer = CInt(XAxis2.Range.Minimum)
            ' Cursor A goes to one third of the range. For 1..5000, 1 + 4999 / 3 = 1667.33, which
            ' CInt rounds to 1667.
            Dim graph_x As Integer = CInt(j2 + (m2 - j2) / 3)

            ScatterGraph.Cursors.Item(1).XPosition = graph_x
            m2 = CInt(XAxis2.Range.Maximum)
            j2 = CInt(XAxis2.Range.Minimum)
            ' Cursor B goes to the midpoint, 2500 for 1..5000, so B starts to the right of A.
            Dim graph_x2 As Integer = CInt(j2 + ((m2 - j2) / 2))
            ScatterGraph.Cursors.Item(2).XPosition = graph_x2
            ScatterGraph.Cursors.Item(1).Visible = True
            ScatterGraph.Cursors.Item(2).Visible = True

            frmMain.lblCursorA.Visible = True
            frmMain.lblCursorB.Visible = True
            frmMain.lblMeasure.Visible = True
            frmMain.lblKey.Visible = True

            booCursorMeasure = True

            If ShowTooltipToolStripMenuItem.Checked = True Then
                lblMouseStatus.Text = "HH:MM:SS.mS" & vbNewLine
                ' M is B minus A. At the starting positions it is 2500 - 1667 = 833; it turns
                ' negative if A is dragged past B.
                lblMouseStatus.Text = lblMouseStatus.Text & "A = " & Format(ScatterGraph.Cursors.Item(1).XPosition, "#,0") & vbNewLine & "B = " & Format(ScatterGraph.Cursors.Item(2).XPosition, "#,0") & vbNewLine & "M = " & Format((ScatterGraph.Cursors.Item(2).XPosition - ScatterGraph.Cursors.Item(1).XPosition), "#,0")
                lblMouseStatus.Left = MousePosition.X - Me.Left + 10
                lblMouseStatus.Top = MousePosition.Y - Me.Top - 115
                lblMouseStatus.Visible = True
            End If

            CheckCursorPosition()

        Else

            ' Turning measuring off hides both cursors and all four frmMain labels, and unchecks
            ' both menu items.
            ScatterGraph.Cursors.Item(1).Visible = False
            ScatterGraph.Cursors.Item(2).Visible = False
            frmMain.lblCursorA.Visible = False
            frmMain.lblCursorB.Visible = False
            frmMain.lblMeasure.Visible = False
            frmMain.lblKey.Visible = False
            booCursorMeasure = False
            lblMouseStatus.Visible = False

            MeasureToolStripMenuItem.Checked = False
            CursorToolStripMenuItem.Checked = False

        End If

    End Sub

    Private Sub ZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ZoomIn.Click
        ' Sets the graph's default mouse interaction by enum value, so later mouse drags on the
        ' graph act in that mode.
        ScatterGraph.InteractionModeDefault = CType(1, GraphDefaultInteractionMode)
    End Sub

    Private Sub ZoomOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ZoomOutToolStripMenuItem.Click
        ' Steps back through the graph's zoom and pan history one step per click.
        ScatterGraph.UndoZoomPan()
    End Sub

    Private Sub PanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles PanToolStripMenuItem.Click
        ' Switches the default interaction by enum value, just as the zoom item does.
        ScatterGraph.InteractionModeDefault = CType(6, GraphDefaultInteractionMode)
    End Sub

    Private Sub UnPanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles UnPanToolStripMenuItem.Click
        ScatterGraph.UndoZoomPan()
    End Sub

    Private Sub ZoomAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As _
        System.EventArgs) Handles ZoomAllToolStripMenuItem.Click
        ' Discards all zoom and pan steps and returns the axes to their state before any
        ' interaction.
        ScatterGraph.ResetZoomPan()
    End Sub

    Private Sub LineArrangerToolStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles LineArrangerToolStripMenuItem.Click
        ' ShowDialog blocks until the dialog closes, and only then is the dialog disposed.
        frmLineArranger.ShowDialog()
        frmLineArranger.Dispose()
    End Sub

    Private Sub LabelJALROTECInputOutputLinesToolStripMenuItem_Click(ByVal sender As _
        System.Object, ByVal e As System.EventArgs) Handles _
        LabelJALROTECInputOutputLinesToolStripMenuItem.Click
        frmLineLabels.ShowDialog()
    End Sub

    Private Sub ShowTooltipToolStripMenuItem_Click(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles ShowTooltipToolStripMenuItem.Click

        ' Tooltip visibility simply follows the menu item's checked state.
        If ShowTooltipToolStripMenuItem.Checked = True Then
            lblMouseStatus.Visible = True
        Else
            lblMouseStatus.Visible = False
        End If
    End Sub

    Private Sub nobPanX_AfterChangeValue(ByVal sender As Object,
                                         ByVal e As NationalInstruments.UI.AfterChangeNumericValueEventArgs) _
        Handles nobPanX.AfterChangeValue
        ' Pans the X axis by the knob value divided by 100, so a knob value of 50 pans by 0.5.
        ScatterGraph.PanXY(CSng(nobPanX.Value / 100), 0)
    End Sub

    Private Sub nobPanX_MouseUp(ByVal sender As System.Object,
                                ByVal e As System.Windows.Forms.MouseEventArgs) Handles nobPanX.MouseUp
        ' Resetting the knob to 0 on release makes each drag relative, so the next drag starts
        ' from the current view.
        nobPanX.Value = 0
    End Sub

    Private Sub cmdResetPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetPlot.Click
        ' Redraws the plot through ScopePlot.
        ScopePlot()
    End Sub

    Private Sub CopyLogicAnalyserToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyLogicAnalyserToClipboardToolStripMenuItem.Click
        ' Invalidate plus DoEvents lets the status text repaint before ToClipboard blocks the UI
        ' thread.
        frmMain.lblStatusBarText.Text = "Copying to clipboard..."
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()
        ScatterGraph.ToClipboard()
        ' Repeats the repaint step so the status returns to "Ready" at once.
        frmMain.lblStatusBarText.Text = "Ready"
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()
    End Sub

    Private Sub ExportLogicAnalyserPlotToImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportLogicAnalyserPlotToImageToolStripMenuItem.Click
        ' The image export is carried out by frmMain.
        frmMain.ExportScopeToPNG()
    End Sub

    ''' <summary>
    ''' Reset X axis back to full length
    ''' </summary>
    Sub Reset_X_Range()
        ' The bounds are fixed and do not depend on the plotted data; cursors placed afterwards
        ' land at 2500 (single) or 1667 and 2500 (measuring).
        XAxis2.Range = New Range(1, 5000)
    End Sub

#End Region
End Class
End Namespace
