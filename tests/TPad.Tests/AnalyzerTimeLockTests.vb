Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports The_TelviZo_T_Pad_Data_Analyzer_v1

''' <summary>The Data Analyzer's time-lock window and its child windows.</summary>
Public Class AnalyzerTimeLockTests

    ''' <summary>
    ''' Input files come from a Data folder beside the test assembly, so they must be copied to the
    ''' build output.
    ''' </summary>
    Private Shared ReadOnly DataFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")
    ''' <summary>
    ''' Exports are written to a folder under the temp path, kept apart from the input data.
    ''' </summary>
    Private Shared ReadOnly OutFolder As String = Path.Combine(Path.GetTempPath(), "timelock-tests")

    Private Shared ReadOnly Property Forms As Global.My.MyProject.MyForms
        Get
            Return Global.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Opens the window from the Analyzer's main toolbar, as the user does.</summary>
    Private Shared Function OpenWindow() As frmTimeLockMDI
        ' The time-lock window opens from the Analyzer's Proof toolbar button; DoEvents lets it
        ' and its child windows finish showing before use.
        Forms.frmMain.ProofToolStripButton.PerformClick()
        Application.DoEvents()
        Return Forms.frmTimeLockMDI
    End Function

    ''' <summary>
    ''' Creates the folder if needed and removes any old copy, so the save dialog sees no existing
    ''' file and later checks read only this run's output.
    ''' </summary>
    Private Shared Function OutFile(ByVal name As String) As String
        Directory.CreateDirectory(OutFolder)
        Dim p As String = Path.Combine(OutFolder, name)
        File.Delete(p)
        Return p
    End Function

    ''' <summary>Loads timelock.tpe and timelock.csv through the window's Open buttons and picks Response (col 5)
    ''' from the experiment grid's context menu.</summary>
    Private Shared Sub LoadBoth(ByVal tl As frmTimeLockMDI)
        ' The file names are given in the order the dialogs open: the .tpe for the log's Open
        ' button, then the CSV for the experiment's Open button.
        Using answers As New ModalAnswers(Path.Combine(DataFolder, "timelock.tpe"), Path.Combine(DataFolder, "timelock.csv"))
            tl.ToolStripButtonOpenPSLFile.PerformClick()
            tl.ToolStripButtonOpenExperimentFile.PerformClick()
            ' Closed must be empty once both clicks return.
            Assert.Empty(answers.Closed)
        End Using
        Dim exp As frmExpGenDataMDI = Forms.frmExpGenDataMDI
        ' Making a column-5 cell active lets the context menu command take that column, Response,
        ' as the first-key-down column.
        exp.fpExpGenData.Sheets(0).SetActiveCell(1, 5)
        exp.SelectFirstKeyDoanColToolStripMenuItem.PerformClick()
    End Sub

    Private Shared Function TPadCell(ByVal row As Integer, ByVal col As Integer) As String
        ' Prefixing "" makes an empty cell read as an empty string, so tests can compare blanks
        ' with "".
        Return "" & CStr(Forms.frmTPadDataMDI.fpTPadData.Sheets(0).Cells(row, col).Value)
    End Function

    <Fact>
    Public Sub OpenBothFilesPickColumnTimeLockAndJump()
        OnUi(Sub()
                 Dim tl As frmTimeLockMDI = OpenWindow()
                 Try
                     Assert.True(tl.Visible)
                     ' The T-Pad grid window is an MDI child of the time-lock window.
                     Assert.Same(tl, Forms.frmTPadDataMDI.MdiParent)
                     LoadBoth(tl)
                     ' Six samples are the six data rows of timelock.tpe.
                     Assert.Equal("Loaded 6 samples", tl.lblStatusUpdate.Text)
                     Assert.Equal("Response (5)", Forms.frmExpGenDataMDI.lblFirstKeyDownCol.Text)

                     ' Time-lock writes into T-Pad columns 18 to 20: the matched experiment row
                     ' number, a confidence word and the difference in ms; the number written is
                     ' the experiment row index plus one, so rows 1 to 4 give 2 to 5.
                     tl.ToolStripButtonTimeLock.PerformClick()
                     ' Response z at 09:59:59.950, m at 09:59:59.990, z at 10:00:00.060 and 10:00:00.090 (exp rows 1-4).
                     Assert.Equal({"2", "Exact", ""}, {TPadCell(1, 18), TPadCell(1, 19), TPadCell(1, 20)})
                     Assert.Equal({"3", "Higher", "-10"}, {TPadCell(2, 18), TPadCell(2, 19), TPadCell(2, 20)})
                     Assert.Equal({"4", "Close", "10"}, {TPadCell(3, 18), TPadCell(3, 19), TPadCell(3, 20)})
                     Assert.Equal({"5", "Higher", "-10"}, {TPadCell(4, 18), TPadCell(4, 19), TPadCell(4, 20)})

                     ' Searches: the grid's menu, keys and mouse are joined to it.
                     Dim tp As frmTPadDataMDI = Forms.frmTPadDataMDI
                     Dim grid As FarPoint.Win.Spread.FpSpread = tp.fpTPadData
                     ' The grid's context menu is the search fly-out menu.
                     Assert.Same(tp.ctnFlyOutMenuPSURP, grid.ContextMenuStrip)
                     Dim press = Sub(k As Keys) GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New KeyEventArgs(k)})
                     grid.Sheets(0).SetActiveCell(1, 0)
                     ' The starting cell is chosen and a left mouse-up raised by reflection on it,
                     ' the way a user would click it before searching.
                     GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
                     press(Keys.F6)      ' next first key down (B8, col 11) from row 1
                     Assert.Equal({2, 11}, {grid.Sheets(0).ActiveRowIndex, grid.Sheets(0).ActiveColumnIndex})
                     press(Keys.F8)      ' next all keys up (B10, col 13)
                     Assert.Equal({4, 13}, {grid.Sheets(0).ActiveRowIndex, grid.Sheets(0).ActiveColumnIndex})
                     press(Keys.F5)      ' previous first key down
                     Assert.Equal({0, 11}, {grid.Sheets(0).ActiveRowIndex, grid.Sheets(0).ActiveColumnIndex})
                     ' The menu command is expected to jump to the same cell as F8 does.
                     tp.GoToNextAllKeysUpToolStripMenuItem.PerformClick()
                     Assert.Equal({4, 13}, {grid.Sheets(0).ActiveRowIndex, grid.Sheets(0).ActiveColumnIndex})
                 Finally
                     ' Closing in Finally means the next test reopens the window through the
                     ' toolbar.
                     tl.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ButtonForceActivityShowsTheGraphWindowWithTheData()
        OnUi(Sub()
                 Dim tl As frmTimeLockMDI = OpenWindow()
                 Try
                     LoadBoth(tl)
                     ' This menu command builds the graph window from the loaded data.
                     tl.ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem.PerformClick()
                     Dim g As frmTimeLockGraphMDI = Forms.frmTimeLockGraphMDI
                     Assert.True(g.Visible)
                     Assert.Same(tl, g.MdiParent)
                     ' Three MDI children: the T-Pad grid, the experiment grid and the graph.
                     Assert.Equal(3, tl.MdiChildren.Length)
                     ' Sample n at x = n (index 0 is the unused 0), y = column 3 of the T-Pad grid.
                     Assert.Equal(7, g.ScatterPlot1.GetXData().Length)
                     Assert.Equal(5.0, g.ScatterPlot1.GetXData()(6))
                     Assert.Equal(CDbl(TPadCell(5, 3)), g.ScatterPlot1.GetYData()(6))
                     ' Graph menu: a cursor at mid-X, then its sample highlighted in the T-Pad grid.
                     g.Button1ToolStripMenuItem.PerformClick()
                     Assert.True(g.curButton1.Visible)
                     g.Button1ToolStripMenuItem1.PerformClick()
                     ' The cursor's X, as an integer, is the T-Pad row whose column 3 is
                     ' highlighted.
                     Dim row As Integer = CInt(g.curButton1.XPosition)
                     Assert.Equal(g.ScatterPlot1.LineColor, Forms.frmTPadDataMDI.fpTPadData.Sheets(0).Cells(row, 3).BackColor)
                     g.Button1ToolStripMenuItem2.PerformClick()
                     Assert.False(g.ScatterPlot1.Visible)
                 Finally
                     tl.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ExportsWriteTabAndXlsxFilesAndCopiesFillTheClipboard()
        OnUi(Sub()
                 Dim tl As frmTimeLockMDI = OpenWindow()
                 Try
                     LoadBoth(tl)
                     tl.ToolStripButtonTimeLock.PerformClick()
                     ' OutFile removes old copies, so stale output cannot satisfy the checks
                     ' below.
                     Dim tpTab As String = OutFile("tpad.txt"), expTab As String = OutFile("exp.txt")
                     Dim tpXlsx As String = OutFile("tpad.xlsx"), expXlsx As String = OutFile("exp.xlsx")
                     ' Names in the order the four save dialogs open: T-Pad tab file, experiment
                     ' tab file, T-Pad workbook, experiment workbook.
                     Using answers As New ModalAnswers(tpTab, expTab, tpXlsx, expXlsx)
                         tl.ExportToCSVFileToolStripMenuItem.PerformClick()
                         tl.ExportExperimentSpreadsheetToTABToolStripMenuItem.PerformClick()
                         tl.ExportToExcelToolStripMenuItem.PerformClick()
                         tl.ExportExperimentSpreadsheetToExcelFileToolStripMenuItem.PerformClick()
                         Assert.Empty(answers.Closed)
                     End Using

                     Dim lines() As String = File.ReadAllLines(tpTab)
                     ' A header line plus six sample rows gives 7 lines.
                     Assert.Equal(7, lines.Length)
                     Assert.StartsWith("PC RTC" & vbTab & "Elapsed Windows HPC (mS)" & vbTab, lines(0))
                     ' Row 2 has 21 fields, columns 0 to 20; it ends with a tab because the
                     ' difference column is empty after 2 and Exact.
                     Assert.Equal(21, lines(2).Split(CChar(vbTab)).Length)
                     Assert.EndsWith(vbTab & "2" & vbTab & "Exact" & vbTab, lines(2))
                     lines = File.ReadAllLines(expTab)
                     Assert.Equal(7, lines.Length)
                     Assert.StartsWith("PC RTC" & vbTab & "Subject" & vbTab & "Trial", lines(0))
                     ' Experiment row 1 begins with its built PC RTC, then subject 1, trial 1.
                     Assert.StartsWith("2021/09/23 09:59:59.950" & vbTab & "1" & vbTab & "1" & vbTab & "A", lines(2))

                     Dim sheet As String = XlsxSheet(tpXlsx)
                     ' Cell text is looked for in the raw sheet XML, so the checks hold only if
                     ' the writer stores strings inline in the sheet.
                     Assert.Contains(">Exp Gen Row<", sheet)
                     Assert.Contains("2021/09/23 10:00:00.150", sheet)
                     Assert.Contains("Response", XlsxSheet(expXlsx))

                     ' Edit: Ctrl+E experiment grid, Ctrl+F T-Pad grid, Ctrl+G graph.
                     Assert.Equal(Keys.Control Or Keys.E, tl.CopyExperimentDataToolStripMenuItem.ShortcutKeys)
                     tl.CopyExperimentDataToolStripMenuItem.PerformClick()
                     Assert.Contains("2021/09/23 09:59:59.950" & vbTab & "1" & vbTab & "1" & vbTab & "A", Clipboard.GetText())
                     tl.CopyPSURPLogTimelockedDataToolStripMenuItem.PerformClick()
                     ' The T-Pad copy includes the raw log text of a row.
                     Assert.Contains("A P 10 50", Clipboard.GetText())
                     tl.CopyGraphToolStripMenuItem.PerformClick()
                     Assert.True(Clipboard.ContainsImage())
                 Finally
                     tl.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>The first worksheet's XML of an .xlsx (a zip package), read back without the writer's library.</summary>
    Private Shared Function XlsxSheet(ByVal fileName As String) As String
        Using s As Stream = File.OpenRead(fileName)
            ' ZipArchive is found by its assembly-qualified name at run time and used late-bound
            ' through Object, so the test project needs no compile-time reference to
            ' System.IO.Compression.
            Dim zipType As Type = Type.GetType("System.IO.Compression.ZipArchive, System.IO.Compression, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089", True)
            Dim zip As Object = Activator.CreateInstance(zipType, s)
            ' In an .xlsx package the first worksheet's XML is stored at xl/worksheets/sheet1.xml.
            Using r As New StreamReader(CType(zip.GetEntry("xl/worksheets/sheet1.xml").Open(), Stream))
                Return r.ReadToEnd()
            End Using
        End Using
    End Function

    <Fact>
    Public Sub WindowMenuDefaultPositionsAndClose()
        OnUi(Sub()
                 Dim tl As frmTimeLockMDI = OpenWindow()
                 Try
                     ' Close all removes every MDI child; DoEvents lets the closes finish before
                     ' the count is read.
                     tl.CloseAllToolStripMenuItem.PerformClick()
                     Application.DoEvents()
                     Assert.Empty(tl.MdiChildren)
                     ' Default positions opens exactly two children, the T-Pad grid and the
                     ' experiment grid.
                     tl.DefaultPositonsToolStripMenuItem.PerformClick()
                     Assert.Equal(2, tl.MdiChildren.Length)
                     Dim tp As Form = Forms.frmTPadDataMDI, exp As Form = Forms.frmExpGenDataMDI
                     Assert.True(tp.Visible AndAlso exp.Visible)
                     Assert.Equal(FormWindowState.Normal, tp.WindowState)
                     ' Tiled horizontally: one above the other, the same width.
                     Assert.Equal(tp.Width, exp.Width)
                     Assert.NotEqual(tp.Top, exp.Top)
                     ' After Exit the window is no longer visible; Finally closes it only if it
                     ' has not already been disposed.
                     tl.ExitToolStripMenuItem.PerformClick()
                     Assert.False(tl.Visible)
                 Finally
                     If Not tl.IsDisposed Then tl.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ConvertPslFileWritesTheTimeLockedTabFile()
        OnUi(Sub()
                 Dim tl As frmTimeLockMDI = OpenWindow()
                 Try
                     Dim txt As String = OutFile("psl.txt")
                     ' Dialog order: the experiment CSV for the Open button, then the .psl input
                     ' and the .txt output for the convert command.
                     Using answers As New ModalAnswers(Path.Combine(DataFolder, "timelock_psl.csv"), Path.Combine(DataFolder, "sample.psl"), txt)
                         tl.ToolStripButtonOpenExperimentFile.PerformClick()
                         tl.ConvertPSLFileToTABFiletxtToolStripMenuItem.PerformClick()
                         Assert.Empty(answers.Closed)
                     End Using
                     Dim lines() As String = File.ReadAllLines(txt)
                     ' 36 settings lines (label, value), [START], the column titles, five rows, [END].
                     Assert.Equal(44, lines.Length)
                     Assert.Equal({"[Model]", "T-Pad PSL", "[Buttons Installed]", "1, 1, 1, 1, 1"}, lines.Take(4).ToArray())
                     Assert.Equal("10, 10, 10, 10, 10", lines(13))
                     Assert.Equal("x, y", lines(29))
                     Assert.Equal("100, 100, 100, 100, 100", lines(35))
                     Assert.Equal("[START]", lines(36))
                     Assert.StartsWith("JALROTEC PSURP Raw Data" & vbTab & "PC RTC" & vbTab, lines(37))
                     Assert.Equal("[END]", lines(43))
                     ' Row: raw line, PC RTC, HPC, B1-B5 (base-71 table not in the first commit: 0), TTL 1, TTL 2,
                     ' then key down (exp col 26, pass 1) and key up (exp col 27, pass 2): exp row and time.
                     Dim rows = lines.Skip(38).Take(5).Select(Function(l) l.Split(CChar(vbTab))).ToArray()
                     Assert.All(rows, Sub(r) Assert.Equal(14, r.Length))
                     ' Each row holds 14 fields: the raw line, PC RTC, HPC, B1 to B5, TTL 1, TTL
                     ' 2, then key-down experiment row and time, then key-up experiment row and
                     ' time; row 0 has only a key-up match, experiment row 2.
                     Assert.Equal({"0,2021/09/23 09:17:40.850,1000.125,00000000000", "2021/09/23 09:17:40.850", "1000.125", "0", "0", "0", "0", "0", "0", "0", "", "", "2", "2021/09/23 09:17:40.860"}, rows(0))
                     ' Skip(8) keeps the last six fields, from TTL 1 on.
                     Assert.Equal({"1", "0", "2", "2021/09/23 09:17:40.905", "", ""}, rows(1).Skip(8).ToArray())
                     Assert.Equal({"0", "1", "", "", "3", "2021/09/23 09:17:40.950"}, rows(2).Skip(8).ToArray())
                     Assert.Equal({"1", "1", "3", "2021/09/23 09:17:40.990", "", ""}, rows(3).Skip(8).ToArray())
                     Assert.Equal({"0", "0", "", "", "", ""}, rows(4).Skip(8).ToArray())
                 Finally
                     tl.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>Matching rules of the time-lock: T-Pad rows at 09:59:59.900 (twice), .950, 10:00:00.000 and .050;
    ''' one experiment event (and one with no key, which is skipped); the T-Pad row it lands on, the confidence and the difference in ms.</summary>
    <Theory>
    <InlineData("09:59:59.950", 2, "Exact", "")>
    <InlineData("09:59:59.920", 0, "Lower", "20")>
    <InlineData("10:00:00.010", 3, "Close", "10")>
    <InlineData("10:00:00.040", 4, "Higher", "-10")>
    <InlineData("09:59:59.990", 3, "Higher", "-10")>
    Public Sub TimeLockMatchesTheNearestTPadRow(ByVal time As String, ByVal row As Integer, ByVal confidence As String, ByVal difference As String)
        OnUi(Sub()
                 Dim tl As frmTimeLockMDI = OpenWindow()
                 Try
                     ' A five-row T-Pad grid is built by hand with the timestamps from the
                     ' summary, the first two equal.
                     Dim tp = Forms.frmTPadDataMDI.fpTPadData.Sheets(0)
                     tp.Rows.Clear()
                     tp.RowCount = 5
                     Dim times() As String = {"09:59:59.900", "09:59:59.900", "09:59:59.950", "10:00:00.000", "10:00:00.050"}
                     For i As Integer = 0 To 4
                         tp.Cells(i, 0).Value = "2021/09/23 " & times(i)
                     Next
                     ' Experiment grid: row 0 BEGIN, row 1 the event with key z, row 2 the same
                     ' time with no key.
                     Dim exp = Forms.frmExpGenDataMDI.fpExpGenData.Sheets(0)
                     exp.Rows.Clear()
                     exp.RowCount = 3
                     exp.ColumnCount = 2
                     exp.Cells(0, 1).Value = "BEGIN"
                     exp.Cells(1, 0).Value = "2021/09/23 " & time
                     exp.Cells(1, 1).Value = "z"
                     ' Row 2: an event with no key, its cell left empty.
                     exp.Cells(2, 0).Value = "2021/09/23 " & time
                     ' Column 1 is set as the first-key-down column directly, with no context
                     ' menu.
                     Module1.intExpGenFirstKeyDownExpGenCol = 1
                     tl.ToolStripButtonTimeLock.PerformClick()
                     ' At 09:59:59.920 the nearest T-Pad time is .900, 20 ms earlier against 30 ms
                     ' to .950, and of the two .900 rows the first, row 0, takes the match as
                     ' Lower, 20; every other row must stay empty, which also shows the keyless
                     ' event wrote nothing.
                     For i As Integer = 0 To 4
                         If i = row Then
                             Assert.Equal({"2", confidence, difference}, {TPadCell(i, 18), TPadCell(i, 19), TPadCell(i, 20)})
                         Else
                             Assert.Equal("", TPadCell(i, 18))
                         End If
                     Next
                 Finally
                     tl.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>The experiment CSV: header fields head columns 1 on, the last field of a data line is dropped,
    ''' column 0 is built from column 6 (dd/MM/yyyy HH:mm:ss) and the last three characters of column 4,
    ''' for every row but the last.</summary>
    <Fact>
    Public Sub CsvParserBuildsPcRtcFromDateAndClockColumns()
        OnUi(Sub()
                 Dim tl As frmTimeLockMDI = OpenWindow()
                 Try
                     Dim exp As frmExpGenDataMDI = Forms.frmExpGenDataMDI
                     ' The file name field is set and the loader called directly, without the Open
                     ' dialog.
                     exp.txtCSVFilename.Text = Path.Combine(DataFolder, "timelock.csv")
                     tl.Load_Exp_Gen_Data()
                     Dim s = exp.fpExpGenData.Sheets(0)
                     Assert.Equal(6, s.RowCount)
                     Assert.Equal({"PC RTC", "Subject", "DateTime", " "}, {s.ColumnHeader.Cells(0, 0).Text, s.ColumnHeader.Cells(0, 1).Text, s.ColumnHeader.Cells(0, 6).Text, s.ColumnHeader.Cells(0, 7).Text})
                     ' Row 0's time is 09:59:59 from column 6 joined to the last three characters
                     ' of column 4, here 000.
                     Assert.Equal("2021/09/23 09:59:59.000", s.Cells(0, 0).Value)
                     Assert.Equal("2021/09/23 09:59:59.990", s.Cells(2, 0).Value)
                     Assert.Equal("2021/09/23 10:00:00.060", s.Cells(3, 0).Value)
                     ' Row 5, the last, gets no PC RTC.
                     Assert.Null(s.Cells(5, 0).Value)
                     Assert.Equal("m", s.Cells(2, 5).Value)
                     ' Column 7 stays empty: the last field of each data line is dropped, and its
                     ' header is a single space.
                     Assert.Null(s.Cells(2, 7).Value)
                 Finally
                     tl.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>The .tpe log as the T-Pad program records it: [START], rows n,PC RTC,elapsed ms,raw line,RTL row,
    ''' [END]; the RTL row's first 14 digits become the letters a-n in columns 4-17.</summary>
    <Fact>
    Public Sub TpeParserLoadsTheRowsTheTPadProgramRecords()
        OnUi(Sub()
                 Dim tl As frmTimeLockMDI = OpenWindow()
                 Try
                     ' The log file name is set directly and loaded without the Open dialog.
                     Forms.frmTPadDataMDI.txtPSLFilename.Text = Path.Combine(DataFolder, "timelock.tpe")
                     tl.Load_Data()
                     Dim s = Forms.frmTPadDataMDI.fpTPadData.Sheets(0)
                     Assert.Equal(6, s.RowCount)
                     Assert.Equal("2021/09/23 09:59:59.950", TPadCell(1, 0))
                     Assert.Equal(1050.25, CDbl(TPadCell(1, 1)))
                     Assert.Equal("A R 8 50", TPadCell(1, 2))
                     ' Column 3 keeps the RTL row's digits unchanged.
                     Assert.Equal("00000000010000000000000000200000", TPadCell(4, 3))
                     ' Digit i becomes letter i+1 of the alphabet in column 4 + i, so column 11 is
                     ' digit 7 (h) and column 13 digit 9 (j); a 0 digit leaves its column empty,
                     ' as column 4 on row 4 shows.
                     Assert.Equal({"h", "", "h", "", "", ""}, Enumerable.Range(0, 6).Select(Function(r) TPadCell(r, 11)).ToArray())
                     Assert.Equal("j", TPadCell(4, 13))
                     Assert.Equal("", TPadCell(4, 4))
                 Finally
                     tl.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>A log cut off before its [END] line loads the rows it has; on it the jumps stop on neighbouring key rows:
    ''' first key down on rows 1 and 2, all keys up on rows 3 and 4.</summary>
    <Fact>
    Public Sub LogWithoutEndLoadsAndJumpsReachNeighbouringKeyRows()
        OnUi(Sub()
                 Dim tl As frmTimeLockMDI = OpenWindow()
                 Try
                     Dim tpe As String = OutFile("noend.tpe")
                     Dim digits() As String = {"00000000000000000000000000000000", "00000001000000000000000000000000", "00000001000000000000000000000000", "00000000010000000000000000000000", "00000000010000000000000000000000"}
                     ' [START] and five rows but no [END]; i = 2 gives 3,2021/09/23
                     ' 10:00:00.300,1100,A P 8 0 and digit 7 set, so rows 1 and 2 set digit 7 and
                     ' rows 3 and 4 set digit 9.
                     File.WriteAllLines(tpe, {"[START]"}.Concat(Enumerable.Range(0, 5).Select(Function(i) (i + 1) & ",2021/09/23 10:00:00." & (i + 1) & "00," & (1000 + 50 * i) & ",A P 8 0," & digits(i))).ToArray())
                     Forms.frmTPadDataMDI.txtPSLFilename.Text = tpe
                     tl.Load_Data()
                     Assert.Equal("Loaded 5 samples", tl.lblStatusUpdate.Text)
                     ' The log is closed again: it can be opened for writing.
                     File.Open(tpe, FileMode.Open, FileAccess.ReadWrite).Dispose()

                     Dim grid As FarPoint.Win.Spread.FpSpread = Forms.frmTPadDataMDI.fpTPadData
                     Dim press = Sub(k As Keys) GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New KeyEventArgs(k)})
                     grid.Sheets(0).SetActiveCell(0, 0)
                     GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
                     Dim rows As New List(Of Integer)
                     ' Forward and back jumps: F6 and F5 for first key down, F8 and F7 for all
                     ' keys up.
                     For Each k As Keys In {Keys.F6, Keys.F6, Keys.F5, Keys.F6, Keys.F8, Keys.F8, Keys.F7, Keys.F8}
                         press(k)
                         rows.Add(grid.Sheets(0).ActiveRowIndex)
                     Next
                     ' From row 0: F6 → 1, F6 → 2, F5 → 1, F6 → 2, then F8 → 3, F8 → 4, F7 → 3, F8
                     ' → 4.
                     Assert.Equal({1, 2, 1, 2, 3, 4, 3, 4}, rows.ToArray())
                 Finally
                     tl.Close()
                 End Try
             End Sub)
    End Sub
End Class
