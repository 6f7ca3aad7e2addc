' Applies the user's scope display choices from the menus to the plots and cursors of frmScopeNEW,
' and launches the module forms, mostly after DisableModuleButtons is called with a module key. It
' also copies or exports raw data from frmRawData, and resizes the status-strip progress bar to
' fill the space left by the two labels beside it. The serial speed check is split between two
' handlers. The menu click opens comPort, sends the commands and enables tmrVCOMLatencyCheck. The
' timer tick then waits for strBuffer to hold a reply, shows it and closes the port, so the click
' must always run first.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports System.IO.Ports
Imports FarPoint
Imports FarPoint.Win.Spread
Imports System.Math
Imports FarPoint.Chart.Win
Imports NationalInstruments.UI.WindowsForms
Imports NationalInstruments.UI

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ' Screen width details used to correct sizing of lower status bar


#Region "NI Scope Line Width Control"

    ''' <summary>
    ''' Makes the three width menu items act as a radio group and pushes the chosen width to every
    ''' scatter plot on the scope form. A value other than 1, 2 or 3 leaves no item checked but is
    ''' still applied to the plots.
    ''' </summary>
    Public Sub PlotLineWidth(ByVal intWidth As Integer)

        ' All three checks are cleared first, so at most one stays ticked after the If tests
        ' below, whichever item was ticked before.
        PlotWidth1ToolStripMenuItem.Checked = False
        PlotWidth2ToolStripMenuItem.Checked = False
        PlotWidth3ToolStripMenuItem.Checked = False

        If intWidth = 1 Then
            PlotWidth1ToolStripMenuItem.Checked = True
        End If

        If intWidth = 2 Then
            PlotWidth2ToolStripMenuItem.Checked = True
        End If

        If intWidth = 3 Then
            PlotWidth3ToolStripMenuItem.Checked = True
        End If

        ' frmScopeNEW is used through its default instance, so the twenty plots change on the same
        ' scope form that other parts of the program refer to by that name.
        frmScopeNEW.ScatterPlot1.LineWidth = intWidth
        frmScopeNEW.ScatterPlot2.LineWidth = intWidth
        frmScopeNEW.ScatterPlot3.LineWidth = intWidth
        frmScopeNEW.ScatterPlot4.LineWidth = intWidth
        frmScopeNEW.ScatterPlot5.LineWidth = intWidth
        frmScopeNEW.ScatterPlot6.LineWidth = intWidth
        frmScopeNEW.ScatterPlot7.LineWidth = intWidth
        frmScopeNEW.ScatterPlot8.LineWidth = intWidth
        frmScopeNEW.ScatterPlot9.LineWidth = intWidth
        frmScopeNEW.ScatterPlot10.LineWidth = intWidth
        frmScopeNEW.ScatterPlot11.LineWidth = intWidth
        frmScopeNEW.ScatterPlot12.LineWidth = intWidth
        frmScopeNEW.ScatterPlot13.LineWidth = intWidth
        frmScopeNEW.ScatterPlot14.LineWidth = intWidth
        frmScopeNEW.ScatterPlot15.LineWidth = intWidth
        frmScopeNEW.ScatterPlot16.LineWidth = intWidth
        frmScopeNEW.ScatterPlot17.LineWidth = intWidth
        frmScopeNEW.ScatterPlot18.LineWidth = intWidth
        frmScopeNEW.ScatterPlot19.LineWidth = intWidth
        frmScopeNEW.ScatterPlot20.LineWidth = intWidth

    End Sub

    ''' <summary>
    ''' Each width item only forwards its fixed number, so the check handling and the plot updates
    ''' stay in PlotLineWidth.
    ''' </summary>
    Private Sub PlotWidth1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlotWidth1ToolStripMenuItem.Click

        PlotLineWidth(1)

    End Sub

    Private Sub PlotWidth2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlotWidth2ToolStripMenuItem.Click

        PlotLineWidth(2)

    End Sub

    Private Sub PlotWidth3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlotWidth3ToolStripMenuItem.Click

        PlotLineWidth(3)

    End Sub

    ''' <summary>
    ''' Works like PlotLineWidth, but for the three cursors (XY, start and stop) instead of the
    ''' twenty plots.
    ''' </summary>
    Public Sub PlotCursorWidth(ByVal intCursorWidth As Integer)

        CursorWidth1ToolStripMenuItem.Checked = False
        CursorWidth2ToolStripMenuItem.Checked = False
        CursorWidth3ToolStripMenuItem.Checked = False

        If intCursorWidth = 1 Then
            CursorWidth1ToolStripMenuItem.Checked = True
        End If

        If intCursorWidth = 2 Then
            CursorWidth2ToolStripMenuItem.Checked = True
        End If

        If intCursorWidth = 3 Then
            CursorWidth3ToolStripMenuItem.Checked = True
        End If

        ' All three cursors get the same width, so the measurement cursors always look alike.
        frmScopeNEW.XYCursor.LineWidth = intCursorWidth
        frmScopeNEW.StartCursor.LineWidth = intCursorWidth
        frmScopeNEW.StopCursor.LineWidth = intCursorWidth

    End Sub

    Private Sub CursorWidth1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorWidth1ToolStripMenuItem.Click

        PlotCursorWidth(1)

    End Sub

    Private Sub CursorWidth2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorWidth2ToolStripMenuItem.Click

        PlotCursorWidth(2)

    End Sub

    Private Sub CursorWidth3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorWidth3ToolStripMenuItem.Click

        PlotCursorWidth(3)

    End Sub

    ''' <summary>
    ''' The background and cursor colours are swapped together: a black plot area gets white cursors
    ''' and a white one gets black cursors, so the cursors stay visible on either background.
    ''' </summary>
    Private Sub PlotBlackDefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlotBlackDefaultToolStripMenuItem.Click

        ' The two colour items are set as a pair, so exactly one of them is ticked after either
        ' handler runs.
        PlotBlackDefaultToolStripMenuItem.Checked = True
        PlotWhiteToolStripMenuItem.Checked = False
        ' Set up the plot area colours for black...
        frmScopeNEW.ScatterGraph.PlotAreaColor = System.Drawing.Color.Black
        frmScopeNEW.XYCursor.Color = System.Drawing.Color.White
        frmScopeNEW.StartCursor.Color = System.Drawing.Color.White
        frmScopeNEW.StopCursor.Color = System.Drawing.Color.White

    End Sub

    Private Sub PlotWhiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlotWhiteToolStripMenuItem.Click

        PlotWhiteToolStripMenuItem.Checked = True
        PlotBlackDefaultToolStripMenuItem.Checked = False
        ' Set up the plot area colours for white...
        frmScopeNEW.ScatterGraph.PlotAreaColor = System.Drawing.Color.White
        frmScopeNEW.XYCursor.Color = System.Drawing.Color.Black
        frmScopeNEW.StartCursor.Color = System.Drawing.Color.Black
        frmScopeNEW.StopCursor.Color = System.Drawing.Color.Black

    End Sub

#End Region

    ''' <summary>
    ''' Passing False for Wait makes Shell return as soon as the recorder has started, so the main
    ''' form stays responsive while steps are recorded.
    ''' </summary>
    Private Sub PSRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PSRToolStripMenuItem.Click

        ' PSR is for Windows 7 users tracking down faults by recording steps...
        Shell("psr.exe", AppWinStyle.NormalFocus, False)

    End Sub

#Region "DISPLAY STIMULUS, RESPONSE AND CUE DIALOG"

    ''' <summary>
    ''' ShowDialog blocks this handler until the labels dialog is closed.
    ''' </summary>
    Private Sub LabelJALROTECInputOutputLinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelJALROTECInputOutputLinesToolStripMenuItem.Click

        frmLineLabels.ShowDialog()

    End Sub

