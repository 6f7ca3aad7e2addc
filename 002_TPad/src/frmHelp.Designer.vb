<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelp))
        Me.wwwHelp = New System.Windows.Forms.WebBrowser()
        Me.tmrHelp = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'wwwHelp
        '
        Me.wwwHelp.Location = New System.Drawing.Point(12, 12)
        Me.wwwHelp.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wwwHelp.Name = "wwwHelp"
        Me.wwwHelp.Size = New System.Drawing.Size(1114, 772)
        Me.wwwHelp.TabIndex = 1
        '
        'tmrHelp
        '
        Me.tmrHelp.Enabled = True
        Me.tmrHelp.Interval = 1000
        '
        'frmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1148, 796)
        Me.Controls.Add(Me.wwwHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JALROTEC USB TTL Module Online Help"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents wwwHelp As System.Windows.Forms.WebBrowser
    Friend WithEvents tmrHelp As System.Windows.Forms.Timer
End Class
