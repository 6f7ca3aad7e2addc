' Formats the raw-data grid on the T-Pad data window and reports this process's memory and CPU
' load on a label. Relabel_Raw_Data works only on the column header and column widths of the first
' sheet of fpTPadData, reached through frmTPadDataMDI, so it changes another form's grid rather
' than a control of this form. UpdateRAMCPUUsage reads the current process's working set and the
' cpuCounter field and writes one combined string to lblRAMCPU. The two procedures share no state,
' and each one rebuilds its display from scratch every time it runs, so calling either again only
' repeats the same assignments.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmTimeLockMDI
    Inherits System.Windows.Forms.Form


    ' -----------------------------------------------------
    ' SECTION: PERFORMANCE MONITORING AND SYSTEM
    ' -----------------------------------------------------

    Private Sub Relabel_Raw_Data()

        ' HOUSE KEEPING
        Dim cellBorder As FarPoint.Win.BevelBorder
        ' One text cell type and one border object are built once and then assigned to many header
        ' cells below, so every header cell that receives them gets the same settings.
        Dim cellTextRotation As FarPoint.Win.Spread.CellType.TextCellType
        Dim ColHeaders(21) As String
        cellTextRotation = New FarPoint.Win.Spread.CellType.TextCellType
        ' Raised bevel with the same light gray (230,230,230) for both edge colors and a thickness
        ' of 1; the four trailing flags choose which sides are drawn, and only the last two are
        ' switched on here.
        cellBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, Color.FromArgb(230, 230, 230), Color.FromArgb(230, 230, 230), 1, False, False, True, True)
        ' Top-down text lets the labels of the narrow columns 4 to 17 run vertically inside the
        ' 70-high header row set further down.
        cellTextRotation.TextOrientation = FarPoint.Win.TextOrientation.TextTopDownRTL

        ' ROTATE BUTTON HEADERS AND TTL INPUT HEADERS
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 4).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 5).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 6).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 7).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 8).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 9).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 10).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 11).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 12).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 13).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 14).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 15).CellType = cellTextRotation
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 16).CellType = cellTextRotation
        ' Column 17 is the last rotated header; columns 0 to 3 and 18 to 20 keep horizontal text,
        ' and their widths of 80 to 200 leave room for it.
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 17).CellType = cellTextRotation

        ' HEADER BORDERS
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 0).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 1).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 2).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 3).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 4).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 5).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 6).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 7).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 8).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 9).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 10).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 11).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 12).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 13).Border = cellBorder
        ' Columns 19 and 20 are bordered out of sequence, but each assignment is independent, so
        ' the order has no effect and all 21 header cells, 0 through 20, end up with the same
        ' border.
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 19).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 20).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 14).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 15).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 16).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 17).Border = cellBorder
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 18).Border = cellBorder

        ' COLUMN WIDTHS
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(0).Width = 140
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(1).Width = 100
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(2).Width = 80
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(3).Width = 200

        ' The fourteen columns 4 to 17 are each 20 wide to match the rotated headers; widening one
        ' without changing its rotation would leave vertical text in a wide column.
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(4).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(5).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(6).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(7).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(8).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(9).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(10).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(11).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(12).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(13).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(14).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(15).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(16).Width = 20
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(17).Width = 20
        ' Columns 18 to 20 go back to 100, the same as column 1, because their headers are
        ' horizontal.
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(18).Width = 100
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(19).Width = 100
        frmTPadDataMDI.fpTPadData.Sheets(0).Columns(20).Width = 100

        ' SET COLUMN HEADERS
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Rows(0).Height = 70
        ' Every header is bottom-aligned, so the horizontal labels and the rotated ones all sit at
        ' the foot of the 70-high header row.
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 0).Text = "PC RTC"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        ' vbCrLf splits this label over two lines so it fits the 100-wide column 1.
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 1).Text = "Elapsed Windows" & vbCrLf & "HPC (mS)"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 2).Text = "T-Pad Hardware RTC (XiD)"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 3).Text = "JALROTEC v3 Format Data"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 4).Text = "B1 HH FP"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 5).Text = "B2 HH FP"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 6).Text = "B3 HH FP"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 7).Text = "B4 HH FP"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 8).Text = "B5 HH FP"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 9).Text = "B6 HH FP"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 10).Text = "B7 HH FP"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 11).Text = "B8 HH FP"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 12).Text = "B9 HH FP"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 13).Text = "B10 HH FP"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        ' Columns 14 to 17 continue the narrow, rotated layout that follows the ten B-numbered
        ' columns 4 to 13.
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 14).Text = "Opto 1"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 15).Text = "Opto 2"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 16).Text = "Voice K"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 17).Text = "TTL in"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        ' Columns 18 to 20 are the only labels after the rotated block, and they match the
        ' 100-wide columns and the borders set on cells 18 to 20.
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 18).Text = "Exp Gen Row"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 19).Text = "Confidence"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 20).Text = "Difference (mS)"
        frmTPadDataMDI.fpTPadData.Sheets(0).ColumnHeader.Cells(0, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom

    End Sub

    ''' <summary>
    ''' Builds a one-line status such as "RAM: 150 Mb / CPU: 7%" from the current process's working
    ''' set and the cpuCounter reading, then writes it to lblRAMCPU.
    ''' </summary>
    Private Sub UpdateRAMCPUUsage()

        Dim ram As String
        Dim cpu As String
        Dim process_inst As Process = Process.GetCurrentProcess()

        ' WorkingSet64 is the process's physical memory in bytes. Two integer divisions by 1024
        ' truncate it to whole megabytes, so 157,286,400 bytes becomes 153,600 KB and then 150 MB.
        ' One byte less gives 153,599 KB and then 149, because both steps drop the remainder.
        Dim bytes As Long = process_inst.WorkingSet64
        Dim megabytes As Long = (bytes \ 1024) \ 1024

        ram = "RAM: " & megabytes.ToString("###") & " Mb"
        ' NextValue returns a Single; the "#0" format rounds it to a whole number and always shows
        ' at least one digit, so 6.6 is shown as 7 and 0.2 as 0.
        cpu = "CPU: " & cpuCounter.NextValue.ToString("#0") & "%"

        ' Both readings go into one label, separated by a slash, replacing whatever the label
        ' showed before.
        lblRAMCPU.Text = ram & " / " & cpu

    End Sub


End Class
End Namespace