#End Region

#Region "ROBOTIC KEY ACTUATOR"

    ''' <summary>
    ''' Show is modeless and returns at once, so DisableModuleButtons runs while the calibration
    ''' form is already open.
    ''' </summary>
    Private Sub RoboticKeyActuatorCalibrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmRKACalibration.Show()

        DisableModuleButtons("RKA")

    End Sub

#End Region

#Region "DIGITAL STIMULUS CAPTURE (DSC) CODE"

    Private Sub DigitalStimulusCaptureDSCToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The buttons are disabled before ShowDialog because ShowDialog blocks. A call placed
        ' after it would only run once the module dialog had closed.
        DisableModuleButtons("DSC")

        frmDSTTestCode.ShowDialog()

    End Sub

#Region "TEST CODE CLICKED, DISPLAY READY MESSAGE"

    ''' <summary>
    ''' This maps a device line name to a placeholder description for the current strJALROTECMode. If
    ''' the name has no case, or the mode is not one of the four tested, strLineLabels(intLineNo)
    ''' keeps its previous value. intLineNo must be a valid index into strLineLabels.
    ''' </summary>
    Private Sub LabelsToLineDescriptions(ByVal strLineLabel As String, ByVal intLineNo As Integer)

        ' The three BBTKv2 variants share one table. For example, mode "BBTKv2PRO" with
        ' strLineLabel "B3 HH FP" and intLineNo 5 sets strLineLabels(5) to "[Keypad2Description]".
        If strJALROTECMode = "BBTKv2ELITE" Or strJALROTECMode = "BBTKv2PRO" Or strJALROTECMode = "BBTKv2ENTRY" Then

            ' Within this table the B1 to B4 labels map to the keypad descriptions in reverse
            ' order, so "B1 HH FP" gives Keypad4 and "B4 HH FP" gives Keypad1.
            Select Case strLineLabel

                Case "B1 HH FP"
                    strLineLabels(intLineNo) = "[Keypad4Description]"

                Case "B2 HH FP"
                    strLineLabels(intLineNo) = "[Keypad3Description]"

                Case "B3 HH FP"
                    strLineLabels(intLineNo) = "[Keypad2Description]"

                Case "B4 HH FP"
                    strLineLabels(intLineNo) = "[Keypad1Description]"

                Case "B5 HH FP"
                    strLineLabels(intLineNo) = "[Opto4Description]"

                Case "B6 HH FP"
                    strLineLabels(intLineNo) = "[Opto3Description]"

                Case "B7 HH FP"
                    strLineLabels(intLineNo) = "[Opto2Description]"

                Case "B8 HH FP"
                    strLineLabels(intLineNo) = "[Opto1Description]"

                Case "B9 HH FP"
                    strLineLabels(intLineNo) = "[TTLIn2Description]"

                Case "B10 HH FP"
                    strLineLabels(intLineNo) = "[TTLIn1Description]"

                Case "Opto 1"
                    strLineLabels(intLineNo) = "[AudIn2Description]"

                Case "Opto 2"
                    strLineLabels(intLineNo) = "[AudIn1Description]"

                Case "Voice K"
                    strLineLabels(intLineNo) = "[ASC4Description]"

                Case "TTL in"
                    strLineLabels(intLineNo) = "[ASC3Description]"

                Case "N/A"
                    strLineLabels(intLineNo) = "[ASC2Description]"

                Case "N/A"
                    strLineLabels(intLineNo) = "[ASC1Description]"

                Case "N/A"
                    strLineLabels(intLineNo) = "[TTLOut2Description]"

                Case "N/A"
                    strLineLabels(intLineNo) = "[TTLOut1Description]"

                Case "N/A"
                    strLineLabels(intLineNo) = "[AudOut2Description]"

                Case "N/A"
                    strLineLabels(intLineNo) = "[AudOut1Description]"

                ' Each TTLe input and output label maps to the description with the same line
                ' number, so "TTLe out 3" gives "[TTLeOut3Description]".
                Case "TTLe in 8"
                    strLineLabels(intLineNo) = "[TTLeIn8Description]"

                Case "TTLe in 7"
                    strLineLabels(intLineNo) = "[TTLeIn7Description]"

                Case "TTLe in 6"
                    strLineLabels(intLineNo) = "[TTLeIn6Description]"

                Case "TTLe in 5"
                    strLineLabels(intLineNo) = "[TTLeIn5Description]"

                Case "TTLe in 4"
                    strLineLabels(intLineNo) = "[TTLeIn4Description]"

                Case "TTLe in 3"
                    strLineLabels(intLineNo) = "[TTLeIn3Description]"

                Case "TTLe in 2"
                    strLineLabels(intLineNo) = "[TTLeIn2Description]"

                Case "TTLe in 1"
                    strLineLabels(intLineNo) = "[TTLeIn1Description]"

                Case "TTLe out 8"
                    strLineLabels(intLineNo) = "[TTLeOut8Description]"

                Case "TTLe out 7"
                    strLineLabels(intLineNo) = "[TTLeOut7Description]"

                Case "TTLe out 6"
                    strLineLabels(intLineNo) = "[TTLeOut6Description]"

                Case "TTLe out 5"
                    strLineLabels(intLineNo) = "[TTLeOut5Description]"

                Case "TTLe out 4"
                    strLineLabels(intLineNo) = "[TTLeOut4Description]"

                Case "TTLe out 3"
                    strLineLabels(intLineNo) = "[TTLeOut3Description]"

                Case "TTLe out 2"
                    strLineLabels(intLineNo) = "[TTLeOut2Description]"

                Case "TTLe out 1"
                    strLineLabels(intLineNo) = "[TTLeOut1Description]"

            End Select

        End If

        ' Setup for MBBTKv2...
        If strJALROTECMode = "mBBTKv2" Then

            ' For mBBTKv2 the descriptions differ from the BBTKv2 table for the same labels. For
            ' example, "B9 HH FP" gives "[TTL In 2 Description]" here but "[TTLIn2Description]"
            ' above.
            Select Case strLineLabel

                Case "Button 8"
                    strLineLabels(intLineNo) = "[Button 8 Description]"

                Case "Button 7"
                    strLineLabels(intLineNo) = "[Button 7 Description]"

                Case "Button 6"
                    strLineLabels(intLineNo) = "[Button 6 Description]"

                Case "Button 5"
                    strLineLabels(intLineNo) = "[Button 5 Description]"


                Case "Button 4"
                    strLineLabels(intLineNo) = "[Button 4 Description]"

                Case "Button 3"
                    strLineLabels(intLineNo) = "[Button 3 Description]"

                Case "Button 2"
                    strLineLabels(intLineNo) = "[Button 2 Description]"

                Case "Button 1"
                    strLineLabels(intLineNo) = "[Button 1 Description]"

                Case "B7 HH FP"
                    strLineLabels(intLineNo) = "[B7 HH FP Description]"

                Case "B8 HH FP"
                    strLineLabels(intLineNo) = "[B8 HH FP Description]"

                Case "Opto 1"
                    strLineLabels(intLineNo) = "[Aud In 2 Description]"

                Case "Opto 2"
                    strLineLabels(intLineNo) = "[Aud In 1 Description]"

                Case "TTL in 4"
                    strLineLabels(intLineNo) = "[TTL In 4 Description]"

                Case "TTL in 3"
                    strLineLabels(intLineNo) = "[TTL In 3 Description]"

                Case "B9 HH FP"
                    strLineLabels(intLineNo) = "[TTL In 2 Description]"

                Case "B10 HH FP"
                    strLineLabels(intLineNo) = "[TTL In 1 Description]"

                Case "N/A"
                    strLineLabels(intLineNo) = "[N/A]"

                Case "N/A"
                    strLineLabels(intLineNo) = "[N/A]"


                Case "N/A"
                    strLineLabels(intLineNo) = "[N/A]"

                Case "N/A"
                    strLineLabels(intLineNo) = "[N/A]"

            End Select

        End If


    End Sub

#End Region

    ''' <summary>
    ''' Clipboard.SetText raises an exception for an empty string, so the copy only happens when the
    ''' TTL text box holds something.
    ''' </summary>
    Private Sub CopyRawTTLeDataToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If frmRawData.txtRawDataTTL.Text.Length > 0 Then

            ' copy text to clipboard
            Clipboard.SetText(frmRawData.txtRawDataTTL.Text, TextDataFormat.Text)
        End If


    End Sub

    Private Sub CopyRawTTLeSpreadsheetToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyRawTTLeSpreadsheetToClipboardToolStripMenuItem.Click

        ' Invalidate followed by DoEvents lets the status text repaint before the spreadsheet copy
        ' keeps the UI thread busy.
        lblStatusBarText.Text = "Copying to clipboard..."
        lblStatusBarText.Invalidate()
        Application.DoEvents()

        ' to select the region of the spreadsheet we want to copy use this command (-1, 0, rows, columns)
        frmRawData.fpRawDataTTL.Sheets(0).AddSelection(-1, 0, frmRawData.fpRawDataTTL.Sheets(0).RowCount, frmRawData.fpRawDataTTL.Sheets(0).ColumnCount)

        ' copy selected cells to clipboard
        frmRawData.fpRawDataTTL.Sheets(0).ClipboardCopy(ClipboardCopyOptions.All)
        ' The selection added just before the copy is removed again, so the sheet is not left
        ' highlighted after the clipboard copy.
        frmRawData.fpRawDataTTL.Sheets(0).ClearSelection()

        ' The status text is set back to "Ready" the same way, with a repaint forced straight
        ' away.
        lblStatusBarText.Text = "Ready"
        lblStatusBarText.Invalidate()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' The export work is left to ExportRawTTLDataToTabFile, and this handler only forwards the
    ''' menu click.
    ''' </summary>
    Private Sub ExportRawTTLeDayaToTABFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportRawTTLeDataToTABFileToolStripMenuItem.Click

        ExportRawTTLDataToTabFile()

    End Sub

    Private Sub CopyCombinedRawDataToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        lblStatusBarText.Text = "Copying raw data"
        lblStatusBarText.Invalidate()

        ' The choice of source depends on whether TTL raw text exists. If it does, the combined
        ' text in txtSourceRawData on this form is copied. If not, only frmRawData.txtRawData is
        ' copied.
        If frmRawData.txtRawDataTTL.TextLength > 0 Then

            Dim strDataCopy As String
            strDataCopy = txtSourceRawData.Text
            Application.DoEvents()
            ' This length check, like the one in the other branch, stops Clipboard.SetText from
            ' being given an empty string, which it would reject.
            If strDataCopy.Length > 0 Then
                Clipboard.SetText(strDataCopy, TextDataFormat.Text)
            End If

            Application.DoEvents()
            lblStatusBarText.Text = "Ready"
            lblStatusBarText.Invalidate()

            ' Both branches end the same way: the status reads "Ready" and the cursor goes back to
            ' the default, whether or not anything was copied.
            Me.Cursor = Cursors.Default

        Else

            Dim strDataCopy As String
            strDataCopy = frmRawData.txtRawData.Text
            Application.DoEvents()
            If strDataCopy.Length > 0 Then
                Clipboard.SetText(strDataCopy, TextDataFormat.Text)
            End If

            Application.DoEvents()
            lblStatusBarText.Text = "Ready"
            lblStatusBarText.Invalidate()

            Me.Cursor = Cursors.Default

        End If

    End Sub

#End Region

#Region "EVENT GENERATION PULSE TRAIN"

    ''' <summary>
    ''' Each module launcher passes its own key to DisableModuleButtons before opening its dialog
    ''' modally.
    ''' </summary>
    Private Sub EventGenerationPulseTrainEGPTToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DisableModuleButtons("EGPT")

        frmEGPluseTrainTTLe.ShowDialog()

    End Sub

#End Region

#Region "TTLe DIGITAL STIMULUS CAPTURE AND RESPONSE (DSCAR) CODE"

    ''' <summary>
    ''' The "DSCAR" key is passed before ShowDialog so the buttons are already disabled while the
    ''' dialog is open.
    ''' </summary>
    Private Sub EliteDigitalStimulusCaptureAndResponseDSCARToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DisableModuleButtons("DSCAR")

        frmDSCARTTLe.ShowDialog()

    End Sub

#End Region

#Region "DEBUG LINK (TESTING CODE)"

    ''' <summary>
    ''' Opens frmTimeLockMDI modelessly and does not call DisableModuleButtons.
    ''' </summary>
    Private Sub cmdDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmTimeLockMDI.Show()

    End Sub

