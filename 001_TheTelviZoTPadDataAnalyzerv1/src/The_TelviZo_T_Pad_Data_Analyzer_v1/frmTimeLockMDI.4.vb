Option Explicit On
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win


Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmTimeLockMDI
    Inherits System.Windows.Forms.Form

    'Number of lines of the original and to be created CSV file
    'The stream writer



    '************************************************************************************************************************

    '**************************************** Timelocking Subs **************************************************************

    '************************************************************************************************************************

    Private Sub NEW_Timelock()

        'This sub is the main sub performing the timelocking functions

        lblStatusUpdate.Text = "Timelocking (pass 1)..."
        ' Invalidate plus DoEvents lets the label repaint before the long loops block the UI
        ' thread, which pumps no messages until they finish.
        lblStatusUpdate.Invalidate()
        Application.DoEvents()


        'Variables required for timelocking
        Dim strExpGenTime As String
        Dim strTPadTime As String
        Dim strExpGenKeyDown As String
        Dim intExpGenTimeHour As Integer
        Dim intExpGenTimeMin As Integer
        Dim intExpGenTimeSec As Integer
        Dim intExpGenTimemSec As Integer
        ' The timestamp text must have two-digit fields at character positions 12, 15 and 18 and
        ' three digits at 21 (Mid is 1-based). A shorter or non-numeric field makes CDbl or CInt
        ' throw, and nothing here catches it. For example, hour 01, minute 05, second 07 and
        ' millisecond 123 give 3600000 + 300000 + 7000 + 123 = 3907123.
        Dim lngExpGenTime As Long
        Dim intTPadTimeHour As Integer
        Dim intTPadTimeMin As Integer
        Dim intTPadTimeSec As Integer
        Dim intTPadTimemSec As Integer
        ' TPad timestamps are parsed from column 0 with the same layout and factors, so both times
        ' are on the same scale and can be compared directly.
        Dim lngTPadTime As Long
        Dim lngTLVariableTime(0 To 2) As Long
        Dim lngPreviousTPadTime As Long
        Dim lngNextTPadTime As Long
        Dim lngTimelockProxToTPadTime As Long
        Dim lngTPadDataRowCount As Long
        Dim lngExpGenDataRowCount As Long
        Dim lngExpGenDataLoop As Long
        Dim lngTPadDataLoop As Long
        Dim lngTimelockProxToHigherTPadTime As Long
        Dim lngTimelockProxToLowerTPadTime As Long
        Dim lngTimelockProxArray(0 To 2) As Long
        ' Signed offset, ExpGen time minus the chosen TPad time, written to column 20. Lower and
        ' Close give a positive value and Higher a negative one. Exact matches write no offset, so
        ' column 20 keeps whatever it held before.
        Dim lngTimelockProxMillSecs As Long
        ' True only for ExpGen rows whose first-key-down cell holds something other than empty,
        ' BEGIN or END. CStr of an empty cell gives Nothing, which Len counts as 0, so blank rows
        ' are skipped and write nothing. A TPad row matched by several ExpGen lines keeps the
        ' last one written to columns 18 to 20, and column 18 holds the ExpGen row number plus 1.
        Dim boolTimelock As Boolean

        'Initialise variables
        boolTimelock = False

        'Get number of rows of data
        lngExpGenDataRowCount = frmExpGenDataMDI.fpExpGenData.Sheets(0).RowCount - 1
        ' Both counts are read once before the loops. The ExpGen count already has 1 subtracted
        ' because its loop includes the end value, while the TPad loop subtracts 1 itself. Every
        ' ExpGen line rescans TPad from row 0, so the work grows with the product of the two row
        ' counts.
        lngTPadDataRowCount = frmTPadDataMDI.fpTPadData.Sheets(0).RowCount

        'Step through all rows of ExpGenData
        For lngExpGenDataLoop = 0 To lngExpGenDataRowCount Step 1

            'Get first EXPGEN Key down timestamp from Timestamp column EXPGEN data
            strExpGenKeyDown = CStr(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(lngExpGenDataLoop, intExpGenFirstKeyDownExpGenCol).Value)

            'Check the ExpGenData key down cell is not empty and is not a "BEGIN" or "END" string
            If Len(strExpGenKeyDown) > 0 And strExpGenKeyDown <> "BEGIN" And strExpGenKeyDown <> "END" Then

                'If so, this is a force sensor reading line
                'Set boolean to true, showing we are on a line with force sensor data
                boolTimelock = True
            Else
                'If not, no need to timelock
                'Set boolean to false, showing we are not on a line with force sensor data
                boolTimelock = False
            End If

            'If boolTimelock is true, then we will timelock the data
            If boolTimelock Then

                'Get the current ExpGenData data timelock time from Column 0
                strExpGenTime = CStr(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(lngExpGenDataLoop, 0).Value)

                'Extract the hours from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                intExpGenTimeHour = CInt((CDbl(Mid(strExpGenTime, 12, 2))) * 3600000)

                'Extract the minutes from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                intExpGenTimeMin = CInt((CDbl(Mid(strExpGenTime, 15, 2))) * 60000)

                'Extract the seconds from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                intExpGenTimeSec = (CInt((CDbl(Mid(strExpGenTime, 18, 2))) * 1000))

                'Extract the millisecs from ExpGenData TIME-KEYDOWN data
                intExpGenTimemSec = (CInt(Mid(strExpGenTime, 21, 3)))

                'Calculate total millisecs
                lngExpGenTime = intExpGenTimeHour + intExpGenTimeMin + intExpGenTimeSec + intExpGenTimemSec

                'Step through all rows of TPadData
                For lngTPadDataLoop = 0 To lngTPadDataRowCount - 1 Step 1

                    'Get TPad time data from Timestamp column
                    strTPadTime = CStr(frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop, 0).Value)

                    'Extract the hours from TPAdData TIME-KEYDOWN data
                    intTPadTimeHour = CInt(CDbl(Mid(strTPadTime, 12, 2)) * 3600000)

                    'Extract the minutes from TPaddata TIME-KEYDOWN data
                    intTPadTimeMin = CInt((CDbl(Mid(strTPadTime, 15, 2))) * 60000)

                    'Extract the seconds from TPadData TIME-KEYDOWN data
                    intTPadTimeSec = (CInt((CDbl(Mid(strTPadTime, 18, 2))) * 1000))

                    'Extract the millisecs from TPadData TIME-KEYDOWN data
                    intTPadTimemSec = CInt(Mid(strTPadTime, 21, 3))

                    'Calculate total millisecs
                    lngTPadTime = intTPadTimeHour + intTPadTimeMin + intTPadTimeSec + intTPadTimemSec

                    'Does the timestamp of TPadData equal that of ExpGenData?
                    If lngExpGenTime = lngTPadTime Then

                        'Set TPadData Timelock line number to the ExpGenData line number
                        frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop, 18).Value = lngExpGenDataLoop + 1

                        'Number of ms between ExpGenData and TPadData = 0,  set to exact
                        frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop, 19).Value = "Exact"

                        'Exit loop.  No need to go any further
                        Exit For
                    Else

                        'Is there a previous row of TPadData
                        If lngTPadDataLoop > 0 Then

                            'Get TPad time data from Timestamp column
                            strTPadTime = CStr(frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop - 1, 0).Value)

                            'Extract the hours from TPAdData TIME-KEYDOWN data
                            intTPadTimeHour = CInt(CDbl(Mid(strTPadTime, 12, 2)) * 3600000)

                            'Extract the minutes from TPaddata TIME-KEYDOWN data
                            intTPadTimeMin = CInt((CDbl(Mid(strTPadTime, 15, 2))) * 60000)

                            'Extract the seconds from TPadData TIME-KEYDOWN data
                            intTPadTimeSec = (CInt((CDbl(Mid(strTPadTime, 18, 2))) * 1000))

                            'Extract the millisecs from TPadData TIME-KEYDOWN data
                            intTPadTimemSec = CInt(Mid(strTPadTime, 21, 3))
                            'Calculate total millisecs of previous TPadData time
                            lngPreviousTPadTime = intTPadTimeHour + intTPadTimeMin + intTPadTimeSec + intTPadTimemSec

                        Else
                            ' The first TPad row has no previous row. A previous time of 0 keeps
                            ' the lower distance at least as large as the distance to the current
                            ' row.
                            lngPreviousTPadTime = 0
                        End If

                        'Is there another row of TpadData
                        'If so, we can look at the next TPad data time for comparison
                        If lngTPadDataRowCount > lngTPadDataLoop + 1 Then

                            'Get TPad time data from Timestamp column
                            strTPadTime = CStr(frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop + 1, 0).Value)

                            'Extract the hours from TPAdData TIME-KEYDOWN data
                            intTPadTimeHour = CInt(CDbl(Mid(strTPadTime, 12, 2)) * 3600000)

                            'Extract the minutes from TPaddata TIME-KEYDOWN data
                            intTPadTimeMin = CInt((CDbl(Mid(strTPadTime, 15, 2))) * 60000)

                            'Extract the seconds from TPadData TIME-KEYDOWN data
                            intTPadTimeSec = (CInt((CDbl(Mid(strTPadTime, 18, 2))) * 1000))

                            'Extract the millisecs from TPadData TIME-KEYDOWN data
                            intTPadTimemSec = CInt(Mid(strTPadTime, 21, 3))

                            'Calculate total millisecs of next TPadData time
                            lngNextTPadTime = intTPadTimeHour + intTPadTimeMin + intTPadTimeSec + intTPadTimemSec

                        Else
                            ' With no next row the next time is 0, and "ExpGen time < 0" can never
                            ' hold. The last TPad row can therefore only be matched exactly, and
                            ' the Higher branch always has a real next row to write to.
                            lngNextTPadTime = 0
                        End If

                        'Is Experimental generator time between the current and the next TPAD time
                        If lngExpGenTime > lngTPadTime And lngExpGenTime < lngNextTPadTime Then

                            'Getting the time difference (in ms) between the Experimental generator time and that of the TPAD data
                            lngTimelockProxToLowerTPadTime = Math.Abs(lngExpGenTime - lngPreviousTPadTime)
                            ' Each distance is taken against the whole ExpGen time. When there is
                            ' no previous row, the previous time is 0, so the lower distance
                            ' equals the ExpGen time itself and is never smaller than the distance
                            ' to the current row.
                            lngTimelockProxToTPadTime = Math.Abs(lngExpGenTime - lngTPadTime)
                            lngTimelockProxToHigherTPadTime = Math.Abs(lngExpGenTime - lngNextTPadTime)

                            'Add these TPAD data time into array lngTimelockProxArray
                            'Then sort the array and find the lowest value
                            'This will be our proximity for Timelocking purposes
                            lngTimelockProxArray(0) = lngTimelockProxToLowerTPadTime
                            lngTimelockProxArray(1) = lngTimelockProxToTPadTime
                            lngTimelockProxArray(2) = lngTimelockProxToHigherTPadTime
                            ' After sorting, element 0 is the smallest distance. The ElseIf chain
                            ' below tests lower, then current, then higher, so a tie goes to the
                            ' earlier row.
                            Array.Sort(lngTimelockProxArray)

                            'If Experimental generator time is closest to the previous TPAD time
                            If lngTimelockProxArray(0) = lngTimelockProxToLowerTPadTime Then

                                'Set the previous TPadData line's Timelock line number to the ExpGenData line number
                                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop - 1, 18).Value = lngExpGenDataLoop + 1

                                'Set to lower
                                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop - 1, 19).Value = "Lower"


                                'Proximity of TPadData time to the ExpGenData time
                                'Save value to a variable
                                lngTimelockProxMillSecs = lngExpGenTime - lngPreviousTPadTime

                                'populate the value for TimeLock time in ms into the proximity to next time field
                                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop - 1, 20).Value = lngTimelockProxMillSecs

                                'Exit loop.  No need to go any further
                                Exit For

                            ElseIf lngTimelockProxArray(0) = lngTimelockProxToTPadTime Then

                                'This is the closest proximitiy
                                'Set TPadData Timelock line number to the ExpGenData line number
                                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop, 18).Value = lngExpGenDataLoop + 1

                                'Set to close
                                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop, 19).Value = "Close"

                                'Proximity of TPadData time to the ExpGenData time
                                'Save value to a variable
                                lngTimelockProxMillSecs = lngExpGenTime - lngTPadTime

                                'populate the value for TimeLock time in ms into the proximity to next time field
                                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop, 20).Value = lngTimelockProxMillSecs

                                'Exit loop.  No need to go any further
                                Exit For

                            ElseIf lngTimelockProxArray(0) = lngTimelockProxToHigherTPadTime Then

                                'This is the closest proximitiy
                                'Set the next TPadData line's Timelock line number to the ExpGenData line number
                                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop + 1, 18).Value = lngExpGenDataLoop + 1

                                'Set to higher
                                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop + 1, 19).Value = "Higher"

                                'Proximity of TPadData time to the ExpGenData time
                                'Save value to a variable
                                lngTimelockProxMillSecs = lngExpGenTime - lngNextTPadTime

                                'populate the value for TimeLock time in ms into the proximity to next time field
                                frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop + 1, 20).Value = lngTimelockProxMillSecs

                                'Exit loop.  No need to go any further
                                Exit For
                            End If

                        End If

                    End If

                Next lngTPadDataLoop

            End If

        Next lngExpGenDataLoop


        'Update progress bar
        prgProgressBar.Value = 100
        ' The bar is forced to 100 and repainted, and the timer enabled below later resets it to 0
        ' and shows Ready.
        prgProgressBar.Invalidate()
        Application.DoEvents()

        'Make timer control visible
        tmrHideProgressBar.Enabled = True

        'Reset mouse cursor
        ShowCursor()
    End Sub
    ''' <summary>
    ''' Second timelock pass, writing to columns 12 and 13 rather than 18 to 20. It slides a
    ''' two-line window down the TPad rows and advances to the next ExpGen line only after one has
    ''' been written. When intCSVFileLineCounter is 0 or 1 nothing is written. Once the ExpGen lines
    ''' run out, the last ExpGen time stays in use.
    ''' </summary>
    Private Sub NEW_Timelock_Pass2()

        'This sub was created on 06 Nov 2010
        'The timelocking function created before this date was not correctly
        'line matching TPad to Expgen data when Expgen data lacked a key up time.
        'This missed up subsequent line numbering.

        'This subroutine goes through the data checking for duplicates in line numbers
        'and fixes the duplication

        lblStatusUpdate.Text = "Timelocking (pass 2)..."
        lblStatusUpdate.Invalidate()
        Application.DoEvents()


        'Temp storage arrays
        Dim strArrayTimeLock(0 To 2) As String
        ' Index 2 holds the previous line's time and index 1 the current line's time; index 0 is
        ' not used.
        Dim lngArrayTPadTimes(0 To 2) As Long

        'Storage variables
        Dim strTimeLock As String
        Dim strTimeLockExpGenData As String
        Dim lngTPadDataRowCount As Long
        Dim lngTPadDataLoop As Long
        Dim strArrayRegExpVariablePrevLine() As String


        'Variable to state if a blank line has been detected on the current line
        Dim boolBlankLineDetected As Boolean = False

        'Variable to state if a current uni value has been detected
        Dim boolUniValueDetected As Boolean = False

        'Variable to state if the previuos line has a duplication
        Dim boolPrevRowDuplicate As Boolean = False

        'Variable to state if while goint through the data the loop needs to restart
        Dim boolRestartDataLoop As Boolean = False

        'Variable to state if have the same TPad  and experimental generator data have been detected
        Dim boolExperimentalMatch As Boolean = False

        'String arrya to store the current data
        Dim strArrayRegExpPreviousLineData() As String

        'Variable to store the proximity of the two data
        Dim dblTimeLockProx As Double

        'Variable to store the experimental time of the experimental gen data
        Dim lngExpGenKeyTime As Long

        'Counter of the TPad data lines read
        Dim lngTPadTime As Long

        'Current line of the CSV file
        Dim intTPadLine As Integer

        'Current line of the experimental gen data
        Dim intExpGenLine As Integer

        'Get current string values of the previous and current line of data
        strArrayTimeLock(2) = CStr(frmTPadDataMDI.fpTPadData.Sheets(0).Cells(0, 0).Value)
        ' Rows 0 and 1 are preloaded as the previous and current lines, so the loop starts at row
        ' 2 and the sheet needs at least two rows. Each cell in column 0 must contain a comma with
        ' the timestamp in field 1, or the Split index below throws.
        strArrayTimeLock(1) = CStr(frmTPadDataMDI.fpTPadData.Sheets(0).Cells(1, 0).Value)

        lngTPadTime = 2

        ' Counts TPad lines consumed. It rises only when a match is written, and writing stops
        ' once it reaches intCSVFileLineCounter.
        intTPadLine = 1

        ' intExpGenLine is 1-based and the cell read is row intExpGenLine - 1, so ExpGen row 0 is
        ' never timelocked here. The time comes from the all-keys-up column.
        intExpGenLine = 2
        'Get the ExpGen data of the current line
        strTimeLockExpGenData = CStr(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(intExpGenLine - 1, intExpGenAllKeysUpExpGenCol).Value)

        'Extract the hours from ExpGenData TIME-KEYDOWN data - and convert it to millisec
        Dim intExpGenTimeHour As Integer = CInt((CDbl(Mid(strTimeLockExpGenData, 12, 2))) * 3600000)

        'Extract the minutes from ExpGenData TIME-KEYDOWN data - and convert it to millisec
        Dim intExpGenTimeMin As Integer = CInt((CDbl(Mid(strTimeLockExpGenData, 15, 2))) * 60000)

        'Extract the seconds from ExpGenData TIME-KEYDOWN data - and convert it to millisec
        Dim intExpGenTimeSec As Integer = CInt((CDbl(Mid(strTimeLockExpGenData, 18, 2))) * 1000)

        'Extract the millisecs from ExpGenData TIME-KEYDOWN data
        Dim intExpGenTimemSec As Integer = CInt(Mid(strTimeLockExpGenData, 21, 3))

        'Calculate total millisecs
        lngExpGenKeyTime = intExpGenTimeHour + intExpGenTimeMin + intExpGenTimeSec + intExpGenTimemSec

        MainProgressBar(intExpGenLine, intCSVFileLineCounter)


        'Initialise TPad times
        lngArrayTPadTimes(1) = 0
        lngArrayTPadTimes(2) = 0
        'Get height of TPAD data
        lngTPadDataRowCount = frmTPadDataMDI.fpTPadData.Sheets(0).RowCount

        'Start at line 2 (line 0 and 1 are read when they are a current line
        'in the loop below
        For lngTPadDataLoop = 2 To lngTPadDataRowCount - 1 Step 1

            'Only loop till end of CSV file
            If intTPadLine < intCSVFileLineCounter Then

                'Remove blanks
                strArrayRegExpPreviousLineData = Split(strArrayTimeLock(2), ",")

                'remove leading and lagging spaces
                strTimeLock = Trim(strArrayRegExpPreviousLineData(1))

                'Extract the hours from TPAdData TIME-KEYDOWN data
                'Convert hours to milliseconds
                intExpGenTimeHour = CInt((CDbl(Mid(strTimeLock, 12, 2))) * 3600000)

                'Extract the minutes from TPaddata TIME-KEYDOWN data
                'Convert minutes to milliseconds
                intExpGenTimeMin = CInt((CDbl(Mid(strTimeLock, 15, 2))) * 60000)

                'Extract the seconds from TPadData TIME-KEYDOWN data
                'Convert seconds to milliseconds
                intExpGenTimeSec = CInt((CDbl(Mid(strTimeLock, 18, 2))) * 1000)

                'Extract the millisecs from TPadData TIME-KEYDOWN data
                intExpGenTimemSec = CInt(Mid(strTimeLock, 21, 3))

                'Calculate total millisecs
                lngArrayTPadTimes(2) = intExpGenTimeHour + intExpGenTimeMin + intExpGenTimeSec + intExpGenTimemSec

                'Remove blanks
                strArrayRegExpVariablePrevLine = Split(strArrayTimeLock(1), ",")

                'remove leading and lagging spaces
                strTimeLock = Trim(strArrayRegExpVariablePrevLine(1))

                'Extract the hours from TPAdData TIME-KEYDOWN data
                'Convert hours to milliseconds
                intExpGenTimeHour = CInt((CDbl(Mid(strTimeLock, 12, 2))) * 3600000)

                'Extract the minutes from TPaddata TIME-KEYDOWN data
                'Convert minutes to milliseconds
                intExpGenTimeMin = CInt((CDbl(Mid(strTimeLock, 15, 2))) * 60000)

                'Extract the seconds from TPadData TIME-KEYDOWN data
                'Convert seconds to milliseconds
                intExpGenTimeSec = CInt((CDbl(Mid(strTimeLock, 18, 2))) * 1000)

                'Extract the millisecs from TPadData TIME-KEYDOWN data
                intExpGenTimemSec = CInt(Mid(strTimeLock, 21, 3))

                'Calculate total millisecs
                lngArrayTPadTimes(1) = intExpGenTimeHour + intExpGenTimeMin + intExpGenTimeSec + intExpGenTimemSec

                '-----------------------------------------------------------------------------------------------------------------

                ' STEP 1
                ' Detect if the current experimental gen time is equal to
                ' the time of the previous line of TimeLock data from the TPad

                '-----------------------------------------------------------------------------------------------------------------

                'Is the current experimental gen key time equal to that
                'of the previous TPAD data
                'If so, then this is the closest match
                If lngExpGenKeyTime = lngArrayTPadTimes(2) Then

                    'There is no differnce between the experimental gen time and the TPad time
                    boolUniValueDetected = True

                End If

                '-----------------------------------------------------------------------------------------------------------------

                ' STEP 2
                ' Find where the experimental gen time lies between the TPad times

                '-----------------------------------------------------------------------------------------------------------------

                'Look for Experimental Gen times in proximities of the TPad time
                If lngArrayTPadTimes(1) > lngExpGenKeyTime And Not boolUniValueDetected Then

                    'These two values are used for comparings what is between them
                    dblTimeLockProx = (lngArrayTPadTimes(1) - lngArrayTPadTimes(2)) / 2
                    ' Midpoint between the previous and current TPad times. For example, previous
                    ' 1000 and current 1040 give 1020: an ExpGen time of 1025 goes to the current
                    ' row, 1015 to the previous row, and exactly 1020 to the current row.
                    dblTimeLockProx = lngArrayTPadTimes(2) + dblTimeLockProx

                    If dblTimeLockProx <= lngExpGenKeyTime Then

                        'The experimental gen time is closer to the current TPad time
                        boolBlankLineDetected = True

                    Else

                        'The experimental gen time is closer to the previous TPad time
                        boolPrevRowDuplicate = True

                    End If

                End If

            End If

            '-----------------------------------------------------------------------------------------------------------------

            ' STEP 3
            ' Fix sets

            '-----------------------------------------------------------------------------------------------------------------

            If boolRestartDataLoop Then

                'Reset boolean variable
                boolRestartDataLoop = False

            End If

            '-----------------------------------------------------------------------------------------------------------------

            ' STEP 4
            ' Write Data

            '-----------------------------------------------------------------------------------------------------------------

            'If within CSV file
            If intTPadLine < intCSVFileLineCounter Then


                '*************************************************************************************************************
                '*************************************************************************************************************

                'If the experimental gen time is equal to the previous TPad time
                'then write the experimental gen timelock in the previous line
                If boolUniValueDetected Then

                    'Insert the current experimental gen line in the TPad data
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop - 2, 12).Value = intExpGenLine
                    ' At this point in the loop, row lngTPadDataLoop - 2 is the previous line of
                    ' the window and row lngTPadDataLoop - 1 is the current one. Column 12 gets
                    ' the 1-based ExpGen line number and column 13 its all-keys-up time string.
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop - 2, 13).Value = strTimeLockExpGenData

                    'We read and wrote this line, so move on to the next line
                    boolUniValueDetected = False

                    'Increment intTPadLine - on this occasion, we do not want to read line data from the next line
                    'because we have alread done so.
                    'We simply want to increment intTPadLine so the next while-wend loop will jump down to the line
                    'ahead of us.  We therefore omit Line Http://www.thevbprogra....e-rows-csv-in-visual-basic-2005.htm (CSV line-augment-feed) from our
                    'interpretation
                    intTPadLine = intTPadLine + 1

                    'If there is another line of experimental gen data
                    'then we need to continue reading the next line
                    If intExpGenLine < intCSVFileLineCounter Then

                        'Increment ExpGen line
                        intExpGenLine = intExpGenLine + 1

                        'Get the ExpGen data of the current line
                        strTimeLockExpGenData = CStr(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(intExpGenLine - 1, intExpGenAllKeysUpExpGenCol).Value)

                        'Extract the hours from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                        intExpGenTimeHour = CInt((CDbl(Mid(strTimeLockExpGenData, 12, 2))) * 3600000)

                        'Extract the minutes from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                        intExpGenTimeMin = CInt((CDbl(Mid(strTimeLockExpGenData, 15, 2))) * 60000)

                        'Extract the seconds from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                        intExpGenTimeSec = CInt((CDbl(Mid(strTimeLockExpGenData, 18, 2))) * 1000)

                        'Extract the millisecs from ExpGenData TIME-KEYDOWN data
                        intExpGenTimemSec = CInt(Mid(strTimeLockExpGenData, 21, 3))

                        'Calculate total millisecs
                        lngExpGenKeyTime = intExpGenTimeHour + intExpGenTimeMin + intExpGenTimeSec + intExpGenTimemSec

                    End If

                End If

                'If the experimental gen time is closer to the previous TPad time
                'then write the experimental gen timelock in the previous line
                If boolPrevRowDuplicate Then

                    'Insert the current experimental gen line in the TPad data
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop - 2, 12).Value = intExpGenLine
                    ' Closer to the previous row, so the previous row is written, as for an exact
                    ' match. After any write the flag is cleared and the ExpGen line advances, so
                    ' each ExpGen line is placed on at most one TPad row per iteration.
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop - 2, 13).Value = strTimeLockExpGenData

                    'We read and wrote this line, so move on to the next line
                    boolPrevRowDuplicate = False

                    'Increment intTPadLine - on this occasion, we do not want to read line data from the next line
                    'because we have alread done so.
                    'We simply want to increment intTPadLine so the next while-wend loop will jump down to the line
                    'ahead of us.  We therefore omit Line Http://www.thevbprogra....e-rows-csv-in-visual-basic-2005.htm (CSV line-augment-feed) from our
                    'interpretation
                    intTPadLine = intTPadLine + 1

                    'If there is another line of experimental gen data
                    'then we need to continue reading the next line
                    If intExpGenLine < intCSVFileLineCounter Then

                        'Increment ExpGen line
                        intExpGenLine = intExpGenLine + 1

                        'Get the ExpGen data of the current line
                        strTimeLockExpGenData = CStr(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(intExpGenLine - 1, intExpGenAllKeysUpExpGenCol).Value)

                        'Extract the hours from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                        intExpGenTimeHour = CInt((CDbl(Mid(strTimeLockExpGenData, 12, 2))) * 3600000)

                        'Extract the minutes from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                        intExpGenTimeMin = CInt((CDbl(Mid(strTimeLockExpGenData, 15, 2))) * 60000)

                        'Extract the seconds from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                        intExpGenTimeSec = CInt((CDbl(Mid(strTimeLockExpGenData, 18, 2))) * 1000)

                        'Extract the millisecs from ExpGenData TIME-KEYDOWN data
                        intExpGenTimemSec = CInt(Mid(strTimeLockExpGenData, 21, 3))

                        'Calculate total millisecs
                        lngExpGenKeyTime = intExpGenTimeHour + intExpGenTimeMin + intExpGenTimeSec + intExpGenTimemSec

                    End If

                End If


                'If the experimental gen time is closer to the current TPad time
                'then write the experimental gen timelock in the current line
                If boolBlankLineDetected Then

                    'Insert the current experimental gen line in the TPad data
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop - 1, 12).Value = intExpGenLine
                    ' Closer to the current row, so row lngTPadDataLoop - 1 is written. Only one
                    ' of the three flags can be set in an iteration, because an exact match stops
                    ' step 2 from running.
                    frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop - 1, 13).Value = strTimeLockExpGenData

                    'We read and wrote this line, so move on to the next line
                    boolBlankLineDetected = False

                    'Set to true so we restart the loop on the next TPad data line
                    'and skip through without checking this data
                    boolRestartDataLoop = True

                    'Increment intTPadLine - on this occasion, we do not want to read line data from the next line
                    'because we have alread done so.
                    'We simply want to increment intTPadLine so the next while-wend loop will jump down to the line
                    'ahead of us.  We therefore omit Line Http://www.thevbprogra....e-rows-csv-in-visual-basic-2005.htm (CSV line-augment-feed) from our
                    'interpretation
                    intTPadLine = intTPadLine + 1

                    'If there is another line of experimental gen data
                    'then we need to continue reading the next line
                    If intExpGenLine < intCSVFileLineCounter Then

                        'Increment ExpGen line
                        intExpGenLine = intExpGenLine + 1

                        'Get the ExpGen data of the current line
                        strTimeLockExpGenData = CStr(frmExpGenDataMDI.fpExpGenData.Sheets(0).Cells(intExpGenLine - 1, intExpGenAllKeysUpExpGenCol).Value)

                        'Extract the hours from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                        intExpGenTimeHour = CInt((CDbl(Mid(strTimeLockExpGenData, 12, 2))) * 3600000)

                        'Extract the minutes from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                        intExpGenTimeMin = CInt((CDbl(Mid(strTimeLockExpGenData, 15, 2))) * 60000)

                        'Extract the seconds from ExpGenData TIME-KEYDOWN data - and convert it to millisec
                        intExpGenTimeSec = CInt((CDbl(Mid(strTimeLockExpGenData, 18, 2))) * 1000)

                        'Extract the millisecs from ExpGenData TIME-KEYDOWN data
                        intExpGenTimemSec = CInt(Mid(strTimeLockExpGenData, 21, 3))

                        'Calculate total millisecs
                        lngExpGenKeyTime = intExpGenTimeHour + intExpGenTimeMin + intExpGenTimeSec + intExpGenTimemSec

                    End If

                End If

                '*************************************************************************************************************
                '*************************************************************************************************************

            End If

            '-----------------------------------------------------------------------------------------------------------------

            ' STEP 5
            ' Cycle to the next row of data

            '-----------------------------------------------------------------------------------------------------------------

            'Move the current line to the previous line
            strArrayTimeLock(2) = strArrayTimeLock(1)
            'Get current string value of the next line of data
            strArrayTimeLock(1) = CStr(frmTPadDataMDI.fpTPadData.Sheets(0).Cells(lngTPadDataLoop, 0).Value)

            lngTPadTime = lngTPadTime + 1
        Next lngTPadDataLoop


        'Update progress bar
        prgProgressBar.Value = 100
        prgProgressBar.Invalidate()
        Application.DoEvents()

        'Make timer control visible
        tmrHideProgressBar.Enabled = True

        'Reset mouse cursor
        ShowCursor()

        Wait(2000)
    End Sub

    Public Sub ReArrangeWindows()

        'This function re-arranges the windows so they display like a record button matching the computer screen
        'This function was added to fix the problem where for some reason the windows were not doing that whe n de-maximized

        'Set the newly opened TPad data in the MDI form and ExpGenData in the background MDI form
        frmTPadDataMDI.MdiParent = Me
        frmExpGenDataMDI.MdiParent = Me

        ' Children are set to Normal before tiling. While one MDI child is maximized, the others
        ' show maximized too, and TileHorizontal would have no visible effect.
        frmTPadDataMDI.WindowState = FormWindowState.Normal
        frmExpGenDataMDI.WindowState = FormWindowState.Normal

        frmTPadDataMDI.Show()
        frmExpGenDataMDI.Show()

        ' Tiling runs after Show so that both children are already visible and get laid out.
        Me.LayoutMdi(MdiLayout.TileHorizontal)

    End Sub


    Private Sub frmTimeLockMDI_MaximizedBoundsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MaximizedBoundsChanged

    End Sub
    Private Sub frmTimeLockMDI_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Resize fires on every size step, so windows are re-tiled here only when the form becomes
        ' maximized.
        If Me.WindowState = FormWindowState.Maximized Then

            'Re-arrange windows
            ReArrangeWindows()

        End If

    End Sub


    ''' <summary>
    ''' ResizeEnd covers resizing by dragging. Maximizing does not raise ResizeEnd, which is why the
    ''' Resize handler below also re-tiles.
    ''' </summary>
    Private Sub frmTimeLockMDI_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

        'Set the newly opened TPad data in the MDI form and ExpGenData in the background MDI form
        'and re-arrange windows
        ReArrangeWindows()

    End Sub


    ''' <summary>
    ''' Runs pass 1 only. NEW_Timelock_Pass2 is not called from here.
    ''' </summary>
    Private Sub TimelockData()

        'This sub is the main sub performing the timelocking functions

        'Free up RAM and garbage collect
        Free_RAM()

        'Change cursor to hour glass
        ShowWaitCursor()

        'Call the timelocking function
        NEW_Timelock()

        'Reset mouse cursor to original point
        ShowCursor()

    End Sub

    Private Sub Graph_Data()

        ' Any failure while plotting is shown with its message and stack trace, and the cursor,
        ' status label and progress bar are reset, so the form does not stay in the busy state.
        Try


            'Free up RAM and garbage collect
            Free_RAM()

            '1 - Load the array of BFTimes into the graphs
            ShowWaitCursor()
            lblStatusUpdate.Text = "Plotting button forces..."
            lblStatusUpdate.Invalidate()
            Application.DoEvents()

            'Show the graph as the third child window
            frmTimeLockGraphMDI.MdiParent = Me
            frmTimeLockGraphMDI.Show()

            'Graph details
            '-------------

            'Create X and Y array of the data for the graphs
            Dim dblAppliedForceNormalised(10000) As Double
            Dim dblTPadForce(10000) As Double

            'Define variables
            Dim intSpreadSheetRows As Integer
            Dim intCounter As Integer

            'Get the number of active row
            intSpreadSheetRows = frmTPadDataMDI.fpTPadData.Sheets(0).RowCount

            'redim X and Y axis
            ReDim dblAppliedForceNormalised(0 To intSpreadSheetRows)
            ' This ReDim replaces the 10000-element arrays declared above, and both arrays are
            ' reused for all five plots. Every loop overwrites indexes 1 to RowCount, so no values
            ' from one button carry into the next.
            ReDim dblTPadForce(0 To intSpreadSheetRows)

            ' ReDim without Preserve leaves index 0 at 0.0 and the data fills indexes 1 to
            ' RowCount. Each plot therefore gets RowCount + 1 points, and the first two both have
            ' x = 0. An empty cell converts to 0, while text that is not numeric throws and lands
            ' in the Catch.
            For intCounter = 0 To (intSpreadSheetRows - 1) Step 1

                'Get the line number
                dblAppliedForceNormalised(intCounter + 1) = intCounter

                'Get the TPad force
                dblTPadForce(intCounter + 1) = CDbl(frmTPadDataMDI.fpTPadData.Sheets(0).Cells(intCounter, 3).Value)

            Next

            'Plot the data on the graph
            frmTimeLockGraphMDI.ScatterPlot1.PlotXY(dblAppliedForceNormalised, dblTPadForce)

            'Update progress bar
            MainProgressBar(20, 100)

            'Get the number of active row
            intSpreadSheetRows = frmTPadDataMDI.fpTPadData.Sheets(0).RowCount

            ' Columns 3 to 7 hold the five button forces and go to ScatterPlot1 to ScatterPlot5 in
            ' that order. The progress bar advances 20 per button.
            For intCounter = 0 To (intSpreadSheetRows - 1) Step 1

                'Get the line number
                dblAppliedForceNormalised(intCounter + 1) = intCounter

                'Get the TPad force
                dblTPadForce(intCounter + 1) = CDbl(frmTPadDataMDI.fpTPadData.Sheets(0).Cells(intCounter, 4).Value)

            Next

            'Plot the data on the graph
            frmTimeLockGraphMDI.ScatterPlot2.PlotXY(dblAppliedForceNormalised, dblTPadForce)

            'Update progress bar
            MainProgressBar(40, 100)

            'Get the number of active row
            intSpreadSheetRows = frmTPadDataMDI.fpTPadData.Sheets(0).RowCount


            For intCounter = 0 To (intSpreadSheetRows - 1) Step 1

                'Get the line number
                dblAppliedForceNormalised(intCounter + 1) = intCounter

                'Get the TPad force
                dblTPadForce(intCounter + 1) = CDbl(frmTPadDataMDI.fpTPadData.Sheets(0).Cells(intCounter, 5).Value)

            Next

            'Plot the data on the graph
            frmTimeLockGraphMDI.ScatterPlot3.PlotXY(dblAppliedForceNormalised, dblTPadForce)

            'Update progress bar
            MainProgressBar(60, 100)

            'Get the number of active row
            intSpreadSheetRows = frmTPadDataMDI.fpTPadData.Sheets(0).RowCount

            For intCounter = 0 To (intSpreadSheetRows - 1) Step 1

                'Get the line number
                dblAppliedForceNormalised(intCounter + 1) = intCounter

                'Get the TPad force
                dblTPadForce(intCounter + 1) = CDbl(frmTPadDataMDI.fpTPadData.Sheets(0).Cells(intCounter, 6).Value)

            Next

            'Plot the data on the graph
            frmTimeLockGraphMDI.ScatterPlot4.PlotXY(dblAppliedForceNormalised, dblTPadForce)

            'Update progress bar
            MainProgressBar(80, 100)


            'Get the number of active row
            intSpreadSheetRows = frmTPadDataMDI.fpTPadData.Sheets(0).RowCount

            For intCounter = 0 To (intSpreadSheetRows - 1) Step 1

                'Get the line number
                dblAppliedForceNormalised(intCounter + 1) = intCounter

                'Get the TPad force
                dblTPadForce(intCounter + 1) = CDbl(frmTPadDataMDI.fpTPadData.Sheets(0).Cells(intCounter, 7).Value)

            Next

            'Plot the data on the graph
            frmTimeLockGraphMDI.ScatterPlot5.PlotXY(dblAppliedForceNormalised, dblTPadForce)

            'Update progress bar
            MainProgressBar(100, 100)

            'Update progress bar
            prgProgressBar.Value = 100
            prgProgressBar.Invalidate()
            Application.DoEvents()

            'Make timer control visible
            tmrHideProgressBar.Enabled = True

            'Reset mouse cursor
            ShowCursor()

        Catch ex As Exception

            'Show the error message to the user
            MessageBox.Show("Cannot graph PSL file. File may be be corrupt, not the correct version for this software or locked. Please try another file." & vbCrLf & vbCrLf & "Error message:" & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.StackTrace & "", "Timelock Experiment Data to PSURP Log File", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

            'Reset mouse cursor to original point
            ShowCursor()

            lblStatusUpdate.Text = "Ready"
            lblStatusUpdate.Invalidate()

            'Update progress bar
            prgProgressBar.Value = 0
            prgProgressBar.Invalidate()

            'Make timer control visible
            tmrHideProgressBar.Enabled = True

        End Try

    End Sub

    Private Sub tmrHideProgressBar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrHideProgressBar.Tick

        'Hide the procgress bar and memory counters
        tmrHideProgressBar.Enabled = False
        ' The handler disables its own timer first, so the reset runs once each time the timer is
        ' enabled.
        prgProgressBar.Value = 0
        prgProgressBar.Invalidate()

        lblRAMCPU.Text = "RAM: " & "-" & " / CPU: " & "-"
        lblRAMCPU.Invalidate()

        'Update progress bar
        lblStatusUpdate.Text = "Ready"
        lblStatusUpdate.Invalidate()
        Application.DoEvents()

    End Sub


    Private Sub OpenToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click

        'Open up the CSV file
        frmExpGenDataMDI.Open_CSV_File()

    End Sub

    Private Sub OpenPSURPLFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenPSURPLFileToolStripMenuItem.Click

        'Open up the PSL file
        frmTPadDataMDI.Open_TPE_File()

    End Sub

End Class
End Namespace
