Imports NationalInstruments.UI

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScopeNEW
    Inherits System.Windows.Forms.Form

    'Plot preferences


    ''' <summary>
    ''' Maps a channel label to its data onset/offset pair and index, and a row position to the line
    ''' range it is drawn in. Both follow 3 * n + 1 and the value after it. For example, index 10
    ''' ("Opto 1") gives onset 31 and offset 32. If the label or mode has no matching case, or the
    ''' position is outside 0 to 19, the values from the previous call stay in place.
    ''' </summary>
    Private Sub WhatToPlot(ByVal strPlotLabel As String, ByVal intPlotLinePosition As Integer)

        'Determines what line has to be plotted

        If strJALROTECMode = "BBTKv2ELITE" Or strJALROTECMode = "BBTKv2PRO" Or strJALROTECMode = "BBTKv2ENTRY" Then
            ' The label must equal a Case string exactly, including spaces and digits. Within this
            ' mode the data index rises by one per label and the onset is three times that index
            ' plus one, so "B1 HH FP" gives index 0 and onset 1.
            Select Case strPlotLabel
                Case "B1 HH FP"
                    ' Onset 1 and offset 2 are also the line range of row position 0. A channel
                    ' drawn in the row matching its own index therefore gets onset equal to
                    ' intPlotLineMin.
                    intPlotDataOnset = 1
                    intPlotDataOffset = 2
                    intDataPointCount = 0
                Case "B2 HH FP"
                    intPlotDataOnset = 4
                    intPlotDataOffset = 5
                    intDataPointCount = 1
                Case "B3 HH FP"
                    intPlotDataOnset = 7
                    intPlotDataOffset = 8
                    intDataPointCount = 2
                Case "B4 HH FP"
                    intPlotDataOnset = 10
                    intPlotDataOffset = 11
                    intDataPointCount = 3
                Case "B5 HH FP"
                    intPlotDataOnset = 13
                    intPlotDataOffset = 14
                    intDataPointCount = 4
                Case "B6 HH FP"
                    intPlotDataOnset = 16
                    intPlotDataOffset = 17
                    intDataPointCount = 5
                Case "B7 HH FP"
                    intPlotDataOnset = 19
                    intPlotDataOffset = 20
                    intDataPointCount = 6
                Case "B8 HH FP"
                    intPlotDataOnset = 22
                    intPlotDataOffset = 23
                    intDataPointCount = 7
                Case "B9 HH FP"
                    intPlotDataOnset = 25
                    intPlotDataOffset = 26
                    intDataPointCount = 8
                ' "B10 HH FP" ends the handset block at index 9 with onset 28. The optical, voice
                ' and TTL inputs continue the sequence from index 10.
                Case "B10 HH FP"
                    intPlotDataOnset = 28
                    intPlotDataOffset = 29
                    intDataPointCount = 9
                Case "Opto 1"
                    intPlotDataOnset = 31
                    intPlotDataOffset = 32
                    intDataPointCount = 10
                Case "Opto 2"
                    intPlotDataOnset = 34
                    intPlotDataOffset = 35
                    intDataPointCount = 11
                Case "Voice K"
                    intPlotDataOnset = 37
                    intPlotDataOffset = 38
                    intDataPointCount = 12
                Case "TTL in"
                    intPlotDataOnset = 40
                    intPlotDataOffset = 41
                    intDataPointCount = 13
                ' Select Case runs only the first Case whose string matches. So in this mode the
                ' label "N/A" always yields onset 43, offset 44 and index 14.
                Case "N/A"
                    intPlotDataOnset = 43
                    intPlotDataOffset = 44
                    intDataPointCount = 14
                Case "N/A"
                    intPlotDataOnset = 46
                    intPlotDataOffset = 47
                    intDataPointCount = 15
                Case "N/A"
                    intPlotDataOnset = 49
                    intPlotDataOffset = 50
                    intDataPointCount = 16
                Case "N/A"
                    intPlotDataOnset = 52
                    intPlotDataOffset = 53
                    intDataPointCount = 17
                Case "N/A"
                    intPlotDataOnset = 55
                    intPlotDataOffset = 56
                    intDataPointCount = 18
                Case "N/A"
                    intPlotDataOnset = 58
                    intPlotDataOffset = 59
                    intDataPointCount = 19
                ' The "TTLe in" labels run in falling label order. "TTLe in 8" takes index 20 and
                ' onset 61, and "TTLe in 1" takes index 27 and onset 82.
                Case "TTLe in 8"
                    intPlotDataOnset = 61
                    intPlotDataOffset = 62
                    intDataPointCount = 20
                Case "TTLe in 7"
                    intPlotDataOnset = 64
                    intPlotDataOffset = 65
                    intDataPointCount = 21
                Case "TTLe in 6"
                    intPlotDataOnset = 67
                    intPlotDataOffset = 68
                    intDataPointCount = 22
                Case "TTLe in 5"
                    intPlotDataOnset = 70
                    intPlotDataOffset = 71
                    intDataPointCount = 23
                Case "TTLe in 4"
                    intPlotDataOnset = 73
                    intPlotDataOffset = 74
                    intDataPointCount = 24
                Case "TTLe in 3"
                    intPlotDataOnset = 76
                    intPlotDataOffset = 77
                    intDataPointCount = 25
                Case "TTLe in 2"
                    intPlotDataOnset = 79
                    intPlotDataOffset = 80
                    intDataPointCount = 26
                Case "TTLe in 1"
                    intPlotDataOnset = 82
                    intPlotDataOffset = 83
                    intDataPointCount = 27
                ' The "TTLe out" labels continue the pattern from index 28 (onset 85) to index 35
                ' (onset 107). Row positions stop at 19 with range 58 to 59, so these channels are
                ' drawn only when placed in one of the 20 rows.
                Case "TTLe out 8"
                    intPlotDataOnset = 85
                    intPlotDataOffset = 86
                    intDataPointCount = 28
                Case "TTLe out 7"
                    intPlotDataOnset = 88
                    intPlotDataOffset = 89
                    intDataPointCount = 29
                Case "TTLe out 6"
                    intPlotDataOnset = 91
                    intPlotDataOffset = 92
                    intDataPointCount = 30
                Case "TTLe out 5"
                    intPlotDataOnset = 94
                    intPlotDataOffset = 95
                    intDataPointCount = 31
                Case "TTLe out 4"
                    intPlotDataOnset = 97
                    intPlotDataOffset = 98
                    intDataPointCount = 32
                Case "TTLe out 3"
                    intPlotDataOnset = 100
                    intPlotDataOffset = 101
                    intDataPointCount = 33
                Case "TTLe out 2"
                    intPlotDataOnset = 103
                    intPlotDataOffset = 104
                    intDataPointCount = 34
                ' "TTLe out 1" is the last case of this mode: 3 × 35 + 1 = 106, and offset 107.
                Case "TTLe out 1"
                    intPlotDataOnset = 106
                    intPlotDataOffset = 107
                    intDataPointCount = 35
            End Select
        End If

        ' mBBTKv2 uses its own order and only indexes 0 to 19. "Button 8" takes index 0, and "B9
        ' HH FP" and "B10 HH FP" sit at 14 and 15 after the TTL inputs. So the same label gets a
        ' different index than on the BBTKv2 models, where B9 is 8.
        If strJALROTECMode = "mBBTKv2" Then
            ' This block and the one above test different exact mode strings, so at most one of
            ' them sets the data values on a call. Any other mode leaves the onset, offset and
            ' index unchanged.
            Select Case strPlotLabel
                ' The buttons run in falling label order. "Button 1" therefore takes index 7 and
                ' onset 22, where "B8 HH FP" sits in the other models.
                Case "Button 8"
                    intPlotDataOnset = 1
                    intPlotDataOffset = 2
                    intDataPointCount = 0
                Case "Button 7"
                    intPlotDataOnset = 4
                    intPlotDataOffset = 5
                    intDataPointCount = 1
                Case "Button 6"
                    intPlotDataOnset = 7
                    intPlotDataOffset = 8
                    intDataPointCount = 2
                Case "Button 5"
                    intPlotDataOnset = 10
                    intPlotDataOffset = 11
                    intDataPointCount = 3
                Case "Button 4"
                    intPlotDataOnset = 13
                    intPlotDataOffset = 14
                    intDataPointCount = 4
                Case "Button 3"
                    intPlotDataOnset = 16
                    intPlotDataOffset = 17
                    intDataPointCount = 5
                Case "Button 2"
                    intPlotDataOnset = 19
                    intPlotDataOffset = 20
                    intDataPointCount = 6
                Case "Button 1"
                    intPlotDataOnset = 22
                    intPlotDataOffset = 23
                    intDataPointCount = 7
                ' In this mode "B7 HH FP" gives onset 25 and index 8. On the BBTKv2 models it
                ' gives onset 19 and index 6.
                Case "B7 HH FP"
                    intPlotDataOnset = 25
                    intPlotDataOffset = 26
                    intDataPointCount = 8
                Case "B8 HH FP"
                    intPlotDataOnset = 28
                    intPlotDataOffset = 29
                    intDataPointCount = 9
                Case "Opto 1"
                    intPlotDataOnset = 31
                    intPlotDataOffset = 32
                    intDataPointCount = 10
                Case "Opto 2"
                    intPlotDataOnset = 34
                    intPlotDataOffset = 35
                    intDataPointCount = 11
                ' Only the numbered labels "TTL in 4" and "TTL in 3" match here. The plain "TTL
                ' in" of the other models has no case and keeps the previous values.
                Case "TTL in 4"
                    intPlotDataOnset = 37
                    intPlotDataOffset = 38
                    intDataPointCount = 12
                Case "TTL in 3"
                    intPlotDataOnset = 40
                    intPlotDataOffset = 41
                    intDataPointCount = 13
                Case "B9 HH FP"
                    intPlotDataOnset = 43
                    intPlotDataOffset = 44
                    intDataPointCount = 14
                Case "B10 HH FP"
                    intPlotDataOnset = 46
                    intPlotDataOffset = 47
                    intDataPointCount = 15
                ' Here the first "N/A" case sets index 16 and onset 49. On the BBTKv2 models it
                ' sets index 14 and onset 43.
                Case "N/A"
                    intPlotDataOnset = 49
                    intPlotDataOffset = 50
                    intDataPointCount = 16
                Case "N/A"
                    intPlotDataOnset = 52
                    intPlotDataOffset = 53
                    intDataPointCount = 17
                Case "N/A"
                    intPlotDataOnset = 55
                    intPlotDataOffset = 56
                    intDataPointCount = 18
                Case "N/A"
                    intPlotDataOnset = 58
                    intPlotDataOffset = 59
                    intDataPointCount = 19
            End Select
        End If

        ' Row position p gives the line range 3 * p + 1 to 3 * p + 2, for example position 5 gives
        ' 16 to 17. These match the division values placed by Format_Y_axis.
        Select Case intPlotLinePosition
            ' The row is chosen separately from the label, so a channel can be drawn away from its
            ' own index. For example, "Opto 1" (onset 31) at position 2 gets line range 7 to 8.
            Case 0
                intPlotLineMin = 1
                intPlotLineMax = 2
            Case 1
                intPlotLineMin = 4
                intPlotLineMax = 5
            Case 2
                intPlotLineMin = 7
                intPlotLineMax = 8
            Case 3
                intPlotLineMin = 10
                intPlotLineMax = 11
            Case 4
                intPlotLineMin = 13
                intPlotLineMax = 14
            Case 5
                intPlotLineMin = 16
                intPlotLineMax = 17
            Case 6
                intPlotLineMin = 19
                intPlotLineMax = 20
            Case 7
                intPlotLineMin = 22
                intPlotLineMax = 23
            Case 8
                intPlotLineMin = 25
                intPlotLineMax = 26
            Case 9
                intPlotLineMin = 28
                intPlotLineMax = 29
            ' Position 10 gives 31 to 32, the same pair that "Opto 1" takes as its data onset and
            ' offset in either mode.
            Case 10
                intPlotLineMin = 31
                intPlotLineMax = 32
            Case 11
                intPlotLineMin = 34
                intPlotLineMax = 35
            Case 12
                intPlotLineMin = 37
                intPlotLineMax = 38
            Case 13
                intPlotLineMin = 40
                intPlotLineMax = 41
            Case 14
                intPlotLineMin = 43
                intPlotLineMax = 44
            Case 15
                intPlotLineMin = 46
                intPlotLineMax = 47
            Case 16
                intPlotLineMin = 49
                intPlotLineMax = 50
            Case 17
                intPlotLineMin = 52
                intPlotLineMax = 53
            Case 18
                intPlotLineMin = 55
                intPlotLineMax = 56
            ' Position 19 gives 58 to 59, matching division 19, which Format_Y_axis places at 58.
            Case 19
                intPlotLineMin = 58
                intPlotLineMax = 59
        End Select

    End Sub

    ''' <summary>
    ''' Colours each of the 20 row labels green if its text is in the list below, and red otherwise.
    ''' The check reads strInterfaceType, not strJALROTECMode as WhatToPlot does. It acts only for
    ''' the three BBTKv2 models; for any other type the colours are left as they were.
    ''' </summary>
    Public Sub CheckLineLabelColour()
        ' Or evaluates all three comparisons. The result is true for any one of the three exact
        ' type strings, and for "mBBTKv2" no label is recoloured.
        If strInterfaceType = "BBTKv2ELITE" Or strInterfaceType = "BBTKv2PRO" Or strInterfaceType = "BBTKv2ENTRY" Then
            ' The loop reads CustomDivisions 0 to 19, so the axis must already hold at least 20
            ' custom divisions. Fewer would raise an indexing error.
            For i As Integer = 0 To 19
                ' Matching is on exact text. "TTLe out" labels, "N/A" and any label spelled
                ' differently from this list turn red.
                If yAxis.CustomDivisions(i).Text = "B1 HH FP" Or yAxis.CustomDivisions(i).Text = "B2 HH FP" Or yAxis.CustomDivisions(i).Text = "B3 HH FP" Or yAxis.CustomDivisions(i).Text = "B4 HH FP" Or yAxis.CustomDivisions(i).Text = "B5 HH FP" Or yAxis.CustomDivisions(i).Text = "B6 HH FP" Or yAxis.CustomDivisions(i).Text = "B7 HH FP" Or yAxis.CustomDivisions(i).Text = "B8 HH FP" Or yAxis.CustomDivisions(i).Text = "B9 HH FP" Or yAxis.CustomDivisions(i).Text = "B10 HH FP" Or yAxis.CustomDivisions(i).Text = "Opto 1" Or yAxis.CustomDivisions(i).Text = "Opto 2" Or yAxis.CustomDivisions(i).Text = "Voice K" Or yAxis.CustomDivisions(i).Text = "TTL in" Or yAxis.CustomDivisions(i).Text = "TTLe in 1" Or yAxis.CustomDivisions(i).Text = "TTLe in 2" Or yAxis.CustomDivisions(i).Text = "TTLe in 3" Or yAxis.CustomDivisions(i).Text = "TTLe in 4" Or yAxis.CustomDivisions(i).Text = "TTLe in 5" Or yAxis.CustomDivisions(i).Text = "TTLe in 6" Or yAxis.CustomDivisions(i).Text = "TTLe in 7" Or yAxis.CustomDivisions(i).Text = "TTLe in 8" Then
                    ' Label text and tick mark are both set, so a row shows a single colour. The
                    ' list holds 22 labels: the ten handset labels, both optical inputs, "Voice
                    ' K", "TTL in" and the eight "TTLe in" labels.
                    yAxis.CustomDivisions(i).LabelForeColor = Color.Green
                    yAxis.CustomDivisions(i).TickColor = Color.Green
                Else
                    ' For example, "TTLe out 1" turns red even though WhatToPlot maps it to onset
                    ' 106. "Button 1" also turns red, because that label belongs only to the
                    ' mBBTKv2 list.
                    yAxis.CustomDivisions(i).LabelForeColor = Color.Red
                    yAxis.CustomDivisions(i).TickColor = Color.Red
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Places the 20 row labels at 1, 4, 7 up to 58 (3 * i + 1), the same values WhatToPlot gives
    ''' intPlotLineMin, so each label sits at the lower end of its row's line range.
    ''' strScopeLabelDefaults must hold at least 20 entries.
    ''' </summary>
    Public Sub Format_Y_axis()

        ' Division i gets value 3 × i + 1. For example, division 10 is placed at 31.
        yAxis.CustomDivisions(0).Value = 1
        ' The text is replaced with the default entry for that row, so any label set on this
        ' division before the call is lost.
        yAxis.CustomDivisions(0).Text = strScopeLabelDefaults(0)
        yAxis.CustomDivisions(1).Value = 4
        yAxis.CustomDivisions(1).Text = strScopeLabelDefaults(1)
        yAxis.CustomDivisions(2).Value = 7
        yAxis.CustomDivisions(2).Text = strScopeLabelDefaults(2)
        yAxis.CustomDivisions(3).Value = 10
        yAxis.CustomDivisions(3).Text = strScopeLabelDefaults(3)
        yAxis.CustomDivisions(4).Value = 13
        yAxis.CustomDivisions(4).Text = strScopeLabelDefaults(4)
        yAxis.CustomDivisions(5).Value = 16
        yAxis.CustomDivisions(5).Text = strScopeLabelDefaults(5)
        yAxis.CustomDivisions(6).Value = 19
        yAxis.CustomDivisions(6).Text = strScopeLabelDefaults(6)
        yAxis.CustomDivisions(7).Value = 22
        yAxis.CustomDivisions(7).Text = strScopeLabelDefaults(7)
        yAxis.CustomDivisions(8).Value = 25
        yAxis.CustomDivisions(8).Text = strScopeLabelDefaults(8)
        yAxis.CustomDivisions(9).Value = 28
        yAxis.CustomDivisions(9).Text = strScopeLabelDefaults(9)
        ' Division 10 at 31 lines up with row position 10 in WhatToPlot, whose range is 31 to 32.
        yAxis.CustomDivisions(10).Value = 31
        yAxis.CustomDivisions(10).Text = strScopeLabelDefaults(10)
        yAxis.CustomDivisions(11).Value = 34
        yAxis.CustomDivisions(11).Text = strScopeLabelDefaults(11)
        yAxis.CustomDivisions(12).Value = 37
        yAxis.CustomDivisions(12).Text = strScopeLabelDefaults(12)
        yAxis.CustomDivisions(13).Value = 40
        yAxis.CustomDivisions(13).Text = strScopeLabelDefaults(13)
        yAxis.CustomDivisions(14).Value = 43
        yAxis.CustomDivisions(14).Text = strScopeLabelDefaults(14)
        yAxis.CustomDivisions(15).Value = 46
        yAxis.CustomDivisions(15).Text = strScopeLabelDefaults(15)
        yAxis.CustomDivisions(16).Value = 49
        yAxis.CustomDivisions(16).Text = strScopeLabelDefaults(16)
        yAxis.CustomDivisions(17).Value = 52
        yAxis.CustomDivisions(17).Text = strScopeLabelDefaults(17)
        yAxis.CustomDivisions(18).Value = 55
        yAxis.CustomDivisions(18).Text = strScopeLabelDefaults(18)
        ' Division 19 at 58 is the last label placed. Its row's line range ends at 59.
        yAxis.CustomDivisions(19).Value = 58
        yAxis.CustomDivisions(19).Text = strScopeLabelDefaults(19)


        ' Runs last because the colouring reads the Text just assigned; called earlier it would
        ' colour the previous labels.
        CheckLineLabelColour()
    End Sub


End Class
End Namespace
