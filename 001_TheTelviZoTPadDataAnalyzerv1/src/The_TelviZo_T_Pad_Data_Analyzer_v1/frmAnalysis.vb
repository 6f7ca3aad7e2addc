Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class frmAnalysis

    ' Line k (0-35, the order of WhatToPlot's intDataPointCount and of strScopeLineLabelConfig(k + 1))
    ' is raw bit k + 1 for k = 0-19 and TTLe bit k - 19 for k = 20-35. Its block of three columns
    ' starts at 3k (intScopeLineSpreadsheetColOnset(k + 1)): onset, offset, duration. Row i holds
    ' the line's i-th event, and the first empty onset ends the line.
    Private lstOnset(35) As List(Of Long)
    Private lstOffset(35) As List(Of Long)
    Private intLineState(35) As Integer

    Private Sub frmAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Prepare_Analysis_Spreadsheet()
    End Sub

    ''' <summary>
    ''' Sets the 108 column headers from strScopeLineLabelConfig, whose labels follow the mode.
    ''' </summary>
    Public Sub Prepare_Analysis_Spreadsheet()
        Dim intLine As Integer
        fpLineByLine.Sheets(0).ColumnCount = 108
        For intLine = 0 To 35
            fpLineByLine.Sheets(0).ColumnHeader.Cells(0, intLine * 3).Text = strScopeLineLabelConfig(intLine + 1) & vbCrLf & "Onset"
            fpLineByLine.Sheets(0).ColumnHeader.Cells(0, intLine * 3 + 1).Text = strScopeLineLabelConfig(intLine + 1) & vbCrLf & "Offset"
            fpLineByLine.Sheets(0).ColumnHeader.Cells(0, intLine * 3 + 2).Text = strScopeLineLabelConfig(intLine + 1) & vbCrLf & "Duration"
        Next
        fpLineByLine.Sheets(0).ColumnHeader.Rows(0).Height = 30
    End Sub

    ''' <summary>
    ''' Turns the raw lines (strRawData, strRawDataTTLe) into each line's onsets (0 to 1) and
    ''' offsets (1 to 0) at the line's stamp, written in ms (the stamp is in us). A line still on
    ''' at the end is closed at the last stamp.
    ''' </summary>
    Public Sub Analyze()
        Dim i As Long, j As Integer, intLine As Integer
        Dim lngStamp As Long, lngLastStamp As Long = 0

        Prepare_Analysis_Spreadsheet()
        frmMain.lblStatusBarText.Text = "Analysing line by line"
        frmMain.lblStatusBarText.Invalidate()
        Application.DoEvents()

        For intLine = 0 To 35
            lstOnset(intLine) = New List(Of Long)
            lstOffset(intLine) = New List(Of Long)
            intLineState(intLine) = 0
        Next

        For i = 1 To intLineCounter
            lngStamp = CLng(Mid$(strRawData(i), 21, 12))
            For j = 1 To 20
                Line_Change(j - 1, CInt(Mid$(strRawData(i), j, 1)), lngStamp)
            Next j
            If lngStamp > lngLastStamp Then lngLastStamp = lngStamp
            Call MainProgressBar(i, intLineCounter)
        Next i
        ' TTLe characters 5-20 are TTLe in 8-1 and out 8-1, lines 20-35
        For i = 1 To intLineCounterTTLe
            lngStamp = CLng(Mid$(strRawDataTTLe(i), 21, 12))
            For j = 5 To 20
                Line_Change(j + 15, CInt(Mid$(strRawDataTTLe(i), j, 1)), lngStamp)
            Next j
            If lngStamp > lngLastStamp Then lngLastStamp = lngStamp
        Next i

        intTotalNoOfAnalysisLines = 0
        For intLine = 0 To 35
            If intLineState(intLine) = 1 Then lstOffset(intLine).Add(lngLastStamp)
            intDataPointCounter(intLine) = lstOnset(intLine).Count
            If intDataPointCounter(intLine) > intTotalNoOfAnalysisLines Then intTotalNoOfAnalysisLines = intDataPointCounter(intLine)
        Next

        fpLineByLine.Sheets(0).RowCount = intTotalNoOfAnalysisLines
        For intLine = 0 To 35
            For j = 0 To intDataPointCounter(intLine) - 1
                Write_Event(intLine, j, lstOnset(intLine)(j) / 1000, lstOffset(intLine)(j) / 1000)
            Next j
        Next
    End Sub

    Private Sub Line_Change(ByVal intLine As Integer, ByVal intValue As Integer, ByVal lngStamp As Long)
        If intValue = 1 And intLineState(intLine) = 0 Then lstOnset(intLine).Add(lngStamp)
        If intValue = 0 And intLineState(intLine) = 1 Then lstOffset(intLine).Add(lngStamp)
        intLineState(intLine) = intValue
    End Sub

    ''' <summary>
    ''' Merges the repeated onsets a CRT refresh causes: on each line whose flag the file turns on,
    ''' an onset within the blocking window after the previous offset joins the previous event.
    ''' </summary>
    Public Sub OptoCorrection()
        Dim intLine As Integer

        ' Opto 1-4 refreshes are blocked on B8-B5 HH FP, Audio In 1/2 smoothing on Opto 2/1
        If booRTLOpto1CorrectionOn Then Correct_Line(7, intOptoBlockingCorrection)
        If booRTLOpto2CorrectionOn Then Correct_Line(6, intOptoBlockingCorrection)
        If booRTLOpto3CorrectionOn Then Correct_Line(5, intOptoBlockingCorrection)
        If booRTLOpto4CorrectionOn Then Correct_Line(4, intOptoBlockingCorrection)
        If booRTLAudio1CorrectionOn Then Correct_Line(11, intAudioBlockingCorrection)
        If booRTLAudio2CorrectionOn Then Correct_Line(10, intAudioBlockingCorrection)

        intTotalNoOfAnalysisLines = 0
        For intLine = 0 To 35
            If intDataPointCounter(intLine) > intTotalNoOfAnalysisLines Then intTotalNoOfAnalysisLines = intDataPointCounter(intLine)
        Next
        fpLineByLine.Sheets(0).RowCount = intTotalNoOfAnalysisLines
    End Sub

    Private Sub Correct_Line(ByVal intLine As Integer, ByVal intWindow As Integer)
        Dim i As Integer, intKept As Integer = 0
        Dim dblOnset As Double, dblOffset As Double

        If intDataPointCounter(intLine) = 0 Then Exit Sub
        For i = 1 To intDataPointCounter(intLine) - 1
            dblOnset = CDbl(fpLineByLine.Sheets(0).Cells(i, intLine * 3).Value)
            dblOffset = CDbl(fpLineByLine.Sheets(0).Cells(i, intLine * 3 + 1).Value)
            If dblOnset - CDbl(fpLineByLine.Sheets(0).Cells(intKept, intLine * 3 + 1).Value) <= intWindow Then
                Write_Event(intLine, intKept, CDbl(fpLineByLine.Sheets(0).Cells(intKept, intLine * 3).Value), dblOffset)
            Else
                intKept = intKept + 1
                Write_Event(intLine, intKept, dblOnset, dblOffset)
            End If
        Next
        fpLineByLine.Sheets(0).ClearRange(intKept + 1, intLine * 3, intDataPointCounter(intLine) - intKept - 1, 3, True)
        intDataPointCounter(intLine) = intKept + 1
    End Sub

    Private Sub Write_Event(ByVal intLine As Integer, ByVal intRow As Integer, ByVal dblOnset As Double, ByVal dblOffset As Double)
        fpLineByLine.Sheets(0).Cells(intRow, intLine * 3).Value = dblOnset
        fpLineByLine.Sheets(0).Cells(intRow, intLine * 3 + 1).Value = dblOffset
        fpLineByLine.Sheets(0).Cells(intRow, intLine * 3 + 2).Value = Math.Round(dblOffset - dblOnset, 3)
    End Sub

End Class
End Namespace
