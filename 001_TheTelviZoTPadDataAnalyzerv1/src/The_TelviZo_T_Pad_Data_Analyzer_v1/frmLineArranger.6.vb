' Lets the user pick a label for each of twenty scope lines from combo boxes, then writes those
' labels into the y-axis custom divisions of frmScopeNEW and has that form recolour its labels and
' redraw. Preview applies the labels and leaves this form open. Done applies them, then looks each
' chosen label up in the shared label/description tables (entries 1 to 36) to set one description
' variable per line, and closes. Cancel puts back the labels held in strCurrentLineLabels. Every
' path sets all twenty labels before calling CheckLineLabelColour and then ScopePlot, so both run
' against a complete set.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Class frmLineArranger
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Owner-draw handler for the first combo box. It draws only the item text: the listed channel
    ''' labels in green and "N/A" in red. Text matching none of the listed strings gets no
    ''' DrawString call, so that item shows no text. A new font is built for each item drawn and
    ''' disposed at the end.
    ''' </summary>
    Private Sub cboCustomDiv0_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboCustomDiv0.DrawItem
        Dim Font As System.Drawing.Font
        Dim TextBounds As System.Drawing.RectangleF
        Dim TextPresent As String

        ' The Rectangle from e.Bounds widens to a RectangleF, which is the layout type that this
        ' DrawString overload takes.
        TextBounds = e.Bounds
        ' Windows can raise DrawItem with index -1 when there is no item to paint, for example
        ' when the box has no selection. Items(-1) would throw, so the handler stops here.
        If e.Index < 0 Then Return
        ' GetItemText returns the string the combo would normally show, so the comparisons below
        ' match against the displayed label.
        TextPresent = cboCustomDiv0.GetItemText(cboCustomDiv0.Items(e.Index))

        'Build fonts
        Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25, _
            FontStyle.Regular)
        'RTL Audio
        If TextPresent = "B1 HH FP" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        ' Each If is tested on its own, with no Else chain. Because these labels are distinct, at
        ' most one green branch can match a given item.
        If TextPresent = "B2 HH FP" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        If TextPresent = "B3 HH FP" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        If TextPresent = "B4 HH FP" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        If TextPresent = "B5 HH FP" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        If TextPresent = "B6 HH FP" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        If TextPresent = "B7 HH FP" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        If TextPresent = "B8 HH FP" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        If TextPresent = "B9 HH FP" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        If TextPresent = "B10 HH FP" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        'RTL TTL
        If TextPresent = "Opto 1" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        If TextPresent = "Opto 2" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        'RTL Voice
        If TextPresent = "Voice K" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        'RTL ASC
        If TextPresent = "TTL in" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Green, TextBounds)
        'Empty Lines
        If TextPresent = "N/A" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Red, TextBounds)
        ' These checks all compare against the same "N/A" string, so an "N/A" item is drawn in red
        ' once per matching line, in the same place.
        If TextPresent = "N/A" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Red, TextBounds)
        If TextPresent = "N/A" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Red, TextBounds)
        If TextPresent = "N/A" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Red, TextBounds)
        If TextPresent = "N/A" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Red, TextBounds)
        If TextPresent = "N/A" Then e.Graphics.DrawString(TextPresent, _
            Font, Brushes.Red, TextBounds)
        'Reset, Release resources.
        Font.Dispose()
    End Sub
 
    ''' <summary>
    ''' Applies the current combo selections to the scope without closing. The description variables
    ''' are not changed, so a later Cancel can still restore the earlier labels.
    ''' </summary>
    Private Sub cmdPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPreview.Click

        ' Combo N maps straight to CustomDivisions(N) for N from 0 to 19. The divisions collection
        ' must already contain at least twenty entries, or these assignments fail.
        frmScopeNEW.yAxis.CustomDivisions(0).Text = cboCustomDiv0.Text
        frmScopeNEW.yAxis.CustomDivisions(1).Text = cboCustomDiv1.Text
        frmScopeNEW.yAxis.CustomDivisions(2).Text = cboCustomDiv2.Text
        frmScopeNEW.yAxis.CustomDivisions(3).Text = cboCustomDiv3.Text
        frmScopeNEW.yAxis.CustomDivisions(4).Text = cboCustomDiv4.Text
        frmScopeNEW.yAxis.CustomDivisions(5).Text = cboCustomDiv5.Text
        frmScopeNEW.yAxis.CustomDivisions(6).Text = cboCustomDiv6.Text
        frmScopeNEW.yAxis.CustomDivisions(7).Text = cboCustomDiv7.Text
        frmScopeNEW.yAxis.CustomDivisions(8).Text = cboCustomDiv8.Text
        frmScopeNEW.yAxis.CustomDivisions(9).Text = cboCustomDiv9.Text
        frmScopeNEW.yAxis.CustomDivisions(10).Text = cboCustomDiv10.Text
        frmScopeNEW.yAxis.CustomDivisions(11).Text = cboCustomDiv11.Text
        frmScopeNEW.yAxis.CustomDivisions(12).Text = cboCustomDiv12.Text
        frmScopeNEW.yAxis.CustomDivisions(13).Text = cboCustomDiv13.Text
        frmScopeNEW.yAxis.CustomDivisions(14).Text = cboCustomDiv14.Text
        frmScopeNEW.yAxis.CustomDivisions(15).Text = cboCustomDiv15.Text
        frmScopeNEW.yAxis.CustomDivisions(16).Text = cboCustomDiv16.Text
        frmScopeNEW.yAxis.CustomDivisions(17).Text = cboCustomDiv17.Text
        frmScopeNEW.yAxis.CustomDivisions(18).Text = cboCustomDiv18.Text
        frmScopeNEW.yAxis.CustomDivisions(19).Text = cboCustomDiv19.Text
        ' The label colours are rechecked only after all twenty texts are in place, and the plot
        ' is redrawn last so it uses the updated labels and colours.
        frmScopeNEW.CheckLineLabelColour()
        frmScopeNEW.ScopePlot()

    End Sub

    ''' <summary>
    ''' Commits the selections. It applies the labels the same way Preview does, fills the per-line
    ''' description variables from the configuration tables, and then closes the form.
    ''' </summary>
    Private Sub cmdDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Dim i As Integer
        Dim LineLabel As String

        frmScopeNEW.yAxis.CustomDivisions(0).Text = cboCustomDiv0.Text
        frmScopeNEW.yAxis.CustomDivisions(1).Text = cboCustomDiv1.Text
        frmScopeNEW.yAxis.CustomDivisions(2).Text = cboCustomDiv2.Text
        frmScopeNEW.yAxis.CustomDivisions(3).Text = cboCustomDiv3.Text
        frmScopeNEW.yAxis.CustomDivisions(4).Text = cboCustomDiv4.Text
        frmScopeNEW.yAxis.CustomDivisions(5).Text = cboCustomDiv5.Text
        frmScopeNEW.yAxis.CustomDivisions(6).Text = cboCustomDiv6.Text
        frmScopeNEW.yAxis.CustomDivisions(7).Text = cboCustomDiv7.Text
        frmScopeNEW.yAxis.CustomDivisions(8).Text = cboCustomDiv8.Text
        frmScopeNEW.yAxis.CustomDivisions(9).Text = cboCustomDiv9.Text
        frmScopeNEW.yAxis.CustomDivisions(10).Text = cboCustomDiv10.Text
        frmScopeNEW.yAxis.CustomDivisions(11).Text = cboCustomDiv11.Text
        frmScopeNEW.yAxis.CustomDivisions(12).Text = cboCustomDiv12.Text
        frmScopeNEW.yAxis.CustomDivisions(13).Text = cboCustomDiv13.Text
        frmScopeNEW.yAxis.CustomDivisions(14).Text = cboCustomDiv14.Text
        frmScopeNEW.yAxis.CustomDivisions(15).Text = cboCustomDiv15.Text
        frmScopeNEW.yAxis.CustomDivisions(16).Text = cboCustomDiv16.Text
        frmScopeNEW.yAxis.CustomDivisions(17).Text = cboCustomDiv17.Text
        frmScopeNEW.yAxis.CustomDivisions(18).Text = cboCustomDiv18.Text
        frmScopeNEW.yAxis.CustomDivisions(19).Text = cboCustomDiv19.Text
        frmScopeNEW.CheckLineLabelColour()
        frmScopeNEW.ScopePlot()

        'RTL Audio
        LineLabel = cboCustomDiv19.Text
        ' Each lookup scans entries 1 to 36 of strScopeLineLabelConfig, so entry 0 is never
        ' checked. The loop has no early exit, which means the last matching entry wins when a
        ' label appears more than once. If nothing matches, the target variable keeps its earlier
        ' value. Example: if cboCustomDiv19 shows the label held in entry 5,
        ' strRTLAudOut1Description gets strScopeLineDescriptionConfig(5).
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLAudOut1Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        ' The combo order runs against the variable order. Div19 feeds output 1 and Div18 feeds
        ' output 2, and this descending pattern continues down to Div0.
        LineLabel = cboCustomDiv18.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLAudOut2Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        'RTL TTL
        LineLabel = cboCustomDiv17.Text
        ' Same lookup as above. Div17 and Div16 set the two TTL output descriptions.
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLTTLOut1Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv16.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLTTLOut2Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        'RTL ASC
        LineLabel = cboCustomDiv15.Text
        ' Div15 down to Div12 set the four ASC descriptions in order, from 1 to 4.
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLASC1Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv14.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLASC2Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv13.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLASC3Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv12.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLASC4Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        'LTL Audio
        LineLabel = cboCustomDiv11.Text
        ' Div11 and Div10 set the two audio-input descriptions. They follow the same rule: last
        ' match wins, and with no match the previous value is left in place.
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLAudIn1Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv10.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLAudIn2Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        'LTL TTL
        LineLabel = cboCustomDiv9.Text
        ' Div9 and Div8 set the two TTL-input descriptions.
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLTTLIn1Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv8.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLTTLIn2Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        'LTL Optocoupler
        LineLabel = cboCustomDiv7.Text
        ' Div7 down to Div4 set the four optocoupler descriptions, from 1 to 4.
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLOpto1Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv6.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLOpto2Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv5.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLOpto3Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv4.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLOpto4Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        'LTL Translator Keypress
        LineLabel = cboCustomDiv3.Text
        ' Div3 down to Div0 set the four keypad descriptions. Div0, the first combo, ends up as
        ' keypad 4.
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLKeypad1Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv2.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLKeypad2Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv1.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLKeypad3Description = strScopeLineDescriptionConfig(i)
            End If
        Next
        LineLabel = cboCustomDiv0.Text
        For i = 1 To 36
            If LineLabel = strScopeLineLabelConfig(i) Then
                strRTLKeypad4Description = strScopeLineDescriptionConfig(i)
            End If
        Next

        ' The form closes only after the scope has been redrawn and every description variable has
        ' been updated.
        Me.Close()


    End Sub

    ''' <summary>
    ''' Discards the edits. It writes strCurrentLineLabels(0) through (19) back into the matching
    ''' divisions, redraws, and closes. Done is the only handler shown that writes the description
    ''' variables, and Cancel leaves them as they were.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        frmScopeNEW.yAxis.CustomDivisions(0).Text = strCurrentLineLabels(0)
        frmScopeNEW.yAxis.CustomDivisions(1).Text = strCurrentLineLabels(1)
        frmScopeNEW.yAxis.CustomDivisions(2).Text = strCurrentLineLabels(2)
        frmScopeNEW.yAxis.CustomDivisions(3).Text = strCurrentLineLabels(3)
        frmScopeNEW.yAxis.CustomDivisions(4).Text = strCurrentLineLabels(4)
        frmScopeNEW.yAxis.CustomDivisions(5).Text = strCurrentLineLabels(5)
        frmScopeNEW.yAxis.CustomDivisions(6).Text = strCurrentLineLabels(6)
        frmScopeNEW.yAxis.CustomDivisions(7).Text = strCurrentLineLabels(7)
        frmScopeNEW.yAxis.CustomDivisions(8).Text = strCurrentLineLabels(8)
        frmScopeNEW.yAxis.CustomDivisions(9).Text = strCurrentLineLabels(9)
        frmScopeNEW.yAxis.CustomDivisions(10).Text = strCurrentLineLabels(10)
        frmScopeNEW.yAxis.CustomDivisions(11).Text = strCurrentLineLabels(11)
        frmScopeNEW.yAxis.CustomDivisions(12).Text = strCurrentLineLabels(12)
        frmScopeNEW.yAxis.CustomDivisions(13).Text = strCurrentLineLabels(13)
        frmScopeNEW.yAxis.CustomDivisions(14).Text = strCurrentLineLabels(14)
        frmScopeNEW.yAxis.CustomDivisions(15).Text = strCurrentLineLabels(15)
        frmScopeNEW.yAxis.CustomDivisions(16).Text = strCurrentLineLabels(16)
        frmScopeNEW.yAxis.CustomDivisions(17).Text = strCurrentLineLabels(17)
        frmScopeNEW.yAxis.CustomDivisions(18).Text = strCurrentLineLabels(18)
        frmScopeNEW.yAxis.CustomDivisions(19).Text = strCurrentLineLabels(19)
        ' The recolour and redraw are needed because a Preview may already have drawn the scope
        ' with labels that are now being undone.
        frmScopeNEW.CheckLineLabelColour()
        frmScopeNEW.ScopePlot()

        Me.Close()


    End Sub

End Class
End Namespace
