Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit
Imports A = The_TelviZo_T_Pad_Data_Analyzer_v1

''' <summary>The Analyzer's main-window jobs from its start: new/close, save, exports, scope image,
''' copies, view, window, help and switching to the T-Pad program.</summary>
Public Class AnalyzerFileJobsTests
    Implements IDisposable
    ''' <summary>
    ''' A data file copied beside the test assembly under Data; the tests open it but never save
    ''' over it, because every save goes to a name made by TempFile.
    ''' </summary>
    Private Shared ReadOnly Source As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "filejobs-elite.rtl")
    ''' <summary>
    ''' Keyed by process id, so test runs in separate processes never share the folder; Dispose
    ''' deletes it after each test and Main creates it again.
    ''' </summary>
    Private Shared ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "analyzer-filejobs-" & Process.GetCurrentProcess().Id)

    ''' <summary>
    ''' A shared constructor runs once per domain, before the class is first used, so the unload
    ''' handler is added only once however many tests run.
    ''' </summary>
    Shared Sub New()
        ' Forms still up when the test domain unloads are disposed first, on their own thread:
        ' left to the unload's finalizers, Mono's controls fail there and the run ends without results.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() OnUi(Sub()
                                                                          ' ToList takes a snapshot first, because disposing a
                                                                          ' form removes it from OpenForms and would change
                                                                          ' the collection during the loop.
                                                                          For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                                              f.Dispose()
                                                                          Next
                                                                          ' Finalizers of the disposed forms and controls then
                                                                          ' run here, on the UI thread, before the unload goes
                                                                          ' on.
                                                                          GC.Collect()
                                                                          GC.WaitForPendingFinalizers()
                                                                      End Sub)
    End Sub

    ''' <summary>The file dialogs the program leaves undisposed are finalized while the display is still up; the files written go.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit makes a new instance of the class for each test, so this runs after every test:
        ' pending finalizers run on the UI thread, and then the work folder goes.
        OnUi(Sub()
                 GC.Collect()
                 GC.WaitForPendingFinalizers()
             End Sub)
        ' The delete is recursive, so it also removes the bin folder and the script the Help test
        ' writes.
        If Directory.Exists(Work) Then Directory.Delete(Work, True)
    End Sub

    ''' <summary>The program's default instance of a form (My.Forms), as the program's own code reaches it.</summary>
    Private Shared Function DefaultOf(Of T As Form)() As T
        ' My.MyProject and its Forms property are not public outside the program's assembly, so
        ' they are reached by reflection with non-public binding flags included.
        Dim forms As Object = GetType(A.frmMain).Assembly.GetType("My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        ' Each My.Forms property is named after its form type and creates the default instance on
        ' first access, so the tests get the same object the program's code uses.
        Return CType(forms.GetType().GetProperty(GetType(T).Name).GetValue(forms), T)
    End Function

    ''' <summary>The main window, started the program's way (splash, then frmMain) unless it is up already.</summary>
    Private Shared Function Main() As A.frmMain
        ' The window stays up between tests; only the first test that needs it pays for the splash
        ' and the start, which may take up to 10 seconds.
        If Not DefaultOf(Of A.frmMain)().Visible Then
            MainFormOf(GetType(A.frmMain).Assembly)
            Assert.True(WaitFor(Function() DefaultOf(Of A.frmMain)().Visible, 10000))
        End If
        ' Made on every call, because Dispose deleted the folder after the previous test.
        Directory.CreateDirectory(Work)
        Return DefaultOf(Of A.frmMain)()
    End Function

    ''' <summary>Runs the action while a timer answers the file dialog it opens with the given path.</summary>
    Private Shared Sub WithFile(ByVal fileName As String, ByVal action As Action)
        ' Set by the timer once a dialog is answered; checked after the action returns, so a click
        ' that opened no dialog fails the test instead of passing silently.
        Dim answered As Boolean = False
        ' A Windows Forms timer ticks on the UI thread, so its ticks keep running inside the
        ' dialog's modal loop while action() is blocked; Using stops and disposes it once action
        ' returns.
        Using t As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' The file name box is the first editable (DropDown style)
                                       ' combo box anywhere in the form's control tree; Open or
                                       ' Save is matched with the & mnemonic marks removed.
                                       Dim box As ComboBox = Controls(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                       Dim ok As Button = Controls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save")
                                       If box IsNot Nothing AndAlso ok IsNot Nothing AndAlso f.Visible Then
                                           ' Stopped before the click, so a later tick cannot fill
                                           ' in a second dialog the same action might open.
                                           t.Stop()
                                           box.Text = fileName
                                           answered = True
                                           ' The click closes the dialog, which ends the modal
                                           ' loop and lets action() return.
                                           ok.PerformClick()
                                           Exit For
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Assert.True(answered, "no file dialog was shown")
    End Sub

    Private Shared Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        ' Depth first: each child is followed by all of its descendants; the parent itself is not
        ' included.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    ''' <summary>Opens the test file through File, Open.</summary>
    Private Shared Function OpenFile(ByVal fileName As String) As A.frmMain
        Dim frm As A.frmMain = Main()
        WithFile(fileName, Sub() frm.OpenToolStripMenuItem.PerformClick())
        Return frm
    End Function

    Private Shared Function TempFile(ByVal name As String) As String
        Dim f As String = Path.Combine(Work, name)
        ' File.Delete does not throw when the file is missing; clearing any old copy means that
        ' what the assertions read was written by this test.
        File.Delete(f)
        Return f
    End Function

    <Fact>
    Public Sub NewAndCloseClearTheOpenedFile()
        OnUi(Sub()
                 ' The same checks run for New and for Close, each on a freshly opened file.
                 For Each item As Func(Of A.frmMain, ToolStripMenuItem) In {Function(m As A.frmMain) m.NewToolStripMenuItem, Function(m As A.frmMain) m.CloseToolStripMenuItem}
                     Dim frm As A.frmMain = OpenFile(Source)
                     ' The source file fills 5 rows; after clearing, 1 empty row is expected, with
                     ' its cell in column 20 emptied as well.
                     Assert.Equal(5, DefaultOf(Of A.frmRawData)().fpRawData.Sheets(0).RowCount)
                     item(frm).PerformClick()
                     Assert.Equal(1, DefaultOf(Of A.frmRawData)().fpRawData.Sheets(0).RowCount)
                     Assert.Null(DefaultOf(Of A.frmRawData)().fpRawData.Sheets(0).Cells(0, 20).Value)
                     Assert.Equal("", DefaultOf(Of A.frmNotes)().txtNotes.Text)
                     Assert.Equal("", A.Module1.strRTLFilename)
                     Assert.True(frm.SaveToolStripMenuItem.Enabled)
                 Next
             End Sub)
    End Sub

    ''' <summary>What a reopened file must give back: data lines, notes, descriptions and axis labels.</summary>
    Private Shared Function Session() As String
        Dim parts As New List(Of String)
        ' The arrays are read from index 1 up to the counter, so a counter of 0 adds nothing.
        For i As Integer = 1 To CInt(A.Module1.intLineCounter)
            parts.Add(A.Module1.strRawData(i))
        Next
        For i As Integer = 1 To CInt(A.Module1.intLineCounterTTLe)
            parts.Add(A.Module1.strRawDataTTLe(i))
        Next
        parts.Add(DefaultOf(Of A.frmNotes)().txtNotes.Text)
        ' The three descriptions are joined with | so that text moving from one field to another
        ' still changes the result.
        parts.Add(A.Module1.strRTLKeypad4Description & "|" & A.Module1.strRTLAudIn2Description & "|" & A.Module1.strRTLAudOut1Description)
        ' 20 custom divisions, indices 0 through 19, hold the y-axis labels.
        For k As Integer = 0 To 19
            parts.Add(DefaultOf(Of A.frmScopeNEW)().yAxis.CustomDivisions(k).Text)
        Next
        ' One string joined with line feeds, so a single Assert.Equal compares every part at once.
        Return String.Join(vbLf, parts)
    End Function

    <Fact>
    Public Sub SaveAsWritesAFileThatOpensAgainTheSame()
        OnUi(Sub()
                 Dim frm As A.frmMain = OpenFile(Source)
                 Dim before As String = Session()
                 ' The notes hold a CR LF line break, which the round trip must keep.
                 Assert.Contains("Session 7" & vbCrLf & "second line", before)
                 Dim saved As String = TempFile("saveas.rtl")
                 WithFile(saved, Sub() frm.SaveAsToolStripMenuItem.PerformClick())
                 Assert.Contains("[Notes]", File.ReadAllText(saved))
                 ' After saving, the menu item's text carries the saved file's name.
                 Assert.Equal("Save saveas.rtl As...", frm.SaveAsToolStripMenuItem.Text)
                 Dim again As String = TempFile("saveas2.rtl")
                 OpenFile(saved)
                 Assert.Equal(before, Session())
                 ' A second save and open must not grow the notes either.
                 WithFile(again, Sub() frm.SaveAsToolStripMenuItem.PerformClick())
                 OpenFile(again)
                 Assert.Equal(before, Session())
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesAFileThatOpensAgainTheSame()
        OnUi(Sub()
                 Dim frm As A.frmMain = OpenFile(Source)
                 Dim before As String = Session()
                 ' Save writes to the name Save As left behind.
                 A.Module1.strRTLFilename = TempFile("save.rtl")
                 ' Called directly instead of through the menu, so no dialog is shown; it writes
                 ' to strRTLFilename.
                 frm.SaveRTLFile()
                 ' Carriage returns are stripped, so the check holds whether the file uses CR LF
                 ' or LF.
                 Assert.Contains(vbLf & "Notes" & vbLf, File.ReadAllText(A.Module1.strRTLFilename).Replace(vbCr, ""))
                 OpenFile(A.Module1.strRTLFilename)
                 Assert.Equal(before, Session())
             End Sub)
    End Sub

    <Fact>
    Public Sub ExportsWriteTabDelimitedText()
        OnUi(Sub()
                 Dim frm As A.frmMain = OpenFile(Source)
                 Dim raw As String = TempFile("raw.txt"), ttle As String = TempFile("ttle.txt"), lines As String = TempFile("lines.txt"), all As String = TempFile("all.txt")
                 WithFile(raw, Sub() frm.ExportRawDataToTABFileToolStripMenuItem.PerformClick())
                 WithFile(ttle, Sub() frm.ExportRawTTLeDataToTABFileToolStripMenuItem.PerformClick())
                 WithFile(lines, Sub() frm.ExportLineByLineAnalysisToTABFileToolStripMenuItem.PerformClick())
                 WithFile(all, Sub() frm.ExportAllRawDataToTXTFileToolStripMenuItem.PerformClick())
                 Dim rawLines As String() = File.ReadAllLines(raw)
                 ' Header line at index 0, data rows from index 2, each with 24 tab-separated
                 ' fields.
                 Assert.Equal(6, rawLines.Length)
                 Assert.StartsWith("B1 HH FP" & vbTab & "B2 HH FP", rawLines(0))
                 Assert.Equal(24, rawLines(2).Split(vbTab).Length)
                 Assert.StartsWith("1" & vbTab & "0" & vbTab, rawLines(2))
                 Dim ttleLines As String() = File.ReadAllLines(ttle)
                 Assert.Equal(3, ttleLines.Length)
                 Assert.StartsWith("TTLe In 8", ttleLines(0))
                 ' Field 16 of the first data line holds 2000, the same cell the copy test selects
                 ' at row 0, column 16.
                 Assert.Equal("2000", ttleLines(1).Split(vbTab)(16))
                 Dim analysis As String() = File.ReadAllLines(lines)
                 Assert.Equal(108, analysis(0).Split(vbTab).Length)
                 Assert.Equal({"1.5", "4", "2.5"}, analysis(1).Split(vbTab).Take(3).ToArray())
                 ' Raw and TTLE records are merged in order of their trailing values: 0, 1500,
                 ' 2000, 2500, 3000, 4000, 5000.
                 Assert.Equal({"00000000000000000000000000000000", "10000000000000000000000000001500", "TTLE0000000010000000000000002000",
                               "11000000000000000000000000002500", "TTLE0000000000000000000000003000", "01000000000000000000000000004000",
                               "00000000000000000000000000005000"}, File.ReadAllLines(all))
                 ' The exports must leave the menu bar enabled again after they finish.
                 Assert.True(frm.MenuStrip.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub ScopeGoesToPngAndClipboard()
        OnUi(Sub()
                 Dim frm As A.frmMain = OpenFile(Source)
                 Dim png As String = TempFile("scope.png")
                 WithFile(png, Sub() frm.ExportOscilloscopePlotToImageToolStripMenuItem.PerformClick())
                 ' Using releases the image's hold on the file, so Dispose can delete the work
                 ' folder.
                 Using img As Drawing.Image = Drawing.Image.FromFile(png)
                     Assert.Equal(Drawing.Imaging.ImageFormat.Png, img.RawFormat)
                 End Using
                 ' Emptied first, so ContainsImage can only be true because of this copy.
                 Clipboard.Clear()
                 frm.CopyOscilloscpePlotToClipboardToolStripMenuItem.PerformClick()
                 Assert.True(Clipboard.ContainsImage())
             End Sub)
    End Sub

    <Fact>
    Public Sub CopiesPutSheetsAndNotesOnTheClipboard()
        OnUi(Sub()
                 Dim frm As A.frmMain = OpenFile(Source)
                 Dim raw As A.frmRawData = DefaultOf(Of A.frmRawData)()
                 frm.CopyRawDataSpreadsheetToolStripMenuItem.PerformClick()
                 Assert.Contains("1" & vbTab & "1" & vbTab & "0", Clipboard.GetText())
                 frm.CopyRawTTLeSpreadsheetToClipboardToolStripMenuItem.PerformClick()
                 Assert.StartsWith(vbTab & "TTLe In 8", Clipboard.GetText())
                 frm.CopyLineByLineAnalysisToClipboardToolStripMenuItem.PerformClick()
                 Assert.Contains("1.5" & vbTab & "4" & vbTab & "2.5", Clipboard.GetText())
                 frm.CopyNotesToClipboardToolStripMenuItem.PerformClick()
                 Assert.Equal("Session 7" & vbCrLf & "second line", Clipboard.GetText())
                 ' The raw-data context menus copy the selected cells.
                 raw.fpRawData.Sheets(0).AddSelection(1, 0, 1, 1)
                 raw.CopyToolStripMenuItem.PerformClick()
                 Assert.Equal("1", Clipboard.GetText().Trim())
                 ' The earlier selection is cleared, so only cell (0, 16) is copied.
                 raw.fpRawDataTTL.Sheets(0).ClearSelection()
                 raw.fpRawDataTTL.Sheets(0).AddSelection(0, 16, 1, 1)
                 ' No menu item is clicked: the expected 2000 has to come from just showing and
                 ' closing the menu.
                 raw.ctnFlyOutMenuRawDataTTL.Show(raw.fpRawDataTTL, New Drawing.Point(5, 5))
                 raw.ctnFlyOutMenuRawDataTTL.Close()
                 Assert.Equal("2000", Clipboard.GetText().Trim())
             End Sub)
    End Sub

    <Fact>
    Public Sub ViewMenuHidesBarsAndStylesThePlot()
        OnUi(Sub()
                 Dim frm As A.frmMain = Main()
                 Dim scope As A.frmScopeNEW = DefaultOf(Of A.frmScopeNEW)()
                 ' Each item toggles its bar, so the second pair of clicks brings both bars back.
                 frm.ToolBarToolStripMenuItem.PerformClick()
                 frm.StatusBarToolStripMenuItem.PerformClick()
                 Assert.False(frm.ToolStrip.Visible)
                 Assert.False(frm.StatusStrip.Visible)
                 frm.ToolBarToolStripMenuItem.PerformClick()
                 frm.StatusBarToolStripMenuItem.PerformClick()
                 Assert.True(frm.ToolStrip.Visible)
                 Assert.True(frm.StatusStrip.Visible)
                 frm.PlotWidth3ToolStripMenuItem.PerformClick()
                 frm.CursorWidth2ToolStripMenuItem.PerformClick()
                 frm.PlotWhiteToolStripMenuItem.PerformClick()
                 Assert.Equal(3, scope.ScatterPlot20.LineWidth)
                 Assert.Equal(2, scope.StopCursor.LineWidth)
                 Assert.Equal(Drawing.Color.White, scope.ScatterGraph.PlotAreaColor)
                 Assert.Equal(Drawing.Color.Black, scope.XYCursor.Color)
                 ' The defaults are put back because later tests use the same window and scope.
                 frm.PlotWidth1ToolStripMenuItem.PerformClick()
                 frm.CursorWidth1ToolStripMenuItem.PerformClick()
                 frm.PlotBlackDefaultToolStripMenuItem.PerformClick()
                 Assert.Equal(Drawing.Color.Black, scope.ScatterGraph.PlotAreaColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub WindowMenuLaysOutClosesAndRestoresTheChildren()
        OnUi(Sub()
                 Dim frm As A.frmMain = Main()
                 frm.TileVerticalToolStripMenuItem.PerformClick()
                 ' With four MDI children, tiling vertically puts them side by side: four distinct
                 ' Left values and one shared Top.
                 Assert.Equal(4, frm.MdiChildren.Select(Function(c) c.Left).Distinct().Count())
                 Assert.Equal(1, frm.MdiChildren.Select(Function(c) c.Top).Distinct().Count())
                 frm.TileHorizontalToolStripMenuItem.PerformClick()
                 Assert.Equal(1, frm.MdiChildren.Select(Function(c) c.Left).Distinct().Count())
                 frm.CascadeToolStripMenuItem.PerformClick()
                 ' Cascading steps each child down, so the four Top values differ.
                 Assert.Equal(4, frm.MdiChildren.Select(Function(c) c.Top).Distinct().Count())
                 frm.ArrangeIconsToolStripMenuItem.PerformClick()
                 frm.CloseAllToolStripMenuItem.PerformClick()
                 Assert.Empty(frm.MdiChildren)
                 ' Closing all children leaves none; default positions brings back all four
                 ' visible, with the notes placed against the right edge of the raw data window.
                 frm.DefaultPositonsToolStripMenuItem.PerformClick()
                 Assert.Equal(4, frm.MdiChildren.Count(Function(c) c.Visible))
                 Dim notes As A.frmNotes = DefaultOf(Of A.frmNotes)()
                 Assert.Equal(DefaultOf(Of A.frmRawData)().Right, notes.Left)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindow()
        OnUi(Sub()
                 Dim frm As A.frmMain = Main()
                 Dim closing As Boolean = False
                 ' The close is seen and then held back, so the program stays up for the other tests.
                 Dim hold As FormClosingEventHandler = Sub(s, e)
                                                           closing = True
                                                           e.Cancel = True
                                                       End Sub
                 AddHandler frm.FormClosing, hold
                 frm.ExitToolStripMenuItem.PerformClick()
                 ' Removed again, so later closes of the window are no longer held back.
                 RemoveHandler frm.FormClosing, hold
                 Assert.True(closing)
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensTheWebsiteInTheSystemBrowser()
        ' This folder is put first on PATH, so the script in it is found before the system's own.
        Dim bin As String = Path.Combine(Work, "bin")
        Directory.CreateDirectory(bin)
        Dim opened As String = Path.Combine(Work, "opened.txt")
        File.Delete(opened)
        ' A stand-in for the desktop's xdg-open that notes what it was asked to open.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & opened & "'" & vbLf)
        ' WriteAllText does not set the execute bit; the wait makes sure chmod has finished before
        ' anything tries to run the script.
        Process.Start("chmod", "+x """ & Path.Combine(bin, "xdg-open") & """").WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' The change applies to this whole process and to processes it starts afterwards; the
        ' Finally puts the old value back.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            OnUi(Sub()
                     Dim frm As A.frmMain = Main()
                     frm.SearchToolStripMenuItem.PerformClick()
                     ' The shell creates the file before echo writes to it, so the wait also
                     ' requires non-empty content.
                     Assert.True(WaitFor(Function() File.Exists(opened) AndAlso File.ReadAllText(opened).Trim() <> ""))
                     ' The argument passed to the opener has to be exactly the program's web
                     ' address.
                     Assert.Equal("http://www.vendor.example", File.ReadAllText(opened).Trim())
                 End Sub)
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub

    ''' <summary>Ids of the processes running T-Pad.exe (under Mono the exe is on the command line).</summary>
    Private Shared Function TPadProcesses() As List(Of Integer)
        Dim ids As New List(Of Integer)
        ' Each process has a numeric directory under /proc whose cmdline file lists its arguments,
        ' separated by NUL.
        For Each d As String In Directory.GetDirectories("/proc")
            Try
                ' The trailing NUL means the exe name must end an argument. Entries with no
                ' readable cmdline, processes that exit during the scan, and names that are not
                ' numbers all throw, and the empty Catch skips them.
                If File.ReadAllText(Path.Combine(d, "cmdline")).Contains("T-Pad.exe" & vbNullChar) Then ids.Add(CInt(Path.GetFileName(d)))
            Catch
            End Try
        Next
        Return ids
    End Function

    <Fact>
    Public Sub SwitchToTPadStartsNoSecondCopyWhileItRuns()
        ' T-Pad is started beside the program, the way the button itself starts it.
        Dim tpad As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(BuildFolder, "T-Pad.exe") & """") With {.UseShellExecute = False})
        Try
            ' Up to 10 seconds for the started process to show up in the scan.
            Assert.True(SpinWait.SpinUntil(Function() TPadProcesses().Contains(tpad.Id), 10000))
            ' Copies already running are counted, so any copies from elsewhere do not upset the
            ' comparison.
            Dim before As Integer = TPadProcesses().Count
            OnUi(Sub()
                     Main().ToolStripButton1.PerformClick()
                     ' The condition never holds, so the button gets the full 1500 ms to start a
                     ' second copy before the processes are counted.
                     WaitFor(Function() False, 1500)
                 End Sub)
            ' An unchanged count means the button started no new process.
            Assert.Equal(before, TPadProcesses().Count)
        Finally
            ' In the Finally, so the started copy does not outlive the test even when an assertion
            ' fails.
            tpad.Kill()
        End Try
    End Sub
End Class
