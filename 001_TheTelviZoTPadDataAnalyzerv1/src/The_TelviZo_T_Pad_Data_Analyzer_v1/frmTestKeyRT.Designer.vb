Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTestKeyRT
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTestKeyRT))
        Me.panStimulus = New System.Windows.Forms.Panel
        Me.cmdShowStimulus = New System.Windows.Forms.Button
        Me.tmrMaster = New System.Windows.Forms.Timer(Me.components)
        Me.cmdFocus = New System.Windows.Forms.Button
        Me.lblKeyCode = New System.Windows.Forms.Label
        Me.lblKey = New System.Windows.Forms.Label
        Me.lblLastRT = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdOpenCOM = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.comPort = New System.IO.Ports.SerialPort(Me.components)
        Me.cboCOMPort = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblSpeed = New System.Windows.Forms.Label
        Me.lblCOMPort = New System.Windows.Forms.Label
        Me.ledNotConnected = New NationalInstruments.UI.WindowsForms.Led
        Me.ledConnected = New NationalInstruments.UI.WindowsForms.Led
        Me.GroupBox1.SuspendLayout()
        CType(Me.ledNotConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panStimulus
        '
        Me.panStimulus.BackColor = System.Drawing.Color.Black
        Me.panStimulus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panStimulus.Location = New System.Drawing.Point(417, 194)
        Me.panStimulus.Name = "panStimulus"
        Me.panStimulus.Size = New System.Drawing.Size(144, 144)
        Me.panStimulus.TabIndex = 56
        '
        'cmdShowStimulus
        '
        Me.cmdShowStimulus.Location = New System.Drawing.Point(822, 194)
        Me.cmdShowStimulus.Name = "cmdShowStimulus"
        Me.cmdShowStimulus.Size = New System.Drawing.Size(144, 144)
        Me.cmdShowStimulus.TabIndex = 57
        Me.cmdShowStimulus.Text = "Click to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Show Visual Stimulus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "&& Get Ready for ANY" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Key Down within" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5,000 mS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This will only show a single white Opto block at a time"
        Me.cmdShowStimulus.UseVisualStyleBackColor = True
        '
        'tmrMaster
        '
        Me.tmrMaster.Interval = 2
        '
        'cmdFocus
        '
        Me.cmdFocus.Location = New System.Drawing.Point(12, 550)
        Me.cmdFocus.Name = "cmdFocus"
        Me.cmdFocus.Size = New System.Drawing.Size(75, 23)
        Me.cmdFocus.TabIndex = 58
        Me.cmdFocus.Text = "Focus"
        Me.cmdFocus.UseVisualStyleBackColor = True
        '
        'lblKeyCode
        '
        Me.lblKeyCode.AutoSize = True
        Me.lblKeyCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeyCode.ForeColor = System.Drawing.Color.White
        Me.lblKeyCode.Location = New System.Drawing.Point(71, 438)
        Me.lblKeyCode.Name = "lblKeyCode"
        Me.lblKeyCode.Size = New System.Drawing.Size(27, 37)
        Me.lblKeyCode.TabIndex = 59
        Me.lblKeyCode.Text = "-"
        '
        'lblKey
        '
        Me.lblKey.AutoSize = True
        Me.lblKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKey.ForeColor = System.Drawing.Color.White
        Me.lblKey.Location = New System.Drawing.Point(152, 438)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(27, 37)
        Me.lblKey.TabIndex = 60
        Me.lblKey.Text = "-"
        '
        'lblLastRT
        '
        Me.lblLastRT.AutoSize = True
        Me.lblLastRT.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastRT.ForeColor = System.Drawing.Color.White
        Me.lblLastRT.Location = New System.Drawing.Point(42, 486)
        Me.lblLastRT.Name = "lblLastRT"
        Me.lblLastRT.Size = New System.Drawing.Size(171, 37)
        Me.lblLastRT.TabIndex = 61
        Me.lblLastRT.Text = "RT = 0 mS"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(243, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "COM Port for JALROTEC USB TTL Module (TTL Out 1)"
        '
        'cmdOpenCOM
        '
        Me.cmdOpenCOM.Location = New System.Drawing.Point(127, 78)
        Me.cmdOpenCOM.Name = "cmdOpenCOM"
        Me.cmdOpenCOM.Size = New System.Drawing.Size(75, 23)
        Me.cmdOpenCOM.TabIndex = 64
        Me.cmdOpenCOM.Text = "Open"
        Me.cmdOpenCOM.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(127, 107)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 65
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'comPort
        '
        Me.comPort.BaudRate = 19200
        '
        'cboCOMPort
        '
        Me.cboCOMPort.FormattingEnabled = True
        Me.cboCOMPort.Location = New System.Drawing.Point(127, 46)
        Me.cboCOMPort.Name = "cboCOMPort"
        Me.cboCOMPort.Size = New System.Drawing.Size(75, 21)
        Me.cboCOMPort.TabIndex = 118
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblSpeed)
        Me.GroupBox1.Controls.Add(Me.lblCOMPort)
        Me.GroupBox1.Controls.Add(Me.ledNotConnected)
        Me.GroupBox1.Controls.Add(Me.ledConnected)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(49, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(64, 90)
        Me.GroupBox1.TabIndex = 119
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status"
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Location = New System.Drawing.Point(10, 73)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(43, 13)
        Me.lblSpeed.TabIndex = 181
        Me.lblSpeed.Text = "115200"
        '
        'lblCOMPort
        '
        Me.lblCOMPort.AutoSize = True
        Me.lblCOMPort.Location = New System.Drawing.Point(10, 50)
        Me.lblCOMPort.Name = "lblCOMPort"
        Me.lblCOMPort.Size = New System.Drawing.Size(45, 13)
        Me.lblCOMPort.TabIndex = 115
        Me.lblCOMPort.Text = "COMXX"
        '
        'ledNotConnected
        '
        Me.ledNotConnected.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ledNotConnected.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledNotConnected.Location = New System.Drawing.Point(31, 18)
        Me.ledNotConnected.Margin = New System.Windows.Forms.Padding(0)
        Me.ledNotConnected.Name = "ledNotConnected"
        Me.ledNotConnected.OffColor = System.Drawing.Color.DarkRed
        Me.ledNotConnected.OnColor = System.Drawing.Color.Red
        Me.ledNotConnected.Size = New System.Drawing.Size(28, 28)
        Me.ledNotConnected.TabIndex = 180
        '
        'ledConnected
        '
        Me.ledConnected.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledConnected.Location = New System.Drawing.Point(8, 18)
        Me.ledConnected.Name = "ledConnected"
        Me.ledConnected.Size = New System.Drawing.Size(28, 28)
        Me.ledConnected.TabIndex = 172
        '
        'frmTestKeyRT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(978, 532)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cboCOMPort)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOpenCOM)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblLastRT)
        Me.Controls.Add(Me.lblKey)
        Me.Controls.Add(Me.lblKeyCode)
        Me.Controls.Add(Me.cmdFocus)
        Me.Controls.Add(Me.cmdShowStimulus)
        Me.Controls.Add(Me.panStimulus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTestKeyRT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Was 984, 561"
        Me.Text = "Test Visual Stimulus RT"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ledNotConnected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledConnected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panStimulus As System.Windows.Forms.Panel
    Friend WithEvents cmdShowStimulus As System.Windows.Forms.Button
    Friend WithEvents tmrMaster As System.Windows.Forms.Timer
    Friend WithEvents cmdFocus As System.Windows.Forms.Button
    Friend WithEvents lblKeyCode As System.Windows.Forms.Label
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents lblLastRT As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdOpenCOM As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents comPort As System.IO.Ports.SerialPort
    Friend WithEvents cboCOMPort As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents lblCOMPort As System.Windows.Forms.Label
    Friend WithEvents ledNotConnected As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledConnected As NationalInstruments.UI.WindowsForms.Led
End Class
End Namespace
