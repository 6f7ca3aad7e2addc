' Turns the scope graph's cursor positions into readouts on the main form. Each cursor's X
' position is shown as a time through mSecToHMS. Its Y position selects one of twenty bands on the
' Y axis, and that band's custom division supplies the label text and colour. Cursor 0 is handled
' alone and feeds the Cursor A label. When cursor 1 is visible, cursors 1 and 2 are handled as a
' pair: they feed the Cursor A and Cursor B labels, and the Measure label receives the X distance
' between them, held in the shared field intmSCursorDiff. When the Show Tooltip menu item is
' checked, lblMouseStatus on this form receives the same times and is moved next to the mouse
' pointer.
Imports NationalInstruments.UI
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports FarPoint.Win.Chart

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScopeNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads cursor state from ScatterGraph and band labels from yAxis, then writes the results to
    ''' frmMain's lblCursorA, lblCursorB and LblMeasure and to this form's lblMouseStatus. The
    ''' cursor 0 block runs before the cursor 1 block, and both write lblCursorA. So when cursors 0
    ''' and 1 are both visible, lblCursorA ends up showing cursor 1's time and band. It is also safe
    ''' to call when no cursor is visible: nothing is written at all.
    ''' </summary>
    Private Sub CheckCursorPosition()

        ' Holds one cursor's Y position at a time. It is reloaded for cursor 0, then cursor 1,
        ' then cursor 2, so each band test below sees only the cursor just read.
        Dim dblScaleNumber As Double

        ' Cursor 0 is handled on its own. Its block touches only lblCursorA and the tooltip and
        ' never feeds the Measure label.
        If ScatterGraph.Cursors(0).Visible Then
            ' The Y position, not the X position, selects the band. The X position is used only
            ' for the time text.
            dblScaleNumber = ScatterGraph.Cursors(0).YPosition
            ' Band k, where k runs from 0 to 19, matches Y values from 3k+1 through 3k+2 with both
            ' ends inclusive, and then uses CustomDivisions(k). For example, Y = 7.5 gives k = 2
            ' and Y = 58 gives k = 19. Y = 3, Y = 2.5, anything below 1 and anything above 59
            ' match no branch. There is no Else, so the label then keeps whatever text and colour
            ' it already had. Index 19 is reached only for Y from 58 to 59, so every band resolves
            ' only if yAxis holds twenty custom divisions.
            If dblScaleNumber >= 1 And dblScaleNumber <= 2 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(0).Text & ")"
                ' The colour is taken from the same division as the text, so the readout is tinted
                ' like the matching label on the Y axis.
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(0).LabelForeColor
            ElseIf dblScaleNumber >= 4 And dblScaleNumber <= 5 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(1).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(1).LabelForeColor
            ElseIf dblScaleNumber >= 7 And dblScaleNumber <= 8 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(2).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(2).LabelForeColor
            ElseIf dblScaleNumber >= 10 And dblScaleNumber <= 11 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(3).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(3).LabelForeColor
            ElseIf dblScaleNumber >= 13 And dblScaleNumber <= 14 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(4).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(4).LabelForeColor
            ElseIf dblScaleNumber >= 16 And dblScaleNumber <= 17 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(5).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(5).LabelForeColor
            ElseIf dblScaleNumber >= 19 And dblScaleNumber <= 20 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(6).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(6).LabelForeColor
            ElseIf dblScaleNumber >= 22 And dblScaleNumber <= 23 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(7).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(7).LabelForeColor
            ElseIf dblScaleNumber >= 25 And dblScaleNumber <= 26 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(8).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(8).LabelForeColor
            ElseIf dblScaleNumber >= 28 And dblScaleNumber <= 29 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(9).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(9).LabelForeColor
            ElseIf dblScaleNumber >= 31 And dblScaleNumber <= 32 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(10).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(10).LabelForeColor
            ElseIf dblScaleNumber >= 34 And dblScaleNumber <= 35 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(11).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(11).LabelForeColor
            ElseIf dblScaleNumber >= 37 And dblScaleNumber <= 38 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(12).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(12).LabelForeColor
            ElseIf dblScaleNumber >= 40 And dblScaleNumber <= 41 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(13).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(13).LabelForeColor
            ElseIf dblScaleNumber >= 43 And dblScaleNumber <= 44 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(14).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(14).LabelForeColor
            ElseIf dblScaleNumber >= 46 And dblScaleNumber <= 47 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(15).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(15).LabelForeColor
            ElseIf dblScaleNumber >= 49 And dblScaleNumber <= 50 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(16).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(16).LabelForeColor
            ElseIf dblScaleNumber >= 52 And dblScaleNumber <= 53 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(17).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(17).LabelForeColor
            ElseIf dblScaleNumber >= 55 And dblScaleNumber <= 56 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(18).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(18).LabelForeColor
            ElseIf dblScaleNumber >= 58 And dblScaleNumber <= 59 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(0).XPosition) & " (" & yAxis.CustomDivisions(19).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(19).LabelForeColor
            End If

            ' The tooltip is shown only while the menu item is checked. Unchecking it stops
            ' updates but does not hide or clear lblMouseStatus here.
            If ShowTooltipToolStripMenuItem.Checked = True Then

                ' The text is rebuilt from this header on every call, so any earlier tooltip
                ' content is discarded rather than appended to. The header names the layout of the
                ' time values listed after it.
                lblMouseStatus.Text = "HH:MM:SS.mS" & vbCrLf
                ' Only cursor A's line is written in this branch, because cursor 0 has no partner
                ' cursor to measure against.
                lblMouseStatus.Text = lblMouseStatus.Text & "A = " & mSecToHMS(ScatterGraph.Cursors(0).XPosition)
                ' The label sits 10 pixels to the right of the pointer. The form's Left is
                ' subtracted because MousePosition is in screen coordinates, while the label's
                ' Left is relative to the form.
                lblMouseStatus.Left = MousePosition.X - Left + 10
                ' MousePosition is in screen coordinates. The form's Left is subtracted from X,
                ' and its Top, then 115 more, from Y. With the mouse at (400, 600) and the
                ' form at Left 0, Top 100, the label lands at Left 410, Top 385.
                lblMouseStatus.Top = MousePosition.Y - Top - 115

            End If

        End If

        ' Only cursor 1's visibility is tested. Cursor 2's positions are read inside this block
        ' whether or not cursor 2 is shown, so the Cursor B and Measure labels update only while
        ' cursor 1 is visible.
        If ScatterGraph.Cursors(1).Visible Then
            ' This overwrites the Y value kept from cursor 0, so the tests below apply to cursor 1
            ' alone.
            dblScaleNumber = ScatterGraph.Cursors(1).YPosition
            ' The same twenty-band table as for cursor 0 is used, and the result again goes to
            ' lblCursorA. If cursor 0 was visible, its readout is replaced here whenever cursor
            ' 1's Y falls inside a band.
            If dblScaleNumber >= 1 And dblScaleNumber <= 2 Then
                ' The time is taken from cursor 1's X position. Cursor 0's X position is not used
                ' anywhere in this block.
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(0).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(0).LabelForeColor
            ElseIf dblScaleNumber >= 4 And dblScaleNumber <= 5 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(1).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(1).LabelForeColor
            ElseIf dblScaleNumber >= 7 And dblScaleNumber <= 8 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(2).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(2).LabelForeColor
            ElseIf dblScaleNumber >= 10 And dblScaleNumber <= 11 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(3).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(3).LabelForeColor
            ElseIf dblScaleNumber >= 13 And dblScaleNumber <= 14 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(4).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(4).LabelForeColor
            ElseIf dblScaleNumber >= 16 And dblScaleNumber <= 17 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(5).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(5).LabelForeColor
            ElseIf dblScaleNumber >= 19 And dblScaleNumber <= 20 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(6).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(6).LabelForeColor
            ElseIf dblScaleNumber >= 22 And dblScaleNumber <= 23 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(7).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(7).LabelForeColor
            ElseIf dblScaleNumber >= 25 And dblScaleNumber <= 26 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(8).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(8).LabelForeColor
            ElseIf dblScaleNumber >= 28 And dblScaleNumber <= 29 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(9).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(9).LabelForeColor
            ElseIf dblScaleNumber >= 31 And dblScaleNumber <= 32 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(10).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(10).LabelForeColor
            ElseIf dblScaleNumber >= 34 And dblScaleNumber <= 35 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(11).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(11).LabelForeColor
            ElseIf dblScaleNumber >= 37 And dblScaleNumber <= 38 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(12).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(12).LabelForeColor
            ElseIf dblScaleNumber >= 40 And dblScaleNumber <= 41 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(13).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(13).LabelForeColor
            ElseIf dblScaleNumber >= 43 And dblScaleNumber <= 44 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(14).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(14).LabelForeColor
            ElseIf dblScaleNumber >= 46 And dblScaleNumber <= 47 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(15).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(15).LabelForeColor
            ElseIf dblScaleNumber >= 49 And dblScaleNumber <= 50 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(16).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(16).LabelForeColor
            ElseIf dblScaleNumber >= 52 And dblScaleNumber <= 53 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(17).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(17).LabelForeColor
            ElseIf dblScaleNumber >= 55 And dblScaleNumber <= 56 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(18).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(18).LabelForeColor
            ElseIf dblScaleNumber >= 58 And dblScaleNumber <= 59 Then
                frmMain.lblCursorA.Text = "Cursor A: " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & " (" & yAxis.CustomDivisions(19).Text & ")"
                frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(19).LabelForeColor
            End If


            ' Cursor 2 drives the Cursor B label with the same band rule. For example, Y = 40.2
            ' falls in band 13 (40 to 41) and picks CustomDivisions(13). A Y value between bands
            ' leaves lblCursorB unchanged.
            dblScaleNumber = ScatterGraph.Cursors(2).YPosition
            If dblScaleNumber >= 1 And dblScaleNumber <= 2 Then
                ' The text prefix and the target label both change to B here. The division index
                ' and colour follow the same table as for cursor A.
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(0).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(0).LabelForeColor
            ElseIf dblScaleNumber >= 4 And dblScaleNumber <= 5 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(1).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(1).LabelForeColor
            ElseIf dblScaleNumber >= 7 And dblScaleNumber <= 8 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(2).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(2).LabelForeColor
            ElseIf dblScaleNumber >= 10 And dblScaleNumber <= 11 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(3).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(3).LabelForeColor
            ElseIf dblScaleNumber >= 13 And dblScaleNumber <= 14 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(4).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(4).LabelForeColor
            ElseIf dblScaleNumber >= 16 And dblScaleNumber <= 17 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(5).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(5).LabelForeColor
            ElseIf dblScaleNumber >= 19 And dblScaleNumber <= 20 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(6).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(6).LabelForeColor
            ElseIf dblScaleNumber >= 22 And dblScaleNumber <= 23 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(7).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(7).LabelForeColor
            ElseIf dblScaleNumber >= 25 And dblScaleNumber <= 26 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(8).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(8).LabelForeColor
            ElseIf dblScaleNumber >= 28 And dblScaleNumber <= 29 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(9).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(9).LabelForeColor
            ElseIf dblScaleNumber >= 31 And dblScaleNumber <= 32 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(10).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(10).LabelForeColor
            ElseIf dblScaleNumber >= 34 And dblScaleNumber <= 35 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(11).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(11).LabelForeColor
            ElseIf dblScaleNumber >= 37 And dblScaleNumber <= 38 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(12).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(12).LabelForeColor
            ElseIf dblScaleNumber >= 40 And dblScaleNumber <= 41 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(13).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(13).LabelForeColor
            ElseIf dblScaleNumber >= 43 And dblScaleNumber <= 44 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(14).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(14).LabelForeColor
            ElseIf dblScaleNumber >= 46 And dblScaleNumber <= 47 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(15).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(15).LabelForeColor
            ElseIf dblScaleNumber >= 49 And dblScaleNumber <= 50 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(16).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(16).LabelForeColor
            ElseIf dblScaleNumber >= 52 And dblScaleNumber <= 53 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(17).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(17).LabelForeColor
            ElseIf dblScaleNumber >= 55 And dblScaleNumber <= 56 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(18).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(18).LabelForeColor
            ElseIf dblScaleNumber >= 58 And dblScaleNumber <= 59 Then
                frmMain.lblCursorB.Text = "Cursor B: " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & " (" & yAxis.CustomDivisions(19).Text & ")"
                frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(19).LabelForeColor
            End If

            ' The distance is cursor 2's X minus cursor 1's X. With cursor 2 at 5000 and cursor 1
            ' at 2000, the stored value is 3000. If cursor 2 lies to the left of cursor 1, the
            ' difference is negative and is passed on with its sign.
            intmSCursorDiff = ScatterGraph.Cursors(2).XPosition - ScatterGraph.Cursors(1).XPosition
            ' The Measure label is refreshed whenever cursor 1 is visible, even when neither
            ' cursor's Y matched a band and the A and B labels were left unchanged.
            frmMain.LblMeasure.Text = "Measure: " & mSecToHMS(intmSCursorDiff)

            ' This tooltip replaces the single-line cursor 0 tooltip set earlier in the same call,
            ' because the text is reassigned from the header again.
            If ShowTooltipToolStripMenuItem.Checked = True Then
                ' The difference is recomputed from the same two positions as above, so it gives
                ' the same value already held in intmSCursorDiff.
                intmSCursorDiff = ScatterGraph.Cursors(2).XPosition - ScatterGraph.Cursors(1).XPosition
                lblMouseStatus.Text = "HH:MM:SS.mS" & vbCrLf
                ' Four lines follow the header: the times of cursors 1 and 2, and their difference
                ' labelled M. All three values pass through mSecToHMS, so they share the format
                ' named in the header.
                lblMouseStatus.Text = lblMouseStatus.Text & "A = " & mSecToHMS(ScatterGraph.Cursors(1).XPosition) & vbCrLf & "B = " & mSecToHMS(ScatterGraph.Cursors(2).XPosition) & vbCrLf & "M = " & mSecToHMS(intmSCursorDiff)
                ' The placement matches the cursor 0 tooltip: 10 pixels right of the pointer and
                ' shifted up by the form's Top plus 115. The label therefore appears at the same
                ' spot whichever branch filled it.
                lblMouseStatus.Left = MousePosition.X - Left + 10
                ' Because both position assignments come after the text is set, the label moves to
                ' the current pointer position on every call made while the tooltip option is
                ' checked.
                lblMouseStatus.Top = MousePosition.Y - Top - 115
            End If
        End If

    End Sub

End Class
End Namespace
