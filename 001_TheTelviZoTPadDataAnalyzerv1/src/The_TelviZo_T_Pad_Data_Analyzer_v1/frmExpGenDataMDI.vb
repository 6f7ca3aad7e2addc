' Loads, copies and exports the experiment data held in FarPoint Spread grids. Open_CSV_File lets
' the user pick a CSV through the dialog owned by frmTimeLockMDI, shows the name and path on this
' form, then leaves the loading to frmTimeLockMDI.Load_Exp_Gen_Data. The copy routines select a
' whole first sheet, copy it to the clipboard twice and then clear the selection. The export
' writes this form's first sheet as tab-delimited text and reports progress through
' frmTimeLockMDI's status label, progress bar and hide timer. Two menu handlers store the active
' column index in shared variables and echo it in labels.
Option Explicit On
Option Strict On

Imports System.IO
Imports FarPoint.Win.Spread.CellType

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmExpGenDataMDI


    ''' <summary>
    ''' Clears memory first, then runs the load only when the user confirms the dialog.
    ''' </summary>
    Public Sub Open_CSV_File()

        Dim strFullFilePath As String
        Dim intPointerCSVFilename As Integer
        Dim strCSVFilename As String

        ' CLEAN RAM DOWN HERE TO SAVE ON RE-SCANS
        Call Free_RAM()

        frmTimeLockMDI.OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        strCSVFilename = ""
        frmTimeLockMDI.OpenFileDialog.FileName = ""
        frmTimeLockMDI.OpenFileDialog.Filter = "Exp Gen Data File (*.csv)|*.csv|All files (*.*)|*.*"

        If frmTimeLockMDI.OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then

            Me.Cursor = Cursors.WaitCursor

            strFullFilePath = frmTimeLockMDI.OpenFileDialog.FileName

            ' InStrRev gives the 1-based position of the last backslash, or 0 if there is none;
            ' for "C:\data\run1.csv" (16 characters) the backslash is at 8, so Right keeps the
            ' last 8 characters, "run1.csv".
            intPointerCSVFilename = InStrRev(strFullFilePath, "\")
            If intPointerCSVFilename <> 0 Then
                strCSVFilename = Strings.Right(strFullFilePath, Len(strFullFilePath) - intPointerCSVFilename)
            End If

            ' Appends to the current caption instead of replacing it, so each confirmed open adds
            ' another " - name" suffix; with no backslash the suffix is just " - ".
            Me.Text = Me.Text & " - " & strCSVFilename

            ' Lets the new caption and wait cursor paint before the load call blocks the UI
            ' thread.
            Application.DoEvents()

            ' The full path goes into the text box before the load is started.
            txtCSVFilename.Text = strFullFilePath

            Call frmTimeLockMDI.Load_Exp_Gen_Data()

        End If

        ' Runs whether or not the dialog was confirmed, so a cancelled open still restores the
        ' cursor.
        Me.Cursor = Cursors.Default

    End Sub


    Private Sub ToolStripMenuItem33_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem33.Click
        ' COPY THE GRAPHS TO CLIPBOARD
        frmTimeLockGraphMDI.nicButtonGraph.ToClipboard()

    End Sub

    Private Sub ToolStripMenuItem34_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem34.Click
        ' THIS WILL COPY LABVIEW DATA TO CLIPBOARD FOR PASTING IN TO LOG BOOK
        Call Copy_PSURP_Data()

    End Sub

    ''' <summary>
    ''' Selects from column 0 across RowCount rows and ColumnCount columns of the first sheet of
    ''' frmTPadDataMDI's grid, copies it, then drops the selection.
    ''' </summary>
    Public Sub Copy_PSURP_Data()
        ' THIS WILL COPY LABVIEW DATA TO CLIPBOARD FOR PASTING IN TO LOG BOOK
        frmTPadDataMDI.fpTPadData.Sheets(0).AddSelection(-1, 0, frmTPadDataMDI.fpTPadData.Sheets(0).RowCount, frmTPadDataMDI.fpTPadData.Sheets(0).ColumnCount)
        frmTPadDataMDI.fpTPadData.Sheets(0).ClipboardCopy(FarPoint.Win.Spread.ClipboardCopyOptions.None)

        'DO A SECOND COPY AS FIRST COPY DOSE NOT GRAB CELL TAGS LOCKED/UNLOCKED
        frmTPadDataMDI.fpTPadData.Sheets(0).ClipboardCopy()

        ' Clearing the selection leaves the grid as it was before the copy.
        frmTPadDataMDI.fpTPadData.Sheets(0).ClearSelection()

    End Sub

    Private Sub CopyExperimentDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyExperimentDataToolStripMenuItem.Click
        'THIS WILL COPY TIMELOCK DATA UP TO SPACE.
        Call Copy_ExpGen_Data()

    End Sub


    ''' <summary>
    ''' Same select, double copy and clear sequence as Copy_PSURP_Data, applied to this form's own
    ''' grid.
    ''' </summary>
    Public Sub Copy_ExpGen_Data()
        'THIS WILL COPY TIMELOCK DATA UP TO SPACE.
        fpExpGenData.Sheets(0).AddSelection(-1, 0, fpExpGenData.Sheets(0).RowCount, fpExpGenData.Sheets(0).ColumnCount)
        fpExpGenData.Sheets(0).ClipboardCopy(FarPoint.Win.Spread.ClipboardCopyOptions.None)

        'DO A SECOND COPY AS FIRST COPY DOSE NOT GRAB CELL TAGS LOCKED/UNLOCKED
        fpExpGenData.Sheets(0).ClipboardCopy()

        fpExpGenData.Sheets(0).ClearSelection()

    End Sub

    ''' <summary>
    ''' Writes one header line, then one line per sheet row, with cells joined by tabs and no
    ''' trailing tab.
    ''' </summary>
    Public Sub ExportExperimentSpreadsheetToTabFile()

        Dim intCounter As Integer
        Dim lngRow As Integer
        Dim intEndCol As Integer
        Dim strReadline As String
        Dim strPartOriginal As String
        Dim strCSVFilename As String
        Dim lngTotalRows As Long
        Dim saveFileDialog As SaveFileDialog
        Dim streamWriter As StreamWriter = Nothing
        Dim fsStream As FileStream = Nothing

        Try

            saveFileDialog = New SaveFileDialog()
            saveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            ' Set filter options and filter index.
            saveFileDialog.Filter = "Tab Delimited Files (*.txt)|*.txt|All Files (*.*)|*.*"


            If saveFileDialog.ShowDialog(Me) = DialogResult.OK Then

                strCSVFilename = saveFileDialog.FileName

                ' Guards against an empty file name even after OK.
                If Len(strCSVFilename) > 0 Then

                    frmTimeLockMDI.ShowWaitCursor()

                    frmTimeLockMDI.lblStatusUpdate.Text = "Exporting..."
                    frmTimeLockMDI.lblStatusUpdate.Invalidate()

                    System.Windows.Forms.Application.DoEvents()

                    'SET UP FILE
                    fsStream = New FileStream(strCSVFilename, FileMode.Create, FileAccess.Write)
                    streamWriter = New StreamWriter(fsStream)

                    ' Both values are last indexes, not counts; an empty sheet gives -1, so only
                    ' the header line is written.
                    lngTotalRows = fpExpGenData.Sheets(0).RowCount - 1
                    intEndCol = fpExpGenData.Sheets(0).ColumnCount - 1

                    'WRITE THE COLUMN HEADERS
                    strReadline = ""
                    ' For three columns headed A, B and C this builds "A<tab>B<tab>C".
                    For intCounter = 0 To intEndCol
                        strPartOriginal = fpExpGenData.Sheets(0).ColumnHeader.Cells(0, intCounter).Text
                        strReadline &= strPartOriginal
                        If intCounter < intEndCol Then
                            strReadline &= vbTab
                        End If
                    Next

                    ' Multi-line header text is flattened with spaces so the header stays on one
                    ' output line.
                    strReadline = Replace(strReadline, vbCrLf, " ")
                    'PRINT THE DATA
                    streamWriter.WriteLine(strReadline)

                    'WRITE THE DATA
                    For lngRow = 0 To CInt(lngTotalRows)
                        ' Passes the current row and last index so the main form can show progress
                        ' per row.
                        Call frmTimeLockMDI.MainProgressBar(lngRow, lngTotalRows)
                        strReadline = ""
                        For intCounter = 0 To intEndCol
                            ' CStr of an empty cell value gives an empty string, so empty cells
                            ' become empty fields.
                            strPartOriginal = CStr(fpExpGenData.Sheets(0).Cells(lngRow, intCounter).Value)
                            strReadline &= Trim(strPartOriginal)
                            If intCounter < intEndCol Then
                                strReadline &= vbTab
                            End If
                        Next
                        streamWriter.WriteLine(strReadline)

                    Next

                    ' The writer is closed before its underlying stream.
                    streamWriter.Close()
                    fsStream.Close()

                    ' Forces the bar to full; the timer enabled below is what hides it afterwards.
                    frmTimeLockMDI.prgProgressBar.Value = 100
                    frmTimeLockMDI.prgProgressBar.Invalidate()

                    System.Windows.Forms.Application.DoEvents()

                    frmTimeLockMDI.tmrHideProgressBar.Enabled = True

                    frmTimeLockMDI.ShowCursor()


                End If

            End If

        Catch ex As Exception

            ' Closing the writer also closes its stream; if only the stream was opened, close it alone.
            If streamWriter IsNot Nothing Then
                streamWriter.Close()
            ElseIf fsStream IsNot Nothing Then
                fsStream.Close()
            End If

            ' The message shows the exception text and stack trace; either button only dismisses
            ' the box.
            MessageBox.Show("Cannot export. File may be be locked, corrupt or not the correct version for this software. Please try another file." _
            & vbCrLf & vbCrLf & "Error message:" & vbCrLf & vbCrLf _
            & ex.Message & vbCrLf & vbCrLf & ex.StackTrace & "", "Timelock Experiment Data to PSURP Log File", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

            frmTimeLockMDI.ShowCursor()

            ' Puts the shared status label, progress bar and hide timer back to an idle state
            ' after a failure.
            frmTimeLockMDI.lblStatusUpdate.Text = "Ready"
            frmTimeLockMDI.lblStatusUpdate.Invalidate()

            frmTimeLockMDI.prgProgressBar.Value = 0
            frmTimeLockMDI.prgProgressBar.Invalidate()

            frmTimeLockMDI.tmrHideProgressBar.Enabled = True


        End Try


    End Sub

    Private Sub SelectFirstKeyDoanColToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectFirstKeyDoanColToolStripMenuItem.Click

        ' Stores the active column index in a shared variable declared elsewhere; the label then
        ' shows the header text and index, such as "Time (4)".
        intExpGenFirstKeyDownExpGenCol = fpExpGenData.ActiveSheet.ActiveColumnIndex
        lblFirstKeyDownCol.Text = fpExpGenData.Sheets(0).ColumnHeader.Cells(0, intExpGenFirstKeyDownExpGenCol).Text & " (" & CStr(intExpGenFirstKeyDownExpGenCol) & ")"

    End Sub

    Private Sub SelectAllKeysUpColToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllKeysUpColToolStripMenuItem.Click

        ' Same as the handler above, but records the column for the all-keys-up value.
        intExpGenAllKeysUpExpGenCol = fpExpGenData.ActiveSheet.ActiveColumnIndex
        lblAllKeysUpCol.Text = fpExpGenData.Sheets(0).ColumnHeader.Cells(0, intExpGenAllKeysUpExpGenCol).Text & " (" & CStr(intExpGenAllKeysUpExpGenCol) & ")"

    End Sub

End Class
End Namespace
