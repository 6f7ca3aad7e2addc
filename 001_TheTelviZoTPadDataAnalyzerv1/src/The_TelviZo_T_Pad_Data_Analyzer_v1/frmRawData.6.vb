' Sets the text labels shown for signal lines on the scope's Y axis and in the raw-data grid
' headers, and copies grid selections to the clipboard. LineDescriptionsToLabels turns a bracketed
' header string into a short label and writes it to one custom Y-axis division of frmScopeNEW.
' Button1_Click rebuilds the first sheet of fpRawData as 24 columns with vertical header text: 20
' narrow signal columns, then 4 wide timing columns. Many grid header labels match the axis
' labels, so the scope and the grid name the same lines the same way. Both copy handlers follow
' one sequence: read the first selection, show progress in frmMain's status label, add the range
' to the first sheet's selection and copy it.
Imports System.ComponentModel

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmRawData
    Inherits System.Windows.Forms.Form

#Region " Private Methods "

    ''' <summary>
    ''' Matches strHeader as a whole string against each Case, covering two naming styles
    ''' ("[TTLIn2Description]" and "[TTL In 2 Description]"). A header with no matching Case leaves
    ''' the division text unchanged. intLineNo is used directly as an index into CustomDivisions
    ''' with no range check, so the caller must pass an index that already exists.
    ''' </summary>
    Private Sub LineDescriptionsToLabels(ByVal strLineHeader As String, ByVal intLineNo As Integer)

        ' Set appropriate text for the custom division on the YAxis
        Select Case strLineHeader
            ' Listed *right* to *left* (ie. bottom to top)        
            ' ---Keypad---
            ' Button 1
            Case "[Keypad4Description]"
                ' Keypad numbers run opposite to the labels: Keypad4 gets "B1 HH FP" and Keypad1
                ' gets "B4 HH FP". This follows the right-to-left listing noted above.
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B1 HH FP"
                ' Button 2
            Case "[Keypad3Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B2 HH FP"
                ' Button 3
            Case "[Keypad2Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B3 HH FP"
                ' Button 4
            Case "[Keypad1Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B4 HH FP"
                ' ---Optocoupler---
                ' Button 5
            Case "[Opto4Description]"
                ' The optocoupler lines are reversed the same way and continue the count: Opto4
                ' gets "B5 HH FP" and Opto1 gets "B8 HH FP".
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B5 HH FP"
                ' Button 6
            Case "[Opto3Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B6 HH FP"
                ' Button 7
            Case "[Opto2Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B7 HH FP"
                ' Button 8
            Case "[Opto1Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B8 HH FP"
                ' ---TTL In (2 only)---
            Case "[TTLIn2Description]"
                ' TTLIn2 and TTLIn1 carry on the B numbering as B9 and B10. The spaced "[TTL In
                ' 2/1 Description]" cases further down give these same two labels.
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B9 HH FP"
            Case "[TTLIn1Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B10 HH FP"
                ' ---Audio In---
            Case "[AudIn2Description]"
                ' The audio-in lines are labelled as optos, again reversed: AudIn2 gets "Opto 1"
                ' and AudIn1 gets "Opto 2". The spaced "[Aud In ...]" headers repeat this mapping.
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Opto 1"
            Case "[AudIn1Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Opto 2"
                ' ---Audio Out/Speed Control/TTL Out--- 
            Case "[ASC4Description]"
                ' These four labels match grid columns 12 to 15 that Button1_Click sets: "Voice
                ' K", "TTL in", then two "N/A".
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Voice K"
            Case "[ASC3Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTL in"
            Case "[ASC2Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "N/A"
            Case "[ASC1Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "N/A"
                ' Lines not availble            
            Case "[TTLOut2Description]"
                ' Every header in this group shows "N/A" on the axis.
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "N/A"
            Case "[TTLOut1Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "N/A"
            Case "[AudOut2Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "N/A"
            Case "[AudOut1Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "N/A"
                ' ---TTL Ins and Out----
            Case "[TTLeIn8Description]"
                ' Unlike the groups above, the TTLe lines keep their own number and direction, so
                ' "[TTLeIn8Description]" becomes "TTLe in 8".
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe in 8"
            Case "[TTLeIn7Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe in 7"
            Case "[TTLeIn6Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe in 6"
            Case "[TTLeIn5Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe in 5"
            Case "[TTLeIn4Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe in 4"
            Case "[TTLeIn3Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe in 3"
            Case "[TTLeIn2Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe in 2"
            Case "[TTLeIn1Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe in 1"
            Case "[TTLeOut8Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe out 8"
            Case "[TTLeOut7Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe out 7"
            Case "[TTLeOut6Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe out 6"
            Case "[TTLeOut5Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe out 5"
            Case "[TTLeOut4Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe out 4"
            Case "[TTLeOut3Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe out 3"
            Case "[TTLeOut2Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe out 2"
            Case "[TTLeOut1Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTLe out 1"
            ' Headers in the spaced naming style start here. The Button lines keep their number,
            ' so "[Button 8 Description]" becomes "Button 8".
            Case "[Button 8 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Button 8"
            Case "[Button 7 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Button 7"
            Case "[Button 6 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Button 6"
            Case "[Button 5 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Button 5"
            Case "[Button 4 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Button 4"
            Case "[Button 3 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Button 3"
            Case "[Button 2 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Button 2"
            Case "[Button 1 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Button 1"
            ' Only B7 and B8 have a header of this form, and each maps to its own name.
            Case "[B7 HH FP Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B7 HH FP"
            Case "[B8 HH FP Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B8 HH FP"
            Case "[Aud In 2 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Opto 1"
            Case "[Aud In 1 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "Opto 2"
            ' TTL In 4 and 3 keep plain names, while TTL In 2 and 1 reuse the B9 and B10 labels of
            ' the unspaced TTLIn cases.
            Case "[TTL In 4 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTL in 4"
            Case "[TTL In 3 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "TTL in 3"
            Case "[TTL In 2 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B9 HH FP"
            Case "[TTL In 1 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "B10 HH FP"
            ' All four TTL Out headers in the spaced style show "N/A".
            Case "[TTL Out 4 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "N/A"
            Case "[TTL Out 3 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "N/A"
            Case "[TTL Out 2 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "N/A"
            Case "[TTL Out 1 Description]"
                frmScopeNEW.yAxis.CustomDivisions(intLineNo).Text = "N/A"
        End Select

    End Sub

