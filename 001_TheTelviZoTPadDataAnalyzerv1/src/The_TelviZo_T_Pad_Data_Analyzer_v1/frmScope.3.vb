' Part of the scope form: it redraws the logic analyser plot one trace at a time, fills the
' statistics list, and handles the knobs and buttons that pan the graph and move its cursors.
' ScopePlot reads the shared total run time and a first-plot-at-this-size flag, and passes each
' y-axis division's label to WhatToPlot while driving the main form's progress bar and status
' text. ShowStats picks file-loaded or real-time-logger values depending on whether the main
' form's Save menu item is enabled. The reset button reruns ScopePlot, and the cursor button
' centres cursor 0 at half the run time.
Option Explicit On
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Runtime.InteropServices


Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScope
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws twenty traces by calling WhatToPlot once per y-axis custom division, passing the
    ''' division's label text and its index 0 to 19. After each trace the progress bar is set to
    ''' index plus one, so the bar reaches its maximum of 20 on the last trace. The yAxis
    ''' CustomDivisions collection must hold at least twenty items or Item will throw. The status
    ''' text, bar and cursors are reset at the end even when no plotting happened.
    ''' </summary>
    Public Sub ScopePlot()
        'Do the plotting
        frmMain.lblStatusBarText.Text = "Logic analyser plotting"
        frmMain.lblStatusBarText.Invalidate()

        ' A run time of zero or less skips every trace, but the status, progress bar and cursor
        ' resets below still run.
        If lngTotalRunTime > 0 Then
            'Calculate the number of pages caused by the resizing - actually the plot function may have no range

            If booFirstPlotAtGivenViewSize Then
                ' The page count is recomputed only while the flag is set, and clearing it means
                ' later calls reuse that count until the flag is set true again.
                CalcNoOfPagesAtCurrentView()
                booFirstPlotAtGivenViewSize = False
            End If


            ' Maximum is raised to 20 before any Value is assigned, because a ProgressBar rejects
            ' a Value above its Maximum.
            frmMain.prgProgressBar.Maximum = 20
            frmMain.prgProgressBar.Invalidate()

            frmMain.lblStatusBarText.Text = "Logic analyser plotting"
            frmMain.lblStatusBarText.Invalidate()
            ' Pumping the message queue here lets the status label and progress bar repaint
            ' between the slow plotting steps.
            System.Windows.Forms.Application.DoEvents()

                ' The trace index always equals the division index: division 3's text is plotted
                ' as trace 3, and the bar then shows 4 of 20.
                WhatToPlot(yAxis.CustomDivisions.Item(0).Text, 0)
                frmMain.prgProgressBar.Value = 1
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(1).Text, 1)
                frmMain.prgProgressBar.Value = 2
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(2).Text, 2)
                frmMain.prgProgressBar.Value = 3
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(3).Text, 3)
                frmMain.prgProgressBar.Value = 4
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(4).Text, 4)
                frmMain.prgProgressBar.Value = 5
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(5).Text, 5)
                frmMain.prgProgressBar.Value = 6
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(6).Text, 6)
                frmMain.prgProgressBar.Value = 7
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(7).Text, 7)
                frmMain.prgProgressBar.Value = 8
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(8).Text, 8)
                frmMain.prgProgressBar.Value = 9
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(9).Text, 9)
                frmMain.prgProgressBar.Value = 10
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(10).Text, 10)
                frmMain.prgProgressBar.Value = 11
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(11).Text, 11)
                frmMain.prgProgressBar.Value = 12
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(12).Text, 12)
                frmMain.prgProgressBar.Value = 13
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(13).Text, 13)
                frmMain.prgProgressBar.Value = 14
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(14).Text, 14)
                frmMain.prgProgressBar.Value = 15
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(15).Text, 15)
                frmMain.prgProgressBar.Value = 16
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(16).Text, 16)
                frmMain.prgProgressBar.Value = 17
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(17).Text, 17)
                frmMain.prgProgressBar.Value = 18
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(18).Text, 18)
                frmMain.prgProgressBar.Value = 19
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                WhatToPlot(yAxis.CustomDivisions.Item(19).Text, 19)
                frmMain.prgProgressBar.Value = 20
                frmMain.prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()
        End If

        frmMain.lblStatusBarText.Text = "Ready"
        frmMain.lblStatusBarText.Invalidate()
        ' Maximum goes back to 100 and Value to 0, leaving the bar empty and on the 0 to 100
        ' scale.
        frmMain.prgProgressBar.Maximum = 100
        frmMain.prgProgressBar.Value = 0
        frmMain.prgProgressBar.Invalidate()

        ' Restores the default cursor on this form and three others, whether or not plotting took
        ' place.
        Me.Cursor = System.Windows.Forms.Cursors.Default
        frmRawData.Cursor = System.Windows.Forms.Cursors.Default
        frmMain.Cursor = System.Windows.Forms.Cursors.Default
        frmAnalysis.Cursor = System.Windows.Forms.Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Rebuilds the statistics list from scratch. The first six rows are always the same; the rest
    ''' come from one of two sets of shared values. Both branches add rows in the same order, so the
    ''' list always has twenty rows: six common, four inputs, two audio out, two opto, two more opto
    ''' and four blocked flags.
    ''' </summary>
    Public Sub ShowStats()
        'Following routine assumes the data is random access to the raw data or
        'the STM data is the raw data for real time logger
        lstRTLStatistics.Items.Clear()

        Dim itemX As ListViewItem

        'Set statistics from loaded file
        itemX = lstRTLStatistics.Items.Add("Date")
        ' Concatenating with an empty string converts each value to text, so Boolean fields show
        ' as True or False.
        itemX.SubItems.Add("" & strLastCaptureDate)
        itemX = lstRTLStatistics.Items.Add("Time")
        itemX.SubItems.Add("" & strLastCaptureTime)
        itemX = lstRTLStatistics.Items.Add("Run time (S)")
        ' The "#,0" format adds thousands separators and no decimals, so 1234567 shows as
        ' 1,234,567.
        itemX.SubItems.Add("" & Format(lngLastCaptureRuntime, "#,0"))
        itemX = lstRTLStatistics.Items.Add("Changes")
        itemX.SubItems.Add("" & Format(lngLastEventsDetected, "#,0"))
        itemX = lstRTLStatistics.Items.Add("Samples")
        itemX.SubItems.Add("" & Format(lngLastSamplesTaken, "#,0"))
        itemX = lstRTLStatistics.Items.Add("Soak")
        ' Two decimal places and a percent sign are added, so a rate of 12.3456 shows as 12.35%.
        itemX.SubItems.Add("" & Format(dblLastSoakRate, "0.00") & "%")
        ' The enabled state of the Save menu item decides the source: enabled reads the values
        ' stored with the loaded file, otherwise the real-time logger values are used.
        If frmMain.SaveToolStripMenuItem.Enabled Then
            'This is a random access mode so showing environment variables saved with file

            itemX = lstRTLStatistics.Items.Add("Opto 2")
            itemX.SubItems.Add("" & intSTMAudioIn1)
            itemX = lstRTLStatistics.Items.Add("Opto 1")
            itemX.SubItems.Add("" & intSTMAudioIn2)
            itemX = lstRTLStatistics.Items.Add("Opto 2 smoothing")
            itemX.SubItems.Add("" & booAudio1CorrectionOn)
            itemX = lstRTLStatistics.Items.Add("Opto 1 smoothing")
            itemX.SubItems.Add("" & booAudio2CorrectionOn)

            ' In mBBTKv2 mode the audio out values are not shown and both rows read N/A; in any
            ' other mode the stored values appear.
            If strJALROTECMode = "mBBTKv2" Then
                'T-Pad v2 or higher
                itemX = lstRTLStatistics.Items.Add("Audio out 1")
                itemX.SubItems.Add("N/A")
                itemX = lstRTLStatistics.Items.Add("Audio out 2")
                itemX.SubItems.Add("N/A")
            Else
                'JALROTEC or T-Pad v1
                itemX = lstRTLStatistics.Items.Add("N/A")
                itemX.SubItems.Add("" & intSTMAudioOut1)
                itemX = lstRTLStatistics.Items.Add("N/A")
                itemX.SubItems.Add("" & intSTMAudioOut2)
            End If

            itemX = lstRTLStatistics.Items.Add("B8 HH FP")
            itemX.SubItems.Add("" & intSTMOpto1)
            itemX = lstRTLStatistics.Items.Add("B7 HH FP")
            itemX.SubItems.Add("" & intSTMOpto2)
            ' Only the B6 and B5 rows depend on the mode; B8 and B7 always show their stored
            ' values.
            If strJALROTECMode = "mBBTKv2" Then
                'T-Pad v2 or higher
                itemX = lstRTLStatistics.Items.Add("B6 HH FP")
                itemX.SubItems.Add("N/A")
                itemX = lstRTLStatistics.Items.Add("B5 HH FP")
                itemX.SubItems.Add("N/A")
            Else
                'JALROTEC or T-Pad v1
                itemX = lstRTLStatistics.Items.Add("B6 HH FP")
                itemX.SubItems.Add("" & intSTMOpto3)
                itemX = lstRTLStatistics.Items.Add("B5 HH FP")
                itemX.SubItems.Add("" & intSTMOpto4)
            End If

            ' The four blocked rows are added in every mode, including mBBTKv2 where the B6 and B5
            ' values themselves are shown as N/A.
            itemX = lstRTLStatistics.Items.Add("B8 HH FP blocked")
            itemX.SubItems.Add("" & booOpto1CorrectionOn)
            itemX = lstRTLStatistics.Items.Add("B7 HH FP blocked")
            itemX.SubItems.Add("" & booOpto2CorrectionOn)
            itemX = lstRTLStatistics.Items.Add("B6 HH FP blocked")
            itemX.SubItems.Add("" & booOpto3CorrectionOn)
            itemX = lstRTLStatistics.Items.Add("B5 HH FP blocked")
            itemX.SubItems.Add("" & booOpto4CorrectionOn)
        Else

            'This is the real time logger mode
            itemX = lstRTLStatistics.Items.Add("Opto 2")
            ' Mirrors the file branch row for row but reads the RTL-prefixed variables, so the
            ' list layout matches in both modes.
            itemX.SubItems.Add("" & intRTLSTMAudioIn1)
            itemX = lstRTLStatistics.Items.Add("Opto 1")
            itemX.SubItems.Add("" & intRTLSTMAudioIn2)
            itemX = lstRTLStatistics.Items.Add("Opto 2 smoothing")
            itemX.SubItems.Add("" & booRTLAudio1CorrectionOn)
            itemX = lstRTLStatistics.Items.Add("Opto 1 smoothing")
            itemX.SubItems.Add("" & booRTLAudio2CorrectionOn)

            If strJALROTECMode = "mBBTKv2" Then
                'T-Pad v2 or higher
                itemX = lstRTLStatistics.Items.Add("Audio out 1")
                itemX.SubItems.Add("N/A")
                itemX = lstRTLStatistics.Items.Add("Audio out 2")
                itemX.SubItems.Add("N/A")
            Else
                'JALROTEC or T-Pad v1
                itemX = lstRTLStatistics.Items.Add("N/A")
                itemX.SubItems.Add("" & intRTLSTMAudioOut1)
                itemX = lstRTLStatistics.Items.Add("N/A")
                itemX.SubItems.Add("" & intRTLSTMAudioOut2)
            End If

            itemX = lstRTLStatistics.Items.Add("B8 HH FP")
            itemX.SubItems.Add("" & intRTLSTMOpto1)
            itemX = lstRTLStatistics.Items.Add("B7 HH FP")
            itemX.SubItems.Add("" & intRTLSTMOpto2)
            If strJALROTECMode = "mBBTKv2" Then
                'T-Pad v2 or higher
                itemX = lstRTLStatistics.Items.Add("B6 HH FP")
                itemX.SubItems.Add("N/A")
                itemX = lstRTLStatistics.Items.Add("B5 HH FP")
                itemX.SubItems.Add("N/A")
            Else
                'JALROTEC or T-Pad v1
                itemX = lstRTLStatistics.Items.Add("B6 HH FP")
                itemX.SubItems.Add("" & intRTLSTMOpto3)
                itemX = lstRTLStatistics.Items.Add("B5 HH FP")
                itemX.SubItems.Add("" & intRTLSTMOpto4)
            End If

            itemX = lstRTLStatistics.Items.Add("B8 HH FP blocked")
            itemX.SubItems.Add("" & booRTLOpto1CorrectionOn)
            itemX = lstRTLStatistics.Items.Add("B7 HH FP blocked")
            itemX.SubItems.Add("" & booRTLOpto2CorrectionOn)
            itemX = lstRTLStatistics.Items.Add("B6 HH FP blocked")
            itemX.SubItems.Add("" & booRTLOpto3CorrectionOn)
            itemX = lstRTLStatistics.Items.Add("B5 HH FP blocked")
            itemX.SubItems.Add("" & booRTLOpto4CorrectionOn)

        End If
        ' Invalidate asks for a repaint so the rebuilt list shows at once.
        lstRTLStatistics.Invalidate()

    End Sub

    ''' <summary>
    ''' The knob value is scaled down by 100 and used for the X pan only: a knob value of 25 becomes
    ''' PanXY(0.25, 0), and Y is never panned.
    ''' </summary>
    Private Sub nobPanX_AfterChangeValue(ByVal sender As Object, ByVal e As NationalInstruments.UI.AfterChangeNumericValueEventArgs) Handles nobPanX.AfterChangeValue
        sampleWaveformGraph.PanXY(CType((nobPanX.Value / 100), Single), 0)
    End Sub

    Private Sub nobPanX_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nobPanX.MouseUp
        ' Zeroing the knob on release makes it act as a spring-return control, so each drag starts
        ' again from zero.
        nobPanX.Value = 0
    End Sub

    ''' <summary>
    ''' Reruns the full plot, with the same progress and status handling as ScopePlot.
    ''' </summary>
    Private Sub cmdResetPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetPlot.Click
        ScopePlot()
    End Sub


    ''' <summary>
    ''' The knob value is added to the cursor's current position on every change, so movements add
    ''' up: a cursor at 100 with a knob value of 5 moves to 105.
    ''' </summary>
    Private Sub nobCursorXY_AfterChangeValue(ByVal sender As Object, ByVal e As NationalInstruments.UI.AfterChangeNumericValueEventArgs) Handles nobCursorXY.AfterChangeValue
        'Move the cursor
        sampleWaveformGraph.Cursors.Item(0).XPosition = sampleWaveformGraph.Cursors.Item(0).XPosition + nobCursorXY.Value
    End Sub

    ''' <summary>
    ''' After release the next knob movement again starts from a zero offset.
    ''' </summary>
    Private Sub nobCursorXY_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nobCursorXY.MouseUp
        'Zero the cursor
        nobCursorXY.Value = 0
    End Sub

    ''' <summary>
    ''' Switches to a single cursor. The measure menu item is unchecked, cursors 1 and 2 are hidden,
    ''' and cursor 0 is shown at the middle of the run.
    ''' </summary>
    Private Sub cmdXYCursor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXYCursor.Click
        'There is a cursor move control on the plotting view whose y value we use to move the cursor without
        'the operator changing panel type
        MeasureToolStripMenuItem.Checked = False
        sampleWaveformGraph.Cursors.Item(1).Visible = False
        sampleWaveformGraph.Cursors.Item(2).Visible = False
        ' The "/" operator gives a Double, so a run time of 5001 puts the cursor at 2500.5 rather
        ' than a truncated 2500.
        sampleWaveformGraph.Cursors.Item(0).XPosition = lngTotalRunTime / 2
        sampleWaveformGraph.Cursors.Item(0).Visible = True

    End Sub

End Class
End Namespace
