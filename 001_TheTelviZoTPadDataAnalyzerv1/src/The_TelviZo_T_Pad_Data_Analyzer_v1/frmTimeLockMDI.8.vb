' Holds the toolbar and menu handlers of the MDI parent window, which link the experiment-data
' child form and the T-Pad log child form. Before timelocking, the handlers require both child
' spreadsheets to hold at least two rows and a selected key-down column (a non-negative
' intExpGenFirstKeyDownExpGenCol, set outside this file); only then do they call TimelockData.
' Graph requests check the row counts only. Copy, export and open actions are passed to methods on
' the child forms. The handlers can also save either spreadsheet as an .xlsx file and arrange the
' MDI child windows.
Option Explicit On

Imports FarPoint.Excel
Imports FarPoint.Win.Spread

Imports System
Imports System.IO
Imports System.Threading

Imports System.Security

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmTimeLockMDI
    Inherits System.Windows.Forms.Form


#Region "Toolbar Event Procedures"

    ''' <summary>
    ''' Toolbar entry point for timelocking; the menu handler further down applies the same two
    ''' checks in the same order.
    ''' </summary>
    Private Sub ToolStripButtonTimeLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTimeLock.Click

        'First check to ensure both datasets have been loaded.
        If frmExpGenDataMDI.fpExpGenData.Sheets(0).RowCount < 2 Or frmTPadDataMDI.fpTPadData.Sheets(0).RowCount < 2 Then

            ' Because the test above uses Or rather than OrElse, both sheets' row counts are read
            ' even when the first is already too short; a sheet with zero or one row counts as not
            ' loaded.
            Dim message4 As String = "Please ensure you load both an Experiment Data file (CSV) and a T-Pad Event Log file (TPE) before you try to timelock the data."
            Dim caption4 As String = "Timelock Experiment Data to T-Pad Log File"
            Dim buttons4 As MessageBoxButtons = MessageBoxButtons.OKCancel
            Dim result4 As DialogResult = MessageBox.Show(message4, caption4, buttons4, MessageBoxIcon.Information)

            ' Returning here means the column check below is never reached while either sheet is
            ' short of rows.
            Exit Sub

        End If

        'Ensure Response Key Down column has been highlighted
        If intExpGenFirstKeyDownExpGenCol < 0 Then

            ' A negative index means no column has been picked; index 0 is a valid first column
            ' and passes.
            Dim message3 As String = "Please select 'Response Key Down' column before you try to timelock the data." + vbCrLf + vbCrLf + _
                                       "Each column should have timestamp data which is in the format shown below:" + vbCrLf + vbCrLf + _
                                       "2021/09/23 09:17:40.854" + vbCrLf + vbCrLf + _
                                       "yyyy/MM/dd HH/mm/ss.SSS"
            Dim caption3 As String = "Timelock Experiment Data to T-Pad Log File"
            Dim buttons3 As MessageBoxButtons = MessageBoxButtons.OKCancel
            Dim result3 As DialogResult = MessageBox.Show(message3, caption3, buttons3, MessageBoxIcon.Information)

            ' TimelockData is reached only when both sheets have two or more rows and a column
            ' index of 0 or more is set.
            Exit Sub

        Else

            'Timelock the data (convert timestamps to PSURP sample numbers)
            TimelockData()

        End If

    End Sub

    ''' <summary>
    ''' Only the two row counts are checked here, not the key-down column or whether TimelockData
    ''' has run, so Graph_Data works on whatever the sheets hold now.
    ''' </summary>
    Private Sub ToolStripGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripGraph.Click

        'Ensure thje datasets have been loaded and timelocked
        If frmExpGenDataMDI.fpExpGenData.Sheets(0).RowCount < 2 Or frmTPadDataMDI.fpTPadData.Sheets(0).RowCount < 2 Then

            Dim message2 As String = "Please ensure you load both an Experiment Data file (CSV) and a Pressure Sensitive Log file (PSL) and timelock them before you try to graph the data."
            Dim caption2 As String = "Timelock Experiment Data to PSURP Log File"
            Dim buttons2 As MessageBoxButtons = MessageBoxButtons.OKCancel
            Dim result2 As DialogResult = MessageBox.Show(message2, caption2, buttons2, MessageBoxIcon.Information)

            Exit Sub

        Else

            'Graph the data
            Graph_Data()

        End If

    End Sub

