Partial Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        '
        'BtnDiag5
        '
        Me.BtnDiag5.Text = "Info"
        Me.BtnDiag5.UseVisualStyleBackColor = True
        '
        'BtnDiag4
        '
        Me.BtnDiag4.Location = New System.Drawing.Point(550, 157)
        Me.BtnDiag4.Name = "BtnDiag4"
        Me.BtnDiag4.Size = New System.Drawing.Size(36, 20)
        Me.BtnDiag4.TabIndex = 68
        Me.BtnDiag4.Text = "Info"
        Me.BtnDiag4.UseVisualStyleBackColor = True
        '
        'BtnDiag3
        '
        Me.BtnDiag3.Location = New System.Drawing.Point(550, 133)
        Me.BtnDiag3.Name = "BtnDiag3"
        Me.BtnDiag3.Size = New System.Drawing.Size(36, 20)
        Me.BtnDiag3.TabIndex = 67
        Me.BtnDiag3.Text = "Info"
        Me.BtnDiag3.UseVisualStyleBackColor = True
        '
        'BtnDiag2
        '
        Me.BtnDiag2.Location = New System.Drawing.Point(550, 110)
        Me.BtnDiag2.Name = "BtnDiag2"
        Me.BtnDiag2.Size = New System.Drawing.Size(36, 20)
        Me.BtnDiag2.TabIndex = 66
        Me.BtnDiag2.Text = "Info"
        Me.BtnDiag2.UseVisualStyleBackColor = True
        '
        'BtnDiag1
        '
        Me.BtnDiag1.Location = New System.Drawing.Point(550, 86)
        Me.BtnDiag1.Name = "BtnDiag1"
        Me.BtnDiag1.Size = New System.Drawing.Size(36, 20)
        Me.BtnDiag1.TabIndex = 65
        Me.BtnDiag1.Text = "Info"
        Me.BtnDiag1.UseVisualStyleBackColor = True
        '
        'GrpBxDiagHist
        '
        Me.GrpBxDiagHist.Controls.Add(Me.LstBxErrorInputs2)
        Me.GrpBxDiagHist.Controls.Add(Me.LstBxErrorInputs1)
        Me.GrpBxDiagHist.Controls.Add(Me.CbBxInputCaptions)
        Me.GrpBxDiagHist.Controls.Add(Me.Label55)
        Me.GrpBxDiagHist.Controls.Add(Me.CbBxErrorInputs2)
        Me.GrpBxDiagHist.Controls.Add(Me.Label54)
        Me.GrpBxDiagHist.Controls.Add(Me.CbBxErrorInputs1)
        Me.GrpBxDiagHist.Controls.Add(Me.TxtBxDiagErrorcode2)
        Me.GrpBxDiagHist.Controls.Add(Me.Label53)
        Me.GrpBxDiagHist.Controls.Add(Me.TxtBxDiagErrorcode1)
        Me.GrpBxDiagHist.Controls.Add(Me.Label52)
        Me.GrpBxDiagHist.Controls.Add(Me.TxtBxDiagStep)
        Me.GrpBxDiagHist.Controls.Add(Me.Label51)
        Me.GrpBxDiagHist.Location = New System.Drawing.Point(594, 80)
        Me.GrpBxDiagHist.Name = "GrpBxDiagHist"
        Me.GrpBxDiagHist.Size = New System.Drawing.Size(243, 236)
        Me.GrpBxDiagHist.TabIndex = 64
        Me.GrpBxDiagHist.TabStop = False
        Me.GrpBxDiagHist.Text = "Diagnose"
        '
        'LstBxErrorInputs2
        '
        Me.LstBxErrorInputs2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LstBxErrorInputs2.FormattingEnabled = True
        Me.LstBxErrorInputs2.Location = New System.Drawing.Point(11, 182)
        Me.LstBxErrorInputs2.Name = "LstBxErrorInputs2"
        Me.LstBxErrorInputs2.Size = New System.Drawing.Size(218, 30)
        Me.LstBxErrorInputs2.TabIndex = 51
        '
        'LstBxErrorInputs1
        '
        Me.LstBxErrorInputs1.BackColor = System.Drawing.SystemColors.Control
        Me.LstBxErrorInputs1.FormattingEnabled = True
        Me.LstBxErrorInputs1.Location = New System.Drawing.Point(11, 117)
        Me.LstBxErrorInputs1.Name = "LstBxErrorInputs1"
        Me.LstBxErrorInputs1.Size = New System.Drawing.Size(218, 30)
        Me.LstBxErrorInputs1.TabIndex = 50
        '
        'CbBxInputCaptions
        '
        Me.CbBxInputCaptions.FormattingEnabled = True
        Me.CbBxInputCaptions.Items.AddRange(New Object() {"(1) Ofenstart", "(2) Gebläse", "(3) Fernentriegelung", "(4) Betrieb-Brenner", "(44) Menox", "(45) TC_POC", "(46) Sicherheitskette", "(47) DW-Luft", "(48) DW-Purge", "(49) DW-Gas Min", "(50) DW-Gas Max", "(51) Option", "(52) Rückmeldung Klappe", "(65) Option", "(66) Option", "(67) Option", "(68) Option", "Bit 2.1", "Bit 2.2", "Bit 2.3", "Bit 2.4", "Bit 2.5", "Bit 2.6", "Bit 2.7", "Bit 3.0", "Bit 3.1", "Bit 3.2", "Bit 3.3", "Bit 3.4", "Bit 3.5", "Bit 3.6", "Bit 3.7"})
        Me.CbBxInputCaptions.Location = New System.Drawing.Point(157, 75)
        Me.CbBxInputCaptions.Name = "CbBxInputCaptions"
        Me.CbBxInputCaptions.Size = New System.Drawing.Size(72, 21)
        Me.CbBxInputCaptions.TabIndex = 49
        Me.CbBxInputCaptions.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(8, 166)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(145, 13)
        Me.Label55.TabIndex = 48
        Me.Label55.Text = "Weitere fehlerhafte Eingänge"
        '
        'CbBxErrorInputs2
        '
        Me.CbBxErrorInputs2.FormattingEnabled = True
        Me.CbBxErrorInputs2.Location = New System.Drawing.Point(157, 48)
        Me.CbBxErrorInputs2.Name = "CbBxErrorInputs2"
        Me.CbBxErrorInputs2.Size = New System.Drawing.Size(61, 21)
        Me.CbBxErrorInputs2.TabIndex = 47
        Me.CbBxErrorInputs2.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(8, 98)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(108, 13)
        Me.Label54.TabIndex = 46
        Me.Label54.Text = "Fehlerhafte Eingänge"
        '
        'CbBxErrorInputs1
        '
        Me.CbBxErrorInputs1.FormattingEnabled = True
        Me.CbBxErrorInputs1.Location = New System.Drawing.Point(141, 20)
        Me.CbBxErrorInputs1.Name = "CbBxErrorInputs1"
        Me.CbBxErrorInputs1.Size = New System.Drawing.Size(77, 21)
        Me.CbBxErrorInputs1.TabIndex = 45
        Me.CbBxErrorInputs1.Visible = False
        '
        'TxtBxDiagErrorcode2
        '
        Me.TxtBxDiagErrorcode2.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxDiagErrorcode2.Location = New System.Drawing.Point(11, 68)
        Me.TxtBxDiagErrorcode2.Name = "TxtBxDiagErrorcode2"
        Me.TxtBxDiagErrorcode2.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxDiagErrorcode2.TabIndex = 44
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(96, 71)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(62, 13)
        Me.Label53.TabIndex = 43
        Me.Label53.Text = "Errorcode 2"
        '
        'TxtBxDiagErrorcode1
        '
        Me.TxtBxDiagErrorcode1.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxDiagErrorcode1.Location = New System.Drawing.Point(11, 44)
        Me.TxtBxDiagErrorcode1.Name = "TxtBxDiagErrorcode1"
        Me.TxtBxDiagErrorcode1.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxDiagErrorcode1.TabIndex = 42
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(96, 47)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(62, 13)
        Me.Label52.TabIndex = 41
        Me.Label52.Text = "Errorcode 1"
        '
        'TxtBxDiagStep
        '
        Me.TxtBxDiagStep.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxDiagStep.Location = New System.Drawing.Point(11, 20)
        Me.TxtBxDiagStep.Name = "TxtBxDiagStep"
        Me.TxtBxDiagStep.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxDiagStep.TabIndex = 40
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(96, 22)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(29, 13)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "Step"
        '
        'LblAktuell
        '
        Me.LblAktuell.AutoSize = True
        Me.LblAktuell.Location = New System.Drawing.Point(407, 66)
        Me.LblAktuell.Name = "LblAktuell"
        Me.LblAktuell.Size = New System.Drawing.Size(42, 13)
        Me.LblAktuell.TabIndex = 40
        Me.LblAktuell.Text = "Aktuell:"
        '
        'TxtBxHistAktBetriebstd
        '
        Me.TxtBxHistAktBetriebstd.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxHistAktBetriebstd.Location = New System.Drawing.Point(464, 59)
        Me.TxtBxHistAktBetriebstd.Name = "TxtBxHistAktBetriebstd"
        Me.TxtBxHistAktBetriebstd.ReadOnly = True
        Me.TxtBxHistAktBetriebstd.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxHistAktBetriebstd.TabIndex = 39
        Me.TxtBxHistAktBetriebstd.TabStop = False
        '
        'TxtBxErrorHour2
        '
        Me.TxtBxErrorHour2.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxErrorHour2.Location = New System.Drawing.Point(464, 110)
        Me.TxtBxErrorHour2.Name = "TxtBxErrorHour2"
        Me.TxtBxErrorHour2.ReadOnly = True
        Me.TxtBxErrorHour2.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxErrorHour2.TabIndex = 38
        Me.TxtBxErrorHour2.TabStop = False
        '
        'TxtBxErrorHour3
        '
        Me.TxtBxErrorHour3.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxErrorHour3.Location = New System.Drawing.Point(464, 133)
        Me.TxtBxErrorHour3.Name = "TxtBxErrorHour3"
        Me.TxtBxErrorHour3.ReadOnly = True
        Me.TxtBxErrorHour3.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxErrorHour3.TabIndex = 37
        Me.TxtBxErrorHour3.TabStop = False
        '
        'TxtBxErrorHour4
        '
        Me.TxtBxErrorHour4.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxErrorHour4.Location = New System.Drawing.Point(464, 157)
        Me.TxtBxErrorHour4.Name = "TxtBxErrorHour4"
        Me.TxtBxErrorHour4.ReadOnly = True
        Me.TxtBxErrorHour4.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxErrorHour4.TabIndex = 36
        Me.TxtBxErrorHour4.TabStop = False
        '
        'TxtBxErrorHour5
        '
        Me.TxtBxErrorHour5.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxErrorHour5.Location = New System.Drawing.Point(464, 179)
        Me.TxtBxErrorHour5.Name = "TxtBxErrorHour5"
        Me.TxtBxErrorHour5.ReadOnly = True
        Me.TxtBxErrorHour5.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxErrorHour5.TabIndex = 35
        Me.TxtBxErrorHour5.TabStop = False
        '
        'TxtBxErrorHour6
        '
        Me.TxtBxErrorHour6.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxErrorHour6.Location = New System.Drawing.Point(464, 203)
        Me.TxtBxErrorHour6.Name = "TxtBxErrorHour6"
        Me.TxtBxErrorHour6.ReadOnly = True
        Me.TxtBxErrorHour6.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxErrorHour6.TabIndex = 34
        Me.TxtBxErrorHour6.TabStop = False
        '
        'TxtBxErrorHour7
        '
        Me.TxtBxErrorHour7.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxErrorHour7.Location = New System.Drawing.Point(464, 226)
        Me.TxtBxErrorHour7.Name = "TxtBxErrorHour7"
        Me.TxtBxErrorHour7.ReadOnly = True
        Me.TxtBxErrorHour7.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxErrorHour7.TabIndex = 33
        Me.TxtBxErrorHour7.TabStop = False
        '
        'TxtBxErrorHour8
        '
        Me.TxtBxErrorHour8.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxErrorHour8.Location = New System.Drawing.Point(464, 250)
        Me.TxtBxErrorHour8.Name = "TxtBxErrorHour8"
        Me.TxtBxErrorHour8.ReadOnly = True
        Me.TxtBxErrorHour8.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxErrorHour8.TabIndex = 32
        Me.TxtBxErrorHour8.TabStop = False
        '
        'TxtBxErrorHour9
        '
        Me.TxtBxErrorHour9.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxErrorHour9.Location = New System.Drawing.Point(464, 273)
        Me.TxtBxErrorHour9.Name = "TxtBxErrorHour9"
        Me.TxtBxErrorHour9.ReadOnly = True
        Me.TxtBxErrorHour9.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxErrorHour9.TabIndex = 31
        Me.TxtBxErrorHour9.TabStop = False
        '
        'TxtBxErrorHour10
        '
        Me.TxtBxErrorHour10.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxErrorHour10.Location = New System.Drawing.Point(464, 296)
        Me.TxtBxErrorHour10.Name = "TxtBxErrorHour10"
        Me.TxtBxErrorHour10.ReadOnly = True
        Me.TxtBxErrorHour10.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxErrorHour10.TabIndex = 30
        Me.TxtBxErrorHour10.TabStop = False
        '
        'TxtBxErrorHour1
        '
        Me.TxtBxErrorHour1.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxErrorHour1.Location = New System.Drawing.Point(464, 86)
        Me.TxtBxErrorHour1.Name = "TxtBxErrorHour1"
        Me.TxtBxErrorHour1.ReadOnly = True
        Me.TxtBxErrorHour1.Size = New System.Drawing.Size(78, 20)
        Me.TxtBxErrorHour1.TabIndex = 29
        Me.TxtBxErrorHour1.TabStop = False
        '
        'LblBetriebsstd
        '
        Me.LblBetriebsstd.AutoSize = True
        Me.LblBetriebsstd.Location = New System.Drawing.Point(461, 43)
        Me.LblBetriebsstd.Name = "LblBetriebsstd"
        Me.LblBetriebsstd.Size = New System.Drawing.Size(77, 13)
        Me.LblBetriebsstd.TabIndex = 28
        Me.LblBetriebsstd.Text = "Betriebsstunde"
        '
        'TxtBxError10
        '
        Me.TxtBxError10.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxError10.Location = New System.Drawing.Point(71, 296)
        Me.TxtBxError10.Name = "TxtBxError10"
        Me.TxtBxError10.ReadOnly = True
        Me.TxtBxError10.Size = New System.Drawing.Size(378, 20)
        Me.TxtBxError10.TabIndex = 27
        Me.TxtBxError10.TabStop = False
        '
        'TxtBxError9
        '
        Me.TxtBxError9.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxError9.Location = New System.Drawing.Point(71, 273)
        Me.TxtBxError9.Name = "TxtBxError9"
        Me.TxtBxError9.ReadOnly = True
        Me.TxtBxError9.Size = New System.Drawing.Size(378, 20)
        Me.TxtBxError9.TabIndex = 26
        Me.TxtBxError9.TabStop = False
        '
        'LblError10
        '
        Me.LblError10.AutoSize = True
        Me.LblError10.Location = New System.Drawing.Point(10, 299)
        Me.LblError10.Name = "LblError10"
        Me.LblError10.Size = New System.Drawing.Size(22, 13)
        Me.LblError10.TabIndex = 25
        Me.LblError10.Text = "10:"
        '
        'LblError9
        '
        Me.LblError9.AutoSize = True
        Me.LblError9.Location = New System.Drawing.Point(10, 276)
        Me.LblError9.Name = "LblError9"
        Me.LblError9.Size = New System.Drawing.Size(16, 13)
        Me.LblError9.TabIndex = 24
        Me.LblError9.Text = "9:"
        '
        'TxtBxError8
        '
        Me.TxtBxError8.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxError8.Location = New System.Drawing.Point(71, 250)
        Me.TxtBxError8.Name = "TxtBxError8"
        Me.TxtBxError8.ReadOnly = True
        Me.TxtBxError8.Size = New System.Drawing.Size(378, 20)
        Me.TxtBxError8.TabIndex = 23
        Me.TxtBxError8.TabStop = False
        '
        'TxtBxError7
        '
        Me.TxtBxError7.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxError7.Location = New System.Drawing.Point(71, 226)
        Me.TxtBxError7.Name = "TxtBxError7"
        Me.TxtBxError7.ReadOnly = True
        Me.TxtBxError7.Size = New System.Drawing.Size(378, 20)
        Me.TxtBxError7.TabIndex = 22
        Me.TxtBxError7.TabStop = False
        '
        'LblError8
        '
        Me.LblError8.AutoSize = True
        Me.LblError8.Location = New System.Drawing.Point(10, 253)
        Me.LblError8.Name = "LblError8"
        Me.LblError8.Size = New System.Drawing.Size(16, 13)
        Me.LblError8.TabIndex = 21
        Me.LblError8.Text = "8:"
        '
        'LblError7
        '
        Me.LblError7.AutoSize = True
        Me.LblError7.Location = New System.Drawing.Point(10, 230)
        Me.LblError7.Name = "LblError7"
        Me.LblError7.Size = New System.Drawing.Size(16, 13)
        Me.LblError7.TabIndex = 20
        Me.LblError7.Text = "7:"
        '
        'TxtBxError6
        '
        Me.TxtBxError6.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxError6.Location = New System.Drawing.Point(71, 203)
        Me.TxtBxError6.Name = "TxtBxError6"
        Me.TxtBxError6.ReadOnly = True
        Me.TxtBxError6.Size = New System.Drawing.Size(378, 20)
        Me.TxtBxError6.TabIndex = 19
        Me.TxtBxError6.TabStop = False
        '
        'TxtBxError5
        '
        Me.TxtBxError5.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxError5.Location = New System.Drawing.Point(71, 179)
        Me.TxtBxError5.Name = "TxtBxError5"
        Me.TxtBxError5.ReadOnly = True
        Me.TxtBxError5.Size = New System.Drawing.Size(378, 20)
        Me.TxtBxError5.TabIndex = 18
        Me.TxtBxError5.TabStop = False
        '
        'LblError6
        '
        Me.LblError6.AutoSize = True
        Me.LblError6.Location = New System.Drawing.Point(10, 206)
        Me.LblError6.Name = "LblError6"
        Me.LblError6.Size = New System.Drawing.Size(16, 13)
        Me.LblError6.TabIndex = 17
        Me.LblError6.Text = "6:"
        '
        'LblError5
        '
        Me.LblError5.AutoSize = True
        Me.LblError5.Location = New System.Drawing.Point(10, 182)
        Me.LblError5.Name = "LblError5"
        Me.LblError5.Size = New System.Drawing.Size(16, 13)
        Me.LblError5.TabIndex = 16
        Me.LblError5.Text = "5:"
        '
        'TxtBxError4
        '
        Me.TxtBxError4.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxError4.Location = New System.Drawing.Point(71, 157)
        Me.TxtBxError4.Name = "TxtBxError4"
        Me.TxtBxError4.ReadOnly = True
        Me.TxtBxError4.Size = New System.Drawing.Size(378, 20)
        Me.TxtBxError4.TabIndex = 15
        Me.TxtBxError4.TabStop = False
        '
        'TxtBxError3
        '
        Me.TxtBxError3.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxError3.Location = New System.Drawing.Point(71, 133)
        Me.TxtBxError3.Name = "TxtBxError3"
        Me.TxtBxError3.ReadOnly = True
        Me.TxtBxError3.Size = New System.Drawing.Size(378, 20)
        Me.TxtBxError3.TabIndex = 14
        Me.TxtBxError3.TabStop = False
        '
        'LblError4
        '
        Me.LblError4.AutoSize = True
        Me.LblError4.Location = New System.Drawing.Point(10, 159)
        Me.LblError4.Name = "LblError4"
        Me.LblError4.Size = New System.Drawing.Size(16, 13)
        Me.LblError4.TabIndex = 13
        Me.LblError4.Text = "4:"
        '
        'LblError3
        '
        Me.LblError3.AutoSize = True
        Me.LblError3.Location = New System.Drawing.Point(10, 136)
        Me.LblError3.Name = "LblError3"
        Me.LblError3.Size = New System.Drawing.Size(16, 13)
        Me.LblError3.TabIndex = 12
        Me.LblError3.Text = "3:"
        '
        'TxtBxError2
        '
        Me.TxtBxError2.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxError2.Location = New System.Drawing.Point(71, 110)
        Me.TxtBxError2.Name = "TxtBxError2"
        Me.TxtBxError2.ReadOnly = True
        Me.TxtBxError2.Size = New System.Drawing.Size(378, 20)
        Me.TxtBxError2.TabIndex = 11
        Me.TxtBxError2.TabStop = False
        '
        'TxtBxError1
        '
        Me.TxtBxError1.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxError1.Location = New System.Drawing.Point(71, 86)
        Me.TxtBxError1.Name = "TxtBxError1"
        Me.TxtBxError1.ReadOnly = True
        Me.TxtBxError1.Size = New System.Drawing.Size(378, 20)
        Me.TxtBxError1.TabIndex = 10
        Me.TxtBxError1.TabStop = False
        '
        'LblError2
        '
        Me.LblError2.AutoSize = True
        Me.LblError2.Location = New System.Drawing.Point(10, 112)
        Me.LblError2.Name = "LblError2"
        Me.LblError2.Size = New System.Drawing.Size(16, 13)
        Me.LblError2.TabIndex = 2
        Me.LblError2.Text = "2:"
        '
        'LblError1
        '
        Me.LblError1.AutoSize = True
        Me.LblError1.Location = New System.Drawing.Point(10, 89)
        Me.LblError1.Name = "LblError1"
        Me.LblError1.Size = New System.Drawing.Size(39, 13)
        Me.LblError1.TabIndex = 1
        Me.LblError1.Text = "Letzte:"
        '
        'LblErrorMessage
        '
        Me.LblErrorMessage.AutoSize = True
        Me.LblErrorMessage.Location = New System.Drawing.Point(68, 43)
        Me.LblErrorMessage.Name = "LblErrorMessage"
        Me.LblErrorMessage.Size = New System.Drawing.Size(66, 13)
        Me.LblErrorMessage.TabIndex = 0
        Me.LblErrorMessage.Text = "Störmeldung"
        '
        'TbPgPowerModul
        '
        Me.TbPgPowerModul.Controls.Add(Me.GrpBxPowerModul)
        Me.TbPgPowerModul.Controls.Add(Me.BtnReadPowerStat)
        Me.TbPgPowerModul.Location = New System.Drawing.Point(4, 22)
        Me.TbPgPowerModul.Name = "TbPgPowerModul"
        Me.TbPgPowerModul.Size = New System.Drawing.Size(844, 605)
        Me.TbPgPowerModul.TabIndex = 3
        Me.TbPgPowerModul.Text = "Powermodul"
        Me.TbPgPowerModul.UseVisualStyleBackColor = True
        '
        'GrpBxPowerModul
        '
        Me.GrpBxPowerModul.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpBxPowerModul.Location = New System.Drawing.Point(0, 0)
        Me.GrpBxPowerModul.Name = "GrpBxPowerModul"
        Me.GrpBxPowerModul.Size = New System.Drawing.Size(844, 573)
        Me.GrpBxPowerModul.TabIndex = 6
        Me.GrpBxPowerModul.TabStop = False
        '
        'BtnReadPowerStat
        '
        Me.BtnReadPowerStat.Location = New System.Drawing.Point(9, 579)
        Me.BtnReadPowerStat.Name = "BtnReadPowerStat"
        Me.BtnReadPowerStat.Size = New System.Drawing.Size(128, 22)
        Me.BtnReadPowerStat.TabIndex = 5
        Me.BtnReadPowerStat.Text = "Auslesen"
        Me.BtnReadPowerStat.UseVisualStyleBackColor = True
        '
        'Parameters
        '
        Me.Parameters.Controls.Add(Me.GrpBxParasFile)
        Me.Parameters.Controls.Add(Me.GrpBxParaTool)
        Me.Parameters.Controls.Add(Me.GrpBxParasDev)
        Me.Parameters.Controls.Add(Me.ProgBarParas)
        Me.Parameters.Controls.Add(Me.TCParameter)
        Me.Parameters.Location = New System.Drawing.Point(4, 22)
        Me.Parameters.Name = "Parameters"
        Me.Parameters.Padding = New System.Windows.Forms.Padding(3)
        Me.Parameters.Size = New System.Drawing.Size(852, 631)
        Me.Parameters.TabIndex = 1
        Me.Parameters.Text = "Parameter"
        Me.Parameters.UseVisualStyleBackColor = True
        '
        'GrpBxParasFile
        '
        Me.GrpBxParasFile.Controls.Add(Me.BtnSave)
        Me.GrpBxParasFile.Controls.Add(Me.BtnLoad)
        Me.GrpBxParasFile.Location = New System.Drawing.Point(577, 557)
        Me.GrpBxParasFile.Name = "GrpBxParasFile"
        Me.GrpBxParasFile.Size = New System.Drawing.Size(267, 46)
        Me.GrpBxParasFile.TabIndex = 16
        Me.GrpBxParasFile.TabStop = False
        Me.GrpBxParasFile.Text = "Projektdaten"
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(147, 15)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(114, 25)
        Me.BtnSave.TabIndex = 15
        Me.BtnSave.Text = "Save"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnLoad
        '
        Me.BtnLoad.Location = New System.Drawing.Point(5, 15)
        Me.BtnLoad.Name = "BtnLoad"
        Me.BtnLoad.Size = New System.Drawing.Size(114, 25)
        Me.BtnLoad.TabIndex = 14
        Me.BtnLoad.Text = "Load"
        Me.BtnLoad.UseVisualStyleBackColor = True
        '
        'GrpBxParaTool
        '
        Me.GrpBxParaTool.Controls.Add(Me.BtnValidateParas)
        Me.GrpBxParaTool.Controls.Add(Me.BtnSetDefaultParas)
        Me.GrpBxParaTool.Location = New System.Drawing.Point(285, 557)
        Me.GrpBxParaTool.Name = "GrpBxParaTool"
        Me.GrpBxParaTool.Size = New System.Drawing.Size(267, 46)
        Me.GrpBxParaTool.TabIndex = 15
        Me.GrpBxParaTool.TabStop = False
        '
        'BtnValidateParas
        '
        Me.BtnValidateParas.Location = New System.Drawing.Point(147, 15)
        Me.BtnValidateParas.Name = "BtnValidateParas"
        Me.BtnValidateParas.Size = New System.Drawing.Size(114, 25)
        Me.BtnValidateParas.TabIndex = 12
        Me.BtnValidateParas.Text = "Prüfung Paras"
        Me.BtnValidateParas.UseVisualStyleBackColor = True
        '
        'BtnSetDefaultParas
        '
        Me.BtnSetDefaultParas.Location = New System.Drawing.Point(5, 15)
        Me.BtnSetDefaultParas.Name = "BtnSetDefaultParas"
        Me.BtnSetDefaultParas.Size = New System.Drawing.Size(114, 25)
        Me.BtnSetDefaultParas.TabIndex = 11
        Me.BtnSetDefaultParas.Text = "Standard Paras"
        Me.BtnSetDefaultParas.UseVisualStyleBackColor = True
        '
        'GrpBxParasDev
        '
        Me.GrpBxParasDev.Controls.Add(Me.BtnParasRead)
        Me.GrpBxParasDev.Controls.Add(Me.BtnParasWrite)
        Me.GrpBxParasDev.Location = New System.Drawing.Point(3, 557)
        Me.GrpBxParasDev.Name = "GrpBxParasDev"
        Me.GrpBxParasDev.Size = New System.Drawing.Size(267, 46)
        Me.GrpBxParasDev.TabIndex = 14
        Me.GrpBxParasDev.TabStop = False
        Me.GrpBxParasDev.Text = "Gerät"
        '
        'BtnParasRead
        '
        Me.BtnParasRead.Location = New System.Drawing.Point(5, 15)
        Me.BtnParasRead.Name = "BtnParasRead"
        Me.BtnParasRead.Size = New System.Drawing.Size(114, 25)
        Me.BtnParasRead.TabIndex = 9
        Me.BtnParasRead.Text = "Auslesen"
        Me.BtnParasRead.UseVisualStyleBackColor = True
        '
        'BtnParasWrite
        '
        Me.BtnParasWrite.Location = New System.Drawing.Point(147, 15)
        Me.BtnParasWrite.Name = "BtnParasWrite"
        Me.BtnParasWrite.Size = New System.Drawing.Size(114, 25)
        Me.BtnParasWrite.TabIndex = 10
        Me.BtnParasWrite.Text = "Eintragen"
        Me.BtnParasWrite.UseVisualStyleBackColor = True
        '
        'ProgBarParas
        '
        Me.ProgBarParas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgBarParas.Location = New System.Drawing.Point(3, 606)
        Me.ProgBarParas.Name = "ProgBarParas"
        Me.ProgBarParas.Size = New System.Drawing.Size(846, 22)
        Me.ProgBarParas.TabIndex = 10
        Me.ProgBarParas.Visible = False
        '
        'TCParameter
        '
        Me.TCParameter.Controls.Add(Me.TbPgBrenner)
        Me.TCParameter.Controls.Add(Me.TbPgLimits)
        Me.TCParameter.Controls.Add(Me.TbPgAir)
        Me.TCParameter.Controls.Add(Me.TbPgTC)
        Me.TCParameter.Controls.Add(Me.TbPgCommon)
        Me.TCParameter.Controls.Add(Me.TbPgExtras)
        Me.TCParameter.Controls.Add(Me.TbPgBusmodul)
        Me.TCParameter.Dock = System.Windows.Forms.DockStyle.Top
        Me.TCParameter.ItemSize = New System.Drawing.Size(75, 18)
        Me.TCParameter.Location = New System.Drawing.Point(3, 3)
        Me.TCParameter.Name = "TCParameter"
        Me.TCParameter.SelectedIndex = 0
        Me.TCParameter.Size = New System.Drawing.Size(846, 552)
        Me.TCParameter.TabIndex = 1
        '
        'TbPgBrenner
        '
        Me.TbPgBrenner.Controls.Add(Me.GroupBox14)
        Me.TbPgBrenner.Controls.Add(Me.GroupBox13)
        Me.TbPgBrenner.Controls.Add(Me.GroupBox12)
        Me.TbPgBrenner.Controls.Add(Me.GroupBox11)
        Me.TbPgBrenner.Location = New System.Drawing.Point(4, 22)
        Me.TbPgBrenner.Name = "TbPgBrenner"
        Me.TbPgBrenner.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgBrenner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TbPgBrenner.Size = New System.Drawing.Size(838, 526)
        Me.TbPgBrenner.TabIndex = 1
        Me.TbPgBrenner.Text = "Brenner"
        Me.TbPgBrenner.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.CbBxP03)
        Me.GroupBox14.Controls.Add(Me.Lbl03)
        Me.GroupBox14.Controls.Add(Me.LblP03)
        Me.GroupBox14.Controls.Add(Me.Lbl08)
        Me.GroupBox14.Controls.Add(Me.CbBxP08)
        Me.GroupBox14.Controls.Add(Me.LblP08)
        Me.GroupBox14.Controls.Add(Me.cbbxP96)
        Me.GroupBox14.Controls.Add(Me.CbbxP94)
        Me.GroupBox14.Controls.Add(Me.Lbl97)
        Me.GroupBox14.Controls.Add(Me.Lbl96)
        Me.GroupBox14.Controls.Add(Me.Lbl95)
        Me.GroupBox14.Controls.Add(Me.Lbl94)
        Me.GroupBox14.Controls.Add(Me.Lbl07)
        Me.GroupBox14.Controls.Add(Me.CbbxP07)
        Me.GroupBox14.Controls.Add(Me.LblP07)
        Me.GroupBox14.Controls.Add(Me.LblP94)
        Me.GroupBox14.Controls.Add(Me.TxtBxP97)
        Me.GroupBox14.Controls.Add(Me.LblP95)
        Me.GroupBox14.Controls.Add(Me.LblP97)
        Me.GroupBox14.Controls.Add(Me.TxtBxP94)
        Me.GroupBox14.Controls.Add(Me.TxtBxP96)
        Me.GroupBox14.Controls.Add(Me.TxtBxP95)
        Me.GroupBox14.Controls.Add(Me.LblP96)
        Me.GroupBox14.Location = New System.Drawing.Point(3, 178)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(829, 125)
        Me.GroupBox14.TabIndex = 2
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Verhalten im Anlauf"
        '
        'CbBxP03
        '
        Me.CbBxP03.FormattingEnabled = True
        Me.CbBxP03.Items.AddRange(New Object() {"1", "2", "3"})
        Me.CbBxP03.Location = New System.Drawing.Point(141, 102)
        Me.CbBxP03.Name = "CbBxP03"
        Me.CbBxP03.Size = New System.Drawing.Size(309, 21)
        Me.CbBxP03.TabIndex = 92
        Me.CbBxP03.Visible = False
        '
        'Lbl03
        '
        Me.Lbl03.AutoSize = True
        Me.Lbl03.Location = New System.Drawing.Point(90, 104)
        Me.Lbl03.Name = "Lbl03"
        Me.Lbl03.Size = New System.Drawing.Size(26, 13)
        Me.Lbl03.TabIndex = 91
        Me.Lbl03.Text = "P03"
        Me.Lbl03.Visible = False
        '
        'LblP03
        '
        Me.LblP03.AutoSize = True
        Me.LblP03.Location = New System.Drawing.Point(476, 104)
        Me.LblP03.Name = "LblP03"
        Me.LblP03.Size = New System.Drawing.Size(91, 13)
        Me.LblP03.TabIndex = 90
        Me.LblP03.Text = "Fremdlichtprüfung"
        Me.LblP03.Visible = False
        '
        'Lbl08
        '
        Me.Lbl08.AutoSize = True
        Me.Lbl08.Location = New System.Drawing.Point(436, 24)
        Me.Lbl08.Name = "Lbl08"
        Me.Lbl08.Size = New System.Drawing.Size(26, 13)
        Me.Lbl08.TabIndex = 88
        Me.Lbl08.Text = "P08"
        '
        'CbBxP08
        '
        Me.CbBxP08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxP08.FormattingEnabled = True
        Me.CbBxP08.Items.AddRange(New Object() {"1", "2", "3"})
        Me.CbBxP08.Location = New System.Drawing.Point(487, 18)
        Me.CbBxP08.Name = "CbBxP08"
        Me.CbBxP08.Size = New System.Drawing.Size(106, 21)
        Me.CbBxP08.TabIndex = 3
        '
        'LblP08
        '
        Me.LblP08.AutoSize = True
        Me.LblP08.Location = New System.Drawing.Point(620, 29)
        Me.LblP08.Name = "LblP08"
        Me.LblP08.Size = New System.Drawing.Size(130, 13)
        Me.LblP08.TabIndex = 87
        Me.LblP08.Text = "Anlaufversuche Brenner 2"
        '
        'cbbxP96
        '
        Me.cbbxP96.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbxP96.FormattingEnabled = True
        Me.cbbxP96.Items.AddRange(New Object() {"2", "3", "5", "10"})
        Me.cbbxP96.Location = New System.Drawing.Point(487, 48)
        Me.cbbxP96.Name = "cbbxP96"
        Me.cbbxP96.Size = New System.Drawing.Size(106, 21)
        Me.cbbxP96.TabIndex = 4
        '
        'CbbxP94
        '
        Me.CbbxP94.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP94.FormattingEnabled = True
        Me.CbbxP94.Items.AddRange(New Object() {"2", "3", "5", "10"})
        Me.CbbxP94.Location = New System.Drawing.Point(57, 48)
        Me.CbbxP94.Name = "CbbxP94"
        Me.CbbxP94.Size = New System.Drawing.Size(106, 21)
        Me.CbbxP94.TabIndex = 1
        '
        'Lbl97
        '
        Me.Lbl97.AutoSize = True
        Me.Lbl97.Location = New System.Drawing.Point(436, 78)
        Me.Lbl97.Name = "Lbl97"
        Me.Lbl97.Size = New System.Drawing.Size(26, 13)
        Me.Lbl97.TabIndex = 85
        Me.Lbl97.Text = "P97"
        '
        'Lbl96
        '
        Me.Lbl96.AutoSize = True
        Me.Lbl96.Location = New System.Drawing.Point(436, 51)
        Me.Lbl96.Name = "Lbl96"
        Me.Lbl96.Size = New System.Drawing.Size(26, 13)
        Me.Lbl96.TabIndex = 84
        Me.Lbl96.Text = "P96"
        '
        'Lbl95
        '
        Me.Lbl95.AutoSize = True
        Me.Lbl95.Location = New System.Drawing.Point(6, 77)
        Me.Lbl95.Name = "Lbl95"
        Me.Lbl95.Size = New System.Drawing.Size(26, 13)
        Me.Lbl95.TabIndex = 83
        Me.Lbl95.Text = "P95"
        '
        'Lbl94
        '
        Me.Lbl94.AutoSize = True
        Me.Lbl94.Location = New System.Drawing.Point(6, 50)
        Me.Lbl94.Name = "Lbl94"
        Me.Lbl94.Size = New System.Drawing.Size(26, 13)
        Me.Lbl94.TabIndex = 82
        Me.Lbl94.Text = "P94"
        '
        'Lbl07
        '
        Me.Lbl07.AutoSize = True
        Me.Lbl07.Location = New System.Drawing.Point(7, 24)
        Me.Lbl07.Name = "Lbl07"
        Me.Lbl07.Size = New System.Drawing.Size(26, 13)
        Me.Lbl07.TabIndex = 80
        Me.Lbl07.Text = "P07"
        '
        'CbbxP07
        '
        Me.CbbxP07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP07.FormattingEnabled = True
        Me.CbbxP07.Items.AddRange(New Object() {"1", "2", "3"})
        Me.CbbxP07.Location = New System.Drawing.Point(57, 18)
        Me.CbbxP07.Name = "CbbxP07"
        Me.CbbxP07.Size = New System.Drawing.Size(106, 21)
        Me.CbbxP07.TabIndex = 0
        '
        'LblP07
        '
        Me.LblP07.AutoSize = True
        Me.LblP07.Location = New System.Drawing.Point(191, 29)
        Me.LblP07.Name = "LblP07"
        Me.LblP07.Size = New System.Drawing.Size(130, 13)
        Me.LblP07.TabIndex = 13
        Me.LblP07.Text = "Anlaufversuche Brenner 1"
        '
        'LblP94
        '
        Me.LblP94.AutoSize = True
        Me.LblP94.Location = New System.Drawing.Point(191, 54)
        Me.LblP94.Name = "LblP94"
        Me.LblP94.Size = New System.Drawing.Size(92, 13)
        Me.LblP94.TabIndex = 15
        Me.LblP94.Text = "s Sicherheitszeit 1"
        '
        'TxtBxP97
        '
        Me.TxtBxP97.Location = New System.Drawing.Point(487, 74)
        Me.TxtBxP97.Name = "TxtBxP97"
        Me.TxtBxP97.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP97.TabIndex = 5
        '
        'LblP95
        '
        Me.LblP95.AutoSize = True
        Me.LblP95.Location = New System.Drawing.Point(191, 81)
        Me.LblP95.Name = "LblP95"
        Me.LblP95.Size = New System.Drawing.Size(126, 13)
        Me.LblP95.TabIndex = 17
        Me.LblP95.Text = "s Flammenstabilisierung 1"
        '
        'LblP97
        '
        Me.LblP97.AutoSize = True
        Me.LblP97.Location = New System.Drawing.Point(620, 81)
        Me.LblP97.Name = "LblP97"
        Me.LblP97.Size = New System.Drawing.Size(126, 13)
        Me.LblP97.TabIndex = 25
        Me.LblP97.Text = "s Flammenstabilisierung 2"
        '
        'TxtBxP94
        '
        Me.TxtBxP94.Location = New System.Drawing.Point(294, 52)
        Me.TxtBxP94.Name = "TxtBxP94"
        Me.TxtBxP94.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP94.TabIndex = 6
        Me.TxtBxP94.Visible = False
        '
        'TxtBxP96
        '
        Me.TxtBxP96.Location = New System.Drawing.Point(748, 47)
        Me.TxtBxP96.Name = "TxtBxP96"
        Me.TxtBxP96.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP96.TabIndex = 7
        Me.TxtBxP96.Visible = False
        '
        'TxtBxP95
        '
        Me.TxtBxP95.Location = New System.Drawing.Point(57, 75)
        Me.TxtBxP95.Name = "TxtBxP95"
        Me.TxtBxP95.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP95.TabIndex = 2
        '
        'LblP96
        '
        Me.LblP96.AutoSize = True
        Me.LblP96.Location = New System.Drawing.Point(620, 55)
        Me.LblP96.Name = "LblP96"
        Me.LblP96.Size = New System.Drawing.Size(92, 13)
        Me.LblP96.TabIndex = 21
        Me.LblP96.Text = "s Sicherheitszeit 2"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.cbbxP09)
        Me.GroupBox13.Controls.Add(Me.CbbxP06)
        Me.GroupBox13.Controls.Add(Me.CbbxP06_dyn)
        Me.GroupBox13.Controls.Add(Me.Lbl06)
        Me.GroupBox13.Controls.Add(Me.LblP06)
        Me.GroupBox13.Controls.Add(Me.TxtBxP09)
        Me.GroupBox13.Controls.Add(Me.Lbl19)
        Me.GroupBox13.Controls.Add(Me.Lbl09)
        Me.GroupBox13.Controls.Add(Me.cbbxP09_dyn)
        Me.GroupBox13.Controls.Add(Me.LblP09)
        Me.GroupBox13.Controls.Add(Me.CbbxP19)
        Me.GroupBox13.Controls.Add(Me.LblP19)
        Me.GroupBox13.Location = New System.Drawing.Point(3, 309)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(829, 101)
        Me.GroupBox13.TabIndex = 3
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Verhalten im Betrieb"
        '
        'cbbxP09
        '
        Me.cbbxP09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbxP09.FormattingEnabled = True
        Me.cbbxP09.Items.AddRange(New Object() {"(0) Aus", "(1) Brenner 1", "(2) Brenner 2", "(3) Brenner 1 & 2", "(4) Brenner 1 max. 5 in 15 Min. ", "(5) Brenner 2 max. 5 in 15 Min. ", "(6) Brenner 1 & 2 max. 5 in 15 Min. "})
        Me.cbbxP09.Location = New System.Drawing.Point(668, 46)
        Me.cbbxP09.Name = "cbbxP09"
        Me.cbbxP09.Size = New System.Drawing.Size(186, 21)
        Me.cbbxP09.TabIndex = 97
        Me.cbbxP09.Visible = False
        '
        'CbbxP06
        '
        Me.CbbxP06.FormattingEnabled = True
        Me.CbbxP06.Items.AddRange(New Object() {"(0) Aus", "(1) frei", "(2) Betrieb intermitterend UVS", "(3) Dauerbetrieb Ionisation/UVD", "(4) frei", "(5) Menox"})
        Me.CbbxP06.Location = New System.Drawing.Point(668, 20)
        Me.CbbxP06.Name = "CbbxP06"
        Me.CbbxP06.Size = New System.Drawing.Size(183, 21)
        Me.CbbxP06.TabIndex = 96
        Me.CbbxP06.Visible = False
        '
        'CbbxP06_dyn
        '
        Me.CbbxP06_dyn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP06_dyn.FormattingEnabled = True
        Me.CbbxP06_dyn.Location = New System.Drawing.Point(58, 16)
        Me.CbbxP06_dyn.Name = "CbbxP06_dyn"
        Me.CbbxP06_dyn.Size = New System.Drawing.Size(307, 21)
        Me.CbbxP06_dyn.TabIndex = 0
        '
        'Lbl06
        '
        Me.Lbl06.AutoSize = True
        Me.Lbl06.Location = New System.Drawing.Point(7, 18)
        Me.Lbl06.Name = "Lbl06"
        Me.Lbl06.Size = New System.Drawing.Size(26, 13)
        Me.Lbl06.TabIndex = 94
        Me.Lbl06.Text = "P06"
        '
        'LblP06
        '
        Me.LblP06.AutoSize = True
        Me.LblP06.Location = New System.Drawing.Point(391, 22)
        Me.LblP06.Name = "LblP06"
        Me.LblP06.Size = New System.Drawing.Size(115, 13)
        Me.LblP06.TabIndex = 93
        Me.LblP06.Text = "Hochtemperaturbetrieb"
        '
        'TxtBxP09
        '
        Me.TxtBxP09.Location = New System.Drawing.Point(511, 46)
        Me.TxtBxP09.Name = "TxtBxP09"
        Me.TxtBxP09.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP09.TabIndex = 82
        Me.TxtBxP09.Visible = False
        '
        'Lbl19
        '
        Me.Lbl19.AutoSize = True
        Me.Lbl19.Location = New System.Drawing.Point(7, 71)
        Me.Lbl19.Name = "Lbl19"
        Me.Lbl19.Size = New System.Drawing.Size(26, 13)
        Me.Lbl19.TabIndex = 81
        Me.Lbl19.Text = "P19"
        '
        'Lbl09
        '
        Me.Lbl09.AutoSize = True
        Me.Lbl09.Location = New System.Drawing.Point(7, 44)
        Me.Lbl09.Name = "Lbl09"
        Me.Lbl09.Size = New System.Drawing.Size(26, 13)
        Me.Lbl09.TabIndex = 80
        Me.Lbl09.Text = "P09"
        '
        'cbbxP09_dyn
        '
        Me.cbbxP09_dyn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbxP09_dyn.FormattingEnabled = True
        Me.cbbxP09_dyn.Items.AddRange(New Object() {"(0) Aus", "(1) Brenner 1", "(2) Brenner 2", "(3) Brenner 1 & 2", "(4) Brenner 1 max. 5 in 15 Min. ", "(5) Brenner 2 max. 5 in 15 Min. ", "(6) Brenner 1 & 2 max. 5 in 15 Min. "})
        Me.cbbxP09_dyn.Location = New System.Drawing.Point(58, 42)
        Me.cbbxP09_dyn.Name = "cbbxP09_dyn"
        Me.cbbxP09_dyn.Size = New System.Drawing.Size(308, 21)
        Me.cbbxP09_dyn.TabIndex = 1
        '
        'LblP09
        '
        Me.LblP09.AutoSize = True
        Me.LblP09.Location = New System.Drawing.Point(391, 50)
        Me.LblP09.Name = "LblP09"
        Me.LblP09.Size = New System.Drawing.Size(70, 13)
        Me.LblP09.TabIndex = 23
        Me.LblP09.Text = "Wiederanlauf"
        '
        'CbbxP19
        '
        Me.CbbxP19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbxP19.FormattingEnabled = True
        Me.CbbxP19.Items.AddRange(New Object() {"1", "2"})
        Me.CbbxP19.Location = New System.Drawing.Point(58, 68)
        Me.CbbxP19.Name = "CbbxP19"
        Me.CbbxP19.Size = New System.Drawing.Size(308, 21)
        Me.CbbxP19.TabIndex = 2
        '
        'LblP19
        '
        Me.LblP19.AutoSize = True
        Me.LblP19.Location = New System.Drawing.Point(391, 76)
        Me.LblP19.Name = "LblP19"
        Me.LblP19.Size = New System.Drawing.Size(119, 13)
        Me.LblP19.TabIndex = 28
        Me.LblP19.Text = "s Sicherheitszeit Betrieb"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Lbl02)
        Me.GroupBox12.Controls.Add(Me.TxtBxP02)
        Me.GroupBox12.Controls.Add(Me.LblP02)
        Me.GroupBox12.Controls.Add(Me.CbbxP04)
        Me.GroupBox12.Controls.Add(Me.Lbl01)
        Me.GroupBox12.Controls.Add(Me.Lbl04)
        Me.GroupBox12.Controls.Add(Me.TxtBxP01)
        Me.GroupBox12.Controls.Add(Me.CbbxP04_dyn)
        Me.GroupBox12.Controls.Add(Me.LblP04)
        Me.GroupBox12.Controls.Add(Me.LblP01)
        Me.GroupBox12.Location = New System.Drawing.Point(3, 92)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(829, 80)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Flammenüberwachung"
        '
        'Lbl02
        '
        Me.Lbl02.AutoSize = True
        Me.Lbl02.Location = New System.Drawing.Point(434, 51)
        Me.Lbl02.Name = "Lbl02"
        Me.Lbl02.Size = New System.Drawing.Size(26, 13)
        Me.Lbl02.TabIndex = 85
        Me.Lbl02.Text = "P02"
        '
        'TxtBxP02
        '
        Me.TxtBxP02.Location = New System.Drawing.Point(486, 48)
        Me.TxtBxP02.Name = "TxtBxP02"
        Me.TxtBxP02.Size = New System.Drawing.Size(106, 20)
        Me.TxtBxP02.TabIndex = 2
        '
        'LblP02
        '
        Me.LblP02.AutoSize = True
        Me.LblP02.Location = New System.Drawing.Point(617, 55)
        Me.LblP02.Name = "LblP02"
        Me.LblP02.Size = New System.Drawing.Size(114, 13)
        Me.LblP02.TabIndex = 84
        Me.LblP02.Text = "µA Abschaltschwelle 2"
        '
        'CbbxP04
        '
        Me.CbbxP04.FormattingEnabled = True
        Me.CbbxP04.Items.AddRange(New Object() {"(0) Ionisation ", "(1) UVS", "(2) UVD", "(3) Ionisation 1 und UVS 2", "(4) Ionisation 1 und UVD 2", "(5) UVS 1 und Ionisation 2", "(6) UVS 1 und UVD 2", "(7) UVD 1 und Ionisation 2", "(8) UVD 1 und UVS 2"})
        Me.CbbxP04.Location = New System.Drawing.Point(669, 18)
        Me.CbbxP04.Name = "CbbxP04"
        Me.CbbxP04.Size = New System.Drawing.Size(183, 21)
        Me.CbbxP04.TabIndex = 82
        Me.CbbxP04.Visible = False
        '
        'Lbl01
        '
        Me.Lbl01.AutoSize = True
        Me.Lbl01.Location = New System.Drawing.Point(7, 48)
        Me.Lbl01.Name = "Lbl01"
        Me.Lbl01.Size = New System.Drawing.Size(26, 13)
        Me.Lbl01.TabIndex = 81
        Me.Lbl01.Text = "P01"
    End Sub

End Class
