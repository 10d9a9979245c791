Partial Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die Prozedur "InitializeComponent" ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'GroupBox5
        '
        Me.GroupBox5.Size = New System.Drawing.Size(829, 114)
        Me.GroupBox5.TabIndex = 73
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Feldbus"
        '
        'Lbl80
        '
        Me.Lbl80.AutoSize = True
        Me.Lbl80.Location = New System.Drawing.Point(6, 22)
        Me.Lbl80.Name = "Lbl80"
        Me.Lbl80.Size = New System.Drawing.Size(26, 13)
        Me.Lbl80.TabIndex = 100
        Me.Lbl80.Text = "P80"
        '
        'CbbxP80
        '
        Me.CbbxP80.FormattingEnabled = True
        Me.CbbxP80.Items.AddRange(New Object() {"(0) Aus (BC-Soft möglich)", "(1) Mit Adressprüfung", "(2) Ohne Adressprüfung"})
        Me.CbbxP80.Location = New System.Drawing.Point(53, 19)
        Me.CbbxP80.Name = "CbbxP80"
        Me.CbbxP80.Size = New System.Drawing.Size(289, 21)
        Me.CbbxP80.TabIndex = 0
        '
        'LblP80
        '
        Me.LblP80.AutoSize = True
        Me.LblP80.Location = New System.Drawing.Point(374, 22)
        Me.LblP80.Name = "LblP80"
        Me.LblP80.Size = New System.Drawing.Size(115, 13)
        Me.LblP80.TabIndex = 99
        Me.LblP80.Text = "Feldbuskommunikation"
        '
        'LblP75
        '
        Me.LblP75.AutoSize = True
        Me.LblP75.Location = New System.Drawing.Point(374, 49)
        Me.LblP75.Name = "LblP75"
        Me.LblP75.Size = New System.Drawing.Size(126, 13)
        Me.LblP75.TabIndex = 97
        Me.LblP75.Text = "Leistungssteuerung (Bus)"
        '
        'CbbxP75
        '
        Me.CbbxP75.FormattingEnabled = True
        Me.CbbxP75.Items.AddRange(New Object() {"(0) Aus", "(1) MAX bis MIN", "(2) MAX bis KLEINLAST", "(3) MAX bis ZÜND", "(4) MAX bis MIN, reduz. Vorspülmenge", "(5) MAX bis ZÜND, reduz. Vorspülmenge"})
        Me.CbbxP75.Location = New System.Drawing.Point(53, 46)
        Me.CbbxP75.Name = "CbbxP75"
        Me.CbbxP75.Size = New System.Drawing.Size(289, 21)
        Me.CbbxP75.TabIndex = 1
        '
        'Lbl75
        '
        Me.Lbl75.AutoSize = True
        Me.Lbl75.Location = New System.Drawing.Point(6, 49)
        Me.Lbl75.Name = "Lbl75"
        Me.Lbl75.Size = New System.Drawing.Size(26, 13)
        Me.Lbl75.TabIndex = 95
        Me.Lbl75.Text = "P75"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LblP73)
        Me.GroupBox4.Controls.Add(Me.CbbxP73)
        Me.GroupBox4.Controls.Add(Me.LblP72)
        Me.GroupBox4.Controls.Add(Me.CbbxP72)
        Me.GroupBox4.Controls.Add(Me.LblP71)
        Me.GroupBox4.Controls.Add(Me.CbbxP71)
        Me.GroupBox4.Controls.Add(Me.LblP70)
        Me.GroupBox4.Controls.Add(Me.CbbxP70)
        Me.GroupBox4.Controls.Add(Me.LblP69)
        Me.GroupBox4.Controls.Add(Me.CbbxP69)
        Me.GroupBox4.Controls.Add(Me.Lbl73)
        Me.GroupBox4.Controls.Add(Me.Lbl72)
        Me.GroupBox4.Controls.Add(Me.Lbl71)
        Me.GroupBox4.Controls.Add(Me.Lbl70)
        Me.GroupBox4.Controls.Add(Me.Lbl69)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 177)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(829, 160)
        Me.GroupBox4.TabIndex = 72
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Optionale Klemmen"
        '
        'LblP73
        '
        Me.LblP73.AutoSize = True
        Me.LblP73.Location = New System.Drawing.Point(374, 130)
        Me.LblP73.Name = "LblP73"
        Me.LblP73.Size = New System.Drawing.Size(103, 13)
        Me.LblP73.TabIndex = 104
        Me.LblP73.Text = "Funktion Klemme 68"
        '
        'CbbxP73
        '
        Me.CbbxP73.FormattingEnabled = True
        Me.CbbxP73.Items.AddRange(New Object() {"(0) Aus", "(1) Rückmeldung Schütze", "(2) UND mit Not-Halt (Kl. 46)", "(3) UND mit Luft min. (Kl. 47)", "(4) UND mit Luftströmung (Kl. 48)", "(5) UND mit Gas min. (Kl. 49)", "(6) UND mit Gas max. (Kl. 50)"})
        Me.CbbxP73.Location = New System.Drawing.Point(53, 127)
        Me.CbbxP73.Name = "CbbxP73"
        Me.CbbxP73.Size = New System.Drawing.Size(289, 21)
        Me.CbbxP73.TabIndex = 4
        '
        'LblP72
        '
        Me.LblP72.AutoSize = True
        Me.LblP72.Location = New System.Drawing.Point(374, 103)
        Me.LblP72.Name = "LblP72"
        Me.LblP72.Size = New System.Drawing.Size(103, 13)
        Me.LblP72.TabIndex = 102
        Me.LblP72.Text = "Funktion Klemme 67"
        '
        'CbbxP72
        '
        Me.CbbxP72.FormattingEnabled = True
        Me.CbbxP72.Items.AddRange(New Object() {"(0) Aus", "(1) BCU bereit; sonst Sicherheitsabschaltung", "(2) BCU bereit; sonst Störabschaltung", "(3) UND mit Not-Halt (Kl. 46)", "(4) UND mit Luft min. (Kl. 47)", "(5) UND mit Luftströmung (Kl. 48)", "(6) UND mit Gas min. (Kl. 49)", "(7) UND mit Gas max. (Kl. 50)"})
        Me.CbbxP72.Location = New System.Drawing.Point(53, 100)
        Me.CbbxP72.Name = "CbbxP72"
        Me.CbbxP72.Size = New System.Drawing.Size(289, 21)
        Me.CbbxP72.TabIndex = 3
        '
        'LblP71
        '
        Me.LblP71.AutoSize = True
        Me.LblP71.Location = New System.Drawing.Point(374, 76)
        Me.LblP71.Name = "LblP71"
        Me.LblP71.Size = New System.Drawing.Size(103, 13)
        Me.LblP71.TabIndex = 100
        Me.LblP71.Text = "Funktion Klemme 66"
        '
        'CbbxP71
        '
        Me.CbbxP71.FormattingEnabled = True
        Me.CbbxP71.Items.AddRange(New Object() {"(0) Aus", "(1) FCU als Zonensteuerung", "(2) Externes HT- Signal", "(3) UND mit Not-Halt (Kl. 46)", "(4) UND mit Luft min. (Kl. 47)", "(5) UND mit Luftströmung (Kl. 48)", "(6) UND mit Gas min. (Kl. 49)", "(7) UND mit Gas max. (Kl. 50)"})
        Me.CbbxP71.Location = New System.Drawing.Point(53, 73)
        Me.CbbxP71.Name = "CbbxP71"
        Me.CbbxP71.Size = New System.Drawing.Size(289, 21)
        Me.CbbxP71.TabIndex = 2
        '
        'LblP70
        '
        Me.LblP70.AutoSize = True
        Me.LblP70.Location = New System.Drawing.Point(374, 49)
        Me.LblP70.Name = "LblP70"
        Me.LblP70.Size = New System.Drawing.Size(103, 13)
        Me.LblP70.TabIndex = 98
        Me.LblP70.Text = "Funktion Klemme 65"
        '
        'CbbxP70
        '
        Me.CbbxP70.FormattingEnabled = True
        Me.CbbxP70.Items.AddRange(New Object() {"(0) Aus", "(1) DG verkürzte Prüfdauer", "(2) UND mit Not-Halt (Kl. 46)", "(3) UND mit Luft min. (Kl. 47)", "(4) UND mit Luftströmung (Kl. 48)", "(5) UND mit Gas min. (Kl. 49)", "(6) UND mit Gas max. (Kl. 50)"})
        Me.CbbxP70.Location = New System.Drawing.Point(53, 46)
        Me.CbbxP70.Name = "CbbxP70"
        Me.CbbxP70.Size = New System.Drawing.Size(289, 21)
        Me.CbbxP70.TabIndex = 1
        '
        'LblP69
        '
        Me.LblP69.AutoSize = True
        Me.LblP69.Location = New System.Drawing.Point(374, 22)
        Me.LblP69.Name = "LblP69"
        Me.LblP69.Size = New System.Drawing.Size(103, 13)
        Me.LblP69.TabIndex = 96
        Me.LblP69.Text = "Funktion Klemme 51"
        '
        'CbbxP69
        '
        Me.CbbxP69.FormattingEnabled = True
        Me.CbbxP69.Items.AddRange(New Object() {"(0) Aus", "(1) Rückmeldung maximale Leistung IC 40/RBW", "(2) UND mit Not-Halt (Kl. 46)", "(3) UND mit Luft min. (Kl. 47)", "(4) UND mit Luftströmung (Kl. 48)", "(5) UND mit Gas min. (Kl. 49)", "(6) UND mit Gas max. (Kl. 50)"})
        Me.CbbxP69.Location = New System.Drawing.Point(53, 19)
        Me.CbbxP69.Name = "CbbxP69"
        Me.CbbxP69.Size = New System.Drawing.Size(289, 21)
        Me.CbbxP69.TabIndex = 0
        '
        'Lbl73
        '
        Me.Lbl73.AutoSize = True
        Me.Lbl73.Location = New System.Drawing.Point(6, 130)
        Me.Lbl73.Name = "Lbl73"
        Me.Lbl73.Size = New System.Drawing.Size(26, 13)
        Me.Lbl73.TabIndex = 94
        Me.Lbl73.Text = "P73"
        '
        'Lbl72
        '
        Me.Lbl72.AutoSize = True
        Me.Lbl72.Location = New System.Drawing.Point(6, 103)
        Me.Lbl72.Name = "Lbl72"
        Me.Lbl72.Size = New System.Drawing.Size(26, 13)
        Me.Lbl72.TabIndex = 91
        Me.Lbl72.Text = "P72"
        '
        'Lbl71
        '
        Me.Lbl71.AutoSize = True
        Me.Lbl71.Location = New System.Drawing.Point(6, 76)
        Me.Lbl71.Name = "Lbl71"
        Me.Lbl71.Size = New System.Drawing.Size(26, 13)
        Me.Lbl71.TabIndex = 90
        Me.Lbl71.Text = "P71"
        '
        'Lbl70
        '
        Me.Lbl70.AutoSize = True
        Me.Lbl70.Location = New System.Drawing.Point(6, 49)
        Me.Lbl70.Name = "Lbl70"
        Me.Lbl70.Size = New System.Drawing.Size(26, 13)
        Me.Lbl70.TabIndex = 89
        Me.Lbl70.Text = "P70"
        '
        'Lbl69
        '
        Me.Lbl69.AutoSize = True
        Me.Lbl69.Location = New System.Drawing.Point(6, 22)
        Me.Lbl69.Name = "Lbl69"
        Me.Lbl69.Size = New System.Drawing.Size(26, 13)
        Me.Lbl69.TabIndex = 88
        Me.Lbl69.Text = "P69"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LblP67)
        Me.GroupBox3.Controls.Add(Me.CbbxP67)
        Me.GroupBox3.Controls.Add(Me.Lbl67)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 115)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(829, 56)
        Me.GroupBox3.TabIndex = 71
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Handbetrieb"
        '
        'LblP67
        '
        Me.LblP67.AutoSize = True
        Me.LblP67.Location = New System.Drawing.Point(374, 22)
        Me.LblP67.Name = "LblP67"
        Me.LblP67.Size = New System.Drawing.Size(133, 13)
        Me.LblP67.TabIndex = 96
        Me.LblP67.Text = "Betriebsdauer Handbetrieb"
        '
        'CbbxP67
        '
        Me.CbbxP67.FormattingEnabled = True
        Me.CbbxP67.Items.AddRange(New Object() {"(0) Unbegrenzt", "(1) 5 Minuten"})
        Me.CbbxP67.Location = New System.Drawing.Point(53, 19)
        Me.CbbxP67.Name = "CbbxP67"
        Me.CbbxP67.Size = New System.Drawing.Size(290, 21)
        Me.CbbxP67.TabIndex = 0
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtBxP65)
        Me.GroupBox2.Controls.Add(Me.LblP65)
        Me.GroupBox2.Controls.Add(Me.TxtBxP63)
        Me.GroupBox2.Controls.Add(Me.LblP63)
        Me.GroupBox2.Controls.Add(Me.TxtBxP62)
        Me.GroupBox2.Controls.Add(Me.LblP62)
        Me.GroupBox2.Controls.Add(Me.Lbl65)
        Me.GroupBox2.Controls.Add(Me.Lbl63)
        Me.GroupBox2.Controls.Add(Me.Lbl62)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(829, 103)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Betriebsverhalten"
        '
        'TxtBxP65
        '
        Me.TxtBxP65.Location = New System.Drawing.Point(243, 71)
        Me.TxtBxP65.Name = "TxtBxP65"
        Me.TxtBxP65.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP65.TabIndex = 2
        '
        'LblP65
        '
        Me.LblP65.AutoSize = True
        Me.LblP65.Location = New System.Drawing.Point(374, 74)
        Me.LblP65.Name = "LblP65"
        Me.LblP65.Size = New System.Drawing.Size(108, 13)
        Me.LblP65.TabIndex = 99
        Me.LblP65.Text = "s Befüllzeit vor Anlauf"
        '
        'TxtBxP63
        '
        Me.TxtBxP63.Location = New System.Drawing.Point(243, 45)
        Me.TxtBxP63.Name = "TxtBxP63"
        Me.TxtBxP63.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP63.TabIndex = 1
        '
        'LblP63
        '
        Me.LblP63.AutoSize = True
        Me.LblP63.Location = New System.Drawing.Point(374, 48)
        Me.LblP63.Name = "LblP63"
        Me.LblP63.Size = New System.Drawing.Size(138, 13)
        Me.LblP63.TabIndex = 97
        Me.LblP63.Text = "s Einschaltverzögerungszeit"
        '
        'TxtBxP62
        '
        Me.TxtBxP62.Location = New System.Drawing.Point(243, 19)
        Me.TxtBxP62.Name = "TxtBxP62"
        Me.TxtBxP62.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxP62.TabIndex = 0
        '
        'LblP62
        '
        Me.LblP62.AutoSize = True
        Me.LblP62.Location = New System.Drawing.Point(374, 22)
        Me.LblP62.Name = "LblP62"
        Me.LblP62.Size = New System.Drawing.Size(111, 13)
        Me.LblP62.TabIndex = 95
        Me.LblP62.Text = "s Minimale Pausenzeit"
        '
        'Lbl65
        '
        Me.Lbl65.AutoSize = True
        Me.Lbl65.Location = New System.Drawing.Point(6, 76)
        Me.Lbl65.Name = "Lbl65"
        Me.Lbl65.Size = New System.Drawing.Size(26, 13)
        Me.Lbl65.TabIndex = 93
        Me.Lbl65.Text = "P65"
        '
        'Lbl63
        '
        Me.Lbl63.AutoSize = True
        Me.Lbl63.Location = New System.Drawing.Point(6, 49)
        Me.Lbl63.Name = "Lbl63"
        Me.Lbl63.Size = New System.Drawing.Size(26, 13)
        Me.Lbl63.TabIndex = 92
        Me.Lbl63.Text = "P63"
        '
        'Lbl62
        '
        Me.Lbl62.AutoSize = True
        Me.Lbl62.Location = New System.Drawing.Point(6, 22)
        Me.Lbl62.Name = "Lbl62"
        Me.Lbl62.Size = New System.Drawing.Size(26, 13)
        Me.Lbl62.TabIndex = 91
        Me.Lbl62.Text = "P62"
        '
        'TbPgExtras
        '
        Me.TbPgExtras.Controls.Add(Me.GrpBxBCS3)
        Me.TbPgExtras.Controls.Add(Me.GrpBxDevicename)
        Me.TbPgExtras.Controls.Add(Me.GrpBxHWParas)
        Me.TbPgExtras.Controls.Add(Me.GrpBxPassword)
        Me.TbPgExtras.Location = New System.Drawing.Point(4, 22)
        Me.TbPgExtras.Name = "TbPgExtras"
        Me.TbPgExtras.Size = New System.Drawing.Size(838, 564)
        Me.TbPgExtras.TabIndex = 5
        Me.TbPgExtras.Text = "Extras"
        Me.TbPgExtras.UseVisualStyleBackColor = True
        '
        'GrpBxBCS3
        '
        Me.GrpBxBCS3.Controls.Add(Me.BtnLoadBCS3)
        Me.GrpBxBCS3.Location = New System.Drawing.Point(406, 129)
        Me.GrpBxBCS3.Name = "GrpBxBCS3"
        Me.GrpBxBCS3.Size = New System.Drawing.Size(370, 71)
        Me.GrpBxBCS3.TabIndex = 12
        Me.GrpBxBCS3.TabStop = False
        Me.GrpBxBCS3.Text = "BCSoft3x Epk-file"
        Me.GrpBxBCS3.Visible = False
        '
        'BtnLoadBCS3
        '
        Me.BtnLoadBCS3.Location = New System.Drawing.Point(17, 26)
        Me.BtnLoadBCS3.Name = "BtnLoadBCS3"
        Me.BtnLoadBCS3.Size = New System.Drawing.Size(100, 23)
        Me.BtnLoadBCS3.TabIndex = 0
        Me.BtnLoadBCS3.Text = "Load"
        Me.BtnLoadBCS3.UseVisualStyleBackColor = True
        '
        'GrpBxDevicename
        '
        Me.GrpBxDevicename.Controls.Add(Me.BtnWriteKdName)
        Me.GrpBxDevicename.Controls.Add(Me.BtnReadKdName)
        Me.GrpBxDevicename.Controls.Add(Me.LblKundenName)
        Me.GrpBxDevicename.Controls.Add(Me.TxtBxKundenName)
        Me.GrpBxDevicename.Location = New System.Drawing.Point(406, 225)
        Me.GrpBxDevicename.Name = "GrpBxDevicename"
        Me.GrpBxDevicename.Size = New System.Drawing.Size(331, 173)
        Me.GrpBxDevicename.TabIndex = 11
        Me.GrpBxDevicename.TabStop = False
        Me.GrpBxDevicename.Text = "GroupBox12"
        Me.GrpBxDevicename.Visible = False
        '
        'BtnWriteKdName
        '
        Me.BtnWriteKdName.Location = New System.Drawing.Point(175, 110)
        Me.BtnWriteKdName.Name = "BtnWriteKdName"
        Me.BtnWriteKdName.Size = New System.Drawing.Size(120, 23)
        Me.BtnWriteKdName.TabIndex = 11
        Me.BtnWriteKdName.Text = "Eintragen"
        Me.BtnWriteKdName.UseVisualStyleBackColor = True
        '
        'BtnReadKdName
        '
        Me.BtnReadKdName.Location = New System.Drawing.Point(39, 110)
        Me.BtnReadKdName.Name = "BtnReadKdName"
        Me.BtnReadKdName.Size = New System.Drawing.Size(120, 23)
        Me.BtnReadKdName.TabIndex = 10
        Me.BtnReadKdName.Text = "Auslesen"
        Me.BtnReadKdName.UseVisualStyleBackColor = True
        '
        'LblKundenName
        '
        Me.LblKundenName.AutoSize = True
        Me.LblKundenName.Location = New System.Drawing.Point(36, 39)
        Me.LblKundenName.Name = "LblKundenName"
        Me.LblKundenName.Size = New System.Drawing.Size(188, 13)
        Me.LblKundenName.TabIndex = 9
        Me.LblKundenName.Text = "Gerätebezeichnung (max. 20 Zeichen)"
        '
        'TxtBxKundenName
        '
        Me.TxtBxKundenName.Location = New System.Drawing.Point(39, 64)
        Me.TxtBxKundenName.MaxLength = 20
        Me.TxtBxKundenName.Name = "TxtBxKundenName"
        Me.TxtBxKundenName.Size = New System.Drawing.Size(223, 20)
        Me.TxtBxKundenName.TabIndex = 8
        '
        'GrpBxHWParas
        '
        Me.GrpBxHWParas.Controls.Add(Me.LblFw)
        Me.GrpBxHWParas.Controls.Add(Me.CbBxFW)
        Me.GrpBxHWParas.Controls.Add(Me.BtnHWConfig)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWParasStr)
        Me.GrpBxHWParas.Controls.Add(Me.BtnReadHWParas)
        Me.GrpBxHWParas.Controls.Add(Me.ChkBxHWPara7)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWPara6)
        Me.GrpBxHWParas.Controls.Add(Me.CbBxHWPara6)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWPara5)
        Me.GrpBxHWParas.Controls.Add(Me.CbBxHWPara5)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWPara4)
        Me.GrpBxHWParas.Controls.Add(Me.CbBxHWPara4)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWPara3)
        Me.GrpBxHWParas.Controls.Add(Me.CbBxHWPara3)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWPara2)
        Me.GrpBxHWParas.Controls.Add(Me.CbBxHWPara2)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWPara1)
        Me.GrpBxHWParas.Controls.Add(Me.TxtBxHWPara1)
        Me.GrpBxHWParas.Location = New System.Drawing.Point(3, 6)
        Me.GrpBxHWParas.Name = "GrpBxHWParas"
        Me.GrpBxHWParas.Size = New System.Drawing.Size(370, 310)
        Me.GrpBxHWParas.TabIndex = 0
        Me.GrpBxHWParas.TabStop = False
        Me.GrpBxHWParas.Text = "Hardware"
        '
        'LblFw
        '
        Me.LblFw.AutoSize = True
        Me.LblFw.Location = New System.Drawing.Point(197, 222)
        Me.LblFw.Name = "LblFw"
        Me.LblFw.Size = New System.Drawing.Size(49, 13)
        Me.LblFw.TabIndex = 18
        Me.LblFw.Text = "Firmware"
        Me.LblFw.Visible = False
        '
        'CbBxFW
        '
        Me.CbBxFW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxFW.FormattingEnabled = True
        Me.CbBxFW.Items.AddRange(New Object() {"Fw 03 xx"})
        Me.CbBxFW.Location = New System.Drawing.Point(15, 219)
        Me.CbBxFW.Name = "CbBxFW"
        Me.CbBxFW.Size = New System.Drawing.Size(168, 21)
        Me.CbBxFW.TabIndex = 17
        Me.CbBxFW.Visible = False
        '
        'BtnHWConfig
        '
        Me.BtnHWConfig.Location = New System.Drawing.Point(154, 262)
        Me.BtnHWConfig.Name = "BtnHWConfig"
        Me.BtnHWConfig.Size = New System.Drawing.Size(100, 23)
        Me.BtnHWConfig.TabIndex = 16
        Me.BtnHWConfig.Text = "Übernehmen"
        Me.BtnHWConfig.UseVisualStyleBackColor = True
        Me.BtnHWConfig.Visible = False
        '
        'LblHWParasStr
        '
        Me.LblHWParasStr.AutoSize = True
        Me.LblHWParasStr.Location = New System.Drawing.Point(15, 14)
        Me.LblHWParasStr.Name = "LblHWParasStr"
        Me.LblHWParasStr.Size = New System.Drawing.Size(80, 13)
        Me.LblHWParasStr.TabIndex = 15
        Me.LblHWParasStr.Text = "LblHWParasStr"
        '
        'BtnReadHWParas
        '
        Me.BtnReadHWParas.Location = New System.Drawing.Point(15, 262)
        Me.BtnReadHWParas.Name = "BtnReadHWParas"
        Me.BtnReadHWParas.Size = New System.Drawing.Size(100, 23)
        Me.BtnReadHWParas.TabIndex = 0
        Me.BtnReadHWParas.Text = "Auslesen"
        Me.BtnReadHWParas.UseVisualStyleBackColor = True
        '
        'ChkBxHWPara7
        '
        Me.ChkBxHWPara7.AutoSize = True
        Me.ChkBxHWPara7.Enabled = False
        Me.ChkBxHWPara7.Location = New System.Drawing.Point(15, 196)
        Me.ChkBxHWPara7.Name = "ChkBxHWPara7"
        Me.ChkBxHWPara7.Size = New System.Drawing.Size(157, 17)
        Me.ChkBxHWPara7.TabIndex = 13
        Me.ChkBxHWPara7.Text = "Kundenspezifische Variante"
        Me.ChkBxHWPara7.UseVisualStyleBackColor = True
        '
        'LblHWPara6
        '
        Me.LblHWPara6.AutoSize = True
        Me.LblHWPara6.Location = New System.Drawing.Point(197, 171)
        Me.LblHWPara6.Name = "LblHWPara6"
        Me.LblHWPara6.Size = New System.Drawing.Size(126, 13)
        Me.LblHWPara6.TabIndex = 11
        Me.LblHWPara6.Text = "Temperaturüberwachung"
        '
        'CbBxHWPara6
        '
        Me.CbBxHWPara6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxHWPara6.Enabled = False
        Me.CbBxHWPara6.FormattingEnabled = True
        Me.CbBxHWPara6.Items.AddRange(New Object() {"H0: ohne", "H1: mit"})
        Me.CbBxHWPara6.Location = New System.Drawing.Point(15, 168)
        Me.CbBxHWPara6.Name = "CbBxHWPara6"
        Me.CbBxHWPara6.Size = New System.Drawing.Size(168, 21)
        Me.CbBxHWPara6.TabIndex = 10
        '
        'LblHWPara5
        '
        Me.LblHWPara5.AutoSize = True
        Me.LblHWPara5.Location = New System.Drawing.Point(197, 144)
        Me.LblHWPara5.Name = "LblHWPara5"
        Me.LblHWPara5.Size = New System.Drawing.Size(93, 13)
        Me.LblHWPara5.TabIndex = 9
        Me.LblHWPara5.Text = "Leistungsregelung"
        '
        'CbBxHWPara5
        '
        Me.CbBxHWPara5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxHWPara5.Enabled = False
        Me.CbBxHWPara5.FormattingEnabled = True
        Me.CbBxHWPara5.Items.AddRange(New Object() {"F0: Stufig (ohne Klappensteuerung)", "F1: Modulierend mit IC-Schnittstelle", "F2: Modulierend mit RBW-Schnittstelle"})
        Me.CbBxHWPara5.Location = New System.Drawing.Point(15, 141)
        Me.CbBxHWPara5.Name = "CbBxHWPara5"
        Me.CbBxHWPara5.Size = New System.Drawing.Size(168, 21)
        Me.CbBxHWPara5.TabIndex = 8
        '
        'LblHWPara4
        '
        Me.LblHWPara4.AutoSize = True
        Me.LblHWPara4.Location = New System.Drawing.Point(197, 117)
        Me.LblHWPara4.Name = "LblHWPara4"
        Me.LblHWPara4.Size = New System.Drawing.Size(94, 13)
        Me.LblHWPara4.TabIndex = 7
        Me.LblHWPara4.Text = "Dichtheitskontrolle"
        '
        'CbBxHWPara4
        '
        Me.CbBxHWPara4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxHWPara4.Enabled = False
        Me.CbBxHWPara4.FormattingEnabled = True
        Me.CbBxHWPara4.Items.AddRange(New Object() {"C0: ohne", "C1: TC oder POC"})
        Me.CbBxHWPara4.Location = New System.Drawing.Point(15, 114)
        Me.CbBxHWPara4.Name = "CbBxHWPara4"
        Me.CbBxHWPara4.Size = New System.Drawing.Size(168, 21)
        Me.CbBxHWPara4.TabIndex = 6
        '
        'LblHWPara3
        '
        Me.LblHWPara3.AutoSize = True
        Me.LblHWPara3.Location = New System.Drawing.Point(197, 90)
        Me.LblHWPara3.Name = "LblHWPara3"
        Me.LblHWPara3.Size = New System.Drawing.Size(76, 13)
        Me.LblHWPara3.TabIndex = 5
        Me.LblHWPara3.Text = "Netzspannung"
        '
        'CbBxHWPara3
        '
        Me.CbBxHWPara3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxHWPara3.Enabled = False
        Me.CbBxHWPara3.FormattingEnabled = True
        Me.CbBxHWPara3.Items.AddRange(New Object() {"P: 100VAC/50/60Hz", "Q: 120VAC/50/60Hz", "Y: 200VAC/50/60Hz", "W: 230VAC/50/60Hz"})
        Me.CbBxHWPara3.Location = New System.Drawing.Point(15, 87)
        Me.CbBxHWPara3.Name = "CbBxHWPara3"
        Me.CbBxHWPara3.Size = New System.Drawing.Size(168, 21)
        Me.CbBxHWPara3.TabIndex = 4
        '
        'LblHWPara2
        '
        Me.LblHWPara2.AutoSize = True
        Me.LblHWPara2.Location = New System.Drawing.Point(197, 63)
        Me.LblHWPara2.Name = "LblHWPara2"
        Me.LblHWPara2.Size = New System.Drawing.Size(32, 13)
        Me.LblHWPara2.TabIndex = 3
        Me.LblHWPara2.Text = "Norm"
        '
        'CbBxHWPara2
        '
        Me.CbBxHWPara2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxHWPara2.Enabled = False
        Me.CbBxHWPara2.FormattingEnabled = True
        Me.CbBxHWPara2.Items.AddRange(New Object() {"ohne", "E0: EU", "T0: EU,FM", "T1: EU,CSA,FM", "T2: EU,UL,FM,CSA"})
        Me.CbBxHWPara2.Location = New System.Drawing.Point(15, 60)
        Me.CbBxHWPara2.Name = "CbBxHWPara2"
        Me.CbBxHWPara2.Size = New System.Drawing.Size(168, 21)
        Me.CbBxHWPara2.TabIndex = 2
        '
        'LblHWPara1
        '
        Me.LblHWPara1.AutoSize = True
        Me.LblHWPara1.Location = New System.Drawing.Point(197, 39)
        Me.LblHWPara1.Name = "LblHWPara1"
        Me.LblHWPara1.Size = New System.Drawing.Size(92, 13)
        Me.LblHWPara1.TabIndex = 1
        Me.LblHWPara1.Text = "Geräteausführung"
        '
        'TxtBxHWPara1
        '
        Me.TxtBxHWPara1.Enabled = False
        Me.TxtBxHWPara1.Location = New System.Drawing.Point(15, 33)
        Me.TxtBxHWPara1.Name = "TxtBxHWPara1"
        Me.TxtBxHWPara1.Size = New System.Drawing.Size(168, 20)
        Me.TxtBxHWPara1.TabIndex = 0
        '
        'GrpBxPassword
        '
        Me.GrpBxPassword.Controls.Add(Me.LblNewPIN2)
        Me.GrpBxPassword.Controls.Add(Me.LblNewPIN)
        Me.GrpBxPassword.Controls.Add(Me.LblPIN)
        Me.GrpBxPassword.Controls.Add(Me.TxtBxNewPIN2)
        Me.GrpBxPassword.Controls.Add(Me.TxtBxNewPIN)
        Me.GrpBxPassword.Controls.Add(Me.TxtBxPIN)
        Me.GrpBxPassword.Controls.Add(Me.BtnChangePIN)
        Me.GrpBxPassword.Location = New System.Drawing.Point(406, 6)
        Me.GrpBxPassword.Name = "GrpBxPassword"
        Me.GrpBxPassword.Size = New System.Drawing.Size(370, 117)
        Me.GrpBxPassword.TabIndex = 8
        Me.GrpBxPassword.TabStop = False
        Me.GrpBxPassword.Text = "PIN ändern"
        '
        'LblNewPIN2
        '
        Me.LblNewPIN2.AutoSize = True
        Me.LblNewPIN2.Location = New System.Drawing.Point(145, 48)
        Me.LblNewPIN2.Name = "LblNewPIN2"
        Me.LblNewPIN2.Size = New System.Drawing.Size(94, 13)
        Me.LblNewPIN2.TabIndex = 6
        Me.LblNewPIN2.Text = "PIN-Wiederholung"
        '
        'LblNewPIN
        '
        Me.LblNewPIN.AutoSize = True
        Me.LblNewPIN.Location = New System.Drawing.Point(145, 22)
        Me.LblNewPIN.Name = "LblNewPIN"
        Me.LblNewPIN.Size = New System.Drawing.Size(54, 13)
        Me.LblNewPIN.TabIndex = 5
        Me.LblNewPIN.Text = "Neue PIN"
        '
        'LblPIN
        '
        Me.LblPIN.AutoSize = True
        Me.LblPIN.Location = New System.Drawing.Point(288, 84)
        Me.LblPIN.Name = "LblPIN"
        Me.LblPIN.Size = New System.Drawing.Size(25, 13)
        Me.LblPIN.TabIndex = 4
        Me.LblPIN.Text = "PIN"
        Me.LblPIN.Visible = False
        '
        'TxtBxNewPIN2
        '
        Me.TxtBxNewPIN2.Location = New System.Drawing.Point(15, 45)
        Me.TxtBxNewPIN2.MaxLength = 4
        Me.TxtBxNewPIN2.Name = "TxtBxNewPIN2"
        Me.TxtBxNewPIN2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtBxNewPIN2.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxNewPIN2.TabIndex = 1
        Me.TxtBxNewPIN2.UseSystemPasswordChar = True
        '
        'TxtBxNewPIN
        '
        Me.TxtBxNewPIN.Location = New System.Drawing.Point(15, 19)
        Me.TxtBxNewPIN.MaxLength = 4
        Me.TxtBxNewPIN.Name = "TxtBxNewPIN"
        Me.TxtBxNewPIN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtBxNewPIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtBxNewPIN.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxNewPIN.TabIndex = 0
        Me.TxtBxNewPIN.UseSystemPasswordChar = True
        '
        'TxtBxPIN
        '
        Me.TxtBxPIN.Location = New System.Drawing.Point(158, 81)
        Me.TxtBxPIN.MaxLength = 4
        Me.TxtBxPIN.Name = "TxtBxPIN"
        Me.TxtBxPIN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtBxPIN.Size = New System.Drawing.Size(100, 20)
        Me.TxtBxPIN.TabIndex = 1
        Me.TxtBxPIN.UseSystemPasswordChar = True
        Me.TxtBxPIN.Visible = False
        '
        'BtnChangePIN
        '
        Me.BtnChangePIN.Location = New System.Drawing.Point(15, 81)
        Me.BtnChangePIN.Name = "BtnChangePIN"
        Me.BtnChangePIN.Size = New System.Drawing.Size(100, 23)
        Me.BtnChangePIN.TabIndex = 2
        Me.BtnChangePIN.Text = "OK"
        Me.BtnChangePIN.UseVisualStyleBackColor = True
        '
        'TbPgBusmodul
        '
        Me.TbPgBusmodul.Controls.Add(Me.Label56)
        Me.TbPgBusmodul.Controls.Add(Me.TxtBxCodierschalter)
        Me.TbPgBusmodul.Controls.Add(Me.Label57)
        Me.TbPgBusmodul.Controls.Add(Me.TxtBxNetworkname)
        Me.TbPgBusmodul.Location = New System.Drawing.Point(4, 22)
        Me.TbPgBusmodul.Name = "TbPgBusmodul"
        Me.TbPgBusmodul.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgBusmodul.Size = New System.Drawing.Size(838, 564)
        Me.TbPgBusmodul.TabIndex = 7
        Me.TbPgBusmodul.Text = "Busmodul"
        Me.TbPgBusmodul.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(15, 71)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(74, 13)
        Me.Label56.TabIndex = 5
        Me.Label56.Text = "Codierschalter"
        '
        'TxtBxCodierschalter
        '
        Me.TxtBxCodierschalter.Location = New System.Drawing.Point(18, 96)
        Me.TxtBxCodierschalter.MaxLength = 20
        Me.TxtBxCodierschalter.Name = "TxtBxCodierschalter"
        Me.TxtBxCodierschalter.ReadOnly = True
        Me.TxtBxCodierschalter.Size = New System.Drawing.Size(99, 20)
        Me.TxtBxCodierschalter.TabIndex = 6
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(15, 13)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(78, 13)
        Me.Label57.TabIndex = 3
        Me.Label57.Text = "Netzwerkname"
        '
        'TxtBxNetworkname
        '
        Me.TxtBxNetworkname.Location = New System.Drawing.Point(18, 38)
        Me.TxtBxNetworkname.MaxLength = 20
        Me.TxtBxNetworkname.Name = "TxtBxNetworkname"
        Me.TxtBxNetworkname.ReadOnly = True
        Me.TxtBxNetworkname.Size = New System.Drawing.Size(490, 20)
        Me.TxtBxNetworkname.TabIndex = 4
        '
        'TbPgStat
        '
        Me.TbPgStat.Controls.Add(Me.TCStat)
        Me.TbPgStat.Location = New System.Drawing.Point(4, 22)
        Me.TbPgStat.Name = "TbPgStat"
        Me.TbPgStat.Size = New System.Drawing.Size(852, 679)
        Me.TbPgStat.TabIndex = 8
        Me.TbPgStat.Text = "Statistik"
        Me.TbPgStat.UseVisualStyleBackColor = True
        '
        'TCStat
        '
        Me.TCStat.Controls.Add(Me.TbPgUserStat_)
        Me.TCStat.Controls.Add(Me.TbPgStat_ges)
        Me.TCStat.Controls.Add(Me.TbPgStat_Hist)
        Me.TCStat.Controls.Add(Me.TbPgPowerModul)
        Me.TCStat.Dock = System.Windows.Forms.DockStyle.Top
        Me.TCStat.Location = New System.Drawing.Point(0, 0)
        Me.TCStat.Name = "TCStat"
        Me.TCStat.SelectedIndex = 0
        Me.TCStat.Size = New System.Drawing.Size(852, 643)
        Me.TCStat.TabIndex = 0
        '
        'TbPgUserStat_
        '
        Me.TbPgUserStat_.Controls.Add(Me.ProgressBarUserStat)
        Me.TbPgUserStat_.Controls.Add(Me.GrpBxUserCounter1)
        Me.TbPgUserStat_.Controls.Add(Me.GrpBxUserErrors1)
        Me.TbPgUserStat_.Controls.Add(Me.BtnResetUserStat)
        Me.TbPgUserStat_.Controls.Add(Me.BtnReadUserStat)
        Me.TbPgUserStat_.Location = New System.Drawing.Point(4, 22)
        Me.TbPgUserStat_.Name = "TbPgUserStat_"
        Me.TbPgUserStat_.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgUserStat_.Size = New System.Drawing.Size(844, 617)
        Me.TbPgUserStat_.TabIndex = 0
        Me.TbPgUserStat_.Text = "Betreiber"
        Me.TbPgUserStat_.UseVisualStyleBackColor = True
        '
        'ProgressBarUserStat
        '
        Me.ProgressBarUserStat.Location = New System.Drawing.Point(294, 588)
        Me.ProgressBarUserStat.Name = "ProgressBarUserStat"
        Me.ProgressBarUserStat.Size = New System.Drawing.Size(546, 22)
        Me.ProgressBarUserStat.TabIndex = 12
        Me.ProgressBarUserStat.Visible = False
        '
        'GrpBxUserCounter1
        '
        Me.GrpBxUserCounter1.Controls.Add(Me.CbBxCounterTexts)
        Me.GrpBxUserCounter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpBxUserCounter1.Location = New System.Drawing.Point(3, 3)
        Me.GrpBxUserCounter1.Name = "GrpBxUserCounter1"
        Me.GrpBxUserCounter1.Size = New System.Drawing.Size(838, 197)
        Me.GrpBxUserCounter1.TabIndex = 7
        Me.GrpBxUserCounter1.TabStop = False
        Me.GrpBxUserCounter1.Text = "Zähler"
        '
        'CbBxCounterTexts
        '
        Me.CbBxCounterTexts.FormattingEnabled = True
        Me.CbBxCounterTexts.Items.AddRange(New Object() {"3458;[h] Netzspannung", "3459;", "3462;[h] Gerät Ein", "3463;", "3470;[h] Betrieb Brenner 1", "3471;", "3472;[h] Betrieb Brenner 2", "3473;", "3480;[h] HT-Modus", "3481;", "3456;[n] Netzspannung", "3457;", "3460;[n] Gerät Ein", "3461;", "3474;[n] Luftventil", "3475;", "3476;[n] Wiederanlauf Brenner 1", "3477;", "3478;[n] Wiederanlauf Brenner 2", "3479;", "3482;[n] HT-Modus", "3483;", "3494;[n] Gasventil V1", "3495;", "3468;[n] Gasventil V2", "3469;", "3496;[n] Gasventil V3", "3497;", "4251;[n] Gasventil V4", "4252;", "3464;[n] Anlauf Brenner 1", "3465;", "3466;[n] Anlauf Brenner 2", "3467;", "4350;[n] Anlauf Menox", "4351;", "3834;[n] Regelfreigabe", "3835;", "3842;[n] Unabhängiges Abschaltelement", "3843;", "3846;[n] Max. Leistung", "3847;", "3850;[n] Min. Leistung", "3851;", "3854;[n] Zündleistung", "3855;", "3862;[n] Störung", "3863;", "3498;[n] Betrieb", "3499;", "4346;[n] Bereit nicht Störung", "4347;", "4257;[n] Zündung", "4258;", "3866;[n] UAE Check", "3867;", "3758;[h] Netzspannung", "3759;", "3762;[h] Gerät Ein", "3763;", "3770;[h] Betrieb Brenner 1", "3771;", "3772;[h] Betrieb Brenner 2", "3773;", "3780;[h] HT-Modus", "3781;", "3756;[n] Netzspannung", "3757;", "3760;[n] Gerät Ein", "3761;", "3774;[n] Luftventil", "3775;", "3776;[n] Wiederanlauf Brenner 1", "3777;", "3778;[n] Wiederanlauf Brenner 2", "3779;", "3782;[n] HT-Modus", "3783;", "3786;[n] Gasventil V1", "3787;", "3768;[n] Gasventil V2", "3769;", "3788;[n] Gasventil V3", "3789;", "4253;[n] Gasventil V4", "4254;", "3764;[n] Anlauf Brenner 1", "3765;", "3766;[n] Anlauf Brenner 2", "3767;", "4352;[n] Anlauf Menox", "4353;", "3836;[n] Regelfreigabe", "3837;", "3844;[n] Unabhängiges Abschaltelement", "3845;", "3848;[n] Max. Leistung", "3849;", "3852;[n] Min. Leistung", "3853;", "3856;[n] Zündleistung", "3857;", "3864;[n] Störung", "3865;", "3790;[n] Betrieb", "3791;", "4344;[n] Bereit nicht Störung", "4345;", "4259;[n] Zündung", "4260;", "3868;[n] UAE Check", "3869", "3896;[n] Gasventil V1", "3897;", "3898;[n] Gasventil V2", "3899;", "3900;[n] Gasventil V3", "3901", "4255;[n] Gasventil V4", "4256;", "3908;[n] Regelfreigabe", "3909;", "3912;[n] Unabhängiges Abschaltelement", "3913;", "3914;[n] Max. Leistung", "3915;", "3916;[n] Min. Leistung", "3917;", "3918;[n] Zündleistung", "3919;", "3924;[n] Betrieb", "3925;", "4348;[n] Bereit nicht Störung", "4349;", "3926;[n] UAE Check", "3927;", "3792;[n] Betrieb", "3793;", "3492;[n] Betrieb", "3493;", "3832;[n] LDS", "3833;", "3830;[n] LDS", "3831;", "3840;[n] SK-out", "3841;", "3838;[n] SK-out", "3839;", "3860;[n] Gebläse", "3861;", "3858;[n] Gebläse", "3859;", "3902;[n] HT-Modus", "3903;", "3904;[n] Spülen", "3905;", "3906;[n] LDS", "3907;", "3910;[n] SK-Out", "3911;", "3920;[n] Gebläse", "3921;"})
        Me.CbBxCounterTexts.Location = New System.Drawing.Point(312, 67)
        Me.CbBxCounterTexts.Name = "CbBxCounterTexts"
        Me.CbBxCounterTexts.Size = New System.Drawing.Size(214, 21)
        Me.CbBxCounterTexts.TabIndex = 1
        Me.CbBxCounterTexts.UseWaitCursor = True
        Me.CbBxCounterTexts.Visible = False
        '
        'GrpBxUserErrors1
        '
        Me.GrpBxUserErrors1.Controls.Add(Me.PanelUserErrors1)
        Me.GrpBxUserErrors1.Location = New System.Drawing.Point(3, 206)
        Me.GrpBxUserErrors1.Name = "GrpBxUserErrors1"
        Me.GrpBxUserErrors1.Size = New System.Drawing.Size(838, 376)
        Me.GrpBxUserErrors1.TabIndex = 6
        Me.GrpBxUserErrors1.TabStop = False
        Me.GrpBxUserErrors1.Text = "Fehler/Warnungen"
        '
        'PanelUserErrors1
        '
        Me.PanelUserErrors1.AutoScroll = True
        Me.PanelUserErrors1.Controls.Add(Me.CbBxFcodesTexts)
        Me.PanelUserErrors1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelUserErrors1.Location = New System.Drawing.Point(3, 16)
        Me.PanelUserErrors1.Name = "PanelUserErrors1"
        Me.PanelUserErrors1.Size = New System.Drawing.Size(832, 357)
        Me.PanelUserErrors1.TabIndex = 2
        '
        'CbBxFcodesTexts
        '
        Me.CbBxFcodesTexts.FormattingEnabled = True
        Me.CbBxFcodesTexts.Items.AddRange(New Object() {"1;01;Fremdlicht", "2;02;Keine Flamme Sicherheitszeit 1", "3;03;Flammenausfall Flammenstabilisierungszeit 1", "4;04;Keine Flamme Sicherheitszeit 1", "5;05;Flammenausfall Flammenstabilisierungszeit 1", "6;06;Flammenausfall Sicherheitszeit 2", "7;07;Flammenausfall Flammenstabilisierungszeit 2", "8;08;Flammenausfall im Betrieb", "10;10;Zu häufig fernentriegelt", "11;11;Zu viele Wiederanläufe", "12;12;Zu viele Wiederanläufe Brenner 2", "20;20;Ausgang Reglerfreigabe (Kl. 56)", "21;21;Gleichzeitige Ansteuerung (Kl. 51, 52)", "22;22;Verdrahtung Stellantrieb (Kl. 52-55)", "23;23;Rückmeldung Stellantrieb (Kl. 52)", "24;24;Busregelung Max/Min gleichzeitig", "30;30;NFS-Parameter inkonsistent", "31;31;FS-Parameter inkonsistent", "32;32;Netzspannung", "33;33;Fehlerhafte Parametrierung", "34;34;Ansteuerung Luftventil defekt", "35;35;Busmodul inkompatibel", "36;36;Leistungsmodul defekt", "37;37;Funktionskontrolle Schütze (Kl. 68)", "38;38;Gebläse nicht betriebsbereit ", "39;39;Sicherung defekt", "40;40;Leckage Eingangsventil(e)", "41;41;Leckage Ausgangsventil(e)", "42;42;Leckage Brennerventil(e)", "44;44;Verdrahtung Druckwächter/Gasventile", "45;45;Verdrahtung Gasventile", "50;50;Freigabe/Not-Halt", "51;51;Sicherung defekt", "52;52;Permanente Fernentriegelung", "53;53;Taktzyklus zu kurz", "54;54;Wartet auf Zündstellung (LDS)", "56;56;Verdrahtung Mehrflammenüberwachung", "57;57;Menox ohne HT-Signal", "60;60;Übertemperatur STB", "62;62;Leitungsbruch Thermoelement 1", "63;63;Leitungsbruch Thermoelement 2", "64;64;Kurzschluss Thermoelement 1", "65;65;Kurzschluss Thermoelement 2", "66;66;Grenzwert Temperaturdifferenz", "67;67;Ofentemp. außerhalb Messbereich", "70;70;Betriebsmeldung Brennersteuerungen ", "72;72;Brennersteuerungen nicht bereit", "80;80;Interner Fehler", "81;81;Interner Fehler", "82;82;Interner Fehler", "83;83;Interner Fehler", "84;84;Interner Fehler", "85;85;Interner Fehler", "86;86;Interner Fehler", "87;87;Interner Fehler", "88;88;Interner Fehler", "89;89;Interner Fehler", "90;90;Interner Fehler", "91;91;Interner Fehler", "92;92;Interner Fehler", "93;93;Interner Fehler", "94;94;Interner Fehler", "95;95;Interner Fehler", "96;96;Interner Fehler", "97;97;Interner Fehler", "98;98;Interner Fehler", "99;99;Interner Fehler", "100;100;Interner Fehler", "101;101;Interner Fehler", "102;Ac;Min. Leistung wird nicht erreicht", "103;Ao;Max. Leistung wird nicht erreicht", "104;Ai;Zündleistung wird nicht erreicht", "105;Ao;Mittlere Leistung wird nicht erreicht", "106;04;Flammenausfall im Betrieb Brenner 1", "107;01;Fremdlicht Brenner 1", "110;08;Flammenausfall im Betrieb Brenner 2", "111;05;Fremdlicht Brenner 2", "113;c1;POC-Ventil offen", "118;c8;POC-Ventil geschlossen", "120;d0;Ruhestellung Luftüberwachung", "121;d1;Luftmangel", "122;d2;Luftmangel", "123;d3;Luftmangel", "124;d4;Luftmangel", "125;d5;Luftmangel", "126;d6;Luftmangel", "127;d7;Luftmangel", "128;d8;Luftmangel", "129;d9;Luftmangel", "130;o0;Gasüberdruck", "131;o1;Gasüberdruck", "132;o2;Gasüberdruck", "133;o3;Gasüberdruck", "134;o4;Gasüberdruck", "135;o5;Gasüberdruck", "136;o6;Gasüberdruck", "137;o7;Gasüberdruck", "138;o8;Gasüberdruck", "139;o9;Gasüberdruck", "140;u0;Gasmangel", "141;u1;Gasmangel", "142;u2;Gasmangel", "143;u3;Gasmangel", "144;u4;Gasmangel", "145;u5;Gasmangel", "146;u6;Gasmangel", "147;u7;Gasmangel", "148;u8;Gasmangel", "149;u9;Gasmangel", "150;n0;Wartet auf Verbindung", "151;n1;Ungültige Adresse", "152;n2;Ungültige Konfiguration", "153;n3;Ungültiger Netzwerkname", "154;n4;Controller in STOP", "155;n5;Neustart Busmodul", "171;F1;Fremdlicht Brenner 1 (MFC)", "172;F2;Keine Flamme Sicherheitszeit 1 (MFC)", "173;F3;Flammenausfall Flammenstabilisierungszeit 1 (MFC)", "174;F4;Flammenausfall Betrieb Brenner 1 (MFC)", "181;A1;Fremdlicht Brenner 1", "182;A2;Keine Flamme Sicherheitszeit 1", "183;A3;Flammenausfall Flammenstabilisierungszeit 1", "184;A4;Flammenausfall im Betrieb Brenner 1", "185;A5;Fremdlicht Brenner 2", "186;A6;Flammenausfall Sicherheitszeit 2", "187;A7;Flammenausfall Flammenstabilisierungszeit 2", "188;A8;Flammenausfall Betrieb Brenner 2", "210;51;Sicherheitskette unterbrochen", "211;11;Zu viele Wiederanläufe Brenner 1", "230;bc;Parameter-Chip-Card (PCC)", "231;bE;Kommunikation mit Busmodul ", "232;dP;Luftströmung Vorspülung", "233;FF;Flamme-Flox", "234;PB;Busfehler", "235;tc;Dichtheitskontrolle"})
        Me.CbBxFcodesTexts.Location = New System.Drawing.Point(583, 21)
        Me.CbBxFcodesTexts.Name = "CbBxFcodesTexts"
    End Sub

End Class
