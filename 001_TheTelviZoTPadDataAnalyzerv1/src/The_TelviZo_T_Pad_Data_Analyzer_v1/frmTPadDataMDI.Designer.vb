Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPadDataMDI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPadDataMDI))
        Me.txtPSLFilename = New System.Windows.Forms.TextBox()
        Me.ctnFlyOutMenuPSURP = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyExperimentDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.JumpToPreviousFirstKeyDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JumpToNextFirstKeyDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.JumpToPreviousAllKeysUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToNextAllKeysUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllCallHighlightsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tooToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.fpTPadData = New FarPoint.Win.Spread.FpSpread()
        Me.fpTPadData_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ctnFlyOutMenuPSURP.SuspendLayout()
        CType(Me.fpTPadData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpTPadData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPSLFilename
        '
        Me.txtPSLFilename.Location = New System.Drawing.Point(5, 705)
        Me.txtPSLFilename.Name = "txtPSLFilename"
        Me.txtPSLFilename.Size = New System.Drawing.Size(1149, 20)
        Me.txtPSLFilename.TabIndex = 232
        Me.txtPSLFilename.Visible = False
        '
        'ctnFlyOutMenuPSURP
        '
        Me.ctnFlyOutMenuPSURP.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyExperimentDataToolStripMenuItem, Me.ToolStripMenuItem34, Me.ToolStripMenuItem33, Me.ToolStripSeparator1, Me.JumpToPreviousFirstKeyDownToolStripMenuItem, Me.JumpToNextFirstKeyDownToolStripMenuItem, Me.ToolStripSeparator2, Me.JumpToPreviousAllKeysUpToolStripMenuItem, Me.GoToNextAllKeysUpToolStripMenuItem, Me.ToolStripSeparator3, Me.ClearAllCallHighlightsToolStripMenuItem})
        Me.ctnFlyOutMenuPSURP.Name = "ctnFlyOutMenu"
        Me.ctnFlyOutMenuPSURP.ShowCheckMargin = True
        Me.ctnFlyOutMenuPSURP.ShowImageMargin = False
        Me.ctnFlyOutMenuPSURP.Size = New System.Drawing.Size(308, 198)
        '
        'CopyExperimentDataToolStripMenuItem
        '
        Me.CopyExperimentDataToolStripMenuItem.Name = "CopyExperimentDataToolStripMenuItem"
        Me.CopyExperimentDataToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.CopyExperimentDataToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.CopyExperimentDataToolStripMenuItem.Text = "Copy Experiment Data"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(307, 22)
        Me.ToolStripMenuItem34.Text = "Copy PSURP Log && Timelocked Data"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(307, 22)
        Me.ToolStripMenuItem33.Text = "Copy Graph"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(304, 6)
        '
        'JumpToPreviousFirstKeyDownToolStripMenuItem
        '
        Me.JumpToPreviousFirstKeyDownToolStripMenuItem.Name = "JumpToPreviousFirstKeyDownToolStripMenuItem"
        Me.JumpToPreviousFirstKeyDownToolStripMenuItem.ShortcutKeyDisplayString = "F5"
        Me.JumpToPreviousFirstKeyDownToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.JumpToPreviousFirstKeyDownToolStripMenuItem.Text = "Go to Previous First Key Down"
        '
        'JumpToNextFirstKeyDownToolStripMenuItem
        '
        Me.JumpToNextFirstKeyDownToolStripMenuItem.Name = "JumpToNextFirstKeyDownToolStripMenuItem"
        Me.JumpToNextFirstKeyDownToolStripMenuItem.ShortcutKeyDisplayString = "F6"
        Me.JumpToNextFirstKeyDownToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.JumpToNextFirstKeyDownToolStripMenuItem.Text = "Go to Next First Key Down"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(304, 6)
        '
        'JumpToPreviousAllKeysUpToolStripMenuItem
        '
        Me.JumpToPreviousAllKeysUpToolStripMenuItem.Name = "JumpToPreviousAllKeysUpToolStripMenuItem"
        Me.JumpToPreviousAllKeysUpToolStripMenuItem.ShortcutKeyDisplayString = "F7"
        Me.JumpToPreviousAllKeysUpToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.JumpToPreviousAllKeysUpToolStripMenuItem.Text = "Go to to Previous All Keys Up"
        '
        'GoToNextAllKeysUpToolStripMenuItem
        '
        Me.GoToNextAllKeysUpToolStripMenuItem.Name = "GoToNextAllKeysUpToolStripMenuItem"
        Me.GoToNextAllKeysUpToolStripMenuItem.ShortcutKeyDisplayString = "F8"
        Me.GoToNextAllKeysUpToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.GoToNextAllKeysUpToolStripMenuItem.Text = "Go to Next All Keys Up"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(304, 6)
        '
        'ClearAllCallHighlightsToolStripMenuItem
        '
        Me.ClearAllCallHighlightsToolStripMenuItem.Name = "ClearAllCallHighlightsToolStripMenuItem"
        Me.ClearAllCallHighlightsToolStripMenuItem.ShortcutKeyDisplayString = "DEL"
        Me.ClearAllCallHighlightsToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.ClearAllCallHighlightsToolStripMenuItem.Text = "Clear All Highlights"
        '
        'fpTPadData
        '
        Me.fpTPadData.AccessibleDescription = "fpTPadData, Sheet1, Row 0, Column 0, "
        Me.fpTPadData.ContextMenuStrip = Me.ctnFlyOutMenuPSURP
        Me.fpTPadData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fpTPadData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpTPadData.Location = New System.Drawing.Point(5, 5)
        Me.fpTPadData.Name = "fpTPadData"
        Me.fpTPadData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpTPadData_Sheet1})
        Me.fpTPadData.Size = New System.Drawing.Size(1340, 720)
        Me.fpTPadData.TabIndex = 233
        Me.tooToolTip.SetToolTip(Me.fpTPadData, "Right click for toolbox")
        Me.fpTPadData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpTPadData_Sheet1
        '
        Me.fpTPadData_Sheet1.Reset()
        Me.fpTPadData_Sheet1.SheetName = "Sheet1"
        '
        'Formulas and custom names must be loaded with R1C1 reference style
        '
        Me.fpTPadData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpTPadData_Sheet1.ColumnCount = 21
        Me.fpTPadData_Sheet1.RowCount = 1
        Me.fpTPadData_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.fpTPadData_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.fpTPadData_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.fpTPadData_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.fpTPadData_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.fpTPadData_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpTPadData_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.fpTPadData_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpTPadData_Sheet1.RowHeader.Columns.Get(0).Width = 95.0!
        Me.fpTPadData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmTPadDataMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.fpTPadData)
        Me.Controls.Add(Me.txtPSLFilename)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTPadDataMDI"
        Me.Text = "T-Pad TPE Log & Timelocked Data"
        Me.ctnFlyOutMenuPSURP.ResumeLayout(False)
        CType(Me.fpTPadData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpTPadData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPSLFilename As System.Windows.Forms.TextBox
    Friend WithEvents ctnFlyOutMenuPSURP As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyExperimentDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents JumpToPreviousFirstKeyDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JumpToNextFirstKeyDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JumpToPreviousAllKeysUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToNextAllKeysUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearAllCallHighlightsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tooToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents fpTPadData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpTPadData_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
End Namespace
