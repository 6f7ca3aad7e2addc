Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExpGenDataMDI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExpGenDataMDI))
        Me.fpExpGenData = New FarPoint.Win.Spread.FpSpread()
        Me.ctnFlyOutMenuExpGen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectFirstKeyDoanColToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllKeysUpColToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyExperimentDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.fpExpGenData_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtCSVFilename = New System.Windows.Forms.TextBox()
        Me.tooToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblAllKeysUp = New System.Windows.Forms.Label()
        Me.lblFirstKeyDown = New System.Windows.Forms.Label()
        Me.lblFirstKeyDownCol = New System.Windows.Forms.Label()
        Me.lblAllKeysUpCol = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.fpExpGenData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctnFlyOutMenuExpGen.SuspendLayout()
        CType(Me.fpExpGenData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fpExpGenData
        '
        Me.fpExpGenData.AccessibleDescription = "fpRawData, Sheet1, Row 0, Column 0, "
        Me.fpExpGenData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fpExpGenData.ContextMenuStrip = Me.ctnFlyOutMenuExpGen
        Me.fpExpGenData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpExpGenData.Location = New System.Drawing.Point(5, 25)
        Me.fpExpGenData.Name = "fpExpGenData"
        Me.fpExpGenData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpExpGenData_Sheet1})
        Me.fpExpGenData.Size = New System.Drawing.Size(1340, 700)
        Me.fpExpGenData.TabIndex = 229
        Me.tooToolTip.SetToolTip(Me.fpExpGenData, "Right click for toolbox")
        Me.fpExpGenData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'ctnFlyOutMenuExpGen
        '
        Me.ctnFlyOutMenuExpGen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectFirstKeyDoanColToolStripMenuItem, Me.SelectAllKeysUpColToolStripMenuItem, Me.ToolStripSeparator1, Me.CopyExperimentDataToolStripMenuItem, Me.ToolStripMenuItem34, Me.ToolStripMenuItem33})
        Me.ctnFlyOutMenuExpGen.Name = "ctnFlyOutMenu"
        Me.ctnFlyOutMenuExpGen.ShowCheckMargin = True
        Me.ctnFlyOutMenuExpGen.ShowImageMargin = False
        Me.ctnFlyOutMenuExpGen.Size = New System.Drawing.Size(304, 120)
        '
        'SelectFirstKeyDoanColToolStripMenuItem
        '
        Me.SelectFirstKeyDoanColToolStripMenuItem.Name = "SelectFirstKeyDoanColToolStripMenuItem"
        Me.SelectFirstKeyDoanColToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.SelectFirstKeyDoanColToolStripMenuItem.Text = "Select Key Down/Response Col"
        '
        'SelectAllKeysUpColToolStripMenuItem
        '
        Me.SelectAllKeysUpColToolStripMenuItem.Name = "SelectAllKeysUpColToolStripMenuItem"
        Me.SelectAllKeysUpColToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.SelectAllKeysUpColToolStripMenuItem.Text = "Select All Keys Up Col"
        Me.SelectAllKeysUpColToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(300, 6)
        '
        'CopyExperimentDataToolStripMenuItem
        '
        Me.CopyExperimentDataToolStripMenuItem.Name = "CopyExperimentDataToolStripMenuItem"
        Me.CopyExperimentDataToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.CopyExperimentDataToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.CopyExperimentDataToolStripMenuItem.Text = "Copy Experiment Data"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(303, 22)
        Me.ToolStripMenuItem34.Text = "Copy T-Pad Log && Timelocked Data"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(303, 22)
        Me.ToolStripMenuItem33.Text = "Copy Graph"
        Me.ToolStripMenuItem33.Visible = False
        '
        'fpExpGenData_Sheet1
        '
        Me.fpExpGenData_Sheet1.Reset()
        Me.fpExpGenData_Sheet1.SheetName = "Sheet1"
        Me.fpExpGenData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpExpGenData_Sheet1.ColumnCount = 0
        Me.fpExpGenData_Sheet1.RowCount = 1
        Me.fpExpGenData_Sheet1.ActiveColumnIndex = -1
        Me.fpExpGenData_Sheet1.ActiveRowIndex = -1
        Me.fpExpGenData_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.fpExpGenData_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.fpExpGenData_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpExpGenData_Sheet1.RowHeader.Columns.Get(0).Width = 95.0!
        Me.fpExpGenData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtCSVFilename
        '
        Me.txtCSVFilename.Location = New System.Drawing.Point(5, 705)
        Me.txtCSVFilename.Name = "txtCSVFilename"
        Me.txtCSVFilename.Size = New System.Drawing.Size(1130, 20)
        Me.txtCSVFilename.TabIndex = 233
        Me.txtCSVFilename.Visible = False
        '
        'lblAllKeysUp
        '
        Me.lblAllKeysUp.AutoSize = True
        Me.lblAllKeysUp.Location = New System.Drawing.Point(254, 6)
        Me.lblAllKeysUp.Name = "lblAllKeysUp"
        Me.lblAllKeysUp.Size = New System.Drawing.Size(82, 13)
        Me.lblAllKeysUp.TabIndex = 349
        Me.lblAllKeysUp.Text = "All Keys Up Col:"
        Me.lblAllKeysUp.Visible = False
        '
        'lblFirstKeyDown
        '
        Me.lblFirstKeyDown.AutoSize = True
        Me.lblFirstKeyDown.Location = New System.Drawing.Point(4, 6)
        Me.lblFirstKeyDown.Name = "lblFirstKeyDown"
        Me.lblFirstKeyDown.Size = New System.Drawing.Size(130, 13)
        Me.lblFirstKeyDown.TabIndex = 348
        Me.lblFirstKeyDown.Text = "Key Down/Response Col:"
        '
        'lblFirstKeyDownCol
        '
        Me.lblFirstKeyDownCol.AutoSize = True
        Me.lblFirstKeyDownCol.Location = New System.Drawing.Point(133, 6)
        Me.lblFirstKeyDownCol.Name = "lblFirstKeyDownCol"
        Me.lblFirstKeyDownCol.Size = New System.Drawing.Size(10, 13)
        Me.lblFirstKeyDownCol.TabIndex = 350
        Me.lblFirstKeyDownCol.Text = "-"
        Me.lblFirstKeyDownCol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAllKeysUpCol
        '
        Me.lblAllKeysUpCol.AutoSize = True
        Me.lblAllKeysUpCol.Location = New System.Drawing.Point(336, 6)
        Me.lblAllKeysUpCol.Name = "lblAllKeysUpCol"
        Me.lblAllKeysUpCol.Size = New System.Drawing.Size(10, 13)
        Me.lblAllKeysUpCol.TabIndex = 351
        Me.lblAllKeysUpCol.Text = "-"
        Me.lblAllKeysUpCol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAllKeysUpCol.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(947, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(404, 13)
        Me.Label1.TabIndex = 352
        Me.Label1.Text = "Select by right clicking on each column in turn and left click on Key Down && Key " & _
            "Up."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmExpGenDataMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAllKeysUpCol)
        Me.Controls.Add(Me.lblFirstKeyDownCol)
        Me.Controls.Add(Me.lblAllKeysUp)
        Me.Controls.Add(Me.lblFirstKeyDown)
        Me.Controls.Add(Me.txtCSVFilename)
        Me.Controls.Add(Me.fpExpGenData)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExpGenDataMDI"
        Me.Text = "Experiment Data"
        CType(Me.fpExpGenData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctnFlyOutMenuExpGen.ResumeLayout(False)
        CType(Me.fpExpGenData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fpExpGenData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpExpGenData_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtCSVFilename As System.Windows.Forms.TextBox
    Friend WithEvents ctnFlyOutMenuExpGen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyExperimentDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tooToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblAllKeysUp As System.Windows.Forms.Label
    Friend WithEvents lblFirstKeyDown As System.Windows.Forms.Label
    Friend WithEvents SelectFirstKeyDoanColToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllKeysUpColToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblFirstKeyDownCol As System.Windows.Forms.Label
    Friend WithEvents lblAllKeysUpCol As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
