' Turns the captured raw data lines into two grids the user can inspect, labels their columns with
' hover text, and keeps the two grid panels sized to the form. Each analysis method reads the
' shared line arrays strRawData and strRawDataTTLe, which are used 1-based and counted by
' intLineCounter and intLineCounterTTLe. It splits each line into one-character bit columns plus a
' 12-character time field, then derives per-line time columns from that field. Durations are
' filled in one row behind, because a line's duration is only known once the next line's start
' time has been read. The RowPostPaint handlers reapply the column header tooltips, and the Load
' and Resize handlers set the hover text and lay out the panels.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmRawData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds both grids from scratch. Unlike Analyze_Raw_Data_From_File_ORIGINAL, it sets the
    ''' progress bar maximum, pumps messages so the status text shows, reports progress for each
    ''' main line, and uses a separate status text for the TTLe pass.
    ''' </summary>
    Public Sub Analyze_Raw_Data_From_File_ORIGINAL2()
        ' This procedure will analyse the new raw data from file (strRawData) into
        ' the fpRawData array that the user can see.
        Dim OneLine_Loop As Integer
        Dim OneBit_Loop As Long
        ' Sized 0 to 20 and used from 1, so a string position maps straight to an element. The
        ' TTLe pass refills only elements 1 to 16, so elements 17 to 20 keep values from the main
        ' pass but are not read there.
        Dim int_RawDataPattern() As Integer


        Dim dbl_OneLine_Time_In_Seconds As Double

        Dim TimeString2 As String

        Dim mS_Current_Line_SinceStart As Long
        Dim mS_Prev_Line_SinceStart As Long

        Dim strSpacer As String = ""

        Dim LineDuration_mS As String

        Dim CurrentValue As String


        ' Prepare the grid for the output data.

        ReDim int_RawDataPattern(20)
        frmMain.prgProgressBar.Maximum = 100

        frmMain.lblStatusBarText.Text = "Analysing raw data"
        frmMain.lblStatusBarText.Invalidate()


        ' DoEvents lets the invalidated status label repaint before the loops below occupy the UI
        ' thread.
        Application.DoEvents()


        ' Both grids are emptied first so that rerunning the analysis does not append to old rows.
        ' The TTLe grid is cleared again before its own pass.
        Me.sprRawData.Rows.Clear()
        Me.sprRawDataTTL.Rows.Clear()

        ' strRawData is read 1-based up to intLineCounter while grid rows are 0-based, so every
        ' grid index below is OneLine_Loop - 1 for this row or OneLine_Loop - 2 for the previous
        ' row.
        For OneLine_Loop = 1 To intLineCounter
            For OneBit_Loop = 1 To 20
                ' extract the current bit value from the string here
                CurrentValue = Mid(strRawData(OneLine_Loop), OneBit_Loop, 1)
                ' The one-character string is converted implicitly to Integer. A non-digit
                ' character, or the empty string Mid returns when the line is shorter than 20
                ' characters, makes the conversion throw and stops the analysis.
                int_RawDataPattern(OneBit_Loop) = CurrentValue
            Next

            ' Str puts a leading space before non-negative numbers, so a bit of 1 shows as " 1".
            ' The last cell holds characters 21 to 32 of the line as text and becomes column 20,
            ' the capture time in microseconds according to its header tooltip.
            Me.sprRawData.Rows.Add(Str(int_RawDataPattern(1)), Str(int_RawDataPattern(2)), Str(int_RawDataPattern(3)), Str(int_RawDataPattern(4)), Str(int_RawDataPattern(5)), _
                                 Str(int_RawDataPattern(6)), Str(int_RawDataPattern(7)), Str(int_RawDataPattern(8)), Str(int_RawDataPattern(9)), Str(int_RawDataPattern(10)), _
                                 Str(int_RawDataPattern(11)), Str(int_RawDataPattern(12)), Str(int_RawDataPattern(13)), Str(int_RawDataPattern(14)), Str(int_RawDataPattern(15)), _
                                 Str(int_RawDataPattern(16)), Str(int_RawDataPattern(17)), Str(int_RawDataPattern(18)), Str(int_RawDataPattern(19)), Str(int_RawDataPattern(20)), _
                                 Mid(strRawData(OneLine_Loop), 21, 12))

            ' Column 20 holds text, so dividing by 1000 first converts it to a number. A line
            ' whose time field is not numeric fails here.
            lngTotalRunTime = sprRawData.Item(20, OneLine_Loop - 1).Value / 1000
            dbl_OneLine_Time_In_Seconds = sprRawData.Item(20, OneLine_Loop - 1).Value / 1000

            ' Example: a time field of 000000002500 gives 2500 / 1000 = 2.5, which is stored in
            ' column 22 as "2.50".
            TimeString2 = FormatNumber(dbl_OneLine_Time_In_Seconds, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            sprRawData.Item(22, OneLine_Loop - 1).Value = TimeString2

            ' The first row has no predecessor, so durations start with the second line and are
            ' written into the previous row. As a result, the last row's columns 21 and 23 stay
            ' empty.
            If OneLine_Loop > 1 Then
                mS_Current_Line_SinceStart = sprRawData.Item(20, OneLine_Loop - 1).Value
                mS_Prev_Line_SinceStart = sprRawData.Item(20, OneLine_Loop - 2).Value


                ' Example: a previous row at 1000 and this row at 3500 put 2500 into the previous
                ' row's column 21, shown with the regional digit grouping (for instance "2,500"),
                ' and "2.50" into its column 23.
                sprRawData.Item(21, OneLine_Loop - 2).Value = FormatNumber((mS_Current_Line_SinceStart - mS_Prev_Line_SinceStart), 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)


                LineDuration_mS = FormatNumber(((mS_Current_Line_SinceStart - mS_Prev_Line_SinceStart) / 1000), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                sprRawData.Item(23, OneLine_Loop - 2).Value = LineDuration_mS

            End If
            ' Called only in the main pass, with the current line number and the total line count.
            MainProgressBar(OneLine_Loop, intLineCounter)
        Next OneLine_Loop

        ' Row headers are numbered after all rows exist, giving 1-based labels that match the
        ' source line index.
        For OneLine_Loop = 1 To intLineCounter
            Me.sprRawData.Rows.Item(OneLine_Loop - 1).HeaderCell.Value = "" & OneLine_Loop
        Next

        ' Now do the TTLe data
        frmMain.lblStatusBarText.Text = "Analysing raw TTLe data"
        frmMain.lblStatusBarText.Invalidate()


        Application.DoEvents()

        Me.sprRawDataTTL.Rows.Clear()

        For OneLine_Loop = 1 To intLineCounterTTLe
            ' Only string positions 5 to 20 of a TTLe line are used. They go to pattern elements 1
            ' to 16 and so to grid columns 0 to 15.
            For OneBit_Loop = 5 To 20
                ' extract the current bit value from the string here
                CurrentValue = Mid(strRawDataTTLe(OneLine_Loop), OneBit_Loop, 1)
                int_RawDataPattern(OneBit_Loop - 4) = CurrentValue
            Next

            ' The time field, again characters 21 to 32, lands in column 16 here, so this grid's
            ' time columns are 16 to 19 rather than 20 to 23.
            Me.sprRawDataTTL.Rows.Add(Str(int_RawDataPattern(1)), Str(int_RawDataPattern(2)), Str(int_RawDataPattern(3)), Str(int_RawDataPattern(4)), Str(int_RawDataPattern(5)), _
                                 Str(int_RawDataPattern(6)), Str(int_RawDataPattern(7)), Str(int_RawDataPattern(8)), Str(int_RawDataPattern(9)), Str(int_RawDataPattern(10)), _
                                 Str(int_RawDataPattern(11)), Str(int_RawDataPattern(12)), Str(int_RawDataPattern(13)), Str(int_RawDataPattern(14)), Str(int_RawDataPattern(15)), _
                                 Str(int_RawDataPattern(16)), Mid(strRawDataTTLe(OneLine_Loop), 21, 12))

            lngTotalRunTime = sprRawDataTTL.Item(16, OneLine_Loop - 1).Value / 1000
            dbl_OneLine_Time_In_Seconds = sprRawDataTTL.Item(16, OneLine_Loop - 1).Value / 1000

            TimeString2 = FormatNumber(dbl_OneLine_Time_In_Seconds, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            sprRawDataTTL.Item(18, OneLine_Loop - 1).Value = TimeString2


            ' Uses the same one-row-behind duration logic as the main grid, with columns 17 and
            ' 19. The TTLe pass does not report progress.
            If OneLine_Loop > 1 Then
                mS_Current_Line_SinceStart = sprRawDataTTL.Item(16, OneLine_Loop - 1).Value
                mS_Prev_Line_SinceStart = sprRawDataTTL.Item(16, OneLine_Loop - 2).Value


                sprRawDataTTL.Item(17, OneLine_Loop - 2).Value = FormatNumber((mS_Current_Line_SinceStart - mS_Prev_Line_SinceStart), 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                ' Added column for mS count for duration
                LineDuration_mS = FormatNumber(((mS_Current_Line_SinceStart - mS_Prev_Line_SinceStart) / 1000), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                sprRawDataTTL.Item(19, OneLine_Loop - 2).Value = LineDuration_mS
            End If

        Next OneLine_Loop

        For OneLine_Loop = 1 To intLineCounterTTLe
            Me.sprRawDataTTL.Rows.Item(OneLine_Loop - 1).HeaderCell.Value = "" & OneLine_Loop
        Next
    End Sub

    ''' <summary>
    ''' Performs the same two passes as Analyze_Raw_Data_From_File_ORIGINAL2, but without the
    ''' progress bar setup, message pumping or progress calls, and with the same status text for
    ''' both passes.
    ''' </summary>
    Public Sub Analyze_Raw_Data_From_File_ORIGINAL()
        ' This procedure will analyse the new raw data from file (strRawData) into
        ' the fpRawData array that the user can see.
        Dim OneLine_Loop As Integer
        Dim OneBit_Loop As Long
        Dim int_RawDataPattern() As Integer


        Dim dbl_OneLine_Time_In_Seconds As Double

        Dim TimeString2 As String

        Dim mS_Current_Line_SinceStart As Long
        Dim mS_Prev_Line_SinceStart As Long

        Dim strSpacer As String = ""

        Dim LineDuration_mS As String

        Dim CurrentValue As String


        ' Prepare the grid for the output data.

        ReDim int_RawDataPattern(20)

        frmMain.lblStatusBarText.Text = "Analysing raw data"
        frmMain.lblStatusBarText.Invalidate()


        Me.sprRawData.Rows.Clear()
        Me.sprRawDataTTL.Rows.Clear()

        For OneLine_Loop = 1 To intLineCounter
            For OneBit_Loop = 1 To 20
                ' extract the current bit value from the string here
                CurrentValue = Mid(strRawData(OneLine_Loop), OneBit_Loop, 1)
                ' The same implicit conversion applies here: a non-digit or missing character
                ' throws.
                int_RawDataPattern(OneBit_Loop) = CurrentValue
            Next

            Me.sprRawData.Rows.Add(Str(int_RawDataPattern(1)), Str(int_RawDataPattern(2)), Str(int_RawDataPattern(3)), Str(int_RawDataPattern(4)), Str(int_RawDataPattern(5)), _
                                 Str(int_RawDataPattern(6)), Str(int_RawDataPattern(7)), Str(int_RawDataPattern(8)), Str(int_RawDataPattern(9)), Str(int_RawDataPattern(10)), _
                                 Str(int_RawDataPattern(11)), Str(int_RawDataPattern(12)), Str(int_RawDataPattern(13)), Str(int_RawDataPattern(14)), Str(int_RawDataPattern(15)), _
                                 Str(int_RawDataPattern(16)), Str(int_RawDataPattern(17)), Str(int_RawDataPattern(18)), Str(int_RawDataPattern(19)), Str(int_RawDataPattern(20)), _
                                 Mid(strRawData(OneLine_Loop), 21, 12))

            lngTotalRunTime = sprRawData.Item(20, OneLine_Loop - 1).Value / 1000
            dbl_OneLine_Time_In_Seconds = sprRawData.Item(20, OneLine_Loop - 1).Value / 1000

            TimeString2 = FormatNumber(dbl_OneLine_Time_In_Seconds, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            sprRawData.Item(22, OneLine_Loop - 1).Value = TimeString2

            ' Durations are again written one row behind, leaving the last row's columns 21 and 23
            ' empty.
            If OneLine_Loop > 1 Then
                mS_Current_Line_SinceStart = sprRawData.Item(20, OneLine_Loop - 1).Value
                mS_Prev_Line_SinceStart = sprRawData.Item(20, OneLine_Loop - 2).Value


                sprRawData.Item(21, OneLine_Loop - 2).Value = FormatNumber((mS_Current_Line_SinceStart - mS_Prev_Line_SinceStart), 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)


                LineDuration_mS = FormatNumber(((mS_Current_Line_SinceStart - mS_Prev_Line_SinceStart) / 1000), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                sprRawData.Item(23, OneLine_Loop - 2).Value = LineDuration_mS

            End If
        Next OneLine_Loop

        For OneLine_Loop = 1 To intLineCounter
            Me.sprRawData.Rows.Item(OneLine_Loop - 1).HeaderCell.Value = "" & OneLine_Loop
        Next

        ' Now do the TTLe data
        frmMain.lblStatusBarText.Text = "Analysing raw data"
        frmMain.lblStatusBarText.Invalidate()

        Me.sprRawDataTTL.Rows.Clear()

        For OneLine_Loop = 1 To intLineCounterTTLe
            ' TTLe lines use positions 5 to 20 and put their time field in column 16.
            For OneBit_Loop = 5 To 20
                ' extract the current bit value from the string here
                CurrentValue = Mid(strRawDataTTLe(OneLine_Loop), OneBit_Loop, 1)
                int_RawDataPattern(OneBit_Loop - 4) = CurrentValue
            Next

            Me.sprRawDataTTL.Rows.Add(Str(int_RawDataPattern(1)), Str(int_RawDataPattern(2)), Str(int_RawDataPattern(3)), Str(int_RawDataPattern(4)), Str(int_RawDataPattern(5)), _
                                 Str(int_RawDataPattern(6)), Str(int_RawDataPattern(7)), Str(int_RawDataPattern(8)), Str(int_RawDataPattern(9)), Str(int_RawDataPattern(10)), _
                                 Str(int_RawDataPattern(11)), Str(int_RawDataPattern(12)), Str(int_RawDataPattern(13)), Str(int_RawDataPattern(14)), Str(int_RawDataPattern(15)), _
                                 Str(int_RawDataPattern(16)), Mid(strRawDataTTLe(OneLine_Loop), 21, 12))

            lngTotalRunTime = sprRawDataTTL.Item(16, OneLine_Loop - 1).Value / 1000
            dbl_OneLine_Time_In_Seconds = sprRawDataTTL.Item(16, OneLine_Loop - 1).Value / 1000

            TimeString2 = FormatNumber(dbl_OneLine_Time_In_Seconds, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            sprRawDataTTL.Item(18, OneLine_Loop - 1).Value = TimeString2


            If OneLine_Loop > 1 Then
                mS_Current_Line_SinceStart = sprRawDataTTL.Item(16, OneLine_Loop - 1).Value
                mS_Prev_Line_SinceStart = sprRawDataTTL.Item(16, OneLine_Loop - 2).Value


                sprRawDataTTL.Item(17, OneLine_Loop - 2).Value = FormatNumber((mS_Current_Line_SinceStart - mS_Prev_Line_SinceStart), 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                ' Added column for mS count for duration
                LineDuration_mS = FormatNumber(((mS_Current_Line_SinceStart - mS_Prev_Line_SinceStart) / 1000), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                sprRawDataTTL.Item(19, OneLine_Loop - 2).Value = LineDuration_mS
            End If

        Next OneLine_Loop

        For OneLine_Loop = 1 To intLineCounterTTLe
            Me.sprRawDataTTL.Rows.Item(OneLine_Loop - 1).HeaderCell.Value = "" & OneLine_Loop
        Next

    End Sub

    ' This sets up the hover text of the grids
    Private Sub frmRawData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The ToolTip is local and attached to the two panels. The delays are in milliseconds:
        ' 1000 before the tip appears, 5000 while it is shown, and 500 when moving between
        ' controls.
        Dim toolTip1 As New ToolTip()

        ' Set up the delays for the ToolTip.
        toolTip1.AutoPopDelay = 5000
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        ' Force the ToolTip text to be displayed whether or not the form is active.
        toolTip1.ShowAlways = True

        ' Set up the ToolTip text for the Object.

        toolTip1.SetToolTip(Me.fpRawData, "Right click for toolbox")
        toolTip1.SetToolTip(Me.fpRawDataTTL, "Right click for toolbox")

        ' Runs once the tooltips are set, as the last step of loading the form.
        Relabel_Raw_Data_For_JALROTEC_Type()

    End Sub

    ''' <summary>
    ''' Runs after every row paints, so the header tooltips are reapplied each time and follow
    ''' whichever description set is current. When frmMain's Save menu item is enabled the strConfig
    ''' descriptions are used; otherwise the strRTL ones are used.
    ''' </summary>
    Private Sub sprRawData_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles sprRawData.RowPostPaint
        If frmMain.SaveToolStripMenuItem.Enabled Then
            ' Columns run in reverse of the numbers in the names: column 0 takes Keypad4 and
            ' column 3 takes Keypad1, so the first character of a data line is labelled Keypad4.
            sprRawData.Columns.Item(0).HeaderCell.ToolTipText = strConfigKeypad4Description
            sprRawData.Columns.Item(1).HeaderCell.ToolTipText = strConfigKeypad3Description
            sprRawData.Columns.Item(2).HeaderCell.ToolTipText = strConfigKeypad2Description
            sprRawData.Columns.Item(3).HeaderCell.ToolTipText = strConfigKeypad1Description
            sprRawData.Columns.Item(4).HeaderCell.ToolTipText = strConfigOpto4Description
            sprRawData.Columns.Item(5).HeaderCell.ToolTipText = strConfigOpto3Description
            sprRawData.Columns.Item(6).HeaderCell.ToolTipText = strConfigOpto2Description
            sprRawData.Columns.Item(7).HeaderCell.ToolTipText = strConfigOpto1Description
            sprRawData.Columns.Item(8).HeaderCell.ToolTipText = strConfigTTLIn2Description
            sprRawData.Columns.Item(9).HeaderCell.ToolTipText = strConfigTTLIn1Description
            sprRawData.Columns.Item(10).HeaderCell.ToolTipText = strConfigAudIn2Description
            sprRawData.Columns.Item(11).HeaderCell.ToolTipText = strConfigAudIn1Description
            sprRawData.Columns.Item(12).HeaderCell.ToolTipText = strConfigASC4Description
            sprRawData.Columns.Item(13).HeaderCell.ToolTipText = strConfigASC3Description
            sprRawData.Columns.Item(14).HeaderCell.ToolTipText = strConfigASC2Description
            sprRawData.Columns.Item(15).HeaderCell.ToolTipText = strConfigASC1Description
            sprRawData.Columns.Item(16).HeaderCell.ToolTipText = strConfigTTLOut2Description
            sprRawData.Columns.Item(17).HeaderCell.ToolTipText = strConfigTTLOut1Description
            sprRawData.Columns.Item(18).HeaderCell.ToolTipText = strConfigAudOut2Description
            sprRawData.Columns.Item(19).HeaderCell.ToolTipText = strConfigAudOut1Description

        Else
            sprRawData.Columns.Item(0).HeaderCell.ToolTipText = strRTLKeypad4Description
            sprRawData.Columns.Item(1).HeaderCell.ToolTipText = strRTLKeypad3Description
            sprRawData.Columns.Item(2).HeaderCell.ToolTipText = strRTLKeypad2Description
            sprRawData.Columns.Item(3).HeaderCell.ToolTipText = strRTLKeypad1Description
            sprRawData.Columns.Item(4).HeaderCell.ToolTipText = strRTLOpto4Description
            sprRawData.Columns.Item(5).HeaderCell.ToolTipText = strRTLOpto3Description
            sprRawData.Columns.Item(6).HeaderCell.ToolTipText = strRTLOpto2Description
            sprRawData.Columns.Item(7).HeaderCell.ToolTipText = strRTLOpto1Description
            sprRawData.Columns.Item(8).HeaderCell.ToolTipText = strRTLTTLIn2Description
            sprRawData.Columns.Item(9).HeaderCell.ToolTipText = strRTLTTLIn1Description
            sprRawData.Columns.Item(10).HeaderCell.ToolTipText = strRTLAudIn2Description
            sprRawData.Columns.Item(11).HeaderCell.ToolTipText = strRTLAudIn1Description
            sprRawData.Columns.Item(12).HeaderCell.ToolTipText = strRTLASC4Description
            sprRawData.Columns.Item(13).HeaderCell.ToolTipText = strRTLASC3Description
            sprRawData.Columns.Item(14).HeaderCell.ToolTipText = strRTLASC2Description
            sprRawData.Columns.Item(15).HeaderCell.ToolTipText = strRTLASC1Description
            sprRawData.Columns.Item(16).HeaderCell.ToolTipText = strRTLTTLOut2Description
            sprRawData.Columns.Item(17).HeaderCell.ToolTipText = strRTLTTLOut1Description
            sprRawData.Columns.Item(18).HeaderCell.ToolTipText = strRTLAudOut2Description
            sprRawData.Columns.Item(19).HeaderCell.ToolTipText = strRTLAudOut1Description

        End If


        ' Columns 20 to 23 are the time columns filled by the analysis methods, and they keep
        ' fixed text in both modes.
        sprRawData.Columns.Item(20).HeaderCell.ToolTipText = "The number of microseconds (uS) since the start of the capture"
        sprRawData.Columns.Item(21).HeaderCell.ToolTipText = "The number of microseconds (uS) that this line pattern was active"
        sprRawData.Columns.Item(22).HeaderCell.ToolTipText = "The number of milliseconds (mS) since the start of the capture"
        sprRawData.Columns.Item(23).HeaderCell.ToolTipText = "The number of milliseconds (mS) that this line pattern was active"

    End Sub


    ''' <summary>
    ''' After a mouse release, hiding and reshowing each of the 20 bit columns makes the grid lay
    ''' them out and redraw them again. The four time columns are left alone.
    ''' </summary>
    Private Sub sprRawData_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sprRawData.MouseUp
        Dim intColNumber As Integer
        For intColNumber = 0 To 19
            sprRawData.Columns(intColNumber).Visible = False
            sprRawData.Columns(intColNumber).Visible = True
        Next
    End Sub

    ''' <summary>
    ''' Fixed labels: columns 0 to 7 are TTLe inputs 8 down to 1, and columns 8 to 15 are outputs 8
    ''' down to 1. Together they are string positions 5 to 20 of a TTLe line.
    ''' </summary>
    Private Sub sprRawDataTTL_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles sprRawDataTTL.RowPostPaint
        sprRawDataTTL.Columns.Item(0).HeaderCell.ToolTipText = "TTLe In 8"
        sprRawDataTTL.Columns.Item(1).HeaderCell.ToolTipText = "TTLe In 7"
        sprRawDataTTL.Columns.Item(2).HeaderCell.ToolTipText = "TTLe In 6"
        sprRawDataTTL.Columns.Item(3).HeaderCell.ToolTipText = "TTLe In 5"
        sprRawDataTTL.Columns.Item(4).HeaderCell.ToolTipText = "TTLe In 4"
        sprRawDataTTL.Columns.Item(5).HeaderCell.ToolTipText = "TTLe In 3"
        sprRawDataTTL.Columns.Item(6).HeaderCell.ToolTipText = "TTLe In 2"
        sprRawDataTTL.Columns.Item(7).HeaderCell.ToolTipText = "TTLe In 1"
        sprRawDataTTL.Columns.Item(8).HeaderCell.ToolTipText = "TTLe Out 8"
        sprRawDataTTL.Columns.Item(9).HeaderCell.ToolTipText = "TTLe Out 7"
        sprRawDataTTL.Columns.Item(10).HeaderCell.ToolTipText = "TTLe Out 6"
        sprRawDataTTL.Columns.Item(11).HeaderCell.ToolTipText = "TTLe Out 5"
        sprRawDataTTL.Columns.Item(12).HeaderCell.ToolTipText = "TTLe Out 4"
        sprRawDataTTL.Columns.Item(13).HeaderCell.ToolTipText = "TTLe Out 3"
        sprRawDataTTL.Columns.Item(14).HeaderCell.ToolTipText = "TTLe Out 2"
        sprRawDataTTL.Columns.Item(15).HeaderCell.ToolTipText = "TTLe Out 1"


        sprRawDataTTL.Columns.Item(16).HeaderCell.ToolTipText = "The number of microseconds (uS) since the start of the capture"
        sprRawDataTTL.Columns.Item(17).HeaderCell.ToolTipText = "The number of microseconds (uS) that this line pattern was active"
        sprRawDataTTL.Columns.Item(18).HeaderCell.ToolTipText = "The number of milliseconds (mS) since the start of the capture"
        sprRawDataTTL.Columns.Item(19).HeaderCell.ToolTipText = "The number of milliseconds (mS) that this line pattern was active"
    End Sub

    ''' <summary>
    ''' Any change in form size lays out both panels again.
    ''' </summary>
    Private Sub frmRawData_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Resize_Raw_Data_And_TTLe()
    End Sub

    ''' <summary>
    ''' Public, so it can be rerun after fpRawDataTTL is shown or hidden. With the TTLe panel
    ''' visible, the two panels split the height; otherwise the raw panel takes the full height less
    ''' 53 pixels.
    ''' </summary>
    Public Sub Resize_Raw_Data_And_TTLe()
        If Me.fpRawDataTTL.Visible Then
            Me.fpRawData.Width = Me.Width - 30
            ' Example: a form height of 601 gives 300.5 - 30 = 270.5, which CInt rounds to the
            ' even value 270.
            Me.fpRawData.Height = CInt(Me.Height / 2 - 30)
        Else
            Me.fpRawData.Width = Me.Width - 30
            Me.fpRawData.Height = Me.Height - 53
        End If

        If Me.fpRawDataTTL.Visible Then
            ' The TTLe panel is placed 6 pixels below the raw panel and given the same half height
            ' and the same width, so the two panels stack evenly.
            Me.fpRawDataTTL.Top = Me.fpRawData.Top + Me.fpRawData.Height + 6
            Me.fpRawDataTTL.Height = CInt(Me.Height / 2 - 30)
            Me.fpRawDataTTL.Width = Me.fpRawData.Width
        End If
    End Sub
End Class
End Namespace
