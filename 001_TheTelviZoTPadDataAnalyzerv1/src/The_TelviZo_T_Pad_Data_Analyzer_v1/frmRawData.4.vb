' Sets up the raw-data grid columns for the chosen interface type, splits loaded text into
' ordinary and TTLe raw lines for analysis, and writes the two raw-data sheets back out to a text
' file. The loaders fill the shared arrays strRawData and strRawDataTTLe from index 1, and
' intLineCounter and intLineCounterTTLe hold how many lines each array holds. The loaders then
' pass control to an analysis routine. The export merges the rows of the fpRawData and
' fpRawDataTTL sheets in order of their elapsed-time column, so the file interleaves both kinds of
' line by time. The work updates frmMain's status bar and calls Application.DoEvents so the forms
' repaint during long steps. Option Strict Off lets grid cell values be assigned directly to
' String and Long variables.
Option Strict Off
Option Explicit On

Imports System.IO

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmRawData
    Inherits System.Windows.Forms.Form

#Region "Imports"
#End Region


#Region "Subs"
    ''' <summary>
    ''' Rebuilds the column layout of sprRawData, and for the ELITE type also sprRawDataTTL, to
    ''' match strInterfaceType. Each grid gets one narrow, centred column per line, named L1, L2 and
    ''' so on. Four right-aligned timing columns follow the line columns, and no column can be
    ''' sorted. If strInterfaceType matches none of the three branches, both grids are left exactly
    ''' as they were.
    ''' </summary>
    Public Sub Relabel_Raw_Data_For_JALROTEC_Type_ORIGINAL()
        Dim intIncrementer As Integer
        Dim strLabel As String
        Dim i As Integer


        ' ELITE is the only branch that also rebuilds the TTLe grid. The PRO/ENTRY and mBBTKv2
        ' branches change sprRawData only.
        If strInterfaceType = "BBTKv2ELITE" Then
            ' Raw data

            sprRawData.Columns.Clear()

            ' There are twenty line columns, indices 0 to 19. The If chain maps each index to its
            ' header text, and an index with no match would keep the empty label set just below.
            For i = 0 To 19
                strLabel = ""
                If i = 0 Then
                    strLabel = "B1 HH FP"
                End If
                If i = 1 Then
                    strLabel = "B2 HH FP"
                End If
                If i = 2 Then
                    strLabel = "B3 HH FP"
                End If
                If i = 3 Then
                    strLabel = "B4 HH FP"
                End If
                If i = 4 Then
                    strLabel = "B5 HH FP"
                End If
                If i = 5 Then
                    strLabel = "B6 HH FP"
                End If
                If i = 6 Then
                    strLabel = "B7 HH FP"
                End If
                If i = 7 Then
                    strLabel = "B8 HH FP"
                End If
                If i = 8 Then
                    strLabel = "B9 HH FP"
                End If
                If i = 9 Then
                    strLabel = "B10 HH FP"
                End If
                If i = 10 Then
                    strLabel = "Opto 1"
                End If
                If i = 11 Then
                    strLabel = "Opto 2"
                End If
                If i = 12 Then
                    strLabel = "Voice K"
                End If
                If i = 13 Then
                    strLabel = "TTL in"
                End If
                If i = 14 Then
                    strLabel = "TTL in"
                End If
                If i = 15 Then
                    strLabel = "N/A"
                End If
                If i = 16 Then
                    strLabel = "N/A"
                End If
                If i = 17 Then
                    strLabel = "N/A"
                End If
                If i = 18 Then
                    strLabel = "N/A"
                End If
                If i = 19 Then
                    strLabel = "N/A"
                End If
                ' The + binds tighter than &, so i = 0 gives the column name "L1" and i = 19 gives
                ' "L20".
                sprRawData.Columns.Add("L" & i + 1, strLabel)
            Next i
            ' The timing columns are added after the twenty line columns, so they land at indices
            ' 20 to 23. The hard-coded indices below depend on exactly twenty line columns coming
            ' first.
            sprRawData.Columns.Add("ElapseduS", "Elapsed uS")
            sprRawData.Columns.Add("ActiveuS", "Active uS")
            sprRawData.Columns.Add("ElapsedmS", "Elapsed mS")
            sprRawData.Columns.Add("ActivemS", "Active mS")

            ' The timing columns are right-aligned so numbers of different lengths line up by
            ' their last digit.
            sprRawData.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawData.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawData.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawData.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' 0 To 23 covers every column, twenty line columns plus four timing columns, so none
            ' of them can be clicked to re-sort the rows.
            For intIncrementer = 0 To 23
                sprRawData.Columns.Item(intIncrementer).SortMode = DataGridViewColumnSortMode.NotSortable
            Next intIncrementer
            ' The row headers are widened to 100 pixels and right-aligned.
            sprRawData.RowHeadersWidth = 100
            sprRawData.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Only the line columns are narrowed to 25 pixels and centred. The timing columns keep
            ' the grid's default width.
            For intIncrementer = 0 To 19
                sprRawData.Columns.Item(intIncrementer).Width = 25
                sprRawData.Columns.Item(intIncrementer).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next intIncrementer


            ' TTLe data

            sprRawDataTTL.Columns.Clear()

            ' The TTLe grid has sixteen line columns. The first eight are inputs counting down
            ' from 8 to 1, then eight outputs counting down the same way, so index 0 is input 8
            ' and index 15 is output 1.
            For i = 0 To 15
                strLabel = ""
                If i = 0 Then
                    strLabel = "TTLe In 8"
                End If
                If i = 1 Then
                    strLabel = "TTLe In 7"
                End If
                If i = 2 Then
                    strLabel = "TTLe In 6"
                End If
                If i = 3 Then
                    strLabel = "TTLe In 5"
                End If
                If i = 4 Then
                    strLabel = "TTLe In 4"
                End If
                If i = 5 Then
                    strLabel = "TTLe In 3"
                End If
                If i = 6 Then
                    strLabel = "TTLe In 2"
                End If
                If i = 7 Then
                    strLabel = "TTLe In 1"
                End If
                If i = 8 Then
                    strLabel = "TTLe Out 8"
                End If
                If i = 9 Then
                    strLabel = "TTLe Out 7"
                End If
                If i = 10 Then
                    strLabel = "TTLe Out 6"
                End If
                If i = 11 Then
                    strLabel = "TTLe Out 5"
                End If
                If i = 12 Then
                    strLabel = "TTLe Out 4"
                End If
                If i = 13 Then
                    strLabel = "TTLe Out 3"
                End If
                If i = 14 Then
                    strLabel = "TTLe Out 2"
                End If
                If i = 15 Then
                    strLabel = "TTLe Out 1"
                End If
                sprRawDataTTL.Columns.Add("L" & i + 1, strLabel)
            Next i
            ' Here the timing columns land at indices 16 to 19, which is why the alignment below
            ' uses those indices rather than 20 to 23.
            sprRawDataTTL.Columns.Add("ElapseduS", "Elapsed uS")
            sprRawDataTTL.Columns.Add("ActiveuS", "Active uS")
            sprRawDataTTL.Columns.Add("ElapsedmS", "Elapsed mS")
            sprRawDataTTL.Columns.Add("ActivemS", "Active mS")

            sprRawDataTTL.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawDataTTL.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawDataTTL.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawDataTTL.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' 0 To 19 covers all twenty columns of the TTLe grid: sixteen line columns plus four
            ' timing columns.
            For intIncrementer = 0 To 19
                sprRawDataTTL.Columns.Item(intIncrementer).SortMode = DataGridViewColumnSortMode.NotSortable
            Next intIncrementer

            sprRawDataTTL.RowHeadersWidth = 100
            sprRawDataTTL.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            For intIncrementer = 0 To 15
                sprRawDataTTL.Columns.Item(intIncrementer).Width = 25
                sprRawDataTTL.Columns.Item(intIncrementer).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next intIncrementer
        End If

        ' PRO and ENTRY get the same raw-grid labels and layout as ELITE. sprRawDataTTL is not
        ' cleared here, so it keeps whatever columns it already had.
        If strInterfaceType = "BBTKv2PRO" Or strInterfaceType = "BBTKv2ENTRY" Then
            ' Raw data

            sprRawData.Columns.Clear()

            For i = 0 To 19
                strLabel = ""
                If i = 0 Then
                    strLabel = "B1 HH FP"
                End If
                If i = 1 Then
                    strLabel = "B2 HH FP"
                End If
                If i = 2 Then
                    strLabel = "B3 HH FP"
                End If
                If i = 3 Then
                    strLabel = "B4 HH FP"
                End If
                If i = 4 Then
                    strLabel = "B5 HH FP"
                End If
                If i = 5 Then
                    strLabel = "B6 HH FP"
                End If
                If i = 6 Then
                    strLabel = "B7 HH FP"
                End If
                If i = 7 Then
                    strLabel = "B8 HH FP"
                End If
                If i = 8 Then
                    strLabel = "B9 HH FP"
                End If
                If i = 9 Then
                    strLabel = "B10 HH FP"
                End If
                If i = 10 Then
                    strLabel = "Opto 1"
                End If
                If i = 11 Then
                    strLabel = "Opto 2"
                End If
                If i = 12 Then
                    strLabel = "Voice K"
                End If
                If i = 13 Then
                    strLabel = "TTL in"
                End If
                If i = 14 Then
                    strLabel = "TTL in"
                End If
                If i = 15 Then
                    strLabel = "N/A"
                End If
                If i = 16 Then
                    strLabel = "N/A"
                End If
                If i = 17 Then
                    strLabel = "N/A"
                End If
                If i = 18 Then
                    strLabel = "N/A"
                End If
                If i = 19 Then
                    strLabel = "N/A"
                End If
                sprRawData.Columns.Add("L" & i + 1, strLabel)
            Next i
            sprRawData.Columns.Add("ElapseduS", "Elapsed uS")
            sprRawData.Columns.Add("ActiveuS", "Active uS")
            sprRawData.Columns.Add("ElapsedmS", "Elapsed mS")
            sprRawData.Columns.Add("ActivemS", "Active mS")

            sprRawData.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawData.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawData.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawData.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            For intIncrementer = 0 To 23
                sprRawData.Columns.Item(intIncrementer).SortMode = DataGridViewColumnSortMode.NotSortable
            Next intIncrementer
            sprRawData.RowHeadersWidth = 100
            sprRawData.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            For intIncrementer = 0 To 19
                sprRawData.Columns.Item(intIncrementer).Width = 25
                sprRawData.Columns.Item(intIncrementer).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next intIncrementer
        End If

        ' mBBTKv2 uses a different mapping. Indices 0 to 7 are Buttons 8 down to 1. The handheld,
        ' opto and TTL labels are spread over indices 8 to 15, and 16 to 19 are N/A. The layout
        ' steps after the labels are the same as in the other branches.
        If strInterfaceType = "mBBTKv2" Then
            ' Raw data

            sprRawData.Columns.Clear()

            For i = 0 To 19
                strLabel = ""
                If i = 0 Then
                    strLabel = "Button 8"
                End If
                If i = 1 Then
                    strLabel = "Button 7"
                End If
                If i = 2 Then
                    strLabel = "Button 6"
                End If
                If i = 3 Then
                    strLabel = "Button 5"
                End If
                If i = 4 Then
                    strLabel = "Button 4"
                End If
                If i = 5 Then
                    strLabel = "Button 3"
                End If
                If i = 6 Then
                    strLabel = "Button 2"
                End If
                If i = 7 Then
                    strLabel = "Button 1"
                End If
                If i = 8 Then
                    strLabel = "B7 HH FP"
                End If
                If i = 9 Then
                    strLabel = "B8 HH FP"
                End If
                If i = 10 Then
                    strLabel = "Opto 1"
                End If
                If i = 11 Then
                    strLabel = "Opto 2"
                End If
                If i = 12 Then
                    strLabel = "TTL in 4"
                End If
                If i = 13 Then
                    strLabel = "TTL in 3"
                End If
                If i = 14 Then
                    strLabel = "B9 HH FP"
                End If
                If i = 15 Then
                    strLabel = "B10 HH FP"
                End If
                If i = 16 Then
                    strLabel = "N/A"
                End If
                If i = 17 Then
                    strLabel = "N/A"
                End If
                If i = 18 Then
                    strLabel = "N/A"
                End If
                If i = 19 Then
                    strLabel = "N/A"
                End If
                sprRawData.Columns.Add("L" & i + 1, strLabel)
            Next i
            sprRawData.Columns.Add("ElapseduS", "Elapsed uS")
            sprRawData.Columns.Add("ActiveuS", "Active uS")
            sprRawData.Columns.Add("ElapsedmS", "Elapsed mS")
            sprRawData.Columns.Add("ActivemS", "Active mS")

            sprRawData.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawData.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawData.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            sprRawData.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            For intIncrementer = 0 To 23
                sprRawData.Columns.Item(intIncrementer).SortMode = DataGridViewColumnSortMode.NotSortable
            Next intIncrementer
            sprRawData.RowHeadersWidth = 100
            sprRawData.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            For intIncrementer = 0 To 19
                sprRawData.Columns.Item(intIncrementer).Width = 25
                sprRawData.Columns.Item(intIncrementer).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next intIncrementer
        End If
    End Sub

    ''' <summary>
    ''' Splits the text in strBuffer into lines and sorts each line into the raw or the TTLe array,
    ''' then runs Analyze_Raw_Data on the result. Unlike the ORIGINAL loader, it does not change
    ''' cursors or disable the main interface.
    ''' </summary>
    Public Sub Load_Raw_Data_From_Text()
        frmScopeNEW.ShowStats()
        ' Both counters are reset so a new load overwrites the arrays from index 1 instead of
        ' appending to the previous load.
        intLineCounter = 0
        intLineCounterTTLe = 0

        frmMain.ClearSpreadsheets()

        Dim strRawLines As String = strBuffer
        Dim intLineIndex As Integer
        Dim intLineCount As Integer
        Dim intTabLineIndex As Integer
        ' The text is split on line feed only. Each piece is trimmed of surrounding spaces before
        ' it is stored.
        Dim strEachRawLine() As String = strRawLines.Split(ControlChars.Lf)

        frmMain.lblStatusBarText.Text = "Parsing raw data"
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()

        ' Subtracting 1 from the upper bound drops the last piece. Example: "A" & Lf & "TB" & Lf
        ' splits into three pieces ("A", "TB", "") with upper bound 2, so the loop handles indices
        ' 0 and 1. If the text does not end in a line feed, its last line is dropped as well. An
        ' empty buffer gives upper bound 0, so the count is -1 and the loop does not run.
        intLineCount = strEachRawLine.GetUpperBound(0) - 1

        For intLineIndex = 0 To intLineCount
            ' InStr returns a 1-based position, or 0 when "T" is absent. So any line with a "T"
            ' anywhere in it goes to the TTLe array. The export below writes TTLe lines with a
            ' leading "TTLE", which this test routes back to the TTLe array.
            intTabLineIndex = InStr(strEachRawLine(intLineIndex), "T")

            If intTabLineIndex = 0 Then
                ' The counter is incremented before the store, so the array is filled from index
                ' 1. Afterwards the counter equals the number of lines stored. The array bound is
                ' not checked here.
                intLineCounter += 1 ' numeric array counter for ONLY real data
                strRawData(intLineCounter) = Trim(strEachRawLine(intLineIndex))
            Else
                intLineCounterTTLe += 1 ' numeric array counter for ONLY real data
                strRawDataTTLe(intLineCounterTTLe) = Trim(strEachRawLine(intLineIndex))
            End If

            ' Progress is reported as the current index against the last index the loop will
            ' reach.
            MainProgressBar(intLineIndex, intLineCount)

        Next intLineIndex

        ' Analysis runs only after every line has been stored and both counters are final.
        Analyze_Raw_Data()
    End Sub

    ''' <summary>
    ''' Asks for a file name and writes every row of the raw sheet and the TTLe sheet to that file,
    ''' one text line per row. When both sheets have rows, they are merged by elapsed time.
    ''' </summary>
    Public Sub Export_Raw_Data_From_Sheets()
        Dim strOutputLine As String
        Dim strByteData As String
        Dim intByteIndex As Integer
        Dim strWriteFileName As String
        Dim intRawRowCount As Integer
        Dim intRawTTLeRowCount As Integer
        Dim intRowCounter As Integer
        Dim intRowCounterTTLe As Integer
        Dim lngRawElapsed As Long
        Dim lngRawTTLeElapsed As Long
        Dim boolDone As Boolean

        Dim dlgExportRaw As New SaveFileDialog()

        Dim objRawWriter As StreamWriter

        Dim fs As FileStream

        ' Set the appropriate cursors

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmAnalysis.Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmScopeNEW.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' The main interface stays disabled during the export. The outer Finally restores all four
        ' cursors and re-enables the interface even if the dialog or the write throws, and the
        ' exception then passes on to the caller.
        frmMain.Disable_Main_Interface()

        Try
        ' With no current file name, the dialog opens in My Documents. Otherwise it opens in the
        ' folder of the current file.
        If Len(strRTLFilename) < 1 Then
            dlgExportRaw.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Else
            ' The folder is found by cutting the short name's length off the full path. Example:
            ' "C:\data\run1.rtl" (16 characters) less "run1.rtl" (8 characters) leaves the first 8
            ' characters, "C:\data\".
            dlgExportRaw.InitialDirectory = Microsoft.VisualBasic.Left(strRTLFilename, Len(strRTLFilename) - Len(strShortRTLFilename))
        End If

        dlgExportRaw.Filter = "Tab Delimited Files (*.txt)|*.txt|All Files (*.*)|*.*"

        If dlgExportRaw.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            strWriteFileName = dlgExportRaw.FileName

            frmMain.lblStatusBarText.Text = "Exporting..."
            frmMain.lblStatusBarText.Invalidate()
            Application.DoEvents()

            ' FileMode.Create replaces any existing file of the same name.
            fs = New FileStream(strWriteFileName, FileMode.Create, FileAccess.Write)

            objRawWriter = New StreamWriter(fs)
            ' The inner Finally closes the writer and then the stream whether or not the write
            ' succeeds.
            Try

            ' The row counts of the two sheets choose which of the three cases below runs. If both
            ' counts are 0, none runs and the file is left empty.
            intRawRowCount = fpRawData.Sheets(0).RowCount
            intRawTTLeRowCount = fpRawDataTTL.Sheets(0).RowCount

            intRowCounter = 0
            intRowCounterTTLe = 0

            ' Only raw rows exist. Each row becomes one line: cells 0 to 19 are trimmed and joined
            ' with no separator, then cell 20 is zero-padded to 12 characters, so "1234" becomes
            ' "000000001234". Cells after 20 are not written.
            If intRawRowCount > 0 And intRawTTLeRowCount = 0 Then
                ' boolDone is never set to True, so the loop ends only through the Exit Do once
                ' every row has been written.
                Do While boolDone = False
                    strOutputLine = ""
                    For intByteIndex = 0 To 20
                        strByteData = fpRawData.Sheets(0).Cells(intRowCounter, intByteIndex).Value
                        If intByteIndex = 20 Then
                            strOutputLine = strOutputLine & strByteData.PadLeft(12, "0")
                        Else
                            strOutputLine = strOutputLine & Trim(strByteData)
                        End If

                    Next intByteIndex
                    objRawWriter.WriteLine(strOutputLine)

                    ' The counter advances after each write, and the loop exits when it equals the
                    ' row count, so rows 0 to count-1 are each written once.
                    If intRowCounter < intRawRowCount Then
                        intRowCounter = intRowCounter + 1
                    End If
                    If intRowCounter = intRawRowCount Then
                        Exit Do
                    End If

                Loop
            End If

            ' Only TTLe rows exist. Each row is built from cells 0 to 15 trimmed, then cell 16
            ' zero-padded to 12 characters.
            If intRawRowCount = 0 And intRawTTLeRowCount > 0 Then
                Do While boolDone = False
                    strOutputLine = ""
                    For intByteIndex = 0 To 16
                        strByteData = fpRawDataTTL.Sheets(0).Cells(intRowCounterTTLe, intByteIndex).Value
                        If intByteIndex = 16 Then
                            strOutputLine = strOutputLine & strByteData.PadLeft(12, "0")
                        Else
                            strOutputLine = strOutputLine & Trim(strByteData)
                        End If

                    Next intByteIndex
                    ' The "TTLE" prefix marks the line as TTLe data. Its "T" is what
                    ' Load_Raw_Data_From_Text uses to route the line back to strRawDataTTLe.
                    objRawWriter.WriteLine("TTLE" & strOutputLine)

                    If intRowCounterTTLe < intRawTTLeRowCount Then
                        intRowCounterTTLe = intRowCounterTTLe + 1
                    End If
                    If intRowCounterTTLe = intRawTTLeRowCount Then
                        Exit Do
                    End If
                Loop
            End If

            ' Both sheets have rows, so they are merged like the merge step of a merge sort. The
            ' key is the elapsed value, which is cell 20 for raw rows and cell 16 for TTLe rows.
            ' The earlier time is always written first.
            If intRawRowCount > 0 And intRawTTLeRowCount > 0 Then
                lngRawElapsed = fpRawData.Sheets(0).Cells(intRowCounter, 20).Value
                lngRawTTLeElapsed = fpRawDataTTL.Sheets(0).Cells(intRowCounterTTLe, 16).Value

                Do While boolDone = False
                    ' When the times are equal, the raw line is written first and its TTLe partner
                    ' right after it, then both sheets advance.
                    If lngRawElapsed = lngRawTTLeElapsed Then
                        strOutputLine = ""
                        For intByteIndex = 0 To 20
                            strByteData = fpRawData.Sheets(0).Cells(intRowCounter, intByteIndex).Value
                            If intByteIndex = 20 Then
                                strOutputLine = strOutputLine & strByteData.PadLeft(12, "0")
                            Else
                                strOutputLine = strOutputLine & Trim(strByteData)
                            End If
                        Next intByteIndex
                        objRawWriter.WriteLine(strOutputLine)

                        strOutputLine = ""
                        For intByteIndex = 0 To 16
                            strByteData = fpRawDataTTL.Sheets(0).Cells(intRowCounterTTLe, intByteIndex).Value
                            If intByteIndex = 16 Then
                                strOutputLine = strOutputLine & strByteData.PadLeft(12, "0")
                            Else
                                strOutputLine = strOutputLine & Trim(strByteData)
                            End If
                        Next intByteIndex
                        objRawWriter.WriteLine("TTLE" & strOutputLine)

                        If intRowCounter < intRawRowCount Then
                            intRowCounter = intRowCounter + 1
                        End If

                        If intRowCounterTTLe < intRawTTLeRowCount Then
                            intRowCounterTTLe = intRowCounterTTLe + 1
                        End If
                    End If

                    ' The two compared values are refreshed only at the bottom of the loop, so
                    ' exactly one of the three tests holds on each pass. Each pass writes either a
                    ' single line or an equal-time pair.
                    If lngRawElapsed > lngRawTTLeElapsed Then
                        strOutputLine = ""
                        For intByteIndex = 0 To 16
                            strByteData = fpRawDataTTL.Sheets(0).Cells(intRowCounterTTLe, intByteIndex).Value
                            If intByteIndex = 16 Then
                                strOutputLine = strOutputLine & strByteData.PadLeft(12, "0")
                            Else
                                strOutputLine = strOutputLine & Trim(strByteData)
                            End If

                        Next intByteIndex
                        objRawWriter.WriteLine("TTLE" & strOutputLine)

                        If intRowCounterTTLe < intRawTTLeRowCount Then
                            intRowCounterTTLe = intRowCounterTTLe + 1
                        End If
                    End If

                    If lngRawElapsed < lngRawTTLeElapsed Then
                        strOutputLine = ""
                        For intByteIndex = 0 To 20
                            strByteData = fpRawData.Sheets(0).Cells(intRowCounter, intByteIndex).Value
                            If intByteIndex = 20 Then
                                strOutputLine = strOutputLine & strByteData.PadLeft(12, "0")
                            Else
                                strOutputLine = strOutputLine & Trim(strByteData)
                            End If

                        Next intByteIndex
                        objRawWriter.WriteLine(strOutputLine)

                        If intRowCounter < intRawRowCount Then
                            intRowCounter = intRowCounter + 1
                        End If
                    End If

                    ' An exhausted sheet gets Long.MaxValue, so it always compares greater and the
                    ' other sheet drains. Example: raw times 100 and 300, TTLe times 200 and 300
                    ' give raw 100, TTLe 200, raw 300, TTLE 300. After that, both sheets are at
                    ' MaxValue and the loop ends.
                    If intRowCounter < intRawRowCount Then
                        lngRawElapsed = fpRawData.Sheets(0).Cells(intRowCounter, 20).Value
                    Else
                        lngRawElapsed = Long.MaxValue
                    End If
                    If intRowCounterTTLe < intRawTTLeRowCount Then
                        lngRawTTLeElapsed = fpRawDataTTL.Sheets(0).Cells(intRowCounterTTLe, 16).Value
                    Else
                        lngRawTTLeElapsed = Long.MaxValue
                    End If

                    ' The loop ends only when both counters have reached their row counts.
                    ' Reaching the end of one sheet alone is not enough.
                    If intRowCounter = intRawRowCount And intRowCounterTTLe = intRawTTLeRowCount Then
                        Exit Do
                    End If
                Loop
            End If

            Finally
            ' The writer is closed before the underlying stream so its buffered text reaches the
            ' file.
            objRawWriter.Close()
            fs.Close()
            End Try

            ' "Ready" is shown only after a completed export. If the dialog is cancelled, the
            ' status bar text is left unchanged.
            frmMain.lblStatusBarText.Text = "Ready"
            frmMain.lblStatusBarText.Invalidate()
            Application.DoEvents()
        End If

        Finally
        Me.Cursor = System.Windows.Forms.Cursors.Default
        frmMain.Cursor = System.Windows.Forms.Cursors.Default
        frmAnalysis.Cursor = System.Windows.Forms.Cursors.Default
        frmScopeNEW.Cursor = System.Windows.Forms.Cursors.Default

        frmMain.Enable_Main_Interface()
        End Try
    End Sub


    ''' <summary>
    ''' Fills the same shared arrays from the txtRawData and txtRawDataTTL text boxes instead of
    ''' strBuffer, then runs Analyze_Raw_Data_From_Text_ORIGINAL4. The lines are not trimmed or
    ''' sorted by "T"; each text box feeds its own array.
    ''' </summary>
    Public Sub Load_Raw_Data_From_Text_ORIGINAL()
        Dim intLoadTextIndex As Long
        Dim strLoadedTextLines() As String

        ' Wait cursors are set on several forms and controls, and nobPanX is disabled. This sub
        ' does not set any of them back itself.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmAnalysis.Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmAnalysis.sprLineByLine.Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmScopeNEW.Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmNotes.Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmNotes.txtNotes.Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmScopeNEW.nobPanX.Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmScopeNEW.nobPanX.Enabled = False

        frmMain.Disable_Main_Interface()

        ' DoEvents lets the cursor changes and the disabled controls repaint before the parsing
        ' starts.
        Application.DoEvents()

        frmScopeNEW.ShowStats()

        intLineCounter = 0
        intLineCounterTTLe = 0

        strLoadedTextLines = txtRawData.Lines

        frmMain.lblStatusBarText.Text = "Parsing raw data"
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()

        ' As in the newer loader, the loop stops one short of the upper bound, so the last entry
        ' of Lines is skipped. Each kept line is stored from index 1 upward.
        For intLoadTextIndex = 0 To strLoadedTextLines.GetUpperBound(0) - 1
            intLineCounter = intLineCounter + 1
            strRawData(intLineCounter) = strLoadedTextLines(intLoadTextIndex)
            MainProgressBar(intLoadTextIndex, strLoadedTextLines.GetUpperBound(0) - 1)
        Next intLoadTextIndex

        ' The TTLe box is read only when it holds text. Otherwise intLineCounterTTLe stays 0 from
        ' the reset above, so no old TTLe lines count.
        If txtRawDataTTL.TextLength > 0 Then
            intLineCounterTTLe = 0

            strLoadedTextLines = txtRawDataTTL.Lines

            For intLoadTextIndex = 0 To strLoadedTextLines.GetUpperBound(0) - 1
                intLineCounterTTLe = intLineCounterTTLe + 1
                strRawDataTTLe(intLineCounterTTLe) = strLoadedTextLines(intLoadTextIndex)
                MainProgressBar(intLoadTextIndex, strLoadedTextLines.GetUpperBound(0) - 1)
            Next intLoadTextIndex
        End If

        ' The hand-off goes to Analyze_Raw_Data_From_Text_ORIGINAL4, not to the Analyze_Raw_Data
        ' routine used by the newer loader.
        Analyze_Raw_Data_From_Text_ORIGINAL4()
    End Sub
#End Region

End Class
End Namespace
