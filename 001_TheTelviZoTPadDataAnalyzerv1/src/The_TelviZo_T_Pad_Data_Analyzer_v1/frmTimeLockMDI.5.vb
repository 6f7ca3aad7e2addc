' Converts a pressure-sensitive log (.psl) that the user picks into a tab-delimited text file,
' then hands off to NEW_ExpGen_Timelockfile and NEW_ExpGen_Timelockfile_Pass2. NEW_TimelockFile
' reads a fixed sequence of alternating label and value lines from the log header into form-level
' fields and arrays. It writes them back out as bracketed sections, then decodes each data row's
' packed field into five force values and two TTL input bits. The menu handler starts it only when
' the Experiment Data form's CSV filename box has text. With Option Strict Off, header strings can
' be assigned straight to Integer and Boolean fields by implicit conversion.
Option Strict Off
Option Explicit On
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmTimeLockMDI
    Inherits System.Windows.Forms.Form

    'Thresholds update

    'Reinforcement enables

    Private Sub NEW_TimelockFile()

        ' Despite its name, this is the save dialog for the output .txt file; the .psl file is
        ' chosen through the form's OpenFileDialog component.
        Dim OPENFile As New SaveFileDialog
        Dim intPositionOfLastBackSlash, intRowOfRecordFromExperimentData As Integer
        Dim booExitStartTabeFileAndOutputStart, booPSLFileSelected As Boolean
        Dim intBinaryMultiway1, intBinaryMultiway2 As Integer
        Dim arrReadFromPSLFile(), arrButtonsInstalled() As String
        Dim strReadAsString, strReadFromPSLFile, strExperimentFileHeaderLine1Value As String
        Dim strExperimentFileLineToWriteToFile As String
        Dim lngPredeterminedDataFileLength, lngCurrentLengthOfPSLFileBytes As Long
        Dim tmpPSLFileFileLength As System.IO.FileInfo

        strReadAsString = ""
        ' Gives indices 0 to 5; only 1 to 5 are filled, one per button, and the per-button arrays
        ' read further down use the same one-based layout.
        ReDim arrButtonsInstalled(5)

        ' The line counter is a form-level field, so it must be reset here or a second conversion
        ' would keep counting from the first run's total.
        lngPSLFileLineCounter = 0
        lngCurrentFileReadInBytes = 809

        intRowOfRecordFromExperimentData = 0

        'Select TimeLock File(s)
        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        ' If a log was opened before, the dialog starts in that log's folder. For example,
        ' "C:\data\run1.psl" minus the short name "run1.psl" leaves "C:\data\".
        If Len(strShortPSLFilename) < 1 Then
            OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Else
            OpenFileDialog.InitialDirectory = Microsoft.VisualBasic.Left(strRecordPSLFilename, Len(strRecordPSLFilename) - Len(strShortPSLFilename))
        End If
        OpenFileDialog.FileName = ""
        OpenFileDialog.Filter = "Pressure Sensitive Logs (*.psl)|*.psl|All files (*.*)|*.*"


        ' If this dialog is cancelled, the save step below is skipped and no file is converted.
        If OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            lblStatusUpdate.Text = "Loading..."
            lblStatusUpdate.Invalidate()

            strRecordPSLFilename = OpenFileDialog.FileName
            booPSLFileSelected = True

            ' InStrRev gives the 1-based position of the last backslash, and Right keeps
            ' everything after it. If there is no backslash, strShortPSLFilename keeps its value
            ' from the previous run.
            intPositionOfLastBackSlash = InStrRev(strRecordPSLFilename, "\")
            If intPositionOfLastBackSlash <> 0 Then
                strShortPSLFilename = Microsoft.VisualBasic.Right(strRecordPSLFilename, Len(strRecordPSLFilename) - intPositionOfLastBackSlash)
            End If

            Text = "Timelock Experiment Data to PSURP Log File - " & strShortPSLFilename


            ' Only the byte length is used, to estimate the row count for the progress bar.
            tmpPSLFileFileLength = My.Computer.FileSystem.GetFileInfo(strRecordPSLFilename)
            lngCurrentLengthOfPSLFileBytes = tmpPSLFileFileLength.Length

            'determine how many rows of data based on number of bytes after header
            lngPredeterminedDataFileLength = ((lngCurrentLengthOfPSLFileBytes - 814) / 53) 'calculated by observation for 5 buttons 1 TTL in version


            ' Lets the form repaint the "Loading..." label marked by Invalidate above, before the
            ' save dialog opens.
            System.Windows.Forms.Application.DoEvents()
        End If

        'Save txt file to
        OPENFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OPENFile.Filter = "Tab Delimited Files (*.txt)|*.txt|All Files (*.*)|*.*"
        ' AndAlso stops the save dialog from appearing when no log was chosen, because
        ' booPSLFileSelected is still False.
        If booPSLFileSelected AndAlso OPENFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            strTABFilename = OPENFile.FileName
            Text = "Timelock Experiment Data to PSURP Log File - " & strShortPSLFilename & " --> " & strTABFilename

            ' A blank path skips the conversion but not the follow-up calls at the end of the
            ' routine.
            If Len(strTABFilename) > 0 Then
                ShowWaitCursor()

                lblStatusUpdate.Text = "Converting..."
                lblStatusUpdate.Invalidate()
                System.Windows.Forms.Application.DoEvents()

                ' FileMode.Create makes a new file or truncates an existing one, so any earlier
                ' output at this path is replaced once the stream opens.
                Dim fsTabDelimitedExperimentDataFileStream As New System.IO.FileStream(strTABFilename, IO.FileMode.Create, IO.FileAccess.Write)

                Dim swTabDelimitedExperimentDataStreamWriter As New System.IO.StreamWriter(fsTabDelimitedExperimentDataFileStream)
                Dim srPSURPPressureSensitiveLogFileStreamReader As New System.IO.StreamReader(strRecordPSLFilename)
                ' The Finally block closes both files even if parsing throws. The exception still
                ' leaves this routine, which skips the status update and the two follow-up calls.
                Try

                ' The header alternates a label line that is discarded and a value line that is
                ' kept, so the order of these ReadLine calls must match the file exactly. An extra
                ' or missing line shifts every later value.
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()

                strExperimentFileHeaderLine1Value = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                ' The buttons line must contain at least five comma-separated fields, or the
                ' indexing below throws IndexOutOfRangeException.
                arrReadFromPSLFile = Split(strReadFromPSLFile, ",")

                arrButtonsInstalled(1) = Trim(arrReadFromPSLFile(0))
                arrButtonsInstalled(2) = Trim(arrReadFromPSLFile(1))
                arrButtonsInstalled(3) = Trim(arrReadFromPSLFile(2))
                arrButtonsInstalled(4) = Trim(arrReadFromPSLFile(3))
                arrButtonsInstalled(5) = Trim(arrReadFromPSLFile(4))

                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strPSLFirmwareVersion = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                ' These fields take raw strings by implicit conversion. A value that cannot
                ' convert, such as non-numeric text for intSerialSpeed or anything other than a
                ' Boolean string or a number for the flags, throws InvalidCastException.
                intSerialSpeed = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                booPSLConstantlyStreamEnabled = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                booPSLStreamOnlyWhenThresholdReachedEnabled = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                ' The down thresholds, up thresholds, TARE values and calibration values all use
                ' this pattern: one comma-separated line, each of five fields converted with CInt
                ' into indices 1 to 5 of a form-level array.
                Dim arrIncomingPSLThresholdData() As String = Split(strReadFromPSLFile, ",")
                intPSLDownThresholds(1) = CInt(arrIncomingPSLThresholdData(0))
                intPSLDownThresholds(2) = CInt(arrIncomingPSLThresholdData(1))
                intPSLDownThresholds(3) = CInt(arrIncomingPSLThresholdData(2))
                intPSLDownThresholds(4) = CInt(arrIncomingPSLThresholdData(3))
                intPSLDownThresholds(5) = CInt(arrIncomingPSLThresholdData(4))
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                Dim arrIncomingUpThresholdData() As String = Split(strReadFromPSLFile, ",")
                intPSLUpThresholds(1) = CInt(arrIncomingUpThresholdData(0))
                intPSLUpThresholds(2) = CInt(arrIncomingUpThresholdData(1))
                intPSLUpThresholds(3) = CInt(arrIncomingUpThresholdData(2))
                intPSLUpThresholds(4) = CInt(arrIncomingUpThresholdData(3))
                intPSLUpThresholds(5) = CInt(arrIncomingUpThresholdData(4))
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                booPSLTTLOutputsEnabled = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                booPSLLEDOuputsEnabled = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                booExitStartTabeFileAndOutputStart = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                intHIDDebounceWindow = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                Dim arrIncomingHIDCharsToOutputData() As String = Split(strReadFromPSLFile, ",")
                ' The keyboard characters are stored untrimmed. Trim is applied only when they are
                ' written out, so spaces around the commas survive in the fields.
                strPSLHIDCharsToOutput(1) = arrIncomingHIDCharsToOutputData(0)
                strPSLHIDCharsToOutput(2) = arrIncomingHIDCharsToOutputData(1)
                strPSLHIDCharsToOutput(3) = arrIncomingHIDCharsToOutputData(2)
                strPSLHIDCharsToOutput(4) = arrIncomingHIDCharsToOutputData(3)
                strPSLHIDCharsToOutput(5) = arrIncomingHIDCharsToOutputData(4)
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                booPSLTTLEventMarkersToHIDEnabled = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                Dim arrIncomingHIDCharsToOutputForTTLData() As String = Split(strReadFromPSLFile, ",")
                ' The TTL marker line needs only two fields, one per TTL input.
                strPSLHIDEventMarkCharsToOutput(1) = arrIncomingHIDCharsToOutputForTTLData(0)
                strPSLHIDEventMarkCharsToOutput(2) = arrIncomingHIDCharsToOutputForTTLData(1)
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                intPSLCalibrationWeight = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                Dim arrIncomingTAREData() As String = Split(strReadFromPSLFile, ",")
                intPSLTAREValues(1) = CInt(arrIncomingTAREData(0))
                intPSLTAREValues(2) = CInt(arrIncomingTAREData(1))
                intPSLTAREValues(3) = CInt(arrIncomingTAREData(2))
                intPSLTAREValues(4) = CInt(arrIncomingTAREData(3))
                intPSLTAREValues(5) = CInt(arrIncomingTAREData(4))
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                strReadFromPSLFile = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                Dim arrIncomingCalibrationData() As String = Split(strReadFromPSLFile, ",")
                intPSLCalibrationValues(1) = CInt(arrIncomingCalibrationData(0))
                intPSLCalibrationValues(2) = CInt(arrIncomingCalibrationData(1))
                intPSLCalibrationValues(3) = CInt(arrIncomingCalibrationData(2))
                intPSLCalibrationValues(4) = CInt(arrIncomingCalibrationData(3))
                intPSLCalibrationValues(5) = CInt(arrIncomingCalibrationData(4))

                'Write out first 2 lines here
                strExperimentFileLineToWriteToFile = "[Model]" & vbNewLine & strExperimentFileHeaderLine1Value
                ' A value joined with vbNewLine writes its bracketed label and its value as two
                ' separate lines. Lists are rejoined with ", " in the same order they were read.
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Buttons Installed]"
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "" & arrButtonsInstalled(1) & ", " & arrButtonsInstalled(2) & ", " & arrButtonsInstalled(3) & ", " & arrButtonsInstalled(4) & ", " & arrButtonsInstalled(5)
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)

                strExperimentFileLineToWriteToFile = "[Firmware]" & vbNewLine & strPSLFirmwareVersion
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Serial Speed]" & vbNewLine & intSerialSpeed
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Stream Constantly]" & vbNewLine & booPSLConstantlyStreamEnabled
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Stream When Threshold Reached]" & vbNewLine & booPSLStreamOnlyWhenThresholdReachedEnabled
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Button Down Thresholds]"
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "" & intPSLDownThresholds(1) & ", " & intPSLDownThresholds(2) & ", " & intPSLDownThresholds(3) & ", " & intPSLDownThresholds(4) & ", " & intPSLDownThresholds(5)
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Button Up Thresholds]"
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "" & intPSLUpThresholds(1) & ", " & intPSLUpThresholds(2) & ", " & intPSLUpThresholds(3) & ", " & intPSLUpThresholds(4) & ", " & intPSLUpThresholds(5)
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[TTL Event Mark When Threshold Reached]" & vbNewLine & booPSLTTLOutputsEnabled
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Individual LEDS On When Threshold Reached]" & vbNewLine & booPSLLEDOuputsEnabled
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Type Keystroke When Button Threshold Reached]" & vbNewLine & "NOT SURE WHAT VATIABLE?"
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Keyboard Characters Debouncing Window]" & vbNewLine & intHIDDebounceWindow
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Keyboard Characters To Type When Button Threshold Reached]"
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "" & Trim(strPSLHIDCharsToOutput(1)) & ", " & Trim(strPSLHIDCharsToOutput(2)) & ", " & Trim(strPSLHIDCharsToOutput(3)) & ", " & Trim(strPSLHIDCharsToOutput(4)) & ", " & Trim(strPSLHIDCharsToOutput(5))
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Type Keystroke For TTL Ins]" & vbNewLine & booPSLTTLEventMarkersToHIDEnabled
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Keyboard Characters To Type When TTL In Onset]"
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "" & Trim(strPSLHIDEventMarkCharsToOutput(1)) & ", " & Trim(strPSLHIDEventMarkCharsToOutput(2))
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Calibration Weight]" & vbNewLine & intPSLCalibrationWeight
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Tare Values For Each Button]"
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "" & intPSLTAREValues(1) & ", " & intPSLTAREValues(2) & ", " & intPSLTAREValues(3) & ", " & intPSLTAREValues(4) & ", " & intPSLTAREValues(5)
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "[Calibration Values For Each Button]"
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                strExperimentFileLineToWriteToFile = "" & intPSLCalibrationValues(1) & ", " & intPSLCalibrationValues(2) & ", " & intPSLCalibrationValues(3) & ", " & intPSLCalibrationValues(4) & ", " & intPSLCalibrationValues(5)
                swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)
                ' "[START]" separates the rewritten settings from the data section, and "[END]"
                ' closes that section after the loop.
                swTabDelimitedExperimentDataStreamWriter.WriteLine("[START]")

                'Add tab spaced header
                swTabDelimitedExperimentDataStreamWriter.WriteLine("JALROTEC PSURP Raw Data" & vbTab & "PC RTC" & vbTab & "Elapsed Windows HPC (mS)" & vbTab & "B1 Force" & vbTab & "B2 Force" & vbTab & "B3 Force" & vbTab & "B4 Force" & vbTab & "B5 Force" & vbTab & "TTL in 1" & vbTab & "TTL in 2" & vbTab & "Exp Gen Row" & vbTab & "First Key Down RTC (Exp Gen)" & vbTab & "Exp Gen Row" & vbTab & "All Keys Up RTC (Exp Gen)")

                ' This first line after the header is read here but never converted, because the
                ' loop reads again before decoding. Suppose the lines are X, R1, R2, then "[END]".
                ' The passes set the counter to 1 (R1 written), 2 (R2 written) and 3 (reads
                ' "[END]", nothing written). That is why the status shows counter minus one, here
                ' 2.
                strReadAsString = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()

                ' A literal "[END]" line or the end of the stream stops the loop.
                While strReadAsString IsNot Nothing AndAlso strReadAsString <> "[END]"
                    lngPSLFileLineCounter = lngPSLFileLineCounter + 1

                    strReadAsString = srPSURPPressureSensitiveLogFileStreamReader.ReadLine()
                    'Convert 71base to binary weight
                    If strReadAsString IsNot Nothing AndAlso strReadAsString <> "[END]" Then
                        ' Field 3 is fixed-width. Character pairs 1-2, 3-4, 5-6, 7-8 and 9-10 hold
                        ' buttons 1 to 5, and character 11 holds the TTL state. ToWeight converts
                        ' each pair, then B1 and B2 are multiplied by 5, B3 and B4 by 10, and B5
                        ' is left as returned.
                        arrReadFromPSLFile = Split(strReadAsString, ",")
                        'convert base71 to binary

                        strBase71B1 = Mid(arrReadFromPSLFile(3), 1, 2)
                        intBase10B1 = ToWeight(strBase71B1)
                        ' The force values are form-level fields, so each one is overwritten on
                        ' every row.
                        intBase10B1 = intBase10B1 * (5)
                        strBase71B2 = Mid(arrReadFromPSLFile(3), 3, 2)
                        intBase10B2 = ToWeight(strBase71B2)
                        intBase10B2 = intBase10B2 * (5)
                        strBase71B3 = Mid(arrReadFromPSLFile(3), 5, 2)
                        intBase10B3 = ToWeight(strBase71B3)
                        intBase10B3 = intBase10B3 * (10)
                        strBase71B4 = Mid(arrReadFromPSLFile(3), 7, 2)
                        intBase10B4 = ToWeight(strBase71B4)
                        intBase10B4 = intBase10B4 * (10)
                        strBase71B5 = Mid(arrReadFromPSLFile(3), 9, 2)
                        intBase10B5 = ToWeight(strBase71B5)

                        ' The digit packs two bits: "0" gives 0,0, "1" gives 1,0, "2" gives 0,1
                        ' and "3" gives 1,1. Any other character leaves both values as the
                        ' previous row set them, or zero before the first match.
                        Select Case Mid(arrReadFromPSLFile(3), 11, 1)
                            Case "0"
                                intBinaryMultiway1 = 0
                                intBinaryMultiway2 = 0
                            Case "1"
                                intBinaryMultiway1 = 1
                                intBinaryMultiway2 = 0
                            Case "2"
                                intBinaryMultiway1 = 0
                                intBinaryMultiway2 = 1
                            Case "3"
                                intBinaryMultiway1 = 1
                                intBinaryMultiway2 = 1
                        End Select

                        ' The whole raw line goes in the first column, followed by fields 1 and 2
                        ' of the split line, the five scaled forces and the two TTL bits.
                        strExperimentFileLineToWriteToFile = strReadAsString & vbTab & arrReadFromPSLFile(1) & vbTab & arrReadFromPSLFile(2) & vbTab & intBase10B1 & vbTab & intBase10B2 & vbTab & intBase10B3 & vbTab & intBase10B4 & vbTab & intBase10B5 & vbTab & intBinaryMultiway1 & vbTab & intBinaryMultiway2
                        swTabDelimitedExperimentDataStreamWriter.WriteLine(strExperimentFileLineToWriteToFile)

                        ' Passes the running line count and the estimate made from the file
                        ' length. The estimate rounds: a file of 5,514 bytes gives (5514 - 814) /
                        ' 53 = 88.68, stored as 89.
                        Call MainProgressBar(lngPSLFileLineCounter, lngPredeterminedDataFileLength)

                    End If
                End While

                'Write the last line [END]
                swTabDelimitedExperimentDataStreamWriter.WriteLine("[END]")

                Finally
                'Clean everything up
                srPSURPPressureSensitiveLogFileStreamReader.Close()
                ' The reader is closed first because only it holds the input file.
                srPSURPPressureSensitiveLogFileStreamReader.Dispose()
                ' Closing the writer flushes its buffered text into the file stream; closing the
                ' stream first would lose whatever was still buffered. The writer's Close also
                ' closes the stream, so the next Close has nothing left to do.
                swTabDelimitedExperimentDataStreamWriter.Close()
                fsTabDelimitedExperimentDataFileStream.Close()
                End Try

                '********** Whooohoo done. We converted *****************

                lblStatusUpdate.Text = "Converted " & (lngPSLFileLineCounter - 1) & " samples"
                ' The bar is forced to full because the row estimate may not match the real number
                ' of rows.
                prgProgressBar.Value = 100
                prgProgressBar.Invalidate()
                System.Windows.Forms.Application.DoEvents()
                tmrHideProgressBar.Enabled = True
                ShowCursor()

            End If

        End If

        ' The wait and both follow-up routines run on every path that finishes without an
        ' exception, including when either dialog was cancelled.
        Wait(2000)
        Call NEW_ExpGen_Timelockfile()
        Call NEW_ExpGen_Timelockfile_Pass2()

    End Sub

    Private Sub ConvertPSLFileToTABFiletxtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertPSLFileToTABFiletxtToolStripMenuItem.Click
        ' The check reads another form's text box, so converting requires an Experiment Data CSV
        ' to be loaded there first.
        If frmExpGenDataMDI.txtCSVFilename.Text = "" Then
            ' The box shows OK and Cancel, but the result is not read, so either button leads to
            ' Exit Sub.
            MessageBox.Show("Please load an Experiment Data CSV file before attempting to timelock to a PSL file.", "Timelock Experiment Data to PSURP Log File", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
            Exit Sub
        Else
            'Go data
            Call NEW_TimelockFile()
        End If
    End Sub

End Class
End Namespace
