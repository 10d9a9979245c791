Partial Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Lbl04
        '
        Me.Lbl04.AutoSize = True
        Me.Lbl04.Location = New System.Drawing.Point(7, 22)
        Me.Lbl04.Name = "Lbl04"
        Me.Lbl04.Size = New System.Drawing.Size(26, 13)
        Me.Lbl04.TabIndex = 80
        Me.Lbl04.Text = "P04"
        '
        'TxtBxP01
        '
        Me.TxtBxP01.Location = New System.Drawing.Point(58, 46)
        Me.TxtBxP01.Name = "TxtBxP01"
        Me.TxtBxP01.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP01.TabIndex = 1
        '
        'CbbxP04_dyn
        '
        Me.CbbxP04_dyn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP04_dyn.FormattingEnabled = True
        Me.CbbxP04_dyn.Location = New System.Drawing.Point(58, 18)
        Me.CbbxP04_dyn.Name = "CbbxP04_dyn"
        Me.CbbxP04_dyn.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP04_dyn.TabIndex = 0
        '
        'LblP04
        '
        Me.LblP04.AutoSize = True
        Me.LblP04.Location = New System.Drawing.Point(391, 26)
        Me.LblP04.Name = "LblP04"
        Me.LblP04.Size = New System.Drawing.Size(114, 13)
        Me.LblP04.TabIndex = 11
        Me.LblP04.Text = "Flammenüberwachung"
        '
        'LblP01
        '
        Me.LblP01.AutoSize = True
        Me.LblP01.Location = New System.Drawing.Point(190, 52)
        Me.LblP01.Name = "LblP01"
        Me.LblP01.Size = New System.Drawing.Size(114, 13)
        Me.LblP01.TabIndex = 27
        Me.LblP01.Text = "µA Abschaltschwelle 1"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.cbbxP78)
        Me.GroupBox11.Controls.Add(Me.Lbl79)
        Me.GroupBox11.Controls.Add(Me.Lbl78)
        Me.GroupBox11.Controls.Add(Me.cbbxP78_dyn)
        Me.GroupBox11.Controls.Add(Me.LblP79)
        Me.GroupBox11.Controls.Add(Me.LblP78)
        Me.GroupBox11.Controls.Add(Me.CbbxP79)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(829, 80)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Applikation"
        '
        'cbbxP78
        '
        Me.cbbxP78.FormattingEnabled = True
        Me.cbbxP78.Items.AddRange(New Object() {"(0) Brenner 1", "(1) Brenner 1 mit Zündgas", "(2) Brenner 1 & Brenner 2", "(3) Brenner 1 & Brenner 2 mit Zündgas", "(4) Zweistufiger Brenner 1", "(5) Brenner 1 & zweistufiger Brenner 2", "(6) frei", "(7) frei", "(8) frei", "(9) frei", "(10) frei", "(11) Menox 1/0 und Brenner 1/0", "(12) Menox 1/0 und Brenner L/H/O", "(13) Menox 1/0 mit 2 Gaswegen", "(14) Menox  L/H/O mit 2 Gaswegen"})
        Me.cbbxP78.Location = New System.Drawing.Point(670, 18)
        Me.cbbxP78.Name = "cbbxP78"
        Me.cbbxP78.Size = New System.Drawing.Size(183, 21)
        Me.cbbxP78.TabIndex = 80
        Me.cbbxP78.Visible = False
        '
        'Lbl79
        '
        Me.Lbl79.AutoSize = True
        Me.Lbl79.Location = New System.Drawing.Point(7, 48)
        Me.Lbl79.Name = "Lbl79"
        Me.Lbl79.Size = New System.Drawing.Size(26, 13)
        Me.Lbl79.TabIndex = 79
        Me.Lbl79.Text = "P79"
        '
        'Lbl78
        '
        Me.Lbl78.AutoSize = True
        Me.Lbl78.Location = New System.Drawing.Point(7, 22)
        Me.Lbl78.Name = "Lbl78"
        Me.Lbl78.Size = New System.Drawing.Size(26, 13)
        Me.Lbl78.TabIndex = 78
        Me.Lbl78.Text = "P78"
        '
        'cbbxP78_dyn
        '
        Me.cbbxP78_dyn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbxP78_dyn.FormattingEnabled = True
        Me.cbbxP78_dyn.Location = New System.Drawing.Point(58, 18)
        Me.cbbxP78_dyn.Name = "cbbxP78_dyn"
        Me.cbbxP78_dyn.Size = New System.Drawing.Size(308, 21)
        Me.cbbxP78_dyn.TabIndex = 0
        '
        'LblP79
        '
        Me.LblP79.AutoSize = True
        Me.LblP79.Location = New System.Drawing.Point(391, 53)
        Me.LblP79.Name = "LblP79"
        Me.LblP79.Size = New System.Drawing.Size(68, 13)
        Me.LblP79.TabIndex = 77
        Me.LblP79.Text = "Zündbrenner"
        '
        'LblP78
        '
        Me.LblP78.AutoSize = True
        Me.LblP78.Location = New System.Drawing.Point(391, 26)
        Me.LblP78.Name = "LblP78"
        Me.LblP78.Size = New System.Drawing.Size(95, 13)
        Me.LblP78.TabIndex = 76
        Me.LblP78.Text = "Brennerapplikation"
        '
        'CbbxP79
        '
        Me.CbbxP79.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP79.FormattingEnabled = True
        Me.CbbxP79.Items.AddRange(New Object() {"(0) Mit Abschaltung", "(1) Im Dauerbetrieb"})
        Me.CbbxP79.Location = New System.Drawing.Point(58, 46)
        Me.CbbxP79.Name = "CbbxP79"
        Me.CbbxP79.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP79.TabIndex = 1
        '
        'TbPgLimits
        '
        Me.TbPgLimits.Controls.Add(Me.GroupBox10)
        Me.TbPgLimits.Location = New System.Drawing.Point(4, 22)
        Me.TbPgLimits.Name = "TbPgLimits"
        Me.TbPgLimits.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgLimits.Size = New System.Drawing.Size(838, 526)
        Me.TbPgLimits.TabIndex = 0
        Me.TbPgLimits.Text = "Limits"
        Me.TbPgLimits.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Lbl16)
        Me.GroupBox10.Controls.Add(Me.LblP16)
        Me.GroupBox10.Controls.Add(Me.CbbxP16)
        Me.GroupBox10.Controls.Add(Me.Lbl15)
        Me.GroupBox10.Controls.Add(Me.LblP15)
        Me.GroupBox10.Controls.Add(Me.CbbxP15)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 7)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(829, 91)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        '
        'Lbl16
        '
        Me.Lbl16.AutoSize = True
        Me.Lbl16.Location = New System.Drawing.Point(6, 48)
        Me.Lbl16.Name = "Lbl16"
        Me.Lbl16.Size = New System.Drawing.Size(26, 13)
        Me.Lbl16.TabIndex = 86
        Me.Lbl16.Text = "P16"
        '
        'LblP16
        '
        Me.LblP16.AutoSize = True
        Me.LblP16.Location = New System.Drawing.Point(390, 53)
        Me.LblP16.Name = "LblP16"
        Me.LblP16.Size = New System.Drawing.Size(152, 13)
        Me.LblP16.TabIndex = 85
        Me.LblP16.Text = "Luftmangelsicherung verzögert"
        '
        'CbbxP16
        '
        Me.CbbxP16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP16.FormattingEnabled = True
        Me.CbbxP16.Items.AddRange(New Object() {"(0) Aus", "(1) Ein"})
        Me.CbbxP16.Location = New System.Drawing.Point(57, 46)
        Me.CbbxP16.Name = "CbbxP16"
        Me.CbbxP16.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP16.TabIndex = 1
        '
        'Lbl15
        '
        Me.Lbl15.AutoSize = True
        Me.Lbl15.Location = New System.Drawing.Point(6, 22)
        Me.Lbl15.Name = "Lbl15"
        Me.Lbl15.Size = New System.Drawing.Size(26, 13)
        Me.Lbl15.TabIndex = 83
        Me.Lbl15.Text = "P15"
        '
        'LblP15
        '
        Me.LblP15.AutoSize = True
        Me.LblP15.Location = New System.Drawing.Point(390, 26)
        Me.LblP15.Name = "LblP15"
        Me.LblP15.Size = New System.Drawing.Size(105, 13)
        Me.LblP15.TabIndex = 7
        Me.LblP15.Text = "Luftmangelsicherung"
        '
        'CbbxP15
        '
        Me.CbbxP15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP15.FormattingEnabled = True
        Me.CbbxP15.Items.AddRange(New Object() {"(0) Funktion Aus", "(1) Mit Sicherheitsabschaltung", "(2) Mit Störverriegelung"})
        Me.CbbxP15.Location = New System.Drawing.Point(57, 18)
        Me.CbbxP15.Name = "CbbxP15"
        Me.CbbxP15.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP15.TabIndex = 0
        '
        'TbPgAir
        '
        Me.TbPgAir.Controls.Add(Me.GrpBxP3x)
        Me.TbPgAir.Controls.Add(Me.GrpBxP4x)
        Me.TbPgAir.Controls.Add(Me.GrpBxP28)
        Me.TbPgAir.Location = New System.Drawing.Point(4, 22)
        Me.TbPgAir.Name = "TbPgAir"
        Me.TbPgAir.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgAir.Size = New System.Drawing.Size(838, 526)
        Me.TbPgAir.TabIndex = 2
        Me.TbPgAir.Text = "Luft"
        Me.TbPgAir.UseVisualStyleBackColor = True
        '
        'GrpBxP3x
        '
        Me.GrpBxP3x.Controls.Add(Me.Lbl39)
        Me.GrpBxP3x.Controls.Add(Me.TxtBxP39)
        Me.GrpBxP3x.Controls.Add(Me.LblP39)
        Me.GrpBxP3x.Controls.Add(Me.Lbl36)
        Me.GrpBxP3x.Controls.Add(Me.Lbl35)
        Me.GrpBxP3x.Controls.Add(Me.Lbl34)
        Me.GrpBxP3x.Controls.Add(Me.CbbxP35)
        Me.GrpBxP3x.Controls.Add(Me.LblP35)
        Me.GrpBxP3x.Controls.Add(Me.TxtBxP36)
        Me.GrpBxP3x.Controls.Add(Me.LblP36)
        Me.GrpBxP3x.Controls.Add(Me.TxtBxP34)
        Me.GrpBxP3x.Controls.Add(Me.LblP34)
        Me.GrpBxP3x.Location = New System.Drawing.Point(3, 61)
        Me.GrpBxP3x.Name = "GrpBxP3x"
        Me.GrpBxP3x.Size = New System.Drawing.Size(829, 130)
        Me.GrpBxP3x.TabIndex = 2
        Me.GrpBxP3x.TabStop = False
        Me.GrpBxP3x.Text = "Spülung"
        '
        'Lbl39
        '
        Me.Lbl39.AutoSize = True
        Me.Lbl39.Location = New System.Drawing.Point(6, 102)
        Me.Lbl39.Name = "Lbl39"
        Me.Lbl39.Size = New System.Drawing.Size(26, 13)
        Me.Lbl39.TabIndex = 91
        Me.Lbl39.Text = "P39"
        '
        'TxtBxP39
        '
        Me.TxtBxP39.Location = New System.Drawing.Point(55, 99)
        Me.TxtBxP39.Name = "TxtBxP39"
        Me.TxtBxP39.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP39.TabIndex = 3
        '
        'LblP39
        '
        Me.LblP39.AutoSize = True
        Me.LblP39.Location = New System.Drawing.Point(186, 106)
        Me.LblP39.Name = "LblP39"
        Me.LblP39.Size = New System.Drawing.Size(90, 13)
        Me.LblP39.TabIndex = 90
        Me.LblP39.Text = "s Luftnachlaufzeit"
        '
        'Lbl36
        '
        Me.Lbl36.AutoSize = True
        Me.Lbl36.Location = New System.Drawing.Point(6, 73)
        Me.Lbl36.Name = "Lbl36"
        Me.Lbl36.Size = New System.Drawing.Size(26, 13)
        Me.Lbl36.TabIndex = 87
        Me.Lbl36.Text = "P36"
        '
        'Lbl35
        '
        Me.Lbl35.AutoSize = True
        Me.Lbl35.Location = New System.Drawing.Point(6, 46)
        Me.Lbl35.Name = "Lbl35"
        Me.Lbl35.Size = New System.Drawing.Size(26, 13)
        Me.Lbl35.TabIndex = 86
        Me.Lbl35.Text = "P35"
        '
        'Lbl34
        '
        Me.Lbl34.AutoSize = True
        Me.Lbl34.Location = New System.Drawing.Point(6, 20)
        Me.Lbl34.Name = "Lbl34"
        Me.Lbl34.Size = New System.Drawing.Size(26, 13)
        Me.Lbl34.TabIndex = 85
        Me.Lbl34.Text = "P34"
        '
        'CbbxP35
        '
        Me.CbbxP35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP35.FormattingEnabled = True
        Me.CbbxP35.Items.AddRange(New Object() {"(0) Aus", "(1) Mit Sicherheitsabschaltung", "(2) Mit Störverriegelung"})
        Me.CbbxP35.Location = New System.Drawing.Point(55, 44)
        Me.CbbxP35.Name = "CbbxP35"
        Me.CbbxP35.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP35.TabIndex = 1
        '
        'LblP35
        '
        Me.LblP35.AutoSize = True
        Me.LblP35.Location = New System.Drawing.Point(388, 52)
        Me.LblP35.Name = "LblP35"
        Me.LblP35.Size = New System.Drawing.Size(118, 13)
        Me.LblP35.TabIndex = 19
        Me.LblP35.Text = "Luftströmung Vorspülen"
        '
        'TxtBxP36
        '
        Me.TxtBxP36.Location = New System.Drawing.Point(55, 71)
        Me.TxtBxP36.Name = "TxtBxP36"
        Me.TxtBxP36.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP36.TabIndex = 2
        '
        'LblP36
        '
        Me.LblP36.AutoSize = True
        Me.LblP36.Location = New System.Drawing.Point(186, 78)
        Me.LblP36.Name = "LblP36"
        Me.LblP36.Size = New System.Drawing.Size(81, 13)
        Me.LblP36.TabIndex = 31
        Me.LblP36.Text = "s Luftvorlaufzeit"
        '
        'TxtBxP34
        '
        Me.TxtBxP34.Location = New System.Drawing.Point(55, 18)
        Me.TxtBxP34.Name = "TxtBxP34"
        Me.TxtBxP34.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP34.TabIndex = 0
        '
        'LblP34
        '
        Me.LblP34.AutoSize = True
        Me.LblP34.Location = New System.Drawing.Point(186, 26)
        Me.LblP34.Name = "LblP34"
        Me.LblP34.Size = New System.Drawing.Size(66, 13)
        Me.LblP34.TabIndex = 29
        Me.LblP34.Text = "s Vorspülzeit"
        '
        'GrpBxP4x
        '
        Me.GrpBxP4x.Controls.Add(Me.Lbl50)
        Me.GrpBxP4x.Controls.Add(Me.LblP50)
        Me.GrpBxP4x.Controls.Add(Me.CbbxP50)
        Me.GrpBxP4x.Controls.Add(Me.Lbl49)
        Me.GrpBxP4x.Controls.Add(Me.LblP49)
        Me.GrpBxP4x.Controls.Add(Me.CbbxP49)
        Me.GrpBxP4x.Controls.Add(Me.Lbl48)
        Me.GrpBxP4x.Controls.Add(Me.LblP48)
        Me.GrpBxP4x.Controls.Add(Me.CbBxP48)
        Me.GrpBxP4x.Controls.Add(Me.Lbl44)
        Me.GrpBxP4x.Controls.Add(Me.Lbl43)
        Me.GrpBxP4x.Controls.Add(Me.Lbl42)
        Me.GrpBxP4x.Controls.Add(Me.Lbl41)
        Me.GrpBxP4x.Controls.Add(Me.Lbl40)
        Me.GrpBxP4x.Controls.Add(Me.CbbxP40)
        Me.GrpBxP4x.Controls.Add(Me.LblP40)
        Me.GrpBxP4x.Controls.Add(Me.LblP43)
        Me.GrpBxP4x.Controls.Add(Me.CbbxP41)
        Me.GrpBxP4x.Controls.Add(Me.CbbxP43)
        Me.GrpBxP4x.Controls.Add(Me.LblP41)
        Me.GrpBxP4x.Controls.Add(Me.TxtBxP44)
        Me.GrpBxP4x.Controls.Add(Me.LblP42)
        Me.GrpBxP4x.Controls.Add(Me.LblP44)
        Me.GrpBxP4x.Controls.Add(Me.TxtBxP42)
        Me.GrpBxP4x.Location = New System.Drawing.Point(3, 197)
        Me.GrpBxP4x.Name = "GrpBxP4x"
        Me.GrpBxP4x.Size = New System.Drawing.Size(829, 251)
        Me.GrpBxP4x.TabIndex = 1
        Me.GrpBxP4x.TabStop = False
        Me.GrpBxP4x.Text = "Leistungssteuerung"
        '
        'Lbl50
        '
        Me.Lbl50.AutoSize = True
        Me.Lbl50.Location = New System.Drawing.Point(6, 206)
        Me.Lbl50.Name = "Lbl50"
        Me.Lbl50.Size = New System.Drawing.Size(26, 13)
        Me.Lbl50.TabIndex = 97
        Me.Lbl50.Text = "P50"
        '
        'LblP50
        '
        Me.LblP50.AutoSize = True
        Me.LblP50.Location = New System.Drawing.Point(388, 210)
        Me.LblP50.Name = "LblP50"
        Me.LblP50.Size = New System.Drawing.Size(106, 13)
        Me.LblP50.TabIndex = 96
        Me.LblP50.Text = "Luftaktor bei Störung"
        '
        'CbbxP50
        '
        Me.CbbxP50.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP50.FormattingEnabled = True
        Me.CbbxP50.Items.AddRange(New Object() {"(0) Nicht ansteuerbar", "(1) Extern ansteuerbar"})
        Me.CbbxP50.Location = New System.Drawing.Point(55, 203)
        Me.CbbxP50.Name = "CbbxP50"
        Me.CbbxP50.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP50.TabIndex = 7
        '
        'Lbl49
        '
        Me.Lbl49.AutoSize = True
        Me.Lbl49.Location = New System.Drawing.Point(6, 180)
        Me.Lbl49.Name = "Lbl49"
        Me.Lbl49.Size = New System.Drawing.Size(26, 13)
        Me.Lbl49.TabIndex = 94
        Me.Lbl49.Text = "P49"
        '
        'LblP49
        '
        Me.LblP49.AutoSize = True
        Me.LblP49.Location = New System.Drawing.Point(388, 184)
        Me.LblP49.Name = "LblP49"
        Me.LblP49.Size = New System.Drawing.Size(107, 13)
        Me.LblP49.TabIndex = 93
        Me.LblP49.Text = "Luftaktor beim Anlauf"
        '
        'CbbxP49
        '
        Me.CbbxP49.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP49.FormattingEnabled = True
        Me.CbbxP49.Items.AddRange(New Object() {"(0) Nicht ansteuerbar", "(1) Extern ansteuerbar"})
        Me.CbbxP49.Location = New System.Drawing.Point(55, 176)
        Me.CbbxP49.Name = "CbbxP49"
        Me.CbbxP49.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP49.TabIndex = 6
        '
        'Lbl48
        '
        Me.Lbl48.AutoSize = True
        Me.Lbl48.Location = New System.Drawing.Point(6, 154)
        Me.Lbl48.Name = "Lbl48"
        Me.Lbl48.Size = New System.Drawing.Size(26, 13)
        Me.Lbl48.TabIndex = 91
        Me.Lbl48.Text = "P48"
        '
        'LblP48
        '
        Me.LblP48.AutoSize = True
        Me.LblP48.Location = New System.Drawing.Point(388, 158)
        Me.LblP48.Name = "LblP48"
        Me.LblP48.Size = New System.Drawing.Size(96, 13)
        Me.LblP48.TabIndex = 90
        Me.LblP48.Text = "Luftaktorsteuerung"
        '
        'CbBxP48
        '
        Me.CbBxP48.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxP48.FormattingEnabled = True
        Me.CbBxP48.Items.AddRange(New Object() {"(0) Öffnet bei ext. Ansteuerung", "(1) Öffnet mit Gasstufe 1", "(2) Öffnet mit Gasstufe 2", "(3) Regelfreigabe Betrieb/Standby", "(4) Öffnet mit V4 Zündbrenner"})
        Me.CbBxP48.Location = New System.Drawing.Point(55, 150)
        Me.CbBxP48.Name = "CbBxP48"
        Me.CbBxP48.Size = New System.Drawing.Size(308, 21)
        Me.CbBxP48.TabIndex = 5
        '
        'Lbl44
        '
        Me.Lbl44.AutoSize = True
        Me.Lbl44.Location = New System.Drawing.Point(6, 127)
        Me.Lbl44.Name = "Lbl44"
        Me.Lbl44.Size = New System.Drawing.Size(26, 13)
        Me.Lbl44.TabIndex = 88
        Me.Lbl44.Text = "P44"
        '
        'Lbl43
        '
        Me.Lbl43.AutoSize = True
        Me.Lbl43.Location = New System.Drawing.Point(6, 102)
        Me.Lbl43.Name = "Lbl43"
        Me.Lbl43.Size = New System.Drawing.Size(26, 13)
        Me.Lbl43.TabIndex = 87
        Me.Lbl43.Text = "P43"
        '
        'Lbl42
        '
        Me.Lbl42.AutoSize = True
        Me.Lbl42.Location = New System.Drawing.Point(6, 75)
        Me.Lbl42.Name = "Lbl42"
        Me.Lbl42.Size = New System.Drawing.Size(26, 13)
        Me.Lbl42.TabIndex = 86
        Me.Lbl42.Text = "P42"
        '
        'Lbl41
        '
        Me.Lbl41.AutoSize = True
        Me.Lbl41.Location = New System.Drawing.Point(6, 48)
        Me.Lbl41.Name = "Lbl41"
        Me.Lbl41.Size = New System.Drawing.Size(26, 13)
        Me.Lbl41.TabIndex = 85
        Me.Lbl41.Text = "P41"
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
        'CbbxP40
        '
        Me.CbbxP40.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP40.FormattingEnabled = True
        Me.CbbxP40.Items.AddRange(New Object() {"(0) Aus", "(1) Mit IC 20", "(2) Mit IC 40", "(3) Mit RBW", "(4) --", "(5) Luftventil "})
        Me.CbbxP40.Location = New System.Drawing.Point(55, 18)
        Me.CbbxP40.Name = "CbbxP40"
        Me.CbbxP40.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP40.TabIndex = 0
        '
        'LblP40
        '
        Me.LblP40.AutoSize = True
        Me.LblP40.Location = New System.Drawing.Point(388, 26)
        Me.LblP40.Name = "LblP40"
        Me.LblP40.Size = New System.Drawing.Size(99, 13)
        Me.LblP40.TabIndex = 23
        Me.LblP40.Text = "Leistungssteuerung"
        '
        'LblP43
        '
        Me.LblP43.AutoSize = True
        Me.LblP43.Location = New System.Drawing.Point(388, 106)
        Me.LblP43.Name = "LblP43"
        Me.LblP43.Size = New System.Drawing.Size(87, 13)
        Me.LblP43.TabIndex = 43
        Me.LblP43.Text = "Kleinlastnachlauf"
        '
        'CbbxP41
        '
        Me.CbbxP41.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP41.FormattingEnabled = True
        Me.CbbxP41.Items.AddRange(New Object() {"(0) Aus, Abfrage der Leistungen", "(1) Ein, bis Min./Max. Leistung", "(2) Ein, bis Max. Leistung", "(3) Ein, bis Min. Leistung"})
        Me.CbbxP41.Location = New System.Drawing.Point(55, 46)
        Me.CbbxP41.Name = "CbbxP41"
        Me.CbbxP41.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP41.TabIndex = 1
        '
        'CbbxP43
        '
        Me.CbbxP43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP43.FormattingEnabled = True
        Me.CbbxP43.Items.AddRange(New Object() {"(0) Aus", "(1) Bis minimale Leistung", "(2) 1s", "(3) 2s", "(4) 3s", "(5) 4s", "(6) 5s", "(7) 10s", "(8) 20s", "(9) 30s", "(10) 40s"})
        Me.CbbxP43.Location = New System.Drawing.Point(55, 98)
        Me.CbbxP43.Name = "CbbxP43"
        Me.CbbxP43.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP43.TabIndex = 3
        '
        'LblP41
        '
        Me.LblP41.AutoSize = True
        Me.LblP41.Location = New System.Drawing.Point(388, 53)
        Me.LblP41.Name = "LblP41"
        Me.LblP41.Size = New System.Drawing.Size(83, 13)
        Me.LblP41.TabIndex = 25
        Me.LblP41.Text = "Laufzeitauswahl"
        '
        'TxtBxP44
        '
        Me.TxtBxP44.Location = New System.Drawing.Point(55, 124)
        Me.TxtBxP44.Name = "TxtBxP44"
        Me.TxtBxP44.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP44.TabIndex = 4
        '
        'LblP42
        '
        Me.LblP42.AutoSize = True
        Me.LblP42.Location = New System.Drawing.Point(186, 78)
        Me.LblP42.Name = "LblP42"
        Me.LblP42.Size = New System.Drawing.Size(52, 13)
        Me.LblP42.TabIndex = 33
        Me.LblP42.Text = "s Laufzeit"
        '
        'LblP44
        '
        Me.LblP44.AutoSize = True
        Me.LblP44.Location = New System.Drawing.Point(186, 131)
        Me.LblP44.Name = "LblP44"
        Me.LblP44.Size = New System.Drawing.Size(165, 13)
        Me.LblP44.TabIndex = 35
        Me.LblP44.Text = "s Verzögerungszeit Regelfreigabe"
        '
        'TxtBxP42
        '
        Me.TxtBxP42.Location = New System.Drawing.Point(55, 72)
        Me.TxtBxP42.Name = "TxtBxP42"
        Me.TxtBxP42.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP42.TabIndex = 2
        '
        'GrpBxP28
        '
        Me.GrpBxP28.Controls.Add(Me.Lbl28)
        Me.GrpBxP28.Controls.Add(Me.TxtBxP28)
        Me.GrpBxP28.Controls.Add(Me.LblP28)
        Me.GrpBxP28.Location = New System.Drawing.Point(3, 7)
        Me.GrpBxP28.Name = "GrpBxP28"
        Me.GrpBxP28.Size = New System.Drawing.Size(829, 50)
        Me.GrpBxP28.TabIndex = 0
        Me.GrpBxP28.TabStop = False
        Me.GrpBxP28.Text = "Gebläse"
        '
        'Lbl28
        '
        Me.Lbl28.AutoSize = True
        Me.Lbl28.Location = New System.Drawing.Point(6, 22)
        Me.Lbl28.Name = "Lbl28"
        Me.Lbl28.Size = New System.Drawing.Size(26, 13)
        Me.Lbl28.TabIndex = 88
        Me.Lbl28.Text = "P28"
        '
        'TxtBxP28
        '
        Me.TxtBxP28.Location = New System.Drawing.Point(55, 18)
        Me.TxtBxP28.Name = "TxtBxP28"
        Me.TxtBxP28.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP28.TabIndex = 0
        '
        'LblP28
        '
        Me.LblP28.AutoSize = True
        Me.LblP28.Location = New System.Drawing.Point(186, 22)
        Me.LblP28.Name = "LblP28"
        Me.LblP28.Size = New System.Drawing.Size(116, 13)
        Me.LblP28.TabIndex = 27
        Me.LblP28.Text = "s Luftvorlaufzeit Menox"
        '
        'TbPgTC
        '
        Me.TbPgTC.Controls.Add(Me.GroupBox5)
        Me.TbPgTC.Location = New System.Drawing.Point(4, 22)
        Me.TbPgTC.Name = "TbPgTC"
        Me.TbPgTC.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgTC.Size = New System.Drawing.Size(838, 526)
        Me.TbPgTC.TabIndex = 3
        Me.TbPgTC.Text = "TC"
        Me.TbPgTC.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Lbl59)
        Me.GroupBox5.Controls.Add(Me.Lbl56)
        Me.GroupBox5.Controls.Add(Me.Lbl52)
        Me.GroupBox5.Controls.Add(Me.Lbl51)
        Me.GroupBox5.Controls.Add(Me.CbbxP51)
        Me.GroupBox5.Controls.Add(Me.TxtBxP59)
        Me.GroupBox5.Controls.Add(Me.LblP51)
        Me.GroupBox5.Controls.Add(Me.LblP59)
        Me.GroupBox5.Controls.Add(Me.CbbxP52)
        Me.GroupBox5.Controls.Add(Me.TxtBxP56)
        Me.GroupBox5.Controls.Add(Me.LblP52)
        Me.GroupBox5.Controls.Add(Me.LblP56)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 7)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(829, 134)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'Lbl59
        '
        Me.Lbl59.AutoSize = True
        Me.Lbl59.Location = New System.Drawing.Point(18, 102)
        Me.Lbl59.Name = "Lbl59"
        Me.Lbl59.Size = New System.Drawing.Size(26, 13)
        Me.Lbl59.TabIndex = 91
        Me.Lbl59.Text = "P59"
        '
        'Lbl56
        '
        Me.Lbl56.AutoSize = True
        Me.Lbl56.Location = New System.Drawing.Point(18, 75)
        Me.Lbl56.Name = "Lbl56"
        Me.Lbl56.Size = New System.Drawing.Size(26, 13)
        Me.Lbl56.TabIndex = 90
        Me.Lbl56.Text = "P56"
        '
        'Lbl52
        '
        Me.Lbl52.AutoSize = True
        Me.Lbl52.Location = New System.Drawing.Point(18, 48)
        Me.Lbl52.Name = "Lbl52"
        Me.Lbl52.Size = New System.Drawing.Size(26, 13)
        Me.Lbl52.TabIndex = 89
        Me.Lbl52.Text = "P52"
        '
        'Lbl51
        '
        Me.Lbl51.AutoSize = True
        Me.Lbl51.Location = New System.Drawing.Point(18, 22)
        Me.Lbl51.Name = "Lbl51"
        Me.Lbl51.Size = New System.Drawing.Size(26, 13)
        Me.Lbl51.TabIndex = 88
        Me.Lbl51.Text = "P51"
        '
        'CbbxP51
        '
        Me.CbbxP51.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP51.FormattingEnabled = True
        Me.CbbxP51.Items.AddRange(New Object() {"(0) Aus", "(1) Vor Anlauf", "(2) Nach Abschaltung", "(3) Vor Anlauf und nach Abschaltung", "(4) POC-Funktion"})
        Me.CbbxP51.Location = New System.Drawing.Point(62, 18)
        Me.CbbxP51.Name = "CbbxP51"
        Me.CbbxP51.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP51.TabIndex = 0
        '
        'TxtBxP59
        '
        Me.TxtBxP59.Location = New System.Drawing.Point(62, 98)
        Me.TxtBxP59.Name = "TxtBxP59"
        Me.TxtBxP59.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP59.TabIndex = 3
        '
        'LblP51
        '
        Me.LblP51.AutoSize = True
        Me.LblP51.Location = New System.Drawing.Point(394, 26)
        Me.LblP51.Name = "LblP51"
        Me.LblP51.Size = New System.Drawing.Size(135, 13)
        Me.LblP51.TabIndex = 39
        Me.LblP51.Text = "Ventilüberwachungssystem"
        '
        'LblP59
        '
        Me.LblP59.AutoSize = True
        Me.LblP59.Location = New System.Drawing.Point(193, 104)
        Me.LblP59.Name = "LblP59"
        Me.LblP59.Size = New System.Drawing.Size(107, 13)
        Me.LblP59.TabIndex = 51
        Me.LblP59.Text = "s Ventilöffnungszeit 1"
        '
        'CbbxP52
        '
        Me.CbbxP52.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP52.FormattingEnabled = True
        Me.CbbxP52.Items.AddRange(New Object() {"(2) V2", "(3) V3", "(4) V4"})
        Me.CbbxP52.Location = New System.Drawing.Point(62, 46)
        Me.CbbxP52.Name = "CbbxP52"
        Me.CbbxP52.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP52.TabIndex = 1
        '
        'TxtBxP56
        '
        Me.TxtBxP56.Location = New System.Drawing.Point(62, 72)
        Me.TxtBxP56.Name = "TxtBxP56"
        Me.TxtBxP56.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP56.TabIndex = 2
        '
        'LblP52
        '
        Me.LblP52.AutoSize = True
        Me.LblP52.Location = New System.Drawing.Point(394, 53)
        Me.LblP52.Name = "LblP52"
        Me.LblP52.Size = New System.Drawing.Size(100, 13)
        Me.LblP52.TabIndex = 41
        Me.LblP52.Text = "Abblaseventil (VPS)"
        '
        'LblP56
        '
        Me.LblP56.AutoSize = True
        Me.LblP56.Location = New System.Drawing.Point(193, 78)
        Me.LblP56.Name = "LblP56"
        Me.LblP56.Size = New System.Drawing.Size(78, 13)
        Me.LblP56.TabIndex = 47
        Me.LblP56.Text = "s Messzeit Vp1"
        '
        'TbPgCommon
        '
        Me.TbPgCommon.Controls.Add(Me.GroupBox4)
        Me.TbPgCommon.Controls.Add(Me.GroupBox3)
        Me.TbPgCommon.Controls.Add(Me.GroupBox2)
        Me.TbPgCommon.Controls.Add(Me.GroupBox1)
        Me.TbPgCommon.Location = New System.Drawing.Point(4, 22)
        Me.TbPgCommon.Name = "TbPgCommon"
        Me.TbPgCommon.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgCommon.Size = New System.Drawing.Size(838, 526)
        Me.TbPgCommon.TabIndex = 4
        Me.TbPgCommon.Text = "Allgemein"
        Me.TbPgCommon.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Lbl75)
        Me.GroupBox4.Controls.Add(Me.Lbl80)
        Me.GroupBox4.Controls.Add(Me.CbbxP75)
        Me.GroupBox4.Controls.Add(Me.LblP75)
        Me.GroupBox4.Controls.Add(Me.CbbxP80)
        Me.GroupBox4.Controls.Add(Me.LblP80)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 382)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(829, 81)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Feldbus"
        '
        'Lbl75
        '
        Me.Lbl75.AutoSize = True
        Me.Lbl75.Location = New System.Drawing.Point(6, 48)
        Me.Lbl75.Name = "Lbl75"
        Me.Lbl75.Size = New System.Drawing.Size(26, 13)
        Me.Lbl75.TabIndex = 95
        Me.Lbl75.Text = "P75"
        '
        'Lbl80
        '
        Me.Lbl80.AutoSize = True
        Me.Lbl80.Location = New System.Drawing.Point(6, 22)
        Me.Lbl80.Name = "Lbl80"
        Me.Lbl80.Size = New System.Drawing.Size(26, 13)
        Me.Lbl80.TabIndex = 94
        Me.Lbl80.Text = "P80"
        '
        'CbbxP75
        '
        Me.CbbxP75.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP75.FormattingEnabled = True
        Me.CbbxP75.Items.AddRange(New Object() {"(0) Aus", "(1) MAX bis MIN", "(2) MAX bis KLEINLAST", "(3) MAX bis ZÜND", "(4) MAX bis MIN, reduz. Vorspülmenge", "(5) MAX bis ZÜND, reduz. Vorspülmenge"})
        Me.CbbxP75.Location = New System.Drawing.Point(49, 46)
        Me.CbbxP75.Name = "CbbxP75"
        Me.CbbxP75.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP75.TabIndex = 1
        '
        'LblP75
        '
        Me.LblP75.AutoSize = True
        Me.LblP75.Location = New System.Drawing.Point(382, 53)
        Me.LblP75.Name = "LblP75"
        Me.LblP75.Size = New System.Drawing.Size(126, 13)
        Me.LblP75.TabIndex = 69
        Me.LblP75.Text = "Leistungssteuerung (Bus)"
        '
        'CbbxP80
        '
        Me.CbbxP80.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP80.FormattingEnabled = True
        Me.CbbxP80.Items.AddRange(New Object() {"(0) Aus (BC-Soft möglich)", "(1) Mit Adressprüfung", "(2) Ohne Adressprüfung"})
        Me.CbbxP80.Location = New System.Drawing.Point(49, 18)
        Me.CbbxP80.Name = "CbbxP80"
        Me.CbbxP80.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP80.TabIndex = 0
        '
        'LblP80
        '
        Me.LblP80.AutoSize = True
        Me.LblP80.Location = New System.Drawing.Point(382, 26)
        Me.LblP80.Name = "LblP80"
        Me.LblP80.Size = New System.Drawing.Size(115, 13)
        Me.LblP80.TabIndex = 75
        Me.LblP80.Text = "Feldbuskommunikation"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Lbl68)
        Me.GroupBox3.Controls.Add(Me.CbBxP68)
        Me.GroupBox3.Controls.Add(Me.LblP68)
        Me.GroupBox3.Controls.Add(Me.Lbl73)
        Me.GroupBox3.Controls.Add(Me.Lbl72)
        Me.GroupBox3.Controls.Add(Me.Lbl71)
        Me.GroupBox3.Controls.Add(Me.Lbl70)
        Me.GroupBox3.Controls.Add(Me.Lbl69)
        Me.GroupBox3.Controls.Add(Me.CbbxP69)
        Me.GroupBox3.Controls.Add(Me.LblP69)
        Me.GroupBox3.Controls.Add(Me.CbbxP70)
        Me.GroupBox3.Controls.Add(Me.LblP70)
        Me.GroupBox3.Controls.Add(Me.CbbxP71)
        Me.GroupBox3.Controls.Add(Me.LblP71)
        Me.GroupBox3.Controls.Add(Me.CbbxP72)
        Me.GroupBox3.Controls.Add(Me.LblP72)
        Me.GroupBox3.Controls.Add(Me.CbbxP73)
        Me.GroupBox3.Controls.Add(Me.LblP73)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 188)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(829, 188)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Optionale Klemmen"
        '
        'Lbl68
        '
        Me.Lbl68.AutoSize = True
        Me.Lbl68.Location = New System.Drawing.Point(6, 25)
        Me.Lbl68.Name = "Lbl68"
        Me.Lbl68.Size = New System.Drawing.Size(26, 13)
        Me.Lbl68.TabIndex = 97
        Me.Lbl68.Text = "P68"
        '
        'CbBxP68
        '
        Me.CbBxP68.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxP68.FormattingEnabled = True
        Me.CbBxP68.Items.AddRange(New Object() {"(0) Aus", "(23) Spülen mit Low-Signal", "(24) Spülen mit High-Signal"})
        Me.CbBxP68.Location = New System.Drawing.Point(49, 21)
        Me.CbBxP68.Name = "CbBxP68"
        Me.CbBxP68.Size = New System.Drawing.Size(308, 21)
        Me.CbBxP68.TabIndex = 0
        '
        'LblP68
        '
        Me.LblP68.AutoSize = True
        Me.LblP68.Location = New System.Drawing.Point(381, 25)
        Me.LblP68.Name = "LblP68"
        Me.LblP68.Size = New System.Drawing.Size(103, 13)
        Me.LblP68.TabIndex = 96
        Me.LblP68.Text = "Funktion Klemme 50"
        '
        'Lbl73
        '
        Me.Lbl73.AutoSize = True
        Me.Lbl73.Location = New System.Drawing.Point(6, 157)
        Me.Lbl73.Name = "Lbl73"
        Me.Lbl73.Size = New System.Drawing.Size(26, 13)
        Me.Lbl73.TabIndex = 94
        Me.Lbl73.Text = "P73"
        '
        'Lbl72
        '
        Me.Lbl72.AutoSize = True
        Me.Lbl72.Location = New System.Drawing.Point(6, 131)
        Me.Lbl72.Name = "Lbl72"
        Me.Lbl72.Size = New System.Drawing.Size(26, 13)
        Me.Lbl72.TabIndex = 91
        Me.Lbl72.Text = "P72"
        '
        'Lbl71
        '
        Me.Lbl71.AutoSize = True
        Me.Lbl71.Location = New System.Drawing.Point(6, 104)
        Me.Lbl71.Name = "Lbl71"
        Me.Lbl71.Size = New System.Drawing.Size(26, 13)
        Me.Lbl71.TabIndex = 90
        Me.Lbl71.Text = "P71"
        '
        'Lbl70
        '
        Me.Lbl70.AutoSize = True
        Me.Lbl70.Location = New System.Drawing.Point(6, 78)
        Me.Lbl70.Name = "Lbl70"
        Me.Lbl70.Size = New System.Drawing.Size(26, 13)
        Me.Lbl70.TabIndex = 89
        Me.Lbl70.Text = "P70"
        '
        'Lbl69
        '
        Me.Lbl69.AutoSize = True
        Me.Lbl69.Location = New System.Drawing.Point(6, 51)
        Me.Lbl69.Name = "Lbl69"
        Me.Lbl69.Size = New System.Drawing.Size(26, 13)
        Me.Lbl69.TabIndex = 88
        Me.Lbl69.Text = "P69"
        '
        'CbbxP69
        '
        Me.CbbxP69.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP69.FormattingEnabled = True
        Me.CbbxP69.Items.AddRange(New Object() {"(0) Aus", "(8) UND mit Not-Halt (Kl. 46)", "(9) UND mit Luft min. (Kl. 47)", "(10) UND mit Luftströmung (Kl. 48)", "(13) Rückmeldung maximale Leistung IC 40/RBW"})
        Me.CbbxP69.Location = New System.Drawing.Point(49, 47)
        Me.CbbxP69.Name = "CbbxP69"
        Me.CbbxP69.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP69.TabIndex = 1
        '
        'LblP69
        '
        Me.LblP69.AutoSize = True
        Me.LblP69.Location = New System.Drawing.Point(381, 51)
        Me.LblP69.Name = "LblP69"
        Me.LblP69.Size = New System.Drawing.Size(103, 13)
        Me.LblP69.TabIndex = 59
        Me.LblP69.Text = "Funktion Klemme 51"
        '
        'CbbxP70
        '
        Me.CbbxP70.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP70.FormattingEnabled = True
        Me.CbbxP70.Items.AddRange(New Object() {"(0) Aus", "(8) UND mit Not-Halt (Kl. 46)", "(9) UND mit Luft min. (Kl. 47)", "(10) UND mit Luftströmung (Kl. 48)"})
        Me.CbbxP70.Location = New System.Drawing.Point(49, 74)
        Me.CbbxP70.Name = "CbbxP70"
        Me.CbbxP70.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP70.TabIndex = 2
        '
        'LblP70
        '
        Me.LblP70.AutoSize = True
        Me.LblP70.Location = New System.Drawing.Point(381, 78)
        Me.LblP70.Name = "LblP70"
        Me.LblP70.Size = New System.Drawing.Size(103, 13)
        Me.LblP70.TabIndex = 61
        Me.LblP70.Text = "Funktion Klemme 65"
        '
        'CbbxP71
        '
        Me.CbbxP71.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP71.FormattingEnabled = True
        Me.CbbxP71.Items.AddRange(New Object() {"(0) Aus", "(8) UND mit Not-Halt (Kl. 46)", "(9) UND mit Luft min. (Kl. 47)", "(10) UND mit Luftströmung (Kl. 48)", "(20) LDS-Abfrage Zündstellung"})
        Me.CbbxP71.Location = New System.Drawing.Point(49, 101)
        Me.CbbxP71.Name = "CbbxP71"
        Me.CbbxP71.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP71.TabIndex = 3
        '
        'LblP71
        '
        Me.LblP71.AutoSize = True
        Me.LblP71.Location = New System.Drawing.Point(381, 104)
        Me.LblP71.Name = "LblP71"
        Me.LblP71.Size = New System.Drawing.Size(103, 13)
        Me.LblP71.TabIndex = 63
        Me.LblP71.Text = "Funktion Klemme 66"
        '
        'CbbxP72
        '
        Me.CbbxP72.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP72.FormattingEnabled = True
        Me.CbbxP72.Items.AddRange(New Object() {"(0) Aus", "(8) UND mit Not-Halt (Kl. 46)", "(9) UND mit Luft min. (Kl. 47)", "(10) UND mit Luftströmung (Kl. 48)", "(21) Startbedingung MFC"})
        Me.CbbxP72.Location = New System.Drawing.Point(49, 127)
        Me.CbbxP72.Name = "CbbxP72"
        Me.CbbxP72.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP72.TabIndex = 4
        '
        'LblP72
        '
        Me.LblP72.AutoSize = True
        Me.LblP72.Location = New System.Drawing.Point(381, 131)
        Me.LblP72.Name = "LblP72"
        Me.LblP72.Size = New System.Drawing.Size(103, 13)
        Me.LblP72.TabIndex = 65
        Me.LblP72.Text = "Funktion Klemme 67"
        '
        'CbbxP73
        '
        Me.CbbxP73.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP73.FormattingEnabled = True
        Me.CbbxP73.Items.AddRange(New Object() {"(0) Aus", "(8) UND mit Not-Halt (Kl. 46)", "(9) UND mit Luft min. (Kl. 47)", "(10) UND mit Luftströmung (Kl. 48)", "(22) Betriebsbedingung MFC"})
        Me.CbbxP73.Location = New System.Drawing.Point(48, 154)
        Me.CbbxP73.Name = "CbbxP73"
        Me.CbbxP73.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP73.TabIndex = 5
        '
        'LblP73
        '
        Me.LblP73.AutoSize = True
        Me.LblP73.Location = New System.Drawing.Point(381, 157)
        Me.LblP73.Name = "LblP73"
        Me.LblP73.Size = New System.Drawing.Size(103, 13)
        Me.LblP73.TabIndex = 67
        Me.LblP73.Text = "Funktion Klemme 68"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Lbl67)
        Me.GroupBox2.Controls.Add(Me.LblP67)
        Me.GroupBox2.Controls.Add(Me.CbbxP67)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 115)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(829, 68)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Handbetrieb"
        '
        'Lbl67
        '
        Me.Lbl67.AutoSize = True
        Me.Lbl67.Location = New System.Drawing.Point(6, 22)
        Me.Lbl67.Name = "Lbl67"
        Me.Lbl67.Size = New System.Drawing.Size(26, 13)
        Me.Lbl67.TabIndex = 94
        Me.Lbl67.Text = "P67"
        '
        'LblP67
        '
        Me.LblP67.AutoSize = True
        Me.LblP67.Location = New System.Drawing.Point(382, 26)
        Me.LblP67.Name = "LblP67"
        Me.LblP67.Size = New System.Drawing.Size(133, 13)
        Me.LblP67.TabIndex = 59
        Me.LblP67.Text = "Betriebsdauer Handbetrieb"
        '
        'CbbxP67
        '
        Me.CbbxP67.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP67.FormattingEnabled = True
        Me.CbbxP67.Items.AddRange(New Object() {"(0) Unbegrenzt", "(1) 5 Minuten"})
        Me.CbbxP67.Location = New System.Drawing.Point(49, 18)
        Me.CbbxP67.Name = "CbbxP67"
        Me.CbbxP67.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP67.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CbBxP64)
        Me.GroupBox1.Controls.Add(Me.Lbl64)
        Me.GroupBox1.Controls.Add(Me.LblP64)
        Me.GroupBox1.Controls.Add(Me.Lbl62)
        Me.GroupBox1.Controls.Add(Me.Lbl61)
        Me.GroupBox1.Controls.Add(Me.TxtBxP61)
        Me.GroupBox1.Controls.Add(Me.LblP61)
        Me.GroupBox1.Controls.Add(Me.TxtBxP62)
        Me.GroupBox1.Controls.Add(Me.LblP62)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(829, 102)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Betriebsverhalten"
    End Sub

End Class
