' Builds a preview graph in which each of twenty Y-axis custom divisions carries a signal label
' chosen from its own dropdown, and maps such labels to data columns. Changing any dropdown runs
' CheckPreviewGraph with that dropdown's index, which copies the text onto the matching division,
' recolours every division label and then calls ScopePlot to redraw. Colouring marks labels in a
' fixed list green and all others red. WhatToPlot is a separate lookup: it turns a signal label
' and a line position into column and row pairs and leaves them in form fields, together with
' intDataPointCount, for later use.
Imports System.IO.Ports
Imports NationalInstruments.UI
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmLineArranger
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column pair for the selected signal, set by WhatToPlot: onset is 3k+1 and offset is onset+1,
    ''' where k is the value also written to intDataPointCount.
    ''' </summary>
    Dim intPlotDataOnset As Integer
    Dim intPlotDataOffset As Integer
    ''' <summary>
    ''' Row pair for the line position, set by WhatToPlot: min is 3p+1 and max is min+1 for position
    ''' p from 0 to 19.
    ''' </summary>
    Dim intPlotLineMin As Integer
    Dim intPlotLineMax As Integer

    Public Sub CheckLineLabelColour()
        ' Colouring is decided by strInterfaceType, while WhatToPlot picks columns by
        ' strJALROTECMode. For any other interface type the labels keep whatever colours they
        ' already have.
        If strInterfaceType = "BBTKv2ELITE" Or strInterfaceType = "BBTKv2PRO" Or strInterfaceType = "BBTKv2ENTRY" Then
            ' Do...Loop While tests after the body, so indices 0 to 19 are all visited (twenty
            ' passes), and YAxis1 must already hold at least twenty custom divisions or the
            ' indexer fails.
            Dim intLoop = 0
            Do
                ' Only these exact labels turn green; anything else, such as "N/A", any "TTLe out"
                ' label or the "Button" labels used in mBBTKv2 mode, falls to the red branch.
                If YAxis1.CustomDivisions(intLoop).Text = "B1 HH FP" Or YAxis1.CustomDivisions(intLoop).Text = "B2 HH FP" Or YAxis1.CustomDivisions(intLoop).Text = "B3 HH FP" Or YAxis1.CustomDivisions(intLoop).Text = "B4 HH FP" Or YAxis1.CustomDivisions(intLoop).Text = "B5 HH FP" Or YAxis1.CustomDivisions(intLoop).Text = "B6 HH FP" Or YAxis1.CustomDivisions(intLoop).Text = "B7 HH FP" Or YAxis1.CustomDivisions(intLoop).Text = "B8 HH FP" Or YAxis1.CustomDivisions(intLoop).Text = "B9 HH FP" Or YAxis1.CustomDivisions(intLoop).Text = "B10 HH FP" Or YAxis1.CustomDivisions(intLoop).Text = "Opto 1" Or YAxis1.CustomDivisions(intLoop).Text = "Opto 2" Or YAxis1.CustomDivisions(intLoop).Text = "Voice K" Or YAxis1.CustomDivisions(intLoop).Text = "TTL in" Or YAxis1.CustomDivisions(intLoop).Text = "TTLe in 1" Or YAxis1.CustomDivisions(intLoop).Text = "TTLe in 2" Or YAxis1.CustomDivisions(intLoop).Text = "TTLe in 3" Or YAxis1.CustomDivisions(intLoop).Text = "TTLe in 4" Or YAxis1.CustomDivisions(intLoop).Text = "TTLe in 5" Or YAxis1.CustomDivisions(intLoop).Text = "TTLe in 6" Or YAxis1.CustomDivisions(intLoop).Text = "TTLe in 7" Or YAxis1.CustomDivisions(intLoop).Text = "TTLe in 8" Then
                    ' Label and tick are set together so a division's tick always matches its
                    ' label colour.
                    YAxis1.CustomDivisions(intLoop).LabelForeColor = Drawing.Color.Green
                    YAxis1.CustomDivisions(intLoop).TickColor = Drawing.Color.Green
                Else
                    YAxis1.CustomDivisions(intLoop).LabelForeColor = Drawing.Color.Red
                    YAxis1.CustomDivisions(intLoop).TickColor = Drawing.Color.Red
                End If
                intLoop = intLoop + 1
            Loop While intLoop <= 19
        End If
    End Sub
    ''' <summary>
    ''' Copies the chosen dropdown text onto one Y-axis division, then recolours and redraws the
    ''' whole preview.
    ''' </summary>
    Private Sub CheckPreviewGraph(intPlotLineNo As Integer)
        ' Each index reads the dropdown with the same number; an index outside 0 to 19 matches no
        ' case, so no label changes but the recolour and redraw below still run.
        Select Case intPlotLineNo
            Case 0 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv0.Text
            Case 1 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv1.Text
            Case 2 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv2.Text
            Case 3 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv3.Text
            Case 4 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv4.Text
            Case 5 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv5.Text
            Case 6 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv6.Text
            Case 7 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv7.Text
            Case 8 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv8.Text
            Case 9 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv9.Text
            Case 10 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv10.Text
            Case 11 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv11.Text
            Case 12 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv12.Text
            Case 13 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv13.Text
            Case 14 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv14.Text
            Case 15 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv15.Text
            Case 16 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv16.Text
            Case 17 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv17.Text
            Case 18 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv18.Text
            Case 19 : YAxis1.CustomDivisions(intPlotLineNo).Text = cboCustomDiv19.Text
        End Select
        ' Recolouring must follow the text update because the colour is decided from the new
        ' label, and the redraw comes last so the graph shows both changes.
        CheckLineLabelColour()
        ScopePlot()
    End Sub
