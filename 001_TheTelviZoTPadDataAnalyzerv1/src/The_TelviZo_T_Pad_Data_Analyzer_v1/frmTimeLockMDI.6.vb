' Rewrites a timestamped log so that its data rows carry the row numbers and timestamps of a grid
' shown on another form. It reads a .tmp copy of the log and copies its fixed header through
' unchanged. It then walks the data rows with a one-row lookahead, turns each row's time of day
' into milliseconds and compares it with the current grid row's time. Each grid row is attached to
' the log row that matches it or lies nearest, and every log row is written with two extra
' tab-separated fields, filled only on tagged rows. The grid pointer only moves forward, so the
' matching relies on both the log and the grid running forward in time.
Imports System
Imports System.Environment
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Drawing.Color
Imports NationalInstruments.UI
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmTimeLockMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes strTABFilename from the .tmp file beside it, pairing grid rows with log rows by
    ''' nearest time. On any exception it reports the error, closes the streams it holds and resets
    ''' the status label and progress bar instead of rethrowing.
    ''' </summary>
    Private Sub NEW_ExpGen_Timelockfile_Pass2()
        Dim fs As IO.FileStream = Nothing
        Dim file As System.IO.StreamWriter = Nothing
        Try

            Dim strPSURPfile(2) As String
            ' These flags record which tagging case the current pair of rows fell into; each is
            ' cleared once its case has written output.
            Dim blnDataPointCut1 As Boolean = False
            Dim blnDataPointAdded_1_to_2 As Boolean = False
            Dim blnDataPointCut3 As Boolean = False
            Dim blnDataPointAdd2 As Boolean = False
            Dim blnDataPointAdded_2_to_1 As Boolean = False
            ' Sliding window: index 2 holds the current log row and index 1 the row after it.
            Dim strPSLTemp2(2) As String
            ' Times of day in milliseconds for the window's rows, using the same indices as
            ' strPSLTemp2.
            Dim lngTimeLessTimeDifference(2) As Long
            ' Set when the lookahead row has already been written tagged, so that it is not
            ' written again when it becomes the current row on the next pass.
            Dim blnLine3Line1Condition As Boolean = False
            Dim blnLine2Written As Boolean = False
            Dim sngPrevTimestampOnScreen2Less3Mean As Double
            ' The output path is the source name itself; the .tmp copy is read while this name is
            ' recreated.
            Dim strTABfileTemp As String = strTABFilename
            Dim strTimeTemp As String
            Dim arrStringSplit1() As String
            Dim arrStringSplit2() As String


            lblStatusUpdate.Text = "Timelock Experiment Data to PSURP Log File (pass 2)..."
            lblStatusUpdate.Invalidate()
            Application.DoEvents()

            ' The input is strTABFilename with its last four characters replaced by .tmp, so
            ' run1.tab becomes run1.tmp.
            filPSLFile2 = My.Computer.FileSystem.OpenTextFileReader(Mid(strTABFilename, 1, Len(strTABFilename) - 4) & ".tmp")

            ' FileMode.Create truncates any existing file of this name, so the log is rebuilt
            ' entirely from the .tmp contents.
            fs = New IO.FileStream(strTABfileTemp, IO.FileMode.Create, IO.FileAccess.Write)
            file = New System.IO.StreamWriter(fs)

            ' The next 38 lines are header fields and section markers, copied verbatim. The count
            ' is fixed, so a header of another length would shift header lines into the data loop
            ' or data lines into the header.
            strPSLTemp = filPSLFile2.ReadLine  'PSUR
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'Name
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'Version
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  '[END]
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'Date
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'Time
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  '[END]
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'MachineName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'Type
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'Version
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'SN
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  '[END]
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'LogName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'LogType
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'LogDate
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'LogTime
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'SoftwareName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'SoftwareVersion
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  '[END]
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'Operator
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'FirstName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'SecondName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'LastName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'ID
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  '[END]
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'DataName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'DataPathName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'LabelName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  '[END]
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'ChannelGroupName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  '[END]
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'DataName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'DataType
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'DataValue
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'Weight
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  '[END]
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'DataName
            file.WriteLine(strPSLTemp)

            strPSLTemp = filPSLFile2.ReadLine  'DataType
            file.WriteLine(strPSLTemp)

            ' Primes the window with the first two lines after the header.
            strPSLTemp2(2) = filPSLFile2.ReadLine
            strPSLTemp2(1) = filPSLFile2.ReadLine

            Dim lngLineCounter2 As Long
            lngLineCounter2 = 2

            ' Time of day of the current grid row, in milliseconds since midnight.
            Dim sngPrevTimestampHECSY As Long

            Dim lngHECSYConstant As Integer
            Dim intHECSYConstant3digit_ms As Integer
            Dim lngHECSYConstant60s_ms As Long
            Dim lngHECSYConstant1min_ms As Long

            ' Counts grid rows already attached; matching stops once it reaches
            ' intCSVFileLineCounter.
            Dim lngScreenLineCount As Integer
            lngScreenLineCount = 1

            ' Grid pointer: the row read is x - 1, so matching starts at sheet row 1, column 27.
            Dim x As Integer
            x = 2
            Dim strPrevTimestampOnScreen2 As String
            ' The first grid timestamp is read before the loop so the first comparison has a
            ' target.
            strPrevTimestampOnScreen2 = frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(x - 1, 27).Value

            'hecsy timestamps in seconds and milseconds to millisecconds
            lngHECSYConstant60s_ms = CDbl(Mid(strPrevTimestampOnScreen2, 12, 2)) * 60 * 60 * 1000
            ' Fixed positions read hours at 12-13, minutes at 15-16, seconds at 18-19 and
            ' milliseconds at 21-23, fitting a layout like 2013/03/12 09:30:41.442. That gives
            ' 9*3600000 + 30*60000 + 41*1000 + 442 = 34241442 ms. The date part is ignored, so
            ' times compare correctly only within one day.
            lngHECSYConstant1min_ms = CDbl(Mid(strPrevTimestampOnScreen2, 15, 2)) * 60 * 1000
            intHECSYConstant3digit_ms = CDbl(Mid(strPrevTimestampOnScreen2, 18, 2)) * 1000
            lngHECSYConstant = Mid(strPrevTimestampOnScreen2, 21, 3)
            sngPrevTimestampHECSY = lngHECSYConstant60s_ms + lngHECSYConstant1min_ms + intHECSYConstant3digit_ms + lngHECSYConstant

            ' Progress is set once here, from the starting grid row and the row total.
            MainProgressBar(x, intCSVFileLineCounter)

            lngTimeLessTimeDifference(1) = 0
            lngTimeLessTimeDifference(2) = 0
            ' Runs while a lookahead row exists and neither window row is the [END] marker; the
            ' last one or two rows left in the window are written after the loop.
            Do While strPSLTemp2(1) IsNot Nothing And strPSLTemp2(1) <> "[END]" And strPSLTemp2(2) <> "[END]"
                If strPSLTemp2(1) <> "[END]" And strPSLTemp2(2) <> "[END]" Then
                    ' Once every grid row has been attached, the remaining rows are only copied
                    ' untagged.
                    If lngScreenLineCount < intCSVFileLineCounter Then


                        ' The time is the second comma-separated field of a row, parsed at the
                        ' same fixed positions as the grid timestamps. A row with fewer fields
                        ' raises an exception that lands in the Catch.
                        arrStringSplit2 = Split(strPSLTemp2(2), ",")
                        strTimeTemp = Trim$(arrStringSplit2(1))

                        'hecsy timestamps in seconds and milseconds to millisecconds
                        lngHECSYConstant60s_ms = CDbl(Mid(strTimeTemp, 12, 2)) * 60 * 60 * 1000
                        lngHECSYConstant1min_ms = CDbl(Mid(strTimeTemp, 15, 2)) * 60 * 1000
                        intHECSYConstant3digit_ms = CDbl(Mid(strTimeTemp, 18, 2)) * 1000
                        lngHECSYConstant = Mid(strTimeTemp, 21, 3)
                        lngTimeLessTimeDifference(2) = lngHECSYConstant60s_ms + lngHECSYConstant1min_ms + intHECSYConstant3digit_ms + lngHECSYConstant

                        arrStringSplit1 = Split(strPSLTemp2(1), ",")
                        strTimeTemp = Trim$(arrStringSplit1(1))

                        'hecsy timestamps in seconds and milseconds to millisecconds
                        lngHECSYConstant60s_ms = CDbl(Mid(strTimeTemp, 12, 2)) * 60 * 60 * 1000
                        lngHECSYConstant1min_ms = CDbl(Mid(strTimeTemp, 15, 2)) * 60 * 1000
                        intHECSYConstant3digit_ms = CDbl(Mid(strTimeTemp, 18, 2)) * 1000
                        lngHECSYConstant = Mid(strTimeTemp, 21, 3)
                        lngTimeLessTimeDifference(1) = lngHECSYConstant60s_ms + lngHECSYConstant1min_ms + intHECSYConstant3digit_ms + lngHECSYConstant

                        ' An exact millisecond match attaches the grid row to the current log row.
                        If lngTimeLessTimeDifference(2) = sngPrevTimestampHECSY Then
                            blnDataPointAdded_1_to_2 = True
                        End If
                        ' Otherwise, when the grid time falls before the next row's time, the
                        ' midpoint of the two row times decides which row is nearer. For rows at
                        ' 1000 and 1200 ms the midpoint is 1100: a grid time of 1150 (or exactly
                        ' 1100) picks the next row, and 1050 picks the current row. A grid time
                        ' earlier than both rows also goes to the current row. If the next row is
                        ' not later than the grid time, no flag is set and the window slides on.
                        If lngTimeLessTimeDifference(1) > sngPrevTimestampHECSY And blnDataPointAdded_1_to_2 = False Then
                            sngPrevTimestampOnScreen2Less3Mean = ((lngTimeLessTimeDifference(1) - lngTimeLessTimeDifference(2)) / 2) + lngTimeLessTimeDifference(2)
                            If sngPrevTimestampOnScreen2Less3Mean <= sngPrevTimestampHECSY Then
                                blnDataPointAdd2 = True
                            Else
                                blnDataPointCut3 = True
                            End If
                        End If

                    End If  'If not on the last line of file

                    ' Untagged rows get two empty tab fields so every data row has the same column
                    ' count.
                    If blnLine3Line1Condition = False And blnDataPointAdded_1_to_2 = False And blnDataPointCut3 = False And blnDataPointAdd2 = False Then
                        file.WriteLine(strPSLTemp2(2) & vbTab & vbTab)

                    End If

                    ' Carries the previous iteration's Add2 write forward: this row was already
                    ' written as the tagged lookahead, so the branches below must not write it
                    ' again.
                    blnLine2Written = blnLine3Line1Condition
                    If blnLine3Line1Condition = True Then


                        blnLine3Line1Condition = False

                    End If

                    If lngScreenLineCount < intCSVFileLineCounter Then

                        ' Each tagged branch writes the row followed by the grid row number x and
                        ' the grid timestamp, then moves to the next grid row and recomputes its
                        ' time.
                        If blnDataPointAdded_1_to_2 = True Then
                            If blnLine2Written = False Then
                                file.WriteLine(strPSLTemp2(2) & vbTab & x & vbTab & strPrevTimestampOnScreen2) 'ensure this value is in the same place on each screen
                            End If
                            'ensure this value is in the same place on each screen
                            ' 87  88  89  90    91  92    93  94   95  96  97   98    99
                            '1718171717.701	2013/03/12	09:30:41.442	TMP0	6e-007	V	9.46956e-006	V	9.47796e-006	V	0	


                            blnDataPointAdded_1_to_2 = False
                            lngScreenLineCount = lngScreenLineCount + 1

                            ' Grid rows 1 to intCSVFileLineCounter - 1 are attached in turn. The
                            ' two counters rise together, so matching ends just after the last of
                            ' these rows and x is never pushed past the total.
                            If x < intCSVFileLineCounter Then
                                x = x + 1
                                strPrevTimestampOnScreen2 = frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(x - 1, 27).Value
                                'hecsy timestamps in seconds and milseconds to millisecconds
                                lngHECSYConstant60s_ms = CDbl(Mid(strPrevTimestampOnScreen2, 12, 2)) * 60 * 60 * 1000
                                lngHECSYConstant1min_ms = CDbl(Mid(strPrevTimestampOnScreen2, 15, 2)) * 60 * 1000
                                intHECSYConstant3digit_ms = CDbl(Mid(strPrevTimestampOnScreen2, 18, 2)) * 1000
                                lngHECSYConstant = Mid(strPrevTimestampOnScreen2, 21, 3)
                                sngPrevTimestampHECSY = lngHECSYConstant60s_ms + lngHECSYConstant1min_ms + intHECSYConstant3digit_ms + lngHECSYConstant
                            End If

                        End If


                        ' Cut3: the current row is nearer, so it takes the tag and is handled like
                        ' the exact match.
                        If blnDataPointCut3 = True Then
                            If blnLine2Written = False Then
                                file.WriteLine(strPSLTemp2(2) & vbTab & x & vbTab & strPrevTimestampOnScreen2) 'ensure this value is in the same place on each screen
                            End If
                            'ensure this value is in the same place on each screen
                            ' 87  88  89  90    91  92    93  94   95  96  97   98    99
                            '1718171717.701	2013/03/12	09:30:41.442	TMP0	6e-007	V	9.46956e-006	V	9.47796e-006	V	0	

                            blnDataPointCut3 = False
                            lngScreenLineCount = lngScreenLineCount + 1

                            If x < intCSVFileLineCounter Then
                                x = x + 1
                                strPrevTimestampOnScreen2 = frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(x - 1, 27).Value
                                'hecsy timestamps in seconds and milseconds to millisecconds
                                lngHECSYConstant60s_ms = CDbl(Mid(strPrevTimestampOnScreen2, 12, 2)) * 60 * 60 * 1000
                                lngHECSYConstant1min_ms = CDbl(Mid(strPrevTimestampOnScreen2, 15, 2)) * 60 * 1000
                                intHECSYConstant3digit_ms = CDbl(Mid(strPrevTimestampOnScreen2, 18, 2)) * 1000
                                lngHECSYConstant = Mid(strPrevTimestampOnScreen2, 21, 3)
                                sngPrevTimestampHECSY = lngHECSYConstant60s_ms + lngHECSYConstant1min_ms + intHECSYConstant3digit_ms + lngHECSYConstant
                            End If

                        End If

                        ' Add2: the next row is nearer, so the current row is written untagged and
                        ' the next row is written tagged right away. blnLine3Line1Condition then
                        ' keeps it from being written again when the window slides.
                        If blnDataPointAdd2 = True Then
                            If blnLine2Written = False Then
                                file.WriteLine(strPSLTemp2(2) & vbTab & vbTab)
                            End If
                            file.WriteLine(strPSLTemp2(1) & vbTab & x & vbTab & strPrevTimestampOnScreen2)
                            'because the next data point does not pass the cut we check to see if the data point after it does and copy that instead
                            ' 87  88  89  90    91  92    93  94   95  96  97   98    99
                            '1718171717.701	2013/03/12	09:30:41.442	TMP0	6e-007	V	9.46956e-006	V	9.47796e-006	V	0	
                            blnDataPointAdd2 = False
                            blnLine3Line1Condition = True

                            lngScreenLineCount = lngScreenLineCount + 1


                            If x < intCSVFileLineCounter Then
                                x = x + 1
                                strPrevTimestampOnScreen2 = frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(x - 1, 27).Value
                                'hecsy timestamps in seconds and milseconds to millisecconds
                                lngHECSYConstant60s_ms = CDbl(Mid(strPrevTimestampOnScreen2, 12, 2)) * 60 * 60 * 1000
                                lngHECSYConstant1min_ms = CDbl(Mid(strPrevTimestampOnScreen2, 15, 2)) * 60 * 1000
                                intHECSYConstant3digit_ms = CDbl(Mid(strPrevTimestampOnScreen2, 18, 2)) * 1000
                                lngHECSYConstant = Mid(strPrevTimestampOnScreen2, 21, 3)
                                sngPrevTimestampHECSY = lngHECSYConstant60s_ms + lngHECSYConstant1min_ms + intHECSYConstant3digit_ms + lngHECSYConstant
                            End If

                        End If

                    End If  'If not on the last line of file

                End If
                ' Slides the window one row. ReadLine returns Nothing at the end of the stream,
                ' which ends the loop.
                strPSLTemp2(2) = strPSLTemp2(1)
                strPSLTemp2(1) = filPSLFile2.ReadLine
                lngLineCounter2 = lngLineCounter2 + 1
            Loop  'go to the next line of the file

            ' Flushes the current row left in the window: a marker is written bare, and a data row
            ' gets the empty tab fields unless an Add2 already wrote it tagged.
            If strPSLTemp2(2) = "[END]" Then
                file.WriteLine(strPSLTemp2(2))

            ElseIf blnLine3Line1Condition = False Then
                file.WriteLine(strPSLTemp2(2) & vbTab & vbTab)

            End If


            ' Then the lookahead row, if one was read: bare if it is [END], padded otherwise.
            If strPSLTemp2(1) = "[END]" Then
                file.WriteLine(strPSLTemp2(1))

            ElseIf strPSLTemp2(1) IsNot Nothing Then
                file.WriteLine(strPSLTemp2(1) & vbTab & vbTab)

            End If

            ' Closing the writer flushes buffered output to the file before the underlying stream
            ' is closed.
            filPSLFile2.Close()
            filPSLFile2.Dispose()
            file.Close()
            fs.Close()

            file.Dispose()
            fs.Dispose()

            ' Shows completion and enables tmrHideProgressBar.
            prgProgressBar.Value = 100
            prgProgressBar.Invalidate()
            Application.DoEvents()
            tmrHideProgressBar.Enabled = True
            ShowCursor()

        Catch ex As Exception
            ' The dialog shows the exception message and stack trace; its OK/Cancel result is not
            ' used.
            MessageBox.Show("Cannot timelock PSL file. File may be be corrupt, not the correct version for this software or locked. Please try another file." & vbCrLf & vbCrLf & "Error message:" & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.StackTrace & "", "Timelock Experiment Data to PSURP Log File", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

            ' Each stream is closed only if its variable holds one; the local writers stay Nothing
            ' when the failure comes before they are created.
            If filPSLFile2 IsNot Nothing Then filPSLFile2.Close()
            If file IsNot Nothing Then file.Close()
            If fs IsNot Nothing Then fs.Close()

            ShowCursor()
            lblStatusUpdate.Text = "Ready"
            lblStatusUpdate.Invalidate()
            prgProgressBar.Value = 0
            prgProgressBar.Invalidate()
            tmrHideProgressBar.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Runs when cmdDebug is clicked; with an empty body the click has no effect.
    ''' </summary>
    Private Sub cmdDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDebug.Click

    End Sub

End Class

End Namespace
