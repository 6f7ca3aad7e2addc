' Draws the logic analyser view by filling twenty waveform plots, one per channel, from the form's
' shared plotting fields. For each channel it calls WhatToPlot with that channel's y-axis division
' label and index. It then passes the result of GenerateData, built from the same shared fields,
' to the matching plot's PlotY. Between channels it advances the main form's progress bar and
' pumps the message queue so the status bar repaints. Plotting runs only when a positive run time
' is recorded, and the status bar, progress bar and cursors are reset whether or not any plotting
' ran.
Option Strict Off
Option Explicit On
Imports NationalInstruments.UI
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScope
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Channels are handled in a fixed order, index 0 through 19, with y-axis division i feeding
	''' waveformPlot(i+1). Adding or removing a channel means changing the division index and the
	''' plot control name together, and the progress steps are counted against a maximum of 20.
	''' </summary>
	Public Sub ScopePlot_ORIGINAL() 'Logic analyser plot  'all 20 channels
		
		frmMain.lblStatusBarText.Text = "Logic analyser plotting"
		frmMain.lblStatusBarText.Invalidate()
		
		' A total run time of zero or less skips every channel, so no PlotY call is made and
		' control falls straight through to the status and cursor reset below.
		If lngTotalRunTime > 0 Then
			' The page count for the current view is worked out only on the first plot at this
			' view size. Clearing the flag makes later calls reuse that count until the flag is
			' set true again.
			If booFirstPlotAtGivenViewSize Then
				CalcNoOfPagesAtCurrentView()
				booFirstPlotAtGivenViewSize = False
			End If
			
			' Progress is counted in channels rather than percent. With a maximum of 20, each
			' finished channel adds one step, so after the channel at index 9 the bar reads 10 of
			' 20, which is half full.
			frmMain.prgProgressBar.Maximum = 20
			frmMain.prgProgressBar.Invalidate()
			
			frmMain.lblStatusBarText.Text = "Logic analyser plotting"
			frmMain.lblStatusBarText.Invalidate()
			' Pumping the message queue here lets the label and bar repaint before the first
			' channel's data is generated. The same call after each channel keeps them current
			' while the remaining plots are drawn.
			Application.DoEvents()
			
			' WhatToPlot gets the label text of division 0 and its index. It is the only
			' per-channel call ahead of GenerateData, whose arguments are the same form fields for
			' every channel, so it must stay before the PlotY line it pairs with.
			WhatToPlot(yAxis.CustomDivisions(0).Text, 0) '"P0"
			
			
			' GenerateData builds the trace from the onset, offset, line min and max, block size
			' and start and stop time fields. PlotY receives that trace with intStartDataIndex and
			' intLengthOfData as the start index and point count, and intStartXOriginAt and
			' intIncrementXAxisBy as the x origin and step.
			waveformPlot1.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			' The value set after a channel is its index plus one, so the bar never counts a
			' channel before that channel's PlotY call has returned.
			frmMain.prgProgressBar.Value = 1
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(1).Text, 1) '"P1"
			waveformPlot2.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 2
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(2).Text, 2) '"P2"
			waveformPlot3.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 3
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(3).Text, 3) '"P3"
			waveformPlot4.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 4
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(4).Text, 4) '"P4"
			waveformPlot5.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 5
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(5).Text, 5) '"P5"
			waveformPlot6.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 6
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(6).Text, 6) '"P6"
			waveformPlot7.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 7
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(7).Text, 7) '"P7"
			waveformPlot8.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 8
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(8).Text, 8) '"P8"
			waveformPlot9.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 9
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(9).Text, 9) '"P9"
			waveformPlot10.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 10
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(10).Text, 10) '"P10"
			waveformPlot11.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 11
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(11).Text, 11) ' P11
			waveformPlot12.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 12
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(12).Text, 12) '"P12"
			waveformPlot13.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 13
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(13).Text, 13) ' P13
			waveformPlot14.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 14
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(14).Text, 14) 'P14
			waveformPlot15.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 15
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(15).Text, 15) 'P15
			waveformPlot16.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 16
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(16).Text, 16) '"P16"
			waveformPlot17.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 17
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(17).Text, 17) '"P17"
			waveformPlot18.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 18
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(18).Text, 18) '"P18"
			waveformPlot19.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			frmMain.prgProgressBar.Value = 19
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
			WhatToPlot(yAxis.CustomDivisions(19).Text, 19) '"P19"
			' The last channel, index 19, draws into waveformPlot20.
			waveformPlot20.PlotY(GenerateData(intPlotDataOnset, intPlotDataOffset, intPlotLineMin, intPlotLineMax, intBlockSize, intStartTime, intStopTime), intStartDataIndex, intLengthOfData, intStartXOriginAt, intIncrementXAxisBy)
			
			' Reaching 20 fills the bar to the maximum of 20 set before the first channel.
			frmMain.prgProgressBar.Value = 20
			frmMain.prgProgressBar.Invalidate()
			Application.DoEvents()
			
		End If
		
		' This is reached both after a full plot and when the run-time check skipped plotting, so
		' the status returns to Ready in both cases.
		frmMain.lblStatusBarText.Text = "Ready"
		frmMain.lblStatusBarText.Invalidate()
		' The bar is put back on a 0 to 100 scale and emptied, undoing the 20-step scale used for
		' channel progress.
		frmMain.prgProgressBar.Maximum = 100
		frmMain.prgProgressBar.Value = 0
		frmMain.prgProgressBar.Invalidate()
		
		' Cursors on this form and on the raw data, main and analysis forms are set to the default
		' whether or not anything was plotted. A final DoEvents lets the change show at once.
		Me.Cursor = Cursors.Default
		frmRawData.Cursor = Cursors.Default
		frmMain.Cursor = Cursors.Default
		frmAnalysis.Cursor = Cursors.Default
		Application.DoEvents()
		
	End Sub
	
End Class
End Namespace
