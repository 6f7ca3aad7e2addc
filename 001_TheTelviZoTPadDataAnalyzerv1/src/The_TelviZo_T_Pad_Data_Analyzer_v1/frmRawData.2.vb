Option Strict Off
Option Explicit On
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmRawData
    Inherits System.Windows.Forms.Form

	Public Sub Load_Raw_Data_From_File()

		Dim i As Integer
		
		Dim sr As IO.StreamReader
		sr = New IO.StreamReader(strRTLFilename)

        Dim strFullLineFromFile As String
        Dim strLongFormatDescriptionFromFile As String
        strLongFormatDescriptionFromFile = ""
        Dim strTempNotes As String
		strTempNotes = ""
		Try

		Dim intTempArray(20) As Integer

		' Counters restart at zero so a second load overwrites from index 1 rather than appending
		' to the previous file's lines.
		intLineCounter = 0
		intLineCounterTTLe = 0
		Call frmMain.ClearSpreadsheets()
		
		frmMain.lblStatusBarText.Text = "Loading raw data"
		' Lets the status text paint before the blocking file read starts.
		Application.DoEvents()

		'LINE ONE - FILETYPE TAG
        strFullLineFromFile = sr.ReadLine

        'LINE TWO - PC CLOCK DATE
        intRTLPCDate = sr.ReadLine

        'LINE THREE - BBTK MODE
        strLastFileJALROTECMode = sr.ReadLine()
        Dim strTempModeArray() As String
        strTempModeArray = Split(strLastFileJALROTECMode, " ")
        ' Keeps the first space-separated token minus its first character, e.g. a first token
        ' "#BBTKv2ELITE" gives "BBTKv2ELITE". Only that token is used; the rest of the line is
        ' ignored.
        strLastFileJALROTECMode = Mid(strTempModeArray(0), 2, strTempModeArray(0).Length - 1)

        ' Any unrecognised model name falls back to BBTKv2PRO. Every branch sets strInterfaceType
        ' to the same value as strJALROTECMode.
        Select Case strLastFileJALROTECMode
            Case "BBTKv2ENTRY"
                strJALROTECMode = "BBTKv2ENTRY"
                strInterfaceType = strJALROTECMode
            Case "BBTKv2PRO"
                strJALROTECMode = "BBTKv2PRO"
                strInterfaceType = strJALROTECMode
            Case "BBTKv2ELITE"
                strJALROTECMode = "BBTKv2ELITE"
                strInterfaceType = strJALROTECMode
            Case "mBBTKv2"
                strJALROTECMode = "mBBTKv2"
                strInterfaceType = strJALROTECMode
            Case Else
                strJALROTECMode = "BBTKv2PRO"
                strInterfaceType = strJALROTECMode
        End Select

        ' Must run after strInterfaceType is set so the main window picks up the model read from
        ' this file.
        frmMain.CheckInterfaceType()

        'LINE FOUR - ARM CLOCK DATE
        intRTLARMDate = sr.ReadLine

        'LINE FIVE - CAPTURE DATE HEADER
        strFullLineFromFile = sr.ReadLine

        'LINE SIX - CAPTURE DATE
        strLastCaptureDate = sr.ReadLine

        'LINE SEVEN - CAPTURE TIME HEADER
        strFullLineFromFile = sr.ReadLine

        'LINE EIGHT - CAPTURE TIME
        strLastCaptureTime = sr.ReadLine

        'LINE NINE - CAPTURE RUNTIME HEADER
        strFullLineFromFile = sr.ReadLine

        'LINE TEN - CAPTURE RUNTIME
        lngLastCaptureRuntime = sr.ReadLine

        'LINE ELEVEN - CAPTURE EVENTS
        strFullLineFromFile = sr.ReadLine

        'LINE TWELVE - EVENTS DETECTED
        lngLastEventsDetected = sr.ReadLine

        'LINE THIRTEEN - CAPTURE SAMPLES
        strFullLineFromFile = sr.ReadLine

        'LINE FOURTEEN - SAMPLES TAKEN
        lngLastSamplesTaken = sr.ReadLine

        'LINE 15 - SOAK RATE HEADER
        strFullLineFromFile = sr.ReadLine

        'LINE 16 - SOAK RATE
        dblLastSoakRate = sr.ReadLine

        
        'LINE 17 - HEADER - STM AUDIO IN 1
        strFullLineFromFile = sr.ReadLine

        'LINE 18 - STM AUDIO IN 1
        intRTLSTMAudioIn1 = sr.ReadLine

        'RTLSTMAudioIn2
        'LINE 19 - HEADER - STM AUDIO IN 2
        strFullLineFromFile = sr.ReadLine

        'LINE 20 - STM AUDIO IN 2
        intRTLSTMAudioIn2 = sr.ReadLine

        'RTLSTMAudioOut1
        'LINE 21 - HEADER - STM AUDIO OUT 1
        strFullLineFromFile = sr.ReadLine

        'LINE 22 - STM AUDIO OUT 1
        intRTLSTMAudioOut1 = sr.ReadLine

        'RTLSTMAudioOut2
        'LINE 23 - HEADER - STM AUDIO OUT 2
        strFullLineFromFile = sr.ReadLine

        'LINE 24 - STM AUDIO OUT 2
        intRTLSTMAudioOut2 = sr.ReadLine

        'RTLSTMOpto1
        'LINE 25 - HEADER - STM OPTO 1
        strFullLineFromFile = sr.ReadLine

        'LINE 26 - STM OPTO 1
        intRTLSTMOpto1 = sr.ReadLine

        'RTLSTMOpto2
        'LINE 27 - HEADER - STM OPTO 2
        strFullLineFromFile = sr.ReadLine

        'LINE 28 - STM OPTO 2
        intRTLSTMOpto2 = sr.ReadLine

        'RTLSTMOpto3
        'LINE 29 - HEADER - STM OPTO 3
        strFullLineFromFile = sr.ReadLine

        'LINE 30 - STM OPTO 3
        intRTLSTMOpto3 = sr.ReadLine

        'RTLSTMOpto4
        'LINE 31 - HEADER - STM OPTO 4
        strFullLineFromFile = sr.ReadLine

        'LINE 32 - STM OPTO 4
        intRTLSTMOpto4 = sr.ReadLine

        'RTLMenuAudio1OptogateCorrection
        'LINE 33 - HEADER - OPTO 1 CORRECTION
        strFullLineFromFile = sr.ReadLine

        'LINE 34 - OPTO 1 CORRECTION
        booRTLOpto1CorrectionOn = sr.ReadLine

        'RTLMenuAudio2OptogateCorrection
        'LINE 35 - HEADER - OPTO 2 CORRECTION
        strFullLineFromFile = sr.ReadLine

        'LINE 36 - OPTO 2 CORRECTION
        booRTLOpto2CorrectionOn = sr.ReadLine

        'RTLMenuTTL1OptogateCorrection
        'LINE 37 - HEADER - OPTO 3 CORRECTION
        strFullLineFromFile = sr.ReadLine

        'LINE 38 - OPTO 3 CORRECTION
        booRTLOpto3CorrectionOn = sr.ReadLine

        'RTLMenuTTL2OptogateCorrection
        'LINE 39 - HEADER - OPTO 4 CORRECTION
        strFullLineFromFile = sr.ReadLine

        'LINE 40 - OPTO 4 CORRECTION
        booRTLOpto4CorrectionOn = sr.ReadLine

        ' Only files whose ARM date value is above 20120901 hold these two extra header/value
        ' pairs. Reading them for any other file would shift every channel label read below.
        If intRTLARMDate > 20120901 Then

            'RTLMenuKeypad1MuteCorrection

            strFullLineFromFile = sr.ReadLine
            ' With Option Strict Off the text is converted to Boolean implicitly, so "True" and
            ' "False" work but other text throws InvalidCastException.
            booRTLAudio1CorrectionOn = sr.ReadLine

            'RTLMenuKeypad2MuteCorrection
            strFullLineFromFile = sr.ReadLine

            booRTLAudio2CorrectionOn = sr.ReadLine
        End If


            'strLineLabels(0)
            strLineLabels(0) = sr.ReadLine

            'strRTLKeypad4Description
            strRTLKeypad4Description = sr.ReadLine

            'strLineLabels(1)
            strLineLabels(1) = sr.ReadLine

            'strRTLKeypad3Description
            strRTLKeypad3Description = sr.ReadLine

            'strLineLabels(2)
            strLineLabels(2) = sr.ReadLine

            'strRTLKeypad2Description
            strRTLKeypad2Description = sr.ReadLine

            'strLineLabels(3)
            strLineLabels(3) = sr.ReadLine

            'strRTLKeypad1Description
            strRTLKeypad1Description = sr.ReadLine

            'strLineLabels(4)
            strLineLabels(4) = sr.ReadLine

            'strRTLOpto4Description
            strRTLOpto4Description = sr.ReadLine

            'strLineLabels(5)
            strLineLabels(5) = sr.ReadLine

            'strRTLOpto3Description
            strRTLOpto3Description = sr.ReadLine

            'strLineLabels(6)
            strLineLabels(6) = sr.ReadLine

            'strRTLOpto2Description
            strRTLOpto2Description = sr.ReadLine

            'strLineLabels(7)
            strLineLabels(7) = sr.ReadLine

            'strRTLOpto1Description
            strRTLOpto1Description = sr.ReadLine

            'strLineLabels(8)
            strLineLabels(8) = sr.ReadLine

            'strRTLTTLIn2Description
            strRTLTTLIn2Description = sr.ReadLine

            'strLineLabels(9)
            strLineLabels(9) = sr.ReadLine

            'strRTLTTLIn1Description
            strRTLTTLIn1Description = sr.ReadLine

            'strLineLabels(10)
            strLineLabels(10) = sr.ReadLine

            'strRTLAudIn2Description
            strRTLAudIn2Description = sr.ReadLine

            'strLineLabels(11)
            strLineLabels(11) = sr.ReadLine

            'strRTLAudIn1Description
            strRTLAudIn1Description = sr.ReadLine

            'strLineLabels(12)
            strLineLabels(12) = sr.ReadLine

            'strRTLASC4Description
            strRTLASC4Description = sr.ReadLine

            'strLineLabels(13)
            strLineLabels(13) = sr.ReadLine

            'strRTLASC3Description
            strRTLASC3Description = sr.ReadLine

            'strLineLabels(14)
            strLineLabels(14) = sr.ReadLine

            'strRTLASC2Description
            strRTLASC2Description = sr.ReadLine

            'strLineLabels(15)
            strLineLabels(15) = sr.ReadLine

            'strRTLASC1Description
            strRTLASC1Description = sr.ReadLine

            'strLineLabels(16)
            strLineLabels(16) = sr.ReadLine

            'strRTLTTLOut2Description
            strRTLTTLOut2Description = sr.ReadLine

            'strLineLabels(17)
            strLineLabels(17) = sr.ReadLine

            'strRTLTTLOut1Description
            strRTLTTLOut1Description = sr.ReadLine

            'strLineLabels(18)
            strLineLabels(18) = sr.ReadLine

            'strRTLAudOut2Description
            strRTLAudOut2Description = sr.ReadLine

            'strLineLabels(19)
            strLineLabels(19) = sr.ReadLine

            'strRTLAudOut1Description
            strRTLAudOut1Description = sr.ReadLine

            'Transfer Channel descriptions from loaded string to actual labels on screen
            For para As Integer = 0 To 19
                ' Label index follows file order: strLineLabels(0) is the first label line, each
                ' followed by its description line, for 20 pairs.
                LineDescriptionsToLabels(strLineLabels(para), para)
            Next

            'Now check to see if audio input is selected and then recolour the 
            'Line labels to indicate how audio will be treated visually in the plot
            frmScopeNEW.CheckLineLabelColour()

            'Load and byspass the extended formatting descriptions
            'There were extra LF verticle tabs in some older versions that can be 
        'picked up by Excel making it look like there are more lines
        strFullLineFromFile = sr.ReadLine
        ' The line read just before this loop is only tested against "[Data]" and never added to
        ' the notes, so the first line after the labels is always dropped. Everything after it, up
        ' to "[Data]", becomes the notes.
        Do While strFullLineFromFile IsNot Nothing AndAlso strFullLineFromFile <> "[Data]"
            strFullLineFromFile = sr.ReadLine
            ' Each kept line gets vbCrLf appended.
            If strFullLineFromFile <> "[Data]" Then strLongFormatDescriptionFromFile = strLongFormatDescriptionFromFile & strFullLineFromFile & vbCrLf
        Loop
        ' The last line break is the one the save wrote after the notes, so it is taken off again
        ' and notes come back as they were saved.
        If strLongFormatDescriptionFromFile.EndsWith(vbCrLf) Then strLongFormatDescriptionFromFile = strLongFormatDescriptionFromFile.Remove(strLongFormatDescriptionFromFile.Length - 2)

        'Display the info on the notes form
        frmNotes.txtNotes.Text = strLongFormatDescriptionFromFile
		frmNotes.txtNotes.Refresh()

	
		
		'Now all of the various information has been loaded, display this info
		'on the various description forms before the dat is loaded
		frmScopeNEW.ShowStats()
		' Refresh and DoEvents let the notes and statistics repaint before the long data read
		' holds the UI thread.
		frmScopeNEW.lstRTLStatistics.Refresh()

		Application.DoEvents()

		'THE DATA HAS NOW BEEN LOADED, NOW TO READ THE REST IN
		strFullLineFromFile = sr.ReadLine
		
		' Reads one line ahead: a line is fetched before EndOfStream is tested, so the last line
		' is still pending when the loop exits.
		Do While sr.EndOfStream = False
			' Any line containing "T" goes to the TTLe table; all others go to the raw table.
			i = InStr(strFullLineFromFile, "T")
			If i = 0 Then
				' Pre-increment means index 0 of both arrays is never filled; the first stored
				' line is at 1.
				intLineCounter = intLineCounter + 1
				strRawData(intLineCounter) = strFullLineFromFile
			Else
				intLineCounterTTLe = intLineCounterTTLe + 1
				strRawDataTTLe(intLineCounterTTLe) = strFullLineFromFile
			End If
			strFullLineFromFile = sr.ReadLine
		Loop
		
		' The pending final line is already in memory, so the stream can be closed before it is
		' sorted.
		Finally
		sr.Close()
		sr.Dispose()
		End Try
		
		'Store the final line, which the loop above leaves unprocessed
		
		i = InStr(strFullLineFromFile, "T")
		' If the file ends right after "[Data]", the pending line is Nothing. InStr returns 0 for
		' it, so one empty raw line is stored and intLineCounter becomes 1.
		If i = 0 Then
			intLineCounter = intLineCounter + 1
			strRawData(intLineCounter) = strFullLineFromFile
		Else
			intLineCounterTTLe = intLineCounterTTLe + 1
			strRawDataTTLe(intLineCounterTTLe) = strFullLineFromFile
		End If

		
		' Runs only after both tables and both counters are final.
		Call Analyze_Raw_Data()
	End Sub
    ''' <summary>
    ''' Ticks exactly one model menu item and sets up the TTLe controls for strInterfaceType. Any
    ''' other value leaves the menus and grids unchanged.
    ''' </summary>
    Sub Show_Interface_For_BBTK_Type()
        'First get the relevant Check boxes set 
        If strInterfaceType = "BBTKv2ENTRY" Then
            frmMain.BBTKV2EntryToolStripMenuItem.Checked = True
            frmMain.BBTKV2EntryProToolStripMenuItem.Checked = False
            frmMain.BBTKV2EliteToolStripMenuItem.Checked = False
            frmMain.MBBTKToolStripMenuItem.Checked = False

            frmMain.CopyRawTTLeSpreadsheetToClipboardToolStripMenuItem.Enabled = False
            frmMain.ExportRawTTLeDataToTABFileToolStripMenuItem.Enabled = False

            ' The TTLe grid is hidden here. Visibility is set before Resize_Raw_Data_And_TTLe so
            ' the layout reflects it.
            Me.fpRawDataTTL.Visible = False


            Resize_Raw_Data_And_TTLe()
            Relabel_Raw_Data_For_JALROTEC_Type()

        End If

        If strInterfaceType = "BBTKv2PRO" Then
            frmMain.BBTKV2EntryToolStripMenuItem.Checked = False
            frmMain.BBTKV2EntryProToolStripMenuItem.Checked = True
            frmMain.BBTKV2EliteToolStripMenuItem.Checked = False
            frmMain.MBBTKToolStripMenuItem.Checked = False

            frmMain.CopyRawTTLeSpreadsheetToClipboardToolStripMenuItem.Enabled = False
            frmMain.ExportRawTTLeDataToTABFileToolStripMenuItem.Enabled = False

            Me.fpRawDataTTL.Visible = False


            Resize_Raw_Data_And_TTLe()
            Relabel_Raw_Data_For_JALROTEC_Type()

        End If

        If strInterfaceType = "BBTKv2ELITE" Then
            frmMain.BBTKV2EntryToolStripMenuItem.Checked = False
            frmMain.BBTKV2EntryProToolStripMenuItem.Checked = False
            frmMain.BBTKV2EliteToolStripMenuItem.Checked = True
            frmMain.MBBTKToolStripMenuItem.Checked = False

            ' Of the four models, only ELITE both enables TTLe copy/export and shows the TTLe
            ' grid.
            frmMain.CopyRawTTLeSpreadsheetToClipboardToolStripMenuItem.Enabled = True
            frmMain.ExportRawTTLeDataToTABFileToolStripMenuItem.Enabled = True

            Me.fpRawDataTTL.Visible = True


            Resize_Raw_Data_And_TTLe()
            Relabel_Raw_Data_For_JALROTEC_Type()
        End If

        If strInterfaceType = "mBBTKv2" Then
            frmMain.BBTKV2EntryToolStripMenuItem.Checked = False
            frmMain.BBTKV2EntryProToolStripMenuItem.Checked = False
            frmMain.BBTKV2EliteToolStripMenuItem.Checked = False
            frmMain.MBBTKToolStripMenuItem.Checked = True

            ' mBBTKv2 enables TTLe copy/export but keeps the TTLe grid hidden.
            frmMain.CopyRawTTLeSpreadsheetToClipboardToolStripMenuItem.Enabled = True
            frmMain.ExportRawTTLeDataToTABFileToolStripMenuItem.Enabled = True

            Me.fpRawDataTTL.Visible = False


            Resize_Raw_Data_And_TTLe()
            Relabel_Raw_Data_For_JALROTEC_Type()
        End If
        
    End Sub
End Class
End Namespace
