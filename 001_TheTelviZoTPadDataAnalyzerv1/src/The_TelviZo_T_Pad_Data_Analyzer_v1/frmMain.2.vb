' Saves and reloads capture files for the main form and empties the grids that the other forms
' fill. SaveRTLFile writes a plain text file in a fixed order: bracketed header names, each
' followed by its value; then twenty label and description pairs taken from the scope's y-axis
' divisions; then a notes line; then the raw data rows. When no filename is held, it hands off to
' SaveAsRTLFile. OpenRTLFile gets a file from the dialog, updates the shared strRTLFilename and
' strShortRTLFilename fields and the window title, and then drives frmRawData, frmAnalysis and
' frmScopeNEW in sequence while every form shows a busy cursor.
Imports System.IO
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the current capture to strRTLFilename and replaces any existing file. An empty name,
    ''' or Nothing (which Len reports as 0), sends the work to SaveAsRTLFile, so this branch never
    ''' writes without a name.
    ''' </summary>
    Sub SaveRTLFile()
        'Save File
        'Create Stream Writer

        If Len(strRTLFilename) < 1 Then
            SaveAsRTLFile()
        Else

            Dim myStream As FileStream
            Dim d As Integer
            ' FileMode.Create makes a new file or truncates an existing one, so each save rewrites
            ' the whole file rather than appending to it.
            myStream = New FileStream(strRTLFilename, FileMode.Create, FileAccess.Write)
            Dim myWriter As System.IO.StreamWriter
            myWriter = New StreamWriter(myStream)

            ' In the header section each bracketed name line is followed by exactly one value
            ' line, so a reader must take lines in pairs in this order. Concatenating with an
            ' empty string turns numbers and Booleans into text, so True is written as "True".
            myWriter.WriteLine("[PC Software Version]")
            myWriter.WriteLine("" & intRTLPCDate)
            ' This header name includes strJALROTECMode, so the text of this line changes with
            ' that mode, not only its value line.
            myWriter.WriteLine("[" & strJALROTECMode & " ARM Firmware Version]")
            myWriter.WriteLine("" & intRTLARMDate)
            myWriter.WriteLine("[Capture Date]")
            myWriter.WriteLine("" & strLastCaptureDate)
            myWriter.WriteLine("[Capture Time]")
            myWriter.WriteLine("" & strLastCaptureTime)
            myWriter.WriteLine("[Capture Duration (Secs)]")
            myWriter.WriteLine("" & lngLastCaptureRuntime)
            myWriter.WriteLine("[Changes]")
            myWriter.WriteLine("" & lngLastEventsDetected)
            myWriter.WriteLine("[Samples]")
            myWriter.WriteLine("" & lngLastSamplesTaken)
            myWriter.WriteLine("[Soak Rate]")
            myWriter.WriteLine("" & dblLastSoakRate)
            myWriter.WriteLine("[Audio In 1 Threshold]")
            myWriter.WriteLine("" & intSTMAudioIn1)
            myWriter.WriteLine("[Audio In 2 Threshold]")
            myWriter.WriteLine("" & intSTMAudioIn2)
            myWriter.WriteLine("[Audio Out 1 Threshold]")
            myWriter.WriteLine("" & intSTMAudioOut1)
            myWriter.WriteLine("[Audio Out 2 Threshold]")
            myWriter.WriteLine("" & intSTMAudioOut2)
            myWriter.WriteLine("[B8 HH FP Threshold]")
            myWriter.WriteLine("" & intSTMOpto1)
            myWriter.WriteLine("[B7 HH FP Threshold]")
            myWriter.WriteLine("" & intSTMOpto2)
            myWriter.WriteLine("[B6 HH FP Threshold]")
            myWriter.WriteLine("" & intSTMOpto3)
            myWriter.WriteLine("[B5 HH FP Threshold]")
            myWriter.WriteLine("" & intSTMOpto4)
            myWriter.WriteLine("[B8 HH FP Refreshes Blocked]")
            myWriter.WriteLine("" & booOpto1CorrectionOn)
            myWriter.WriteLine("[B7 HH FP Refreshes Blocked]")
            myWriter.WriteLine("" & booOpto2CorrectionOn)
            myWriter.WriteLine("[B6 HH FP Refreshes Blocked]")
            myWriter.WriteLine("" & booOpto3CorrectionOn)
            myWriter.WriteLine("[B5 HH FP Refreshes Blocked]")
            myWriter.WriteLine("" & booOpto4CorrectionOn)

            ' The two smoothing pairs are written only when intARMDate is greater than 20120901.
            ' Otherwise the file goes straight from the blocked-refresh pairs to the line labels,
            ' so the number of lines before the labels differs by four between the two cases.
            If intARMDate > 20120901 Then
                myWriter.WriteLine("[Audio In 1 Smoothing]")
                myWriter.WriteLine("" & booRTLAudio1CorrectionOn)
                myWriter.WriteLine("[Audio In 2 Smoothing]")
                myWriter.WriteLine("" & booRTLAudio2CorrectionOn)
            End If

            ' Before any label line is written, each of the twenty y-axis custom division texts is
            ' passed with its index, 0 to 19, to LabelsToLineDescriptions. Item(d) requires at
            ' least twenty divisions to exist on the axis.
            For d = 0 To 19
                LabelsToLineDescriptions(frmScopeNEW.yAxis.CustomDivisions.Item(d).Text, d)
            Next

            ' The label section has no bracketed names. It is forty lines: twenty label and
            ' description pairs in a fixed channel order from Keypad 4 down to Audio Out 1, so a
            ' reader has to match them by position alone.
            myWriter.WriteLine("" & strLineLabels(0))
            myWriter.WriteLine("" & strRTLKeypad4Description)
            myWriter.WriteLine("" & strLineLabels(1))
            myWriter.WriteLine("" & strRTLKeypad3Description)
            myWriter.WriteLine("" & strLineLabels(2))
            myWriter.WriteLine("" & strRTLKeypad2Description)
            myWriter.WriteLine("" & strLineLabels(3))
            myWriter.WriteLine("" & strRTLKeypad1Description)
            myWriter.WriteLine("" & strLineLabels(4))
            myWriter.WriteLine("" & strRTLOpto4Description)
            myWriter.WriteLine("" & strLineLabels(5))
            myWriter.WriteLine("" & strRTLOpto3Description)
            myWriter.WriteLine("" & strLineLabels(6))
            myWriter.WriteLine("" & strRTLOpto2Description)
            myWriter.WriteLine("" & strLineLabels(7))
            myWriter.WriteLine("" & strRTLOpto1Description)
            myWriter.WriteLine("" & strLineLabels(8))
            myWriter.WriteLine("" & strRTLTTLIn2Description)
            myWriter.WriteLine("" & strLineLabels(9))
            myWriter.WriteLine("" & strRTLTTLIn1Description)
            myWriter.WriteLine("" & strLineLabels(10))
            myWriter.WriteLine("" & strRTLAudIn2Description)
            myWriter.WriteLine("" & strLineLabels(11))
            myWriter.WriteLine("" & strRTLAudIn1Description)
            myWriter.WriteLine("" & strLineLabels(12))
            myWriter.WriteLine("" & strRTLASC4Description)
            myWriter.WriteLine("" & strLineLabels(13))
            myWriter.WriteLine("" & strRTLASC3Description)
            myWriter.WriteLine("" & strLineLabels(14))
            myWriter.WriteLine("" & strRTLASC2Description)
            myWriter.WriteLine("" & strLineLabels(15))
            myWriter.WriteLine("" & strRTLASC1Description)
            myWriter.WriteLine("" & strLineLabels(16))
            myWriter.WriteLine("" & strRTLTTLOut2Description)
            myWriter.WriteLine("" & strLineLabels(17))
            myWriter.WriteLine("" & strRTLTTLOut1Description)
            myWriter.WriteLine("" & strLineLabels(18))
            myWriter.WriteLine("" & strRTLAudOut2Description)
            myWriter.WriteLine("" & strLineLabels(19))
            myWriter.WriteLine("" & strRTLAudOut1Description)
            ' The notes marker has no brackets. The notes text is written as one value, so notes
            ' that contain line breaks take up several file lines before the [Data] marker.
            myWriter.WriteLine("Notes")
            myWriter.WriteLine("" & frmNotes.txtNotes.Text)
            myWriter.WriteLine("[Data]")
            ' Rows start at index 1, not 0. The file gets strRawData(1) to
            ' strRawData(intLineCounter), then strRawDataTTLe(1) to
            ' strRawDataTTLe(intLineCounterTTLe), with no separator between the two sets. A
            ' counter of 0 writes no rows for that set.
            For d = 1 To intLineCounter
                myWriter.WriteLine(strRawData(d))
            Next d
            For d = 1 To intLineCounterTTLe
                myWriter.WriteLine(strRawDataTTLe(d))
            Next d
            ' Closing the StreamWriter flushes its buffered text and also closes the FileStream
            ' under it, so the second Close has nothing left to do.
            myWriter.Close()
            myStream.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes the same layout as SaveRTLFile, except that the two audio smoothing pairs are never
    ''' written. Its output therefore always runs straight from the blocked-refresh pairs into the
    ''' line labels, whatever intARMDate holds.
    ''' </summary>
    Sub SaveRTLFile_ORIGINAL()
        'Save File
        'Create Stream Writer

        If Len(strRTLFilename) < 1 Then
            SaveAsRTLFile()
        Else

            Dim myStream As FileStream
            Dim d As Integer
            myStream = New FileStream(strRTLFilename, FileMode.Create, FileAccess.Write)
            Dim myWriter As System.IO.StreamWriter
            myWriter = New StreamWriter(myStream)

            myWriter.WriteLine("[PC Software Version]")
            myWriter.WriteLine("" & intRTLPCDate)
            myWriter.WriteLine("[" & strJALROTECMode & " ARM Firmware Version]")
            myWriter.WriteLine("" & intRTLARMDate)
            myWriter.WriteLine("[Capture Date]")
            myWriter.WriteLine("" & strLastCaptureDate)
            myWriter.WriteLine("[Capture Time]")
            myWriter.WriteLine("" & strLastCaptureTime)
            myWriter.WriteLine("[Capture Duration (Secs)]")
            myWriter.WriteLine("" & lngLastCaptureRuntime)
            myWriter.WriteLine("[Changes]")
            myWriter.WriteLine("" & lngLastEventsDetected)
            myWriter.WriteLine("[Samples]")
            myWriter.WriteLine("" & lngLastSamplesTaken)
            myWriter.WriteLine("[Soak Rate]")
            myWriter.WriteLine("" & dblLastSoakRate)
            myWriter.WriteLine("[Audio In 1 Threshold]")
            myWriter.WriteLine("" & intSTMAudioIn1)
            myWriter.WriteLine("[Audio In 2 Threshold]")
            myWriter.WriteLine("" & intSTMAudioIn2)
            myWriter.WriteLine("[Audio Out 1 Threshold]")
            myWriter.WriteLine("" & intSTMAudioOut1)
            myWriter.WriteLine("[Audio Out 2 Threshold]")
            myWriter.WriteLine("" & intSTMAudioOut2)
            myWriter.WriteLine("[B8 HH FP Threshold]")
            myWriter.WriteLine("" & intSTMOpto1)
            myWriter.WriteLine("[B7 HH FP Threshold]")
            myWriter.WriteLine("" & intSTMOpto2)
            myWriter.WriteLine("[B6 HH FP Threshold]")
            myWriter.WriteLine("" & intSTMOpto3)
            myWriter.WriteLine("[B5 HH FP Threshold]")
            myWriter.WriteLine("" & intSTMOpto4)
            myWriter.WriteLine("[B8 HH FP Refreshes Blocked]")
            myWriter.WriteLine("" & booOpto1CorrectionOn)
            myWriter.WriteLine("[B7 HH FP Refreshes Blocked]")
            myWriter.WriteLine("" & booOpto2CorrectionOn)
            myWriter.WriteLine("[B6 HH FP Refreshes Blocked]")
            myWriter.WriteLine("" & booOpto3CorrectionOn)
            myWriter.WriteLine("[B5 HH FP Refreshes Blocked]")
            myWriter.WriteLine("" & booOpto4CorrectionOn)
            ' Here too the division texts are passed to LabelsToLineDescriptions before any label
            ' line is written.
            For d = 0 To 19
                LabelsToLineDescriptions(frmScopeNEW.yAxis.CustomDivisions.Item(d).Text, d)
            Next

            myWriter.WriteLine("" & strLineLabels(0))
            myWriter.WriteLine("" & strRTLKeypad4Description)
            myWriter.WriteLine("" & strLineLabels(1))
            myWriter.WriteLine("" & strRTLKeypad3Description)
            myWriter.WriteLine("" & strLineLabels(2))
            myWriter.WriteLine("" & strRTLKeypad2Description)
            myWriter.WriteLine("" & strLineLabels(3))
            myWriter.WriteLine("" & strRTLKeypad1Description)
            myWriter.WriteLine("" & strLineLabels(4))
            myWriter.WriteLine("" & strRTLOpto4Description)
            myWriter.WriteLine("" & strLineLabels(5))
            myWriter.WriteLine("" & strRTLOpto3Description)
            myWriter.WriteLine("" & strLineLabels(6))
            myWriter.WriteLine("" & strRTLOpto2Description)
            myWriter.WriteLine("" & strLineLabels(7))
            myWriter.WriteLine("" & strRTLOpto1Description)
            myWriter.WriteLine("" & strLineLabels(8))
            myWriter.WriteLine("" & strRTLTTLIn2Description)
            myWriter.WriteLine("" & strLineLabels(9))
            myWriter.WriteLine("" & strRTLTTLIn1Description)
            myWriter.WriteLine("" & strLineLabels(10))
            myWriter.WriteLine("" & strRTLAudIn2Description)
            myWriter.WriteLine("" & strLineLabels(11))
            myWriter.WriteLine("" & strRTLAudIn1Description)
            myWriter.WriteLine("" & strLineLabels(12))
            myWriter.WriteLine("" & strRTLASC4Description)
            myWriter.WriteLine("" & strLineLabels(13))
            myWriter.WriteLine("" & strRTLASC3Description)
            myWriter.WriteLine("" & strLineLabels(14))
            myWriter.WriteLine("" & strRTLASC2Description)
            myWriter.WriteLine("" & strLineLabels(15))
            myWriter.WriteLine("" & strRTLASC1Description)
            myWriter.WriteLine("" & strLineLabels(16))
            myWriter.WriteLine("" & strRTLTTLOut2Description)
            myWriter.WriteLine("" & strLineLabels(17))
            myWriter.WriteLine("" & strRTLTTLOut1Description)
            myWriter.WriteLine("" & strLineLabels(18))
            myWriter.WriteLine("" & strRTLAudOut2Description)
            myWriter.WriteLine("" & strLineLabels(19))
            myWriter.WriteLine("" & strRTLAudOut1Description)
            myWriter.WriteLine("Notes")
            myWriter.WriteLine("" & frmNotes.txtNotes.Text)
            myWriter.WriteLine("[Data]")
            For d = 1 To intLineCounter
                myWriter.WriteLine(strRawData(d))
            Next d
            For d = 1 To intLineCounterTTLe
                myWriter.WriteLine(strRawDataTTLe(d))
            Next d
            myWriter.Close()
            myStream.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads a capture file the user chooses. If the dialog is cancelled, the only effect is the
    ''' reset at the end, which runs on both paths and puts back the cursor, the status text and the
    ''' progress bar.
    ''' </summary>
    Sub OpenRTLFile()

        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' When a file is already known, the dialog opens in its folder. The short name is cut off
        ' the end of the full path, so "C:\Data\run1.rtl" minus "run1.rtl" leaves "C:\Data\". This
        ' depends on strShortRTLFilename matching the end of strRTLFilename.
        If Len(strRTLFilename) < 1 Then
            OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Else
            OpenFileDialog.InitialDirectory = Microsoft.VisualBasic.Left(strRTLFilename, (Len(strRTLFilename) - Len(strShortRTLFilename)))
        End If
        ' Clearing FileName stops the dialog from preselecting an earlier name. The filter lists
        ' .rtl files first, so that is the default choice, with All Files second.
        OpenFileDialog.FileName = ("")
        OpenFileDialog.Filter = "Data Files (*.rtl)|*.rtl|All Files (*.*)|*.*"
        If OpenFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Busy cursors are set on each related form and the pan knob is disabled. DoEvents
            ' lets the interface repaint before the long load holds up the UI thread.
            Me.Cursor = Cursors.WaitCursor
            frmRawData.Cursor = Cursors.WaitCursor
            frmAnalysis.Cursor = Cursors.WaitCursor
            frmAnalysis.sprLineByLine.Cursor = Cursors.WaitCursor
            frmScopeNEW.Cursor = Cursors.WaitCursor
            frmNotes.Cursor = Cursors.WaitCursor
            frmNotes.txtNotes.Cursor = Cursors.WaitCursor
            frmScopeNEW.nobPanX.Cursor = Cursors.WaitCursor
            frmScopeNEW.nobPanX.Enabled = False
            Disable_Main_Interface()
            Application.DoEvents()

            strRTLFilename = (OpenFileDialog.FileName)
            ' InStrRev is 1-based and returns 0 when there is no path separator ("\" on Windows, "/"
            ' under Mono on Linux). In that case
            ' strShortRTLFilename keeps its previous value. For "C:\Data\run1.rtl" the slash is at
            ' 8, so Right takes 16 - 8 = 8 chars, "run1.rtl".
            Dim intFinalSlashPosition = InStrRev(strRTLFilename, IO.Path.DirectorySeparatorChar)
            If intFinalSlashPosition <> 0 Then
                strShortRTLFilename = Microsoft.VisualBasic.Right(strRTLFilename, ((Len(strRTLFilename) - intFinalSlashPosition)))
            End If
            ' The title shows intPCDate, not the value recorded in the loaded file, followed by
            ' the short file name.
            Me.Text = ("T-Pad Data Analyzer (" & intPCDate & ") - " & strShortRTLFilename)

            ' Save is turned off straight after loading. The Save As item's text is changed to
            ' name the loaded file.
            SaveToolStripMenuItem.Enabled = False
            SaveToolStripButton.Enabled = False

            SaveAsToolStripMenuItem.Text = "Save " & strShortRTLFilename & " As..."

            ' intTotalNoOfAnalysisLines goes back to 0 before the clearing and loading steps below
            ' run.
            intTotalNoOfAnalysisLines = 0

            lblStatusBarText.Text = "Loading raw data"
            lblStatusBarText.Invalidate()

            ' The steps run in a fixed sequence: Clear_Variables, then the raw data load on
            ' frmRawData, then Analyze and OptoCorrection on frmAnalysis, then ScopePlot.
            ' strRTLFilename has already been set above, before any of them starts.
            Clear_Variables()
            frmRawData.Load_Raw_Data_From_File()
            frmAnalysis.Analyze()
            frmAnalysis.OptoCorrection()

            'changed 20130319.
            frmScopeNEW.ScopePlot()

            ' Undoes the busy setup: cursors go back to default, the pan knob is enabled again,
            ' and the main interface is re-enabled. This block runs only when the dialog returned
            ' OK.
            Me.Cursor = Cursors.Default
            frmRawData.Cursor = Cursors.Default
            frmAnalysis.Cursor = Cursors.Default
            frmAnalysis.sprLineByLine.Cursor = Cursors.Default
            frmScopeNEW.Cursor = Cursors.Default
            frmNotes.Cursor = Cursors.Default
            frmNotes.txtNotes.Cursor = Cursors.Default
            frmScopeNEW.nobPanX.Cursor = Cursors.Default
            frmScopeNEW.nobPanX.Enabled = True
            Enable_Main_Interface()
            Application.DoEvents()
        End If
        ' Runs whether or not a file was chosen, so after a Cancel the status bar still reads
        ' Ready and the progress bar is back at 0.
        Me.Cursor = Cursors.Default

        lblStatusBarText.Text = "Ready"
        lblStatusBarText.Invalidate()

        prgProgressBar.Value = 0
        prgProgressBar.Invalidate()

    End Sub

    ''' <summary>
    ''' Cuts each of the three grids to a single row on sheet 0 and clears it. ClearRange receives
    ''' the row count just set, which is 1, so only row 0 is cleared across every column once the
    ''' other rows are gone. No other sheet is touched.
    ''' </summary>
    Public Sub ClearSpreadsheets()

        frmRawData.fpRawData.Sheets.Item(0).RowCount = 1
        frmRawData.fpRawData.Sheets(0).ClearRange(0, 0, frmRawData.fpRawData.Sheets.Item(0).RowCount, frmRawData.fpRawData.Sheets.Item(0).ColumnCount, True)
        frmRawData.fpRawDataTTL.Sheets.Item(0).RowCount = 1
        frmRawData.fpRawDataTTL.Sheets(0).ClearRange(0, 0, frmRawData.fpRawDataTTL.Sheets.Item(0).RowCount, frmRawData.fpRawDataTTL.Sheets.Item(0).ColumnCount, True)
        frmAnalysis.fpLineByLine.Sheets.Item(0).RowCount = 1
        frmAnalysis.fpLineByLine.Sheets(0).ClearRange(0, 0, frmAnalysis.fpLineByLine.Sheets.Item(0).RowCount, frmAnalysis.fpLineByLine.Sheets.Item(0).ColumnCount, True)
    End Sub

End Class
End Namespace
