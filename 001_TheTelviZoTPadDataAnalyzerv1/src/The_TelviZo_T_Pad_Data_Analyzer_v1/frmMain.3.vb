' Handles the main window's file, export, tool and module commands. These cover starting a new or
' closed session, saving, printing, exporting the scope plot and the three spreadsheets, and
' opening the hardware module dialogs. NewOrClose is the shared reset path: it restores menu ticks
' from the config values, rebuilds the raw-data and analysis layouts when the interface type
' differs from the startup one, then empties the raw, TTL and analysis sheets, the scope, the
' notes and the file names. The three tab exports follow one pattern: choose a folder beside the
' loaded RTL file, write one tab-separated header line, then one line per sheet row. Slow steps
' are bracketed by status-bar text that is forced to repaint with Invalidate and DoEvents.
Imports System.IO

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Puts the main window and its child forms back into an empty-session state; New and Close
    ''' both use it. Menu state comes first, then the optional config reload and interface check,
    ''' and the sheets, scope, notes and file names are cleared last.
    ''' </summary>
    Sub NewOrClose()

        ' The caption is rebuilt each time so it carries intPCDate even after a file name was
        ' shown there.
        Me.Text = "T-Pad Data Analyzer (" & intPCDate & ")"

        ' Save is re-enabled and its caption restored so a fresh session starts from the default
        ' menu state.
        SaveToolStripMenuItem.Text = "&Save"
        SaveToolStripMenuItem.Enabled = True
        SaveToolStripButton.Enabled = True

        EventGenerationEGToolStripMenuItem.Enabled = True
        DigitalStimulusCaptureAndResponseDSCARToolStripMenuItem.Enabled = True
        EventGenerationPulseTrainEGPTToolStripMenuItem.Enabled = True

        DigitalStimulusCaptureDSCToolStripMenuItem.Enabled = True
        EventGenerationPulseTrainEGPTToolStripMenuItem.Enabled = True
        DigitalStimulusResponseEchoDSREToolStripMenuItem.Enabled = True

        ' The "all optos" tick is cleared first and set again only when all four per-opto flags
        ' are true. If opto 3 is configured off, it stays unticked while optos 1, 2 and 4 show
        ' their own ticks. The booOptoNCorrectionOn flags copy the same config values, so
        ' correction state always matches the menu.
        RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = False
        BlockOpto1ToolStripMenuItem.Checked = intConfigOpto1RefreshBlock
        BlockOpto2ToolStripMenuItem.Checked = intConfigOpto2RefreshBlock
        BlockOpto3ToolStripMenuItem.Checked = intConfigOpto3RefreshBlock
        BlockOpto4ToolStripMenuItem.Checked = intConfigOpto4RefreshBlock
        booOpto1CorrectionOn = intConfigOpto1RefreshBlock
        booOpto2CorrectionOn = intConfigOpto2RefreshBlock
        booOpto3CorrectionOn = intConfigOpto3RefreshBlock
        booOpto4CorrectionOn = intConfigOpto4RefreshBlock
        If (booOpto1CorrectionOn And booOpto2CorrectionOn And booOpto3CorrectionOn And booOpto4CorrectionOn) Then
            RefreshesBlockedOnAllOptosToolStripMenuItem.Checked = True
        End If

        ' Same rule for the microphones: "both mics" is ticked only when mic 1 and mic 2
        ' correction are both on.
        Mic1ToolStripMenuItem.Checked = intConfigAudio1Correction
        Mic2ToolStripMenuItem.Checked = intConfigAudio2Correction
        booAudio1CorrectionOn = intConfigAudio1Correction
        booAudio2CorrectionOn = intConfigAudio2Correction
        BothMicsToolStripMenuItem.Checked = False
        If (booAudio1CorrectionOn And booAudio2CorrectionOn) Then
            BothMicsToolStripMenuItem.Checked = True
        End If

        SaveAsToolStripMenuItem.Text = "Save As..."


        ' This test reads strJALROTECMode before it is overwritten below. The config reload
        ' therefore depends on the mode of the session being closed, not the startup mode.
        If strJALROTECMode = "mBBTKv2" Then
            LoadConfigSettings_mJALROTEC()
        End If

        ' Check if interface type has changed 

        If strLastIterfaceType <> strStartupJALROTECMode Then

            ' All three are set together so that a later CheckInterfaceType call finds nothing
            ' changed and does not rebuild a second time.
            strJALROTECMode = strStartupJALROTECMode
            strLastIterfaceType = strJALROTECMode
            strInterfaceType = strJALROTECMode

            ' Show interfaces for JALROTEC type
            frmRawData.Show_Interface_For_BBTK_Type()

            ' Clear raw data spreadsheet 
            frmRawData.fpRawData.Sheets(0).RowCount = 1
            ' Setting RowCount to 1 and then clearing that range leaves each sheet with a single
            ' empty row instead of no rows.
            frmRawData.fpRawData.Sheets(0).ClearRange(0, 0, frmRawData.fpRawData.Sheets(0).RowCount, frmRawData.fpRawData.Sheets(0).ColumnCount, True)

            ' Clear TTL raw data spreadsheet 

            frmRawData.fpRawDataTTL.Sheets(0).RowCount = 1
            frmRawData.fpRawDataTTL.Sheets(0).ClearRange(0, 0, frmRawData.fpRawDataTTL.Sheets(0).RowCount, frmRawData.fpRawDataTTL.Sheets(0).ColumnCount, True)

            ' Clear analysis spreadsheet 
            frmAnalysis.fpLineByLine.Sheets(0).RowCount = 1
            ' The analysis sheet is cleared before Prepare_Analysis_Spreadsheet runs, so the new
            ' layout is laid over an empty sheet.
            frmAnalysis.fpLineByLine.Sheets(0).ClearRange(0, 0, frmAnalysis.fpLineByLine.Sheets(0).RowCount, frmAnalysis.fpLineByLine.Sheets(0).ColumnCount, True)

            ' Prepare analysis spreadsheet 
            frmAnalysis.Prepare_Analysis_Spreadsheet()


        Else


            ' Clear raw data spreadsheet 
            frmRawData.fpRawData.Sheets(0).RowCount = 1
            ' When the interface type is unchanged, the sheets are only emptied and their existing
            ' layouts are kept.
            frmRawData.fpRawData.Sheets(0).ClearRange(0, 0, frmRawData.fpRawData.Sheets(0).RowCount, frmRawData.fpRawData.Sheets(0).ColumnCount, True)

            ' Clear TTL raw data spreadsheet 
            frmRawData.fpRawDataTTL.Sheets(0).RowCount = 1
            frmRawData.fpRawDataTTL.Sheets(0).ClearRange(0, 0, frmRawData.fpRawDataTTL.Sheets(0).RowCount, frmRawData.fpRawDataTTL.Sheets(0).ColumnCount, True)

            ' Clear analysis spreadsheet 
            frmAnalysis.fpLineByLine.Sheets(0).RowCount = 1
            frmAnalysis.fpLineByLine.Sheets(0).ClearRange(0, 0, frmAnalysis.fpLineByLine.Sheets(0).RowCount, frmAnalysis.fpLineByLine.Sheets(0).ColumnCount, True)


        End If

        ' Clear the oscilloscope 
        frmScopeNEW.ScatterGraph.ClearData()
        ' Clearing the scatter data alone would keep the axis ranges of the old recording, so the
        ' X range and Y axis are reset as well.
        frmScopeNEW.Reset_X_Range()
        frmScopeNEW.Format_Y_axis()

        ' Clear RTL path 
        txtSourceRawData.Text = ""

        ' Reset variables 
        strShortRTLFilename = ""
        ' With both names empty, the export dialogs below fall back to the My Documents folder.
        strRTLFilename = ""
        ' Clear_Variables runs after the file names are cleared, together with the rest of the
        ' session reset.
        Clear_Variables()

        ' Clear notes 
        frmNotes.txtNotes.Text = ""

        ' Clear oscilloscope statistics 
        frmScopeNEW.lstRTLStatistics.Items.Clear()

        ' Remove oscilloscope cursors 
        frmScopeNEW.CursorToolStripMenuItem.Checked = False
        ' All three scope cursors (items 0, 1 and 2) are hidden, along with the cursor and
        ' measurement labels on this form. The scope's Cursor menu item is unticked so that it
        ' agrees with the hidden cursors.
        frmScopeNEW.ScatterGraph.Cursors.Item(0).Visible = False
        Me.lblCursorA.Visible = False
        Me.lblCursorB.Visible = False
        Me.lblMeasure.Visible = False
        Me.lblKey.Visible = False
        frmScopeNEW.ScatterGraph.Cursors.Item(1).Visible = False
        frmScopeNEW.ScatterGraph.Cursors.Item(2).Visible = False

    End Sub

    ''' <summary>
    ''' Rebuilds the raw-data interface and the analysis layout only when the current mode differs
    ''' from the last one applied, and clears no data. Recording the mode afterwards makes repeated
    ''' calls do nothing until the mode changes again.
    ''' </summary>
    Sub CheckInterfaceType()

        ' Check if interface type has changed 

        If strLastIterfaceType <> strJALROTECMode Then

            ' Show interfaces for JALROTEC type
            frmRawData.Show_Interface_For_BBTK_Type()

            ' Prepare analysis spreadsheet 
            frmAnalysis.Prepare_Analysis_Spreadsheet()

            strLastIterfaceType = strJALROTECMode

        End If

    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewOrClose()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        NewOrClose()
    End Sub

    ''' <summary>
    ''' Close has no separate step of its own; it performs the same reset as New.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        NewOrClose()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveRTLFile()
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        SaveRTLFile()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' Printing sends the text of the raw-data text box, not the spreadsheet contents, in an
        ' 8-point font.
        Dim PrintInstance As New TextPrint(frmRawData.txtRawData.Text)
        PrintInstance.Font = New Font("Tahoma", 8)
        PrintInstance.Print()
    End Sub

    Private Sub CopyOscilloscpePlotToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyOscilloscpePlotToClipboardToolStripMenuItem.Click
        ' Export to clipboard in .NET format...
        lblStatusBarText.Text = "Copying to clipboard..."
        ' Invalidate followed by DoEvents lets the label repaint before ToClipboard holds the UI
        ' thread.
        lblStatusBarText.Invalidate()
        Application.DoEvents()
        frmScopeNEW.ScatterGraph.ToClipboard()
        lblStatusBarText.Text = "Ready"
        lblStatusBarText.Invalidate()
        Application.DoEvents()

    End Sub

    Private Sub ExportOscilloscopePlotToImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportOscilloscopePlotToImageToolStripMenuItem.Click
        ExportScopeToPNG()
    End Sub

    ''' <summary>
    ''' Saves the scope plot as a PNG file. The dialog starts in the folder of the loaded RTL file,
    ''' or in My Documents when no file is loaded.
    ''' </summary>
    Sub ExportScopeToPNG()
        ' Save image file to disk...
        Dim fileBrowser As New SaveFileDialog
        If Len(strRTLFilename) < 1 Then
            fileBrowser.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Else
            ' The folder is the full path with the short name cut off its end. For
            ' "C:\Data\run1.rtl" (16 characters) and "run1.rtl" (8 characters), Left keeps 8
            ' characters, giving "C:\Data\".
            fileBrowser.InitialDirectory = Strings.Left(strRTLFilename, Len(strRTLFilename) - Len(strShortRTLFilename))
        End If
        fileBrowser.Filter = "Image Files (*.png)|*.png|All Files (*.*)|*.*"
        If (fileBrowser.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            Dim strFilename As String = fileBrowser.FileName
            ' ToFile is always given the Png image type, so the file holds PNG data even when "All
            ' Files" is chosen and another extension is typed.
            frmScopeNEW.ScatterGraph.ToFile(strFilename, NationalInstruments.UI.ImageType.Png)
        End If

    End Sub

    ''' <summary>
    ''' Writes the raw-data sheet as tab-separated text, using columns 0 to 23 (24 fields per line).
    ''' It reads through frmRawData.fpRawData.
    ''' </summary>
    Sub ExportRawDataToTabFile()

        Dim intCol As Integer
        Dim intRow As Integer
        Dim intLastRow As Integer

        ' Export raw data in tab delimited text format for transfer to other applications (e.g. Excel)
        Dim strFilename As String
        Dim strText As String
        Dim fileBrowser As New SaveFileDialog
        If Len(strRTLFilename) < 1 Then
            fileBrowser.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Else
            fileBrowser.InitialDirectory = Strings.Left(strRTLFilename, Len(strRTLFilename) - Len(strShortRTLFilename))
        End If
        fileBrowser.Filter = "Tab Delimited Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If (fileBrowser.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            strFilename = fileBrowser.FileName
            lblStatusBarText.Text = "Exporting..."
            lblStatusBarText.Invalidate()
            Application.DoEvents()
            Dim strHeaderText As String
            ' FileMode.Create replaces any existing file of the same name rather than appending to
            ' it.
            Dim fsStream As New FileStream(strFilename, FileMode.Create, FileAccess.Write)
            Dim swStreamWriter As New StreamWriter(fsStream)
            intLastRow = frmRawData.sprRawData.RowCount - 2

            ' Prepare and export column headers 
            Dim strHeader As String
            strHeaderText = ""
            ' A tab is added only between columns, so each line has 24 fields separated by 23 tabs
            ' and no trailing tab.
            For intCol = 0 To 23
                strHeader = frmRawData.fpRawData.Sheets(0).ColumnHeader.Cells(0, intCol).Text
                strHeaderText = strHeaderText & strHeader
                If intCol < 23 Then strHeaderText = strHeaderText & Chr(9)
            Next intCol
            ' Header captions can span two lines. Their CR/LF pairs become spaces so the header
            ' stays on a single text line and the columns line up with the data below.
            strHeaderText = Replace(strHeaderText, vbCrLf, " ")
            swStreamWriter.WriteLine(strHeaderText)

            ' Write out rows 
            For intRow = 0 To frmRawData.fpRawData.Sheets(0).RowCount - 1
                ' Write Cells 
                strText = ""
                ' Every sheet row is written, including empty ones, and each cell value is trimmed
                ' before joining. An empty row therefore comes out as 23 tabs.
                For intCol = 0 To 23
                    strHeader = CStr(frmRawData.fpRawData.Sheets(0).Cells(intRow, intCol).Value)
                    strText = strText & Trim(strHeader)
                    If intCol < 23 Then strText = strText & Chr(9)
                Next intCol
                swStreamWriter.WriteLine(strText)
            Next intRow

            ' Tidy up
            swStreamWriter.Close()
            ' The writer is closed first so its buffered text is flushed into the file stream
            ' before the stream itself is closed.
            fsStream.Close()
            lblStatusBarText.Text = "Ready"
            lblStatusBarText.Invalidate()
            Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Same export as the raw-data one, but from the TTL sheet with 20 columns (0 to 19), so each
    ''' line has 19 tabs.
    ''' </summary>
    Sub ExportRawTTLDataToTabFile()

        Dim intCol As Integer
        Dim intRow As Integer
        Dim intLastRow As Integer

        ' Export raw data in tab delimited text format for transfer to other applications (e.g. Excel)
        Dim strFilename As String
        Dim strText As String
        Dim fileBrowser As New SaveFileDialog
        If Len(strRTLFilename) < 1 Then
            fileBrowser.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Else
            fileBrowser.InitialDirectory = Strings.Left(strRTLFilename, Len(strRTLFilename) - Len(strShortRTLFilename))
        End If
        fileBrowser.Filter = "Tab Delimited Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If (fileBrowser.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            strFilename = fileBrowser.FileName
            lblStatusBarText.Text = "Exporting..."
            lblStatusBarText.Invalidate()
            Application.DoEvents()
            Dim strHeaderText As String
            Dim fsStream As New FileStream(strFilename, FileMode.Create, FileAccess.Write)
            Dim swStreamWriter As New StreamWriter(fsStream)
            intLastRow = frmRawData.sprRawDataTTL.RowCount - 2

            ' Prepare and export column headers 
            Dim strHeader As String
            strHeaderText = ""
            For intCol = 0 To 19
                strHeader = frmRawData.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, intCol).Text
                strHeaderText = strHeaderText & strHeader
                If intCol < 19 Then strHeaderText = strHeaderText & Chr(9)
            Next intCol
            strHeaderText = Replace(strHeaderText, vbCrLf, " ")
            swStreamWriter.WriteLine(strHeaderText)

            ' Write out rows 
            For intRow = 0 To frmRawData.fpRawDataTTL.Sheets(0).RowCount - 1
                ' Write Cells 
                strText = ""
                For intCol = 0 To 19
                    strHeader = CStr(frmRawData.fpRawDataTTL.Sheets(0).Cells(intRow, intCol).Value)
                    strText = strText & Trim(strHeader)
                    If intCol < 19 Then strText = strText & Chr(9)
                Next intCol
                swStreamWriter.WriteLine(strText)
            Next intRow

            ' Tidy up
            swStreamWriter.Close()
            fsStream.Close()
            lblStatusBarText.Text = "Ready"
            lblStatusBarText.Invalidate()
            Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Same export pattern applied to the line-by-line analysis sheet, which has 108 columns (0 to
    ''' 107).
    ''' </summary>
    Sub ExportAnalysisToTabFile()

        Dim intCol As Integer
        Dim intRow As Integer
        Dim intLastRow As Integer

        ' Export analysis in tab delimited text format for transfer to other applications (e.g. Excel)
        Dim strFilename As String
        Dim strText As String
        Dim fileBrowser As New SaveFileDialog
        If Len(strRTLFilename) < 1 Then
            fileBrowser.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Else
            fileBrowser.InitialDirectory = Strings.Left(strRTLFilename, Len(strRTLFilename) - Len(strShortRTLFilename))
        End If
        fileBrowser.Filter = "Tab Delimited Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If (fileBrowser.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            strFilename = fileBrowser.FileName
            lblStatusBarText.Text = "Exporting..."
            lblStatusBarText.Invalidate()
            Application.DoEvents()
            Dim strHeaderText As String
            Dim fsStream As New FileStream(strFilename, FileMode.Create, FileAccess.Write)
            Dim swStreamWriter As New StreamWriter(fsStream)
            intLastRow = frmAnalysis.sprLineByLine.RowCount - 2

            ' Prepare and export column headers 
            Dim strHeader As String
            strHeaderText = ""
            ' All 108 header captions are joined, with the line breaks replaced afterwards, into
            ' one tab-separated header line.
            For intCol = 0 To 107
                strHeader = frmAnalysis.fpLineByLine.Sheets(0).ColumnHeader.Cells(0, intCol).Text
                strHeaderText = strHeaderText & strHeader
                If intCol < 107 Then strHeaderText = strHeaderText & Chr(9)
            Next intCol
            strHeaderText = Replace(strHeaderText, vbCrLf, " ")
            swStreamWriter.WriteLine(strHeaderText)

            ' Write out rows 
            For intRow = 0 To frmAnalysis.fpLineByLine.Sheets(0).RowCount - 1
                ' Write Cells 
                strText = ""
                ' Each analysis row produces exactly 108 fields, whatever the cells hold, so every
                ' output line has the same number of columns.
                For intCol = 0 To 107
                    strHeader = CStr(frmAnalysis.fpLineByLine.Sheets(0).Cells(intRow, intCol).Value)
                    strText = strText & Trim(strHeader)
                    If intCol < 107 Then strText = strText & Chr(9)
                Next intCol
                swStreamWriter.WriteLine(strText)
            Next intRow

            ' Tidy up
            swStreamWriter.Close()
            fsStream.Close()
            lblStatusBarText.Text = "Ready"
            lblStatusBarText.Invalidate()
            Application.DoEvents()
        End If

    End Sub

    Private Sub ExportRawDataToTABFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportRawDataToTABFileToolStripMenuItem.Click
        ExportRawDataToTabFile()
    End Sub

    Private Sub ExportLineByLineAnalysisToTABFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportLineByLineAnalysisToTABFileToolStripMenuItem.Click
        ExportAnalysisToTabFile()
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        frmOptions.ShowDialog()
    End Sub

    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        ' The Help toolbar button opens the opto auto-adjust dialog, not a help page.
        frmAutoAdjustOptos.ShowDialog()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub tmrSTM_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSTM.Tick

    End Sub


    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        ' Opens the web page through OpenDocument, the same route used for the local user guide.
        OpenDocument("http://www.vendor.example")

    End Sub

    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexToolStripMenuItem.Click
        ' The user guide is looked up under Documentation inside the application's startup folder.
        OpenDocument(Application.StartupPath & "\Documentation\userguide.pdf")
    End Sub

    Private Sub InputLineCheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputLineCheckToolStripMenuItem.Click
        ' The input line check command opens frmReadRotayEncoder modally.
        frmReadRotayEncoder.ShowDialog()

    End Sub

    Private Sub tbbOutputLineCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbOutputLineCheck.Click
        frmOutputLineCheck.ShowDialog()
    End Sub

    Private Sub SensorCheckUtilityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SensorCheckUtilityToolStripMenuItem.Click
        frmSensorCheck.Show()

    End Sub

    Private Sub SensorThresholdManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SensorThresholdManagerToolStripMenuItem.Click

    End Sub


    ''' <summary>
    ''' Asks the connected unit to format its internal memory, and only when
    ''' booCOMPortOrJALROTECConnected is set. The main interface is disabled and the wait cursor
    ''' shown, and this handler does not restore either.
    ''' </summary>
    Private Sub FormatJALROTECMemoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatJALROTECMemoryToolStripMenuItem.Click
        If booCOMPortOrJALROTECConnected Then
            lblStatusBarText.Text = "Formatting JALROTEC Internal Memory"
            Disable_Main_Interface()
            Me.Cursor = Cursors.WaitCursor
            ' The receive buffer and the received-text box are emptied before sending, so text
            ' gathered afterwards comes from this command only.
            strBuffer = ""
            rtbReceived.Text = ""
            ' The port name is read from strCOMPort at click time, so a port changed in the
            ' options takes effect here.
            comPort.PortName = strCOMPort
            comPort.Open()
            ' The command is ended with a line feed. tmrFormatCheck is enabled straight after
            ' sending, so it handles whatever comes back.
            comPort.Write("SPIF" & vbLf)
            tmrFormatCheck.Enabled = True
        End If
    End Sub

    Private Sub ResetARMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetARMToolStripMenuItem.Click
        ' The menu reset runs only when connected, whereas the Reset toolbar button calls
        ' Reset_JALROTEC without this check.
        If booCOMPortOrJALROTECConnected Then
            Reset_JALROTEC()
        End If
    End Sub

    Private Sub Reset_JALROTEC()


    End Sub

    Private Sub DEBUGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DEBUGToolStripMenuItem.Click
        frmDebug.ShowDialog()

    End Sub

    ''' <summary>
    ''' DisableModuleButtons is passed a module tag before the dialog opens. ShowDialog then blocks
    ''' this form until the dialog closes.
    ''' </summary>
    Private Sub DigitalStimulusCaptureDSCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DigitalStimulusCaptureDSCToolStripMenuItem.Click
        DisableModuleButtons("DSC")
        frmTestCode.ShowDialog()
    End Sub

    Private Sub EventGenerationEGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EventGenerationEGToolStripMenuItem.Click
        DisableModuleButtons("EG")
        frmEG.ShowDialog()
    End Sub

    ''' <summary>
    ''' The menu opens the DSCAR form modelessly with Show, so the main window stays usable. The
    ''' DSCAR toolbar button opens the same form modally instead.
    ''' </summary>
    Private Sub DigitalStimulusCaptureAndResponseDSCARToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DigitalStimulusCaptureAndResponseDSCARToolStripMenuItem.Click
        DisableModuleButtons("DSCAR")
        frmDSCAR.Show()
    End Sub

    Private Sub EventGenerationPulseTrainEGPTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EventGenerationPulseTrainEGPTToolStripMenuItem.Click
        DisableModuleButtons("EGPT")
        frmEGPluseTrain.ShowDialog()
    End Sub

    Private Sub DigitalStimulusResponseEchoDSREToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DigitalStimulusResponseEchoDSREToolStripMenuItem.Click
        DisableModuleButtons("DSRE")
        frmDSResponseEcho.ShowDialog()
    End Sub

    Private Sub CloseToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        NewOrClose()
    End Sub

    ''' <summary>
    ''' One handler serves both the Save As toolbar button and the Save As menu item.
    ''' </summary>
    Private Sub SaveAsToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripButton.Click, SaveAsToolStripMenuItem.Click
        SaveAsRTLFile()
    End Sub

    Private Sub OptionsToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripButton.Click
        frmOptions.ShowDialog()
    End Sub

    Private Sub DSCToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DSCToolStripButton.Click
        DisableModuleButtons("DSC")
        frmTestCode.ShowDialog()
    End Sub

    Private Sub EGToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EGToolStripButton.Click
        DisableModuleButtons("EG")
        frmEG.ShowDialog()
    End Sub

    Private Sub DSCARToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DSCARToolStripButton.Click
        DisableModuleButtons("DSCAR")
        frmDSCAR.ShowDialog()
    End Sub

    Private Sub EGPTToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EGPTToolStripButton.Click
        DisableModuleButtons("EGPT")
        frmEGPluseTrain.ShowDialog()
    End Sub

    Private Sub DSREToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DSREToolStripButton.Click
        DisableModuleButtons("DSRE")
        frmDSResponseEcho.ShowDialog()
    End Sub

    Private Sub SCUToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SCUToolStripButton.Click
        ' Show followed by Focus brings the sensor check window to the front even when it is
        ' already open behind this one.
        frmSensorCheck.Show()
        frmSensorCheck.Focus()
    End Sub

    Private Sub STMToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles STMToolStripButton.Click

    End Sub

    Private Sub ResetToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetToolStripButton.Click
        Reset_JALROTEC()
    End Sub

    Private Sub DebugToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebugToolStripButton.Click
        frmDebug.ShowDialog()
    End Sub

    Private Sub ProofToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProofToolStripButton.Click
        ' The Proof toolbar button opens frmTimeLockMDI modelessly, while the proof repository
        ' menu item opens frmProof modally.
        frmTimeLockMDI.Show()
    End Sub

    Private Sub SelfCertifyWithTheProofRepositoryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelfCertifyWithTheProofRepositoryToolStripMenuItem1.Click
        frmProof.ShowDialog()
    End Sub

    Private Sub ShowMeHowToUseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowMeHowToUseToolStripMenuItem.Click
        ' Only stores the help clip name in strVideoHelpURL; nothing is opened or played here.
        strVideoHelpURL = "analyse.mp4"
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        strVideoHelpURL = "analyse.mp4"
    End Sub

End Class
End Namespace