#Region "Pop-up screen dropdowns-Preview Graph changes"
    ''' <summary>
    ''' Every handler passes its own dropdown number, which CheckPreviewGraph uses to pick both the
    ''' division to relabel and the dropdown to read, so the two must stay equal.
    ''' </summary>
    Private Sub cboCustomDiv19_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv19.SelectedIndexChanged
        CheckPreviewGraph(19)
    End Sub
    Private Sub cboCustomDiv18_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv18.SelectedIndexChanged
        CheckPreviewGraph(18)
    End Sub
    Private Sub cboCustomDiv17_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv17.SelectedIndexChanged
        CheckPreviewGraph(17)
    End Sub
    Private Sub cboCustomDiv16_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv16.SelectedIndexChanged
        CheckPreviewGraph(16)
    End Sub
    Private Sub cboCustomDiv15_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv15.SelectedIndexChanged
        CheckPreviewGraph(15)
    End Sub
    Private Sub cboCustomDiv14_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv14.SelectedIndexChanged
        CheckPreviewGraph(14)
    End Sub
    Private Sub cboCustomDiv13_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv13.SelectedIndexChanged
        CheckPreviewGraph(13)
    End Sub
    Private Sub cboCustomDiv12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv12.SelectedIndexChanged
        CheckPreviewGraph(12)
    End Sub
    Private Sub cboCustomDiv11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv11.SelectedIndexChanged
        CheckPreviewGraph(11)
    End Sub
    Private Sub cboCustomDiv10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv10.SelectedIndexChanged
        CheckPreviewGraph(10)
    End Sub
    Private Sub cboCustomDiv9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv9.SelectedIndexChanged
        CheckPreviewGraph(9)
    End Sub
    Private Sub cboCustomDiv8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv8.SelectedIndexChanged
        CheckPreviewGraph(8)
    End Sub
    Private Sub cboCustomDiv7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv7.SelectedIndexChanged
        CheckPreviewGraph(7)
    End Sub
    Private Sub cboCustomDiv6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv6.SelectedIndexChanged
        CheckPreviewGraph(6)
    End Sub
    Private Sub cboCustomDiv5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv5.SelectedIndexChanged
        CheckPreviewGraph(5)
    End Sub
    Private Sub cboCustomDiv4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv4.SelectedIndexChanged
        CheckPreviewGraph(4)
    End Sub
    Private Sub cboCustomDiv3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv3.SelectedIndexChanged
        CheckPreviewGraph(3)
    End Sub
    Private Sub cboCustomDiv2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv2.SelectedIndexChanged
        CheckPreviewGraph(2)
    End Sub
    Private Sub cboCustomDiv1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv1.SelectedIndexChanged
        CheckPreviewGraph(1)
    End Sub
    Private Sub cboCustomDiv0_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCustomDiv0.SelectedIndexChanged
        CheckPreviewGraph(0)
    End Sub
