Namespace ValvaVik
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents GenerateAnUnlimitedNumberOfEventsWithEventGenerationPulseTrainEGPTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RespondToAnUnlimitedNumberOfEventsWithDigitalStimulusResponseEchoDSTREToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GetSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KnowWhatICanUseValdeFenForToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActiveModuleSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ActiveModuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CRTTFTCorrectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlockOpto1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlockOpto2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlockOpto3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlockOpto4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshesBlockedOnAllOptosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlushUSBBufferToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JALROTECMemoryDiagnosticCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultPositonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents rtbReceived As System.Windows.Forms.RichTextBox
    Friend WithEvents tmrRAMCheck As System.Windows.Forms.Timer
    Friend WithEvents tmrFormatCheck As System.Windows.Forms.Timer
    Friend WithEvents CopyNotesToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents wwwUpdateCheck As System.Windows.Forms.WebBrowser
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LabelJALROTECInputOutputLinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrUpdateCheck As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtARMVer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPCVer As System.Windows.Forms.TextBox
    Friend WithEvents tmrStartup As System.Windows.Forms.Timer
    Friend WithEvents SummaryReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents SummaryReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MicrophoneSmoothingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mic1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mic2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BothMicsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogicAnalyserLineWidthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlotWidth1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlotWidth2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlotWidth3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogicAnalyserBackgroundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursorThicknessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursorWidth1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursorWidth2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursorWidth3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlotBlackDefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlotWhiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PSRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
