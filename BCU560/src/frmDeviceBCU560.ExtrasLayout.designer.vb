Partial Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'CbBxP64
        '
        Me.CbBxP64.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxP64.FormattingEnabled = True
        Me.CbBxP64.Items.AddRange(New Object() {"(0) Beim nächsten Brennerstart", "(1) Sofort"})
        Me.CbBxP64.Location = New System.Drawing.Point(49, 71)
        Me.CbBxP64.Name = "CbBxP64"
        Me.CbBxP64.Size = New System.Drawing.Size(307, 21)
        Me.CbBxP64.TabIndex = 2
        '
        'Lbl64
        '
        Me.Lbl64.AutoSize = True
        Me.Lbl64.Location = New System.Drawing.Point(6, 74)
        Me.Lbl64.Name = "Lbl64"
        Me.Lbl64.Size = New System.Drawing.Size(26, 13)
        Me.Lbl64.TabIndex = 97
        Me.Lbl64.Text = "P64"
        '
        'LblP64
        '
        Me.LblP64.AutoSize = True
        Me.LblP64.Location = New System.Drawing.Point(382, 74)
        Me.LblP64.Name = "LblP64"
        Me.LblP64.Size = New System.Drawing.Size(122, 13)
        Me.LblP64.TabIndex = 96
        Me.LblP64.Text = "Umschaltung auf Menox"
        '
        'Lbl62
        '
        Me.Lbl62.AutoSize = True
        Me.Lbl62.Location = New System.Drawing.Point(6, 48)
        Me.Lbl62.Name = "Lbl62"
        Me.Lbl62.Size = New System.Drawing.Size(26, 13)
        Me.Lbl62.TabIndex = 92
        Me.Lbl62.Text = "P62"
        '
        'Lbl61
        '
        Me.Lbl61.AutoSize = True
        Me.Lbl61.Location = New System.Drawing.Point(6, 22)
        Me.Lbl61.Name = "Lbl61"
        Me.Lbl61.Size = New System.Drawing.Size(26, 13)
        Me.Lbl61.TabIndex = 91
        Me.Lbl61.Text = "P61"
        '
        'TxtBxP61
        '
        Me.TxtBxP61.Location = New System.Drawing.Point(49, 18)
        Me.TxtBxP61.Name = "TxtBxP61"
        Me.TxtBxP61.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP61.TabIndex = 0
        '
        'LblP61
        '
        Me.LblP61.AutoSize = True
        Me.LblP61.Location = New System.Drawing.Point(180, 26)
        Me.LblP61.Name = "LblP61"
        Me.LblP61.Size = New System.Drawing.Size(124, 13)
        Me.LblP61.TabIndex = 83
        Me.LblP61.Text = "s Minimale Betriebsdauer"
        '
        'TxtBxP62
        '
        Me.TxtBxP62.Location = New System.Drawing.Point(49, 46)
        Me.TxtBxP62.Name = "TxtBxP62"
        Me.TxtBxP62.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP62.TabIndex = 1
        '
        'LblP62
        '
        Me.LblP62.AutoSize = True
        Me.LblP62.Location = New System.Drawing.Point(180, 52)
        Me.LblP62.Name = "LblP62"
        Me.LblP62.Size = New System.Drawing.Size(111, 13)
        Me.LblP62.TabIndex = 81
        Me.LblP62.Text = "s Minimale Pausenzeit"
        '
        'TbPgExtras
        '
        Me.TbPgExtras.Controls.Add(Me.GrpBxDevicename)
        Me.TbPgExtras.Controls.Add(Me.GrpBxHWParas)
        Me.TbPgExtras.Controls.Add(Me.GrpBxPassword)
        Me.TbPgExtras.Location = New System.Drawing.Point(4, 22)
        Me.TbPgExtras.Name = "TbPgExtras"
        Me.TbPgExtras.Size = New System.Drawing.Size(838, 526)
        Me.TbPgExtras.TabIndex = 5
        Me.TbPgExtras.Text = "Extras"
        Me.TbPgExtras.UseVisualStyleBackColor = True
        '
        'GrpBxDevicename
        '
        Me.GrpBxDevicename.Controls.Add(Me.LblKundenName)
        Me.GrpBxDevicename.Controls.Add(Me.TxtBxKundenName)
        Me.GrpBxDevicename.Controls.Add(Me.BtnWriteKdName)
        Me.GrpBxDevicename.Controls.Add(Me.BtnReadKdName)
        Me.GrpBxDevicename.Location = New System.Drawing.Point(432, 178)
        Me.GrpBxDevicename.Name = "GrpBxDevicename"
        Me.GrpBxDevicename.Size = New System.Drawing.Size(387, 147)
        Me.GrpBxDevicename.TabIndex = 5
        Me.GrpBxDevicename.TabStop = False
        Me.GrpBxDevicename.Text = "DeviceName"
        Me.GrpBxDevicename.Visible = False
        '
        'LblKundenName
        '
        Me.LblKundenName.AutoSize = True
        Me.LblKundenName.Location = New System.Drawing.Point(9, 24)
        Me.LblKundenName.Name = "LblKundenName"
        Me.LblKundenName.Size = New System.Drawing.Size(188, 13)
        Me.LblKundenName.TabIndex = 4
        Me.LblKundenName.Text = "Gerätebezeichnung (max. 20 Zeichen)"
        '
        'TxtBxKundenName
        '
        Me.TxtBxKundenName.Location = New System.Drawing.Point(12, 49)
        Me.TxtBxKundenName.MaxLength = 20
        Me.TxtBxKundenName.Name = "TxtBxKundenName"
        Me.TxtBxKundenName.Size = New System.Drawing.Size(238, 20)
        Me.TxtBxKundenName.TabIndex = 5
        '
        'BtnWriteKdName
        '
        Me.BtnWriteKdName.Location = New System.Drawing.Point(153, 113)
        Me.BtnWriteKdName.Name = "BtnWriteKdName"
        Me.BtnWriteKdName.Size = New System.Drawing.Size(128, 22)
        Me.BtnWriteKdName.TabIndex = 3
        Me.BtnWriteKdName.Text = "Eintragen"
        Me.BtnWriteKdName.UseVisualStyleBackColor = True
        '
        'BtnReadKdName
        '
        Me.BtnReadKdName.Location = New System.Drawing.Point(8, 113)
        Me.BtnReadKdName.Name = "BtnReadKdName"
        Me.BtnReadKdName.Size = New System.Drawing.Size(128, 22)
        Me.BtnReadKdName.TabIndex = 2
        Me.BtnReadKdName.Text = "Auslesen"
        Me.BtnReadKdName.UseVisualStyleBackColor = True
        '
        'GrpBxHWParas
        '
        Me.GrpBxHWParas.Controls.Add(Me.LblFw)
        Me.GrpBxHWParas.Controls.Add(Me.CbBxFW)
        Me.GrpBxHWParas.Controls.Add(Me.BtnHWConfig)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWPara8)
        Me.GrpBxHWParas.Controls.Add(Me.TxtBxHWPara8)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWPara7)
        Me.GrpBxHWParas.Controls.Add(Me.CbBxHWPara7)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWParasStr)
        Me.GrpBxHWParas.Controls.Add(Me.BtnReadHWParas)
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
        Me.GrpBxHWParas.Size = New System.Drawing.Size(394, 346)
        Me.GrpBxHWParas.TabIndex = 3
        Me.GrpBxHWParas.TabStop = False
        Me.GrpBxHWParas.Text = "Hardware"
        '
        'LblFw
        '
        Me.LblFw.AutoSize = True
        Me.LblFw.Location = New System.Drawing.Point(197, 247)
        Me.LblFw.Name = "LblFw"
        Me.LblFw.Size = New System.Drawing.Size(49, 13)
        Me.LblFw.TabIndex = 24
        Me.LblFw.Text = "Firmware"
        Me.LblFw.Visible = False
        '
        'CbBxFW
        '
        Me.CbBxFW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxFW.FormattingEnabled = True
        Me.CbBxFW.Items.AddRange(New Object() {"Fw 01 xx"})
        Me.CbBxFW.Location = New System.Drawing.Point(16, 244)
        Me.CbBxFW.Name = "CbBxFW"
        Me.CbBxFW.Size = New System.Drawing.Size(163, 21)
        Me.CbBxFW.TabIndex = 23
        Me.CbBxFW.Visible = False
        '
        'BtnHWConfig
        '
        Me.BtnHWConfig.Location = New System.Drawing.Point(200, 270)
        Me.BtnHWConfig.Name = "BtnHWConfig"
        Me.BtnHWConfig.Size = New System.Drawing.Size(100, 23)
        Me.BtnHWConfig.TabIndex = 22
        Me.BtnHWConfig.Text = "Übernehmen"
        Me.BtnHWConfig.UseVisualStyleBackColor = True
        Me.BtnHWConfig.Visible = False
        '
        'LblHWPara8
        '
        Me.LblHWPara8.AutoSize = True
        Me.LblHWPara8.Location = New System.Drawing.Point(197, 222)
        Me.LblHWPara8.Name = "LblHWPara8"
        Me.LblHWPara8.Size = New System.Drawing.Size(92, 13)
        Me.LblHWPara8.TabIndex = 19
        Me.LblHWPara8.Text = "Geräteausführung"
        '
        'TxtBxHWPara8
        '
        Me.TxtBxHWPara8.Enabled = False
        Me.TxtBxHWPara8.Location = New System.Drawing.Point(16, 218)
        Me.TxtBxHWPara8.Name = "TxtBxHWPara8"
        Me.TxtBxHWPara8.Size = New System.Drawing.Size(163, 20)
        Me.TxtBxHWPara8.TabIndex = 18
        '
        'LblHWPara7
        '
        Me.LblHWPara7.AutoSize = True
        Me.LblHWPara7.Location = New System.Drawing.Point(197, 195)
        Me.LblHWPara7.Name = "LblHWPara7"
        Me.LblHWPara7.Size = New System.Drawing.Size(115, 13)
        Me.LblHWPara7.TabIndex = 17
        Me.LblHWPara7.Text = "Hochtemperaturbetrieb"
        '
        'CbBxHWPara7
        '
        Me.CbBxHWPara7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxHWPara7.Enabled = False
        Me.CbBxHWPara7.FormattingEnabled = True
        Me.CbBxHWPara7.Items.AddRange(New Object() {"D0: Ohne HT", "D1: HT-Betrieb", "D2: Menox"})
        Me.CbBxHWPara7.Location = New System.Drawing.Point(16, 192)
        Me.CbBxHWPara7.Name = "CbBxHWPara7"
        Me.CbBxHWPara7.Size = New System.Drawing.Size(163, 21)
        Me.CbBxHWPara7.TabIndex = 16
        '
        'LblHWParasStr
        '
        Me.LblHWParasStr.AutoSize = True
        Me.LblHWParasStr.Location = New System.Drawing.Point(16, 14)
        Me.LblHWParasStr.Name = "LblHWParasStr"
        Me.LblHWParasStr.Size = New System.Drawing.Size(80, 13)
        Me.LblHWParasStr.TabIndex = 15
        Me.LblHWParasStr.Text = "LblHWParasStr"
        '
        'BtnReadHWParas
        '
        Me.BtnReadHWParas.Location = New System.Drawing.Point(16, 271)
        Me.BtnReadHWParas.Name = "BtnReadHWParas"
        Me.BtnReadHWParas.Size = New System.Drawing.Size(106, 22)
        Me.BtnReadHWParas.TabIndex = 0
        Me.BtnReadHWParas.Text = "Auslesen"
        Me.BtnReadHWParas.UseVisualStyleBackColor = True
        '
        'LblHWPara6
        '
        Me.LblHWPara6.AutoSize = True
        Me.LblHWPara6.Location = New System.Drawing.Point(197, 168)
        Me.LblHWPara6.Name = "LblHWPara6"
        Me.LblHWPara6.Size = New System.Drawing.Size(96, 13)
        Me.LblHWPara6.TabIndex = 11
        Me.LblHWPara6.Text = "Flammenverstärker"
        '
        'CbBxHWPara6
        '
        Me.CbBxHWPara6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxHWPara6.Enabled = False
        Me.CbBxHWPara6.FormattingEnabled = True
        Me.CbBxHWPara6.Items.AddRange(New Object() {"U0: Ionisation,UV,Gas", "U1: ÖL"})
        Me.CbBxHWPara6.Location = New System.Drawing.Point(16, 166)
        Me.CbBxHWPara6.Name = "CbBxHWPara6"
        Me.CbBxHWPara6.Size = New System.Drawing.Size(163, 21)
        Me.CbBxHWPara6.TabIndex = 5
        '
        'LblHWPara5
        '
        Me.LblHWPara5.AutoSize = True
        Me.LblHWPara5.Location = New System.Drawing.Point(197, 142)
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
        Me.CbBxHWPara5.Items.AddRange(New Object() {"F0: Stufig (ohne Klappensteuerung)", "F1: Modulierend mit IC-Schnittstelle", "F2: Modulierend mit RBW-Schnittstelle", "F3: Stufig Luftventilsteuerung"})
        Me.CbBxHWPara5.Location = New System.Drawing.Point(16, 139)
        Me.CbBxHWPara5.Name = "CbBxHWPara5"
        Me.CbBxHWPara5.Size = New System.Drawing.Size(163, 21)
        Me.CbBxHWPara5.TabIndex = 4
        '
        'LblHWPara4
        '
        Me.LblHWPara4.AutoSize = True
        Me.LblHWPara4.Location = New System.Drawing.Point(197, 115)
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
        Me.CbBxHWPara4.Location = New System.Drawing.Point(16, 112)
        Me.CbBxHWPara4.Name = "CbBxHWPara4"
        Me.CbBxHWPara4.Size = New System.Drawing.Size(163, 21)
        Me.CbBxHWPara4.TabIndex = 3
        '
        'LblHWPara3
        '
        Me.LblHWPara3.AutoSize = True
        Me.LblHWPara3.Location = New System.Drawing.Point(197, 89)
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
        Me.CbBxHWPara3.Location = New System.Drawing.Point(16, 86)
        Me.CbBxHWPara3.Name = "CbBxHWPara3"
        Me.CbBxHWPara3.Size = New System.Drawing.Size(163, 21)
        Me.CbBxHWPara3.TabIndex = 2
        '
        'LblHWPara2
        '
        Me.LblHWPara2.AutoSize = True
        Me.LblHWPara2.Location = New System.Drawing.Point(197, 62)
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
        Me.CbBxHWPara2.Location = New System.Drawing.Point(16, 59)
        Me.CbBxHWPara2.Name = "CbBxHWPara2"
        Me.CbBxHWPara2.Size = New System.Drawing.Size(163, 21)
        Me.CbBxHWPara2.TabIndex = 1
        '
        'LblHWPara1
        '
        Me.LblHWPara1.AutoSize = True
        Me.LblHWPara1.Location = New System.Drawing.Point(197, 38)
        Me.LblHWPara1.Name = "LblHWPara1"
        Me.LblHWPara1.Size = New System.Drawing.Size(92, 13)
        Me.LblHWPara1.TabIndex = 1
        Me.LblHWPara1.Text = "Geräteausführung"
        '
        'TxtBxHWPara1
        '
        Me.TxtBxHWPara1.Enabled = False
        Me.TxtBxHWPara1.Location = New System.Drawing.Point(16, 33)
        Me.TxtBxHWPara1.Name = "TxtBxHWPara1"
        Me.TxtBxHWPara1.Size = New System.Drawing.Size(163, 20)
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
        Me.GrpBxPassword.Location = New System.Drawing.Point(425, 6)
        Me.GrpBxPassword.Name = "GrpBxPassword"
        Me.GrpBxPassword.Size = New System.Drawing.Size(394, 115)
        Me.GrpBxPassword.TabIndex = 4
        Me.GrpBxPassword.TabStop = False
        Me.GrpBxPassword.Text = "PIN ändern"
        '
        'LblNewPIN2
        '
        Me.LblNewPIN2.AutoSize = True
        Me.LblNewPIN2.Location = New System.Drawing.Point(154, 47)
        Me.LblNewPIN2.Name = "LblNewPIN2"
        Me.LblNewPIN2.Size = New System.Drawing.Size(94, 13)
        Me.LblNewPIN2.TabIndex = 6
        Me.LblNewPIN2.Text = "PIN-Wiederholung"
        '
        'LblNewPIN
        '
        Me.LblNewPIN.AutoSize = True
        Me.LblNewPIN.Location = New System.Drawing.Point(154, 22)
        Me.LblNewPIN.Name = "LblNewPIN"
        Me.LblNewPIN.Size = New System.Drawing.Size(54, 13)
        Me.LblNewPIN.TabIndex = 5
        Me.LblNewPIN.Text = "Neue PIN"
        '
        'LblPIN
        '
        Me.LblPIN.AutoSize = True
        Me.LblPIN.Location = New System.Drawing.Point(307, 82)
        Me.LblPIN.Name = "LblPIN"
        Me.LblPIN.Size = New System.Drawing.Size(25, 13)
        Me.LblPIN.TabIndex = 4
        Me.LblPIN.Text = "PIN"
        Me.LblPIN.Visible = False
        '
        'TxtBxNewPIN2
        '
        Me.TxtBxNewPIN2.Location = New System.Drawing.Point(16, 44)
        Me.TxtBxNewPIN2.MaxLength = 4
        Me.TxtBxNewPIN2.Name = "TxtBxNewPIN2"
        Me.TxtBxNewPIN2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtBxNewPIN2.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxNewPIN2.TabIndex = 1
        Me.TxtBxNewPIN2.UseSystemPasswordChar = True
        '
        'TxtBxNewPIN
        '
        Me.TxtBxNewPIN.Location = New System.Drawing.Point(16, 18)
        Me.TxtBxNewPIN.MaxLength = 4
        Me.TxtBxNewPIN.Name = "TxtBxNewPIN"
        Me.TxtBxNewPIN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtBxNewPIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtBxNewPIN.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxNewPIN.TabIndex = 0
        Me.TxtBxNewPIN.UseSystemPasswordChar = True
        '
        'TxtBxPIN
        '
        Me.TxtBxPIN.Location = New System.Drawing.Point(169, 80)
        Me.TxtBxPIN.MaxLength = 4
        Me.TxtBxPIN.Name = "TxtBxPIN"
        Me.TxtBxPIN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtBxPIN.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxPIN.TabIndex = 1
        Me.TxtBxPIN.UseSystemPasswordChar = True
        Me.TxtBxPIN.Visible = False
        '
        'BtnChangePIN
        '
        Me.BtnChangePIN.Location = New System.Drawing.Point(16, 80)
        Me.BtnChangePIN.Name = "BtnChangePIN"
        Me.BtnChangePIN.Size = New System.Drawing.Size(106, 22)
        Me.BtnChangePIN.TabIndex = 2
        Me.BtnChangePIN.Text = "OK"
        Me.BtnChangePIN.UseVisualStyleBackColor = True
        '
        'TbPgBusmodul
        '
        Me.TbPgBusmodul.Controls.Add(Me.Label49)
        Me.TbPgBusmodul.Controls.Add(Me.TxtBxCodierschalter)
        Me.TbPgBusmodul.Controls.Add(Me.Label16)
        Me.TbPgBusmodul.Controls.Add(Me.TxtBxNetworkname)
        Me.TbPgBusmodul.Location = New System.Drawing.Point(4, 22)
        Me.TbPgBusmodul.Name = "TbPgBusmodul"
        Me.TbPgBusmodul.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgBusmodul.Size = New System.Drawing.Size(838, 526)
        Me.TbPgBusmodul.TabIndex = 7
        Me.TbPgBusmodul.Text = "Busmodul"
        Me.TbPgBusmodul.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(16, 70)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(74, 13)
        Me.Label49.TabIndex = 5
        Me.Label49.Text = "Codierschalter"
        '
        'TxtBxCodierschalter
        '
        Me.TxtBxCodierschalter.Location = New System.Drawing.Point(19, 94)
        Me.TxtBxCodierschalter.MaxLength = 20
        Me.TxtBxCodierschalter.Name = "TxtBxCodierschalter"
        Me.TxtBxCodierschalter.ReadOnly = True
        Me.TxtBxCodierschalter.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxCodierschalter.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Netzwerkname"
        '
        'TxtBxNetworkname
        '
        Me.TxtBxNetworkname.Location = New System.Drawing.Point(19, 38)
        Me.TxtBxNetworkname.MaxLength = 20
        Me.TxtBxNetworkname.Name = "TxtBxNetworkname"
        Me.TxtBxNetworkname.ReadOnly = True
        Me.TxtBxNetworkname.Size = New System.Drawing.Size(522, 20)
        Me.TxtBxNetworkname.TabIndex = 4
        '
        'ProcessValues
        '
        Me.ProcessValues.BackColor = System.Drawing.Color.White
        Me.ProcessValues.Controls.Add(Me.LblRestlaufzeit)
        Me.ProcessValues.Controls.Add(Me.TxtBxRestlaufzeit)
        Me.ProcessValues.Controls.Add(Me.TxtBxProcessP73)
        Me.ProcessValues.Controls.Add(Me.TxtBxProcessP72)
        Me.ProcessValues.Controls.Add(Me.TxtBxProcessP71)
        Me.ProcessValues.Controls.Add(Me.TxtBxProcessP70)
        Me.ProcessValues.Controls.Add(Me.RTBxAnzeige)
        Me.ProcessValues.Controls.Add(Me.TxtBxFlammenstrom2)
        Me.ProcessValues.Controls.Add(Me.TxtBxFlammenstrom)
        Me.ProcessValues.Controls.Add(Me.TxtBxProcessP69)
        Me.ProcessValues.Controls.Add(Me.PictureBox2)
        Me.ProcessValues.Controls.Add(Me.GrpBxHB)
        Me.ProcessValues.Controls.Add(Me.GrpBxProcess)
        Me.ProcessValues.Controls.Add(Me.TxtBxBetriebsStatus)
        Me.ProcessValues.Controls.Add(Me.TxtBxFCode)
        Me.ProcessValues.Controls.Add(Me.TxtBxWCode)
        Me.ProcessValues.Controls.Add(Me.TxtBxGeraeteStatus)
        Me.ProcessValues.Controls.Add(Me.PictureBox1)
        Me.ProcessValues.Location = New System.Drawing.Point(4, 22)
        Me.ProcessValues.Name = "ProcessValues"
        Me.ProcessValues.Padding = New System.Windows.Forms.Padding(3)
        Me.ProcessValues.Size = New System.Drawing.Size(852, 631)
        Me.ProcessValues.TabIndex = 0
        Me.ProcessValues.Text = "Prozesswerte"
        '
        'LblRestlaufzeit
        '
        Me.LblRestlaufzeit.AutoSize = True
        Me.LblRestlaufzeit.Location = New System.Drawing.Point(370, 323)
        Me.LblRestlaufzeit.Name = "LblRestlaufzeit"
        Me.LblRestlaufzeit.Size = New System.Drawing.Size(76, 13)
        Me.LblRestlaufzeit.TabIndex = 69
        Me.LblRestlaufzeit.Text = "[s] Restlaufzeit"
        '
        'TxtBxRestlaufzeit
        '
        Me.TxtBxRestlaufzeit.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxRestlaufzeit.Location = New System.Drawing.Point(275, 320)
        Me.TxtBxRestlaufzeit.Name = "TxtBxRestlaufzeit"
        Me.TxtBxRestlaufzeit.ReadOnly = True
        Me.TxtBxRestlaufzeit.Size = New System.Drawing.Size(86, 20)
        Me.TxtBxRestlaufzeit.TabIndex = 68
        Me.TxtBxRestlaufzeit.TabStop = False
        '
        'TxtBxProcessP73
        '
        Me.TxtBxProcessP73.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxProcessP73.Location = New System.Drawing.Point(251, 512)
        Me.TxtBxProcessP73.Name = "TxtBxProcessP73"
        Me.TxtBxProcessP73.ReadOnly = True
        Me.TxtBxProcessP73.Size = New System.Drawing.Size(334, 20)
        Me.TxtBxProcessP73.TabIndex = 67
        '
        'TxtBxProcessP72
        '
        Me.TxtBxProcessP72.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxProcessP72.Location = New System.Drawing.Point(251, 489)
        Me.TxtBxProcessP72.Name = "TxtBxProcessP72"
        Me.TxtBxProcessP72.ReadOnly = True
        Me.TxtBxProcessP72.Size = New System.Drawing.Size(334, 20)
        Me.TxtBxProcessP72.TabIndex = 66
        '
        'TxtBxProcessP71
        '
        Me.TxtBxProcessP71.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxProcessP71.Location = New System.Drawing.Point(251, 466)
        Me.TxtBxProcessP71.Name = "TxtBxProcessP71"
        Me.TxtBxProcessP71.ReadOnly = True
        Me.TxtBxProcessP71.Size = New System.Drawing.Size(334, 20)
        Me.TxtBxProcessP71.TabIndex = 65
        '
        'TxtBxProcessP70
        '
        Me.TxtBxProcessP70.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxProcessP70.Location = New System.Drawing.Point(251, 444)
        Me.TxtBxProcessP70.Name = "TxtBxProcessP70"
        Me.TxtBxProcessP70.ReadOnly = True
        Me.TxtBxProcessP70.Size = New System.Drawing.Size(334, 20)
        Me.TxtBxProcessP70.TabIndex = 64
        '
        'RTBxAnzeige
        '
        Me.RTBxAnzeige.BackColor = System.Drawing.SystemColors.Window
        Me.RTBxAnzeige.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTBxAnzeige.Font = New System.Drawing.Font("Arial", 32.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RTBxAnzeige.ForeColor = System.Drawing.Color.Black
        Me.RTBxAnzeige.Location = New System.Drawing.Point(519, 198)
        Me.RTBxAnzeige.Name = "RTBxAnzeige"
        Me.RTBxAnzeige.ReadOnly = True
        Me.RTBxAnzeige.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RTBxAnzeige.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTBxAnzeige.Size = New System.Drawing.Size(59, 43)
        Me.RTBxAnzeige.TabIndex = 63
        Me.RTBxAnzeige.TabStop = False
        Me.RTBxAnzeige.Text = "88"
        '
        'TxtBxFlammenstrom2
        '
        Me.TxtBxFlammenstrom2.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxFlammenstrom2.Location = New System.Drawing.Point(287, 109)
        Me.TxtBxFlammenstrom2.Name = "TxtBxFlammenstrom2"
        Me.TxtBxFlammenstrom2.ReadOnly = True
        Me.TxtBxFlammenstrom2.Size = New System.Drawing.Size(86, 20)
        Me.TxtBxFlammenstrom2.TabIndex = 62
        Me.TxtBxFlammenstrom2.TabStop = False
        '
        'TxtBxFlammenstrom
        '
        Me.TxtBxFlammenstrom.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxFlammenstrom.Location = New System.Drawing.Point(355, 70)
        Me.TxtBxFlammenstrom.Name = "TxtBxFlammenstrom"
        Me.TxtBxFlammenstrom.ReadOnly = True
        Me.TxtBxFlammenstrom.Size = New System.Drawing.Size(86, 20)
        Me.TxtBxFlammenstrom.TabIndex = 61
        Me.TxtBxFlammenstrom.TabStop = False
        '
        'TxtBxProcessP69
        '
        Me.TxtBxProcessP69.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxProcessP69.Location = New System.Drawing.Point(251, 421)
        Me.TxtBxProcessP69.Name = "TxtBxProcessP69"
        Me.TxtBxProcessP69.ReadOnly = True
        Me.TxtBxProcessP69.Size = New System.Drawing.Size(334, 20)
        Me.TxtBxProcessP69.TabIndex = 22
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(6, 498)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(107, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'GrpBxHB
        '
        Me.GrpBxHB.Controls.Add(Me.ChkBxFreigabeButtons)
        Me.GrpBxHB.Controls.Add(Me.CbBxKlappeJust)
        Me.GrpBxHB.Controls.Add(Me.ChkBxDownDown)
        Me.GrpBxHB.Controls.Add(Me.ChkBxUpDown)
        Me.GrpBxHB.Controls.Add(Me.GrpBxHBModeSoll)
        Me.GrpBxHB.Controls.Add(Me.BtnHBReset)
        Me.GrpBxHB.Controls.Add(Me.BtnHBDown)
        Me.GrpBxHB.Controls.Add(Me.BtnHBUp)
        Me.GrpBxHB.Controls.Add(Me.BtnHBBack)
        Me.GrpBxHB.Controls.Add(Me.BtnHBOK)
        Me.GrpBxHB.Controls.Add(Me.BtnDeactivateHB)
        Me.GrpBxHB.Controls.Add(Me.BtnActivateHB)
        Me.GrpBxHB.Location = New System.Drawing.Point(7, 549)
        Me.GrpBxHB.Name = "GrpBxHB"
        Me.GrpBxHB.Size = New System.Drawing.Size(905, 89)
        Me.GrpBxHB.TabIndex = 2
        Me.GrpBxHB.TabStop = False
        Me.GrpBxHB.Text = "Handbetrieb"
        '
        'ChkBxFreigabeButtons
        '
        Me.ChkBxFreigabeButtons.AutoSize = True
        Me.ChkBxFreigabeButtons.Location = New System.Drawing.Point(816, 38)
        Me.ChkBxFreigabeButtons.Name = "ChkBxFreigabeButtons"
        Me.ChkBxFreigabeButtons.Size = New System.Drawing.Size(81, 17)
        Me.ChkBxFreigabeButtons.TabIndex = 11
        Me.ChkBxFreigabeButtons.Text = "CheckBox1"
        Me.ChkBxFreigabeButtons.UseVisualStyleBackColor = True
        Me.ChkBxFreigabeButtons.Visible = False
        '
        'CbBxKlappeJust
        '
        Me.CbBxKlappeJust.FormattingEnabled = True
        Me.CbBxKlappeJust.Items.AddRange(New Object() {"Maximale Leistung finden", "Zündleistung finden", "Minimale Leistung finden", "Stellantrieb verfahren"})
        Me.CbBxKlappeJust.Location = New System.Drawing.Point(366, 55)
        Me.CbBxKlappeJust.Name = "CbBxKlappeJust"
        Me.CbBxKlappeJust.Size = New System.Drawing.Size(246, 21)
        Me.CbBxKlappeJust.TabIndex = 10
        Me.CbBxKlappeJust.Visible = False
        '
        'ChkBxDownDown
        '
        Me.ChkBxDownDown.AutoSize = True
        Me.ChkBxDownDown.Enabled = False
        Me.ChkBxDownDown.Location = New System.Drawing.Point(740, 57)
        Me.ChkBxDownDown.Name = "ChkBxDownDown"
        Me.ChkBxDownDown.Size = New System.Drawing.Size(54, 17)
        Me.ChkBxDownDown.TabIndex = 9
        Me.ChkBxDownDown.Text = "Down"
        Me.ChkBxDownDown.UseVisualStyleBackColor = True
        Me.ChkBxDownDown.Visible = False
        '
        'ChkBxUpDown
        '
        Me.ChkBxUpDown.AutoSize = True
        Me.ChkBxUpDown.Enabled = False
        Me.ChkBxUpDown.Location = New System.Drawing.Point(740, 27)
        Me.ChkBxUpDown.Name = "ChkBxUpDown"
        Me.ChkBxUpDown.Size = New System.Drawing.Size(54, 17)
        Me.ChkBxUpDown.TabIndex = 8
        Me.ChkBxUpDown.Text = "Down"
        Me.ChkBxUpDown.UseVisualStyleBackColor = True
        Me.ChkBxUpDown.Visible = False
        '
        'GrpBxHBModeSoll
        '
        Me.GrpBxHBModeSoll.Controls.Add(Me.RBtnEingaengeSimulieren)
        Me.GrpBxHBModeSoll.Controls.Add(Me.RBtnKlappeJustieren)
        Me.GrpBxHBModeSoll.Controls.Add(Me.RBtnAnlaufAnsteuern)
        Me.GrpBxHBModeSoll.Location = New System.Drawing.Point(124, 14)
        Me.GrpBxHBModeSoll.Name = "GrpBxHBModeSoll"
        Me.GrpBxHBModeSoll.Size = New System.Drawing.Size(236, 64)
        Me.GrpBxHBModeSoll.TabIndex = 2
        Me.GrpBxHBModeSoll.TabStop = False
        Me.GrpBxHBModeSoll.Visible = False
        '
        'RBtnEingaengeSimulieren
        '
        Me.RBtnEingaengeSimulieren.AutoSize = True
        Me.RBtnEingaengeSimulieren.Location = New System.Drawing.Point(7, 39)
        Me.RBtnEingaengeSimulieren.Name = "RBtnEingaengeSimulieren"
        Me.RBtnEingaengeSimulieren.Size = New System.Drawing.Size(119, 17)
        Me.RBtnEingaengeSimulieren.TabIndex = 2
        Me.RBtnEingaengeSimulieren.TabStop = True
        Me.RBtnEingaengeSimulieren.Text = "Eingänge simulieren"
        Me.RBtnEingaengeSimulieren.UseVisualStyleBackColor = True
        '
        'RBtnKlappeJustieren
        '
        Me.RBtnKlappeJustieren.AutoSize = True
        Me.RBtnKlappeJustieren.Location = New System.Drawing.Point(7, 22)
        Me.RBtnKlappeJustieren.Name = "RBtnKlappeJustieren"
        Me.RBtnKlappeJustieren.Size = New System.Drawing.Size(119, 17)
        Me.RBtnKlappeJustieren.TabIndex = 1
        Me.RBtnKlappeJustieren.TabStop = True
        Me.RBtnKlappeJustieren.Text = "Stellantrieb justieren"
        Me.RBtnKlappeJustieren.UseVisualStyleBackColor = True
        '
        'RBtnAnlaufAnsteuern
        '
        Me.RBtnAnlaufAnsteuern.AutoSize = True
        Me.RBtnAnlaufAnsteuern.Location = New System.Drawing.Point(7, 7)
        Me.RBtnAnlaufAnsteuern.Name = "RBtnAnlaufAnsteuern"
        Me.RBtnAnlaufAnsteuern.Size = New System.Drawing.Size(90, 17)
        Me.RBtnAnlaufAnsteuern.TabIndex = 0
        Me.RBtnAnlaufAnsteuern.TabStop = True
        Me.RBtnAnlaufAnsteuern.Text = "Anlauf starten"
        Me.RBtnAnlaufAnsteuern.UseVisualStyleBackColor = True
        '
        'BtnHBReset
        '
        Me.BtnHBReset.Location = New System.Drawing.Point(542, 22)
        Me.BtnHBReset.Name = "BtnHBReset"
        Me.BtnHBReset.Size = New System.Drawing.Size(86, 22)
        Me.BtnHBReset.TabIndex = 20
        Me.BtnHBReset.Text = "Reset"
        Me.BtnHBReset.UseVisualStyleBackColor = True
        Me.BtnHBReset.Visible = False
        '
        'BtnHBDown
        '
        Me.BtnHBDown.Location = New System.Drawing.Point(634, 57)
        Me.BtnHBDown.Name = "BtnHBDown"
        Me.BtnHBDown.Size = New System.Drawing.Size(86, 22)
        Me.BtnHBDown.TabIndex = 4
        Me.BtnHBDown.Text = "Down"
        Me.BtnHBDown.UseVisualStyleBackColor = True
        Me.BtnHBDown.Visible = False
        '
        'BtnHBUp
        '
        Me.BtnHBUp.Location = New System.Drawing.Point(634, 22)
        Me.BtnHBUp.Name = "BtnHBUp"
        Me.BtnHBUp.Size = New System.Drawing.Size(86, 22)
        Me.BtnHBUp.TabIndex = 3
        Me.BtnHBUp.Text = "Up"
        Me.BtnHBUp.UseVisualStyleBackColor = True
        Me.BtnHBUp.Visible = False
        '
        'BtnHBBack
        '
        Me.BtnHBBack.Enabled = False
        Me.BtnHBBack.Location = New System.Drawing.Point(455, 22)
        Me.BtnHBBack.Name = "BtnHBBack"
        Me.BtnHBBack.Size = New System.Drawing.Size(80, 22)
        Me.BtnHBBack.TabIndex = 6
        Me.BtnHBBack.Text = "Back"
        Me.BtnHBBack.UseVisualStyleBackColor = True
        Me.BtnHBBack.Visible = False
        '
        'BtnHBOK
        '
        Me.BtnHBOK.Location = New System.Drawing.Point(366, 22)
        Me.BtnHBOK.Name = "BtnHBOK"
        Me.BtnHBOK.Size = New System.Drawing.Size(80, 22)
        Me.BtnHBOK.TabIndex = 5
        Me.BtnHBOK.Text = "OK"
        Me.BtnHBOK.UseVisualStyleBackColor = True
        Me.BtnHBOK.Visible = False
        '
        'BtnDeactivateHB
        '
        Me.BtnDeactivateHB.Location = New System.Drawing.Point(13, 56)
        Me.BtnDeactivateHB.Name = "BtnDeactivateHB"
        Me.BtnDeactivateHB.Size = New System.Drawing.Size(100, 22)
        Me.BtnDeactivateHB.TabIndex = 1
        Me.BtnDeactivateHB.Text = "Deaktivieren"
        Me.BtnDeactivateHB.UseVisualStyleBackColor = True
        Me.BtnDeactivateHB.Visible = False
        '
        'BtnActivateHB
        '
        Me.BtnActivateHB.Enabled = False
        Me.BtnActivateHB.Location = New System.Drawing.Point(13, 22)
        Me.BtnActivateHB.Name = "BtnActivateHB"
        Me.BtnActivateHB.Size = New System.Drawing.Size(100, 22)
        Me.BtnActivateHB.TabIndex = 0
        Me.BtnActivateHB.Text = "Aktivieren"
        Me.BtnActivateHB.UseVisualStyleBackColor = True
        '
        'GrpBxProcess
        '
        Me.GrpBxProcess.Controls.Add(Me.TxtBxCOMAccess)
        Me.GrpBxProcess.Controls.Add(Me.CbBxHBStep)
        Me.GrpBxProcess.Controls.Add(Me.LblHBStep)
        Me.GrpBxProcess.Controls.Add(Me.LblHBModus)
        Me.GrpBxProcess.Controls.Add(Me.TxtBxHBModus)
        Me.GrpBxProcess.Controls.Add(Me.TxtBxHBStep)
        Me.GrpBxProcess.Controls.Add(Me.GrpBxValues)
        Me.GrpBxProcess.Controls.Add(Me.LblGeraeteStatus)
        Me.GrpBxProcess.Controls.Add(Me.LblBetriebsStatus)
        Me.GrpBxProcess.Controls.Add(Me.cbBxBetriebsStatus)
        Me.GrpBxProcess.Controls.Add(Me.CbbxGeraeteStatus)
        Me.GrpBxProcess.Controls.Add(Me.LblWCode)
        Me.GrpBxProcess.Controls.Add(Me.LblError)
        Me.GrpBxProcess.Controls.Add(Me.CbBxFCode)
        Me.GrpBxProcess.Controls.Add(Me.CbBxCOMAccess)
        Me.GrpBxProcess.Controls.Add(Me.CbBxHBModus)
        Me.GrpBxProcess.Controls.Add(Me.GrpBxInputs)
        Me.GrpBxProcess.Controls.Add(Me.GrpBxOutputs)
        Me.GrpBxProcess.Location = New System.Drawing.Point(778, 33)
        Me.GrpBxProcess.Name = "GrpBxProcess"
        Me.GrpBxProcess.Size = New System.Drawing.Size(910, 537)
        Me.GrpBxProcess.TabIndex = 1
        Me.GrpBxProcess.TabStop = False
        '
        'TxtBxCOMAccess
        '
        Me.TxtBxCOMAccess.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxCOMAccess.Location = New System.Drawing.Point(593, 466)
        Me.TxtBxCOMAccess.Name = "TxtBxCOMAccess"
        Me.TxtBxCOMAccess.ReadOnly = True
        Me.TxtBxCOMAccess.Size = New System.Drawing.Size(244, 20)
        Me.TxtBxCOMAccess.TabIndex = 34
        Me.TxtBxCOMAccess.TabStop = False
        Me.TxtBxCOMAccess.Visible = False
        '
        'CbBxHBStep
        '
        Me.CbBxHBStep.FormattingEnabled = True
        Me.CbBxHBStep.Items.AddRange(New Object() {"0 Automat in Standby fahren", "1 Automat in Betriebsstellung fahren", "2 Automat in maximale Leistung fahren", "3 Automat in minimale Leistung fahren", "4 Automateneingänge werden simuliert", "5 Automat in Gebläsevorlauf fahren", "6 Automat in 1. Flammenstabilisierung fahren", "7", "8", "9 Handbetrieb im Justiermodus Gebläse Ein", "10 Handbetrieb im Justiermodus für IC 20", "11 Maximale Leistung suchen, Messung durchführen", "12 Minimale Leistung suchen, Messung durchführen", "13 Zündleistung suchen, Messung durchführen", "14 Max. Leistung suchen, Prüfen ob Auf Position ansteht", "15 Min. Leistung suchen, Pruefen ob Zu Position ansteht", "16 Zündleistung suchen, Pruefen ob Zuend Position ansteht", "17 Maximale Leistung wird angefahren", "18 Minimale Leistung wird angefahren", "19 Zündleistung wird angefahren", "20 Maximale Leistung erreicht", "21 Minimale Leistung ist erreicht", "22 Zündleistung ist erreicht", "23 ZU und AUF Position liegen sehr nah beieinander", "24 Vorspuelen", "25 Brenner 1 BCU56x in Betrieb ohne Luftaktor", "26 Brenner 1 BCU56x in Betrieb stufig", "27 Brenner 1 BCU56x in Betrieb modulierend", "28 Brenner 1 BCU580 in Betrieb", "29 Automat in 2. Flammenstabilisierung fahren", "30 Brenner 2 in Betrieb ohne Luftaktor", "31 Brenner 2 in Betrieb stufig", "32 Brenner 2 in Betrieb modulierend", "33 Automat im Betriebsstellung Brenner 1 Klappe auf fahren", "34 Automat im Betriebsstellung Brenner 1 Großlast", "35 Automat im Betriebsstellung Brenner 1 Klappe zu fahren", "36 Automat im Betriebsstellung Brenner 2 Klappe auf fahren", "37 Automat im Betriebsstellung Brenner 2 Großlast", "38 Automat im Betriebsstellung Brenner 2 Klappe zu fahren", "255 Handbetrieb ist ausgeschaltet"})
        Me.CbBxHBStep.Location = New System.Drawing.Point(781, 98)
        Me.CbBxHBStep.Name = "CbBxHBStep"
        Me.CbBxHBStep.Size = New System.Drawing.Size(129, 21)
        Me.CbBxHBStep.TabIndex = 31
        Me.CbBxHBStep.Visible = False
        '
        'LblHBStep
        '
        Me.LblHBStep.AutoSize = True
        Me.LblHBStep.Location = New System.Drawing.Point(476, 441)
        Me.LblHBStep.Name = "LblHBStep"
        Me.LblHBStep.Size = New System.Drawing.Size(101, 13)
        Me.LblHBStep.TabIndex = 30
        Me.LblHBStep.Text = "Handbetriebsschritt:"
        '
        'LblHBModus
        '
        Me.LblHBModus.AutoSize = True
        Me.LblHBModus.Location = New System.Drawing.Point(476, 414)
        Me.LblHBModus.Name = "LblHBModus"
        Me.LblHBModus.Size = New System.Drawing.Size(104, 13)
        Me.LblHBModus.TabIndex = 29
        Me.LblHBModus.Text = "Handbetriebsmodus:"
        '
        'TxtBxHBModus
        '
        Me.TxtBxHBModus.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxHBModus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBxHBModus.Location = New System.Drawing.Point(593, 406)
        Me.TxtBxHBModus.Name = "TxtBxHBModus"
        Me.TxtBxHBModus.ReadOnly = True
        Me.TxtBxHBModus.Size = New System.Drawing.Size(244, 20)
        Me.TxtBxHBModus.TabIndex = 28
        Me.TxtBxHBModus.TabStop = False
        '
        'TxtBxHBStep
        '
        Me.TxtBxHBStep.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxHBStep.Location = New System.Drawing.Point(593, 434)
        Me.TxtBxHBStep.Name = "TxtBxHBStep"
        Me.TxtBxHBStep.ReadOnly = True
        Me.TxtBxHBStep.Size = New System.Drawing.Size(244, 20)
        Me.TxtBxHBStep.TabIndex = 27
        Me.TxtBxHBStep.TabStop = False
        '
        'GrpBxValues
        '
        Me.GrpBxValues.Location = New System.Drawing.Point(6, 192)
        Me.GrpBxValues.Name = "GrpBxValues"
        Me.GrpBxValues.Size = New System.Drawing.Size(870, 209)
        Me.GrpBxValues.TabIndex = 26
        Me.GrpBxValues.TabStop = False
        '
        'LblGeraeteStatus
        '
        Me.LblGeraeteStatus.AutoSize = True
        Me.LblGeraeteStatus.Location = New System.Drawing.Point(16, 441)
        Me.LblGeraeteStatus.Name = "LblGeraeteStatus"
        Me.LblGeraeteStatus.Size = New System.Drawing.Size(78, 13)
        Me.LblGeraeteStatus.TabIndex = 23
        Me.LblGeraeteStatus.Text = "GeraeteStatus:"
        '
        'LblBetriebsStatus
        '
        Me.LblBetriebsStatus.AutoSize = True
        Me.LblBetriebsStatus.Location = New System.Drawing.Point(16, 414)
        Me.LblBetriebsStatus.Name = "LblBetriebsStatus"
        Me.LblBetriebsStatus.Size = New System.Drawing.Size(78, 13)
        Me.LblBetriebsStatus.TabIndex = 22
        Me.LblBetriebsStatus.Text = "BetriebsStatus:"
        '
        'cbBxBetriebsStatus
        '
        Me.cbBxBetriebsStatus.FormattingEnabled = True
        Me.cbBxBetriebsStatus.Items.AddRange(New Object() {"Anlaufstellung/ Standby", "Ruhestellungskontrolle", "Einschaltverzögerung", "Gebläsevorlaufzeit", "Warten auf Spülsignal", "Maximale Leistung anfahren", "Abfrage Luftmangelsicherung", "Vorspülen", "Warten auf Startfreigabe", "Verzögerung Regelfreigabe", "Warten auf Brennerbetrieb", "Betrieb/ Regelfreigabe", "Zündleistung anfahren", "Luftüberwachung Nachspülzeit", "Nachspülen", "Minimale Leistung anfahren", "Gebläse AUS-Kontrolle", "Ventilieren", "Störverriegelung", "Sicherheitsabschaltung", "Justierung der Klappe", "Ventilüberwachung", "Gerät aus", "Vorzündzeit", "Sicherheitszeit 1", "Flammenstabilisierungszeit 1", "Sicherheitszeit 2", "Flammenstabilisierungszeit 2", "Verzögerung Regelfreigabe", "Justierung der Klappe", "Kühlen", "Vorspülen", "Warten auf Anlaufstellung (Minimale Pausenzeit)", "Warten auf Brenner 1 (Fremdlicht)", "Sicherheitszeit 1", "Sicherheitszeit 1", "Flammenstabilisierungszeit 1", "Flammenstabilisierungszeit 1", "Verzögerung Regelfreigabe", "Betrieb Brenner 1", "Betrieb Brenner 1", "Luftvorlauf", "Warten auf Luftvorlauf (Sicherheitszeit 1)", "Warten auf Anlaufstellung Brenner 2", "Warten auf Brenner 2", "Sicherheitszeit 2", "Sicherheitszeit 2", "Flammenstabilisierungszeit 2", "Flammenstabilisierungszeit 2", "Verzögerung Regelfreigabe", "Betrieb Brenner 2", "Betrieb Brenner 2", "Extern Vorspuelen bei Stoerung", "Extern Vorspuelen bei Abschaltung", "Extern Luft bei Stoerung", "Extern Luft bei Abschaltung", "Luftnachlauf", ""})
        Me.cbBxBetriebsStatus.Location = New System.Drawing.Point(780, 44)
        Me.cbBxBetriebsStatus.Name = "cbBxBetriebsStatus"
        Me.cbBxBetriebsStatus.Size = New System.Drawing.Size(129, 21)
        Me.cbBxBetriebsStatus.TabIndex = 19
        Me.cbBxBetriebsStatus.Visible = False
        '
        'CbbxGeraeteStatus
        '
        Me.CbbxGeraeteStatus.FormattingEnabled = True
        Me.CbbxGeraeteStatus.Items.AddRange(New Object() {"Initialisierung", "Normaler Betrieb", "Handbetriebsmodus", "Blockadezustand", "Ausgeschaltet", "Geraetefehler", "Programiermodus", "Prüfstandsmodus", "Prüfstandsmodus/Programiermodus", "Sicherheitsabschaltung", "Stoerverriegelung", "(0xF0)   Zustandsmeldung des Geraets in SO2"})
        Me.CbbxGeraeteStatus.Location = New System.Drawing.Point(781, 71)
        Me.CbbxGeraeteStatus.Name = "CbbxGeraeteStatus"
        Me.CbbxGeraeteStatus.Size = New System.Drawing.Size(129, 21)
        Me.CbbxGeraeteStatus.TabIndex = 18
        Me.CbbxGeraeteStatus.Visible = False
        '
        'LblWCode
        '
        Me.LblWCode.AutoSize = True
        Me.LblWCode.Location = New System.Drawing.Point(15, 494)
        Me.LblWCode.Name = "LblWCode"
        Me.LblWCode.Size = New System.Drawing.Size(76, 13)
        Me.LblWCode.TabIndex = 4
        Me.LblWCode.Text = "Warnmeldung:"
        '
        'LblError
        '
        Me.LblError.AutoSize = True
        Me.LblError.Location = New System.Drawing.Point(15, 469)
        Me.LblError.Name = "LblError"
        Me.LblError.Size = New System.Drawing.Size(79, 13)
        Me.LblError.TabIndex = 2
        Me.LblError.Text = "Fehlermeldung:"
        '
        'CbBxFCode
        '
        Me.CbBxFCode.FormattingEnabled = True
    End Sub
End Class
