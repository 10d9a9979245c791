Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit Hilfe des Windows Form-Designers möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'TbPgLimits
        '
        Me.TbPgLimits.Location = New System.Drawing.Point(4, 22)
        Me.TbPgLimits.Name = "TbPgLimits"
        Me.TbPgLimits.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgLimits.Size = New System.Drawing.Size(838, 564)
        Me.TbPgLimits.TabIndex = 0
        Me.TbPgLimits.Text = "Limits"
        Me.TbPgLimits.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Lbl19)
        Me.GroupBox1.Controls.Add(Me.LblP19)
        Me.GroupBox1.Controls.Add(Me.CbbxP19)
        Me.GroupBox1.Controls.Add(Me.LblP15)
        Me.GroupBox1.Controls.Add(Me.CbbxP15)
        Me.GroupBox1.Controls.Add(Me.LblP13)
        Me.GroupBox1.Controls.Add(Me.CbbxP13)
        Me.GroupBox1.Controls.Add(Me.LblP12)
        Me.GroupBox1.Controls.Add(Me.CbbxP12)
        Me.GroupBox1.Controls.Add(Me.LblP10)
        Me.GroupBox1.Controls.Add(Me.CbBxP10)
        Me.GroupBox1.Controls.Add(Me.Lbl15)
        Me.GroupBox1.Controls.Add(Me.Lbl13)
        Me.GroupBox1.Controls.Add(Me.Lbl12)
        Me.GroupBox1.Controls.Add(Me.Lbl10)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(829, 158)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'Lbl19
        '
        Me.Lbl19.AutoSize = True
        Me.Lbl19.Location = New System.Drawing.Point(6, 130)
        Me.Lbl19.Name = "Lbl19"
        Me.Lbl19.Size = New System.Drawing.Size(26, 13)
        Me.Lbl19.TabIndex = 98
        Me.Lbl19.Text = "P19"
        '
        'LblP19
        '
        Me.LblP19.AutoSize = True
        Me.LblP19.Location = New System.Drawing.Point(374, 130)
        Me.LblP19.Name = "LblP19"
        Me.LblP19.Size = New System.Drawing.Size(111, 13)
        Me.LblP19.TabIndex = 97
        Me.LblP19.Text = "Sicherheitszeit Betrieb"
        '
        'CbbxP19
        '
        Me.CbbxP19.FormattingEnabled = True
        Me.CbbxP19.Items.AddRange(New Object() {"1 s", "2 s"})
        Me.CbbxP19.Location = New System.Drawing.Point(53, 127)
        Me.CbbxP19.Name = "CbbxP19"
        Me.CbbxP19.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP19.TabIndex = 5
        '
        'LblP15
        '
        Me.LblP15.AutoSize = True
        Me.LblP15.Location = New System.Drawing.Point(374, 103)
        Me.LblP15.Name = "LblP15"
        Me.LblP15.Size = New System.Drawing.Size(90, 13)
        Me.LblP15.TabIndex = 95
        Me.LblP15.Text = "Luftüberwachung"
        '
        'CbbxP15
        '
        Me.CbbxP15.FormattingEnabled = True
        Me.CbbxP15.Items.AddRange(New Object() {"(0) Funktion Aus", "(1) Mit Sicherheitsabschaltung", "(2) Mit Störverriegelung"})
        Me.CbbxP15.Location = New System.Drawing.Point(53, 100)
        Me.CbbxP15.Name = "CbbxP15"
        Me.CbbxP15.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP15.TabIndex = 3
        '
        'LblP13
        '
        Me.LblP13.AutoSize = True
        Me.LblP13.Location = New System.Drawing.Point(374, 76)
        Me.LblP13.Name = "LblP13"
        Me.LblP13.Size = New System.Drawing.Size(106, 13)
        Me.LblP13.TabIndex = 93
        Me.LblP13.Text = "Gasmangelsicherung"
        '
        'CbbxP13
        '
        Me.CbbxP13.FormattingEnabled = True
        Me.CbbxP13.Items.AddRange(New Object() {"(0) Funktion Aus", "(1) Mit Sicherheitsabschaltung", "(2) Mit Störverriegelung"})
        Me.CbbxP13.Location = New System.Drawing.Point(53, 73)
        Me.CbbxP13.Name = "CbbxP13"
        Me.CbbxP13.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP13.TabIndex = 2
        '
        'LblP12
        '
        Me.LblP12.AutoSize = True
        Me.LblP12.Location = New System.Drawing.Point(374, 49)
        Me.LblP12.Name = "LblP12"
        Me.LblP12.Size = New System.Drawing.Size(120, 13)
        Me.LblP12.TabIndex = 91
        Me.LblP12.Text = "Gasüberdrucksicherung"
        '
        'CbbxP12
        '
        Me.CbbxP12.FormattingEnabled = True
        Me.CbbxP12.Items.AddRange(New Object() {"(0) Funktion Aus", "(1) Mit Sicherheitsabschaltung", "(2) Mit Störverriegelung"})
        Me.CbbxP12.Location = New System.Drawing.Point(53, 46)
        Me.CbbxP12.Name = "CbbxP12"
        Me.CbbxP12.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP12.TabIndex = 1
        '
        'LblP10
        '
        Me.LblP10.AutoSize = True
        Me.LblP10.Location = New System.Drawing.Point(374, 22)
        Me.LblP10.Name = "LblP10"
        Me.LblP10.Size = New System.Drawing.Size(46, 13)
        Me.LblP10.TabIndex = 89
        Me.LblP10.Text = "Not-Halt"
        '
        'CbBxP10
        '
        Me.CbBxP10.FormattingEnabled = True
        Me.CbBxP10.Items.AddRange(New Object() {"(0) Funktion Aus", "(1) Mit Sicherheitsabschaltung", "(2) Mit Störverriegelung"})
        Me.CbBxP10.Location = New System.Drawing.Point(53, 19)
        Me.CbBxP10.Name = "CbBxP10"
        Me.CbBxP10.Size = New System.Drawing.Size(290, 21)
        Me.CbBxP10.TabIndex = 0
        '
        'Lbl15
        '
        Me.Lbl15.AutoSize = True
        Me.Lbl15.Location = New System.Drawing.Point(6, 103)
        Me.Lbl15.Name = "Lbl15"
        Me.Lbl15.Size = New System.Drawing.Size(26, 13)
        Me.Lbl15.TabIndex = 87
        Me.Lbl15.Text = "P15"
        '
        'Lbl13
        '
        Me.Lbl13.AutoSize = True
        Me.Lbl13.Location = New System.Drawing.Point(6, 76)
        Me.Lbl13.Name = "Lbl13"
        Me.Lbl13.Size = New System.Drawing.Size(26, 13)
        Me.Lbl13.TabIndex = 86
        Me.Lbl13.Text = "P13"
        '
        'Lbl12
        '
        Me.Lbl12.AutoSize = True
        Me.Lbl12.Location = New System.Drawing.Point(6, 49)
        Me.Lbl12.Name = "Lbl12"
        Me.Lbl12.Size = New System.Drawing.Size(26, 13)
        Me.Lbl12.TabIndex = 85
        Me.Lbl12.Text = "P12"
        '
        'Lbl10
        '
        Me.Lbl10.AutoSize = True
        Me.Lbl10.Location = New System.Drawing.Point(6, 22)
        Me.Lbl10.Name = "Lbl10"
        Me.Lbl10.Size = New System.Drawing.Size(26, 13)
        Me.Lbl10.TabIndex = 84
        Me.Lbl10.Text = "P10"
        '
        'TbPgTemps
        '
        Me.TbPgTemps.Controls.Add(Me.GroupBox7)
        Me.TbPgTemps.Location = New System.Drawing.Point(4, 22)
        Me.TbPgTemps.Name = "TbPgTemps"
        Me.TbPgTemps.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgTemps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TbPgTemps.Size = New System.Drawing.Size(838, 564)
        Me.TbPgTemps.TabIndex = 1
        Me.TbPgTemps.Text = "Temperaturüberwachung"
        Me.TbPgTemps.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.LblP22Limits)
        Me.GroupBox7.Controls.Add(Me.Lbl26)
        Me.GroupBox7.Controls.Add(Me.Lbl24)
        Me.GroupBox7.Controls.Add(Me.Lbl23)
        Me.GroupBox7.Controls.Add(Me.Lbl25)
        Me.GroupBox7.Controls.Add(Me.Lbl22)
        Me.GroupBox7.Controls.Add(Me.Lbl20)
        Me.GroupBox7.Controls.Add(Me.TxtBxP26)
        Me.GroupBox7.Controls.Add(Me.LblP26)
        Me.GroupBox7.Controls.Add(Me.TxtBxP23)
        Me.GroupBox7.Controls.Add(Me.LblP23)
        Me.GroupBox7.Controls.Add(Me.TxtBxP25)
        Me.GroupBox7.Controls.Add(Me.TxtBxP24)
        Me.GroupBox7.Controls.Add(Me.LblP25)
        Me.GroupBox7.Controls.Add(Me.LblP24)
        Me.GroupBox7.Controls.Add(Me.LblP22)
        Me.GroupBox7.Controls.Add(Me.CbbxP22)
        Me.GroupBox7.Controls.Add(Me.LblP20)
        Me.GroupBox7.Controls.Add(Me.CbbxP20)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(829, 198)
        Me.GroupBox7.TabIndex = 22
        Me.GroupBox7.TabStop = False
        '
        'LblP22Limits
        '
        Me.LblP22Limits.AutoSize = True
        Me.LblP22Limits.Location = New System.Drawing.Point(566, 49)
        Me.LblP22Limits.Name = "LblP22Limits"
        Me.LblP22Limits.Size = New System.Drawing.Size(13, 13)
        Me.LblP22Limits.TabIndex = 115
        Me.LblP22Limits.Text = "[]"
        '
        'Lbl26
        '
        Me.Lbl26.AutoSize = True
        Me.Lbl26.Location = New System.Drawing.Point(6, 152)
        Me.Lbl26.Name = "Lbl26"
        Me.Lbl26.Size = New System.Drawing.Size(26, 13)
        Me.Lbl26.TabIndex = 114
        Me.Lbl26.Text = "P26"
        '
        'Lbl24
        '
        Me.Lbl24.AutoSize = True
        Me.Lbl24.Location = New System.Drawing.Point(6, 100)
        Me.Lbl24.Name = "Lbl24"
        Me.Lbl24.Size = New System.Drawing.Size(26, 13)
        Me.Lbl24.TabIndex = 113
        Me.Lbl24.Text = "P24"
        '
        'Lbl23
        '
        Me.Lbl23.AutoSize = True
        Me.Lbl23.Location = New System.Drawing.Point(6, 76)
        Me.Lbl23.Name = "Lbl23"
        Me.Lbl23.Size = New System.Drawing.Size(26, 13)
        Me.Lbl23.TabIndex = 112
        Me.Lbl23.Text = "P23"
        '
        'Lbl25
        '
        Me.Lbl25.AutoSize = True
        Me.Lbl25.Location = New System.Drawing.Point(6, 126)
        Me.Lbl25.Name = "Lbl25"
        Me.Lbl25.Size = New System.Drawing.Size(26, 13)
        Me.Lbl25.TabIndex = 111
        Me.Lbl25.Text = "P25"
        '
        'Lbl22
        '
        Me.Lbl22.AutoSize = True
        Me.Lbl22.Location = New System.Drawing.Point(6, 49)
        Me.Lbl22.Name = "Lbl22"
        Me.Lbl22.Size = New System.Drawing.Size(26, 13)
        Me.Lbl22.TabIndex = 110
        Me.Lbl22.Text = "P22"
        '
        'Lbl20
        '
        Me.Lbl20.AutoSize = True
        Me.Lbl20.Location = New System.Drawing.Point(6, 22)
        Me.Lbl20.Name = "Lbl20"
        Me.Lbl20.Size = New System.Drawing.Size(26, 13)
        Me.Lbl20.TabIndex = 109
        Me.Lbl20.Text = "P20"
        '
        'TxtBxP26
        '
        Me.TxtBxP26.Location = New System.Drawing.Point(243, 149)
        Me.TxtBxP26.Name = "TxtBxP26"
        Me.TxtBxP26.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP26.TabIndex = 5
        '
        'LblP26
        '
        Me.LblP26.AutoSize = True
        Me.LblP26.Location = New System.Drawing.Point(374, 152)
        Me.LblP26.Name = "LblP26"
        Me.LblP26.Size = New System.Drawing.Size(116, 13)
        Me.LblP26.TabIndex = 33
        Me.LblP26.Text = "K Temperaturhysterese"
        '
        'TxtBxP23
        '
        Me.TxtBxP23.Location = New System.Drawing.Point(243, 73)
        Me.TxtBxP23.Name = "TxtBxP23"
        Me.TxtBxP23.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP23.TabIndex = 2
        '
        'LblP23
        '
        Me.LblP23.AutoSize = True
        Me.LblP23.Location = New System.Drawing.Point(374, 76)
        Me.LblP23.Name = "LblP23"
        Me.LblP23.Size = New System.Drawing.Size(162, 13)
        Me.LblP23.TabIndex = 31
        Me.LblP23.Text = "K Grenzwert Temperaturdifferenz"
        '
        'TxtBxP25
        '
        Me.TxtBxP25.Location = New System.Drawing.Point(243, 123)
        Me.TxtBxP25.Name = "TxtBxP25"
        Me.TxtBxP25.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP25.TabIndex = 4
        '
        'TxtBxP24
        '
        Me.TxtBxP24.Location = New System.Drawing.Point(243, 97)
        Me.TxtBxP24.Name = "TxtBxP24"
        Me.TxtBxP24.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP24.TabIndex = 3
        '
        'LblP25
        '
        Me.LblP25.AutoSize = True
        Me.LblP25.Location = New System.Drawing.Point(374, 126)
        Me.LblP25.Name = "LblP25"
        Me.LblP25.Size = New System.Drawing.Size(122, 13)
        Me.LblP25.TabIndex = 29
        Me.LblP25.Text = "K Grenzwert STB/ASTB"
        '
        'LblP24
        '
        Me.LblP24.AutoSize = True
        Me.LblP24.Location = New System.Drawing.Point(374, 100)
        Me.LblP24.Name = "LblP24"
        Me.LblP24.Size = New System.Drawing.Size(93, 13)
        Me.LblP24.TabIndex = 27
        Me.LblP24.Text = "K Grenzwert STW"
        '
        'LblP22
        '
        Me.LblP22.AutoSize = True
        Me.LblP22.Location = New System.Drawing.Point(374, 49)
        Me.LblP22.Name = "LblP22"
        Me.LblP22.Size = New System.Drawing.Size(80, 13)
        Me.LblP22.TabIndex = 25
        Me.LblP22.Text = "Thermoelement"
        '
        'CbbxP22
        '
        Me.CbbxP22.FormattingEnabled = True
        Me.CbbxP22.Items.AddRange(New Object() {"(1) Typ K", "(2) Typ N", "(3) Typ S"})
        Me.CbbxP22.Location = New System.Drawing.Point(53, 46)
        Me.CbbxP22.Name = "CbbxP22"
        Me.CbbxP22.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP22.TabIndex = 1
        '
        'LblP20
        '
        Me.LblP20.AutoSize = True
        Me.LblP20.Location = New System.Drawing.Point(374, 22)
        Me.LblP20.Name = "LblP20"
        Me.LblP20.Size = New System.Drawing.Size(179, 13)
        Me.LblP20.TabIndex = 23
        Me.LblP20.Text = "Temperaturüberwachung Betriebsart"
        '
        'CbbxP20
        '
        Me.CbbxP20.FormattingEnabled = True
        Me.CbbxP20.Items.AddRange(New Object() {"(0) Funktion Aus", "(1) STW-Funktion", "(2) STB-Funktion", "(3) STW- und STB-Funktion"})
        Me.CbbxP20.Location = New System.Drawing.Point(53, 19)
        Me.CbbxP20.Name = "CbbxP20"
        Me.CbbxP20.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP20.TabIndex = 0
        '
        'TbPgAir
        '
        Me.TbPgAir.Controls.Add(Me.GroupBox11)
        Me.TbPgAir.Controls.Add(Me.GroupBox9)
        Me.TbPgAir.Controls.Add(Me.GroupBox10)
        Me.TbPgAir.Controls.Add(Me.GroupBox8)
        Me.TbPgAir.Location = New System.Drawing.Point(4, 22)
        Me.TbPgAir.Name = "TbPgAir"
        Me.TbPgAir.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgAir.Size = New System.Drawing.Size(838, 564)
        Me.TbPgAir.TabIndex = 2
        Me.TbPgAir.Text = "Luft"
        Me.TbPgAir.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Lbl32)
        Me.GroupBox11.Controls.Add(Me.CbbxP32)
        Me.GroupBox11.Controls.Add(Me.LblP32)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 486)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(829, 57)
        Me.GroupBox11.TabIndex = 47
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Ventilieren"
        '
        'Lbl32
        '
        Me.Lbl32.AutoSize = True
        Me.Lbl32.Location = New System.Drawing.Point(6, 22)
        Me.Lbl32.Name = "Lbl32"
        Me.Lbl32.Size = New System.Drawing.Size(26, 13)
        Me.Lbl32.TabIndex = 88
        Me.Lbl32.Text = "P32"
        '
        'CbbxP32
        '
        Me.CbbxP32.FormattingEnabled = True
        Me.CbbxP32.Items.AddRange(New Object() {"(0) Aus, maximale Leistung", "(1) Ein, maximale Leistung", "(2) Aus, Regelfreigabe"})
        Me.CbbxP32.Location = New System.Drawing.Point(53, 19)
        Me.CbbxP32.Name = "CbbxP32"
        Me.CbbxP32.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP32.TabIndex = 16
        '
        'LblP32
        '
        Me.LblP32.AutoSize = True
        Me.LblP32.Location = New System.Drawing.Point(374, 22)
        Me.LblP32.Name = "LblP32"
        Me.LblP32.Size = New System.Drawing.Size(120, 13)
        Me.LblP32.TabIndex = 17
        Me.LblP32.Text = "Luftströmung Ventilieren"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Lbl46)
        Me.GroupBox9.Controls.Add(Me.Lbl47)
        Me.GroupBox9.Controls.Add(Me.Lbl44)
        Me.GroupBox9.Controls.Add(Me.Lbl45)
        Me.GroupBox9.Controls.Add(Me.TxtBxP47)
        Me.GroupBox9.Controls.Add(Me.Lbl42)
        Me.GroupBox9.Controls.Add(Me.LblP47)
        Me.GroupBox9.Controls.Add(Me.Lbl41)
        Me.GroupBox9.Controls.Add(Me.LblP46)
        Me.GroupBox9.Controls.Add(Me.Lbl40)
        Me.GroupBox9.Controls.Add(Me.CbbxP46)
        Me.GroupBox9.Controls.Add(Me.CbbxP40)
        Me.GroupBox9.Controls.Add(Me.TxtBxP45)
        Me.GroupBox9.Controls.Add(Me.LblP45)
        Me.GroupBox9.Controls.Add(Me.LblP40)
        Me.GroupBox9.Controls.Add(Me.CbbxP41)
        Me.GroupBox9.Controls.Add(Me.TxtBxP44)
        Me.GroupBox9.Controls.Add(Me.LblP41)
        Me.GroupBox9.Controls.Add(Me.LblP44)
        Me.GroupBox9.Controls.Add(Me.LblP42)
        Me.GroupBox9.Controls.Add(Me.TxtBxP42)
        Me.GroupBox9.Location = New System.Drawing.Point(3, 144)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(829, 205)
        Me.GroupBox9.TabIndex = 45
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Leistungssteuerung"
        '
        'Lbl46
        '
        Me.Lbl46.AutoSize = True
        Me.Lbl46.Location = New System.Drawing.Point(6, 154)
        Me.Lbl46.Name = "Lbl46"
        Me.Lbl46.Size = New System.Drawing.Size(26, 13)
        Me.Lbl46.TabIndex = 90
        Me.Lbl46.Text = "P46"
        '
        'Lbl47
        '
        Me.Lbl47.AutoSize = True
        Me.Lbl47.Location = New System.Drawing.Point(6, 181)
        Me.Lbl47.Name = "Lbl47"
        Me.Lbl47.Size = New System.Drawing.Size(26, 13)
        Me.Lbl47.TabIndex = 89
        Me.Lbl47.Text = "P47"
        '
        'Lbl44
        '
        Me.Lbl44.AutoSize = True
        Me.Lbl44.Location = New System.Drawing.Point(7, 102)
        Me.Lbl44.Name = "Lbl44"
        Me.Lbl44.Size = New System.Drawing.Size(26, 13)
        Me.Lbl44.TabIndex = 88
        Me.Lbl44.Text = "P44"
        '
        'Lbl45
        '
        Me.Lbl45.AutoSize = True
        Me.Lbl45.Location = New System.Drawing.Point(6, 128)
        Me.Lbl45.Name = "Lbl45"
        Me.Lbl45.Size = New System.Drawing.Size(26, 13)
        Me.Lbl45.TabIndex = 87
        Me.Lbl45.Text = "P45"
        '
        'TxtBxP47
        '
        Me.TxtBxP47.Location = New System.Drawing.Point(243, 178)
        Me.TxtBxP47.Name = "TxtBxP47"
        Me.TxtBxP47.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP47.TabIndex = 6
        '
        'Lbl42
        '
        Me.Lbl42.AutoSize = True
        Me.Lbl42.Location = New System.Drawing.Point(7, 76)
        Me.Lbl42.Name = "Lbl42"
        Me.Lbl42.Size = New System.Drawing.Size(26, 13)
        Me.Lbl42.TabIndex = 86
        Me.Lbl42.Text = "P42"
        '
        'LblP47
        '
        Me.LblP47.AutoSize = True
        Me.LblP47.Location = New System.Drawing.Point(375, 181)
        Me.LblP47.Name = "LblP47"
        Me.LblP47.Size = New System.Drawing.Size(130, 13)
        Me.LblP47.TabIndex = 41
        Me.LblP47.Text = "min Zeitlimit Regelfreigabe"
        '
        'Lbl41
        '
        Me.Lbl41.AutoSize = True
        Me.Lbl41.Location = New System.Drawing.Point(6, 49)
        Me.Lbl41.Name = "Lbl41"
        Me.Lbl41.Size = New System.Drawing.Size(26, 13)
        Me.Lbl41.TabIndex = 85
        Me.Lbl41.Text = "P41"
        '
        'LblP46
        '
        Me.LblP46.AutoSize = True
        Me.LblP46.Location = New System.Drawing.Point(374, 154)
        Me.LblP46.Name = "LblP46"
        Me.LblP46.Size = New System.Drawing.Size(145, 13)
        Me.LblP46.TabIndex = 39
        Me.LblP46.Text = "Rückmeldung Brennerbetrieb"
        '
        'Lbl40
        '
        Me.Lbl40.AutoSize = True
        Me.Lbl40.Location = New System.Drawing.Point(6, 22)
        Me.Lbl40.Name = "Lbl40"
        Me.Lbl40.Size = New System.Drawing.Size(26, 13)
        Me.Lbl40.TabIndex = 84
        Me.Lbl40.Text = "P40"
        '
        'CbbxP46
        '
        Me.CbbxP46.FormattingEnabled = True
        Me.CbbxP46.Items.AddRange(New Object() {"(0) Aus", "(1) Ein"})
        Me.CbbxP46.Location = New System.Drawing.Point(53, 151)
        Me.CbbxP46.Name = "CbbxP46"
        Me.CbbxP46.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP46.TabIndex = 5
        '
        'CbbxP40
        '
        Me.CbbxP40.FormattingEnabled = True
        Me.CbbxP40.Items.AddRange(New Object() {"(0) Aus", "(1) Mit IC 20", "(2) Mit IC 40", "(3) Mit RBW", "(4) Mit Frequenzumrichter"})
        Me.CbbxP40.Location = New System.Drawing.Point(53, 19)
        Me.CbbxP40.Name = "CbbxP40"
        Me.CbbxP40.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP40.TabIndex = 0
        '
        'TxtBxP45
        '
        Me.TxtBxP45.Location = New System.Drawing.Point(243, 125)
        Me.TxtBxP45.Name = "TxtBxP45"
        Me.TxtBxP45.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP45.TabIndex = 4
        '
        'LblP45
        '
        Me.LblP45.AutoSize = True
        Me.LblP45.Location = New System.Drawing.Point(374, 128)
        Me.LblP45.Name = "LblP45"
        Me.LblP45.Size = New System.Drawing.Size(116, 13)
        Me.LblP45.TabIndex = 37
        Me.LblP45.Text = "s Minimale Freigabezeit"
        '
        'LblP40
        '
        Me.LblP40.AutoSize = True
        Me.LblP40.Location = New System.Drawing.Point(374, 22)
        Me.LblP40.Name = "LblP40"
        Me.LblP40.Size = New System.Drawing.Size(99, 13)
        Me.LblP40.TabIndex = 23
        Me.LblP40.Text = "Leistungssteuerung"
        '
        'CbbxP41
        '
        Me.CbbxP41.FormattingEnabled = True
        Me.CbbxP41.Items.AddRange(New Object() {"(0) Aus, Abfrage der Leistungen", "(1) Ein, bis Min./Max. Leistung", "(2) Ein, bis Max. Leistung", "(3) Ein, bis Min. Leistung"})
        Me.CbbxP41.Location = New System.Drawing.Point(53, 46)
        Me.CbbxP41.Name = "CbbxP41"
        Me.CbbxP41.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP41.TabIndex = 1
        '
        'TxtBxP44
        '
        Me.TxtBxP44.Location = New System.Drawing.Point(243, 99)
        Me.TxtBxP44.Name = "TxtBxP44"
        Me.TxtBxP44.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP44.TabIndex = 3
        '
        'LblP41
        '
        Me.LblP41.AutoSize = True
        Me.LblP41.Location = New System.Drawing.Point(374, 49)
        Me.LblP41.Name = "LblP41"
        Me.LblP41.Size = New System.Drawing.Size(112, 13)
        Me.LblP41.TabIndex = 25
        Me.LblP41.Text = "Laufzeitauswahl RBW"
        '
        'LblP44
        '
        Me.LblP44.AutoSize = True
        Me.LblP44.Location = New System.Drawing.Point(374, 102)
        Me.LblP44.Name = "LblP44"
        Me.LblP44.Size = New System.Drawing.Size(165, 13)
        Me.LblP44.TabIndex = 35
        Me.LblP44.Text = "s Verzögerungszeit Regelfreigabe"
        '
        'LblP42
        '
        Me.LblP42.AutoSize = True
        Me.LblP42.Location = New System.Drawing.Point(374, 76)
        Me.LblP42.Name = "LblP42"
        Me.LblP42.Size = New System.Drawing.Size(81, 13)
        Me.LblP42.TabIndex = 33
        Me.LblP42.Text = "s Laufzeit RBW"
        '
        'TxtBxP42
        '
        Me.TxtBxP42.Location = New System.Drawing.Point(243, 73)
        Me.TxtBxP42.Name = "TxtBxP42"
        Me.TxtBxP42.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP42.TabIndex = 2
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Lbl38)
        Me.GroupBox10.Controls.Add(Me.ChkBxTimerK5)
        Me.GroupBox10.Controls.Add(Me.Lbl37)
        Me.GroupBox10.Controls.Add(Me.TxtBxP37)
        Me.GroupBox10.Controls.Add(Me.Lbl35)
        Me.GroupBox10.Controls.Add(Me.LblP37)
        Me.GroupBox10.Controls.Add(Me.Lbl34)
        Me.GroupBox10.Controls.Add(Me.TxtBxP34)
        Me.GroupBox10.Controls.Add(Me.LblP34)
        Me.GroupBox10.Controls.Add(Me.CbbxP35)
        Me.GroupBox10.Controls.Add(Me.LblP38)
        Me.GroupBox10.Controls.Add(Me.LblP35)
        Me.GroupBox10.Controls.Add(Me.CbbxP38)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 355)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(829, 125)
        Me.GroupBox10.TabIndex = 46
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Spülung"
        '
        'Lbl38
        '
        Me.Lbl38.AutoSize = True
        Me.Lbl38.Location = New System.Drawing.Point(6, 102)
        Me.Lbl38.Name = "Lbl38"
        Me.Lbl38.Size = New System.Drawing.Size(26, 13)
        Me.Lbl38.TabIndex = 88
        Me.Lbl38.Text = "P38"
        '
        'ChkBxTimerK5
        '
        Me.ChkBxTimerK5.AutoSize = True
        Me.ChkBxTimerK5.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ChkBxTimerK5.Location = New System.Drawing.Point(702, 21)
        Me.ChkBxTimerK5.Name = "ChkBxTimerK5"
        Me.ChkBxTimerK5.Size = New System.Drawing.Size(97, 17)
        Me.ChkBxTimerK5.TabIndex = 6
        Me.ChkBxTimerK5.Text = "TimerK5 active"
        Me.ChkBxTimerK5.UseVisualStyleBackColor = True
        Me.ChkBxTimerK5.Visible = False
        '
        'Lbl37
        '
        Me.Lbl37.AutoSize = True
        Me.Lbl37.Location = New System.Drawing.Point(6, 75)
        Me.Lbl37.Name = "Lbl37"
        Me.Lbl37.Size = New System.Drawing.Size(26, 13)
        Me.Lbl37.TabIndex = 87
        Me.Lbl37.Text = "P37"
        '
        'TxtBxP37
        '
        Me.TxtBxP37.Location = New System.Drawing.Point(243, 72)
        Me.TxtBxP37.Name = "TxtBxP37"
        Me.TxtBxP37.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP37.TabIndex = 2
        '
        'Lbl35
        '
        Me.Lbl35.AutoSize = True
        Me.Lbl35.Location = New System.Drawing.Point(7, 49)
        Me.Lbl35.Name = "Lbl35"
        Me.Lbl35.Size = New System.Drawing.Size(26, 13)
        Me.Lbl35.TabIndex = 86
        Me.Lbl35.Text = "P35"
        '
        'LblP37
        '
        Me.LblP37.AutoSize = True
        Me.LblP37.Location = New System.Drawing.Point(375, 75)
        Me.LblP37.Name = "LblP37"
        Me.LblP37.Size = New System.Drawing.Size(76, 13)
        Me.LblP37.TabIndex = 31
        Me.LblP37.Text = "s Nachspülzeit"
        '
        'Lbl34
        '
        Me.Lbl34.AutoSize = True
        Me.Lbl34.Location = New System.Drawing.Point(6, 22)
        Me.Lbl34.Name = "Lbl34"
        Me.Lbl34.Size = New System.Drawing.Size(26, 13)
        Me.Lbl34.TabIndex = 85
        Me.Lbl34.Text = "P34"
        '
        'TxtBxP34
        '
        Me.TxtBxP34.Location = New System.Drawing.Point(243, 19)
        Me.TxtBxP34.Name = "TxtBxP34"
        Me.TxtBxP34.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP34.TabIndex = 0
        '
        'LblP34
        '
        Me.LblP34.AutoSize = True
        Me.LblP34.Location = New System.Drawing.Point(375, 22)
        Me.LblP34.Name = "LblP34"
        Me.LblP34.Size = New System.Drawing.Size(66, 13)
        Me.LblP34.TabIndex = 29
        Me.LblP34.Text = "s Vorspülzeit"
        '
        'CbbxP35
        '
        Me.CbbxP35.FormattingEnabled = True
        Me.CbbxP35.Items.AddRange(New Object() {"(0) Aus", "(1) Mit Sicherheitsabschaltung", "(2) Mit Störverriegelung"})
        Me.CbbxP35.Location = New System.Drawing.Point(53, 46)
        Me.CbbxP35.Name = "CbbxP35"
        Me.CbbxP35.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP35.TabIndex = 1
        '
        'LblP38
        '
        Me.LblP38.AutoSize = True
        Me.LblP38.Location = New System.Drawing.Point(375, 102)
        Me.LblP38.Name = "LblP38"
        Me.LblP38.Size = New System.Drawing.Size(128, 13)
        Me.LblP38.TabIndex = 21
        Me.LblP38.Text = "Luftströmung Nachspülen"
        '
        'LblP35
        '
        Me.LblP35.AutoSize = True
        Me.LblP35.Location = New System.Drawing.Point(375, 49)
        Me.LblP35.Name = "LblP35"
        Me.LblP35.Size = New System.Drawing.Size(118, 13)
        Me.LblP35.TabIndex = 19
        Me.LblP35.Text = "Luftströmung Vorspülen"
        '
        'CbbxP38
        '
        Me.CbbxP38.FormattingEnabled = True
        Me.CbbxP38.Items.AddRange(New Object() {"(0) Ein, maximale Leistung", "(1) Aus, maximale Leistung", "(2) Aus, Zündleistung", "(3) Aus, Regelfreigabe", "", ""})
        Me.CbbxP38.Location = New System.Drawing.Point(53, 99)
        Me.CbbxP38.Name = "CbbxP38"
        Me.CbbxP38.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP38.TabIndex = 3
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Lbl31)
        Me.GroupBox8.Controls.Add(Me.Lbl29)
        Me.GroupBox8.Controls.Add(Me.Lbl27)
        Me.GroupBox8.Controls.Add(Me.Lbl30)
        Me.GroupBox8.Controls.Add(Me.LblP27)
        Me.GroupBox8.Controls.Add(Me.TxtBxP30)
        Me.GroupBox8.Controls.Add(Me.CbbxP27)
        Me.GroupBox8.Controls.Add(Me.LblP30)
        Me.GroupBox8.Controls.Add(Me.CbbxP29)
        Me.GroupBox8.Controls.Add(Me.LblP29)
        Me.GroupBox8.Controls.Add(Me.CbbxP31)
        Me.GroupBox8.Controls.Add(Me.LblP31)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(829, 132)
        Me.GroupBox8.TabIndex = 44
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Gebläse"
        '
        'Lbl31
        '
        Me.Lbl31.AutoSize = True
        Me.Lbl31.Location = New System.Drawing.Point(6, 102)
        Me.Lbl31.Name = "Lbl31"
        Me.Lbl31.Size = New System.Drawing.Size(26, 13)
        Me.Lbl31.TabIndex = 91
        Me.Lbl31.Text = "P31"
        '
        'Lbl29
        '
        Me.Lbl29.AutoSize = True
        Me.Lbl29.Location = New System.Drawing.Point(6, 49)
        Me.Lbl29.Name = "Lbl29"
        Me.Lbl29.Size = New System.Drawing.Size(26, 13)
        Me.Lbl29.TabIndex = 90
        Me.Lbl29.Text = "P29"
        '
        'Lbl27
        '
        Me.Lbl27.AutoSize = True
        Me.Lbl27.Location = New System.Drawing.Point(6, 22)
        Me.Lbl27.Name = "Lbl27"
        Me.Lbl27.Size = New System.Drawing.Size(26, 13)
        Me.Lbl27.TabIndex = 89
        Me.Lbl27.Text = "P27"
        '
        'Lbl30
        '
        Me.Lbl30.AutoSize = True
        Me.Lbl30.Location = New System.Drawing.Point(7, 76)
        Me.Lbl30.Name = "Lbl30"
        Me.Lbl30.Size = New System.Drawing.Size(26, 13)
        Me.Lbl30.TabIndex = 88
        Me.Lbl30.Text = "P30"
        '
        'LblP27
        '
        Me.LblP27.AutoSize = True
        Me.LblP27.Location = New System.Drawing.Point(374, 22)
        Me.LblP27.Name = "LblP27"
        Me.LblP27.Size = New System.Drawing.Size(125, 13)
        Me.LblP27.TabIndex = 43
        Me.LblP27.Text = "Vorspülen bei HT-Betrieb"
        '
        'TxtBxP30
        '
        Me.TxtBxP30.Location = New System.Drawing.Point(243, 73)
        Me.TxtBxP30.Name = "TxtBxP30"
        Me.TxtBxP30.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP30.TabIndex = 2
        '
        'CbbxP27
        '
        Me.CbbxP27.FormattingEnabled = True
        Me.CbbxP27.Items.AddRange(New Object() {"(0) Aus", "(1) Ein"})
        Me.CbbxP27.Location = New System.Drawing.Point(53, 19)
        Me.CbbxP27.Name = "CbbxP27"
        Me.CbbxP27.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP27.TabIndex = 0
        '
        'LblP30
        '
        Me.LblP30.AutoSize = True
        Me.LblP30.Location = New System.Drawing.Point(374, 76)
        Me.LblP30.Name = "LblP30"
        Me.LblP30.Size = New System.Drawing.Size(102, 13)
        Me.LblP30.TabIndex = 27
        Me.LblP30.Text = "s Gebläsevorlaufzeit"
        '
        'CbbxP29
        '
        Me.CbbxP29.FormattingEnabled = True
        Me.CbbxP29.Items.AddRange(New Object() {"(0) Aus", "(1) Ein"})
        Me.CbbxP29.Location = New System.Drawing.Point(53, 46)
        Me.CbbxP29.Name = "CbbxP29"
        Me.CbbxP29.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP29.TabIndex = 1
        '
        'LblP29
        '
        Me.LblP29.AutoSize = True
        Me.LblP29.Location = New System.Drawing.Point(374, 49)
        Me.LblP29.Name = "LblP29"
        Me.LblP29.Size = New System.Drawing.Size(103, 13)
        Me.LblP29.TabIndex = 13
        Me.LblP29.Text = "Gebläse bei Störung"
        '
        'CbbxP31
        '
        Me.CbbxP31.FormattingEnabled = True
        Me.CbbxP31.Items.AddRange(New Object() {"(0) Funktion Aus", "(1) Mit Sicherheitsabschaltung", "(2) Mit Störverriegelung"})
        Me.CbbxP31.Location = New System.Drawing.Point(53, 99)
        Me.CbbxP31.Name = "CbbxP31"
        Me.CbbxP31.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP31.TabIndex = 3
        '
        'LblP31
        '
        Me.LblP31.AutoSize = True
        Me.LblP31.Location = New System.Drawing.Point(375, 102)
        Me.LblP31.Name = "LblP31"
        Me.LblP31.Size = New System.Drawing.Size(112, 13)
        Me.LblP31.TabIndex = 15
        Me.LblP31.Text = "Gebläse betriebsbereit"
        '
        'TbPgTC
        '
        Me.TbPgTC.Controls.Add(Me.GroupBox6)
        Me.TbPgTC.Location = New System.Drawing.Point(4, 22)
        Me.TbPgTC.Name = "TbPgTC"
        Me.TbPgTC.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgTC.Size = New System.Drawing.Size(838, 564)
        Me.TbPgTC.TabIndex = 3
        Me.TbPgTC.Text = "TC"
        Me.TbPgTC.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TxtBxP60)
        Me.GroupBox6.Controls.Add(Me.LblP60)
        Me.GroupBox6.Controls.Add(Me.Lbl60)
        Me.GroupBox6.Controls.Add(Me.Lbl57)
        Me.GroupBox6.Controls.Add(Me.Lbl55)
        Me.GroupBox6.Controls.Add(Me.Lbl54)
        Me.GroupBox6.Controls.Add(Me.LblP54)
        Me.GroupBox6.Controls.Add(Me.CbbxP54)
        Me.GroupBox6.Controls.Add(Me.TxtBxP57)
        Me.GroupBox6.Controls.Add(Me.LblP57)
        Me.GroupBox6.Controls.Add(Me.TxtBxP55)
        Me.GroupBox6.Controls.Add(Me.LblP55)
        Me.GroupBox6.Controls.Add(Me.TxtBxP59)
        Me.GroupBox6.Controls.Add(Me.LblP59)
        Me.GroupBox6.Controls.Add(Me.TxtBxP56)
        Me.GroupBox6.Controls.Add(Me.LblP56)
        Me.GroupBox6.Controls.Add(Me.LblP53)
        Me.GroupBox6.Controls.Add(Me.CbbxP53)
        Me.GroupBox6.Controls.Add(Me.LblP51)
        Me.GroupBox6.Controls.Add(Me.CbbxP51)
        Me.GroupBox6.Controls.Add(Me.Lbl59)
        Me.GroupBox6.Controls.Add(Me.Lbl56)
        Me.GroupBox6.Controls.Add(Me.Lbl53)
        Me.GroupBox6.Controls.Add(Me.Lbl51)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(829, 278)
        Me.GroupBox6.TabIndex = 52
        Me.GroupBox6.TabStop = False
        '
        'TxtBxP60
        '
        Me.TxtBxP60.Location = New System.Drawing.Point(243, 178)
        Me.TxtBxP60.Name = "TxtBxP60"
        Me.TxtBxP60.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP60.TabIndex = 6
        '
        'LblP60
        '
        Me.LblP60.AutoSize = True
        Me.LblP60.Location = New System.Drawing.Point(374, 181)
        Me.LblP60.Name = "LblP60"
        Me.LblP60.Size = New System.Drawing.Size(107, 13)
        Me.LblP60.TabIndex = 111
        Me.LblP60.Text = "s Ventilöffnungszeit 2"
        '
        'Lbl60
        '
        Me.Lbl60.AutoSize = True
        Me.Lbl60.Location = New System.Drawing.Point(6, 181)
        Me.Lbl60.Name = "Lbl60"
        Me.Lbl60.Size = New System.Drawing.Size(26, 13)
        Me.Lbl60.TabIndex = 109
        Me.Lbl60.Text = "P60"
        '
        'Lbl57
        '
        Me.Lbl57.AutoSize = True
        Me.Lbl57.Location = New System.Drawing.Point(6, 129)
        Me.Lbl57.Name = "Lbl57"
        Me.Lbl57.Size = New System.Drawing.Size(26, 13)
        Me.Lbl57.TabIndex = 108
        Me.Lbl57.Text = "P57"
        '
        'Lbl55
        '
        Me.Lbl55.AutoSize = True
        Me.Lbl55.Location = New System.Drawing.Point(6, 212)
        Me.Lbl55.Name = "Lbl55"
        Me.Lbl55.Size = New System.Drawing.Size(26, 13)
        Me.Lbl55.TabIndex = 107
        Me.Lbl55.Text = "P55"
        '
        'Lbl54
        '
        Me.Lbl54.AutoSize = True
        Me.Lbl54.Location = New System.Drawing.Point(6, 76)
        Me.Lbl54.Name = "Lbl54"
        Me.Lbl54.Size = New System.Drawing.Size(26, 13)
        Me.Lbl54.TabIndex = 106
        Me.Lbl54.Text = "P54"
        '
        'LblP54
        '
        Me.LblP54.AutoSize = True
        Me.LblP54.Location = New System.Drawing.Point(374, 76)
        Me.LblP54.Name = "LblP54"
        Me.LblP54.Size = New System.Drawing.Size(88, 13)
        Me.LblP54.TabIndex = 105
        Me.LblP54.Text = "Druckabbau Vp2"
        '
        'CbbxP54
        '
        Me.CbbxP54.FormattingEnabled = True
        Me.CbbxP54.Items.AddRange(New Object() {"(0) Im Standby", "(1) Bei Anlauf"})
        Me.CbbxP54.Location = New System.Drawing.Point(53, 73)
        Me.CbbxP54.Name = "CbbxP54"
        Me.CbbxP54.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP54.TabIndex = 2
        '
        'TxtBxP57
        '
        Me.TxtBxP57.Location = New System.Drawing.Point(243, 126)
        Me.TxtBxP57.Name = "TxtBxP57"
        Me.TxtBxP57.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP57.TabIndex = 4
        '
        'LblP57
        '
        Me.LblP57.AutoSize = True
        Me.LblP57.Location = New System.Drawing.Point(374, 129)
        Me.LblP57.Name = "LblP57"
        Me.LblP57.Size = New System.Drawing.Size(112, 13)
        Me.LblP57.TabIndex = 103
        Me.LblP57.Text = "s Messzeit  Vp1 + Vp2"
        '
        'TxtBxP55
        '
        Me.TxtBxP55.Location = New System.Drawing.Point(243, 209)
        Me.TxtBxP55.Name = "TxtBxP55"
        Me.TxtBxP55.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP55.TabIndex = 7
        '
        'LblP55
        '
        Me.LblP55.AutoSize = True
        Me.LblP55.Location = New System.Drawing.Point(374, 212)
        Me.LblP55.Name = "LblP55"
        Me.LblP55.Size = New System.Drawing.Size(90, 13)
        Me.LblP55.TabIndex = 101
        Me.LblP55.Text = "s Öffnungszeit V3"
        '
        'TxtBxP59
        '
        Me.TxtBxP59.Location = New System.Drawing.Point(243, 152)
        Me.TxtBxP59.Name = "TxtBxP59"
        Me.TxtBxP59.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP59.TabIndex = 5
        '
        'LblP59
        '
        Me.LblP59.AutoSize = True
        Me.LblP59.Location = New System.Drawing.Point(374, 155)
        Me.LblP59.Name = "LblP59"
        Me.LblP59.Size = New System.Drawing.Size(114, 13)
        Me.LblP59.TabIndex = 99
        Me.LblP59.Text = "s Ventilöffnungszeit V1"
        '
        'TxtBxP56
        '
        Me.TxtBxP56.Location = New System.Drawing.Point(243, 100)
        Me.TxtBxP56.Name = "TxtBxP56"
        Me.TxtBxP56.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP56.TabIndex = 3
        '
        'LblP56
        '
        Me.LblP56.AutoSize = True
        Me.LblP56.Location = New System.Drawing.Point(374, 103)
        Me.LblP56.Name = "LblP56"
        Me.LblP56.Size = New System.Drawing.Size(78, 13)
        Me.LblP56.TabIndex = 97
        Me.LblP56.Text = "s Messzeit Vp1"
        '
        'LblP53
        '
        Me.LblP53.AutoSize = True
        Me.LblP53.Location = New System.Drawing.Point(374, 49)
        Me.LblP53.Name = "LblP53"
        Me.LblP53.Size = New System.Drawing.Size(156, 13)
        Me.LblP53.TabIndex = 95
        Me.LblP53.Text = "Dichtheitskontrolle Prüfvolumen"
        '
        'CbbxP53
        '
        Me.CbbxP53.FormattingEnabled = True
        Me.CbbxP53.Items.AddRange(New Object() {"(1) Vp1", "(2) Vp1, Druckabbau über V3", "(3) Vp1 + Vp2, Druckabbau über V3"})
        Me.CbbxP53.Location = New System.Drawing.Point(53, 46)
        Me.CbbxP53.Name = "CbbxP53"
        Me.CbbxP53.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP53.TabIndex = 1
        '
        'LblP51
        '
        Me.LblP51.AutoSize = True
        Me.LblP51.Location = New System.Drawing.Point(374, 22)
        Me.LblP51.Name = "LblP51"
        Me.LblP51.Size = New System.Drawing.Size(135, 13)
        Me.LblP51.TabIndex = 93
        Me.LblP51.Text = "Ventilüberwachungssystem"
        '
        'CbbxP51
        '
        Me.CbbxP51.FormattingEnabled = True
        Me.CbbxP51.Items.AddRange(New Object() {"(0) Aus", "(1) Vor Anlauf", "(2) Nach Abschaltung", "(3) Vor Anlauf und nach Abschaltung", "(4) POC-Funktion"})
        Me.CbbxP51.Location = New System.Drawing.Point(53, 19)
        Me.CbbxP51.Name = "CbbxP51"
        Me.CbbxP51.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP51.TabIndex = 0
        '
        'Lbl59
        '
        Me.Lbl59.AutoSize = True
        Me.Lbl59.Location = New System.Drawing.Point(6, 155)
        Me.Lbl59.Name = "Lbl59"
        Me.Lbl59.Size = New System.Drawing.Size(26, 13)
        Me.Lbl59.TabIndex = 91
        Me.Lbl59.Text = "P59"
        '
        'Lbl56
        '
        Me.Lbl56.AutoSize = True
        Me.Lbl56.Location = New System.Drawing.Point(6, 103)
        Me.Lbl56.Name = "Lbl56"
        Me.Lbl56.Size = New System.Drawing.Size(26, 13)
        Me.Lbl56.TabIndex = 90
        Me.Lbl56.Text = "P56"
        '
        'Lbl53
        '
        Me.Lbl53.AutoSize = True
        Me.Lbl53.Location = New System.Drawing.Point(6, 49)
        Me.Lbl53.Name = "Lbl53"
        Me.Lbl53.Size = New System.Drawing.Size(26, 13)
        Me.Lbl53.TabIndex = 89
        Me.Lbl53.Text = "P53"
        '
        'Lbl51
        '
        Me.Lbl51.AutoSize = True
        Me.Lbl51.Location = New System.Drawing.Point(6, 22)
        Me.Lbl51.Name = "Lbl51"
        Me.Lbl51.Size = New System.Drawing.Size(26, 13)
        Me.Lbl51.TabIndex = 88
        Me.Lbl51.Text = "P51"
        '
        'TbPgCommon
        '
        Me.TbPgCommon.Controls.Add(Me.GroupBox5)
        Me.TbPgCommon.Controls.Add(Me.GroupBox4)
        Me.TbPgCommon.Controls.Add(Me.GroupBox3)
        Me.TbPgCommon.Controls.Add(Me.GroupBox2)
        Me.TbPgCommon.Location = New System.Drawing.Point(4, 22)
        Me.TbPgCommon.Name = "TbPgCommon"
        Me.TbPgCommon.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgCommon.Size = New System.Drawing.Size(838, 564)
        Me.TbPgCommon.TabIndex = 4
        Me.TbPgCommon.Text = "Allgemein"
        Me.TbPgCommon.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Lbl80)
        Me.GroupBox5.Controls.Add(Me.CbbxP80)
        Me.GroupBox5.Controls.Add(Me.LblP80)
        Me.GroupBox5.Controls.Add(Me.LblP75)
        Me.GroupBox5.Controls.Add(Me.CbbxP75)
        Me.GroupBox5.Controls.Add(Me.Lbl75)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 343)
        Me.GroupBox5.Name = "GroupBox5"
    End Sub
End Class