#End Region

#Region " Event Methods "

    ''' <summary>
    ''' Rebuilds the header row of the first sheet of fpRawData. It does not touch the Y axis or
    ''' read any data.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Vertical secondary headers
        Dim ct As New FarPoint.Win.Spread.CellType.TextCellType
        ' Vertical flipped text lets labels such as "B10 HH FP" sit in columns only 20 wide.
        ct.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
        ' Assigning the cell type to the header's default style rotates every column header cell
        ' at once.
        fpRawData.Sheets(0).ColumnHeader.DefaultStyle.CellType = ct

        Dim strColumnHeader(21) As String ' 22 columns, but array counts from zero

        ' Columns 0 to 19 hold the signal lines at width 20. Columns 20 to 23 hold the elapsed and
        ' active times at width 75.
        fpRawData.Sheets(0).ColumnCount = 24
        For intCounter = 0 To 19
            fpRawData.Sheets(0).Columns(intCounter).Width = 20
        Next
        fpRawData.Sheets(0).Columns(20).Width = 75
        fpRawData.Sheets(0).Columns(21).Width = 75
        fpRawData.Sheets(0).Columns(22).Width = 75
        fpRawData.Sheets(0).Columns(23).Width = 75
        ' Columns 0 to 13 use the same text that LineDescriptionsToLabels gives the keypad, opto,
        ' TTL-in, audio-in and ASC headers. Columns 14 to 19 are all "N/A".
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 0).Text = "B1 HH FP"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 1).Text = "B2 HH FP"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 2).Text = "B3 HH FP"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 3).Text = "B4 HH FP"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 4).Text = "B5 HH FP"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 5).Text = "B6 HH FP"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 6).Text = "B7 HH FP"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 7).Text = "B8 HH FP"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 8).Text = "B9 HH FP"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 9).Text = "B10 HH FP"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 10).Text = "Opto 1"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 11).Text = "Opto 2"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 12).Text = "Voice K"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 13).Text = "TTL in"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 14).Text = "N/A"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 15).Text = "N/A"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 16).Text = "N/A"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 17).Text = "N/A"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 18).Text = "N/A"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 19).Text = "N/A"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 20).Text = "Elapsed uS"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 21).Text = "Active uS"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 22).Text = "Elapsed mS"
        fpRawData.Sheets(0).ColumnHeader.Cells(0, 23).Text = "Active mS"
        ' A 70-high header row gives the rotated labels room along their length.
        fpRawData.Sheets(0).ColumnHeader.Rows(0).Height = 70
        ' Repaints the grid so the new widths and header text show straight away.
        fpRawData.Refresh()

    End Sub

    ''' <summary>
    ''' Copies the first selected range of fpRawData's active sheet. If nothing is selected, it
    ''' exits before changing the status bar.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click

        ' From Farpoint Spread help: http://www.gcpowertools.net.au/Forums/tabid/54/afv/topic/aff/2/aft/300/afvp/topic/Default.aspx
        Dim xlCell As FarPoint.Win.Spread.Model.CellRange ' declare the range variable
        xlCell = fpRawData.ActiveSheet.GetSelection(0) ' set the range to the first active selection
        If xlCell Is Nothing Then Exit Sub
        ' Invalidate followed by DoEvents lets the status label repaint before ClipboardCopy runs
        ' on the UI thread.
        frmMain.lblStatusBarText.Text = "Copying to clipboard..."
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()
        ' ClipboardCopy copies whatever the first sheet's selection holds, so the range is added
        ' to that selection first.
        fpRawData.Sheets(0).AddSelection(xlCell.Row, xlCell.Column, xlCell.RowCount, xlCell.ColumnCount) ' add the seleted range to the sheet selection
        fpRawData.Sheets(0).ClipboardCopy() ' copy the sheet selection range to the clipboard
        ' The status label is set back to "Ready" and repainted once the copy call returns.
        frmMain.lblStatusBarText.Text = "Ready"
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Repeats the copy steps for fpRawDataTTL. It runs when the fly-out menu starts opening, so
    ''' the copy happens as the menu appears, before any item is chosen.
    ''' </summary>
    Private Sub ctnFlyOutMenuRawDataTTL_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctnFlyOutMenuRawDataTTL.Opening

        Dim xlCell As FarPoint.Win.Spread.Model.CellRange ' declare the range variable
        xlCell = fpRawDataTTL.ActiveSheet.GetSelection(0) ' set the range to the first active selection
        ' Returning here does not set e.Cancel, so the menu still opens when there is no
        ' selection.
        If xlCell Is Nothing Then Exit Sub
        frmMain.lblStatusBarText.Text = "Copying to clipboard..."
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()
        fpRawDataTTL.Sheets(0).AddSelection(xlCell.Row, xlCell.Column, xlCell.RowCount, xlCell.ColumnCount) ' add the seleted range to the sheet selection
        fpRawDataTTL.Sheets(0).ClipboardCopy() ' copy the sheet selection range to the clipboard
        frmMain.lblStatusBarText.Text = "Ready"
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()

    End Sub

#End Region

End Class
End Namespace
