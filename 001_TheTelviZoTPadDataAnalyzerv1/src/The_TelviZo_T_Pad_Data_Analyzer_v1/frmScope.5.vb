' Keeps the main form's cursor readouts and this form's floating tooltip label in step with the
' graph cursors each time it runs. The first graph cursor is read on its own, and the second and
' third are read as an A/B pair. Each cursor's Y position is turned into an index into the Y axis
' custom divisions, so the readout borrows that division's text and label colour. X positions are
' shown rounded with group separators, and the pair also yields a B minus A measure. The tooltip
' label is rewritten and moved only while the Show Tooltip menu item is checked.
Option Strict Off
Option Explicit On

Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScope
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reads sampleWaveformGraph cursors 0, 1 and 2 and yAxis.CustomDivisions 0 through 19, so
    ''' those indexes must exist whenever a matching Y position is reached. It returns nothing, and
    ''' its only effects are on frmMain.lblCursorA, lblCursorB and lblMeasure and on this form's
    ''' lblMouseStatus.
    ''' </summary>
    Private Sub CheckCursorPosition()
        ' checks cursor position and when on series line, change Cursor A position label

        If sampleWaveformGraph.Cursors(0).Visible = True Then
            ' The accepted Y positions are 1, 4, 7 and so on up to 58, three units apart, and the
            ' matching division index is (Y - 1) / 3, which gives 0 to 19. Only an exact match
            ' selects a case. A cursor resting at any other Y, such as 2.5, leaves the label's
            ' text and colour as they were.
            Select Case sampleWaveformGraph.Cursors(0).YPosition
                ' Case 1 is the lowest accepted position and maps to division 0, so a Y of 0 or
                ' below matches nothing.
                Case 1
                    ' Format with "#,0" rounds the X position to a whole number and adds group
                    ' separators, so an X of 12345.6 is shown as 12,346. The division's text
                    ' follows in brackets.
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(0).Text & ")"
                    ' The label takes the division's label colour, so the readout is drawn in the
                    ' same colour as that division's label on the axis.
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(0).LabelForeColor
                Case 4
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(1).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(1).LabelForeColor
                Case 7
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(2).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(2).LabelForeColor
                Case 10
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(3).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(3).LabelForeColor
                Case 13
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(4).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(4).LabelForeColor
                Case 16
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(5).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(5).LabelForeColor
                Case 19
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(6).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(6).LabelForeColor
                ' Worked example: a cursor at Y = 22 matches this case, because (22 - 1) / 3 = 7,
                ' and so the readout uses CustomDivisions(7).
                Case 22
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(7).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(7).LabelForeColor
                Case 25
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(8).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(8).LabelForeColor
                Case 28
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(9).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(9).LabelForeColor
                Case 31
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(10).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(10).LabelForeColor
                Case 34
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(11).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(11).LabelForeColor
                Case 37
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(12).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(12).LabelForeColor
                Case 40
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(13).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(13).LabelForeColor
                ' Case 58 is the top of the range and maps to CustomDivisions(19), the highest
                ' index this method reads. Any Y above 58 matches nothing.
                Case 43
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(14).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(14).LabelForeColor
                Case 46
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(15).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(15).LabelForeColor
                Case 49
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(16).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(16).LabelForeColor
                Case 52
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(17).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(17).LabelForeColor
                Case 55
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(18).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(18).LabelForeColor
                Case 58
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0") & " (" & yAxis.CustomDivisions(19).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(19).LabelForeColor
            End Select

            ' The tooltip is touched only while the menu item is checked. Once it is unchecked,
            ' lblMouseStatus keeps whatever text and position it last had.
            If ShowTooltipToolStripMenuItem.Checked = True Then
                ' In single-cursor mode the tooltip shows only the X value, in the same rounded
                ' "#,0" form as the main-form label, with no division name.
                lblMouseStatus.Text = "A = " & Format(sampleWaveformGraph.Cursors(0).XPosition, "#,0")
                ' MousePosition is in screen coordinates, so Me.Left is subtracted and the tooltip
                ' sits 10 pixels right of the pointer.
                lblMouseStatus.Left = Windows.Forms.Control.MousePosition.X - Me.Left + 10
                ' Top starts from the pointer's screen Y minus Me.Top and then subtracts another
                ' 115, placing the label 115 pixels higher than that row. With the pointer at
                ' screen Y 400 and the form's Top at 50, Top becomes 400 - 50 - 115 = 235.
                lblMouseStatus.Top = Windows.Forms.Control.MousePosition.Y - Me.Top - 115
            End If
        End If

        ' Only cursor 1's visibility is tested here. Cursor 2 is read as B inside this block
        ' without a visibility check of its own.
        If sampleWaveformGraph.Cursors(1).Visible = True Then
            ' Cursor A
            Select Case sampleWaveformGraph.Cursors(1).YPosition
                ' Uses the same Y-to-division mapping as the single-cursor block, but the X value
                ' comes from cursor 1. For example, Y = 1 picks CustomDivisions(0).
                Case 1
                    ' Cursor 1 is reported under the "Cursor A" caption, so one main-form label
                    ' serves both the single cursor and the first cursor of the pair.
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(0).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(0).LabelForeColor
                Case 4
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(1).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(1).LabelForeColor
                Case 7
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(2).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(2).LabelForeColor
                Case 10
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(3).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(3).LabelForeColor
                Case 13
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(4).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(4).LabelForeColor
                Case 16
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(5).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(5).LabelForeColor
                Case 19
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(6).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(6).LabelForeColor
                Case 22
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(7).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(7).LabelForeColor
                Case 25
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(8).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(8).LabelForeColor
                Case 28
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(9).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(9).LabelForeColor
                Case 31
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(10).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(10).LabelForeColor
                Case 34
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(11).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(11).LabelForeColor
                Case 37
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(12).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(12).LabelForeColor
                Case 40
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(13).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(13).LabelForeColor
                Case 43
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(14).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(14).LabelForeColor
                Case 46
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(15).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(15).LabelForeColor
                Case 49
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(16).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(16).LabelForeColor
                Case 52
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(17).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(17).LabelForeColor
                Case 55
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(18).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(18).LabelForeColor
                Case 58
                    frmMain.lblCursorA.Text = "Cursor A: " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & " (" & yAxis.CustomDivisions(19).Text & ")"
                    frmMain.lblCursorA.ForeColor = yAxis.CustomDivisions(19).LabelForeColor
            End Select

            ' Cursor B
            Select Case sampleWaveformGraph.Cursors(2).YPosition
                ' Cursor B applies the same mapping to its own Y position. A and B can therefore
                ' name different divisions, each in its own colour, when they rest on different
                ' lines.
                Case 1
                    ' lblCursorB is written only from this paired block, so while only cursor 0 is
                    ' visible it keeps the last text it was given.
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(0).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(0).LabelForeColor
                Case 4
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(1).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(1).LabelForeColor
                Case 7
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(2).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(2).LabelForeColor
                Case 10
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(3).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(3).LabelForeColor
                Case 13
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(4).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(4).LabelForeColor
                Case 16
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(5).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(5).LabelForeColor
                Case 19
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(6).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(6).LabelForeColor
                Case 22
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(7).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(7).LabelForeColor
                Case 25
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(8).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(8).LabelForeColor
                Case 28
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(9).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(9).LabelForeColor
                Case 31
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(10).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(10).LabelForeColor
                Case 34
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(11).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(11).LabelForeColor
                Case 37
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(12).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(12).LabelForeColor
                Case 40
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(13).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(13).LabelForeColor
                Case 43
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(14).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(14).LabelForeColor
                Case 46
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(15).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(15).LabelForeColor
                Case 49
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(16).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(16).LabelForeColor
                Case 52
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(17).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(17).LabelForeColor
                Case 55
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(18).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(18).LabelForeColor
                ' As with A, a B cursor between the accepted positions or above 58 keeps its
                ' previous text and colour.
                Case 58
                    frmMain.lblCursorB.Text = "Cursor B: " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & " (" & yAxis.CustomDivisions(19).Text & ")"
                    frmMain.lblCursorB.ForeColor = yAxis.CustomDivisions(19).LabelForeColor
            End Select

            ' Measure = B - A
            frmMain.lblMeasure.Text = "Measure: " & Format(sampleWaveformGraph.Cursors(2).XPosition - sampleWaveformGraph.Cursors(1).XPosition, "#,0")

            ' The measure is cursor 2's X minus cursor 1's X, so it is negative whenever B's X is
            ' smaller than A's. With A at 1,200 and B at 3,450 the measure reads 2,250; with the
            ' two cursors swapped it reads -2,250. The "#,0" format keeps the minus sign.
            If ShowTooltipToolStripMenuItem.Checked = True Then
                ' The tooltip stacks three lines joined by vbNewLine: A's X, B's X and their
                ' difference, each rounded with "#,0". It repeats the B minus A subtraction rather
                ' than reading lblMeasure.
                lblMouseStatus.Text = "A = " & Format(sampleWaveformGraph.Cursors(1).XPosition, "#,0") & vbNewLine & "B = " & Format(sampleWaveformGraph.Cursors(2).XPosition, "#,0") & vbNewLine & "M = " & Format(sampleWaveformGraph.Cursors(2).XPosition - _
                    sampleWaveformGraph.Cursors(1).XPosition, "#,0")
                ' Placement is the same as for the single-cursor tooltip: 10 pixels right of the
                ' pointer's screen X minus Me.Left, with Top taken from the pointer's screen Y
                ' minus Me.Top minus 115.
                lblMouseStatus.Left = Windows.Forms.Control.MousePosition.X - Me.Left + 10
                ' Example: with the pointer at screen (500, 400) and the form at Left 100, Top 50,
                ' the label lands at Left 410 and Top 235. The position is recomputed on each
                ' call, so the tooltip moves with the pointer only as often as this method runs.
                lblMouseStatus.Top = Windows.Forms.Control.MousePosition.Y - Me.Top - 115
            End If
        End If
    End Sub
End Class
End Namespace