#End Region

#Region "MBBTKv1 TEM TOOL CODE (ENABLED IF TAGGED IN SYS_INITIALISE MODULE)"

    ''' <summary>
    ''' The MBBTK form is shown modelessly, and the "DSC" key is reused here rather than a key of
    ''' its own.
    ''' </summary>
    Private Sub MBBTKToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmMBBTK.Show()
        DisableModuleButtons("DSC")

    End Sub

    ''' <summary>
    ''' This button does the same two calls as the menu item above, in the opposite order. Because
    ''' Show does not block, both orders leave the form open with the buttons disabled.
    ''' </summary>
    Private Sub TEMToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DisableModuleButtons("DSC")
        frmMBBTK.Show()

    End Sub

#End Region


#Region "TTLe EVENT GENERATION (EG) CODE"

    ''' <summary>
    ''' The event generation dialog is opened modally after its "EG" key has been passed.
    ''' </summary>
    Private Sub EliteEventGenerationEGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DisableModuleButtons("EG")

        frmEGTTLe.ShowDialog()


    End Sub

#End Region

#Region "TTLe DIGITAL STIMULUS RESPONSE ECHO (DSRE) CODE"

    ''' <summary>
    ''' Passes "DSRE" before the echo dialog opens modally.
    ''' </summary>
    Private Sub DigitalStimulusResponseEchoDSREToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DisableModuleButtons("DSRE")

        frmDSResponseEchoTTLe.ShowDialog()

    End Sub

    ''' <summary>
    ''' This toolbar button and the Event Mark menu item below both pass "DSC" and open frmEventMark
    ''' modally.
    ''' </summary>
    Private Sub EMToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DisableModuleButtons("DSC")
        frmEventMark.ShowDialog()

    End Sub

