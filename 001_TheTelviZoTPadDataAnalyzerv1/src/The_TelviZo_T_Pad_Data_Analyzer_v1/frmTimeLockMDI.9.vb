' Copies a tab-separated data file line by line into a .tmp file beside it and tags the data rows
' that lie nearest in time to event times read from column 26 of the first sheet of
' frmExpGenDataMDI.fpExpGenData. The method walks the file with a two-row window (the current row
' and the row after it) and holds one pending event. Every timestamp is converted to milliseconds
' from the start of the day, so the window and the event can be compared as numbers. A tagged row
' gets a tab, the event's line number, another tab and the event's time text, and other data rows
' get two tabs so the column count stays the same. It shares the reader filPSLFile and the
' strPSLTemp buffer with the rest of the form, and it updates the status label and progress bar
' while it runs.
Imports System.IO

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmTimeLockMDI
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Needs strTABFilename to name a readable file with a four-character extension such as .tab,
    ''' and needs event times in column 26 from cell row 1 downward. The class-level
    ''' intCSVFileLineCounter sets how many events are used: events come from cell rows 1 to
    ''' intCSVFileLineCounter - 1, in order, each at most once. Any failure, including a data row
    ''' with no comma or a time too short to parse, ends the pass in the Catch block.
    ''' </summary>
    Private Sub NEW_ExpGen_Timelockfile()
        Dim strDownsampleVariable, strSTRCurrentLogTime, strLOGTime() As String
        Dim i, j, k As Integer
        Dim intCounter As Integer
        Dim intCurrentExpGenLogLine As Integer
        Dim blnOffSetFound As Boolean
        Dim blnBlock1Complete As Boolean
        Dim blnTIFFFile As Boolean
        Dim blnXMLFile As Boolean
        Dim blnINTRODatFile As Boolean
        Dim blnIII24CVSFile As Boolean
        Dim blnIONEXTFile As Boolean
        Dim dblOffSetDivider As Double
        Dim intCalculateOffsets As Integer
        Dim lngLogTimeInMillisecondsCount As Long
        Dim lngCSVTimeInMillisecondsCount As Long
        Dim lngLogTimeHours As Long
        Dim dblCSVMaxIntervalDuration As Double
        Dim dblTotalDurationTestAccumulatorDouble As Double
        Dim intTotalDurationTestAccumulatorInteger As Integer
        Dim strLineBeforeBeginString As String
        Dim strLineAfterENDString As String
        Dim strfileReadLine As String
        Dim filFileStreamA As FileStream = Nothing
        Dim filFileStreamB As FileStream
        Dim intCSVMaxInterval As Integer
        Dim strFilename As String
        Dim blnIntervalFound As Boolean
        Dim blnPlotPointsFound As Boolean
        Dim strCurrentExpGenLogTimelockTime As String
        Dim strNewLine As String
        Dim strSplitExpGenLogTimeLock() As String
        Dim strSPLFILEARRAY() As String
        Dim lngCSVDataTimeCount() As Long
        Dim lngCSVFileLineCounter As Long
        Dim strCSVDatatimeDeclarationLine As String
        Dim blnDeleteLineGroupFound As Boolean
        Dim blnCSVDiscardTimeLock As Boolean
        Dim blnLineFrontPortionMissing As Boolean
        Dim blnGenericLineFound As Boolean
        Dim strPlotPointsInterval As String
        Dim lngTimeLockDifference As Double
        Dim blnAddNewLineFirst As Boolean
        Dim strFILETypeFileExtension As String
        Dim EXPGENLOGCurrentTimelockTime As String
        Dim strSensorMessageWarningBoxTitle As String
        Dim EXPGENLOGNextTimelockTime As Long
        Dim strSPLFILECurrentArray() As String
        Dim strSPLFILENextArray() As String
        Dim strSplitSemicolon() As String
        Dim lngSPLFILECurrentDataTimeCount As Long
        Dim lngSPLFILENextDataTimeCount As Long
        Dim strSPLFILENextLine As String
        Dim strSplitComma() As String
        Dim strEXPGENLOGTimelockTemporary As String
        Dim intSPLFILECounter As Integer
        Dim strProgressBarTitle As String
        Dim strWarningMessage As String
        Dim strnewlinebuffer() As String
        Dim blnTimeLockDataFindFoundCurrently As Boolean
        Dim blnTimeLockDataFindFoundNextly As Boolean
        Dim blnResetTimeButInTimeLockRange As Boolean
        Dim blnRowWrittenAhead As Boolean
        Dim strPSLTABFilename As String
        Dim strOutputLine As String
        Dim strSENSORLogtimeExtract2 As String
        Dim blnTimeLockFoundCurrently As Boolean
        Dim blnTimeLockFoundNextly As Boolean
        Dim blnCSVResetTimeFound As Boolean
        Dim intTimeLockData As Integer
        Dim blnLineOkayToBeIgnored As Boolean
        Try
            'Initialise data.
            ReDim strLOGTime(2)
            blnCSVDiscardTimeLock = False
            blnTimeLockFoundCurrently = False
            blnTimeLockDataFindFoundCurrently = False
            blnTimeLockFoundNextly = False
            blnCSVResetTimeFound = False
            ' Index 2 holds the current data row and index 1 the row after it, and
            ' lngCSVDataTimeCount holds their times at the same indices. Element 0 of each array
            ' is not used here.
            ReDim strSPLFILEARRAY(2)
            ReDim lngCSVDataTimeCount(2)
            blnResetTimeButInTimeLockRange = False
            ' Drops the last four characters and appends .tmp, so run.tab becomes run.tmp. A name
            ' with a longer or missing extension loses other characters instead.
            strPSLTABFilename = Mid(strTABFilename, 1, Len(strTABFilename) - 4) & ".tmp"
            'Status update progress bar.
            lblStatusUpdate.Text = "Timelock Experiment Data to PSURP Log File (pass 1)..."
            ' Invalidate followed by DoEvents lets the label repaint before the long pass keeps
            ' the UI thread busy.
            lblStatusUpdate.Invalidate()
            Application.DoEvents()
            'Open CSV file and input into CSV array.
            filPSLFile = My.Computer.FileSystem.OpenTextFileReader(strTABFilename)
            'Open temporary .pslgen file.
            filFileStreamA = New System.IO.FileStream(strPSLTABFilename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Dim filTemporaryPSLGENFile As StreamWriter
            filTemporaryPSLGENFile = New StreamWriter(filFileStreamA)
            'Read PSL source file line.
            strPSLTemp = filPSLFile.ReadLine()
            'Write line from PSL .tab file to temporary .pslgen output file.
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            ' The first 38 lines are copied unchanged as a header by this run of read/write pairs.
            ' If the file is shorter, ReadLine returns Nothing and WriteLine writes an empty line,
            ' so the output header is still 38 lines.
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strPSLTemp = filPSLFile.ReadLine()
            filTemporaryPSLGENFile.WriteLine(strPSLTemp)
            strSPLFILEARRAY(2) = filPSLFile.ReadLine()
            strSPLFILEARRAY(1) = filPSLFile.ReadLine()
            'The watch variables.
            lngCSVFileLineCounter = 2
            ' intCounter stays one behind intCurrentExpGenLogLine while both advance. Matching
            ' stops once intCounter reaches intCSVFileLineCounter, and the event line stops one
            ' step earlier, so no cell row past intCSVFileLineCounter - 1 is read.
            intCounter = 1
            intCurrentExpGenLogLine = 2
            ' The event time is read as text from the cell one row above the log line number that
            ' is later written into the output.
            strEXPGENLOGTimelockTemporary = CStr(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(intCurrentExpGenLogLine - 1, 26).Value)
            ' Reads fixed positions: characters 12-13 as hours, 15-16 as minutes, 18-19 as seconds
            ' and 21-23 as milliseconds. A time part of 12:34:56.789 gives 43,200,000 + 2,040,000
            ' + 56,000 + 789 = 45,296,789 ms. The date part is not read, so only time of day is
            ' compared. Multiplying the text relies on VB converting it to a number, so a blank or
            ' short cell throws.
            lngLogTimeHours = CLng(Mid(strEXPGENLOGTimelockTemporary, 12, 2) * 3600000)
            lngLogTimeInMillisecondsCount = CLng(Mid(strEXPGENLOGTimelockTemporary, 15, 2) * 60000)
            intCalculateOffsets = CInt(Mid(strEXPGENLOGTimelockTemporary, 18, 2) * 1000)
            intTimeLockData = CInt(Mid(strEXPGENLOGTimelockTemporary, 21, 3))
            EXPGENLOGNextTimelockTime = lngLogTimeHours + lngLogTimeInMillisecondsCount + intCalculateOffsets + intTimeLockData
            MainProgressBar(intCurrentExpGenLogLine, intCSVFileLineCounter)
            lngCSVDataTimeCount(1) = 0
            lngCSVDataTimeCount(2) = 0
            ' The log should contain a line reading exactly [END]; the loop also stops when the
            ' log runs out. The pair still held when it appears is flushed after the loop.
            Do While strSPLFILEARRAY(1) IsNot Nothing And strSPLFILEARRAY(1) <> "[END]" And strSPLFILEARRAY(2) <> "[END]"
                If strSPLFILEARRAY(1) <> "[END]" And strSPLFILEARRAY(2) <> "[END]" Then
                    ' Once every allowed event has been placed, this test fails and the remaining
                    ' rows are only copied with empty columns.
                    If intCounter < intCSVFileLineCounter Then
                        ' A row's time is its second comma-separated field, trimmed, and it is
                        ' parsed at the same fixed positions as the event time.
                        strSPLFILECurrentArray = Split(strSPLFILEARRAY(2), Chr(44))
                        strSTRCurrentLogTime = Trim(strSPLFILECurrentArray(1))
                        lngLogTimeHours = CLng(Mid(strSTRCurrentLogTime, 12, 2) * 3600000)
                        lngLogTimeInMillisecondsCount = CLng(Mid(strSTRCurrentLogTime, 15, 2) * 60000)
                        intCalculateOffsets = CInt(Mid(strSTRCurrentLogTime, 18, 2) * 1000)
                        intTimeLockData = CInt(Mid(strSTRCurrentLogTime, 21, 3))
                        lngCSVDataTimeCount(2) = lngLogTimeHours + lngLogTimeInMillisecondsCount + intCalculateOffsets + intTimeLockData
                        strSPLFILENextArray = Split(strSPLFILEARRAY(1), Chr(44))
                        strSTRCurrentLogTime = Trim(strSPLFILENextArray(1))
                        lngLogTimeHours = CLng(Mid(strSTRCurrentLogTime, 12, 2) * 3600000)
                        lngLogTimeInMillisecondsCount = CLng(Mid(strSTRCurrentLogTime, 15, 2) * 60000)
                        intCalculateOffsets = CInt(Mid(strSTRCurrentLogTime, 18, 2) * 1000)
                        intTimeLockData = CInt(Mid(strSTRCurrentLogTime, 21, 3))
                        lngCSVDataTimeCount(1) = lngLogTimeHours + lngLogTimeInMillisecondsCount + intCalculateOffsets + intTimeLockData
                        ' An exact millisecond match tags the current row.
                        If EXPGENLOGNextTimelockTime = lngCSVDataTimeCount(2) Then
                            blnTimeLockFoundCurrently = True
                        End If
                        ' Otherwise the event is placed only once the next row is later than it,
                        ' and it goes to whichever of the two rows is nearer; a tie goes to the
                        ' next row. With rows at 1,000 and 1,100 ms the midpoint is 1,050, so an
                        ' event at 1,060 tags the next row and one at 1,040 tags the current row.
                        ' An event earlier than the current row also tags the current row. If the
                        ' next row equals the event exactly, nothing is set here, and the match is
                        ' made one step later when that row becomes current.
                        If lngCSVDataTimeCount(1) > EXPGENLOGNextTimelockTime And blnTimeLockFoundCurrently = False Then
                            ' The variable is a Double, so an odd gap keeps its half millisecond:
                            ' rows at 1,000 and 1,101 give a midpoint of 1,050.5.
                            lngTimeLockDifference = (lngCSVDataTimeCount(1) - lngCSVDataTimeCount(2)) / 2
                            lngTimeLockDifference = lngCSVDataTimeCount(2) + lngTimeLockDifference
                            If lngTimeLockDifference <= EXPGENLOGNextTimelockTime Then
                                blnTimeLockFoundNextly = True
                            Else
                                blnTimeLockDataFindFoundCurrently = True
                            End If
                        End If

                    End If
                    ' A row with no event, and not already written by the previous iteration, is
                    ' copied with two empty tab columns.
                    If blnResetTimeButInTimeLockRange = False And blnTimeLockFoundCurrently = False And blnTimeLockDataFindFoundCurrently = False And blnTimeLockFoundNextly = False Then
                        filTemporaryPSLGENFile.WriteLine(strSPLFILEARRAY(2) & vbTab & vbTab)
                    End If

                    ' Consumes the flag set by a next-row match. The row that match wrote is now
                    ' at index 2 and must not be written again, and clearing the flag means only
                    ' that one row is skipped.
                    blnRowWrittenAhead = blnResetTimeButInTimeLockRange
                    If blnResetTimeButInTimeLockRange = True Then
                        blnResetTimeButInTimeLockRange = False
                    End If

                    ' At most one of the three flags is true here, so each iteration places at
                    ' most one event. A further event is tested against the following window, not
                    ' the same one.
                    If intCounter < intCSVFileLineCounter Then
                        If blnTimeLockFoundCurrently Then
                            ' Tagged output is the row, the event's line number and the event's
                            ' time text, separated by tabs. The write is skipped when the row
                            ' already went out ahead.
                            If Not blnRowWrittenAhead Then filTemporaryPSLGENFile.WriteLine(strSPLFILEARRAY(2) & vbTab & intCurrentExpGenLogLine & vbTab & strEXPGENLOGTimelockTemporary)
                            blnTimeLockFoundCurrently = False
                            intCounter = (intCounter + 1)
                            ' Loads the next event time. Once the last allowed event line is
                            ' reached, the pending time is left as it is, but intCounter has
                            ' already reached the bound, so that event is not matched again.
                            If intCurrentExpGenLogLine < intCSVFileLineCounter Then
                                intCurrentExpGenLogLine = (intCurrentExpGenLogLine + 1)
                                strEXPGENLOGTimelockTemporary = CStr(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(intCurrentExpGenLogLine - 1, 26).Value)
                                lngLogTimeHours = CLng(Mid(strEXPGENLOGTimelockTemporary, 12, 2) * 3600000)
                                lngLogTimeInMillisecondsCount = CLng(Mid(strEXPGENLOGTimelockTemporary, 15, 2) * 60000)
                                intCalculateOffsets = CInt(Mid(strEXPGENLOGTimelockTemporary, 18, 2) * 1000)
                                intTimeLockData = CInt(Mid(strEXPGENLOGTimelockTemporary, 21, 3))
                                EXPGENLOGNextTimelockTime = lngLogTimeHours + lngLogTimeInMillisecondsCount + intCalculateOffsets + intTimeLockData
                            End If
                        End If
                        ' A nearest-row match on the current row is written, and the event
                        ' advanced, the same way as an exact match.
                        If blnTimeLockDataFindFoundCurrently Then
                            If Not blnRowWrittenAhead Then filTemporaryPSLGENFile.WriteLine(strSPLFILEARRAY(2) & vbTab & intCurrentExpGenLogLine & vbTab & strEXPGENLOGTimelockTemporary)
                            blnTimeLockDataFindFoundCurrently = False
                            intCounter = (intCounter + 1)
                            If intCurrentExpGenLogLine < intCSVFileLineCounter Then
                                intCurrentExpGenLogLine = (intCurrentExpGenLogLine + 1)
                                strEXPGENLOGTimelockTemporary = CStr(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(intCurrentExpGenLogLine - 1, 26).Value)
                                lngLogTimeHours = CLng(Mid(strEXPGENLOGTimelockTemporary, 12, 2) * 3600000)
                                lngLogTimeInMillisecondsCount = CLng(Mid(strEXPGENLOGTimelockTemporary, 15, 2) * 60000)
                                intCalculateOffsets = CInt(Mid(strEXPGENLOGTimelockTemporary, 18, 2) * 1000)
                                intTimeLockData = CInt(Mid(strEXPGENLOGTimelockTemporary, 21, 3))
                                EXPGENLOGNextTimelockTime = lngLogTimeHours + lngLogTimeInMillisecondsCount + intCalculateOffsets + intTimeLockData
                            End If
                        End If
                        ' On a next-row match, the current row goes out untagged and the next row
                        ' is written tagged at once. The reset flag then skips that row when it
                        ' becomes the current row.
                        If blnTimeLockFoundNextly Then
                            If Not blnRowWrittenAhead Then filTemporaryPSLGENFile.WriteLine(strSPLFILEARRAY(2) & vbTab & vbTab)
                            filTemporaryPSLGENFile.WriteLine(strSPLFILEARRAY(1) & vbTab & intCurrentExpGenLogLine & vbTab & strEXPGENLOGTimelockTemporary)
                            blnTimeLockFoundNextly = False
                            blnResetTimeButInTimeLockRange = True
                            intCounter = (intCounter + 1)
                            If intCurrentExpGenLogLine < intCSVFileLineCounter Then
                                intCurrentExpGenLogLine = (intCurrentExpGenLogLine + 1)
                                strEXPGENLOGTimelockTemporary = CStr(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(intCurrentExpGenLogLine - 1, 26).Value)
                                lngLogTimeHours = CLng(Mid(strEXPGENLOGTimelockTemporary, 12, 2) * 3600000)
                                lngLogTimeInMillisecondsCount = CLng(Mid(strEXPGENLOGTimelockTemporary, 15, 2) * 60000)
                                intCalculateOffsets = CInt(Mid(strEXPGENLOGTimelockTemporary, 18, 2) * 1000)
                                intTimeLockData = CInt(Mid(strEXPGENLOGTimelockTemporary, 21, 3))
                                EXPGENLOGNextTimelockTime = lngLogTimeHours + lngLogTimeInMillisecondsCount + intCalculateOffsets + intTimeLockData
                            End If
                        End If
                    End If
                    ' The window slides by one row. ReadLine returns Nothing at end of file, which
                    ' ends the loop through its first test.
                    strSPLFILEARRAY(2) = strSPLFILEARRAY(1)
                    strSPLFILEARRAY(1) = filPSLFile.ReadLine()
                    lngCSVFileLineCounter = lngCSVFileLineCounter + 1
                End If
            Loop
            ' These lines flush the two rows still buffered when the loop stops. The [END] marker
            ' is copied bare, and a data row not already written gets the two empty columns
            ' without being tested against events.
            If strSPLFILEARRAY(2) = "[END]" Then
                filTemporaryPSLGENFile.WriteLine(strSPLFILEARRAY(2))
            ElseIf blnResetTimeButInTimeLockRange = False Then
                filTemporaryPSLGENFile.WriteLine(strSPLFILEARRAY(2) & vbTab & vbTab)
            End If
            ' A Nothing here means the file ended without an [END] line, and nothing more is
            ' written.
            If strSPLFILEARRAY(1) = "[END]" Then
                filTemporaryPSLGENFile.WriteLine(strSPLFILEARRAY(1))
            ElseIf strSPLFILEARRAY(1) IsNot Nothing Then
                filTemporaryPSLGENFile.WriteLine(strSPLFILEARRAY(1) & vbTab & vbTab)
            End If

            'Close .pslgen file.
            filPSLFile.Close()
            filPSLFile.Dispose()
            ' The writer is closed before its FileStream so its buffered text reaches the stream
            ' first.
            filTemporaryPSLGENFile.Close()
            filFileStreamA.Close()
            filTemporaryPSLGENFile.Dispose()
            filFileStreamA.Dispose()

            ' Sets the bar to 100 and repaints it at once, so the completed state shows before the
            ' pause that follows.
            prgProgressBar.Value = 100
            prgProgressBar.Invalidate()
            Application.DoEvents()
            tmrHideProgressBar.Enabled = True

            ShowCursor()


            Wait(2000)
        Catch ex As Exception
            ' Closes the input reader and the output stream so neither file stays open after a
            ' failure. The Nothing checks cover a failure before they were assigned.
            If filPSLFile IsNot Nothing Then filPSLFile.Close()
            If filFileStreamA IsNot Nothing Then filFileStreamA.Close()
            ' The dialog offers OK and Cancel, but its result is not read; either choice returns
            ' to the Ready state below.
            MessageBox.Show("Cannot timelock PSL file. File may be be corrupt, not the correct version for this software or locked. Please try another file." & vbNewLine & vbNewLine & "Error message:" & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & ex.StackTrace & "", "Timelock Experiment Data to PSURP Log File", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
            ShowCursor()
            lblStatusUpdate.Text = "Ready"
            lblStatusUpdate.Invalidate()
            ' Empties the bar and enables the same timer as the success path, giving the form its
            ' idle display again.
            prgProgressBar.Value = 0
            prgProgressBar.Invalidate()
            tmrHideProgressBar.Enabled = True
        End Try
    End Sub

End Class
End Namespace
