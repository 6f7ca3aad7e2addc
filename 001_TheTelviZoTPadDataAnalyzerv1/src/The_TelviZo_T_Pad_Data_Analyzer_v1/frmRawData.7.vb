' Parses fixed-width text lines held in strRawData and strRawDataTTLe into grids. The leading
' characters of each line become single-digit input states, and characters 21 to 32 become a
' numeric stamp. Each row also shows its stamp divided by 1000 to two decimals. Once the next row
' is read, the gap between the two stamps is written back onto the earlier row, both raw and
' divided by 1000. The two legacy methods fill the DataGridView pair, while Analyze_Raw_Data fills
' the two spread controls with typed values and raises booRKACalibrationOtherLinesActive; all
' three read the line arrays from index 1 up to their counters and report through frmMain's status
' label and MainProgressBar.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmRawData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The DataGridView pair is filled only by the two legacy methods; sprRawData needs at least 24
    ''' columns and sprRawDataTTL at least 20, because cells past the values given to Rows.Add are
    ''' addressed by column index.
    ''' </summary>
    Friend WithEvents sprRawData As System.Windows.Forms.DataGridView
    Friend WithEvents sprRawDataTTL As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The spread pair is filled by Analyze_Raw_Data, which sizes the first sheet of each to its
    ''' line count before writing cells by zero-based row index.
    ''' </summary>
    Friend WithEvents fpRawData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpRawDataTTL As FarPoint.Win.Spread.FpSpread

#Region "Original code"
    ''' <summary>
    ''' Each line's characters 1 to 20 must be digits, since CInt fails on any other character,
    ''' including the empty string Mid$ returns past the end of a short line.
    ''' </summary>
    Public Sub Analyze_Raw_Data_From_Text_ORIGINAL4()
        Dim dblDecimalSeconds As Double, i As Integer, j As Long, intIntegerValues(0 To 20) As Integer
        Dim lngCurrentBinaryValue As Long, lngOldBinaryValue As Long, strStringValue As String
        Dim strDecimalSeconds As String, strStringIntegerValue As String
        Dim strOutput As String = ""
        ' Maximum is fixed at 100 before MainProgressBar is handed the row number and the line
        ' count.
        frmMain.prgProgressBar.Maximum = 100
        frmMain.lblStatusBarText.Text = "Analysing raw data"
        frmMain.lblStatusBarText.Invalidate()
        ' DoEvents lets the new status text repaint before the long loop holds the UI thread.
        Application.DoEvents()
        sprRawData.Rows.Clear()
        sprRawDataTTL.Rows.Clear()

        ' Rows are appended in order, so array line i lands at grid index i - 1, which the Item
        ' calls below rely on.
        For i = 1 To intLineCounter
            For j = 1 To 20
                strStringValue = Mid$(strRawData(i), j, 1)
                intIntegerValues(j) = CInt(strStringValue)
            Next j

            ' Str$ puts a leading space before each non-negative digit, so the grid holds text
            ' such as " 1" rather than numbers; the last cell takes the 12-character stamp from
            ' character 21 as text.
            sprRawData.Rows.Add(Str$(intIntegerValues(1)), Str$(intIntegerValues(2)), Str$(intIntegerValues(3)), Str$(intIntegerValues(4)), Str$(intIntegerValues(5)), Str$(intIntegerValues(6)), Str$(intIntegerValues(7)), Str$(intIntegerValues(8)), Str$(intIntegerValues(9)), Str$(intIntegerValues(10)), Str$(intIntegerValues(11)), Str$(intIntegerValues(12)), Str$(intIntegerValues(13)), Str$(intIntegerValues(14)), Str$(intIntegerValues(15)), Str$(intIntegerValues(16)), Str$(intIntegerValues(17)), Str$(intIntegerValues(18)), Str$(intIntegerValues(19)), Str$(intIntegerValues(20)), Mid$(strRawData(i), 21, 12))

            ' lngTotalRunTime is overwritten on every row, so after both loops it holds the last
            ' TTLe row's stamp over 1000 as rounded by CLng, or the last main row's if there are
            ' no TTLe lines.
            lngTotalRunTime = CLng(sprRawData.Item(20, i - 1).Value / 1000)
            dblDecimalSeconds = CDbl(sprRawData.Item(20, i - 1).Value / 1000)
            ' A stamp of "000000001500" gives 1500 / 1000 = 1.5, shown as "1.50" in column 22.
            strDecimalSeconds = FormatNumber(dblDecimalSeconds, 2, , , )
            sprRawData.Item(22, i - 1).Value = strDecimalSeconds

            ' A gap needs the previous row, so the first row adds none; each gap is written onto
            ' the earlier row, which leaves columns 21 and 23 of the last row empty.
            If i > 1 Then
                lngCurrentBinaryValue = sprRawData.Item(20, i - 1).Value
                lngOldBinaryValue = sprRawData.Item(20, i - 2).Value
                ' Stamps 1500 then 2750 put 1250 in column 21 and "1.25" in column 23 of the
                ' earlier row; digit grouping of the raw gap follows regional settings because
                ' FormatNumber is given no grouping argument.
                sprRawData.Item(21, i - 2).Value = FormatNumber(lngCurrentBinaryValue - lngOldBinaryValue, 0, , , )
                strStringIntegerValue = FormatNumber((lngCurrentBinaryValue - lngOldBinaryValue) / 1000, 2, , , )
                sprRawData.Item(23, i - 2).Value = strStringIntegerValue
            End If

            Call MainProgressBar(i, intLineCounter)
        Next i

        ' Headers are set once all rows exist and are numbered from 1 to match the text line
        ' numbers.
        For i = 1 To intLineCounter
            sprRawData.Rows(i - 1).HeaderCell.Value = "" & i
        Next i

        frmMain.lblStatusBarText.Text = "Analysing raw TTLe data"
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()
        sprRawDataTTL.Rows.Clear()

        ' The 16 parsed digits overwrite indices 1 to 16 only, so indices 17 to 20 still hold the
        ' last main row's values, which Rows.Add below does not use.
        For i = 1 To intLineCounterTTLe
            For j = 5 To 20
                strStringValue = Mid$(strRawDataTTLe(i), j, 1)
                intIntegerValues(j - 4) = CInt(strStringValue)

            Next j

            ' Seventeen cells are added with the stamp in column 16; seconds go to column 18 and
            ' the gaps to columns 17 and 19, mirroring columns 20 to 23 of the main grid.
            sprRawDataTTL.Rows.Add(Str$(intIntegerValues(1)), Str$(intIntegerValues(2)), Str$(intIntegerValues(3)), Str$(intIntegerValues(4)), Str$(intIntegerValues(5)), Str$(intIntegerValues(6)), Str$(intIntegerValues(7)), Str$(intIntegerValues(8)), Str$(intIntegerValues(9)), Str$(intIntegerValues(10)), Str$(intIntegerValues(11)), Str$(intIntegerValues(12)), Str$(intIntegerValues(13)), Str$(intIntegerValues(14)), Str$(intIntegerValues(15)), Str$(intIntegerValues(16)), Mid$(strRawDataTTLe(i), 21, 12))

            lngTotalRunTime = CLng(sprRawDataTTL.Item(16, i - 1).Value / 1000)
            dblDecimalSeconds = CDbl(sprRawDataTTL.Item(16, i - 1).Value / 1000)
            strDecimalSeconds = FormatNumber(dblDecimalSeconds, 2, , , )
            sprRawDataTTL.Item(18, i - 1).Value = strDecimalSeconds

            If i > 1 Then
                lngCurrentBinaryValue = sprRawDataTTL.Item(16, i - 1).Value
                lngOldBinaryValue = sprRawDataTTL.Item(16, i - 2).Value
                sprRawDataTTL.Item(17, i - 2).Value = FormatNumber(lngCurrentBinaryValue - lngOldBinaryValue, 0, , , )
                strStringIntegerValue = FormatNumber((lngCurrentBinaryValue - lngOldBinaryValue) / 1000, 2, , , )
                sprRawDataTTL.Item(19, i - 2).Value = strStringIntegerValue
            End If

        Next i

        For i = 1 To intLineCounterTTLe
            sprRawDataTTL.Rows(i - 1).HeaderCell.Value = "" & i
        Next i
    End Sub

    ''' <summary>
    ''' Parses the same way as the method above, but it does not set the progress bar's Maximum,
    ''' reports progress for the TTLe pass too, and yields to the message loop after every row
    ''' instead of once per pass.
    ''' </summary>
    Public Sub Analyze_Raw_Data_From_Text_ORIGINAL()
        Dim dblDecimalSeconds As Double, i As Integer, j As Long, intIntegerValues(0 To 20) As Integer
        Dim lngCurrentBinaryValue As Long, lngOldBinaryValue As Long, strStringValue As String
        Dim strDecimalSeconds As String, strStringIntegerValue As String
        Dim strOutput As String = ""

        frmMain.lblStatusBarText.Text = "Analysing raw data"
        frmMain.lblStatusBarText.Invalidate()
        sprRawData.Rows.Clear()
        sprRawDataTTL.Rows.Clear()

        For i = 1 To intLineCounter
            ' Progress is reported before the row is parsed, so the bar reaches the full count as
            ' the last row starts.
            Call MainProgressBar(i, intLineCounter)
            For j = 1 To 20
                strStringValue = Mid$(strRawData(i), j, 1)
                intIntegerValues(j) = CInt(strStringValue)
            Next j

            sprRawData.Rows.Add(Str$(intIntegerValues(1)), Str$(intIntegerValues(2)), Str$(intIntegerValues(3)), Str$(intIntegerValues(4)), Str$(intIntegerValues(5)), Str$(intIntegerValues(6)), Str$(intIntegerValues(7)), Str$(intIntegerValues(8)), Str$(intIntegerValues(9)), Str$(intIntegerValues(10)), Str$(intIntegerValues(11)), Str$(intIntegerValues(12)), Str$(intIntegerValues(13)), Str$(intIntegerValues(14)), Str$(intIntegerValues(15)), Str$(intIntegerValues(16)), Str$(intIntegerValues(17)), Str$(intIntegerValues(18)), Str$(intIntegerValues(19)), Str$(intIntegerValues(20)), Mid$(strRawData(i), 21, 12))

            lngTotalRunTime = CLng(sprRawData.Item(20, i - 1).Value / 1000)
            dblDecimalSeconds = CDbl(sprRawData.Item(20, i - 1).Value / 1000)
            strDecimalSeconds = FormatNumber(dblDecimalSeconds, 2, , , )
            sprRawData.Item(22, i - 1).Value = strDecimalSeconds

            If i > 1 Then
                lngCurrentBinaryValue = sprRawData.Item(20, i - 1).Value
                lngOldBinaryValue = sprRawData.Item(20, i - 2).Value
                sprRawData.Item(21, i - 2).Value = FormatNumber(lngCurrentBinaryValue - lngOldBinaryValue, 0, , , )
                strStringIntegerValue = FormatNumber((lngCurrentBinaryValue - lngOldBinaryValue) / 1000, 2, , , )
                sprRawData.Item(23, i - 2).Value = strStringIntegerValue
            End If

            ' Yielding on every row keeps the window responsive on long files at the cost of
            ' handling pending messages once per line.
            Application.DoEvents()
        Next i

        For i = 1 To intLineCounter
            sprRawData.Rows(i - 1).HeaderCell.Value = "" & i
        Next i

        frmMain.lblStatusBarText.Text = "Analysing TTLe raw data"
        frmMain.lblStatusBarText.Invalidate()
        sprRawDataTTL.Rows.Clear()

        For i = 1 To intLineCounterTTLe
            ' The TTLe pass measures progress against its own line count, so the bar restarts from
            ' its first row.
            Call MainProgressBar(i, intLineCounterTTLe)

            ' Characters 5 to 20 are parsed and must be digits, and they fill the 16 inputs of the
            ' row.
            For j = 5 To 20
                strStringValue = Mid$(strRawDataTTLe(i), j, 1)
                intIntegerValues(j - 4) = CInt(strStringValue)
            Next j

            ' The TTLe stamp is taken from character 21, as in the other two methods.
            sprRawDataTTL.Rows.Add(Str$(intIntegerValues(1)), Str$(intIntegerValues(2)), Str$(intIntegerValues(3)), Str$(intIntegerValues(4)), Str$(intIntegerValues(5)), Str$(intIntegerValues(6)), Str$(intIntegerValues(7)), Str$(intIntegerValues(8)), Str$(intIntegerValues(9)), Str$(intIntegerValues(10)), Str$(intIntegerValues(11)), Str$(intIntegerValues(12)), Str$(intIntegerValues(13)), Str$(intIntegerValues(14)), Str$(intIntegerValues(15)), Str$(intIntegerValues(16)), Mid$(strRawDataTTLe(i), 21, 12))

            lngTotalRunTime = CLng(sprRawDataTTL.Item(16, i - 1).Value / 1000)
            dblDecimalSeconds = CDbl(sprRawDataTTL.Item(16, i - 1).Value / 1000)
            strDecimalSeconds = FormatNumber(dblDecimalSeconds, 2, , , )
            sprRawDataTTL.Item(18, i - 1).Value = strDecimalSeconds

            If i > 1 Then
                lngCurrentBinaryValue = sprRawDataTTL.Item(16, i - 1).Value
                lngOldBinaryValue = sprRawDataTTL.Item(16, i - 2).Value
                sprRawDataTTL.Item(17, i - 2).Value = FormatNumber(lngCurrentBinaryValue - lngOldBinaryValue, 0, , , )
                strStringIntegerValue = FormatNumber((lngCurrentBinaryValue - lngOldBinaryValue) / 1000, 2, , , )
                sprRawDataTTL.Item(19, i - 2).Value = strStringIntegerValue
            End If

            Application.DoEvents()
        Next i

        For i = 1 To intLineCounterTTLe
            sprRawDataTTL.Rows(i - 1).HeaderCell.Value = "" & i
        Next i
    End Sub
