Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Class frmTimeLockMDI
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimeLockMDI))
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenPSURPLFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportExperimentSpreadsheetToTABToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToCSVFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportExperimentSpreadsheetToExcelFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyExperimentDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyPSURPLogTimelockedDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertPSLFileToTABFiletxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimelockExperimentDataToPSURPLogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultPositonsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatusBar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatusUpdate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.prgProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblRAMCPU = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrHideProgressBar = New System.Windows.Forms.Timer(Me.components)
        Me.tooToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonOpenExperimentFile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonOpenPSLFile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonTimeLock = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripGraph = New System.Windows.Forms.ToolStripButton()
        Me.cmdDebug = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.tooToolStrip.SuspendLayout()
        Me.SuspendLayout()
        'MenuStrip1
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolsToolStripMenuItem, Me.ViewToolStripMenuItem, Me.WindowToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1350, 24)
        Me.MenuStrip1.TabIndex = 334
        Me.MenuStrip1.Text = "MenuStrip1"
        'FileToolStripMenuItem
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.OpenPSURPLFileToolStripMenuItem, Me.ToolStripSeparator1, Me.ExportExperimentSpreadsheetToTABToolStripMenuItem, Me.ExportToCSVFileToolStripMenuItem, Me.ToolStripSeparator3, Me.ExportExperimentSpreadsheetToExcelFileToolStripMenuItem, Me.ExportToExcelToolStripMenuItem, Me.ToolStripSeparator6, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        'OpenToolStripMenuItem
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.OpenToolStripMenuItem.Text = "Open Experiment Data File (*.csv)"
        'OpenPSURPLFileToolStripMenuItem
        Me.OpenPSURPLFileToolStripMenuItem.Image = CType(resources.GetObject("OpenPSURPLFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenPSURPLFileToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenPSURPLFileToolStripMenuItem.Name = "OpenPSURPLFileToolStripMenuItem"
        Me.OpenPSURPLFileToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.OpenPSURPLFileToolStripMenuItem.Text = "Open T-Pad Log File (*.tpe)"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(340, 6)
        'ExportExperimentSpreadsheetToTABToolStripMenuItem
        Me.ExportExperimentSpreadsheetToTABToolStripMenuItem.Image = CType(resources.GetObject("ExportExperimentSpreadsheetToTABToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExportExperimentSpreadsheetToTABToolStripMenuItem.Name = "ExportExperimentSpreadsheetToTABToolStripMenuItem"
        Me.ExportExperimentSpreadsheetToTABToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.ExportExperimentSpreadsheetToTABToolStripMenuItem.Text = "Export Experiment Spreadsheet to TAB File (*.txt)"
        'ExportToCSVFileToolStripMenuItem
        Me.ExportToCSVFileToolStripMenuItem.Image = CType(resources.GetObject("ExportToCSVFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExportToCSVFileToolStripMenuItem.Name = "ExportToCSVFileToolStripMenuItem"
        Me.ExportToCSVFileToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.ExportToCSVFileToolStripMenuItem.Text = "Export Timelocked Spreadsheet to TAB File (*.txt)"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(340, 6)
        'ExportExperimentSpreadsheetToExcelFileToolStripMenuItem
        Me.ExportExperimentSpreadsheetToExcelFileToolStripMenuItem.Image = CType(resources.GetObject("ExportExperimentSpreadsheetToExcelFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExportExperimentSpreadsheetToExcelFileToolStripMenuItem.Name = "ExportExperimentSpreadsheetToExcelFileToolStripMenuItem"
        Me.ExportExperimentSpreadsheetToExcelFileToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.ExportExperimentSpreadsheetToExcelFileToolStripMenuItem.Text = "Export Experiment Spreadsheet to Excel File (*.xlsx)"
        'ExportToExcelToolStripMenuItem
        Me.ExportToExcelToolStripMenuItem.Image = CType(resources.GetObject("ExportToExcelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.ExportToExcelToolStripMenuItem.Text = "Export Timelocked Spreadsheet to Excel File (*.xlsx)"
        'ToolStripSeparator6
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(340, 6)
        'ExitToolStripMenuItem
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.ExitToolStripMenuItem.Text = "Close"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyExperimentDataToolStripMenuItem, Me.CopyPSURPLogTimelockedDataToolStripMenuItem, Me.CopyGraphToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(39, 20)
        Me.ToolStripMenuItem1.Text = "&Edit"
        'CopyExperimentDataToolStripMenuItem
        Me.CopyExperimentDataToolStripMenuItem.Image = CType(resources.GetObject("CopyExperimentDataToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyExperimentDataToolStripMenuItem.Name = "CopyExperimentDataToolStripMenuItem"
        Me.CopyExperimentDataToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.CopyExperimentDataToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.CopyExperimentDataToolStripMenuItem.Text = "Copy Experiment Data"
        'CopyPSURPLogTimelockedDataToolStripMenuItem
        Me.CopyPSURPLogTimelockedDataToolStripMenuItem.Image = CType(resources.GetObject("CopyPSURPLogTimelockedDataToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyPSURPLogTimelockedDataToolStripMenuItem.Name = "CopyPSURPLogTimelockedDataToolStripMenuItem"
        Me.CopyPSURPLogTimelockedDataToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.CopyPSURPLogTimelockedDataToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.CopyPSURPLogTimelockedDataToolStripMenuItem.Text = "Copy PSURP Log && Timelocked Data"
        'CopyGraphToolStripMenuItem
        Me.CopyGraphToolStripMenuItem.Image = CType(resources.GetObject("CopyGraphToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyGraphToolStripMenuItem.Name = "CopyGraphToolStripMenuItem"
        Me.CopyGraphToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.CopyGraphToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.CopyGraphToolStripMenuItem.Text = "Copy Graph"
        'ToolsToolStripMenuItem
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertPSLFileToTABFiletxtToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        'ConvertPSLFileToTABFiletxtToolStripMenuItem
        Me.ConvertPSLFileToTABFiletxtToolStripMenuItem.Image = CType(resources.GetObject("ConvertPSLFileToTABFiletxtToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConvertPSLFileToTABFiletxtToolStripMenuItem.Name = "ConvertPSLFileToTABFiletxtToolStripMenuItem"
        Me.ConvertPSLFileToTABFiletxtToolStripMenuItem.Size = New System.Drawing.Size(462, 22)
        Me.ConvertPSLFileToTABFiletxtToolStripMenuItem.Text = "Convert PSL File to TAB File (*.txt) Timelocked to Experiment Data in View "
        'ViewToolStripMenuItem
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TimelockExperimentDataToPSURPLogFileToolStripMenuItem, Me.ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        'TimelockExperimentDataToPSURPLogFileToolStripMenuItem
        Me.TimelockExperimentDataToPSURPLogFileToolStripMenuItem.Image = CType(resources.GetObject("TimelockExperimentDataToPSURPLogFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TimelockExperimentDataToPSURPLogFileToolStripMenuItem.Name = "TimelockExperimentDataToPSURPLogFileToolStripMenuItem"
        Me.TimelockExperimentDataToPSURPLogFileToolStripMenuItem.Size = New System.Drawing.Size(419, 22)
        Me.TimelockExperimentDataToPSURPLogFileToolStripMenuItem.Text = "Timelock Experiment Data to PSURP Log File"
        'ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem
        Me.ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem.Image = CType(resources.GetObject("ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem.Name = "ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem"
        Me.ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem.Size = New System.Drawing.Size(419, 22)
        Me.ButtonForceActivityPlottedAgainstPSURPLogSampleNumberToolStripMenuItem.Text = "Button Force Activity Plotted Against PSURP Log Sample Number"
        'WindowToolStripMenuItem
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem, Me.ToolStripSeparator7, Me.DefaultPositonsToolStripMenuItem})
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.WindowToolStripMenuItem.Text = "&Window"
        'CascadeToolStripMenuItem
        Me.CascadeToolStripMenuItem.Image = CType(resources.GetObject("CascadeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        'TileVerticalToolStripMenuItem
        Me.TileVerticalToolStripMenuItem.Image = CType(resources.GetObject("TileVerticalToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        'TileHorizontalToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem.Image = CType(resources.GetObject("TileHorizontalToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        'CloseAllToolStripMenuItem
        Me.CloseAllToolStripMenuItem.Image = CType(resources.GetObject("CloseAllToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        'ArrangeIconsToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem.Image = CType(resources.GetObject("ArrangeIconsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(207, 6)
        'DefaultPositonsToolStripMenuItem
        Me.DefaultPositonsToolStripMenuItem.Image = CType(resources.GetObject("DefaultPositonsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DefaultPositonsToolStripMenuItem.Name = "DefaultPositonsToolStripMenuItem"
        Me.DefaultPositonsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.DefaultPositonsToolStripMenuItem.Text = "Show At Default Positions"
        'HelpToolStripMenuItem
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        'AboutToolStripMenuItem
        Me.AboutToolStripMenuItem.Image = CType(resources.GetObject("AboutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AboutToolStripMenuItem.Text = "&About Software"
        'StatusStrip1
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatusBar, Me.lblStatusUpdate, Me.prgProgressBar, Me.lblRAMCPU})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 707)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1350, 22)
        Me.StatusStrip1.TabIndex = 335
        Me.StatusStrip1.Text = "StatusStrip1"
        'lblStatusBar
        Me.lblStatusBar.Name = "lblStatusBar"
        Me.lblStatusBar.Size = New System.Drawing.Size(42, 17)
        Me.lblStatusBar.Text = "Status:"
        'lblStatusUpdate
        Me.lblStatusUpdate.AutoSize = False
        Me.lblStatusUpdate.Name = "lblStatusUpdate"
        Me.lblStatusUpdate.Size = New System.Drawing.Size(400, 17)
        Me.lblStatusUpdate.Text = "Ready"
        Me.lblStatusUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'prgProgressBar
        Me.prgProgressBar.MarqueeAnimationSpeed = 10
        Me.prgProgressBar.Name = "prgProgressBar"
        Me.prgProgressBar.Size = New System.Drawing.Size(500, 16)
        'lblRAMCPU
        Me.lblRAMCPU.Name = "lblRAMCPU"
        Me.lblRAMCPU.Size = New System.Drawing.Size(89, 17)
        Me.lblRAMCPU.Text = "RAM: - / CPU: -"
        'tmrHideProgressBar
        Me.tmrHideProgressBar.Interval = 2000
        'tooToolStrip
        Me.tooToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonOpenExperimentFile, Me.ToolStripButtonOpenPSLFile, Me.ToolStripSeparator2, Me.ToolStripButtonTimeLock, Me.ToolStripGraph})
        Me.tooToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.tooToolStrip.Name = "tooToolStrip"
        Me.tooToolStrip.Size = New System.Drawing.Size(1350, 25)
        Me.tooToolStrip.TabIndex = 342
        Me.tooToolStrip.Text = "ToolStrip1"
        'ToolStripButtonOpenExperimentFile
        Me.ToolStripButtonOpenExperimentFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonOpenExperimentFile.Image = CType(resources.GetObject("ToolStripButtonOpenExperimentFile.Image"), System.Drawing.Image)
        Me.ToolStripButtonOpenExperimentFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonOpenExperimentFile.Name = "ToolStripButtonOpenExperimentFile"
        Me.ToolStripButtonOpenExperimentFile.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonOpenExperimentFile.ToolTipText = "Open Experiment Data File (*.csv)"
        'ToolStripButtonOpenPSLFile
        Me.ToolStripButtonOpenPSLFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonOpenPSLFile.Image = CType(resources.GetObject("ToolStripButtonOpenPSLFile.Image"), System.Drawing.Image)
        Me.ToolStripButtonOpenPSLFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonOpenPSLFile.Name = "ToolStripButtonOpenPSLFile"
        Me.ToolStripButtonOpenPSLFile.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonOpenPSLFile.ToolTipText = "Open T-Pad Log File (*.tpe)"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        'ToolStripButtonTimeLock
        Me.ToolStripButtonTimeLock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonTimeLock.Image = CType(resources.GetObject("ToolStripButtonTimeLock.Image"), System.Drawing.Image)
        Me.ToolStripButtonTimeLock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonTimeLock.Name = "ToolStripButtonTimeLock"
        Me.ToolStripButtonTimeLock.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonTimeLock.Text = "Timelock Experiment Data to T-Pad Log File"
        Me.ToolStripButtonTimeLock.ToolTipText = "Timelock Experiment Data to T-Pad Log File"
        'ToolStripGraph
        Me.ToolStripGraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripGraph.Image = CType(resources.GetObject("ToolStripGraph.Image"), System.Drawing.Image)
        Me.ToolStripGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripGraph.Name = "ToolStripGraph"
        Me.ToolStripGraph.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripGraph.Text = "Button Force Activity Plotted Against PSURP Log Sample Number"
        Me.ToolStripGraph.Visible = False
        'cmdDebug
        Me.cmdDebug.Location = New System.Drawing.Point(1275, 24)
        Me.cmdDebug.Name = "cmdDebug"
        Me.cmdDebug.Size = New System.Drawing.Size(75, 23)
        Me.cmdDebug.TabIndex = 344
        Me.cmdDebug.Text = "Debug"
        Me.cmdDebug.UseVisualStyleBackColor = True
        Me.cmdDebug.Visible = False
        'frmTimeLockMDI
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.cmdDebug)
        Me.Controls.Add(Me.tooToolStrip)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frmTimeLockMDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Timelock Experiment Data to T-Pad TPE Log File"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tooToolStrip.ResumeLayout(False)
        Me.tooToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
