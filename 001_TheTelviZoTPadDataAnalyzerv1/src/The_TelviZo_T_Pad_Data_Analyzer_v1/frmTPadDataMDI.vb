' Shows a T-Pad event log in a spreadsheet grid and links it to the timelock main form and the
' graph form. A log is chosen through the main form's open dialog and loaded by that form's
' Load_Data. This form can export the grid to a tab-delimited text file or copy it to the
' clipboard. Double-clicking a cell in columns 3 to 7 toggles a matching graph cursor at that row,
' and the cell's back colour holds the on or off state. The F5 to F8 keys and the menu items step
' through non-empty cells of columns 11 and 13, all starting from the shared lngActiveRow that a
' mouse click also sets.
Imports System.IO

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmTPadDataMDI
    ''' <summary>
    ''' Start row for the next jump search. It is shared by the column 11 and column 13 searches, so
    ''' a jump in one moves the starting point of the other. Forward and backward jumps both leave
    ''' it one past the match.
    ''' </summary>
    Dim lngActiveRow As Long

    ''' <summary>
    ''' Picks a .tpe file with the main form's dialog, shows its bare name in the title, puts the
    ''' full path in txtPSLFilename and then hands over to frmTimeLockMDI.Load_Data. If anything
    ''' throws, the grid is reset and the status UI is put back to idle.
    ''' </summary>
    Public Sub Open_TPE_File()
        Try
            Free_RAM()

            frmTimeLockMDI.OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Dim strFileName As String = ""
            Dim strTempFilename As String = ""
            Dim lngTempCount As Integer
            frmTimeLockMDI.OpenFileDialog.FileName = ""
            frmTimeLockMDI.OpenFileDialog.Filter = "T-Pad Event Log (*.tpe)|*.tpe|All files (*.*)|*.*"
            If frmTimeLockMDI.OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                strTempFilename = frmTimeLockMDI.OpenFileDialog.FileName
                ' InStrRev gives the 1-based position of the last backslash. For
                ' "C:\Data\run1.tpe" (16 chars) that is 8, so Right takes 16 - 8 = 8 chars,
                ' "run1.tpe". If there is no backslash, strFileName stays empty and the title ends
                ' with the dash.
                lngTempCount = InStrRev(strTempFilename, "\")
                If lngTempCount <> 0 Then
                    strFileName = Microsoft.VisualBasic.Right(strTempFilename, Len(strTempFilename) - lngTempCount)
                End If
                Me.Text = "Timelock Experiment Data to T-Pad TPE Log File - " & strFileName
                Application.DoEvents()
                ' The path is written to the text box before Load_Data is called, and DoEvents
                ' lets the new title paint first.
                txtPSLFilename.Text = strTempFilename
                frmTimeLockMDI.Load_Data()
            End If

        Catch ex As Exception
            ' On failure the sheet is left with a single empty row, and the cursor, status label
            ' and progress bar are reset before the message box opens.
            fpTPadData.Sheets(0).Rows.Clear()
            fpTPadData.Sheets(0).Rows.Add(0, 1)
            ShowCursor()

            Application.DoEvents()
            Me.Cursor = Cursors.Default
            frmTimeLockMDI.lblStatusUpdate.Text = "Ready"
            frmTimeLockMDI.lblStatusUpdate.Invalidate()
            frmTimeLockMDI.prgProgressBar.Value = 0
            frmTimeLockMDI.prgProgressBar.Invalidate()
            frmTimeLockMDI.tmrHideProgressBar.Enabled = True
            Application.DoEvents()
            MessageBox.Show("Cannot load TPE file. File may be be corrupt, not the correct version for this software or locked. Please try another file." & vbCrLf & vbCrLf & "Error message:" & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.StackTrace & "", "Timelock Experiment Data to TPE Log File", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Copies through frmExpGenDataMDI.Copy_ExpGen_Data. This grid's own copy, Copy_PSURP_Data, is
    ''' reached through ToolStripMenuItem34.
    ''' </summary>
    Private Sub CopyExperimentDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyExperimentDataToolStripMenuItem.Click
        frmExpGenDataMDI.Copy_ExpGen_Data()
    End Sub

    Public Sub Copy_PSURP_Data()

        ' Selects a range sized by the sheet's full row and column counts, copies it with all
        ' clipboard options, then clears the selection so the grid is not left highlighted.
        fpTPadData.Sheets(0).AddSelection(-1, 0, fpTPadData.Sheets(0).RowCount, fpTPadData.Sheets(0).ColumnCount)
        fpTPadData.Sheets(0).ClipboardCopy(FarPoint.Win.Spread.ClipboardCopyOptions.All)
        fpTPadData.Sheets(0).ClipboardCopy()
        fpTPadData.Sheets(0).ClearSelection()

    End Sub

    Private Sub ToolStripMenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem34.Click
        Copy_PSURP_Data()
    End Sub

    ''' <summary>
    ''' DoEvents lets the wait cursor paint before the caller starts its long work.
    ''' </summary>
    Public Sub ShowWaitCursor()
        ' DISPLAY WAIT CURSOR
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Resets the main form's cursor through its own ShowCursor, then this form's cursor.
    ''' </summary>
    Public Sub ShowCursor()
        frmTimeLockMDI.ShowCursor()

        'USE THIS SETTING IF LOADING A LOT OF DATA SINCE THE WAIT TIMER INTERFERES WITH THE SPREADSHEET FORM UPDATE
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Copies the chart held by the graph form, not this grid.
    ''' </summary>
    Private Sub ToolStripMenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem33.Click

        frmTimeLockGraphMDI.Copy_Graph()

    End Sub

    ''' <summary>
    ''' Asks for a file name and writes one header line from the column headers, then one
    ''' tab-separated line per sheet row. A progress bar runs on the main form. Any failure is shown
    ''' in a message box and the status UI is reset.
    ''' </summary>
    Public Sub ExportPSURPSpreadsheetToTabFile()
        Try
            'THIS SUBROUTINE EXPORTS THE SPREADSHEET DATA TO A TAB DELIMITED FILE.
            'CHANGES THE CURSOR TO AN HOUR GLASS
            Dim lngCount As Integer
            Dim lngEndRange As Long
            Dim strPath, strFilename, strBuffer As String
            Dim sfStoreData As System.IO.StreamWriter
            Dim fpOutputFile As System.IO.FileStream
            Dim i, j, lngEndColumn As Integer
            Dim dlgSaveAs As New SaveFileDialog()
            dlgSaveAs.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            dlgSaveAs.Filter = "Tab Delimited Files (*.txt)|*.txt|All Files (*.*)|*.*"

            If dlgSaveAs.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                strFilename = dlgSaveAs.FileName
                'If CANCEL, EXIT SUBROUTINE
                If Len(strFilename) > 0 Then
                    frmTimeLockMDI.ShowWaitCursor()
                    frmTimeLockMDI.lblStatusUpdate.Text = "Exporting..."
                    frmTimeLockMDI.lblStatusUpdate.Invalidate()
                    Application.DoEvents()
                    'OPEN FILES TO BE STORED TO
                    fpOutputFile = New FileStream(strFilename, FileMode.Create, FileAccess.Write)

                    'CREATE STREAM WRITER
                    sfStoreData = New System.IO.StreamWriter(fpOutputFile)
                    ' Both ends are inclusive. With zero rows lngEndRange is -1, so the data loop
                    ' is skipped and the file holds only the header line.
                    lngEndRange = fpTPadData.Sheets(0).RowCount - 1
                    lngEndColumn = fpTPadData.Sheets(0).ColumnCount - 1

                    'SAVE HEADER DATA FIRST
                    strBuffer = ""
                    ' A tab is added only between columns. Three headers "A", "B", "C" give
                    ' "A<tab>B<tab>C" with no trailing tab.
                    For j = 0 To lngEndColumn
                        strBuffer = strBuffer & fpTPadData.Sheets(0).ColumnHeader.Cells(0, j).Text
                        If j < lngEndColumn Then
                            strBuffer = strBuffer & vbTab
                        End If
                    Next j
                    ' Multi-line header text is flattened so each header stays on the single first
                    ' line of the file.
                    strBuffer = Replace(strBuffer, vbCrLf, " ")
                    'WRITE TO FILE
                    sfStoreData.WriteLine(strBuffer)

                    'SAVE DATA NEXT
                    For lngCount = 0 To lngEndRange

                        ' The current row and the last row index drive the main form's progress
                        ' bar.
                        frmTimeLockMDI.MainProgressBar(lngCount, lngEndRange)

                        strBuffer = ""

                        For j = 0 To lngEndColumn

                            'WRITE DATA COLUMN TO FILE
                            Dim strTemp As String
                            ' An empty cell yields Nothing. Trim turns it into "", so empty cells
                            ' become empty fields between tabs.
                            strTemp = fpTPadData.Sheets(0).Cells(lngCount, j).Value
                            strBuffer = strBuffer & Trim(strTemp)

                            If j < lngEndColumn Then
                                strBuffer = strBuffer & vbTab
                            End If
                        Next j

                        'WRITE TO FILE
                        sfStoreData.WriteLine(strBuffer)
                    Next lngCount

                    ' Closing the writer first flushes its buffered text into the stream, and then
                    ' the stream itself is closed.
                    sfStoreData.Close()
                    fpOutputFile.Close()
                    ' The bar is set to full and the timer is enabled. The hiding is left to the
                    ' main form's tmrHideProgressBar.
                    frmTimeLockMDI.prgProgressBar.Value = 100
                    frmTimeLockMDI.prgProgressBar.Invalidate()
                    Application.DoEvents()
                    frmTimeLockMDI.tmrHideProgressBar.Enabled = True
                    frmTimeLockMDI.ShowCursor()
                End If
            End If

        Catch Excpt As Exception
            ' Reports the error, then returns the cursor, status label and progress bar to idle.
            MessageBox.Show("Cannot export. File may be be locked, corrupt or not the correct version for this software. Please try another file." & vbCrLf & vbCrLf & "Error message:" & vbCrLf & vbCrLf & Excpt.Message & vbCrLf & vbCrLf & Excpt.StackTrace & "", "Timelock Experiment Data to PSURP Log File", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
            ShowCursor()
            frmTimeLockMDI.lblStatusUpdate.Text = "Ready"
            frmTimeLockMDI.lblStatusUpdate.Invalidate()
            frmTimeLockMDI.prgProgressBar.Value = 0
            frmTimeLockMDI.prgProgressBar.Invalidate()
            frmTimeLockMDI.tmrHideProgressBar.Enabled = True
        End Try
    End Sub

    Private Sub fpTPadData_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles fpTPadData.CellDoubleClick
        'THIS SUBROUTINE HIGHLIGHTS THE CALL TIME CURSORS & CHANGES THE SELECTION CELL COLOUR
        'TO THAT OF THE CURSOR COLOUR USED ON THE GRAPH.
        Dim lngSPRow As Long
        Dim lngSPColumn As Integer
        Dim intValue As Integer
        ' The active cell at the time of the double-click decides the action. Only columns 3 to 7
        ' are handled, and each column has its own scatter plot colour and graph cursor.
        lngSPRow = fpTPadData.Sheets(0).ActiveRowIndex
        lngSPColumn = fpTPadData.Sheets(0).ActiveColumnIndex

        'CHECK WHICH COLUMN
        If lngSPColumn = 3 Then
            'COLUMN 3 IS KEY UP PORT A VALUE
            If fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = frmTimeLockGraphMDI.ScatterPlot1.LineColor Then

                'RESET BACKGROUND COLOUR
                fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = Color.White
                frmTimeLockGraphMDI.curButton1.Visible = False
            Else
                ' The cell value is converted to Integer and becomes the cursor's Y position.
                intValue = fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).Value
                frmTimeLockGraphMDI.curButton1.YPosition = intValue
                frmTimeLockGraphMDI.curButton1.Visible = True
                ' The cursor's X position is the grid row index, and the cell is then painted in
                ' the plot's line colour, which marks it as on for the next double-click.
                frmTimeLockGraphMDI.curButton1.XPosition = lngSPRow
                fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = frmTimeLockGraphMDI.ScatterPlot1.LineColor
            End If
        End If
        ' Column 4 uses the same toggle with ScatterPlot2 and curButton2. Columns 5, 6 and 7
        ' follow with plots and cursors 3, 4 and 5.
        If lngSPColumn = 4 Then
            'COLUMN 4 IS KEY DOWN PORT A VALUE
            If fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = frmTimeLockGraphMDI.ScatterPlot2.LineColor Then

                'RESET BACKGROUND COLOUR
                fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = Color.White
                frmTimeLockGraphMDI.curButton2.Visible = False
            Else
                intValue = fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).Value
                frmTimeLockGraphMDI.curButton2.YPosition = intValue
                frmTimeLockGraphMDI.curButton2.Visible = True
                frmTimeLockGraphMDI.curButton2.XPosition = lngSPRow
                fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = frmTimeLockGraphMDI.ScatterPlot2.LineColor
            End If
        End If
        If lngSPColumn = 5 Then
            'COLUMN 5 IS KEY DOWN ALL VALUE
            If fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = frmTimeLockGraphMDI.ScatterPlot3.LineColor Then

                'RESET BACKGROUND COLOUR
                fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = Color.White
                frmTimeLockGraphMDI.curButton3.Visible = False
            Else
                intValue = fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).Value
                frmTimeLockGraphMDI.curButton3.YPosition = intValue
                frmTimeLockGraphMDI.curButton3.Visible = True
                frmTimeLockGraphMDI.curButton3.XPosition = lngSPRow
                fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = frmTimeLockGraphMDI.ScatterPlot3.LineColor
            End If
        End If

        If lngSPColumn = 6 Then
            'COLUMN 6 IS KEY UP ALL VALUE
            If fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = frmTimeLockGraphMDI.ScatterPlot4.LineColor Then

                'RESET BACKGROUND COLOUR
                fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = Color.White
                frmTimeLockGraphMDI.curButton4.Visible = False
            Else
                intValue = fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).Value
                frmTimeLockGraphMDI.curButton4.YPosition = intValue
                frmTimeLockGraphMDI.curButton4.Visible = True
                frmTimeLockGraphMDI.curButton4.XPosition = lngSPRow
                fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = frmTimeLockGraphMDI.ScatterPlot4.LineColor
            End If

        End If

        If lngSPColumn = 7 Then
            'COLUMN 7 IS FUNCTION BUTTON NUMBER
            If fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = frmTimeLockGraphMDI.ScatterPlot5.LineColor Then

                'RESET BACKGROUND COLOUR
                fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = Color.White
                frmTimeLockGraphMDI.curButton5.Visible = False
            Else
                intValue = fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).Value
                frmTimeLockGraphMDI.curButton5.YPosition = intValue
                frmTimeLockGraphMDI.curButton5.Visible = True
                frmTimeLockGraphMDI.curButton5.XPosition = lngSPRow
                fpTPadData.Sheets(0).Cells(lngSPRow, lngSPColumn).BackColor = frmTimeLockGraphMDI.ScatterPlot5.LineColor
            End If
        End If


    End Sub

    ''' <summary>
    ''' Scans column 11 downward from lngActiveRow and stops at the first non-empty cell. That cell
    ''' becomes the active cell and is scrolled into view, and its row is stored in
    ''' intFirstKeyDownSearchPointer. Example: start 5, rows 5 and 6 empty, row 7 filled gives
    ''' pointer 7, active cell (7, 11) and lngActiveRow 8.
    ''' </summary>
    Private Sub JumpToNextFirstKeyDown()
        Dim lngEndRange As Integer
        Dim lngLoop As Integer
        Dim strAction As String

        frmTimeLockMDI.ShowWaitCursor()
        frmTimeLockMDI.lblStatusUpdate.Text = "Searching..."
        frmTimeLockMDI.lblStatusUpdate.Invalidate()
        Application.DoEvents()

        lngEndRange = fpTPadData.Sheets(0).RowCount - 1
        ' Clamps a negative start so the scan begins at row 0 or later.
        If lngActiveRow < 0 Then lngActiveRow = 0


        ' This step moves the pointer one row ahead only when it lies strictly between 0 and the
        ' last row. Before any match the pointer is used only for the progress bar.
        If intFirstKeyDownSearchPointer > 0 And intFirstKeyDownSearchPointer < lngEndRange Then
            intFirstKeyDownSearchPointer = intFirstKeyDownSearchPointer + 1
        End If

        For lngLoop = lngActiveRow To lngEndRange

            frmTimeLockMDI.MainProgressBar(intFirstKeyDownSearchPointer, lngEndRange)

            ' An empty cell's Nothing value compares equal to "" in Visual Basic, so only cells
            ' with text count as a match.
            strAction = fpTPadData.Sheets(0).Cells(lngLoop, 11).Value

            If strAction <> "" Then

                intFirstKeyDownSearchPointer = lngLoop

                'LOCATE TO ACTIVE CELL & FORCE VIEW ON SCREEN
                fpTPadData.Sheets(0).SetActiveCell(lngLoop, 11)
                fpTPadData.ShowActiveCell(lngLoop, 11)
                Exit For
            End If
        Next lngLoop


        ' After a match this is one past the found row. With no match the loop leaves lngLoop at
        ' RowCount, so lngActiveRow becomes RowCount + 1. For example, 100 rows give 101, and
        ' later forward scans do not run until a click or a backward jump moves the start.
        lngActiveRow = lngLoop + 1

        frmTimeLockMDI.prgProgressBar.Value = 100
        frmTimeLockMDI.prgProgressBar.Invalidate()
        Application.DoEvents()
        frmTimeLockMDI.tmrHideProgressBar.Enabled = True
        frmTimeLockMDI.ShowCursor()
    End Sub

    Private Sub JumpToNextFirstKeyDownToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JumpToNextFirstKeyDownToolStripMenuItem.Click
        JumpToNextFirstKeyDown()
    End Sub

    ''' <summary>
    ''' Scans column 11 upward from just above the smaller of lngActiveRow and the last found row.
    ''' The nearest non-empty cell above becomes active and is stored as the new pointer.
    ''' </summary>
    Private Sub JumpToPreviousFirstKeyDown()
        'THIS FUNCTION JUMPS TO THE PREVIOUS KEY DOWN.
        Dim lngStartRange As Integer
        Dim lngLoop As Integer
        Dim strAction As String

        frmTimeLockMDI.ShowWaitCursor()
        frmTimeLockMDI.lblStatusUpdate.Text = "Searching..."
        frmTimeLockMDI.lblStatusUpdate.Invalidate()
        Application.DoEvents()

        lngStartRange = intFirstKeyDownSearchPointer
        If lngActiveRow < 0 Then lngActiveRow = 0

        ' The start is capped at the last found row and then moved up one. Example:
        ' pointer 10 and lngActiveRow 20 give a scan starting at row 9.
        If lngActiveRow > lngStartRange Then lngActiveRow = lngStartRange


        ' With both the start and the pointer at 0, this gives -1. A Step -1 loop from -1 to 0
        ' then runs no passes and nothing is selected.
        lngActiveRow = lngActiveRow - 1
        For lngLoop = lngActiveRow To 0 Step -1

            ' The bar is driven by the pointer against the row the scan started from, not by
            ' lngLoop.
            frmTimeLockMDI.MainProgressBar(intFirstKeyDownSearchPointer, lngStartRange)

            strAction = fpTPadData.Sheets(0).Cells(lngLoop, 11).Value

            If strAction <> "" Then
                intFirstKeyDownSearchPointer = lngLoop

                'LOCATE TO ACTIVE CELL & FORCE VIEW ON SCREEN
                fpTPadData.Sheets(0).SetActiveCell(lngLoop, 11)
                fpTPadData.ShowActiveCell(lngLoop, 11)
                Exit For
            End If
        Next lngLoop
        ' With no match the Step -1 loop ends at -1, so this becomes 0.
        lngActiveRow = lngLoop + 1

        frmTimeLockMDI.prgProgressBar.Value = 100
        frmTimeLockMDI.prgProgressBar.Invalidate()
        Application.DoEvents()
        frmTimeLockMDI.tmrHideProgressBar.Enabled = True
        frmTimeLockMDI.ShowCursor()
    End Sub

    Private Sub JumpToPreviousFirstKeyDownToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JumpToPreviousFirstKeyDownToolStripMenuItem.Click
        JumpToPreviousFirstKeyDown()
    End Sub

    ''' <summary>
    ''' F5 and F6 step back and forward through column 11, F7 and F8 do the same for column 13, and
    ''' Delete clears the highlights in columns 3 to 6.
    ''' </summary>
    Private Sub fpTPadData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fpTPadData.KeyDown
        'THIS SUBROUTINE CHECKS FOR OTHER KEY & JUMP TO NEXT / PREVIOUS KEY HITS

        Select Case e.KeyCode
            Case Keys.F5
                JumpToPreviousFirstKeyDown()
            Case Keys.F6
                JumpToNextFirstKeyDown()
            Case Keys.F7
                JumpToPreviousAllKeysUp()
            Case Keys.F8
                GoToNextAllKeysUp()
            Case Keys.Delete
                ClearAllHighLights()
        End Select

    End Sub

    ''' <summary>
    ''' Mirrors the backward column 11 search on column 13, using intAllKeysUpSearchPointer as both
    ''' the cap and the stored result.
    ''' </summary>
    Private Sub JumpToPreviousAllKeysUp()
        'THIS FUNCTION JUMPS TO THE PREVIOUS ALL KEY UP CELL.
        Dim lngStartRange As Integer
        Dim lngLoop As Integer
        Dim strAction As String
        frmTimeLockMDI.ShowWaitCursor()
        frmTimeLockMDI.lblStatusUpdate.Text = "Searching..."
        frmTimeLockMDI.lblStatusUpdate.Invalidate()
        Application.DoEvents()

        lngStartRange = intAllKeysUpSearchPointer
        If lngActiveRow < 0 Then lngActiveRow = 0

        ' Same capping as the key down search. Example: pointer 10 and lngActiveRow 20 give a scan
        ' starting at row 9.
        If lngActiveRow > lngStartRange Then lngActiveRow = lngStartRange

        lngActiveRow = lngActiveRow - 1
        For lngLoop = lngActiveRow To 0 Step -1

            frmTimeLockMDI.MainProgressBar(intAllKeysUpSearchPointer, lngStartRange)

            strAction = fpTPadData.Sheets(0).Cells(lngLoop, 13).Value

            If strAction <> "" Then
                intAllKeysUpSearchPointer = lngLoop


                'LOCATE TO ACTIVE CELL & FORCE VIEW ON SCREEN
                fpTPadData.Sheets(0).SetActiveCell(lngLoop, 13)
                fpTPadData.ShowActiveCell(lngLoop, 13)
                Exit For
            End If
        Next lngLoop
        ' With no match the loop ends at -1, so this becomes 0.
        lngActiveRow = lngLoop + 1

        frmTimeLockMDI.prgProgressBar.Value = 100
        frmTimeLockMDI.prgProgressBar.Invalidate()
        Application.DoEvents()
        frmTimeLockMDI.tmrHideProgressBar.Enabled = True
        frmTimeLockMDI.ShowCursor()
    End Sub

    Private Sub JumpToPreviousAllKeysUpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JumpToPreviousAllKeysUpToolStripMenuItem.Click
        JumpToPreviousAllKeysUp()
    End Sub

    ''' <summary>
    ''' Mirrors the forward column 11 search on column 13. It has the same pointer step, the same
    ''' Nothing-equals-"" test and the same RowCount + 1 result when nothing is found.
    ''' </summary>
    Private Sub GoToNextAllKeysUp()
        Dim lngEndRange As Integer
        Dim lngLoop As Integer
        Dim strAction As String


        frmTimeLockMDI.ShowWaitCursor()
        frmTimeLockMDI.lblStatusUpdate.Text = "Searching..."
        frmTimeLockMDI.lblStatusUpdate.Invalidate()
        Application.DoEvents()

        lngEndRange = fpTPadData.Sheets(0).RowCount - 1
        If lngActiveRow < 0 Then lngActiveRow = 0

        If intAllKeysUpSearchPointer > 0 And intAllKeysUpSearchPointer < lngEndRange Then
            intAllKeysUpSearchPointer = intAllKeysUpSearchPointer + 1
        End If

        For lngLoop = lngActiveRow To lngEndRange

            frmTimeLockMDI.MainProgressBar(intAllKeysUpSearchPointer, lngEndRange)

            strAction = fpTPadData.Sheets(0).Cells(lngLoop, 13).Value

            If strAction <> "" Then

                intAllKeysUpSearchPointer = lngLoop

                'LOCATE TO ACTIVE CELL & FORCE VIEW ON SCREEN
                fpTPadData.Sheets(0).SetActiveCell(lngLoop, 13)
                fpTPadData.ShowActiveCell(lngLoop, 13)
                Exit For
            End If
        Next lngLoop

        lngActiveRow = lngLoop + 1

        frmTimeLockMDI.prgProgressBar.Value = 100
        frmTimeLockMDI.prgProgressBar.Invalidate()
        Application.DoEvents()
        frmTimeLockMDI.tmrHideProgressBar.Enabled = True
        frmTimeLockMDI.ShowCursor()
    End Sub

    Private Sub GoToNextAllKeysUpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToNextAllKeysUpToolStripMenuItem.Click
        GoToNextAllKeysUp()
    End Sub

    Private Sub ClearAllCallHighlightsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllCallHighlightsToolStripMenuItem.Click
        ClearAllHighLights()
    End Sub

    ''' <summary>
    ''' Paints columns 3 to 6 white in every row with a progress bar. The double-click toggle reads
    ''' the back colour, so after this a double-click in those cells places its cursor again.
    ''' </summary>
    Private Sub ClearAllHighLights()
        'THIS FUNCTION CLEARS ALL THE HIGHLIGHTS ON THE SPREADSHEET

        Dim lngEndRange As Long
        Dim lngCount As Long

        frmTimeLockMDI.ShowWaitCursor()
        frmTimeLockMDI.lblStatusUpdate.Text = "Clearing highlights..."
        frmTimeLockMDI.lblStatusUpdate.Invalidate()
        Application.DoEvents()

        lngEndRange = fpTPadData.Sheets(0).RowCount - 1

        For lngCount = 0 To lngEndRange

            frmTimeLockMDI.MainProgressBar(lngCount, lngEndRange)

            fpTPadData.Sheets(0).Cells(lngCount, 3).BackColor = Color.White
            fpTPadData.Sheets(0).Cells(lngCount, 4).BackColor = Color.White
            fpTPadData.Sheets(0).Cells(lngCount, 5).BackColor = Color.White
            fpTPadData.Sheets(0).Cells(lngCount, 6).BackColor = Color.White
        Next lngCount
        frmTimeLockMDI.prgProgressBar.Value = 100
        frmTimeLockMDI.prgProgressBar.Invalidate()
        Application.DoEvents()
        frmTimeLockMDI.tmrHideProgressBar.Enabled = True
        frmTimeLockMDI.ShowCursor()
    End Sub

    ''' <summary>
    ''' Copies the clicked row into lngActiveRow. A forward jump then includes that row, and a
    ''' backward jump starts just above it or above the last found row, whichever is higher up.
    ''' </summary>
    Private Sub fpTPadData_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fpTPadData.MouseUp
        lngActiveRow = fpTPadData.Sheets(0).ActiveRowIndex
    End Sub

End Class
End Namespace
