' Loads comma-separated data files into spreadsheet grids on two child forms and reports progress
' on this main form. MainProgressBar turns a count into a whole percentage and snaps the bar to 5%
' steps, skipping work when the percentage has not changed. Load_Data reads a file line by line
' until an "[END]" line or end of file, fills four columns per line, and expands the digit string
' in the fifth field into letter flags. Load_Exp_Gen_Data uses the first CSV line as column
' headers, loads the remaining lines one column to the right, then rebuilds a timestamp into
' column 0. All three share the status label, progress bar, hide timer, cursor helpers and
' form-level reader and counter fields.
Imports System.IO

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmTimeLockMDI
    Inherits System.Windows.Forms.Form

#Region "ProgressBar for PSL and Log"
    ''' <summary>
    ''' Both parameters are untyped, so the comparisons and division below are late-bound; a zero
    ''' for either argument skips all work, which also keeps the division from dividing by zero.
    ''' </summary>
    Public Sub MainProgressBar(ByVal lngProgressValue, ByVal lngProgressOutOf)
        Try
            If lngProgressValue <> 0 And lngProgressOutOf <> 0 Then
                ' Int truncates toward zero, e.g. 37 of 200 gives 18.5, stored as 18, which falls
                ' in the 16 To 20 case and shows 20.
                intProgressPercentage = Int((lngProgressValue / lngProgressOutOf) * 100)
                ' The last drawn percentage is kept in a form-level field, so repeated calls with
                ' the same whole percent return at once; a new percent inside the same 5% band
                ' still redraws and refreshes RAM/CPU usage.
                If intProgressPercentageLastVal = intProgressPercentage Then
                    'No need to update progress bar - already covered
                Else
                    'Only refresh the progress bar every 5%
                    If intProgressPercentage <= 100 Then
                        ' Each band displays its upper bound, so any reported progress from 0 to 5
                        ' percent already shows 5.
                        Select Case intProgressPercentage
                            Case 0 To 5
                                prgProgressBar.Value = 5
                                UpdateRAMCPUUsage()
                            Case 6 To 10
                                prgProgressBar.Value = 10
                                UpdateRAMCPUUsage()
                            Case 11 To 15
                                prgProgressBar.Value = 15
                                UpdateRAMCPUUsage()
                            Case 16 To 20
                                prgProgressBar.Value = 20
                                UpdateRAMCPUUsage()
                            Case 21 To 25
                                prgProgressBar.Value = 25
                                UpdateRAMCPUUsage()
                            Case 26 To 30
                                prgProgressBar.Value = 30
                                UpdateRAMCPUUsage()
                            Case 31 To 35
                                prgProgressBar.Value = 35
                                UpdateRAMCPUUsage()
                            Case 36 To 40
                                prgProgressBar.Value = 40
                                UpdateRAMCPUUsage()
                            Case 41 To 45
                                prgProgressBar.Value = 45
                                UpdateRAMCPUUsage()
                            Case 46 To 50
                                prgProgressBar.Value = 50
                                UpdateRAMCPUUsage()
                            Case 51 To 55
                                prgProgressBar.Value = 55
                                UpdateRAMCPUUsage()
                            Case 56 To 60
                                prgProgressBar.Value = 60
                                UpdateRAMCPUUsage()
                            Case 61 To 65
                                prgProgressBar.Value = 65
                                UpdateRAMCPUUsage()
                            Case 66 To 70
                                prgProgressBar.Value = 70
                                UpdateRAMCPUUsage()
                            Case 71 To 75
                                prgProgressBar.Value = 75
                                UpdateRAMCPUUsage()
                            Case 76 To 80
                                prgProgressBar.Value = 80
                                UpdateRAMCPUUsage()
                            Case 81 To 85
                                prgProgressBar.Value = 85
                                UpdateRAMCPUUsage()
                            Case 86 To 90
                                prgProgressBar.Value = 90
                                UpdateRAMCPUUsage()
                            Case 91 To 95
                                prgProgressBar.Value = 95
                                UpdateRAMCPUUsage()
                            Case 96 To 100
                                prgProgressBar.Value = 100
                                UpdateRAMCPUUsage()
                        End Select
                        intProgressPercentageLastVal = intProgressPercentage
                        prgProgressBar.Invalidate()
                        ' DoEvents lets the form repaint and handle input during long loading
                        ' loops, so other event handlers can run before this call returns.
                        Application.DoEvents()
                    End If
                End If
            End If
        Catch ex As Exception
            ' The button the user picks is not read; the status label, bar and hide timer are
            ' reset the same way whatever is chosen.
            MessageBox.Show("An error has occured." & vbCrLf & vbCrLf & "Error message:" & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.StackTrace & vbCrLf, "Timelock Experiment Data to PSURP Log File", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
            ShowCursor()
            lblStatusUpdate.Text = "Ready"
            lblStatusUpdate.Invalidate()
            prgProgressBar.Value = 0
            prgProgressBar.Invalidate()
            tmrHideProgressBar.Enabled = True
        End Try
    End Sub
#End Region
    Sub Load_Data()
        'Loads record directly into visible spreadsheet for viewing or changing

        Dim dblTemporaryValue As Double
        Dim lngPSLFileLength As Long
        Dim lngPSLFileRecLength, lngPSLFileRecs As Long

        frmTPadDataMDI.fpTPadData.Sheets(0).Rows.Clear()

        ShowWaitCursor()

        lblStatusUpdate.Text = "Loading..."

        lngPSLFileLineCounter = 0

        ' The file size is used only to estimate how many grid rows to preallocate.
        Dim inFo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(frmTPadDataMDI.txtPSLFilename.Text)
        Dim as_long As Int64 = inFo.Length

        lngPSLFileLength = as_long
        lngPSLFileRecLength = 79
        ' Dividing gives a Double that VB rounds into the Long, e.g. a 7,907-byte file gives (7907
        ' - 7) / 79 = 100 estimated records.
        lngPSLFileRecs = (lngPSLFileLength - 7) / lngPSLFileRecLength

        ' The reader is a form-level field opened outside the Try, so the Finally below only
        ' closes it once opening has succeeded.
        filPSLFile = My.Computer.FileSystem.OpenTextFileReader(frmTPadDataMDI.txtPSLFilename.Text)
        Try
        ' This first line is never written to the sheet, because each loop pass reads a new line
        ' before loading; the loop stops immediately if this line is "[END]".
        strPSLTemp = filPSLFile.ReadLine()
        lngPSLFileLineCounter = 0
        ' Rows are preallocated as the estimate plus a 1000-row margin, so files slightly longer
        ' than estimated still fit; the unused rows are removed after the loop.
        frmTPadDataMDI.fpTPadData.Sheets(0).Rows.Count = lngPSLFileRecs + 1000
        Do Until strPSLTemp = "[END]"
            ' The counter is raised before the read, so the line read on pass N goes to row N - 1
            ' and the first data line lands in row 0.
            lngPSLFileLineCounter = lngPSLFileLineCounter + 1

            If lngPSLFileLineCounter > 1500000 Then
                MessageBox.Show("File truncated to first 1,500,000 samples." & vbCrLf & vbCrLf & "Consider splitting the TPE file into multiple parts.", "TPE File Truncated", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                Exit Do
            End If

            strPSLTemp = filPSLFile.ReadLine
            ' A file with no "[END]" line ends here when ReadLine returns Nothing at end of file.
            If strPSLTemp Is Nothing Then Exit Do

            If strPSLTemp = "[END]" Then
                'Do Nothing

            Else
                'Load line into spreadsheet
                Dim PSLIn() As String
                ' Fields are used from index 1 on; PSLIn(0) is not loaded, and field 4 must hold
                ' at least 14 numeric characters or CDbl throws and the load ends through the
                ' Catch below.
                PSLIn = Split(strPSLTemp, ",")

                'Load each data value into a spreadsheet column
                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 0).Value = PSLIn(1)
                dblTemporaryValue = CDbl(PSLIn(2))
                ' The value is stored as formatted text with three decimals, e.g. 2.5 becomes
                ' "2.500".
                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 1).Value = FormatNumber(dblTemporaryValue, 3)
                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 2).Value = PSLIn(3)
                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 3).Value = PSLIn(4)
                'Load digital values into seperate columns
                If CDbl(Mid(PSLIn(4), 1, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 4).Value = "a"
                End If
                If CDbl(Mid(PSLIn(4), 2, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 5).Value = "b"
                End If
                If CDbl(Mid(PSLIn(4), 3, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 6).Value = "c"
                End If
                If CDbl(Mid(PSLIn(4), 4, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 7).Value = "d"
                End If
                If CDbl(Mid(PSLIn(4), 5, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 8).Value = "e"
                End If
                If CDbl(Mid(PSLIn(4), 6, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 9).Value = "f"
                End If
                If CDbl(Mid(PSLIn(4), 7, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 10).Value = "g"
                End If
                If CDbl(Mid(PSLIn(4), 8, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 11).Value = "h"
                End If
                If CDbl(Mid(PSLIn(4), 9, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 12).Value = "i"
                End If
                If CDbl(Mid(PSLIn(4), 10, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 13).Value = "j"
                End If
                If CDbl(Mid(PSLIn(4), 11, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 14).Value = "k"
                End If
                If CDbl(Mid(PSLIn(4), 12, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 15).Value = "l"
                End If
                If CDbl(Mid(PSLIn(4), 13, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 16).Value = "m"
                End If
                If CDbl(Mid(PSLIn(4), 14, 1)) = 1 Then
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngPSLFileLineCounter - 1, 17).Value = "n"
                End If
            End If
        Loop
        ' The pass that ends the loop, whether on "[END]", end of file or the cap, counted one
        ' line too many, e.g. three data lines then "[END]" leave the counter at 4, corrected to
        ' 3.
        lngPSLFileLineCounter = lngPSLFileLineCounter - 1
        Catch ex As Exception
            ShowCursor()
            ' Throw rethrows the same exception after the cursor is restored; Finally still closes
            ' the reader, but the status label and progress bar are not reset on this path.
            Throw
        Finally
            filPSLFile.Close()
            filPSLFile.Dispose()
        End Try
        ' Unused preallocated rows are cut from the first empty row on, e.g. an estimate of 100
        ' gives 1100 rows, and 98 loaded lines remove 1002 rows starting at row 98.
        frmTPadDataMDI.fpTPadData.Sheets(0).RemoveRows(lngPSLFileLineCounter, (lngPSLFileRecs + 1000) - lngPSLFileLineCounter)
        lblStatusUpdate.Text = "Loaded " & lngPSLFileLineCounter & " samples"
        prgProgressBar.Value = 100
        prgProgressBar.Invalidate()
        Application.DoEvents()
        tmrHideProgressBar.Enabled = True
        ShowCursor()

    End Sub
    Sub Load_Data_OLD()

    End Sub
    ''' <summary>
    ''' No Try surrounds this load, so an exception leaves the reader open and the wait cursor
    ''' showing.
    ''' </summary>
    Sub Load_Exp_Gen_Data()
        ShowWaitCursor()
        Dim counter As Integer
        Dim intTemp As Integer
        Dim strData() As String
        Dim strPCTimeTemp As String
        Dim strTemp2 As String
        frmExpGenDataMDI.fpExpGenData.Sheets(0).Rows.Clear()

        intCSVFileLineCounter = 0

        filCSVFile = My.Computer.FileSystem.OpenTextFileReader(frmExpGenDataMDI.txtCSVFilename.Text)
        strCSVTemp = filCSVFile.ReadLine()

        strData = Split(strCSVTemp, ",")
        ' With Split's zero-based array this is the header field count minus one, e.g. "a,b,c"
        ' gives 2.
        intTemp = (UBound(strData) - LBound(strData))
        ' One column per header field plus a leading column for the rebuilt timestamp is added, so
        ' "a,b,c" gives columns 0 to 3, each 125 wide.
        For counter = 0 To intTemp + 1
            frmExpGenDataMDI.fpExpGenData.Sheets(0).AddColumns(counter, 1)
            frmExpGenDataMDI.fpExpGenData.Sheets(0).Columns(counter).Width = 125
        Next

        frmExpGenDataMDI.fpExpGenData.Sheets(0).ColumnHeader.Cells(0, 0).Text = "PC RTC"

        For counter = 0 To intTemp
            If strData(counter).Length > 0 Then
                ' Header field k is shown in column k + 1 beside the "PC RTC" column; an empty
                ' name is shown as a single space.
                frmExpGenDataMDI.fpExpGenData.Sheets(0).ColumnHeader.Cells(0, counter + 1).Text = "" & strData(counter)
            Else
                frmExpGenDataMDI.fpExpGenData.Sheets(0).ColumnHeader.Cells(0, counter + 1).Text = " "
            End If
        Next


        strCSVTemp = filCSVFile.ReadLine()

        Do Until strCSVTemp Is Nothing

            strData = Split(strCSVTemp, ",")
            ' The extra minus one drops each line's last field, e.g. "1,2,3," copies 1, 2 and 3
            ' and skips the empty field after the trailing comma.
            intTemp = (UBound(strData) - LBound(strData)) - 1
            ' Each line appends one row at the current counter, so rows keep file order starting
            ' at row 0.
            frmExpGenDataMDI.fpExpGenData.Sheets(0).AddRows(intCSVFileLineCounter, 1)
            For counter = 0 To intTemp
                frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(intCSVFileLineCounter, counter + 1).Value = strData(counter)
            Next

            intCSVFileLineCounter = intCSVFileLineCounter + 1

            strCSVTemp = filCSVFile.ReadLine()

        Loop

        filCSVFile.Close()
        filCSVFile.Dispose()
        'Convert TPAD time in [PC RTC] to PC clock time to allow DGAD PSU timimgs to be imported
        For counter = 0 To intCSVFileLineCounter - 2
            strPCTimeTemp = ""


            ' Column 6 is read as "DD/MM/YYYY hh:mm:ss" by position: characters 7-10, 4-5, 1-2 and
            ' 12-19 are rearranged into "YYYY/MM/DD hh:mm:ss." for the first part of the
            ' timestamp.
            strPCTimeTemp = Mid(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(counter, 6).Value, 7, 4) & "/"
            strPCTimeTemp = strPCTimeTemp & Mid(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(counter, 6).Value, 4, 2) & "/"
            strPCTimeTemp = strPCTimeTemp & Mid(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(counter, 6).Value, 1, 2) & " "
            strPCTimeTemp = strPCTimeTemp & Mid(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(counter, 6).Value, 12, 8) & "."


            strTemp2 = frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(counter, 4).Value
            ' The last three characters of column 4 become the fractional part, e.g. a value
            ' ending "123" completes the timestamp with ".123".
            strPCTimeTemp = strPCTimeTemp & Mid(strTemp2, strTemp2.Length - 2, 3)
            frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(counter, 0).Value = strPCTimeTemp
        Next

        ShowCursor()
    End Sub
End Class
End Namespace