#End Region
#Region "Dropdown data"
    ''' <summary>
    ''' Two independent lookups: the label chooses the data column pair and point index by mode, and
    ''' the position chooses the row pair regardless of mode. Any label or position that matches
    ''' nothing leaves the earlier field values in place.
    ''' </summary>
    Private Sub WhatToPlot(strPlotLabel As String, intPlotLinePosition As Integer)
        ' These three mode strings share one table; the mBBTKv2 table below uses a different
        ' string, so at most one of the two tables applies on a call.
        If strJALROTECMode = "BBTKv2ELITE" Or strJALROTECMode = "BBTKv2PRO" Or strJALROTECMode = "BBTKv2ENTRY" Then
            Select Case strPlotLabel
                ' Every row follows k = point index, onset = 3k+1, offset = 3k+2; for example
                ' "Opto 2" has k = 11, giving columns 34 and 35.
                Case "B1 HH FP" : intPlotDataOnset = 1 : intPlotDataOffset = 2 : intDataPointCount = 0
                Case "B2 HH FP" : intPlotDataOnset = 4 : intPlotDataOffset = 5 : intDataPointCount = 1
                Case "B3 HH FP" : intPlotDataOnset = 7 : intPlotDataOffset = 8 : intDataPointCount = 2
                Case "B4 HH FP" : intPlotDataOnset = 10 : intPlotDataOffset = 11 : intDataPointCount = 3
                Case "B5 HH FP" : intPlotDataOnset = 13 : intPlotDataOffset = 14 : intDataPointCount = 4
                Case "B6 HH FP" : intPlotDataOnset = 16 : intPlotDataOffset = 17 : intDataPointCount = 5
                Case "B7 HH FP" : intPlotDataOnset = 19 : intPlotDataOffset = 20 : intDataPointCount = 6
                Case "B8 HH FP" : intPlotDataOnset = 22 : intPlotDataOffset = 23 : intDataPointCount = 7
                Case "B9 HH FP" : intPlotDataOnset = 25 : intPlotDataOffset = 26 : intDataPointCount = 8
                Case "B10 HH FP" : intPlotDataOnset = 28 : intPlotDataOffset = 29 : intDataPointCount = 9
                Case "Opto 1" : intPlotDataOnset = 31 : intPlotDataOffset = 32 : intDataPointCount = 10
                Case "Opto 2" : intPlotDataOnset = 34 : intPlotDataOffset = 35 : intDataPointCount = 11
                Case "Voice K" : intPlotDataOnset = 37 : intPlotDataOffset = 38 : intDataPointCount = 12
                Case "TTL in" : intPlotDataOnset = 40 : intPlotDataOffset = 41 : intDataPointCount = 13
                Case "N/A" : intPlotDataOnset = 43 : intPlotDataOffset = 44 : intDataPointCount = 14
                Case "N/A" : intPlotDataOnset = 46 : intPlotDataOffset = 47 : intDataPointCount = 15
                Case "N/A" : intPlotDataOnset = 49 : intPlotDataOffset = 50 : intDataPointCount = 16
                Case "N/A" : intPlotDataOnset = 52 : intPlotDataOffset = 53 : intDataPointCount = 17
                Case "N/A" : intPlotDataOnset = 55 : intPlotDataOffset = 56 : intDataPointCount = 18
                Case "N/A" : intPlotDataOnset = 58 : intPlotDataOffset = 59 : intDataPointCount = 19
                ' The TTLe inputs run from 8 down to 1 while the point index keeps rising, so
                ' "TTLe in 1" is the last input with k = 27 and columns 82 and 83.
                Case "TTLe in 8" : intPlotDataOnset = 61 : intPlotDataOffset = 62 : intDataPointCount = 20
                Case "TTLe in 7" : intPlotDataOnset = 64 : intPlotDataOffset = 65 : intDataPointCount = 21
                Case "TTLe in 6" : intPlotDataOnset = 67 : intPlotDataOffset = 68 : intDataPointCount = 22
                Case "TTLe in 5" : intPlotDataOnset = 70 : intPlotDataOffset = 71 : intDataPointCount = 23
                Case "TTLe in 4" : intPlotDataOnset = 73 : intPlotDataOffset = 74 : intDataPointCount = 24
                Case "TTLe in 3" : intPlotDataOnset = 76 : intPlotDataOffset = 77 : intDataPointCount = 25
                Case "TTLe in 2" : intPlotDataOnset = 79 : intPlotDataOffset = 80 : intDataPointCount = 26
                Case "TTLe in 1" : intPlotDataOnset = 82 : intPlotDataOffset = 83 : intDataPointCount = 27
                ' The outputs follow the same descending order, ending at "TTLe out 1" with k =
                ' 35, the highest index in this table.
                Case "TTLe out 8" : intPlotDataOnset = 85 : intPlotDataOffset = 86 : intDataPointCount = 28
                Case "TTLe out 7" : intPlotDataOnset = 88 : intPlotDataOffset = 89 : intDataPointCount = 29
                Case "TTLe out 6" : intPlotDataOnset = 91 : intPlotDataOffset = 92 : intDataPointCount = 30
                Case "TTLe out 5" : intPlotDataOnset = 94 : intPlotDataOffset = 95 : intDataPointCount = 31
                Case "TTLe out 4" : intPlotDataOnset = 97 : intPlotDataOffset = 98 : intDataPointCount = 32
                Case "TTLe out 3" : intPlotDataOnset = 100 : intPlotDataOffset = 101 : intDataPointCount = 33
                Case "TTLe out 2" : intPlotDataOnset = 103 : intPlotDataOffset = 104 : intDataPointCount = 34
                Case "TTLe out 1" : intPlotDataOnset = 106 : intPlotDataOffset = 107 : intDataPointCount = 35
            End Select
        End If
        ' This table covers only points 0 to 19, so in mBBTKv2 mode labels such as "TTLe in 1"
        ' match nothing and keep the previous column values.
        If strJALROTECMode = "mBBTKv2" Then
            Select Case strPlotLabel
                ' Buttons are numbered downward here, so "Button 8" takes point 0 with columns 1
                ' and 2 while "Button 1" takes point 7 with columns 22 and 23.
                Case "Button 8" : intPlotDataOnset = 1 : intPlotDataOffset = 2 : intDataPointCount = 0
                Case "Button 7" : intPlotDataOnset = 4 : intPlotDataOffset = 5 : intDataPointCount = 1
                Case "Button 6" : intPlotDataOnset = 7 : intPlotDataOffset = 8 : intDataPointCount = 2
                Case "Button 5" : intPlotDataOnset = 10 : intPlotDataOffset = 11 : intDataPointCount = 3
                Case "Button 4" : intPlotDataOnset = 13 : intPlotDataOffset = 14 : intDataPointCount = 4
                Case "Button 3" : intPlotDataOnset = 16 : intPlotDataOffset = 17 : intDataPointCount = 5
                Case "Button 2" : intPlotDataOnset = 19 : intPlotDataOffset = 20 : intDataPointCount = 6
                Case "Button 1" : intPlotDataOnset = 22 : intPlotDataOffset = 23 : intDataPointCount = 7
                ' The same label can map differently by mode: "B7 HH FP" is point 6 (columns 19,
                ' 20) in the BBTKv2 modes but point 8 (columns 25, 26) here.
                Case "B7 HH FP" : intPlotDataOnset = 25 : intPlotDataOffset = 26 : intDataPointCount = 8
                Case "B8 HH FP" : intPlotDataOnset = 28 : intPlotDataOffset = 29 : intDataPointCount = 9
                Case "Opto 1" : intPlotDataOnset = 31 : intPlotDataOffset = 32 : intDataPointCount = 10
                Case "Opto 2" : intPlotDataOnset = 34 : intPlotDataOffset = 35 : intDataPointCount = 11
                ' "TTL in 4" and "TTL in 3" sit at points 12 and 13, the slots "Voice K" and "TTL
                ' in" use in the other table.
                Case "TTL in 4" : intPlotDataOnset = 37 : intPlotDataOffset = 38 : intDataPointCount = 12
                Case "TTL in 3" : intPlotDataOnset = 40 : intPlotDataOffset = 41 : intDataPointCount = 13
                Case "B9 HH FP" : intPlotDataOnset = 43 : intPlotDataOffset = 44 : intDataPointCount = 14
                Case "B10 HH FP" : intPlotDataOnset = 46 : intPlotDataOffset = 47 : intDataPointCount = 15
                Case "N/A" : intPlotDataOnset = 49 : intPlotDataOffset = 50 : intDataPointCount = 16
                Case "N/A" : intPlotDataOnset = 52 : intPlotDataOffset = 53 : intDataPointCount = 17
                Case "N/A" : intPlotDataOnset = 55 : intPlotDataOffset = 56 : intDataPointCount = 18
                Case "N/A" : intPlotDataOnset = 58 : intPlotDataOffset = 59 : intDataPointCount = 19
            End Select
        End If
        ' The position table uses the same 3p+1 spacing as the column tables; for example position
        ' 5 gives rows 16 and 17, so "Opto 2" at position 5 in BBTKv2PRO mode ends with onset 34,
        ' offset 35, point index 11, min 16 and max 17.
        Select Case intPlotLinePosition
            Case 0 : intPlotLineMin = 1 : intPlotLineMax = 2
            Case 1 : intPlotLineMin = 4 : intPlotLineMax = 5
            Case 2 : intPlotLineMin = 7 : intPlotLineMax = 8
            Case 3 : intPlotLineMin = 10 : intPlotLineMax = 11
            Case 4 : intPlotLineMin = 13 : intPlotLineMax = 14
            Case 5 : intPlotLineMin = 16 : intPlotLineMax = 17
            Case 6 : intPlotLineMin = 19 : intPlotLineMax = 20
            Case 7 : intPlotLineMin = 22 : intPlotLineMax = 23
            Case 8 : intPlotLineMin = 25 : intPlotLineMax = 26
            Case 9 : intPlotLineMin = 28 : intPlotLineMax = 29
            Case 10 : intPlotLineMin = 31 : intPlotLineMax = 32
            Case 11 : intPlotLineMin = 34 : intPlotLineMax = 35
            Case 12 : intPlotLineMin = 37 : intPlotLineMax = 38
            Case 13 : intPlotLineMin = 40 : intPlotLineMax = 41
            Case 14 : intPlotLineMin = 43 : intPlotLineMax = 44
            Case 15 : intPlotLineMin = 46 : intPlotLineMax = 47
            Case 16 : intPlotLineMin = 49 : intPlotLineMax = 50
            Case 17 : intPlotLineMin = 52 : intPlotLineMax = 53
            Case 18 : intPlotLineMin = 55 : intPlotLineMax = 56
            ' Position 19, the last division in the preview, gives rows 58 and 59; any higher
            ' position leaves min and max unchanged.
            Case 19 : intPlotLineMin = 58 : intPlotLineMax = 59
        End Select
    End Sub
#End Region
End Class
End Namespace
