Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Button89.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button89.Location = New System.Drawing.Point(394, 190)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(20, 20)
        Me.Button89.TabIndex = 124
        Me.Button89.Text = "U"
        Me.Button89.UseVisualStyleBackColor = True
        '
        'Button88
        '
        Me.Button88.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button88.Location = New System.Drawing.Point(372, 190)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(20, 20)
        Me.Button88.TabIndex = 123
        Me.Button88.Text = "H"
        Me.Button88.UseVisualStyleBackColor = True
        '
        'Button87
        '
        Me.Button87.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button87.Location = New System.Drawing.Point(350, 190)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(20, 20)
        Me.Button87.TabIndex = 122
        Me.Button87.Text = "In"
        Me.Button87.UseVisualStyleBackColor = True
        '
        'lblKey
        '
        Me.lblKey.AutoSize = True
        Me.lblKey.BackColor = System.Drawing.SystemColors.Control
        Me.lblKey.Location = New System.Drawing.Point(478, 169)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(25, 13)
        Me.lblKey.TabIndex = 52
        Me.lblKey.Text = "000"
        Me.lblKey.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button86
        '
        Me.Button86.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button86.Location = New System.Drawing.Point(72, 103)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(30, 20)
        Me.Button86.TabIndex = 121
        Me.Button86.Text = "AG"
        Me.Button86.UseVisualStyleBackColor = True
        '
        'Button85
        '
        Me.Button85.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button85.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button85.Location = New System.Drawing.Point(37, 103)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(34, 20)
        Me.Button85.TabIndex = 120
        Me.Button85.Text = "LW"
        Me.Button85.UseVisualStyleBackColor = True
        '
        'Button84
        '
        Me.Button84.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button84.Location = New System.Drawing.Point(6, 103)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(30, 20)
        Me.Button84.TabIndex = 119
        Me.Button84.Text = "LC"
        Me.Button84.UseVisualStyleBackColor = True
        '
        'Button83
        '
        Me.Button83.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button83.Location = New System.Drawing.Point(6, 81)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(30, 20)
        Me.Button83.TabIndex = 118
        Me.Button83.Text = "LS"
        Me.Button83.UseVisualStyleBackColor = True
        '
        'Button82
        '
        Me.Button82.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button82.Location = New System.Drawing.Point(6, 57)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(38, 20)
        Me.Button82.TabIndex = 117
        Me.Button82.Text = "Caps"
        Me.Button82.UseVisualStyleBackColor = True
        '
        'Button81
        '
        Me.Button81.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button81.Location = New System.Drawing.Point(6, 36)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(30, 20)
        Me.Button81.TabIndex = 116
        Me.Button81.Text = "Tab"
        Me.Button81.UseVisualStyleBackColor = True
        '
        'Button80
        '
        Me.Button80.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button80.Location = New System.Drawing.Point(394, 167)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(20, 20)
        Me.Button80.TabIndex = 115
        Me.Button80.Text = "Br"
        Me.Button80.UseVisualStyleBackColor = True
        '
        'Button79
        '
        Me.Button79.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button79.Location = New System.Drawing.Point(372, 167)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(20, 20)
        Me.Button79.TabIndex = 114
        Me.Button79.Text = "Sl"
        Me.Button79.UseVisualStyleBackColor = True
        '
        'Button78
        '
        Me.Button78.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button78.Location = New System.Drawing.Point(350, 167)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(20, 20)
        Me.Button78.TabIndex = 113
        Me.Button78.Text = "P"
        Me.Button78.UseVisualStyleBackColor = True
        '
        'Button77
        '
        Me.Button77.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button77.Location = New System.Drawing.Point(319, 167)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(25, 20)
        Me.Button77.TabIndex = 112
        Me.Button77.Text = "F12"
        Me.Button77.UseVisualStyleBackColor = True
        '
        'Button76
        '
        Me.Button76.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button76.Location = New System.Drawing.Point(294, 167)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(25, 20)
        Me.Button76.TabIndex = 111
        Me.Button76.Text = "F11"
        Me.Button76.UseVisualStyleBackColor = True
        '
        'Button75
        '
        Me.Button75.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button75.Location = New System.Drawing.Point(268, 167)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(25, 20)
        Me.Button75.TabIndex = 110
        Me.Button75.Text = "F10"
        Me.Button75.UseVisualStyleBackColor = True
        '
        'Button74
        '
        Me.Button74.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button74.Location = New System.Drawing.Point(246, 167)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(20, 20)
        Me.Button74.TabIndex = 109
        Me.Button74.Text = "F9"
        Me.Button74.UseVisualStyleBackColor = True
        '
        'Button73
        '
        Me.Button73.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button73.Location = New System.Drawing.Point(205, 167)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(20, 20)
        Me.Button73.TabIndex = 108
        Me.Button73.Text = "F8"
        Me.Button73.UseVisualStyleBackColor = True
        '
        'Button72
        '
        Me.Button72.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button72.Location = New System.Drawing.Point(183, 167)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(20, 20)
        Me.Button72.TabIndex = 107
        Me.Button72.Text = "F7"
        Me.Button72.UseVisualStyleBackColor = True
        '
        'Button71
        '
        Me.Button71.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button71.Location = New System.Drawing.Point(161, 167)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(20, 20)
        Me.Button71.TabIndex = 106
        Me.Button71.Text = "F6"
        Me.Button71.UseVisualStyleBackColor = True
        '
        'Button70
        '
        Me.Button70.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button70.Location = New System.Drawing.Point(139, 167)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(20, 20)
        Me.Button70.TabIndex = 105
        Me.Button70.Text = "F5"
        Me.Button70.UseVisualStyleBackColor = True
        '
        'Button69
        '
        Me.Button69.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button69.Location = New System.Drawing.Point(94, 167)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(20, 20)
        Me.Button69.TabIndex = 104
        Me.Button69.Text = "F4"
        Me.Button69.UseVisualStyleBackColor = True
        '
        'Button68
        '
        Me.Button68.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button68.Location = New System.Drawing.Point(72, 167)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(20, 20)
        Me.Button68.TabIndex = 103
        Me.Button68.Text = "F3"
        Me.Button68.UseVisualStyleBackColor = True
        '
        'Button67
        '
        Me.Button67.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button67.Location = New System.Drawing.Point(50, 167)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(20, 20)
        Me.Button67.TabIndex = 102
        Me.Button67.Text = "F2"
        Me.Button67.UseVisualStyleBackColor = True
        '
        'Button66
        '
        Me.Button66.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button66.Location = New System.Drawing.Point(29, 167)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(20, 20)
        Me.Button66.TabIndex = 101
        Me.Button66.Text = "F1"
        Me.Button66.UseVisualStyleBackColor = True
        '
        'Button65
        '
        Me.Button65.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button65.Location = New System.Drawing.Point(6, 167)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(20, 20)
        Me.Button65.TabIndex = 100
        Me.Button65.Text = "E"
        Me.Button65.UseVisualStyleBackColor = True
        '
        'Button64
        '
        Me.Button64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button64.Location = New System.Drawing.Point(6, 14)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(20, 20)
        Me.Button64.TabIndex = 99
        Me.Button64.Text = "`"
        Me.Button64.UseVisualStyleBackColor = True
        '
        'Button63
        '
        Me.Button63.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button63.Location = New System.Drawing.Point(316, 103)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(30, 20)
        Me.Button63.TabIndex = 98
        Me.Button63.Text = "RC"
        Me.Button63.UseVisualStyleBackColor = True
        '
        'Button62
        '
        Me.Button62.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button62.Location = New System.Drawing.Point(283, 103)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(32, 20)
        Me.Button62.TabIndex = 97
        Me.Button62.Text = "MN"
        Me.Button62.UseVisualStyleBackColor = True
        '
        'Button61
        '
        Me.Button61.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button61.Location = New System.Drawing.Point(248, 103)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(34, 20)
        Me.Button61.TabIndex = 96
        Me.Button61.Text = "RW"
        Me.Button61.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button60.Location = New System.Drawing.Point(217, 103)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(30, 20)
        Me.Button60.TabIndex = 95
        Me.Button60.Text = "AG"
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Button59
        '
        Me.Button59.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button59.Location = New System.Drawing.Point(281, 80)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(63, 20)
        Me.Button59.TabIndex = 94
        Me.Button59.Text = "RS"
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Button58
        '
        Me.Button58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button58.Location = New System.Drawing.Point(260, 80)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(20, 20)
        Me.Button58.TabIndex = 93
        Me.Button58.Text = "/"
        Me.Button58.UseVisualStyleBackColor = True
        '
        'Button57
        '
        Me.Button57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button57.Location = New System.Drawing.Point(238, 80)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(20, 20)
        Me.Button57.TabIndex = 92
        Me.Button57.Text = "."
        Me.Button57.UseVisualStyleBackColor = True
        '
        'Button56
        '
        Me.Button56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button56.Location = New System.Drawing.Point(216, 80)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(20, 20)
        Me.Button56.TabIndex = 91
        Me.Button56.Text = ","
        Me.Button56.UseVisualStyleBackColor = True
        '
        'Button55
        '
        Me.Button55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button55.Location = New System.Drawing.Point(294, 58)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(20, 20)
        Me.Button55.TabIndex = 90
        Me.Button55.Text = "#"
        Me.Button55.UseVisualStyleBackColor = True
        '
        'Button54
        '
        Me.Button54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button54.Location = New System.Drawing.Point(271, 58)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(20, 20)
        Me.Button54.TabIndex = 89
        Me.Button54.Text = "'"
        Me.Button54.UseVisualStyleBackColor = True
        '
        'Button53
        '
        Me.Button53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button53.Location = New System.Drawing.Point(249, 58)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(20, 20)
        Me.Button53.TabIndex = 88
        Me.Button53.Text = ";"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button52.Location = New System.Drawing.Point(294, 14)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(50, 20)
        Me.Button52.TabIndex = 87
        Me.Button52.Text = "Back"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button51.Location = New System.Drawing.Point(271, 14)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(20, 20)
        Me.Button51.TabIndex = 86
        Me.Button51.Text = "+"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button50.Location = New System.Drawing.Point(249, 14)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(20, 20)
        Me.Button50.TabIndex = 85
        Me.Button50.Text = "-"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.Button49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button49.Location = New System.Drawing.Point(281, 36)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(20, 20)
        Me.Button49.TabIndex = 84
        Me.Button49.Text = "]"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.Button48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button48.Location = New System.Drawing.Point(260, 36)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(20, 20)
        Me.Button48.TabIndex = 83
        Me.Button48.Text = "["
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(419, 278)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(41, 20)
        Me.Button47.TabIndex = 82
        Me.Button47.Text = "0"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(462, 257)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(20, 20)
        Me.Button46.TabIndex = 81
        Me.Button46.Text = "3"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(440, 257)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(20, 20)
        Me.Button45.TabIndex = 80
        Me.Button45.Text = "2"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(419, 257)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(20, 20)
        Me.Button44.TabIndex = 79
        Me.Button44.Text = "1"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(462, 234)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(20, 20)
        Me.Button43.TabIndex = 78
        Me.Button43.Text = "6"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(441, 234)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(20, 20)
        Me.Button42.TabIndex = 77
        Me.Button42.Text = "5"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(419, 234)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(20, 20)
        Me.Button41.TabIndex = 76
        Me.Button41.Text = "4"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(462, 212)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(20, 20)
        Me.Button40.TabIndex = 75
        Me.Button40.Text = "9"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(441, 212)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(20, 20)
        Me.Button39.TabIndex = 74
        Me.Button39.Text = "8"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(419, 212)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(20, 20)
        Me.Button38.TabIndex = 73
        Me.Button38.Text = "7"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button37.Location = New System.Drawing.Point(227, 14)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(20, 20)
        Me.Button37.TabIndex = 72
        Me.Button37.Text = "0"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button36.Location = New System.Drawing.Point(205, 14)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(20, 20)
        Me.Button36.TabIndex = 71
        Me.Button36.Text = "9"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button35.Location = New System.Drawing.Point(183, 14)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(20, 20)
        Me.Button35.TabIndex = 70
        Me.Button35.Text = "8"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button34.Location = New System.Drawing.Point(161, 14)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(20, 20)
        Me.Button34.TabIndex = 69
        Me.Button34.Text = "7"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button33.Location = New System.Drawing.Point(139, 14)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(20, 20)
        Me.Button33.TabIndex = 68
        Me.Button33.Text = "6"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button32.Location = New System.Drawing.Point(117, 14)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(20, 20)
        Me.Button32.TabIndex = 67
        Me.Button32.Text = "5"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button31.Location = New System.Drawing.Point(95, 14)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(20, 20)
        Me.Button31.TabIndex = 66
        Me.Button31.Text = "4"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button30.Location = New System.Drawing.Point(73, 14)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(20, 20)
        Me.Button30.TabIndex = 65
        Me.Button30.Text = "3"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button29.Location = New System.Drawing.Point(51, 14)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(20, 20)
        Me.Button29.TabIndex = 64
        Me.Button29.Text = "2"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button28.Location = New System.Drawing.Point(29, 14)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(20, 20)
        Me.Button28.TabIndex = 63
        Me.Button28.Text = "1"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button27.Location = New System.Drawing.Point(105, 103)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(109, 20)
        Me.Button27.TabIndex = 62
        Me.Button27.Text = "SPACE"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button26.Location = New System.Drawing.Point(195, 80)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(20, 20)
        Me.Button26.TabIndex = 25
        Me.Button26.Text = "M"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button25.Location = New System.Drawing.Point(173, 80)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(20, 20)
        Me.Button25.TabIndex = 24
        Me.Button25.Text = "N"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button24.Location = New System.Drawing.Point(150, 80)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(20, 20)
        Me.Button24.TabIndex = 23
        Me.Button24.Text = "B"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button23.Location = New System.Drawing.Point(127, 80)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(20, 20)
        Me.Button23.TabIndex = 22
        Me.Button23.Text = "V"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button22.Location = New System.Drawing.Point(105, 80)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(20, 20)
        Me.Button22.TabIndex = 21
        Me.Button22.Text = "C"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button21.Location = New System.Drawing.Point(83, 80)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(20, 20)
        Me.Button21.TabIndex = 20
        Me.Button21.Text = "X"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button20.Location = New System.Drawing.Point(61, 80)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(20, 20)
        Me.Button20.TabIndex = 19
        Me.Button20.Text = "Z"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button19.Location = New System.Drawing.Point(227, 58)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(20, 20)
        Me.Button19.TabIndex = 18
        Me.Button19.Text = "L"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button18.Location = New System.Drawing.Point(205, 58)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(20, 20)
        Me.Button18.TabIndex = 17
        Me.Button18.Text = "K"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button17.Location = New System.Drawing.Point(182, 58)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(20, 20)
        Me.Button17.TabIndex = 16
        Me.Button17.Text = "J"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button16.Location = New System.Drawing.Point(160, 58)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(20, 20)
        Me.Button16.TabIndex = 15
        Me.Button16.Text = "H"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button15.Location = New System.Drawing.Point(138, 58)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(20, 20)
        Me.Button15.TabIndex = 14
        Me.Button15.Text = "G"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button14.Location = New System.Drawing.Point(116, 58)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(20, 20)
        Me.Button14.TabIndex = 13
        Me.Button14.Text = "F"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button13.Location = New System.Drawing.Point(94, 58)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(20, 20)
        Me.Button13.TabIndex = 12
        Me.Button13.Text = "D"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button12.Location = New System.Drawing.Point(72, 58)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(20, 20)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "S"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button11.Location = New System.Drawing.Point(50, 58)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(20, 20)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "A"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button10.Location = New System.Drawing.Point(238, 36)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(20, 20)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "P"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button9.Location = New System.Drawing.Point(216, 36)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(20, 20)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "O"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Location = New System.Drawing.Point(194, 36)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(20, 20)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "I"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button7.Location = New System.Drawing.Point(172, 36)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(20, 20)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "U"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button6.Location = New System.Drawing.Point(150, 36)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(20, 20)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Y"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button5.Location = New System.Drawing.Point(128, 36)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(20, 20)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "T"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button4.Location = New System.Drawing.Point(106, 36)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(20, 20)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "R"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Location = New System.Drawing.Point(84, 36)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(20, 20)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "E"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(62, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(20, 20)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "W"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button106
        '
        Me.Button106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button106.Location = New System.Drawing.Point(40, 36)
        Me.Button106.Name = "Button106"
        Me.Button106.Size = New System.Drawing.Size(20, 20)
        Me.Button106.TabIndex = 0
        Me.Button106.Text = "Q"
        Me.Button106.UseVisualStyleBackColor = True
        '
        'grpMode3
        '
        Me.grpMode3.Controls.Add(Me.chkMode3)
        Me.grpMode3.Controls.Add(Me.ledMode3Active)
        Me.grpMode3.Controls.Add(Me.Label22)
        Me.grpMode3.ForeColor = System.Drawing.Color.White
        Me.grpMode3.Location = New System.Drawing.Point(14, 433)
        Me.grpMode3.Name = "grpMode3"
        Me.grpMode3.Size = New System.Drawing.Size(508, 82)
        Me.grpMode3.TabIndex = 234
        Me.grpMode3.TabStop = False
        Me.grpMode3.Text = "Mode 3 Serial VCP && Keyboard HID: Orange LED"
        '
        'chkMode3
        '
        Me.chkMode3.AutoSize = True
        Me.chkMode3.Location = New System.Drawing.Point(16, 41)
        Me.chkMode3.Name = "chkMode3"
        Me.chkMode3.Size = New System.Drawing.Size(15, 14)
        Me.chkMode3.TabIndex = 241
        Me.chkMode3.UseVisualStyleBackColor = True
        '
        'ledMode3Active
        '
        Me.ledMode3Active.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledMode3Active.Location = New System.Drawing.Point(9, 13)
        Me.ledMode3Active.Name = "ledMode3Active"
        Me.ledMode3Active.OffColor = System.Drawing.Color.Sienna
        Me.ledMode3Active.OnColor = System.Drawing.Color.Orange
        Me.ledMode3Active.Size = New System.Drawing.Size(28, 28)
        Me.ledMode3Active.TabIndex = 185
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(40, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(453, 56)
        Me.Label22.TabIndex = 237
        Me.Label22.Text = resources.GetString("Label22.Text")
        '
        'grpResponsePad
        '
        Me.grpResponsePad.BackColor = System.Drawing.Color.DimGray
        Me.grpResponsePad.Controls.Add(Me.swiButton10)
        Me.grpResponsePad.Controls.Add(Me.swiButton9)
        Me.grpResponsePad.Controls.Add(Me.swiButton8)
        Me.grpResponsePad.Controls.Add(Me.swiButton7)
        Me.grpResponsePad.Controls.Add(Me.swiButton6)
        Me.grpResponsePad.Controls.Add(Me.swiButton5)
        Me.grpResponsePad.Controls.Add(Me.swiButton4)
        Me.grpResponsePad.Controls.Add(Me.swiButton3)
        Me.grpResponsePad.Controls.Add(Me.swiButton2)
        Me.grpResponsePad.Controls.Add(Me.swiButton1)
        Me.grpResponsePad.ForeColor = System.Drawing.Color.White
        Me.grpResponsePad.Location = New System.Drawing.Point(34, 151)
        Me.grpResponsePad.Name = "grpResponsePad"
        Me.grpResponsePad.Size = New System.Drawing.Size(465, 259)
        Me.grpResponsePad.TabIndex = 213
        Me.grpResponsePad.TabStop = False
        Me.grpResponsePad.Text = "T-Pad Buttons | Hand-helds | Foot Pedals"
        '
        'swiButton10
        '
        Me.swiButton10.InteractionMode = CType(3, NationalInstruments.UI.BooleanInteractionMode)
        Me.swiButton10.Location = New System.Drawing.Point(13, 68)
        Me.swiButton10.Name = "swiButton10"
        Me.swiButton10.Size = New System.Drawing.Size(60, 60)
        Me.swiButton10.SwitchStyle = NationalInstruments.UI.SwitchStyle.PushButton
        Me.swiButton10.TabIndex = 185
        '
        'swiButton9
        '
        Me.swiButton9.InteractionMode = CType(3, NationalInstruments.UI.BooleanInteractionMode)
        Me.swiButton9.Location = New System.Drawing.Point(56, 19)
        Me.swiButton9.Name = "swiButton9"
        Me.swiButton9.Size = New System.Drawing.Size(60, 60)
        Me.swiButton9.SwitchStyle = NationalInstruments.UI.SwitchStyle.PushButton
        Me.swiButton9.TabIndex = 184
        '
        'swiButton8
        '
        Me.swiButton8.InteractionMode = CType(3, NationalInstruments.UI.BooleanInteractionMode)
        Me.swiButton8.Location = New System.Drawing.Point(109, 46)
        Me.swiButton8.Name = "swiButton8"
        Me.swiButton8.Size = New System.Drawing.Size(60, 60)
        Me.swiButton8.SwitchStyle = NationalInstruments.UI.SwitchStyle.PushButton
        Me.swiButton8.TabIndex = 183
        '
        'swiButton7
        '
        Me.swiButton7.InteractionMode = CType(3, NationalInstruments.UI.BooleanInteractionMode)
        Me.swiButton7.Location = New System.Drawing.Point(139, 105)
        Me.swiButton7.Name = "swiButton7"
        Me.swiButton7.Size = New System.Drawing.Size(60, 60)
        Me.swiButton7.SwitchStyle = NationalInstruments.UI.SwitchStyle.PushButton
        Me.swiButton7.TabIndex = 182
        '
        'swiButton6
        '
        Me.swiButton6.InteractionMode = CType(3, NationalInstruments.UI.BooleanInteractionMode)
        Me.swiButton6.Location = New System.Drawing.Point(167, 189)
        Me.swiButton6.Name = "swiButton6"
        Me.swiButton6.Size = New System.Drawing.Size(60, 60)
        Me.swiButton6.SwitchStyle = NationalInstruments.UI.SwitchStyle.PushButton
        Me.swiButton6.TabIndex = 181
        '
        'swiButton5
        '
        Me.swiButton5.InteractionMode = CType(3, NationalInstruments.UI.BooleanInteractionMode)
        Me.swiButton5.Location = New System.Drawing.Point(241, 189)
        Me.swiButton5.Name = "swiButton5"
        Me.swiButton5.Size = New System.Drawing.Size(60, 60)
        Me.swiButton5.SwitchStyle = NationalInstruments.UI.SwitchStyle.PushButton
        Me.swiButton5.TabIndex = 180
        '
        'swiButton4
        '
        Me.swiButton4.InteractionMode = CType(3, NationalInstruments.UI.BooleanInteractionMode)
        Me.swiButton4.Location = New System.Drawing.Point(268, 105)
        Me.swiButton4.Name = "swiButton4"
        Me.swiButton4.Size = New System.Drawing.Size(60, 60)
        Me.swiButton4.SwitchStyle = NationalInstruments.UI.SwitchStyle.PushButton
        Me.swiButton4.TabIndex = 179
        '
        'swiButton3
        '
        Me.swiButton3.InteractionMode = CType(3, NationalInstruments.UI.BooleanInteractionMode)
        Me.swiButton3.Location = New System.Drawing.Point(291, 46)
        Me.swiButton3.Name = "swiButton3"
        Me.swiButton3.Size = New System.Drawing.Size(60, 60)
        Me.swiButton3.SwitchStyle = NationalInstruments.UI.SwitchStyle.PushButton
        Me.swiButton3.TabIndex = 178
        '
        'swiButton2
        '
        Me.swiButton2.InteractionMode = CType(3, NationalInstruments.UI.BooleanInteractionMode)
        Me.swiButton2.Location = New System.Drawing.Point(346, 19)
        Me.swiButton2.Name = "swiButton2"
        Me.swiButton2.Size = New System.Drawing.Size(60, 60)
        Me.swiButton2.SwitchStyle = NationalInstruments.UI.SwitchStyle.PushButton
        Me.swiButton2.TabIndex = 177
        '
        'swiButton1
        '
        Me.swiButton1.InteractionMode = CType(3, NationalInstruments.UI.BooleanInteractionMode)
        Me.swiButton1.Location = New System.Drawing.Point(390, 67)
        Me.swiButton1.Name = "swiButton1"
        Me.swiButton1.Size = New System.Drawing.Size(60, 60)
        Me.swiButton1.SwitchStyle = NationalInstruments.UI.SwitchStyle.PushButton
        Me.swiButton1.TabIndex = 176
        '
        'grpMode2
        '
        Me.grpMode2.Controls.Add(Me.chkMode2)
        Me.grpMode2.Controls.Add(Me.Label21)
        Me.grpMode2.Controls.Add(Me.ledMode2Active)
        Me.grpMode2.ForeColor = System.Drawing.Color.White
        Me.grpMode2.Location = New System.Drawing.Point(534, 321)
        Me.grpMode2.Name = "grpMode2"
        Me.grpMode2.Size = New System.Drawing.Size(352, 100)
        Me.grpMode2.TabIndex = 233
        Me.grpMode2.TabStop = False
        Me.grpMode2.Text = "Mode 2 Serial VCP: Green LED"
        '
        'chkMode2
        '
        Me.chkMode2.AutoSize = True
        Me.chkMode2.Location = New System.Drawing.Point(15, 41)
        Me.chkMode2.Name = "chkMode2"
        Me.chkMode2.Size = New System.Drawing.Size(15, 14)
        Me.chkMode2.TabIndex = 240
        Me.chkMode2.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(40, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(306, 75)
        Me.Label21.TabIndex = 236
        Me.Label21.Text = resources.GetString("Label21.Text")
        '
        'ledMode2Active
        '
        Me.ledMode2Active.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledMode2Active.Location = New System.Drawing.Point(8, 13)
        Me.ledMode2Active.Name = "ledMode2Active"
        Me.ledMode2Active.Size = New System.Drawing.Size(28, 28)
        Me.ledMode2Active.TabIndex = 185
        '
        'grpMode1
        '
        Me.grpMode1.Controls.Add(Me.chkMode1)
        Me.grpMode1.Controls.Add(Me.Label13)
        Me.grpMode1.Controls.Add(Me.ledMode1Active)
        Me.grpMode1.ForeColor = System.Drawing.Color.White
        Me.grpMode1.Location = New System.Drawing.Point(534, 243)
        Me.grpMode1.Name = "grpMode1"
        Me.grpMode1.Size = New System.Drawing.Size(352, 66)
        Me.grpMode1.TabIndex = 232
        Me.grpMode1.TabStop = False
        Me.grpMode1.Text = "Mode 1 Keyboard HID: Red LED"
        '
        'chkMode1
        '
        Me.chkMode1.AutoSize = True
        Me.chkMode1.Location = New System.Drawing.Point(16, 40)
        Me.chkMode1.Name = "chkMode1"
        Me.chkMode1.Size = New System.Drawing.Size(15, 14)
        Me.chkMode1.TabIndex = 239
        Me.chkMode1.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(40, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(306, 41)
        Me.Label13.TabIndex = 235
        Me.Label13.Text = "Buttons, Hand-helds or Foot Pedals produce keystrokes: a, b, c, d, e, f, g, h, i, " & _
            "k. Optos: k && l. Voice Key: m.  TTL in: n."
        '
        'ledMode1Active
        '
        Me.ledMode1Active.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledMode1Active.Location = New System.Drawing.Point(9, 13)
        Me.ledMode1Active.Name = "ledMode1Active"
        Me.ledMode1Active.OffColor = System.Drawing.Color.DarkRed
        Me.ledMode1Active.OnColor = System.Drawing.Color.Red
        Me.ledMode1Active.Size = New System.Drawing.Size(28, 28)
        Me.ledMode1Active.TabIndex = 184
        '
        'chkTTLClearAll
        '
        Me.chkTTLClearAll.AutoSize = True
        Me.chkTTLClearAll.Location = New System.Drawing.Point(450, 7)
        Me.chkTTLClearAll.Name = "chkTTLClearAll"
        Me.chkTTLClearAll.Size = New System.Drawing.Size(63, 17)
        Me.chkTTLClearAll.TabIndex = 243
        Me.chkTTLClearAll.Text = "Clear all"
        Me.chkTTLClearAll.UseVisualStyleBackColor = True
        Me.chkTTLClearAll.Visible = False
        '
        'cmdResetMode4Timer
        '
        Me.cmdResetMode4Timer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdResetMode4Timer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResetMode4Timer.Location = New System.Drawing.Point(262, 1461)
        Me.cmdResetMode4Timer.Name = "cmdResetMode4Timer"
        Me.cmdResetMode4Timer.Size = New System.Drawing.Size(75, 23)
        Me.cmdResetMode4Timer.TabIndex = 242
        Me.cmdResetMode4Timer.Text = "Reset Timer"
        Me.cmdResetMode4Timer.UseVisualStyleBackColor = False
        Me.cmdResetMode4Timer.Visible = False
    End Sub

End Class