#End Region

#Region "Optimised code"
    ''' <summary>
    ''' This function uses one loop rather than two to analyse the raw data from the text file. It
    ''' also omits asignments that are not required which further speeds it up.
    ''' </summary>
    Public Sub Analyze_Raw_Data()
        ' Unlike the legacy methods, this stores digits and stamps as numbers, computes the
        ' seconds column straight from the text, and uses zero-based rows, so text line i + 1
        ' fills sheet row i.
        Dim i As Integer, j As Long, intIntegerValues(0 To 20) As Integer
        Dim lngCurrentBinaryValue As Long, lngOldBinaryValue As Long, strStringValue As String
        Dim strOutput As String = ""
        frmMain.prgProgressBar.Maximum = 100
        frmMain.lblStatusBarText.Text = "Analysing raw data"
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()
        ' Clearing and then setting RowCount presizes each sheet, so cells can be written by index
        ' without adding rows; with a count of zero the sheet stays empty and its loop does not
        ' run.
        fpRawData.Sheets(0).Rows.Clear()
        fpRawData.Sheets(0).RowCount = intLineCounter
        fpRawDataTTL.Sheets(0).Rows.Clear()
        fpRawDataTTL.Sheets(0).RowCount = intLineCounterTTLe

        For i = 0 To intLineCounter - 1
            For j = 1 To 20
                strStringValue = Mid$(strRawData(i + 1), j, 1)
                ' CInt still needs a digit here; any other character or a short line raises an
                ' error partway, leaving the earlier rows written.
                intIntegerValues(j) = CInt(strStringValue)
                ' Check number of active input lines less RKA, CAL and Time
                If Not (j = 8) And Not (j = 10) And Not (j = 18) Then
                    If intIntegerValues(j) = 1 Then
                        booRKACalibrationOtherLinesActive = True
                    End If
                End If
            Next j

            fpRawData.Sheets(0).Cells(i, 0).Value = intIntegerValues(1)
            fpRawData.Sheets(0).Cells(i, 1).Value = intIntegerValues(2)
            fpRawData.Sheets(0).Cells(i, 2).Value = intIntegerValues(3)
            fpRawData.Sheets(0).Cells(i, 3).Value = intIntegerValues(4)
            fpRawData.Sheets(0).Cells(i, 4).Value = intIntegerValues(5)
            fpRawData.Sheets(0).Cells(i, 5).Value = intIntegerValues(6)
            fpRawData.Sheets(0).Cells(i, 6).Value = intIntegerValues(7)
            fpRawData.Sheets(0).Cells(i, 7).Value = intIntegerValues(8)
            fpRawData.Sheets(0).Cells(i, 8).Value = intIntegerValues(9)
            fpRawData.Sheets(0).Cells(i, 9).Value = intIntegerValues(10)
            fpRawData.Sheets(0).Cells(i, 10).Value = intIntegerValues(11)
            fpRawData.Sheets(0).Cells(i, 11).Value = intIntegerValues(12)
            fpRawData.Sheets(0).Cells(i, 12).Value = intIntegerValues(13)
            fpRawData.Sheets(0).Cells(i, 13).Value = intIntegerValues(14)
            fpRawData.Sheets(0).Cells(i, 14).Value = intIntegerValues(15)
            fpRawData.Sheets(0).Cells(i, 15).Value = intIntegerValues(16)
            fpRawData.Sheets(0).Cells(i, 16).Value = intIntegerValues(17)
            fpRawData.Sheets(0).Cells(i, 17).Value = intIntegerValues(18)
            fpRawData.Sheets(0).Cells(i, 18).Value = intIntegerValues(19)
            fpRawData.Sheets(0).Cells(i, 19).Value = intIntegerValues(20)
            ' A stamp field of "000000002750" stores 2750 in column 20 and "2.75" in column 22.
            fpRawData.Sheets(0).Cells(i, 20).Value = CLng(Mid$(strRawData(i + 1), 21, 12))
            fpRawData.Sheets(0).Cells(i, 22).Value = FormatNumber(CDbl(Mid$(strRawData(i + 1), 21, 12)) / 1000, 2, , , )

            If i > 0 Then
                ' Both stamps are read back from column 20 of the sheet as Long and the gap goes
                ' onto the previous row, so a falling stamp gives a negative gap.
                lngCurrentBinaryValue = CLng(fpRawData.Sheets(0).Cells(i, 20).Value)
                lngOldBinaryValue = CLng(fpRawData.Sheets(0).Cells(i - 1, 20).Value)
                fpRawData.Sheets(0).Cells(i - 1, 21).Value = FormatNumber(lngCurrentBinaryValue - lngOldBinaryValue, 0, , , )
                fpRawData.Sheets(0).Cells(i - 1, 23).Value = FormatNumber((lngCurrentBinaryValue - lngOldBinaryValue) / 1000, 2, , , )
            End If
            ' The row index is zero-based here, so the last call passes intLineCounter - 1 rather
            ' than the full count.
            Call MainProgressBar(i, intLineCounter)
        Next i

        frmMain.lblStatusBarText.Text = "Analysing raw TTLe data"
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()

        ' All 16 TTLe positions, characters 5 to 20, count toward the flag with none excluded, and
        ' character j lands in column j - 5.
        For i = 0 To intLineCounterTTLe - 1
            For j = 5 To 20
                strStringValue = Mid$(strRawDataTTLe(i + 1), j, 1)
                intIntegerValues(j - 4) = CInt(strStringValue)

                If intIntegerValues(j - 4) = 1 Then
                    booRKACalibrationOtherLinesActive = True
                End If
            Next j

            fpRawDataTTL.Sheets(0).Cells(i, 0).Value = intIntegerValues(1)
            fpRawDataTTL.Sheets(0).Cells(i, 1).Value = intIntegerValues(2)
            fpRawDataTTL.Sheets(0).Cells(i, 2).Value = intIntegerValues(3)
            fpRawDataTTL.Sheets(0).Cells(i, 3).Value = intIntegerValues(4)
            fpRawDataTTL.Sheets(0).Cells(i, 4).Value = intIntegerValues(5)
            fpRawDataTTL.Sheets(0).Cells(i, 5).Value = intIntegerValues(6)
            fpRawDataTTL.Sheets(0).Cells(i, 6).Value = intIntegerValues(7)
            fpRawDataTTL.Sheets(0).Cells(i, 7).Value = intIntegerValues(8)
            fpRawDataTTL.Sheets(0).Cells(i, 8).Value = intIntegerValues(9)
            fpRawDataTTL.Sheets(0).Cells(i, 9).Value = intIntegerValues(10)
            fpRawDataTTL.Sheets(0).Cells(i, 10).Value = intIntegerValues(11)
            fpRawDataTTL.Sheets(0).Cells(i, 11).Value = intIntegerValues(12)
            fpRawDataTTL.Sheets(0).Cells(i, 12).Value = intIntegerValues(13)
            fpRawDataTTL.Sheets(0).Cells(i, 13).Value = intIntegerValues(14)
            fpRawDataTTL.Sheets(0).Cells(i, 14).Value = intIntegerValues(15)
            fpRawDataTTL.Sheets(0).Cells(i, 15).Value = intIntegerValues(16)
            ' The stamp goes to column 16 and its seconds to column 18, while gaps fill columns 17
            ' and 19 of the previous row, as in the first pass.
            fpRawDataTTL.Sheets(0).Cells(i, 16).Value = CLng(Mid$(strRawDataTTLe(i + 1), 21, 12))
            fpRawDataTTL.Sheets(0).Cells(i, 18).Value = FormatNumber(CDbl(Mid$(strRawDataTTLe(i + 1), 21, 12)) / 1000, 2, , , )

            If i > 0 Then
                lngCurrentBinaryValue = CLng(fpRawDataTTL.Sheets(0).Cells(i, 16).Value)
                lngOldBinaryValue = CLng(fpRawDataTTL.Sheets(0).Cells(i - 1, 16).Value)
                fpRawDataTTL.Sheets(0).Cells(i - 1, 17).Value = FormatNumber(lngCurrentBinaryValue - lngOldBinaryValue, 0, , , )
                fpRawDataTTL.Sheets(0).Cells(i - 1, 19).Value = FormatNumber((lngCurrentBinaryValue - lngOldBinaryValue) / 1000, 2, , , )
            End If
            ' The TTLe pass reports against its own count with the zero-based index, and Maximum
            ' stays at the 100 set at the start.
            Call MainProgressBar(i, intLineCounterTTLe)
        Next i
    End Sub
#End Region

End Class
End Namespace
