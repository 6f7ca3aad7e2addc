Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnalysis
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
        Me.sprLineByLine = New System.Windows.Forms.DataGridView()
        Me.fpLineByLine = New FarPoint.Win.Spread.FpSpread()
        Me.fpLineByLine_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.sprLineByLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpLineByLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpLineByLine_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sprLineByLine
        '
        Me.sprLineByLine.AllowUserToDeleteRows = False
        Me.sprLineByLine.AllowUserToResizeRows = False
        Me.sprLineByLine.Location = New System.Drawing.Point(8, 7)
        Me.sprLineByLine.Name = "sprLineByLine"
        Me.sprLineByLine.ReadOnly = True
        Me.sprLineByLine.Size = New System.Drawing.Size(55, 46)
        Me.sprLineByLine.TabIndex = 2
        Me.sprLineByLine.Visible = False
        '
        'fpLineByLine
        '
        Me.fpLineByLine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fpLineByLine.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpLineByLine.Location = New System.Drawing.Point(0, 0)
        Me.fpLineByLine.Name = "fpLineByLine"
        Me.fpLineByLine.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpLineByLine_Sheet1})
        Me.fpLineByLine.Size = New System.Drawing.Size(1070, 243)
        Me.fpLineByLine.TabIndex = 10
        Me.fpLineByLine.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpLineByLine_Sheet1
        '
        Me.fpLineByLine_Sheet1.Reset()
        Me.fpLineByLine_Sheet1.SheetName = "Sheet1"
        Me.fpLineByLine_Sheet1.ColumnCount = 108
        Me.fpLineByLine_Sheet1.RowCount = 1
        Me.fpLineByLine_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        '
        'frmAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1070, 243)
        Me.Controls.Add(Me.fpLineByLine)
        Me.Controls.Add(Me.sprLineByLine)
        Me.DoubleBuffered = True
        Me.Name = "frmAnalysis"
        Me.Text = "Line By Line Analysis"
        CType(Me.sprLineByLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpLineByLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpLineByLine_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' The DataGridView is the older grid, kept hidden; fpLineByLine holds the analysis.
    ''' </summary>
    Friend WithEvents sprLineByLine As System.Windows.Forms.DataGridView
    Friend WithEvents fpLineByLine As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpLineByLine_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
End Namespace
