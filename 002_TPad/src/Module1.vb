Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Printing
''' <summary>
''' Members of a Module are shared and visible across the whole project without qualification. Every
''' form reads and writes this one copy of the state.
''' </summary>
Module Module1

    '----------------------------------------------------------------------------------------------------------
    ' Module Declarations
    '----------------------------------------------------------------------------------------------------------
    '
    
    '----------------------------------------------------------------------------------------------------------
    ' Media Player Declarations
    '----------------------------------------------------------------------------------------------------------
    '
    ' Used to detect if media player is already running
    '
    Declare Function FindWindow Lib "user32.dll" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr

    ' Used to send media playing window into focus
    '
    Declare Function SetFocusAPI Lib "user32.dll" Alias "SetFocus" (ByVal hWnd As IntPtr) As IntPtr

    Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As IntPtr) As Boolean

    '----------------------------------------------------------------------------------------------------------
    ' Global Variables - Can be rewritten easily from file
    '----------------------------------------------------------------------------------------------------------
    '

    ' Debug Mode
    Public booDebugOn As Boolean

    ' These are for the menu buttons RTF file and the toolbars RTF file
    Public strRTFFile As String

    ' Delay for how often we check for stop commands
    Public intSerialSendDelay As Integer

    ' File data
    Public strFileSection As String
    Public strFileData As String
    Public intFileLineCount As Integer
    ''' <summary>
    ''' Declared with an upper bound of 1000, so the array has 1001 slots. Index 0 is not used by
    ''' ReadSettingsFile.
    ''' </summary>
    Public strFileCache(1000) As String

    ' Used to display progress percentage for opening files and uploading with T-Pad
    Public lngProgressValue As Long
    Public lngProgressOutOf As Long
    Public intProgressPercentageLastVal As Integer = 0
    Public intProgressPercentage As Integer

    ' PC date
    Public intPCDate As Integer

    ' ARM date
    Public intARMDate As Integer

    ' Whether we are doing automatic updates
    Public booAutomaticUpdateCheck As Boolean

    ' Short Name of our currently loaded Data Source Conductance and Aromatic Resistance file
    Public strDSCARFilename As String
    Public strShortDSCARFilename As String
    Public strEGFilename As String
    Public strShortEGFilename As String

    ' Short Name of our currently loaded Data Source Conductance
    Public strDSCFilename As String
    Public strShortDSCFilename As String
    Public strEGPTFilename As String
    Public strShortEGPTFilename As String

    ' Short Name of our currently loaded datasource resistance
    Public strDSREFilename As String
    Public strshortDSREFilename As String

    ' Default Max number of events which can be detected = 200
    Public intMaxEvents = 200
    Public intEGMaxEvents = 100

    Public strFirmwareVersion As String = "N/A"

    ' Total no of analysis lines
    Public intTotalNoOfAnalysisLines As Integer

    ' Total runtime
    Public lngTotalRunTime As Long

    ' Whether any data is on the line we are currently working on
    Public booFirstRun As Boolean = True
    Public booDataPresentOnLine As Boolean = True

    ' Whether we show an empty line on the scope
    Public booShowEmptyLineOnScope As Boolean = True

    ' Where our help link points to which is either defined as accessibility or standard options
    Public strVideoHelpURL As String
    Public strBrowserHelpURL As String

    ' Online update addresses
    Public strJALROTECUpdateServer As String

    ' Com port number
    Public strCOMPort As String

    ' Baud rate
    Public strBaudRate As String

    ' Bluetooth com port number
    Public strBTCOMPort As String

    ' Bluetooth Baud rate
    Public strBTBaudRate As String

    ' Once this number has been reached, we assume the data is hanging and:
    ' 1) Stop recording
    ' 2) Wait for a while and try again
    Public intConnectTimeoutCounter As Integer

    ' Default time limit of recordings - only used if no time limit is specified
    Public optDefaultDSCTimeLimit As Integer
    Public optDefaultDSCARTimeLimit As Integer

    ' Amount of storage space required for a frequency calculation
    Public lngGraphHistoryCapacity As Long = 2000000

    ' The length of a full scope line
    Public intMaxChangesPerScopeLine As Integer = 360000

    '----------------------------------------------------------------------------------------------------------
    ' Battery Back TTL, Keypad and Keyboard Config & Calibrtaion File
    '----------------------------------------------------------------------------------------------------------
    '
    Public strJALROTECUser As String 'Specifies the user which JALROTEC is registered to (for PC login)
    Public strJALROTECOrg As String ' Specifies the user organization name which JALROTEC belongs to (for PC login)
    Public strJALROTECSerial As String ' Specifies the serial number of the JALROTEC (for PC login)

    Public booCOMPortOrJALROTECConnected As Boolean = False

    '----------------------------------------------------------------------------------------------------------
    ' Declared Variables for compatibility reasons
    '----------------------------------------------------------------------------------------------------------
    '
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

    Public strConfigKeypad8Description As String
    Public strConfigKeypad7Description As String
    Public strConfigKeypad6Description As String
    Public strConfigKeypad5Description As String
    Public strConfigKeypad4Description As String
    Public strConfigKeypad3Description As String
    Public strConfigKeypad2Description As String
    Public strConfigKeypad1Description As String
    Public strConfigAudioRDescription As String
    Public strConfigAudioLDescription As String
    Public strConfigOpto4Description As String
    Public strConfigOpto3Description As String
    Public strConfigOpto2Description As String
    Public strConfigOpto1Description As String
    Public strConfigAudIn2Description As String
    Public strConfigAudIn1Description As String
    Public strConfigTTLfin8Description As String
    Public strConfigTTLfin7Description As String
    Public strConfigTTLfin6Description As String
    Public strConfigTTLfin5Description As String
    Public strConfigTTLfin4Description As String
    Public strConfigTTLfin3Description As String
    Public strConfigTTLfin2Description As String
    Public strConfigTTLfin1Description As String
    Public strConfigTTLrin24Description As String
    Public strConfigTTLrin23Description As String
    Public strConfigTTLrin22Description As String
    Public strConfigTTLrin21Description As String
    Public strConfigTTLrin20Description As String
    Public strConfigTTLrin19Description As String
    Public strConfigTTLrin18Description As String
    Public strConfigTTLrin17Description As String
    Public strConfigTTLrin16Description As String
    Public strConfigTTLrin15Description As String
    Public strConfigTTLrin14Description As String
    Public strConfigTTLrin13Description As String
    Public strConfigTTLrin12Description As String
    Public strConfigTTLrin11Description As String
    Public strConfigTTLrin10Description As String
    Public strConfigTTLrin9Description As String
    Public strConfigTTLrin8Description As String
    Public strConfigTTLrin7Description As String
    Public strConfigTTLrin6Description As String
    Public strConfigTTLrin5Description As String
    Public strConfigTTLrin4Description As String
    Public strConfigTTLrin3Description As String
    Public strConfigTTLrin2Description As String
    Public strConfigTTLrin1Description As String

    ' Graph cursor options
    Public booCursorMeasure As Boolean
    Public booGraphCursor As Boolean

    ''' <summary>
    ''' Each array has 65 slots (0 to 64), but the label lookups below use only 1 to 48.
    ''' </summary>
    Public strConfigLabels(64) As String
    Public strConfigDescriptions(64) As String
    Public strRTLLabels(64) As String
    Public strRTLDescriptions(64) As String

    ' Correction Variables
    Public intConfigAudio1Correction As Integer = -1
    Public intConfigAudio2Correction As Integer = -1
    Public booOpto1CorrectionOn As Boolean = False
    Public booOpto2CorrectionOn As Boolean = False
    Public booOpto3CorrectionOn As Boolean = False
    Public booOpto4CorrectionOn As Boolean = False
    Public intConfigAudioPassthroughL As Integer = -1
    Public intConfigAudioPassthroughR As Integer = -1
    Public booAudio1CorrectionOn As Boolean = True
    Public booAudio2CorrectionOn As Boolean = True
    Public booAudioPassthroughLOn As Boolean = True
    Public booAudioPassthroughROn As Boolean = True

    Public booRTLAudio1CorrectionOn As Boolean = False
    Public booRTLAudio2CorrectionOn As Boolean = False
    Public booRTLAudioPassthroughLOn As Boolean = False
    Public booRTLAudioPassthroughROn As Boolean = False
    Public booRTLOpto1CorrectionOn As Boolean = False
    Public booRTLOpto2CorrectionOn As Boolean = False
    Public booRTLOpto3CorrectionOn As Boolean = False
    Public booRTLOpto4CorrectionOn As Boolean = False

    Public strLineLabels(20) As String
    Public strScopeLabelDefaults(20) As String

    ' By how much do we correct opto & audio blocking
    Public intOptoBlockingCorrection As Integer = 20 ' Milliseconds
    Public intAudioBlockingCorrection As Integer = 20 ' Milliseconds

    ' Scope line configuration
    Public strScopeLineINIConfig(48) As String
    Public strScopeLineLabelConfig(48) As String
    Public strScopeLineDescriptionConfig(48) As String
    Public intScopeLineSpreadsheetColOnset(48) As Integer

    ' Scope view settings
    Public intScopeViewMins As Integer = 5
    Public intScopePageViews As Integer = 1

    '----------------------------------------------------------------------------------------------------------
    ' TPE Raw data
    '----------------------------------------------------------------------------------------------------------
    Public strRawData(32000) As String
    Public booRawDataChange As Boolean = False
    Public strRawDataTTLe(1) As String
    Public strRawTPEData(32000) As String

    '----------------------------------------------------------------------------------------------------------
    ' Global Variables - loaded during import/export function only NOT FILE BASED VARIABLES
    '----------------------------------------------------------------------------------------------------------
    '
    ' TIMING BASED VARIABLES
    ' Capture duration
    Public lngLastCaptureRuntime As Long

    Public lngLastSamplesTaken As Long

    ' Means number of events detected
    Public lngLastEventsDetected As Long
    Public lngEventsLoaded As Long ' Number of events actually captured or loaded from a file

    ' Means capture date
    Public strLastCaptureDate As String

    ' Means time of capture
    Public strLastCaptureTime As String

    ' Means capture specifics such as milliseconds between each signal poll which gives us the soak rate
    Public dblLastSoakRate As Double

    ' Hardware Channels enabled
    Public intSTMAudioIn1 As Integer
    Public intSTMAudioIn2 As Integer
    Public intSTMAudioOut1 As Integer
    Public intSTMAudioOut2 As Integer
    Public intSTMOpto1 As Integer
    Public intSTMOpto2 As Integer
    Public intSTMOpto3 As Integer
    Public intSTMOpto4 As Integer

    ' Shows whether we actually need to wait for a smoothing correction to come back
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
    Public strRTLTTLIn2Description As String
    Public strRTLTTLIn1Description As String
    Public strRTLASC4Description As String
    Public strRTLASC3Description As String
    Public strRTLASC2Description As String
    Public strRTLASC1Description As String
    Public strRTLTTLOut2Description As String
    Public strRTLTTLOut1Description As String
    Public strRTLAudOut2Description As String
    Public strRTLAudOut1Description As String
    Public strRTLKeypad8Description As String
    Public strRTLKeypad7Description As String
    Public strRTLKeypad6Description As String
    Public strRTLKeypad5Description As String
    Public strRTLKeypad4Description As String
    Public strRTLKeypad3Description As String
    Public strRTLKeypad2Description As String
    Public strRTLKeypad1Description As String
    Public strRTLAudioRDescription As String
    Public strRTLAudioLDescription As String
    Public strRTLOpto4Description As String
    Public strRTLOpto3Description As String
    Public strRTLOpto2Description As String
    Public strRTLOpto1Description As String
    Public strRTLAudIn2Description As String
    Public strRTLAudIn1Description As String
    Public strRTLTTLfin8Description As String
    Public strRTLTTLfin7Description As String
    Public strRTLTTLfin6Description As String
    Public strRTLTTLfin5Description As String
    Public strRTLTTLfin4Description As String
    Public strRTLTTLfin3Description As String
    Public strRTLTTLfin2Description As String
    Public strRTLTTLfin1Description As String
    Public strRTLTTLrin24Description As String
    Public strRTLTTLrin23Description As String
    Public strRTLTTLrin22Description As String
    Public strRTLTTLrin21Description As String
    Public strRTLTTLrin20Description As String
    Public strRTLTTLrin19Description As String
    Public strRTLTTLrin18Description As String
    Public strRTLTTLrin17Description As String
    Public strRTLTTLrin16Description As String
    Public strRTLTTLrin15Description As String
    Public strRTLTTLrin14Description As String
    Public strRTLTTLrin13Description As String
    Public strRTLTTLrin12Description As String
    Public strRTLTTLrin11Description As String
    Public strRTLTTLrin10Description As String
    Public strRTLTTLrin9Description As String
    Public strRTLTTLrin8Description As String
    Public strRTLTTLrin7Description As String
    Public strRTLTTLrin6Description As String
    Public strRTLTTLrin5Description As String
    Public strRTLTTLrin4Description As String
    Public strRTLTTLrin3Description As String
    Public strRTLTTLrin2Description As String
    Public strRTLTTLrin1Description As String

    Public strMessageTitle As String
    Public strMessage As String

    ' Mode which JALROTEC is currently in
    Public strJALROTECMode As String
	
	' Startup mode is usually TPE, sometimes RTL - used to show and hide the toolbar icons on load
    Public strStartupJALROTECMode As String

    ' Type of interface currently being used to collect data (TTL Emulator = 1, JALROTEC = 2, COMPort = 3)
    Public strInterfaceType As String
    Public strLastIterfaceType As String

    ' Mode of the currently loaded file
    Public strLastFileJALROTECMode As String

    '----------------------------------------------------------------------------------------------------------
    ' Global Variables - loaded during recording session (not file based) only
    '----------------------------------------------------------------------------------------------------------
    '
    ' Record type variables
    Public strRecordRTLFilename As String

    ' Line Counters
    Public intLineCounter As Long
    Public intLineCounterTTLe As Long

    ' Buffer variable
    Public strBuffer As String

    ' Raw Data recorded
    Public strLastRawData As String

    ' Counter used for keeping track of how many RTL events are processed when converting XiD data to RTL
    Public intXiDToRTLCounter As Integer
    Public strBuildRTLDataFromXiD(32) As String

    '----------------------------------------------------------------------------------------------------------
    ' Variables for converting milliseconds to hours, minutes, seconds, milliseconds
    '----------------------------------------------------------------------------------------------------------
    '
    Public ts As TimeSpan
    Public totHrs As Integer
    Public H As String
    Public M As String
    Public S As String
    Public HMSmS As String
    Public mS As String

    '----------------------------------------------------------------------------------------------------------
    ' Connect function global variables
    '----------------------------------------------------------------------------------------------------------
    '
    ' Min value of time scope
    Public intMinScopeValue As Long

    ' Max value of time scope
    Public intMaxScopeValue As Long

    '----------------------------------------------------------------------------------------------------------
    ' Serial port function variables
    '----------------------------------------------------------------------------------------------------------
    '
    ' Carrage return found - used for TTL mode of operation
    Public intStopCharPos As Integer ' - PORTPARSE

    ' Last stream of data - used for TTL mode of operation
    Public strLastARMData As String ' - PORTPARSE

    ' Boolean value to hold com port status
    Public booCOMPortAlreadyOpen As Boolean

    ' Temp variable which holds total no of bytes received by com port
    Public lngBytesReceivedTemp As Long

    ' COM PORT declarations

    ' Whether the COM Port is bluetooth
    Public strCOMPortType As String

    ' This adds a delay to allow bluetooth to transmit data properly
    Public intREDelayForBluetooth As Integer

    ' This is the total number of mappings we have loaded (can't do this as a string as a string array is not allowed)
    Public intOPMTotalMappings As Integer
    Public intOPMProfileDataRow As Integer

    ' Title of the profile
    Public strOPMTitle As String
    Public strOPMDescription As String
    Public strOPMAuthor As String

    ' Last form shown - used for adjust text boxes
    Public strLastFormShown As String

    ' Used by the opto mapping function
    Public opmOpto4 As String
    Public opmOpto3 As String
    Public opmOpto2 As String
    Public opmOpto1 As String
    Public opmAudioRight As String
    Public opmAudioLeft As String
    Public opmMic2 As String
    Public opmMic1 As String

    Public booShowTEM As Boolean

    '########################################################
    ' These variables are used for saving to file
    '########################################################
    ' Text Boxes
    Public OPMtxtTitle As String
    Public OPMtxtDescription As String
    Public OPMtxtAuthor As String

    ' Numeric Up Downs
    Public OPMnumOpto1 As String
    Public OPMnumOpto2 As String
    Public OPMnumOpto3 As String
    Public OPMnumOpto4 As String
    Public OPMnumMic1 As String
    Public OPMnumMic2 As String
    Public OPMnumAudioLeft As String
    Public OPMnumAudioRight As String

    ' Check Boxes
    Public OPMchkOpto1 As Integer
    Public OPMchkOpto2 As Integer
    Public OPMchkOpto3 As Integer
    Public OPMchkOpto4 As Integer
    Public OPMchkMic1 As Integer
    Public OPMchkMic2 As Integer
    Public OPMchkAudioLeft As Integer
    Public OPMchkAudioRight As Integer
    '########################################################


    ' These variables define the input types for the input modes
    Public strOPMTextInputMappings(24) As String
    Public strOPMTextOutputMappings(24) As String

    ' The adjust click comes upon loading to correct the position errors these two variables ensures it does not occur more than once per form.
    Public booAdjustClickedBefore As Boolean = False

    ' Can we show a data capture usage notification
    Public booModalDialogShowing = False

    ' Is the USB TTL Emulator running or not
    Public booUSBTTLEmulatorRunning As Boolean = False

    ' Global Variables for Capturing Data
    Public intGlobalNoOfEventsDetected As Integer  ' No of events detected
    Public booJALROTECFound As Boolean ' Has JALROTEC been found

    Public intDataBlockRetries As Integer ' No of times we check for a data block

    ' Last data block number
    Public intCompleteSPIDataBlocks As Integer ' Not currently used with 3 wire protocol
    Public intHangingSPIDataBlocks As Integer ' Not currently used with 3 wire protocol
    Public intDataBlocksSucessfullyUploaded As Integer ' Total number of data blocks sucessfully uploaded

    ' Determines the number of times data blocks have been retried, the current data block we are working on and which data block we want to request
    Public intRetriesOnCurrentBlock As Integer
    Public intLastDataBlockRequested As Integer
    Public intDataBlockToRequest As Integer = 0

    ' Bytes received while uploading data
    Public lngBytesReceived As Long
    Public lngLastTotalByesReceived As Long
    Public strUploadedDataToAnalyze As String
    Public booDataSucessfullyUploaded As Boolean = False

    ' Timers
    Public intBBTKtmrCheckHeaders As Integer
    Public intBBTKtmrRequestNextDataBlock As Integer
    Public intBBTKtmrCheckForDataBlock As Integer
    Public intBBTKtmrRequestHangingDataBlock As Integer
    Public intBBTKtmrCheckForHangingDataBlock As Integer
    Public intBBTKtmrUploadProgressBar As Integer

    ' Number of times we retry to upload data
    Public intJALROTECDataUploadRetries As Integer

    ' Global declarations for TPE filename which are used at the beginning and the end of the recording session.
    Public strRecordTPEFilename As String

    ' RTL and TPE filenames
    Public strRTLFilename As String
    Public strShortRTLFilename As String
    Public strTPEFilename As String
    Public strShortTPEFilename As String

    ' Autoupload path
    Public strFolderToStoreAutoTPEFilesIn As String = ""

    ' Global declarations for Experiment Generator participant ID field
    Public strExpGenParticpantID As String = ""

    ' Used for MPM pages to count only processed lines as opposed to lines detected
    Public intRawSampleCounter As Integer

    ' Used for recording TPE filenames, TTLk files and other file streams
    Private file As System.IO.StreamWriter

    ' The temp command to JALROTEC is stored in strLastCommandSent
    Public strLastCommandSent As String

    ' Used for the new ::GSET STOP condition
    Public booGSETSTOPReceived As Boolean
    Public strGetSettings As String

    ' Used for formatting on many forms
    Public strVariable As String

    ' Used for STM modes, if a command is sent to the JALROTEC then the next OK received is ignored
    Public booSerialCommandSent As Boolean

    '----------------------------------------------------------------------------------------------------------
    ' Global Variables - used for formatting RTL Files
    '----------------------------------------------------------------------------------------------------------
    '
    ' To correct for format shifts
    Public strCurrentDescription As String = ""
    Public strCurrentLabel As String = ""

    '----------------------------------------------------------------------------------------------------------
    ' Global Variables - used to load configuration what to collect for M4300 file type only.
    '----------------------------------------------------------------------------------------------------------
    '
    ' These variables define what defaults to be written to the M4300 file. They are initially defined in this module as defaults when there are no values
    ' But they are changed by the TPET config file. These variables are used as defaults ONLY until the last run is read to confirm settings
    Public intConfigValues(132) As Integer
    Public strConfigCharacters(132) As String

    '----------------------------------------------------------------------------------------------------------
    ' Global Variables - Used for Data Capture
    '----------------------------------------------------------------------------------------------------------
    '
    ' Is the TPE file recording?
    Public booTPEFileRecording As Boolean = False

    ' Has the TPE file been stopped?
    Public booTPEFileStopped As Boolean = False

    '----------------------------------------------------------------------------------------------------------
    ' Debug window
    '----------------------------------------------------------------------------------------------------------
    '
    Public Sub Debug(ByVal strDebugMessage As String)
        ' Line breaks are removed so that each call adds exactly one line to the debug text box.
        strDebugMessage = strDebugMessage.Replace(vbCrLf, "")
        strDebugMessage = strDebugMessage.Replace(vbCr, "")
        strDebugMessage = strDebugMessage.Replace(vbLf, "")
        ' This uses the default instance of frmDebugWindow. As with any Windows Forms control, it
        ' must be touched from the UI thread.
        My.Forms.frmDebugWindow.txtDebug.AppendText(strDebugMessage & vbCrLf)
    End Sub

    Public Sub DebugClear()
        My.Forms.frmDebugWindow.txtDebug.Text = ""
        ' Refresh repaints the empty box at once, without waiting for the next message loop pass.
        My.Forms.frmDebugWindow.txtDebug.Refresh()
    End Sub

    '----------------------------------------------------------------------------------------------------------
    ' COM port functions
    '----------------------------------------------------------------------------------------------------------
    '
    Public Sub OpenCOMPort()
        ' These wrappers pass straight to the default instance of frmMain, which owns the serial
        ' port. Callers do not need a reference to the form.
        My.Forms.frmMain.OpenCOMPort()
    End Sub

    Public Sub WriteCOM(ByVal strCommand As String)
        My.Forms.frmMain.WriteCOM(strCommand)
    End Sub

    Public Sub ClearCOMPort()
        My.Forms.frmMain.ClearCOMPort()
    End Sub

    Public Sub CloseCOMPort()
        My.Forms.frmMain.CloseCOMPort()
    End Sub

    Public Sub ResetCOMPort()
        My.Forms.frmMain.ResetCOMPort()
    End Sub

    ' For opening a file and reading a section from it
    Public Sub FileSectionData(ByVal strFileSection As String)
        ' strFileData is cleared first, so it stays empty when no line matches. Only the first
        ' match is used.
        strFileData = ""
        Dim intCount As Integer
        Dim booFound As Boolean
        ' The search starts at 1 because ReadSettingsFile fills the cache from index 1. It stops
        ' at intFileLineCount, so entries left over from a longer, earlier file are never matched.
        For intCount = 1 To intFileLineCount
            If strFileCache(intCount) = strFileSection Then
                ' When the header is the last real line, the next entry is the stored end-of-file
                ' Nothing, and that is what strFileData receives.
                strFileData = strFileCache(intCount + 1)
                booFound = True
                Exit For
            End If
        Next
    End Sub

    ' For reading a settings file
    Public Sub ReadSettingsFile(ByVal strFileName As String)
        ' Lines are stored from index 1 upward. The Nothing returned at end of file is stored too,
        ' so intFileLineCount ends one higher than the real line count. A 3-line file gives a
        ' count of 4, and entry 4 is Nothing.
        Dim objReader As New System.IO.StreamReader(strFileName)
        Try
        intFileLineCount = 0
        Dim strLine As String = objReader.ReadLine()
        intFileLineCount += 1
        strFileCache(intFileLineCount) = strLine
        Do While strLine IsNot Nothing
            strLine = objReader.ReadLine()
            ' strFileCache has slots 0 to 1000, and the trailing Nothing takes one of them. A file
            ' with 1000 or more lines therefore runs past the array and raises
            ' IndexOutOfRangeException.
            intFileLineCount += 1
            strFileCache(intFileLineCount) = strLine
        Loop
        ' The reader is closed whether reading finishes normally or raises an exception.
        Finally
        objReader.Close()
        objReader.Dispose()
        End Try
    End Sub

    ' Gets and sets the description values for a label - RTL mode
    Public Function GetLabelDescription(ByVal strCurrentLabel As String) As Object
        Dim intCount As Integer
        ' Only slots 1 to 48 of the 65-slot arrays are searched. Labels are matched against
        ' strConfigLabels, but the description is read from strRTLDescriptions at the same index.
        For intCount = 1 To 48
            If strCurrentLabel = strConfigLabels(intCount) Then
                strCurrentDescription = strRTLDescriptions(intCount)
                Exit For
            End If
        Next
        ' When no label matches, the value left by an earlier match or assignment is returned
        ' unchanged.
        Return strCurrentDescription
    End Function

    ''' <summary>
    ''' The parameters are Object, so the comparison below is done at run time. When no label in
    ''' slots 1 to 48 matches, nothing is stored. Only the first matching slot is updated.
    ''' </summary>
    Public Sub SetLabelDescription(ByVal strCurrentLabel As Object, ByVal strCurrentDescription As Object)
        Dim intCount As Integer
        For intCount = 1 To 48
            If strCurrentLabel = strConfigLabels(intCount) Then
                strRTLDescriptions(intCount) = CStr(strCurrentDescription)
                Exit For
            End If
        Next
    End Sub

    ' LoadConfigSettings - Used to load the settings on open and then when a matching JALROTEC is found set config file settings.
    Public Sub LoadConfigSettings_mJALROTEC()
    End Sub

    ' Opens a document or web address with the machine's viewer. Mono hands neither to the desktop's
    ' opener, so on Linux xdg-open gets it, with the path's backslashes made /.
    Public Sub OpenDocument(ByVal strFile As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & strFile.Replace("\", "/") & """")
        Else
            Process.Start(strFile)
        End If
    End Sub

    ' Before and after data collection wait function
    Public Sub Wait(ByVal interval As Integer)
        ' The wait is measured with a Stopwatch in milliseconds. A zero or negative interval
        ' returns at once.
        Dim sw As New Stopwatch
        sw.Start()
        Do While sw.ElapsedMilliseconds < interval
            ' DoEvents keeps the window painting and handling input while waiting. Timer ticks and
            ' clicks can therefore run other code before Wait returns.
            Application.DoEvents()
        Loop
        sw.Stop()
    End Sub

    ' Clears the variables of the last capture and restores the configured descriptions
    Public Sub Clear_Variables()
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
        strShortDSCARFilename = ""
        strDSCARFilename = ""
        strShortEGFilename = ""
        strEGFilename = ""
        strRTLKeypad8Description = strConfigKeypad8Description
        strRTLKeypad7Description = strConfigKeypad7Description
        strRTLKeypad6Description = strConfigKeypad6Description
        strRTLKeypad5Description = strConfigKeypad5Description
        strRTLKeypad4Description = strConfigKeypad4Description
        strRTLKeypad3Description = strConfigKeypad3Description
        strRTLKeypad2Description = strConfigKeypad2Description
        strRTLKeypad1Description = strConfigKeypad1Description
        strRTLAudioRDescription = strConfigAudioRDescription
        strRTLAudioLDescription = strConfigAudioLDescription
        strRTLOpto4Description = strConfigOpto4Description
        strRTLOpto3Description = strConfigOpto3Description
        strRTLOpto2Description = strConfigOpto2Description
        strRTLOpto1Description = strConfigOpto1Description
        strRTLAudIn2Description = strConfigAudIn2Description
        strRTLAudIn1Description = strConfigAudIn1Description
        strRTLTTLfin8Description = strConfigTTLfin8Description
        strRTLTTLfin7Description = strConfigTTLfin7Description
        strRTLTTLfin6Description = strConfigTTLfin6Description
        strRTLTTLfin5Description = strConfigTTLfin5Description
        strRTLTTLfin4Description = strConfigTTLfin4Description
        strRTLTTLfin3Description = strConfigTTLfin3Description
        strRTLTTLfin2Description = strConfigTTLfin2Description
        strRTLTTLfin1Description = strConfigTTLfin1Description
        strRTLTTLrin24Description = strConfigTTLrin24Description
        strRTLTTLrin23Description = strConfigTTLrin23Description
        strRTLTTLrin22Description = strConfigTTLrin22Description
        strRTLTTLrin21Description = strConfigTTLrin21Description
        strRTLTTLrin20Description = strConfigTTLrin20Description
        strRTLTTLrin19Description = strConfigTTLrin19Description
        strRTLTTLrin18Description = strConfigTTLrin18Description
        strRTLTTLrin17Description = strConfigTTLrin17Description
        strRTLTTLrin16Description = strConfigTTLrin16Description
        strRTLTTLrin15Description = strConfigTTLrin15Description
        strRTLTTLrin14Description = strConfigTTLrin14Description
        strRTLTTLrin13Description = strConfigTTLrin13Description
        strRTLTTLrin12Description = strConfigTTLrin12Description
        strRTLTTLrin11Description = strConfigTTLrin11Description
        strRTLTTLrin10Description = strConfigTTLrin10Description
        strRTLTTLrin9Description = strConfigTTLrin9Description
        strRTLTTLrin8Description = strConfigTTLrin8Description
        strRTLTTLrin7Description = strConfigTTLrin7Description
        strRTLTTLrin6Description = strConfigTTLrin6Description
        strRTLTTLrin5Description = strConfigTTLrin5Description
        strRTLTTLrin4Description = strConfigTTLrin4Description
        strRTLTTLrin3Description = strConfigTTLrin3Description
        strRTLTTLrin2Description = strConfigTTLrin2Description
        strRTLTTLrin1Description = strConfigTTLrin1Description
    End Sub

    '----------------------------------------------------------------------------------------------------------
    ' Printing global variables
    '----------------------------------------------------------------------------------------------------------
    Public Class TextPrint
        Inherits System.Drawing.Printing.PrintDocument
        ''' <summary>
        ''' intPrintPosition carries the number of characters already printed from one OnPrintPage
        ''' call to the next. It is 0 before the first page and after the last page.
        ''' </summary>
        Private fntPrintFont As Font
        Private strText As String
        Private intPrintPosition As Integer
        ''' <summary>
        ''' The font is not set here. OnBeginPrint supplies Times New Roman 12 if none has been set
        ''' by then.
        ''' </summary>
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
        ''' This runs once per print job, before the first OnPrintPage call, so the font is in place
        ''' for every page.
        ''' </summary>
        Protected Overrides Sub OnBeginPrint(ByVal ev As System.Drawing.Printing.PrintEventArgs)
            ' Call the MyBase.OnBeginPrint Method
            MyBase.OnBeginPrint(ev)
            ' The default font is created only when none was set through the Font property before
            ' printing started. A font set by the caller is kept.
            If fntPrintFont Is Nothing Then fntPrintFont = New Font("Times New Roman", 12)
        End Sub

        ''' <summary>
        ''' Set this before calling Print to replace the default font. The line height used for
        ''' paging comes from this font.
        ''' </summary>
        Public Property Font() As System.Drawing.Font
            Get
                Return fntPrintFont
            End Get
            Set(ByVal Value As System.Drawing.Font)
                fntPrintFont = Value
            End Set
        End Property
        Protected Overrides Sub OnPrintPage(ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(ev)
            Dim intchars, intLinesPerPage, intLinesFilled, intXPos, intYPos, intHeight, intWidth As Integer
            Dim myStringFormat As StringFormat
            Dim rectPrintingArea As RectangleF
            Dim intaX As Integer
            With DefaultPageSettings
                ' PaperSize and Margins are in hundredths of an inch. The printable area is the
                ' paper size minus the margins on each side.
                intHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                intWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                intXPos = .Margins.Left
                intYPos = .Margins.Top
            End With
            ' PaperSize is always given in portrait orientation, so in landscape the usable width
            ' and height are swapped. For example, 850 x 1100 paper with 100 margins gives 650 x
            ' 900, which becomes 900 x 650. The margins themselves are not swapped.
            If DefaultPageSettings.Landscape Then
                intaX = intHeight
                intHeight = intWidth
                intWidth = intaX
            End If
            intLinesPerPage = CInt(intHeight / Font.Height)
            rectPrintingArea = New RectangleF(intXPos, intYPos, intWidth, intHeight)
            myStringFormat = New StringFormat(StringFormatFlags.LineLimit)
            ' Mid is 1-based, so the first unprinted character is at intPrintPosition + 1.
            ' With StringFormatFlags.LineLimit, intchars counts only the
            ' characters on lines that fit whole in the area, so a line cut off at the bottom
            ' starts the next page.
            ev.Graphics.MeasureString(Mid(strText, intPrintPosition + 1), Font, New SizeF(intWidth, intHeight), myStringFormat, intchars, intLinesFilled)
            ' This draws the same substring with the same font, area and format that were just
            ' measured, so it renders the characters counted in intchars.
            ev.Graphics.DrawString(Mid(strText, intPrintPosition + 1), Font, Brushes.Black, rectPrintingArea, myStringFormat)
            ' The position grows by the characters that fit on this page. For example, 1800
            ' characters at about 700 per page gives positions 700, 1400 and 2100, so three pages
            ' are printed.
            intPrintPosition += intchars
            ' In a single-line If, every statement after Else belongs to the Else. The reset to 0
            ' therefore happens only on the last page, which lets the same TextPrint be printed
            ' again from the start.
            If intPrintPosition < strText.Length Then ev.HasMorePages = True _
            Else ev.HasMorePages = False : intPrintPosition = 0
        End Sub
        '######################################
        'UpgradeZeros - used for printing class
        '######################################
        ''' <summary>
        ''' Supplies a start position for string searches and thus removes a zero.
        ''' </summary>
        Public Function UpgradeZeros(ByVal Input As Integer) As Integer
            ' Only 0 is changed. Any other value, negative ones included, is returned as it is.
            If Input = 0 Then Return 1

            Return Input
        End Function
    End Class

End Module
