Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Font
Imports System.Drawing.FontStyle
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.IO
Imports System.Configuration
Imports System.Configuration.ConfigurationCollectionAttribute
Imports System.IO.Ports
Imports Microsoft.VisualBasic

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Module Module1
    ''' <summary>
    ''' Digit table for ToWeight: the symbol at index i has digit value i for i from 0 to 70. The
    ''' array has 72 slots, but ToWeight never searches index 71.
    ''' </summary>
    Public strBase71ConversionArray(71) As String
    ''' <summary>
    ''' ReadSettingsFile fills this cache from index 1, so index 0 stays unused. After a read, the
    ''' last filled slot holds Nothing from the end-of-file read.
    ''' </summary>
    Public strFileCache(1000) As String
    ''' <summary>
    ''' intMaxEvents and intEGMaxEvents have no As clause, so they are Object-typed and are
    ''' converted late wherever they are used.
    ''' </summary>
    Public intMaxEvents = 200
    Public intEGMaxEvents = 100
    Public intARMDate As Integer = 20160301
    Public intExpGenFirstKeyDownExpGenCol As Integer = -1
    Public intProgressPercentageLastVal As Integer = 0
    Public intFirstKeyDownSearchPointer As Integer = 0
    Public intAllKeysUpSearchPointer As Integer = 0
    Public lngHighlightDataSample As Long
    ''' <summary>
    ''' Declared with no type, so it is Object and accepts any value.
    ''' </summary>
    Public colHighlightedLineColor
    Public intFirstKeyDownExpGenCol As Integer
    Public intAllKeysUpExpGenCol As Integer
    Public intExpGenAllKeysUpExpGenCol As Integer
    Public intProgressPercentage As Integer
    Public lngFileLengthInBytes As Long
    Public lngCurrentFileReadInBytes As Long
    Public strRecordPSLFilename As String
    Public strShortPSLFilename As String
    Public intRawSampleCounter As Integer
    Public strBase36B1 As String
    Public strBase36B2 As String
    Public strBase36B3 As String
    Public strBase36B4 As String
    Public strBase36B5 As String
    Public strBase71B1 As String
    Public strBase71B2 As String
    Public strBase71B3 As String
    Public strBase71B4 As String
    Public strBase71B5 As String
    Public intBase10B1 As Integer
    Public intBase10B2 As Integer
    Public intBase10B3 As Integer
    Public intBase10B4 As Integer
    Public intBase10B5 As Integer
    Public intSerialSpeed As Integer
    Public booChannel1Installed As Boolean
    Public booChannel2Installed As Boolean
    Public booChannel3Installed As Boolean
    Public booChannel4Installed As Boolean
    Public booChannel5Installed As Boolean
    Public intChannelsInstalled As Integer
    Public intHIDDebounceWindow As Integer
    Public booGlobalDebug As Boolean
    Public strFileSection As String
    Public strFileData As String
    Public intFileLineCount As Integer
    Public lngProgressValue As Long
    Public lngProgressOutOf As Long
    Public booFirstRun As Boolean = True
    Public intPCDate As Integer
    Public strFirmwareVersion As String = "N/A"
    Public booAutomaticUpdateCheck As Boolean
    Public strRTLFilename As String
    Public strShortRTLFilename As String
    Public strDSCARFilename As String
    Public strShortDSCARFilename As String
    Public strEGFilename As String
    Public strShortEGFilename As String
    Public strDSCFilename As String
    Public strShortDSCFilename As String
    Public strEGPTFilename As String
    Public strShortEGPTFilename As String
    Public strDSREFilename As String
    Public strshortDSREFilename As String
    Public intTotalNoOfAnalysisLines As Integer
    Public lngTotalRunTime As Long
    Public booDataPresentOnLine As Boolean = True
    Public booShowEmptyLineOnScope As Boolean = True
    Public strVideoHelpURL As String
    Public strBrowserHelpURL As String
    Public strCOMPort As String
    Public strBaudRate As String
    Public booCOMPortOrJALROTECConnected As Boolean = False
    Public optDefaultDSCTimeLimit As Integer
    Public optDefaultDSCARTimeLimit As Integer
    Public strJALROTECUser As String
    Public strJALROTECOrg As String
    Public strJALROTECSerial As String
    Public strJALROTECUpdateServer As String
    Public intConfigSTMAudioIn1 As Integer
    Public intConfigSTMAudioIn2 As Integer
    Public intConfigSTMAudioOut1 As Integer
    Public intConfigSTMAudioOut2 As Integer
    Public intConfigSTMOpto1 As Integer
    Public intConfigSTMOpto2 As Integer
    Public intConfigSTMOpto3 As Integer
    Public intConfigSTMOpto4 As Integer
    Public intConfigOpto1RefreshBlock As Integer
    Public intConfigOpto2RefreshBlock As Integer
    Public intConfigOpto3RefreshBlock As Integer
    Public intConfigOpto4RefreshBlock As Integer
    Public intConfigAudio1Correction As Integer = -1
    Public intConfigAudio2Correction As Integer = -1
    Public booOpto1CorrectionOn As Boolean = False
    Public booOpto2CorrectionOn As Boolean = False
    Public booOpto3CorrectionOn As Boolean = False
    Public booOpto4CorrectionOn As Boolean = False
    Public booAudio1CorrectionOn As Boolean = True
    Public booAudio2CorrectionOn As Boolean = True
    Public booRTLAudio1CorrectionOn As Boolean = False
    Public booRTLAudio2CorrectionOn As Boolean = False
    Public booRTLOpto1CorrectionOn As Boolean = False
    Public booRTLOpto2CorrectionOn As Boolean = False
    Public booRTLOpto3CorrectionOn As Boolean = False
    Public booRTLOpto4CorrectionOn As Boolean = False
    Public strConfigKeypad4Description As String
    Public strConfigKeypad3Description As String
    Public strConfigKeypad2Description As String
    Public strConfigKeypad1Description As String
    Public strConfigOpto4Description As String
    Public strConfigOpto3Description As String
    Public strConfigOpto2Description As String
    Public strConfigOpto1Description As String
    Public strConfigTTLIn2Description As String
    Public strConfigTTLIn1Description As String
    Public strConfigAudIn2Description As String
    Public strConfigAudIn1Description As String
    Public strConfigASC4Description As String
    Public strConfigASC3Description As String
    Public strConfigASC2Description As String
    Public strConfigASC1Description As String
    Public strConfigTTLOut2Description As String
    Public strConfigTTLOut1Description As String
    Public strConfigAudOut2Description As String
    Public strConfigAudOut1Description As String
    Public strLineLabels(20) As String
    ''' <summary>
    ''' Set only at indices 0 to 19, from the ScopeLine1 to ScopeLine20 keys or the
    ''' mJALROTECScopeLine1 to mJALROTECScopeLine20 keys, whichever loader ran last. Index 20 is
    ''' never assigned in this module.
    ''' </summary>
    Public strScopeLabelDefaults(20) As String
    Public booCursorMeasure As Boolean
    Public booGraphCursor As Boolean
    Public intOptoBlockingCorrection As Integer = 20
    Public intAudioBlockingCorrection As Integer = 20
    Public lngLastCaptureRuntime As Long
    Public lngLastSamplesTaken As Long
    Public lngLastEventsDetected As Long
    Public lngEventsLoaded As Long
    Public strLastCaptureDate As String
    Public strLastCaptureTime As String
    Public dblLastSoakRate As Double
    Public intSTMAudioIn1 As Integer
    Public intSTMAudioIn2 As Integer
    Public intSTMAudioOut1 As Integer
    Public intSTMAudioOut2 As Integer
    Public intSTMOpto1 As Integer
    Public intSTMOpto2 As Integer
    Public intSTMOpto3 As Integer
    Public intSTMOpto4 As Integer
    Public strSmoothingCorrectionPortValue As String
    Public intRTLPCDate As Integer
    Public intRTLARMDate As Integer
    Public intRTLSTMAudioIn1 As Integer
    Public intRTLSTMAudioIn2 As Integer
    Public intRTLSTMAudioOut1 As Integer
    Public intRTLSTMAudioOut2 As Integer
    Public intRTLSTMOpto1 As Integer
    Public intRTLSTMOpto2 As Integer
    Public intRTLSTMOpto3 As Integer
    Public intRTLSTMOpto4 As Integer
    Public strRTLKeypad4Description As String
    Public strRTLKeypad3Description As String
    Public strRTLKeypad2Description As String
    Public strRTLKeypad1Description As String
    Public strRTLOpto4Description As String
    Public strRTLOpto3Description As String
    Public strRTLOpto2Description As String
    Public strRTLOpto1Description As String
    Public strRTLTTLIn2Description As String
    Public strRTLTTLIn1Description As String
    Public strRTLAudIn2Description As String
    Public strRTLAudIn1Description As String
    Public strRTLASC4Description As String
    Public strRTLASC3Description As String
    Public strRTLASC2Description As String
    Public strRTLASC1Description As String
    Public strRTLTTLOut2Description As String
    Public strRTLTTLOut1Description As String
    Public strRTLAudOut2Description As String
    Public strRTLAudOut1Description As String
    Public strMessageTitle As String
    Public strMessage As String
    Public strJALROTECMode As String
    Public strStartupJALROTECMode As String
    Public strInterfaceType As String
    Public strLastIterfaceType As String
    Public strLastFileJALROTECMode As String
    ''' <summary>
    ''' Declared Long despite the int prefix, as are intLineCounterTTLe, intMinScopeValue and
    ''' intMaxScopeValue, so they can hold counts beyond the Integer range.
    ''' </summary>
    Public intLineCounter As Long
    Public intLineCounterTTLe As Long
    Public strBuffer As String
    ''' <summary>
    ''' 262201 slots each, indices 0 to 262200.
    ''' </summary>
    Public strRawData(262200) As String
    Public strRawDataTTLe(262200) As String
    Public intDataPointCount As Integer
    Public intGraphDataSampleStart As Integer
    Public intGraphDataMax As Integer
    ''' <summary>
    ''' The X/Y graph buffers each hold 10001 points, indices 0 to 10000.
    ''' </summary>
    Public dblXData(10000) As Double
    Public dblYData(10000) As Double
    Public intDataPointCounter(36) As Integer
    Public intDataPointCounterPreview(36) As Integer
    Public strGraphColumnHeader As String
    Public dblYGraphData(10000) As Double
    Public lngGraphHistoryCapacity As Long = 2000000
    Public intMaxChangesPerScopeLine As Integer = 360000
    ''' <summary>
    ''' The four scope-line tables run in step at indices 1 to 36: the loaders set all four entries
    ''' for a given index together, and neither loader touches index 0.
    ''' </summary>
    Public strScopeLineINIConfig(36) As String
    Public strScopeLineLabelConfig(36) As String
    Public strScopeLineDescriptionConfig(36) As String
    Public intScopeLineSpreadsheetColOnset(36) As Integer
    Public intScopeViewMins As Integer = 5
    Public intScopePageViews As Integer = 1
    Public ts As TimeSpan
    Public totHrs As Integer
    Public H As String
    Public M As String
    Public S As String
    Public HMSmS As String
    Public mS As String
    Public intMinScopeValue As Long
    Public intMaxScopeValue As Long
    Public booRKACalibrationOtherLinesActive As Boolean = False

    ''' <summary>
    ''' Any effect comes from clsMemory's constructor; the instance is created and the local
    ''' reference is dropped at once.
    ''' </summary>
    Public Sub Free_RAM()
        Dim NewMemory As clsMemory = New clsMemory()
        NewMemory = Nothing
    End Sub
    ''' <summary>
    ''' Reads the first two characters of Base71 as a two-digit base-71 number, with the first
    ''' character as the high digit. Results range from 0 to 70 * 71 + 70 = 5040.
    ''' </summary>
    Public Function ToWeight(ByVal Base71 As String) As Integer
        Dim i As Integer
        Dim strTempB1 As Char
        Dim strTempB2 As Char
        Dim intB1Wt As Integer
        Dim intB2Wt As Integer
        ' Mid is 1-based, so these take the first and second characters; any characters after the
        ' second are ignored.
        strTempB1 = Mid(Base71, 1, 1)
        strTempB2 = Mid(Base71, 2, 1)
        ' The search stops at the first match, so if a symbol appears twice in the table, its
        ' lower index wins. A symbol not found leaves its weight at 0, so it adds nothing to the
        ' result.
        For i = 0 To 70
            If strTempB1 = strBase71ConversionArray(i) Then
                intB1Wt = i * 71
                Exit For
            End If
        Next i
        For i = 0 To 70
            If strTempB2 = strBase71ConversionArray(i) Then
                intB2Wt = i
                Exit For
            End If
        Next i
        ' Example: if the first character sits at index 2 and the second at index 5, the result is
        ' 2 * 71 + 5 = 147.
        ToWeight = intB1Wt + intB2Wt
    End Function
    ''' <summary>
    ''' Finds the first cache line equal to the section header and returns the line after it through
    ''' the module field strFileData. When no header matches, strFileData is left as an empty
    ''' string. The parameter hides the module-level strFileSection, which this call leaves
    ''' unchanged.
    ''' </summary>
    Public Sub FileSectionData(ByVal strFileSection As String)
        Dim i As Integer
        Dim booComplete As Boolean
        strFileData = ""
        ' Searches only indices 1 to intFileLineCount, so ReadSettingsFile must have run first, or
        ' nothing is found.
        For i = 1 To intFileLineCount
            If strFileCache(i) = strFileSection Then
                ' If the header is the last text line, the next slot holds the Nothing stored at
                ' end of file, and strFileData becomes Nothing.
                strFileData = strFileCache(i + 1)
                booComplete = True
                Exit For
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Replaces the line cache with the file's lines, starting at index 1, and sets
    ''' intFileLineCount. Because the final Nothing is also stored, the cache fits files of up to
    ''' 999 text lines; a longer file raises an index-out-of-range exception.
    ''' </summary>
    Public Sub ReadSettingsFile(ByVal strFileName As String)
        Dim FILE_NAME As String = strFileName
        Dim TextLine As String
        Dim objReader As New System.IO.StreamReader(FILE_NAME)
        intFileLineCount = 0
        ' The first read happens before the loop. For an empty file it returns Nothing, so the
        ' count ends at 1 and slot 1 holds Nothing.
        TextLine = objReader.ReadLine()
        intFileLineCount += 1
        strFileCache(intFileLineCount) = TextLine
        ' The loop stores each read, including the Nothing that ends it, so intFileLineCount is
        ' one more than the text line count. For example, a three-line file leaves the count at 4,
        ' with slot 4 holding Nothing.
        Do Until TextLine Is Nothing
            TextLine = objReader.ReadLine()
            intFileLineCount += 1
            strFileCache(intFileLineCount) = TextLine
        Loop
        objReader.Close()
        objReader.Dispose()
    End Sub
    ''' <summary>
    ''' Maps progress onto the main form's bar in steps of 5. The two parameters are untyped, so
    ''' they are Object, and they hide the module fields of the same names. The bar is redrawn only
    ''' when the whole percentage changes, which limits UI work inside long loops.
    ''' </summary>
    Public Sub MainProgressBar(lngProgressValue, lngProgressOutOf)
        ' A zero value or a zero total skips the update entirely, so the first item of a run
        ' (value 0) never moves the bar, and dividing by zero cannot happen.
        If lngProgressValue <> 0 And lngProgressOutOf <> 0 Then
            ' Int rounds down. For example, 44 of 120 is 36.67, which gives 36.
            intProgressPercentage = Int((lngProgressValue / lngProgressOutOf) * 100)
            ' Percentages above 100 are ignored. intProgressPercentageLastVal persists between
            ' runs, so a new run that starts at the same percentage the last one ended on shows no
            ' change until the percentage moves.
            If intProgressPercentageLastVal <> intProgressPercentage And intProgressPercentage <= 100 Then
                ' Each case rounds the percentage up to the next multiple of 5, with 0 going to 5.
                ' Continuing the example, 36 falls in 36 To 40, so the bar shows 40; 30 would show
                ' 30.
                Select Case intProgressPercentage
                    Case 0 To 5
                        frmMain.prgProgressBar.Value = 5
                    Case 6 To 10
                        frmMain.prgProgressBar.Value = 10
                    Case 11 To 15
                        frmMain.prgProgressBar.Value = 15
                    Case 16 To 20
                        frmMain.prgProgressBar.Value = 20
                    Case 21 To 25
                        frmMain.prgProgressBar.Value = 25
                    Case 26 To 30
                        frmMain.prgProgressBar.Value = 30
                    Case 31 To 35
                        frmMain.prgProgressBar.Value = 35
                    Case 36 To 40
                        frmMain.prgProgressBar.Value = 40
                    Case 41 To 45
                        frmMain.prgProgressBar.Value = 45
                    Case 46 To 50
                        frmMain.prgProgressBar.Value = 50
                    Case 51 To 55
                        frmMain.prgProgressBar.Value = 55
                    Case 56 To 60
                        frmMain.prgProgressBar.Value = 60
                    Case 61 To 65
                        frmMain.prgProgressBar.Value = 65
                    Case 66 To 70
                        frmMain.prgProgressBar.Value = 70
                    Case 71 To 75
                        frmMain.prgProgressBar.Value = 75
                    Case 76 To 80
                        frmMain.prgProgressBar.Value = 80
                    Case 81 To 85
                        frmMain.prgProgressBar.Value = 85
                    Case 86 To 90
                        frmMain.prgProgressBar.Value = 90
                    Case 91 To 95
                        frmMain.prgProgressBar.Value = 95
                    Case 96 To 100
                        frmMain.prgProgressBar.Value = 100
                End Select
                intProgressPercentageLastVal = intProgressPercentage
                frmMain.prgProgressBar.Invalidate()
                ' Pumps pending window messages so the bar repaints while the caller's loop keeps
                ' the UI thread busy.
                Application.DoEvents()
            End If
        End If
    End Sub
    Public Sub LoadConfigSettings()
        Dim i As Integer
        intPCDate = 20160301
        strJALROTECUser = ConfigurationManager.AppSettings("JALROTECUser")
        strJALROTECOrg = ConfigurationManager.AppSettings("JALROTECOrg")
        strJALROTECSerial = ConfigurationManager.AppSettings("JALROTECSerial")
        strJALROTECUpdateServer = ConfigurationManager.AppSettings("JALROTECUpdateServer")
        ' StartupMode seeds the current mode, the startup mode and the interface type, and
        ' strLastIterfaceType starts equal to the interface type.
        strJALROTECMode = ConfigurationManager.AppSettings("StartupMode")
        strStartupJALROTECMode = ConfigurationManager.AppSettings("StartupMode")
        strInterfaceType = ConfigurationManager.AppSettings("StartupMode")
        strLastIterfaceType = strInterfaceType
        strCOMPort = ConfigurationManager.AppSettings("JALROTECSerialPort")
        strBaudRate = ConfigurationManager.AppSettings("JALROTECBaudRate")
        ' The device counts as connected when the configured port is one the machine lists.
        booCOMPortOrJALROTECConnected = Array.IndexOf(IO.Ports.SerialPort.GetPortNames(), strCOMPort) >= 0
        optDefaultDSCTimeLimit = ConfigurationManager.AppSettings("DSCTimeLimit")
        optDefaultDSCARTimeLimit = ConfigurationManager.AppSettings("DSCARTimeLimit")
        intConfigSTMAudioIn1 = ConfigurationManager.AppSettings("STMAudioIn1")
        intConfigSTMAudioIn2 = ConfigurationManager.AppSettings("STMAudioIn2")
        intConfigSTMAudioOut1 = ConfigurationManager.AppSettings("STMAudioOut1")
        intConfigSTMAudioOut2 = ConfigurationManager.AppSettings("STMAudioOut2")
        intConfigSTMOpto1 = ConfigurationManager.AppSettings("STMOpto1")
        intConfigSTMOpto2 = ConfigurationManager.AppSettings("STMOpto2")
        intConfigSTMOpto3 = ConfigurationManager.AppSettings("STMOpto3")
        intConfigSTMOpto4 = ConfigurationManager.AppSettings("STMOpto4")
        intConfigOpto1RefreshBlock = ConfigurationManager.AppSettings("Opto1RefreshBlock")
        intConfigOpto2RefreshBlock = ConfigurationManager.AppSettings("Opto2RefreshBlock")
        intConfigOpto3RefreshBlock = ConfigurationManager.AppSettings("Opto3RefreshBlock")
        intConfigOpto4RefreshBlock = ConfigurationManager.AppSettings("Opto4RefreshBlock")
        intConfigAudio1Correction = ConfigurationManager.AppSettings("AudioIn1Smoothing")
        intConfigAudio2Correction = ConfigurationManager.AppSettings("AudioIn2Smoothing")
        ' The keys are numbered from 1 and the array from 0, so ScopeLine1 lands at index 0.
        For i = 1 To 20
            strScopeLabelDefaults(i - 1) = ConfigurationManager.AppSettings("ScopeLine" & i)
        Next i
        strConfigKeypad4Description = ConfigurationManager.AppSettings("Keypad4Description")
        strConfigKeypad3Description = ConfigurationManager.AppSettings("Keypad3Description")
        strConfigKeypad2Description = ConfigurationManager.AppSettings("Keypad2Description")
        strConfigKeypad1Description = ConfigurationManager.AppSettings("Keypad1Description")
        strConfigOpto4Description = ConfigurationManager.AppSettings("Opto4Description")
        strConfigOpto3Description = ConfigurationManager.AppSettings("Opto3Description")
        strConfigOpto2Description = ConfigurationManager.AppSettings("Opto2Description")
        strConfigOpto1Description = ConfigurationManager.AppSettings("Opto1Description")
        strConfigTTLIn2Description = ConfigurationManager.AppSettings("TTLIn2Description")
        strConfigTTLIn1Description = ConfigurationManager.AppSettings("TTLIn1Description")
        strConfigAudIn2Description = ConfigurationManager.AppSettings("AudIn2Description")
        strConfigAudIn1Description = ConfigurationManager.AppSettings("AudIn1Description")
        strConfigASC4Description = ConfigurationManager.AppSettings("ASC4Description")
        strConfigASC3Description = ConfigurationManager.AppSettings("ASC3Description")
        strConfigASC2Description = ConfigurationManager.AppSettings("ASC2Description")
        strConfigASC1Description = ConfigurationManager.AppSettings("ASC1Description")
        strConfigTTLOut2Description = ConfigurationManager.AppSettings("TTLOut2Description")
        strConfigTTLOut1Description = ConfigurationManager.AppSettings("TTLOut1Description")
        strConfigAudOut2Description = ConfigurationManager.AppSettings("AudOut2Description")
        strConfigAudOut1Description = ConfigurationManager.AppSettings("AudOut1Description")

        'B1
        strScopeLineINIConfig(1) = "[Keypad4Description]"
        strScopeLineLabelConfig(1) = "B1 HH FP"
        strScopeLineDescriptionConfig(1) = ConfigurationManager.AppSettings("Keypad4Description")
        intScopeLineSpreadsheetColOnset(1) = 0
        'B2
        strScopeLineINIConfig(2) = "[Keypad3Description]"
        strScopeLineLabelConfig(2) = "B2 HH FP"
        strScopeLineDescriptionConfig(2) = ConfigurationManager.AppSettings("Keypad3Description")
        intScopeLineSpreadsheetColOnset(2) = 3
        'B3
        strScopeLineINIConfig(3) = "[Keypad2Description]"
        strScopeLineLabelConfig(3) = "B3 HH FP"
        strScopeLineDescriptionConfig(3) = ConfigurationManager.AppSettings("Keypad2Description")
        intScopeLineSpreadsheetColOnset(3) = 6
        'B4
        strScopeLineINIConfig(4) = "[Keypad1Description]"
        strScopeLineLabelConfig(4) = "B4 HH FP"
        strScopeLineDescriptionConfig(4) = ConfigurationManager.AppSettings("Keypad1Description")
        intScopeLineSpreadsheetColOnset(4) = 9
        'Opto 4-8H
        strScopeLineINIConfig(5) = "[Opto4Description]"
        strScopeLineLabelConfig(5) = "B5 HH FP"
        strScopeLineDescriptionConfig(5) = ConfigurationManager.AppSettings("Opto4Description")
        intScopeLineSpreadsheetColOnset(5) = 12
        'Opto 3-8H
        strScopeLineINIConfig(6) = "[Opto3Description]"
        strScopeLineLabelConfig(6) = "B6 HH FP"
        strScopeLineDescriptionConfig(6) = ConfigurationManager.AppSettings("Opto3Description")
        intScopeLineSpreadsheetColOnset(6) = 15
        'Opto 2-8H
        strScopeLineINIConfig(7) = "[Opto2Description]"
        strScopeLineLabelConfig(7) = "B7 HH FP"
        strScopeLineDescriptionConfig(7) = ConfigurationManager.AppSettings("Opto2Description")
        intScopeLineSpreadsheetColOnset(7) = 18
        'Opto 1-8H (Same as Opto 1)
        strScopeLineINIConfig(8) = "[Opto1Description]"
        strScopeLineLabelConfig(8) = "B8 HH FP"
        strScopeLineDescriptionConfig(8) = ConfigurationManager.AppSettings("Opto1Description")
        intScopeLineSpreadsheetColOnset(8) = 21
        'TTL In 2-PD Input
        strScopeLineINIConfig(9) = "[TTLIn2Description]"
        strScopeLineLabelConfig(9) = "B9 HH FP"
        strScopeLineDescriptionConfig(9) = ConfigurationManager.AppSettings("TTLIn2Description")
        intScopeLineSpreadsheetColOnset(9) = 24
        'TTL In 1-PD Input
        strScopeLineINIConfig(10) = "[TTLIn1Description]"
        strScopeLineLabelConfig(10) = "B10 HH FP"
        strScopeLineDescriptionConfig(10) = ConfigurationManager.AppSettings("TTLIn1Description")
        intScopeLineSpreadsheetColOnset(10) = 27
        'Mic 2
        strScopeLineINIConfig(11) = "[AudIn2Description]"
        strScopeLineLabelConfig(11) = "Opto 1"
        strScopeLineDescriptionConfig(11) = ConfigurationManager.AppSettings("AudIn2Description")
        intScopeLineSpreadsheetColOnset(11) = 30
        'Mic 1
        strScopeLineINIConfig(12) = "[AudIn1Description]"
        strScopeLineLabelConfig(12) = "Opto 2"
        strScopeLineDescriptionConfig(12) = ConfigurationManager.AppSettings("AudIn1Description")
        intScopeLineSpreadsheetColOnset(12) = 33
        'Audio In LH 2 (Audible Tone Changes)
        strScopeLineINIConfig(13) = "[ASC4Description]"
        strScopeLineLabelConfig(13) = "Voice K"
        strScopeLineDescriptionConfig(13) = ConfigurationManager.AppSettings("ASC4Description")
        intScopeLineSpreadsheetColOnset(13) = 36
        'Audio In LH 1 (N/A)
        strScopeLineINIConfig(14) = "[ASC3Description]"
        strScopeLineLabelConfig(14) = "TTL in"
        strScopeLineDescriptionConfig(14) = ConfigurationManager.AppSettings("ASC3Description")
        intScopeLineSpreadsheetColOnset(14) = 39
        'TTL In 2 (N/A)
        strScopeLineINIConfig(15) = "[ASC2Description]"
        strScopeLineLabelConfig(15) = "N/A"
        strScopeLineDescriptionConfig(15) = ConfigurationManager.AppSettings("ASC2Description")
        intScopeLineSpreadsheetColOnset(15) = 42
        'TTL In 1 (N/A)
        strScopeLineINIConfig(16) = "[ASC1Description]"
        strScopeLineLabelConfig(16) = "N/A"
        strScopeLineDescriptionConfig(16) = ConfigurationManager.AppSettings("ASC1Description")
        intScopeLineSpreadsheetColOnset(16) = 45
        'TTL Out 2 (N/A)
        strScopeLineINIConfig(17) = "[TTLOut2Description]"
        strScopeLineLabelConfig(17) = "N/A"
        strScopeLineDescriptionConfig(17) = ConfigurationManager.AppSettings("TTLOut2Description")
        intScopeLineSpreadsheetColOnset(17) = 48
        'TTL Out 1 (N/A)
        strScopeLineINIConfig(18) = "[TTLOut1Description]"
        strScopeLineLabelConfig(18) = "N/A"
        strScopeLineDescriptionConfig(18) = ConfigurationManager.AppSettings("TTLOut1Description")
        intScopeLineSpreadsheetColOnset(18) = 51
        'Audio 2 Out (N/A)
        strScopeLineINIConfig(19) = "[AudOut2Description]"
        strScopeLineLabelConfig(19) = "N/A"
        strScopeLineDescriptionConfig(19) = ConfigurationManager.AppSettings("AudOut2Description")
        intScopeLineSpreadsheetColOnset(19) = 54
        'Audio 1 Out (N/A)
        strScopeLineINIConfig(20) = "[AudOut1Description]"
        strScopeLineLabelConfig(20) = "N/A"
        strScopeLineDescriptionConfig(20) = ConfigurationManager.AppSettings("AudOut1Description")
        intScopeLineSpreadsheetColOnset(20) = 57
        'T-Pad Expansion
        strScopeLineINIConfig(21) = "[TTLeIn8Description]"
        strScopeLineLabelConfig(21) = "TTLe in 8"
        strScopeLineDescriptionConfig(21) = ConfigurationManager.AppSettings("TTLeIn8Description")
        intScopeLineSpreadsheetColOnset(21) = 60
        strScopeLineINIConfig(22) = "[TTLeIn7Description]"
        strScopeLineLabelConfig(22) = "TTLe in 7"
        strScopeLineDescriptionConfig(22) = ConfigurationManager.AppSettings("TTLeIn7Description")
        intScopeLineSpreadsheetColOnset(22) = 63
        strScopeLineINIConfig(23) = "[TTLeIn6Description]"
        strScopeLineLabelConfig(23) = "TTLe in 6"
        strScopeLineDescriptionConfig(23) = ConfigurationManager.AppSettings("TTLeIn6Description")
        intScopeLineSpreadsheetColOnset(23) = 66
        strScopeLineINIConfig(24) = "[TTLeIn5Description]"
        strScopeLineLabelConfig(24) = "TTLe in 5"
        strScopeLineDescriptionConfig(24) = ConfigurationManager.AppSettings("TTLeIn5Description")
        intScopeLineSpreadsheetColOnset(24) = 69
        strScopeLineINIConfig(25) = "[TTLeIn4Description]"
        strScopeLineLabelConfig(25) = "TTLe in 4"
        strScopeLineDescriptionConfig(25) = ConfigurationManager.AppSettings("TTLeIn4Description")
        intScopeLineSpreadsheetColOnset(25) = 72
        strScopeLineINIConfig(26) = "[TTLeIn3Description]"
        strScopeLineLabelConfig(26) = "TTLe in 3"
        strScopeLineDescriptionConfig(26) = ConfigurationManager.AppSettings("TTLeIn3Description")
        intScopeLineSpreadsheetColOnset(26) = 75
        strScopeLineINIConfig(27) = "[TTLeIn2Description]"
        strScopeLineLabelConfig(27) = "TTLe in 2"
        strScopeLineDescriptionConfig(27) = ConfigurationManager.AppSettings("TTLeIn2Description")
        intScopeLineSpreadsheetColOnset(27) = 78
        strScopeLineINIConfig(28) = "[TTLeIn1Description]"
        strScopeLineLabelConfig(28) = "TTLe in 1"
        strScopeLineDescriptionConfig(28) = ConfigurationManager.AppSettings("TTLeIn1Description")
        intScopeLineSpreadsheetColOnset(28) = 81
        strScopeLineINIConfig(29) = "[TTLeOut8Description]"
        strScopeLineLabelConfig(29) = "TTLe out 8"
        strScopeLineDescriptionConfig(29) = ConfigurationManager.AppSettings("TTLeOut8Description")
        intScopeLineSpreadsheetColOnset(29) = 84
        strScopeLineINIConfig(30) = "[TTLeOut7Description]"
        strScopeLineLabelConfig(30) = "TTLe out 7"
        strScopeLineDescriptionConfig(30) = ConfigurationManager.AppSettings("TTLeOut7Description")
        intScopeLineSpreadsheetColOnset(30) = 87
        strScopeLineINIConfig(31) = "[TTLeOut6Description]"
        strScopeLineLabelConfig(31) = "TTLe out 6"
        strScopeLineDescriptionConfig(31) = ConfigurationManager.AppSettings("TTLeOut6Description")
        intScopeLineSpreadsheetColOnset(31) = 90
        strScopeLineINIConfig(32) = "[TTLeOut5Description]"
        strScopeLineLabelConfig(32) = "TTLe out 5"
        strScopeLineDescriptionConfig(32) = ConfigurationManager.AppSettings("TTLeOut5Description")
        intScopeLineSpreadsheetColOnset(32) = 93
        strScopeLineINIConfig(33) = "[TTLeOut4Description]"
        strScopeLineLabelConfig(33) = "TTLe out 4"
        strScopeLineDescriptionConfig(33) = ConfigurationManager.AppSettings("TTLeOut4Description")
        intScopeLineSpreadsheetColOnset(33) = 96
        strScopeLineINIConfig(34) = "[TTLeOut3Description]"
        strScopeLineLabelConfig(34) = "TTLe out 3"
        strScopeLineDescriptionConfig(34) = ConfigurationManager.AppSettings("TTLeOut3Description")
        intScopeLineSpreadsheetColOnset(34) = 99
        strScopeLineINIConfig(35) = "[TTLeOut2Description]"
        strScopeLineLabelConfig(35) = "TTLe out 2"
        strScopeLineDescriptionConfig(35) = ConfigurationManager.AppSettings("TTLeOut2Description")
        intScopeLineSpreadsheetColOnset(35) = 102
        strScopeLineINIConfig(36) = "[TTLeOut1Description]"
        strScopeLineLabelConfig(36) = "TTLe out 1"
        strScopeLineDescriptionConfig(36) = ConfigurationManager.AppSettings("TTLeOut1Description")
        intScopeLineSpreadsheetColOnset(36) = 105
        'Set menu item status
        frmMain.BlockOpto1ToolStripMenuItem.Checked = intConfigOpto1RefreshBlock
        frmMain.BlockOpto2ToolStripMenuItem.Checked = intConfigOpto2RefreshBlock
        frmMain.BlockOpto3ToolStripMenuItem.Checked = intConfigOpto3RefreshBlock
        frmMain.BlockOpto4ToolStripMenuItem.Checked = intConfigOpto4RefreshBlock
        ' The same conversion drives the correction flags, which therefore always agree with the
        ' menu check marks at load time.
        booOpto1CorrectionOn = intConfigOpto1RefreshBlock
        booOpto2CorrectionOn = intConfigOpto2RefreshBlock
        booOpto3CorrectionOn = intConfigOpto3RefreshBlock
        booOpto4CorrectionOn = intConfigOpto4RefreshBlock
        ' The all-optos item is set only when all four settings equal exactly 1. A value such as 2
        ' checks the individual item without checking this one, and nothing here clears it when
        ' the condition fails.
        If intConfigOpto1RefreshBlock = 1 And intConfigOpto2RefreshBlock = 1 And _
            intConfigOpto3RefreshBlock = 1 And intConfigOpto4RefreshBlock = 1 Then
            frmMain.RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = True
        End If
        ' The RTL flags start as copies of the configured flags, so later changes to one set do
        ' not alter the other.
        booRTLOpto1CorrectionOn = intConfigOpto1RefreshBlock
        booRTLOpto2CorrectionOn = intConfigOpto2RefreshBlock
        booRTLOpto3CorrectionOn = intConfigOpto3RefreshBlock
        booRTLOpto4CorrectionOn = intConfigOpto4RefreshBlock

        ' The audio settings follow the same rules as the opto ones: nonzero checks the item, and
        ' only both values equal to 1 checks the both-mics item.
        frmMain.Mic1ToolStripMenuItem.Checked = intConfigAudio1Correction
        frmMain.Mic2ToolStripMenuItem.Checked = intConfigAudio2Correction
        If intConfigAudio1Correction = 1 And intConfigAudio2Correction = 1 Then
            frmMain.BothMicsToolStripMenuItem.Checked = True
        End If
        ' These replace the True defaults declared on the fields, so a 0 setting turns audio
        ' correction off at load.
        booAudio1CorrectionOn = intConfigAudio1Correction
        booAudio2CorrectionOn = intConfigAudio2Correction
        booRTLAudio1CorrectionOn = intConfigAudio1Correction
        booRTLAudio2CorrectionOn = intConfigAudio2Correction
    End Sub
    Public Sub LoadConfigSettings_mJALROTEC()
        Dim i As Integer
        ' The existing description fields are reused in crossed order: Keypad4 takes Button 8, and
        ' so on down to Opto1, which takes Button 1.
        strConfigKeypad4Description = ConfigurationManager.AppSettings("Button 8 Description")
        strConfigKeypad3Description = ConfigurationManager.AppSettings("Button 7 Description")
        strConfigKeypad2Description = ConfigurationManager.AppSettings("Button 6 Description")
        strConfigKeypad1Description = ConfigurationManager.AppSettings("Button 5 Description")
        strConfigOpto4Description = ConfigurationManager.AppSettings("Button 4 Description")
        strConfigOpto3Description = ConfigurationManager.AppSettings("Button 3 Description")
        strConfigOpto2Description = ConfigurationManager.AppSettings("Button 2 Description")
        strConfigOpto1Description = ConfigurationManager.AppSettings("Button 1 Description")
        strConfigTTLIn2Description = ConfigurationManager.AppSettings("B7 HH FP Description")
        strConfigTTLIn1Description = ConfigurationManager.AppSettings("B8 HH FP Description")
        strConfigAudIn2Description = ConfigurationManager.AppSettings("Aud In 2 Description")
        strConfigAudIn1Description = ConfigurationManager.AppSettings("Aud In 1 Description")
        strConfigASC4Description = ConfigurationManager.AppSettings("TTL In 4 Description")
        strConfigASC3Description = ConfigurationManager.AppSettings("TTL In 3 Description")
        strConfigASC2Description = ConfigurationManager.AppSettings("TTL In 2 Description")
        strConfigASC1Description = ConfigurationManager.AppSettings("TTL In 1 Description")
        strConfigTTLOut2Description = ConfigurationManager.AppSettings("TTL Out 4 Description")
        strConfigTTLOut1Description = ConfigurationManager.AppSettings("TTL Out 3 Description")
        strConfigAudOut2Description = ConfigurationManager.AppSettings("TTL Out 2 Description")
        strConfigAudOut1Description = ConfigurationManager.AppSettings("TTL Out 1 Description")

        ' Column onsets match LoadConfigSettings line for line, so a given index keeps its
        ' spreadsheet columns in either mode.
        strScopeLineINIConfig(1) = "[Button 8 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(1) = "Button 8" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(1) = ConfigurationManager.AppSettings("Button 8 Description")
        intScopeLineSpreadsheetColOnset(1) = 0

        strScopeLineINIConfig(2) = "[Button 7 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(2) = "Button 7" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(2) = ConfigurationManager.AppSettings("Button 7 Description")
        intScopeLineSpreadsheetColOnset(2) = 3

        strScopeLineINIConfig(3) = "[Button 6 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(3) = "Button 6" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(3) = ConfigurationManager.AppSettings("Button 6 Description")
        intScopeLineSpreadsheetColOnset(3) = 6

        strScopeLineINIConfig(4) = "[Button 5 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(4) = "Button 5" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(4) = ConfigurationManager.AppSettings("Button 5 Description")
        intScopeLineSpreadsheetColOnset(4) = 9

        strScopeLineINIConfig(5) = "[Button 4 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(5) = "Button 4" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(5) = ConfigurationManager.AppSettings("Button 4 Description")
        intScopeLineSpreadsheetColOnset(5) = 12

        strScopeLineINIConfig(6) = "[Button 3 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(6) = "Button 3" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(6) = ConfigurationManager.AppSettings("Button 3 Description")
        intScopeLineSpreadsheetColOnset(6) = 15

        strScopeLineINIConfig(7) = "[Button 2 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(7) = "Button 2" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(7) = ConfigurationManager.AppSettings("Button 2 Description")
        intScopeLineSpreadsheetColOnset(7) = 18

        strScopeLineINIConfig(8) = "[Button 1 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(8) = "Button 1" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(8) = ConfigurationManager.AppSettings("Button 1 Description")
        intScopeLineSpreadsheetColOnset(8) = 21

        strScopeLineINIConfig(9) = "[B7 HH FP Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(9) = "B7 HH FP" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(9) = ConfigurationManager.AppSettings("B7 HH FP Description")
        intScopeLineSpreadsheetColOnset(9) = 24

        strScopeLineINIConfig(10) = "[B8 HH FP Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(10) = "B8 HH FP" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(10) = ConfigurationManager.AppSettings("B8 HH FP Description")
        intScopeLineSpreadsheetColOnset(10) = 27

        strScopeLineINIConfig(11) = "[Aud In 2 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(11) = "Opto 1" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(11) = ConfigurationManager.AppSettings("Aud In 2 Description")
        intScopeLineSpreadsheetColOnset(11) = 30

        strScopeLineINIConfig(12) = "[Aud In 1 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(12) = "Opto 2" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(12) = ConfigurationManager.AppSettings("Aud In 1 Description")
        intScopeLineSpreadsheetColOnset(12) = 33

        strScopeLineINIConfig(13) = "[TTL In 4 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(13) = "TTL in 4" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(13) = ConfigurationManager.AppSettings("TTL In 4 Description")
        intScopeLineSpreadsheetColOnset(13) = 36

        strScopeLineINIConfig(14) = "[TTL In 3 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(14) = "TTL in 3" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(14) = ConfigurationManager.AppSettings("TTL In 3 Description")
        intScopeLineSpreadsheetColOnset(14) = 39

        strScopeLineINIConfig(15) = "[TTL In 2 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(15) = "B9 HH FP" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(15) = ConfigurationManager.AppSettings("TTL In 2 Description")
        intScopeLineSpreadsheetColOnset(15) = 42

        strScopeLineINIConfig(16) = "[TTL In 1 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(16) = "B10 HH FP" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(16) = ConfigurationManager.AppSettings("TTL In 1 Description")
        intScopeLineSpreadsheetColOnset(16) = 45

        strScopeLineINIConfig(17) = "[TTL Out 4 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(17) = "N/A" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(17) = ConfigurationManager.AppSettings("TTL Out 4 Description")
        intScopeLineSpreadsheetColOnset(17) = 48

        strScopeLineINIConfig(18) = "[TTL Out 3 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(18) = "N/A" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(18) = ConfigurationManager.AppSettings("TTL Out 3 Description")
        intScopeLineSpreadsheetColOnset(18) = 51

        strScopeLineINIConfig(19) = "[TTL Out 2 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(19) = "N/A" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(19) = ConfigurationManager.AppSettings("TTL Out 2 Description")
        intScopeLineSpreadsheetColOnset(19) = 54

        strScopeLineINIConfig(20) = "[TTL Out 1 Description]" 'mJALROTEC.ini
        strScopeLineLabelConfig(20) = "N/A" 'mJALROTEC.ini
        strScopeLineDescriptionConfig(20) = ConfigurationManager.AppSettings("TTL Out 1 Description")
        intScopeLineSpreadsheetColOnset(20) = 57

        ' Defaults come from the mJALROTECScopeLine keys and fill indices 0 to 19, replacing any
        ' set by LoadConfigSettings.
        For i = 1 To 20
            strScopeLabelDefaults(i - 1) = ConfigurationManager.AppSettings("mJALROTECScopeLine" & i)
        Next i
    End Sub
    ''' <summary>
    ''' Writes one appSettings key to the application's own configuration file and reloads the
    ''' section, so the next ConfigurationManager.AppSettings read sees the new value rather than
    ''' the cached one.
    ''' </summary>
    Public Sub SaveConfigSettings(ByVal strSetting As String, ByVal strValue As String)
        Dim objConfigFile As System.Configuration.Configuration
        Dim objAppSettings As System.Configuration.AppSettingsSection
        ' ConfigurationUserLevel.None opens the configuration file of the running executable, not
        ' a per-user file.
        objConfigFile = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        objAppSettings = objConfigFile.AppSettings
        ' Removing the key first means the following Add leaves the key holding only strValue. The
        ' key need not exist beforehand.
        objAppSettings.Settings.Remove(strSetting)
        objAppSettings.Settings.Add(strSetting, strValue)
        ' ConfigurationSaveMode.Full writes all properties of the section, not just the ones
        ' changed.
        objConfigFile.Save(ConfigurationSaveMode.Full)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub
    ''' <summary>
    ''' Opens a document or web address with the machine's viewer. Mono hands neither to the
    ''' desktop's opener, so on Linux xdg-open gets it, with the path's backslashes made /.
    ''' </summary>
    Public Sub OpenDocument(ByVal strFile As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The quotes keep a path containing spaces as a single argument to xdg-open.
            Process.Start("xdg-open", """" & strFile.Replace("\", "/") & """")
        Else
            Process.Start(strFile)
        End If
    End Sub
    ''' <summary>
    ''' Blocks the caller for at least interval milliseconds while still pumping window messages, so
    ''' the form stays responsive. A zero or negative interval returns at once.
    ''' </summary>
    Public Sub Wait(ByVal interval As Integer)
        Dim sw As New Stopwatch
        sw.Start()
        Do While sw.ElapsedMilliseconds < interval
            ' Other event handlers, including ones that call back into this module, can run during
            ' the wait.
            Application.DoEvents()
        Loop
        sw.Stop()
    End Sub
    ''' <summary>
    ''' Resets the values read from a capture settings file. The RTL descriptions are reset to the
    ''' current configured descriptions rather than emptied. They hold the expected text only after
    ''' LoadConfigSettings or LoadConfigSettings_mJALROTEC has run.
    ''' </summary>
    Public Sub Clear_Variables()
        'Settings File capture variables
        intTotalNoOfAnalysisLines = 0
        intRTLPCDate = 0
        intRTLARMDate = 0
        strLastCaptureDate = ""
        strLastCaptureTime = ""
        lngLastCaptureRuntime = 0
        lngLastEventsDetected = 0
        lngLastSamplesTaken = 0
        dblLastSoakRate = 0
        intRTLSTMAudioIn1 = 0
        intRTLSTMAudioIn2 = 0
        intRTLSTMAudioOut1 = 0
        intRTLSTMAudioOut2 = 0
        intRTLSTMOpto1 = 0
        intRTLSTMOpto2 = 0
        intRTLSTMOpto3 = 0
        intRTLSTMOpto4 = 0
        ' Only the DSCAR and EG file names are cleared; the other module file names keep their
        ' values.
        strShortDSCARFilename = ""
        strDSCARFilename = ""
        strShortEGFilename = ""
        strEGFilename = ""
        strRTLKeypad4Description = strConfigKeypad4Description
        strRTLKeypad3Description = strConfigKeypad3Description
        strRTLKeypad2Description = strConfigKeypad2Description
        strRTLKeypad1Description = strConfigKeypad1Description
        strRTLOpto4Description = strConfigOpto4Description
        strRTLOpto3Description = strConfigOpto3Description
        strRTLOpto2Description = strConfigOpto2Description
        strRTLOpto1Description = strConfigOpto1Description
        strRTLTTLIn2Description = strConfigTTLIn2Description
        strRTLTTLIn1Description = strConfigTTLIn1Description
        strRTLAudIn2Description = strConfigAudIn2Description
        strRTLAudIn1Description = strConfigAudIn1Description
        strRTLASC4Description = strConfigASC4Description
        strRTLASC3Description = strConfigASC3Description
        strRTLASC2Description = strConfigASC2Description
        strRTLASC1Description = strConfigASC1Description
        strRTLTTLOut2Description = strConfigTTLOut2Description
        strRTLTTLOut1Description = strConfigTTLOut1Description
        strRTLAudOut2Description = strConfigAudOut2Description
        strRTLAudOut1Description = strConfigAudOut1Description
    End Sub
    ''' <summary>
    ''' Enables every module's toolbar button and menu item, plus the line-check and sensor
    ''' threshold entries.
    ''' </summary>
    Public Sub EnableModuleButtons()
        frmMain.DSCToolStripButton.Enabled = True
        frmMain.EGToolStripButton.Enabled = True
        frmMain.DSCARToolStripButton.Enabled = True
        frmMain.EGPTToolStripButton.Enabled = True
        frmMain.DSREToolStripButton.Enabled = True
        frmMain.STMToolStripButton.Enabled = True
        frmMain.DigitalStimulusCaptureDSCToolStripMenuItem.Enabled = True
        frmMain.EventGenerationEGToolStripMenuItem.Enabled = True
        frmMain.DigitalStimulusCaptureAndResponseDSCARToolStripMenuItem.Enabled = True
        frmMain.EventGenerationPulseTrainEGPTToolStripMenuItem.Enabled = True
        frmMain.DigitalStimulusResponseEchoDSREToolStripMenuItem.Enabled = True
        frmMain.InputLineCheckToolStripMenuItem.Enabled = True
        frmMain.tbbOutputLineCheck.Enabled = True
        frmMain.SensorThresholdManagerToolStripMenuItem.Enabled = True
        ' The active-module menu entry and its separator are hidden, which pairs with every module
        ' being available again.
        frmMain.ActiveModuleToolStripMenuItem.Visible = False
        frmMain.ActiveModuleSeperator.Visible = False
    End Sub

    ''' <summary>
    ''' A PrintDocument that lays a single string across as many pages as it needs. intCurrentChar
    ''' carries the position from one OnPrintPage call to the next and returns to 0 after the last
    ''' page, so the same instance can print again.
    ''' </summary>
    Public Class TextPrint
        Inherits System.Drawing.Printing.PrintDocument
        ''' <summary>
        ''' A Dim field in a class is Private. It stays Nothing until the Font property sets it or
        ''' OnBeginPrint supplies a default.
        ''' </summary>
        Dim fntPrintFont As Font
        Private strText As String
        Private intCurrentChar As Integer
        Public Sub New(ByVal Text As String)
            strText = Text
        End Sub

        Public Property Text() As String
            Get
                Return strText
            End Get
            Set(ByVal Value As String)
                strText = Value
            End Set
        End Property
        ''' <summary>
        ''' Runs before the first page, so OnPrintPage can rely on Font being set. A font assigned
        ''' through the Font property is kept.
        ''' </summary>
        Protected Overrides Sub OnBeginPrint(ByVal ev As System.Drawing.Printing.PrintEventArgs)
            MyBase.OnBeginPrint(ev)
            If fntPrintFont Is Nothing Then fntPrintFont = New System.Drawing.Font("Times New Roman", 12)
        End Sub
        Public Property Font() As Font
            Get
                Return fntPrintFont
            End Get
            Set(ByVal Value As Font)
                fntPrintFont = Value
            End Set
        End Property
        ''' <summary>
        ''' Prints as much of the remaining text as fits inside the page margins, then advances
        ''' intCurrentChar by the number of characters that fit. The flag for more pages is set from
        ''' whether text remains.
        ''' </summary>
        Protected Overrides Sub OnPrintPage(ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(ev)
            Dim lngCharsFit As Integer
            Dim lngLinesFit As Integer
            Dim PrintArea As RectangleF
            Dim fmtDefaultFormat As StringFormat
            With DefaultPageSettings
                Dim lngPrinterTopMargin As Integer
                Dim lngPrinterLeftMargin As Integer
                Dim lngPrintHeight As Integer
                Dim lngPrintWidth As Integer
                'calculate the number of lines that fit into the printing area
                lngPrintHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                lngPrintWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                lngPrinterLeftMargin = .Margins.Left
                lngPrinterTopMargin = .Margins.Top
                ' The width and height are swapped so the printable area matches the rotated page.
                If .Landscape Then
                    Dim lngTemp As Integer
                    lngTemp = lngPrintHeight
                    lngPrintHeight = lngPrintWidth
                    lngPrintWidth = lngTemp
                End If
                ' This estimate only seeds the variable; MeasureString below overwrites
                ' lngLinesFit with the number of lines actually laid out.
                lngLinesFit = CInt(lngPrintHeight / Font.Height) 'Height of each line and Width of Each Character
                PrintArea = New RectangleF(lngPrinterLeftMargin, lngPrinterTopMargin, lngPrintWidth, lngPrintHeight)
                ' LineLimit lays out only whole lines, so a line that would be cut off at the
                ' bottom is neither drawn nor counted, and it starts the next page instead.
                fmtDefaultFormat = New StringFormat(StringFormatFlags.LineLimit)
                'print as many lines as possible
                ev.Graphics.MeasureString(Mid(strText, intCurrentChar + 1), Font, _
                New System.Drawing.SizeF(lngPrintWidth, lngPrintHeight), fmtDefaultFormat, _
                                       lngCharsFit, lngLinesFit)
                ev.Graphics.DrawString(Mid(strText, intCurrentChar + 1), Font, Brushes.Black, _
                PrintArea, fmtDefaultFormat)
                ' Example: for a 5000-character text where 3200 characters fit on page one,
                ' intCurrentChar becomes 3200 and another page follows. If the remaining 1800 fit
                ' on page two, the position reaches 5000 and printing stops.
                intCurrentChar = intCurrentChar + lngCharsFit
                If intCurrentChar < strText.Length Then
                    ev.HasMorePages = True
                Else
                    ev.HasMorePages = False
                    ' Resetting here lets a second Print call start from the beginning. Empty text
                    ' prints one blank page, because 0 is not less than 0.
                    intCurrentChar = 0
                End If
            End With
        End Sub
        ''' <summary>
        ''' Returns 1 for an input of 0 and the input itself otherwise, so negative values pass
        ''' through unchanged.
        ''' </summary>
        Public Function UpgradeZeros(ByVal Input As Integer) As Integer
            If Input = 0 Then Return 1 Else Return Input
        End Function

    End Class
End Module
End Namespace