#End Region

#Region "Event Mark"

    Private Sub EventMarkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DisableModuleButtons("DSC")

        frmEventMark.ShowDialog()

    End Sub

#End Region

#Region "TTLe JALROTEC DIAGNOSITC LINE CHECKERS"

    ''' <summary>
    ''' Unlike the module launchers, the two line-check dialogs open without calling
    ''' DisableModuleButtons.
    ''' </summary>
    Private Sub EliteInputLineCheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmInputLineCheckTTLe.ShowDialog()

    End Sub

    Private Sub EliteOutputLineCheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmOutputLineCheckTTLe.ShowDialog()

    End Sub

#End Region

#Region "MAIN FORM RESIZE CODE TO RECTIFY LOWER STATUS STRIP"

    ''' <summary>
    ''' The progress bar takes the form width left over after the two status labels, minus a margin
    ''' of 30 when maximized and 40 otherwise.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If Me.WindowState = FormWindowState.Maximized Then

            intScreenWidth = Me.Width
            intLabelWidth = ToolStripStatusLabel.Width
            intStatusTextWidth = lblStatusBarText.Width
            ' For example, a maximized width of 1920 with labels of 200 and 400 gives 1920 - 200 -
            ' 400 - 30 = 1290.
            intProgressBarWidth = intScreenWidth - intLabelWidth - intStatusTextWidth - 30
            prgProgressBar.Width = intProgressBarWidth

        Else

            ' The width variables are not declared in this handler, so their values remain
            ' available after it returns.
            intScreenWidth = Me.Width
            intLabelWidth = ToolStripStatusLabel.Width
            intStatusTextWidth = lblStatusBarText.Width
            intProgressBarWidth = intScreenWidth - intLabelWidth - intStatusTextWidth - 40
            prgProgressBar.Width = intProgressBarWidth

        End If


    End Sub

#End Region

    ''' <summary>
    ''' The file export is done by frmRawData itself.
    ''' </summary>
    Private Sub ExportAllRawDataToTXTFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAllRawDataToTXTFileToolStripMenuItem.Click

        frmRawData.Export_Raw_Data_From_Sheets()

    End Sub

    ''' <summary>
    ''' The opto threshold dialog opens modally, so this handler waits until it is closed.
    ''' </summary>
    Private Sub AutomaticallySetOptoThresholdsASOTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutomaticallySetOptoThresholdsASOTToolStripMenuItem.Click

        frmAutoAdjustOptos.ShowDialog()

    End Sub

    ''' <summary>
    ''' This only runs when booCOMPortOrJALROTECConnected is set. SerialPort.Open throws if the port
    ''' is already open, so a check still waiting for a reply is stopped and its port closed before
    ''' a new one opens it.
    ''' </summary>
    Private Sub CheckSerialSpeedToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        ' The check does nothing at all when the flag is not set, so no port is opened and no
        ' timer is started.
        If booCOMPortOrJALROTECConnected Then

            If comPort.IsOpen Then
                tmrVCOMLatencyCheck.Enabled = False
                comPort.Close()
            End If

            ' The port name is assigned while the port is closed. strCOMPort is read on every run,
            ' so a changed setting is picked up by the next check.
            comPort.PortName = strCOMPort
            ' Open the COM port and try a connection...

            comPort.Open()

            ' Send the wake up string ASCII "LPTS" to the L-Pad...

            comPort.Write("LPTS" & vbLf)

            Wait(500)

            ' The timer is enabled before the clock pulse is written. Ticks only run when the
            ' message loop is free, so the first check of strBuffer comes after both writes have
            ' been sent.
            tmrVCOMLatencyCheck.Enabled = True

            ' Pass in the clock pulse...
            comPort.Write(">>")
            ' ">>" and "<<" are sent as two separate writes straight after each other.
            comPort.Write("<<")

        End If

    End Sub

    ''' <summary>
    ''' The tick keeps polling until strBuffer holds at least two characters. Shorter content leaves
    ''' the timer running and the port open.
    ''' </summary>
    Private Sub tmrVCOMLatencyCheck_Tick(sender As System.Object, e As System.EventArgs)

        If strBuffer.Length > 1 Then

            ' The timer is stopped before MsgBox because the message box keeps processing
            ' messages. If the timer were left running, further ticks could open more boxes for
            ' the same reply.
            tmrVCOMLatencyCheck.Enabled = False

            MsgBox("" & strBuffer, MsgBoxStyle.Information, "VCOM Latency Speed")

            Wait(500)

            ' After the reply is shown, "X" is written with a pause either side before the port is
            ' closed. The port stays open until a reply of two or more characters arrives or a new
            ' check starts.
            comPort.Write("X")

            Wait(500)

            ' Closing here leaves the port free, so the next speed check or any other use can open
            ' it again.
            comPort.Close()

        End If

    End Sub

    ''' <summary>
    ''' The reaction time test form is shown modelessly, so the main form stays usable while it is
    ''' open.
    ''' </summary>
    Private Sub TestVisualStimulusRTToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        frmTestKeyRT.Show()

    End Sub

End Class
End Namespace
