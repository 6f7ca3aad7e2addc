Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports The_TelviZo_T_Pad_Data_Analyzer_v1

''' <summary>The Analyzer's scope window, Line Arranger and line labels, on
''' Data/scope.rtl (B1 on 1000-1500 and 3000-3200, B2 on 2000-2600, Opto 1 on 500-4000 ms).</summary>
Public Class AnalyzerScopeTests

    ''' <summary>
    ''' Test data is looked up in a Data folder beside the test assembly, so scope.rtl and pro.rtl
    ''' must be copied to the build output for these tests to find them.
    ''' </summary>
    Private Shared ReadOnly DataFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")

    ''' <summary>
    ''' The My.Forms collection hands out one default instance per form, so every test acts on the
    ''' same window objects the application uses, and state left by one test carries into the next.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.My.MyProject.MyForms
        Get
            Return Global.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' The scope window's default instance; the key, mouse and click helpers below all send their
    ''' input to its ScatterGraph.
    ''' </summary>
    Private Shared ReadOnly Property Scope As frmScopeNEW
        Get
            Return Forms.frmScopeNEW
        End Get
    End Property

    ''' <summary>Runs one action on each modal window that opens while it lives, in order.</summary>
    Private Class WhenModal
        Implements IDisposable
        ''' <summary>
        ''' One queued action per modal window expected, consumed front to back, so the order given
        ''' to the constructor must match the order in which the dialogs open.
        ''' </summary>
        Private ReadOnly answers As Queue(Of Action(Of Form))
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread's message loop, which keeps running while
        ''' ShowDialog blocks, so the tick can reach a dialog that the code under test has opened
        ''' and is waiting on.
        ''' </summary>
        Private WithEvents tmr As New Timer With {.Interval = 100}

        ''' <summary>
        ''' The timer starts at once, so the helper must be created before the call that opens the
        ''' dialog; with no actions, AllAnswered is true from the start.
        ''' </summary>
        Public Sub New(ParamArray actions() As Action(Of Form))
            answers = New Queue(Of Action(Of Form))(actions)
            tmr.Start()
        End Sub

        ''' <summary>
        ''' Every 100 ms it looks for a visible modal form; if there is none, or no action is left,
        ''' the tick does nothing and polling goes on.
        ''' </summary>
        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
            Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
            If f Is Nothing OrElse answers.Count = 0 Then Return
            ' The timer is stopped while the action runs, so a tick raised while the action's
            ' click pumps messages cannot hand the same still-open window to the next queued
            ' action; it restarts afterwards to catch the next dialog.
            tmr.Stop()
            answers.Dequeue()(f)
            tmr.Start()
        End Sub

        ''' <summary>
        ''' Tests assert this after the opening call returns, to prove that each expected dialog
        ''' appeared and was answered.
        ''' </summary>
        Public ReadOnly Property AllAnswered As Boolean
            Get
                Return answers.Count = 0
            End Get
        End Property

        ''' <summary>
        ''' Ending the polling here means a leftover action cannot fire on a window opened by a
        ''' later step or test.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            tmr.Stop()
            tmr.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Depth-first walk that yields each child before that child's own descendants, giving every
    ''' control below c but not c itself; a control with no children yields nothing.
    ''' </summary>
    Private Shared Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(All(k)))
    End Function

    ''' <summary>Types the name into a file dialog and presses its Open or Save button.</summary>
    Private Shared Function FileName(ByVal name As String) As Action(Of Form)
        ' The name field is taken to be the first editable ComboBox of exactly the base type
        ' (derived combo types are passed over), and the button the first one captioned Open or
        ' Save; First throws if either is missing, which fails the test.
        Return Sub(f)
                   All(f).OfType(Of ComboBox)().First(Function(b) b.GetType() Is GetType(ComboBox) AndAlso b.DropDownStyle = ComboBoxStyle.DropDown).Text = name
                   All(f).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>Opens the file with the main toolbar's Open button, as the user does.</summary>
    Private Shared Sub OpenFile(ByVal name As String)
        ' The main window is shown before its toolbar is clicked; PerformClick then blocks inside
        ' the file dialog until the queued action types the name and presses Open.
        Forms.frmMain.Show()
        Using answer As New WhenModal(FileName(name))
            Forms.frmMain.OpenToolStripButton.PerformClick()
            ' If no dialog appeared, the action is still queued and this assertion fails.
            Assert.True(answer.AllAnswered)
        End Using
        ' Lets messages queued while the file loaded be handled before the test reads the windows.
        Application.DoEvents()
    End Sub

    Private Shared Sub SaveAs(ByVal name As String)
        ' Any old file is deleted first, so the save dialog has no existing file to ask about and
        ' only the one expected modal window opens.
        File.Delete(name)
        Using answer As New WhenModal(FileName(name))
            Forms.frmMain.SaveAsToolStripButton.PerformClick()
            Assert.True(answer.AllAnswered)
        End Using
    End Sub

    ''' <summary>A key typed on the scope graph.</summary>
    Private Shared Sub Key(ByVal ch As Char)
        ' OnKeyPress is protected on Control, so reflection raises KeyPress on the graph as a
        ' typed character would, without the graph needing keyboard focus.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Scope.ScatterGraph, {New KeyPressEventArgs(ch)})
    End Sub

    ''' <summary>The mouse moved over the scope graph.</summary>
    Private Shared Sub MouseMove()
        ' Raises a button-less MouseMove at graph point (5, 5); the tests call it after setting
        ' cursor positions so that the status labels are recomputed from them.
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Scope.ScatterGraph, {New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0)})
    End Sub

    ''' <summary>A window message as the window system sends it to a control.</summary>
    Private Shared Sub Send(ByVal c As Control, ByVal msg As Integer, Optional ByVal wParam As Integer = 0)
        ' Calls the protected WndProc directly with a Message built on the control's handle;
        ' lParam &H50005 packs x = 5 in the low word and y = 5 in the high word, the same point
        ' MouseMove uses.
        GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {Message.Create(c.Handle, msg, New IntPtr(wParam), New IntPtr(&H50005))})
    End Sub

    ''' <summary>A left click on the scope graph; with twice, the second press comes as a double-click.</summary>
    Private Shared Sub Click(Optional ByVal twice As Boolean = False)
        ' Left button down (WM_LBUTTONDOWN, with wParam 1 flagging the left button) followed by
        ' left button up.
        Send(Scope.ScatterGraph, &H201, 1) : Send(Scope.ScatterGraph, &H202)
        ' The second press is sent as WM_LBUTTONDBLCLK, the message Windows delivers for the
        ' second press of a double-click, so double-click handling runs without real mouse timing.
        If twice Then Send(Scope.ScatterGraph, &H203, 1) : Send(Scope.ScatterGraph, &H202)
    End Sub

    ''' <summary>
    ''' The c and m keys toggle the graph cursor and the measure cursors, so each is pressed only
    ''' while its flag shows it on; called from Finally blocks, this leaves the shared scope window
    ''' with no cursors for the next test.
    ''' </summary>
    Private Shared Sub HideCursors()
        If booGraphCursor Then Key("c"c)
        If booCursorMeasure Then Key("m"c)
    End Sub

    <Fact>
    Public Sub ScopeZoomPanCursorsMeasureHighlightTooltip()
        ' The pan, zoom mode and cursor state changed here belong to the shared scope window, so
        ' the Finally block puts each of them back.
        OnUi(Sub()
                 OpenFile(Path.Combine(DataFolder, "scope.rtl"))
                 Dim g As NationalInstruments.UI.WindowsForms.ScatterGraph = Scope.ScatterGraph
                 Try
                     ' The visible X span before panning, used below to check the pan knob against
                     ' it.
                     Dim full As Double = Scope.XAxis2.Range.Interval
                     Key("="c)
                     Assert.Equal(NationalInstruments.UI.GraphDefaultInteractionMode.ZoomX, g.InteractionModeDefault)
                     ' A knob value of 5 is expected to move the axis minimum to 0.05 times the
                     ' full span, compared to three decimal places.
                     Scope.nobPanX.Value = 5
                     Assert.Equal(0.05 * full, Scope.XAxis2.Range.Minimum, 3)
                     Key("p"c)
                     Assert.Equal(NationalInstruments.UI.GraphDefaultInteractionMode.PanX, g.InteractionModeDefault)
                     ' The 0 key is expected to bring the axis minimum back to 0.
                     Key("0"c)
                     Assert.Equal(0.0, Scope.XAxis2.Range.Minimum, 3)

                     ' Cursor at mid-range, moved onto row 0 (B1): the status labels read it
                     Key("c"c)
                     Assert.True(g.Cursors(0).Visible)
                     Assert.Equal(Scope.XAxis2.Range.Maximum / 2, g.Cursors(0).XPosition, 0)
                     g.Cursors(0).XPosition = 2000
                     g.Cursors(0).YPosition = 1.5
                     MouseMove()
                     ' 2000 ms prints as 00:00:02.000, followed by the row's label in parentheses.
                     Assert.Equal("Cursor A: 00:00:02.000 (B1 HH FP)", Forms.frmMain.lblCursorA.Text)
                     ' Highlight: 2000 is the midpoint of onsets 1000 and 3000, so row 1 of column 0
                     Key("h"c)
                     ' The highlighted cell takes the colour of the row's plot, ScatterPlot1 for
                     ' row 0.
                     Assert.Equal(Scope.ScatterPlot1.LineColor, Forms.frmAnalysis.fpLineByLine.Sheets(0).Cells(1, 0).BackColor)

                     ' Measure: A on B2, B on Opto 1
                     Scope.MeasureToolStripMenuItem.PerformClick()
                     ' Switching to measure mode is expected to hide the single graph cursor.
                     Assert.False(g.Cursors(0).Visible)
                     ' Cursors 1 and 2 are measure cursors A and B; y = 4 falls on B2's row
                     ' (levels 4 to 5) and y = 32 on the row labelled Opto 1.
                     g.Cursors(1).XPosition = 1000
                     g.Cursors(1).YPosition = 4
                     g.Cursors(2).XPosition = 2500
                     g.Cursors(2).YPosition = 32
                     MouseMove()
                     Assert.Equal("Cursor A: 00:00:01.000 (B2 HH FP)", Forms.frmMain.lblCursorA.Text)
                     Assert.Equal("Cursor B: 00:00:02.500 (Opto 1)", Forms.frmMain.lblCursorB.Text)
                     ' The measure is B minus A: 2500 − 1000 = 1500 ms, shown as 00:00:01.500.
                     Assert.Equal("Measure: 00:00:01.500", Forms.frmMain.LblMeasure.Text)
                     Assert.True(Scope.lblMouseStatus.Visible)
                     ' The tooltip menu item toggles the mouse status label, so two clicks put it
                     ' back as it was.
                     Scope.ShowTooltipToolStripMenuItem.PerformClick()
                     Assert.False(Scope.lblMouseStatus.Visible)
                     Scope.ShowTooltipToolStripMenuItem.PerformClick()
                     Assert.True(Scope.lblMouseStatus.Visible)
                 Finally
                     ' Restores shared state: cursors hidden, pan at zero, no default interaction
                     ' mode on the graph.
                     HideCursors()
                     Scope.nobPanX.Value = 0
                     g.InteractionModeDefault = NationalInstruments.UI.GraphDefaultInteractionMode.None
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub CursorAndMeasureEachShowOnTheFirstPressAfterTheOther()
        OnUi(Sub()
                 OpenFile(Path.Combine(DataFolder, "scope.rtl"))
                 Dim g As NationalInstruments.UI.WindowsForms.ScatterGraph = Scope.ScatterGraph
                 Try
                     ' With measure on, a single c must show the cursor at once; the test checks
                     ' that switching from one mode to the other needs one press and not two.
                     Key("c"c)
                     Key("m"c)
                     Key("c"c)
                     ' After each switch exactly the new mode's cursor is visible and its menu
                     ' item is checked.
                     Assert.True(g.Cursors(0).Visible)
                     Assert.False(g.Cursors(1).Visible)
                     Assert.True(Scope.CursorToolStripMenuItem.Checked)
                     Key("m"c)
                     Assert.False(g.Cursors(0).Visible)
                     Assert.True(g.Cursors(1).Visible)
                     Assert.True(Scope.MeasureToolStripMenuItem.Checked)
                 Finally
                     HideCursors()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub HighlightWithCursorsAfterTheLastOnsetMarksTheLastRow()
        OnUi(Sub()
                 OpenFile(Path.Combine(DataFolder, "scope.rtl"))
                 Dim g As NationalInstruments.UI.WindowsForms.ScatterGraph = Scope.ScatterGraph
                 Dim sheet As FarPoint.Win.Spread.SheetView = Forms.frmAnalysis.fpLineByLine.Sheets(0)
                 Try
                     ' B1's last onset is 3000 (row 1, column 0), B2's is 2000 (row 0, column 3)
                     Key("c"c)
                     ' 4000 ms is after B1's last onset at 3000, so there is no later onset and
                     ' the highlight must fall on the last row, row 1.
                     g.Cursors(0).XPosition = 4000
                     g.Cursors(0).YPosition = 1.5
                     ' The target cell is first set to white, so the assertion proves this
                     ' highlight coloured it.
                     sheet.Cells(1, 0).BackColor = System.Drawing.Color.White
                     Key("h"c)
                     Assert.Equal(Scope.ScatterPlot1.LineColor, sheet.Cells(1, 0).BackColor)
                     Key("m"c)
                     ' Measure A is on B2's row (y 4.5, between levels 4 and 5) and B on B1's row
                     ' (y 1.5), both at 4500 ms, after every onset of their lines.
                     g.Cursors(1).XPosition = 4500
                     g.Cursors(1).YPosition = 4.5
                     g.Cursors(2).XPosition = 4500
                     g.Cursors(2).YPosition = 1.5
                     ' Both target cells are reset, so each cursor's own highlight is checked
                     ' separately.
                     sheet.Cells(0, 3).BackColor = System.Drawing.Color.White
                     sheet.Cells(1, 0).BackColor = System.Drawing.Color.White
                     Key("h"c)
                     ' Each measure cursor highlights in its own row's column with its own plot
                     ' colour: B2 in column 3 with plot 2, B1 in column 0 with plot 1.
                     Assert.Equal(Scope.ScatterPlot2.LineColor, sheet.Cells(0, 3).BackColor)
                     Assert.Equal(Scope.ScatterPlot1.LineColor, sheet.Cells(1, 0).BackColor)
                 Finally
                     HideCursors()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub LineByLineAndCursorAreInMillisecondsAndBlockingMergesWithin20ms()
        OnUi(Sub()
                 ' pro.rtl is used here; its line-by-line columns hold onset, offset and duration
                 ' for each on-period.
                 OpenFile(Path.Combine(DataFolder, "pro.rtl"))
                 Dim sheet As FarPoint.Win.Spread.SheetView = Forms.frmAnalysis.fpLineByLine.Sheets(0)
                 ' Line 1 on at stamp 500000 us, off at 700500 us
                 Assert.Equal({500.0, 700.5, 200.5}, {sheet.Cells(0, 0).Value, sheet.Cells(0, 1).Value, sheet.Cells(0, 2).Value})
                 ' B8 (refreshes blocked): the repeat 12 ms after an offset merges, the one 30 ms after stays
                 Assert.Equal(2, intDataPointCounter(7))
                 ' Stamps in microseconds become milliseconds: 500000 → 500.0, 700500 → 700.5,
                 ' duration 200.5; for B8 in columns 21 and 22, the first entry ends at 1022, and
                 ' the next onset at 1052 is 30 ms after it, more than 20, so it starts row 1
                 ' instead of merging.
                 Assert.Equal({1000.0, 1022.0, 1052.0}, {sheet.Cells(0, 21).Value, sheet.Cells(0, 22).Value, sheet.Cells(1, 21).Value})
                 Try
                     ' The cursor comes at the middle of the plot's 0 to 4500 ms
                     Key("c"c)
                     ' Only Y is set: X stays where c put it, half of 0 to 4500 ms, i.e. 2250 ms,
                     ' printed as 00:00:02.250.
                     Scope.ScatterGraph.Cursors(0).YPosition = 1.5
                     MouseMove()
                     Assert.Equal("Cursor A: 00:00:02.250 (B1 HH FP)", Forms.frmMain.lblCursorA.Text)
                 Finally
                     HideCursors()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub LineArrangerOpenedAndClosedEachWayLeavesScopeAndMainWindowUsable()
        OnUi(Sub()
                 OpenFile(Path.Combine(DataFolder, "scope.rtl"))
                 ' Three ways to open the Line Arranger: a double-click on the graph, the a key,
                 ' and the menu item.
                 Dim opens As Action() = {Sub() Click(True), Sub() Key("a"c), Sub() Scope.LineArrangerToolStripMenuItem.PerformClick()}
                 ' Four ways to close it: Done, Cancel, an Escape key-down (&H100 is WM_KEYDOWN)
                 ' passed through PreProcessMessage, and WM_CLOSE (&H10) sent to its window
                 ' procedure.
                 Dim closes As Action(Of Form)() = {
                     Sub(f) CType(f, frmLineArranger).cmdDone.PerformClick(),
                     Sub(f) CType(f, frmLineArranger).cmdCancel.PerformClick(),
                     Sub(f) f.PreProcessMessage(Message.Create(f.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero)),
                     Sub(f) Send(f, &H10)}
                 ' All twelve open and close pairs run one after another on the same windows, so a
                 ' pair that left the scope or main window unusable breaks the pairs after it.
                 For Each open As Action In opens
                     For Each close As Action(Of Form) In closes
                         Using answer As New WhenModal(close)
                             open()
                             Assert.True(answer.AllAnswered)
                         End Using
                         ' A single click on the scope opens nothing; File Open in the main window works
                         Using answer As New WhenModal(Sub(f) f.Close())
                             Click()
                             Application.DoEvents()
                             Assert.False(answer.AllAnswered)
                         End Using
                         ' Reopening through the main toolbar checks that its file dialog still
                         ' works and reloads the data for the next pair.
                         OpenFile(Path.Combine(DataFolder, "scope.rtl"))
                     Next
                 Next
             End Sub)
    End Sub

    ''' <summary>Shows the arranger without ShowDialog, so its buttons are driven on the shown window.</summary>
    Private Shared Function ShownArranger() As frmLineArranger
        ' The default instance is shown modeless; DoEvents lets its show-time handling run before
        ' the test reads its controls.
        Dim f As frmLineArranger = Forms.frmLineArranger
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub LineArrangerApplyCancelDoneAndLabelsSurviveSaveAndOpen()
        OnUi(Sub()
                 OpenFile(Path.Combine(DataFolder, "scope.rtl"))
                 ' Index 1 of the description config is given a recognisable text so that the
                 ' description copied on Done can be traced to B1.
                 strScopeLineDescriptionConfig(1) = "B1 pedal"
                 ' Apply shows the choice on the scope, Cancel puts the old label back
                 Dim f As frmLineArranger = ShownArranger()
                 ' Division 2 reads B3 HH FP before this, as the Cancel check below shows; Preview
                 ' applies the new choice to the scope only.
                 f.cboCustomDiv2.Text = "B1 HH FP"
                 f.cmdPreview.PerformClick()
                 Assert.Equal("B1 HH FP", Scope.yAxis.CustomDivisions(2).Text)
                 ' Cancel restores the label the row had when the arranger opened.
                 f.cmdCancel.PerformClick()
                 Assert.Equal("B3 HH FP", Scope.yAxis.CustomDivisions(2).Text)
                 ' Done keeps it, with the description of the chosen line, and redraws the row
                 f = ShownArranger()
                 Assert.Equal("B3 HH FP", f.cboCustomDiv2.Text)
                 f.cboCustomDiv2.Text = "B1 HH FP"
                 ' Done keeps the label, copies the configured description of the chosen line into
                 ' Keypad2's description, and rebuilds plot 3 from B1's data.
                 f.cmdDone.PerformClick()
                 Assert.Equal("B1 pedal", strRTLKeypad2Description)
                 ' Plot 3 draws row 2; its X values come from B1's on-periods at 1000 to 1500 and
                 ' 3000 to 3200 ms.
                 Assert.Equal({1000.0, 1000, 1500, 3000, 3200}, Scope.ScatterPlot3.GetXData())

                 ' Saving to a temporary file and reopening it checks that both the row label and
                 ' the description are written to the file and read back.
                 Dim saved As String = Path.Combine(Path.GetTempPath(), "i9-arranged.rtl")
                 SaveAs(saved)
                 OpenFile(saved)
                 Assert.Equal("B1 HH FP", Scope.yAxis.CustomDivisions(2).Text)
                 Assert.Equal("B1 pedal", strRTLKeypad2Description)
             End Sub)
    End Sub

    <Fact>
    Public Sub LineLabelsDialogKeepsDescriptionsThroughSaveAndOpen()
        OnUi(Sub()
                 OpenFile(Path.Combine(DataFolder, "scope.rtl"))
                 ' Filled inside the dialog action so that the texts shown on opening can be
                 ' checked after the dialog has closed.
                 Dim shown As String() = Nothing
                 Using answer As New WhenModal(Sub(f)
                                                   ' The boxes are taken in control-tree order; the
                                                   ' assertion below shows the first holds Keypad4's
                                                   ' description and the second Keypad3's.
                                                   Dim boxes As TextBox() = All(f).OfType(Of TextBox)().ToArray()
                                                   shown = boxes.Select(Function(b) b.Text).ToArray()
                                                   boxes(1).Text = "left foot pedal"
                                                   All(f).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                               End Sub)
                     Scope.LabelJALROTECInputOutputLinesToolStripMenuItem.PerformClick()
                     Assert.True(answer.AllAnswered)
                 End Using
                 ' Only the first two boxes are checked; they show the descriptions the data file
                 ' stored.
                 Assert.Equal({"desc Keypad4", "desc Keypad3"}, shown.Take(2))
                 Assert.Equal("left foot pedal", strRTLKeypad3Description)

                 Dim saved As String = Path.Combine(Path.GetTempPath(), "i9-labelled.rtl")
                 SaveAs(saved)
                 ' Cleared before reopening so the assertion can pass only if the opened file
                 ' restores it.
                 strRTLKeypad3Description = ""
                 OpenFile(saved)
                 Assert.Equal("left foot pedal", strRTLKeypad3Description)
                 ' Cancel leaves the descriptions alone
                 Using answer As New WhenModal(Sub(f)
                                                   All(f).OfType(Of TextBox)().ToArray()(1).Text = "changed"
                                                   All(f).OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick()
                                               End Sub)
                     ' Whether the dialog opened is not asserted here; the check below requires
                     ' only that Cancel left the description unchanged.
                     Scope.LabelJALROTECInputOutputLinesToolStripMenuItem.PerformClick()
                 End Using
                 Assert.Equal("left foot pedal", strRTLKeypad3Description)
             End Sub)
    End Sub
    ''' <summary>
    ''' Row k covers y from 1 + 3k to 2 + 3k, ends included: 1.0 and 2.0 are row 0, 2.5 and 3.0 fall
    ''' in the gap, 4.0 starts row 1, 31.5 lies in row 10 (31 to 32), 58 and 59 bound row 19, and
    ''' 59.5 and 0.5 are outside every row.
    ''' </summary>
    <Theory>
    <InlineData(1.0, 0), InlineData(2.0, 0), InlineData(2.5, -1), InlineData(3.0, -1), InlineData(4.0, 1),
     InlineData(31.5, 10), InlineData(58.0, 19), InlineData(59.0, 19), InlineData(59.5, -1), InlineData(0.5, -1)>
    Public Sub CursorYBandPicksScopeRow(ByVal y As Double, ByVal row As Integer)
        OnUi(Sub()
                 OpenFile(Path.Combine(DataFolder, "scope.rtl"))
                 Try
                     ' All twenty labels are replaced so that the status text shows which row
                     ' number the cursor hit.
                     For k As Integer = 0 To 19
                         Scope.yAxis.CustomDivisions(k).Text = "row " & k
                     Next
                     Key("c"c)
                     ' A dash is written first; when y hits no row, the label must be left
                     ' untouched.
                     Forms.frmMain.lblCursorA.Text = "-"
                     Scope.ScatterGraph.Cursors(0).XPosition = 1000
                     Scope.ScatterGraph.Cursors(0).YPosition = y
                     MouseMove()
                     Assert.Equal(If(row < 0, "-", "Cursor A: 00:00:01.000 (row " & row & ")"), Forms.frmMain.lblCursorA.Text)
                 Finally
                     HideCursors()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub RowLabelPicksAnalysisColumnsToPlotAndHighlight()
        OnUi(Sub()
                 OpenFile(Path.Combine(DataFolder, "scope.rtl"))
                 Try
                     ' Row 0 shows Opto 1 (columns 30/31) between levels 1 and 2, row 1 shows B2 (3/4) between 4 and 5
                     Scope.yAxis.CustomDivisions(0).Text = "Opto 1"
                     Scope.yAxis.CustomDivisions(1).Text = "B2 HH FP"
                     ' Reset plot rebuilds each row's plot from the line its label names.
                     Scope.cmdResetPlot.PerformClick()
                     ' Each on-period draws a rise and a fall between the row's two levels: Opto 1
                     ' on 500 to 4000 gives x 500, 500, 4000 with y 1, 2, 1, and B2 on 2000 to
                     ' 2600 on row 1 uses levels 4 and 5.
                     Assert.Equal({500.0, 500, 4000}, Scope.ScatterPlot1.GetXData())
                     Assert.Equal({1.0, 2, 1}, Scope.ScatterPlot1.GetYData())
                     Assert.Equal({2000.0, 2000, 2600}, Scope.ScatterPlot2.GetXData())
                     Assert.Equal({4.0, 5, 4}, Scope.ScatterPlot2.GetYData())
                     ' The cursor on row 0 highlights in the Opto 1 onset column
                     Dim sheet As FarPoint.Win.Spread.SheetView = Forms.frmAnalysis.fpLineByLine.Sheets(0)
                     Key("c"c)
                     ' 400 ms is before Opto 1's only onset at 500, so the highlight goes to row 0
                     ' of its onset column, 30.
                     Scope.ScatterGraph.Cursors(0).XPosition = 400
                     Scope.ScatterGraph.Cursors(0).YPosition = 1.5
                     Key("h"c)
                     Assert.Equal(Scope.ScatterPlot1.LineColor, sheet.Cells(0, 30).BackColor)
                     ' Measure cursor A on row 1 highlights in the B2 onset column
                     Key("m"c)
                     ' Measure A at 1900 on row 1 (y 4.5) is before B2's onset at 2000, so it
                     ' highlights row 0 of column 3; B is put on row 0 (y 1.5).
                     Scope.ScatterGraph.Cursors(1).XPosition = 1900
                     Scope.ScatterGraph.Cursors(1).YPosition = 4.5
                     Scope.ScatterGraph.Cursors(2).YPosition = 1.5
                     Key("h"c)
                     Assert.Equal(Scope.ScatterPlot2.LineColor, sheet.Cells(0, 3).BackColor)
                 Finally
                     HideCursors()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ArrangerLabelChoicesFollowInterfaceAndGiveDescriptions()
        OnUi(Sub()
                 OpenFile(Path.Combine(DataFolder, "scope.rtl"))
                 Dim f As frmLineArranger = ShownArranger()
                 ' The label choices depend on strInterfaceType: with the default type TTLe in
                 ' lines are absent, after the change below they are offered.
                 Assert.DoesNotContain("TTLe in 1", f.cboCustomDiv0.Items.Cast(Of String)())
                 Assert.Contains("Opto 1", f.cboCustomDiv0.Items.Cast(Of String)())
                 f.cmdCancel.PerformClick()
                 ' The interface type is a shared setting, so Finally sets it back for the tests
                 ' that follow.
                 strInterfaceType = "BBTKv2ELITE"
                 Try
                     f = ShownArranger()
                     Assert.Contains("TTLe in 1", f.cboCustomDiv0.Items.Cast(Of String)())
                     ' A row's description is the configured one of the line chosen; N/A takes the last N/A entry
                     strScopeLineDescriptionConfig(11) = "opto one"
                     strScopeLineDescriptionConfig(20) = "last n/a"
                     f.cboCustomDiv0.Text = "Opto 1"
                     f.cboCustomDiv1.Text = "N/A"
                     f.cmdDone.PerformClick()
                     ' Row 0's description goes to Keypad4 and row 1's to Keypad3.
                     Assert.Equal("opto one", strRTLKeypad4Description)
                     Assert.Equal("last n/a", strRTLKeypad3Description)
                 Finally
                     strInterfaceType = "BBTKv2PRO"
                 End Try
             End Sub)
    End Sub
End Class