#End Region

#Region "Menu Event Procedures"

    ''' <summary>
    ''' Copying is done entirely by the experiment-data form's own routine.
    ''' </summary>
    Private Sub CopyExperimentDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyExperimentDataToolStripMenuItem.Click

        frmExpGenDataMDI.Copy_ExpGen_Data()

    End Sub

    ''' <summary>
    ''' The graph form copies its own chart.
    ''' </summary>
    Private Sub CopyGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyGraphToolStripMenuItem.Click

        frmTimeLockGraphMDI.Copy_Graph()

    End Sub

    ''' <summary>
    ''' Copy_PSURP_Data is called on the experiment-data form, not on the T-Pad form.
    ''' </summary>
    Private Sub CopyPSURPLogTimelockedDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyPSURPLogTimelockedDataToolStripMenuItem.Click

        frmExpGenDataMDI.Copy_PSURP_Data()

    End Sub

    ''' <summary>
    ''' The tab-file export of the experiment sheet is carried out by its own form.
    ''' </summary>
    Private Sub ExportExperimentSpreadsheetToTABToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportExperimentSpreadsheetToTABToolStripMenuItem.Click

        frmExpGenDataMDI.ExportExperimentSpreadsheetToTabFile()

    End Sub

    ''' <summary>
    ''' This menu item passes the T-Pad sheet to that form's tab-file export routine.
    ''' </summary>
    Private Sub ExportToCSVFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToCSVFileToolStripMenuItem.Click

        frmTPadDataMDI.ExportPSURPSpreadsheetToTabFile()

    End Sub

    ''' <summary>
    ''' Menu copy of the toolbar timelock handler: the If/ElseIf chain gives exactly one outcome,
    ''' either the missing-data notice, the missing-column notice, or TimelockData.
    ''' </summary>
    Private Sub TimelockExperimentDataToPSURPLogFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimelockExperimentDataToPSURPLogFileToolStripMenuItem.Click

        'First check to ensure both datasets have been loaded.
        If frmExpGenDataMDI.fpExpGenData.Sheets(0).RowCount < 2 Or frmTPadDataMDI.fpTPadData.Sheets(0).RowCount < 2 Then

            Dim message2 As String = "Please ensure you load both an Experiment Data file (CSV) and a Pressure Sensitive Log file (PSL) before you try to timelock the data."
            Dim caption2 As String = "Timelock Experiment Data to PSURP Log File"
            Dim buttons2 As MessageBoxButtons = MessageBoxButtons.OKCancel
            Dim result2 As DialogResult = MessageBox.Show(message2, caption2, buttons2, MessageBoxIcon.Information)

            Exit Sub

        ElseIf intExpGenFirstKeyDownExpGenCol < 0 Then

            'Ensure Response Key Down column has been highlighted
            Dim message3 As String = "Please select 'Response Key Down' column before you try to timelock the data." + vbCrLf + vbCrLf + _
                                       "Each column should have timestamp data which is in the format shown below:" + vbCrLf + vbCrLf + _
                                       "2021/09/23 09:17:40.854" + vbCrLf + vbCrLf + _
                                       "yyyy/MM/dd HH/mm/ss.SSS"
            Dim caption3 As String = "Timelock Experiment Data to PSURP Log File"
            Dim buttons3 As MessageBoxButtons = MessageBoxButtons.OKCancel
            Dim result3 As DialogResult = MessageBox.Show(message3, caption3, buttons3, MessageBoxIcon.Information)

            Exit Sub

        Else

            'Timelock the data (convert timestamps to PSURP sample numbers)
            TimelockData()

        End If

    End Sub

    ''' <summary>
    ''' Menu copy of the toolbar graph handler, with the same row-count check only.
    ''' </summary>
    Private Sub ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem.Click

        'Ensure thje datasets have been loaded and timelocked
        If frmExpGenDataMDI.fpExpGenData.Sheets(0).RowCount < 2 Or frmTPadDataMDI.fpTPadData.Sheets(0).RowCount < 2 Then

            Dim message2 As String = "Please ensure you load both an Experiment Data file (CSV) and a Pressure Sensitive Log file (PSL) and timelock them before you try to graph the data."
            Dim caption2 As String = "Timelock Experiment Data to PSURP Log File"
            Dim buttons2 As MessageBoxButtons = MessageBoxButtons.OKCancel
            Dim result2 As DialogResult = MessageBox.Show(message2, caption2, buttons2, MessageBoxIcon.Information)

            Exit Sub

        Else

            'Graph the data
            Graph_Data()

        End If

    End Sub

    ''' <summary>
    ''' Saves the T-Pad spreadsheet as an .xlsx workbook; the experiment-sheet export further down
    ''' does the same thing for the other grid.
    ''' </summary>
    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click

        Try

            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.Filter = "Excel File (.xlsx)|*.xlsx"

            ' Any dialog result other than OK, such as Cancel, skips the write and leaves no file
            ' behind.
            Dim ShowSavedialog As Boolean = (saveFileDialog1.ShowDialog = DialogResult.OK)

            If ShowSavedialog = True Then

                Dim mystream As System.IO.Stream
                ' OpenFile creates or truncates the file chosen by the user before anything is
                ' written to it.
                mystream = saveFileDialog1.OpenFile

                Try
                    ' UseOOXMLFormat writes the Open XML format that matches the .xlsx filter.
                    frmTPadDataMDI.fpTPadData.SaveExcel(mystream, ExcelSaveFlags.SaveAsFiltered Or ExcelSaveFlags.SaveAsViewed Or ExcelSaveFlags.UseOOXMLFormat Or ExcelSaveFlags.DocumentCaching)
                Finally
                    ' The Finally block releases the file handle even if SaveExcel throws; the
                    ' exception then goes on to the outer Catch.
                    mystream.Close()
                End Try

            End If

            saveFileDialog1.Dispose()

        Catch ex As Exception

            ' The message includes both the exception text and its stack trace. The Catch block
            ' then puts the cursor, status label and progress bar back to their idle state,
            ' because a failed export may leave them in a busy state.
            MessageBox.Show("Cannot export. File may be be locked, corrupt or not the correct version for this software. Please try another file." + vbCrLf + vbCrLf + "Error message:" + vbCrLf + vbCrLf + ex.Message + vbCrLf + vbCrLf + ex.StackTrace + "", "Timelock Experiment Data to PSURP Log File", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

            'Ensure that the cursor has been reset
            ShowCursor()

            'Reset progress bar and status window
            lblStatusUpdate.Text = "Ready"
            lblStatusUpdate.Invalidate()

            ' The value is reset to zero before the hide timer starts, so the next operation
            ' begins from an empty bar.
            prgProgressBar.Value = 0
            prgProgressBar.Invalidate()
            tmrHideProgressBar.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' Closing the MDI parent also closes its child forms, which ends the session.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        'Close the parent form
        Me.Close()

    End Sub

    ''' <summary>
    ''' Export the Experiment data (with timestamps) to a .xlsx Excel file for use with Microsoft Excel
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ExportExperimentSpreadsheetToExcelFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportExperimentSpreadsheetToExcelFileToolStripMenuItem.Click

        Try

            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.Filter = "Excel File (.xlsx)|*.xlsx"

            ' As with the T-Pad export, any result other than OK skips the write.
            Dim ShowSaveDialog As Boolean = (saveFileDialog1.ShowDialog = DialogResult.OK)

            If ShowSaveDialog = True Then

                Dim mystream As System.IO.Stream
                mystream = saveFileDialog1.OpenFile

                Try
                    frmExpGenDataMDI.fpExpGenData.SaveExcel(mystream, ExcelSaveFlags.SaveAsFiltered Or ExcelSaveFlags.SaveAsViewed Or ExcelSaveFlags.UseOOXMLFormat Or ExcelSaveFlags.DocumentCaching)
                Finally
                    ' The stream is closed whether or not the save succeeds.
                    mystream.Close()
                End Try

            End If

            saveFileDialog1.Dispose()

        Catch ex As Exception

            ' Same recovery steps as the T-Pad export handler: show the error, then reset the
            ' cursor, status label and progress bar.
            MessageBox.Show("Cannot export. File may be be locked, corrupt or not the correct version for this software. Please try another file." + vbCrLf + vbCrLf + "Error message:" + vbCrLf + vbCrLf + ex.Message + vbCrLf + vbCrLf + ex.StackTrace + "", "Timelock Experiment Data to PSURP Log File", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

            'Ensure that the cursor has been reset
            ShowCursor()

            'Reset progress bar and status window
            lblStatusUpdate.Text = "Ready"
            lblStatusUpdate.Invalidate()

            prgProgressBar.Value = 0
            prgProgressBar.Invalidate()
            tmrHideProgressBar.Enabled = True

        End Try

    End Sub

#End Region

#Region "Toolbar buttons Evnt procedure"

    ''' <summary>
    ''' The loading of the T-Pad log is done entirely by that form's Open_TPE_File.
    ''' </summary>
    Private Sub ToolStripButtonOpenPSLFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonOpenPSLFile.Click

        frmTPadDataMDI.Open_TPE_File()

    End Sub

#End Region

#Region "Window Menu Event Procedures"

    ''' <summary>
    ''' Restores the standard two-window layout. The steps run in order: re-parent the forms, set
    ''' them to Normal, show them, then tile them, so both appear as restored windows inside this
    ''' parent before the layout is applied.
    ''' </summary>
    Private Sub DefaultPositonsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultPositonsToolStripMenuItem.Click

        'Set parent of both child windows to this one (needed if they happen to be closed)
        frmTPadDataMDI.MdiParent = Me
        frmExpGenDataMDI.MdiParent = Me

        'Put both forms back to their original positions/sizes
        frmTPadDataMDI.WindowState = FormWindowState.Normal
        frmExpGenDataMDI.WindowState = FormWindowState.Normal

        'Show both forms
        frmTPadDataMDI.Show()
        frmExpGenDataMDI.Show()

        'Position both child forms horizontally
        Me.LayoutMdi(MdiLayout.TileHorizontal)

    End Sub

    ''' <summary>
    ''' Each of these handlers passes a fixed MdiLayout value to the framework's built-in
    ''' arrangement of the child windows.
    ''' </summary>
    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click

        Dim ChildForm As Form

        ' MdiChildren is returned as an array, so closing a form inside the loop does not change
        ' the sequence being walked.
        For Each ChildForm In Me.MdiChildren

            ChildForm.Close()

        Next

    End Sub

    ''' <summary>
    ''' ArrangeIcons lines up only the minimised child windows; open windows stay where they are.
    ''' </summary>
    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click

        Me.LayoutMdi(MdiLayout.ArrangeIcons)

    End Sub

#End Region

#Region "Open Files Event Procedures"

    ''' <summary>
    ''' The experiment-data form opens and loads the CSV file itself.
    ''' </summary>
    Private Sub ToolStripButtonOpenExperimentFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonOpenExperimentFile.Click

        frmExpGenDataMDI.Open_CSV_File()

    End Sub

#End Region

#Region "Help Menu"


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        ' ShowDialog is modal, so this window stays blocked until the About box is closed.
        frmAbout.ShowDialog()

    End Sub

#End Region

End Class
End Namespace
