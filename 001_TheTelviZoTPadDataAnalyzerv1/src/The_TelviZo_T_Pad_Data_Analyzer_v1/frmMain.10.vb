' Hosts the main MDI window of the analyzer and the file menu actions that act on its child forms
' and on shared module-level state. On load it reads settings, stamps the PC version number, makes
' the raw data, analysis, scope and notes forms children of this window, and lays them out. For
' mode "BBTKv2ELITE" it also enables the Elite menu items. The menu handlers copy grid contents to
' the clipboard, open a file, or send a text command over the serial port. SaveAsRTLFile asks for
' a file name and writes the capture as a text file of bracketed headers, each followed by its
' value, then line labels, notes and the raw data lines.
Option Explicit On
Imports System.IO
Imports System.IO.Ports

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once when the form loads, and the order matters. Each child gets this form as MdiParent
    ''' before it is shown, so it opens inside this window. LayoutMdi tiles the visible children
    ''' first, and the manual sizing after it then overrides the tile sizes. The timer is enabled
    ''' last, once every form exists.
    ''' </summary>
    Private Sub MDIParent1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Loads settings first; strJALROTECMode, read further down, comes from here.
        LoadConfigSettings()

        ' PC software version stamp. It is shown in the title bar and written to saved files, and
        ' SaveAsRTLFile copies it into intRTLPCDate.
        intPCDate = 20250509

        ' Displays the value intPCDate holds at this point, after the assignment above.
        txtPCVer.Text = intPCDate
        txtPCVer.Invalidate()

        'Show the selected version on the title bar:
        Me.Text = "T-Pad Data Analyzer (" & intPCDate & ")"

        'load submenus
        frmRawData.MdiParent = Me
        frmAnalysis.MdiParent = Me
        frmScopeNEW.MdiParent = Me
        frmNotes.MdiParent = Me
        ' Only the exact mode string "mBBTKv2" loads the extra settings. The call comes after the
        ' children are parented and before any of them is shown.
        If strJALROTECMode = "mBBTKv2" Then
            LoadConfigSettings_mJALROTEC()
        End If

        'show the submenus
        frmScopeNEW.Show()
        frmAnalysis.Show()
        frmRawData.Show()
        ' Called only after frmRawData.Show, so the raw data form already exists on screen when
        ' its interface is adjusted for the mode.
        frmRawData.Show_Interface_For_BBTK_Type()
        Me.LayoutMdi(MdiLayout.TileHorizontal)

        ' Narrows the raw data window by 470 pixels to leave room on its right. For example, a
        ' 1500-pixel-wide main form gives a raw data width of 1030, and the notes window is then
        ' placed at its Right edge.
        frmRawData.Width = Me.Width - 470

        ' The notes form is shown only after tiling, so LayoutMdi leaves it out. It is then given
        ' the raw data window's Top and Height and placed directly to its right.
        frmNotes.Show()
        frmNotes.Top = frmRawData.Top
        frmNotes.Height = frmRawData.Height
        frmNotes.Left = frmRawData.Right

        ' These Elite items are enabled only for this exact mode string. For any other mode they
        ' keep the Enabled state they had before this point.
        If strJALROTECMode = "BBTKv2ELITE" Then
            DigitalStimulusCaptureDSCToolStripMenuItem1.Enabled = True
            EliteEventGenerationEGToolStripMenuItem.Enabled = True
            EliteDigitalStimulusCaptureAndResponseDSCARToolStripMenuItem.Enabled = True
            EventGenerationPulseTrainEGPTToolStripMenuItem1.Enabled = True
            DigitalStimulusResponseEchoDSREToolStripMenuItem1.Enabled = True
            EliteInputLineCheckToolStripMenuItem.Enabled = True
            EliteOutputLineCheckToolStripMenuItem.Enabled = True

        End If

        lblStatusBarText.Text = "Ready"

        'update frmScope Y-axis info
        frmScopeNEW.Format_Y_axis()
        ' The timer starts only after the scope Y axis is formatted and the status bar reads
        ' "Ready".
        tmrSTM.Enabled = True

    End Sub

    Private Sub tbbGeneralDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Does nothing unless the connected flag is set. Otherwise it opens the port named by
    ''' strCOMPort, writes the command "ABOU" ended by a line feed, and closes the port again. No
    ''' reply is read in this method. SerialPort.Open throws if this port object is already open.
    ''' </summary>
    Private Sub AboutHardwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutHardwareToolStripMenuItem.Click
        If booCOMPortOrJALROTECConnected = True Then
            comPort.PortName = strCOMPort
            comPort.Open()
            comPort.Write("ABOU" & ControlChars.Lf)
            comPort.Close()
        End If
    End Sub

    Private Sub ScopeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScopeNEW.Show()
    End Sub

    ''' <summary>
    ''' One handler serves both the toolbar button and the menu item, so both run the same
    ''' OpenRTLFile path.
    ''' </summary>
    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click, OpenToolStripMenuItem.Click
        'file stuff
        OpenRTLFile()

    End Sub

    Private Sub CopyRawDataToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyRawDataToClipboardToolStripMenuItem.Click
        ' Copies only when the raw text is non-empty, because Clipboard.SetText throws on an empty
        ' string.
        If frmRawData.txtRawData.Text.Length > 0 Then
            Clipboard.SetText(frmRawData.txtRawData.Text, TextDataFormat.Text)
        End If
    End Sub

    ''' <summary>
    ''' The status text is set, invalidated and then DoEvents is called so the label repaints before
    ''' the copy, which runs on the UI thread, holds up the form.
    ''' </summary>
    Private Sub CopyRawDataSpreadsheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyRawDataSpreadsheetToolStripMenuItem.Click

        'make status bar reflect copy
        lblStatusBarText.Text = "Copying to clipboard..."
        lblStatusBarText.Invalidate()
        Application.DoEvents()

        ' Builds a selection on the first sheet sized by its RowCount and ColumnCount.
        ' ClipboardCopy on the next step acts on this selection, which is why it must come first.
        frmRawData.fpRawData.Sheets(0).AddSelection(-1, 0, _
        frmRawData.fpRawData.Sheets(0).RowCount, frmRawData.fpRawData.Sheets(0).ColumnCount)

        frmRawData.fpRawData.Sheets(0).ClipboardCopy(FarPoint.Win.Spread.ClipboardCopyOptions.All)

        'deselect the copied region so it doesn't flash white on screen
        frmRawData.fpRawData.Sheets(0).ClearSelection()

        'set status text back to ready
        lblStatusBarText.Text = "Ready"
        lblStatusBarText.Invalidate()
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Follows the same steps as the raw data spreadsheet copy, but for the first sheet of the
    ''' analysis form's line-by-line grid.
    ''' </summary>
    Private Sub CopyLineByLineAnalysisToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyLineByLineAnalysisToClipboardToolStripMenuItem.Click

        'make status bar reflect copy
        lblStatusBarText.Text = "Copying to clipboard..."
        lblStatusBarText.Invalidate()
        Application.DoEvents()

        frmAnalysis.fpLineByLine.Sheets(0).AddSelection(-1, 0, _
        frmAnalysis.fpLineByLine.Sheets(0).RowCount, frmAnalysis.fpLineByLine.Sheets(0).ColumnCount)

        frmAnalysis.fpLineByLine.Sheets(0).ClipboardCopy(FarPoint.Win.Spread.ClipboardCopyOptions.All)

        'deselect the copied region so it doesn't flash white on screen
        frmAnalysis.fpLineByLine.Sheets(0).ClearSelection()

        'set status text back to ready
        lblStatusBarText.Text = "Ready"
        lblStatusBarText.Invalidate()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Writes the current capture to a file the user picks. If the dialog is cancelled, nothing is
    ''' written and strRTLFilename, the short name and the menu captions stay unchanged. Section
    ''' order and header text must stay in step with whatever reads these files.
    ''' </summary>
    Private Sub SaveAsRTLFile()


        Dim answer As Integer


        'nice way of showing standard "save file" dialog box and getting a filename back
        Dim MyFileDialog As New SaveFileDialog()

        ' With no file yet, the dialog starts in Documents. Otherwise it starts in the folder part
        ' of the full name, found by cutting off the short name. Example: "C:\caps\run.rtl" with
        ' short name "run.rtl" gives Left(15 - 7 = 8) = "C:\caps\". This relies on the short name
        ' being the tail of the full name.
        If Len(strRTLFilename) < 1 Then
            MyFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Else
            MyFileDialog.InitialDirectory = Microsoft.VisualBasic.Left$(strRTLFilename, Len(strRTLFilename) - Len(strShortRTLFilename))
        End If

        MyFileDialog.Filter = "Data Files (*.rtl)|*.rtl|" & "All Files (*.*)|*.*"

        'Show the standard "save file" dialog box
        answer = MyFileDialog.ShowDialog(Me)

        ' ShowDialog's DialogResult is kept in an Integer, so it is compared with OK by its
        ' numeric value.
        If answer = Windows.Forms.DialogResult.OK Then

            strRTLFilename = MyFileDialog.FileName

            Dim intTempLen As Integer
            ' InStrRev returns 0 when there is no path separator ("\" on Windows, "/" under Mono on
            ' Linux), and an Integer compared with Nothing
            ' compares with 0. In that case strShortRTLFilename keeps its old value. Example:
            ' "C:\caps\run.rtl" gives 8, then Right(15 - 8 = 7) = "run.rtl".
            intTempLen = InStrRev(strRTLFilename, IO.Path.DirectorySeparatorChar)
            If intTempLen <> Nothing Then
                strShortRTLFilename = Microsoft.VisualBasic.Right$(strRTLFilename, Len(strRTLFilename) - intTempLen)
            End If

            ' The captions show the short name. The "&" makes S the access key of the Save item.
            Me.SaveToolStripMenuItem.Text = "&Save " & strShortRTLFilename
            Me.SaveAsToolStripMenuItem.Text = "Save " & strShortRTLFilename & " As..."

            Dim objfile As FileStream
            Dim sw As StreamWriter

            ' FileMode.Create replaces an existing file of the same name or creates a new one.
            objfile = New FileStream(strRTLFilename, FileMode.Create, FileAccess.Write)

            sw = New StreamWriter(objfile)

            Dim CurRows As Integer
            Dim k As Integer


            'Version number
            If Me.SaveToolStripMenuItem.Enabled = True Then
                sw.WriteLine("[PC Software Version]")
                sw.Write("" & intPCDate)
                sw.WriteLine()
                ' The header carries the current mode. With mode "BBTKv2", for example, it reads
                ' "[BBTKv2 ARM Firmware Version]".
                sw.WriteLine("[" & strJALROTECMode & " ARM Firmware Version]")
                sw.Write("" & intARMDate)
                sw.WriteLine()

                ' Keeps these stamps so a later save through the other branch writes the same
                ' versions.
                intRTLPCDate = intPCDate
                intRTLARMDate = intARMDate

                'Capture startime
                sw.WriteLine("[Capture Date]")
                sw.Write("" & strLastCaptureDate)
                sw.WriteLine()

                sw.WriteLine("[Capture Time]")
                sw.Write("" & strLastCaptureTime)
                sw.WriteLine()

                sw.WriteLine("[Capture Duration (Secs)]")
                sw.Write("" & lngLastCaptureRuntime)
                sw.WriteLine()

                'capture changes
                sw.WriteLine("[Changes]")
                sw.Write("" & lngLastEventsDetected)
                sw.WriteLine()

                'capture samples
                sw.WriteLine("[Samples]")
                sw.Write("" & lngLastSamplesTaken)
                sw.WriteLine()

                'capture soak rate
                sw.WriteLine("[Soak Rate]")
                sw.Write("" & dblLastSoakRate)
                sw.WriteLine()


                'stimulus thresholds (entered in mL, stored in mV)
                sw.WriteLine("[Audio In 1 Threshold]")
                sw.Write("" & intSTMAudioIn1)
                sw.WriteLine()

                'stimulus thresholds (entered in mL, stored in mV)
                sw.WriteLine("[Audio In 2 Threshold]")
                sw.Write("" & intSTMAudioIn2)
                sw.WriteLine()

                'stimulus thresholds (entered in mL, stored in mV)
                sw.WriteLine("[Audio Out 1 Threshold]")
                sw.Write("" & intSTMAudioOut1)
                sw.WriteLine()

                'stimulus thresholds (entered in mL, stored in mV)
                sw.WriteLine("[Audio Out 2 Threshold]")
                sw.Write("" & intSTMAudioOut2)
                sw.WriteLine()

                'stimulus thresholds (entered in % 0-100 of mV OR mL
                sw.WriteLine("[B8 HH FP Threshold]")
                sw.Write("" & intSTMOpto1)
                sw.WriteLine()

                'stimulus thresholds ((entered in % 0-100 of mV OR mL)
                sw.WriteLine("[B7 HH FP Threshold]")
                sw.Write("" & intSTMOpto2)
                sw.WriteLine()

                'stimulus thresholds ((entered in % 0-100 of mV OR mL)
                sw.WriteLine("[B6 HH FP Threshold]")
                sw.Write("" & intSTMOpto3)
                sw.WriteLine()

                'stimulus thresholds ((entered in % 0-100 of mV OR mL)
                sw.WriteLine("[B5 HH FP Threshold]")
                sw.Write("" & intSTMOpto4)
                sw.WriteLine()

                sw.WriteLine("[B8 HH FP Refreshes Blocked]")
                sw.Write("" & booOpto1CorrectionOn)
                sw.WriteLine()

                sw.WriteLine("[B7 HH FP Refreshes Blocked]")
                sw.Write("" & booOpto2CorrectionOn)
                sw.WriteLine()

                sw.WriteLine("[B6 HH FP Refreshes Blocked]")
                sw.Write("" & booOpto3CorrectionOn)
                sw.WriteLine()

                sw.WriteLine("[B5 HH FP Refreshes Blocked]")
                sw.Write("" & booOpto4CorrectionOn)
                sw.WriteLine()


                'capture block size info starting with aud1
                If intARMDate > 20120901 Then
                    sw.WriteLine("[Audio In 1 Smoothing]")
                    sw.Write("" & booRTLAudio1CorrectionOn)
                    sw.WriteLine()
                    sw.WriteLine("[Audio In 2 Smoothing]")
                    sw.Write("" & booRTLAudio2CorrectionOn)
                    sw.WriteLine()
                End If

                'save line labels now
                For k = 0 To 19
                    LabelsToLineDescriptions(frmScopeNEW.yAxis.CustomDivisions(k).Text, k)
                Next

                ' Writes 40 lines with no header: for each index from 0 to 19, strLineLabels of
                ' that index, then its paired description. The order runs from keypad 4 down to
                ' audio out 1, and a reader depends on both this pairing and this order.
                sw.WriteLine("" & strLineLabels(0))
                sw.WriteLine("" & strRTLKeypad4Description)
                sw.WriteLine("" & strLineLabels(1))
                sw.WriteLine("" & strRTLKeypad3Description)
                sw.WriteLine("" & strLineLabels(2))
                sw.WriteLine("" & strRTLKeypad2Description)
                sw.WriteLine("" & strLineLabels(3))
                sw.WriteLine("" & strRTLKeypad1Description)
                sw.WriteLine("" & strLineLabels(4))
                sw.WriteLine("" & strRTLOpto4Description)
                sw.WriteLine("" & strLineLabels(5))
                sw.WriteLine("" & strRTLOpto3Description)
                sw.WriteLine("" & strLineLabels(6))
                sw.WriteLine("" & strRTLOpto2Description)
                sw.WriteLine("" & strLineLabels(7))
                sw.WriteLine("" & strRTLOpto1Description)
                sw.WriteLine("" & strLineLabels(8))
                sw.WriteLine("" & strRTLTTLIn2Description)
                sw.WriteLine("" & strLineLabels(9))
                sw.WriteLine("" & strRTLTTLIn1Description)
                sw.WriteLine("" & strLineLabels(10))
                sw.WriteLine("" & strRTLAudIn2Description)
                sw.WriteLine("" & strLineLabels(11))
                sw.WriteLine("" & strRTLAudIn1Description)
                sw.WriteLine("" & strLineLabels(12))
                sw.WriteLine("" & strRTLASC4Description)
                sw.WriteLine("" & strLineLabels(13))
                sw.WriteLine("" & strRTLASC3Description)
                sw.WriteLine("" & strLineLabels(14))
                sw.WriteLine("" & strRTLASC2Description)
                sw.WriteLine("" & strLineLabels(15))
                sw.WriteLine("" & strRTLASC1Description)
                sw.WriteLine("" & strLineLabels(16))
                sw.WriteLine("" & strRTLTTLOut2Description)
                sw.WriteLine("" & strLineLabels(17))
                sw.WriteLine("" & strRTLTTLOut1Description)
                sw.WriteLine("" & strLineLabels(18))
                sw.WriteLine("" & strRTLAudOut2Description)
                sw.WriteLine("" & strLineLabels(19))
                sw.WriteLine("" & strRTLAudOut1Description)

            Else

                'Version number
                sw.WriteLine("[PC Software Version]")
                sw.Write("" & intRTLPCDate)
                sw.WriteLine()
                ' Only in this branch does a stamp exactly equal to 20120901 get the header
                ' without the mode prefix. Any other stamp gets the mode-prefixed header, the same
                ' as the live branch.
                If intRTLARMDate = 20120901 Then
                    sw.WriteLine("[ARM Firmware Version]")
                Else
                    sw.WriteLine("[" & strJALROTECMode & " ARM Firmware Version]")
                End If
                sw.Write("" & intRTLARMDate)
                sw.WriteLine()

                'Capture startime
                sw.WriteLine("[Capture Date]")
                sw.Write("" & strLastCaptureDate)
                sw.WriteLine()

                sw.WriteLine("[Capture Time]")
                sw.Write("" & strLastCaptureTime)
                sw.WriteLine()

                sw.WriteLine("[Capture Duration (Secs)]")
                sw.Write("" & lngLastCaptureRuntime)
                sw.WriteLine()

                'capture changes
                sw.WriteLine("[Changes]")
                sw.Write("" & lngLastEventsDetected)
                sw.WriteLine()

                'capture samples
                sw.WriteLine("[Samples]")
                sw.Write("" & lngLastSamplesTaken)
                sw.WriteLine()

                'capture soak rate
                sw.WriteLine("[Soak Rate]")
                sw.Write("" & dblLastSoakRate)
                sw.WriteLine()


                'stimulus thresholds (entered in mL, stored in mV)
                sw.WriteLine("[Audio In 1 Threshold]")
                ' Saves the stored intRTL thresholds, not the live intSTM values used in the other
                ' branch.
                sw.Write("" & intRTLSTMAudioIn1)
                sw.WriteLine()

                'stimulus thresholds (entered in mL, stored in mV)
                sw.WriteLine("[Audio In 2 Threshold]")
                sw.Write("" & intRTLSTMAudioIn2)
                sw.WriteLine()

                'stimulus thresholds (entered in mL, stored in mV)
                sw.WriteLine("[Audio Out 1 Threshold]")
                sw.Write("" & intRTLSTMAudioOut1)
                sw.WriteLine()

                'stimulus thresholds (entered in mL, stored in mV)
                sw.WriteLine("[Audio Out 2 Threshold]")
                sw.Write("" & intRTLSTMAudioOut2)
                sw.WriteLine()

                'stimulus thresholds (entered in % 0-100 of mV OR mL
                sw.WriteLine("[B8 HH FP Threshold]")
                sw.Write("" & intRTLSTMOpto1)
                sw.WriteLine()

                'stimulus thresholds ((entered in % 0-100 of mV OR mL)
                sw.WriteLine("[B7 HH FP Threshold]")
                sw.Write("" & intRTLSTMOpto2)
                sw.WriteLine()

                'stimulus thresholds ((entered in % 0-100 of mV OR mL)
                sw.WriteLine("[B6 HH FP Threshold]")
                sw.Write("" & intRTLSTMOpto3)
                sw.WriteLine()

                'stimulus thresholds ((entered in % 0-100 of mV OR mL)
                sw.WriteLine("[B5 HH FP Threshold]")
                sw.Write("" & intRTLSTMOpto4)
                sw.WriteLine()

                sw.WriteLine("[B8 HH FP Refreshes Blocked]")
                sw.Write("" & booRTLOpto1CorrectionOn)
                sw.WriteLine()

                sw.WriteLine("[B7 HH FP Refreshes Blocked]")
                sw.Write("" & booRTLOpto2CorrectionOn)
                sw.WriteLine()

                sw.WriteLine("[B6 HH FP Refreshes Blocked]")
                sw.Write("" & booRTLOpto3CorrectionOn)
                sw.WriteLine()

                sw.WriteLine("[B5 HH FP Refreshes Blocked]")
                sw.Write("" & booRTLOpto4CorrectionOn)
                sw.WriteLine()


                'capture block size info starting with aud1
                If intRTLARMDate > 20120901 Then
                    sw.WriteLine("[Audio In 1 Smoothing]")
                    sw.Write("" & booRTLAudio1CorrectionOn)
                    sw.WriteLine()
                    sw.WriteLine("[Audio In 2 Smoothing]")
                    sw.Write("" & booRTLAudio2CorrectionOn)
                    sw.WriteLine()
                End If

                'save line labels now
                For k = 0 To 19
                    LabelsToLineDescriptions(frmScopeNEW.yAxis.CustomDivisions(k).Text, k)
                Next

                sw.WriteLine("" & strLineLabels(0))
                sw.WriteLine("" & strRTLKeypad4Description)
                sw.WriteLine("" & strLineLabels(1))
                sw.WriteLine("" & strRTLKeypad3Description)
                sw.WriteLine("" & strLineLabels(2))
                sw.WriteLine("" & strRTLKeypad2Description)
                sw.WriteLine("" & strLineLabels(3))
                sw.WriteLine("" & strRTLKeypad1Description)
                sw.WriteLine("" & strLineLabels(4))
                sw.WriteLine("" & strRTLOpto4Description)
                sw.WriteLine("" & strLineLabels(5))
                sw.WriteLine("" & strRTLOpto3Description)
                sw.WriteLine("" & strLineLabels(6))
                sw.WriteLine("" & strRTLOpto2Description)
                sw.WriteLine("" & strLineLabels(7))
                sw.WriteLine("" & strRTLOpto1Description)
                sw.WriteLine("" & strLineLabels(8))
                sw.WriteLine("" & strRTLTTLIn2Description)
                sw.WriteLine("" & strLineLabels(9))
                sw.WriteLine("" & strRTLTTLIn1Description)
                sw.WriteLine("" & strLineLabels(10))
                sw.WriteLine("" & strRTLAudIn2Description)
                sw.WriteLine("" & strLineLabels(11))
                sw.WriteLine("" & strRTLAudIn1Description)
                sw.WriteLine("" & strLineLabels(12))
                sw.WriteLine("" & strRTLASC4Description)
                sw.WriteLine("" & strLineLabels(13))
                sw.WriteLine("" & strRTLASC3Description)
                sw.WriteLine("" & strLineLabels(14))
                sw.WriteLine("" & strRTLASC2Description)
                sw.WriteLine("" & strLineLabels(15))
                sw.WriteLine("" & strRTLASC1Description)
                sw.WriteLine("" & strLineLabels(16))
                sw.WriteLine("" & strRTLTTLOut2Description)
                sw.WriteLine("" & strLineLabels(17))
                sw.WriteLine("" & strRTLTTLOut1Description)
                sw.WriteLine("" & strLineLabels(18))
                sw.WriteLine("" & strRTLAudOut2Description)
                sw.WriteLine("" & strLineLabels(19))
                sw.WriteLine("" & strRTLAudOut1Description)

            End If

            'store Notes
            sw.WriteLine("[Notes]")
            ' The notes text is written as it is, so any line breaks in it make this section span
            ' several lines before the [Data] header.
            sw.Write("" & frmNotes.txtNotes.Text)
            sw.WriteLine()

            'Now the Data
            sw.WriteLine("[Data]")

            ' Both arrays are read from index 1 up to their counters, so a counter of 0 writes no
            ' lines. The raw lines come first, then the TTLe lines, with nothing between the two
            ' groups.
            For CurRows = 1 To intLineCounter
                sw.WriteLine(strRawData(CurRows))
            Next CurRows

            For CurRows = 1 To intLineCounterTTLe
                sw.WriteLine(strRawDataTTLe(CurRows))
            Next CurRows

            ' Closing the writer flushes its buffered text to the file, so this must happen before
            ' the stream is released or the end of the data is lost.
            sw.Close()
            objfile.Close()

            'update title bar
            Me.Text = "T-Pad Data Analyzer" & " (" & intPCDate & ")" & " - " & strShortRTLFilename

        End If

    End Sub

End Class
End Namespace
