Imports TalriZo

Partial Public Class frmDeviceIC40
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.grpBxIOLimits.Controls.Add(Me.lblLimitRelay)
        Me.grpBxIOLimits.Controls.Add(Me.txtBxLimitDirection)
        Me.grpBxIOLimits.Controls.Add(Me.txtBxLimitFullCycle)
        Me.grpBxIOLimits.Controls.Add(Me.txtBxLimitRelay)
        Me.grpBxIOLimits.Location = New System.Drawing.Point(412, 315)
        Me.grpBxIOLimits.Name = "grpBxIOLimits"
        Me.grpBxIOLimits.Size = New System.Drawing.Size(428, 135)
        Me.grpBxIOLimits.TabIndex = 3
        Me.grpBxIOLimits.TabStop = False
        Me.grpBxIOLimits.Text = "Limit Wartungshinweis"
        '
        'lblLimitFullCycle
        '
        Me.lblLimitFullCycle.AutoSize = True
        Me.lblLimitFullCycle.Location = New System.Drawing.Point(125, 75)
        Me.lblLimitFullCycle.Name = "lblLimitFullCycle"
        Me.lblLimitFullCycle.Size = New System.Drawing.Size(89, BlockArrangeEdit)
        Me.lblLimitFullCycle.TabIndex = 5
        Me.lblLimitFullCycle.Text = "Anzahl Vollzyklen"
        '
        'lblLimitRelay
        '
        Me.lblLimitRelay.AutoSize = True
        Me.lblLimitRelay.Location = New System.Drawing.Point(125, 23)
        Me.lblLimitRelay.Name = "lblLimitRelay"
        Me.lblLimitRelay.Size = New System.Drawing.Size(129, BlockArrangeEdit)
        Me.lblLimitRelay.TabIndex = 3
        Me.lblLimitRelay.Text = "Anzahl Relaisschaltungen"
        '
        'txtBxLimitDirection
        '
        Me.txtBxLimitDirection.Location = New System.Drawing.Point(19, 46)
        Me.txtBxLimitDirection.Name = "txtBxLimitDirection"
        Me.txtBxLimitDirection.Size = New System.Drawing.Size(100, 20)
        Me.txtBxLimitDirection.TabIndex = 2
        '
        'txtBxLimitFullCycle
        '
        Me.txtBxLimitFullCycle.Location = New System.Drawing.Point(19, 72)
        Me.txtBxLimitFullCycle.Name = "txtBxLimitFullCycle"
        Me.txtBxLimitFullCycle.Size = New System.Drawing.Size(100, 20)
        Me.txtBxLimitFullCycle.TabIndex = 1
        '
        'txtBxLimitRelay
        '
        Me.txtBxLimitRelay.Location = New System.Drawing.Point(19, 20)
        Me.txtBxLimitRelay.Name = "txtBxLimitRelay"
        Me.txtBxLimitRelay.Size = New System.Drawing.Size(100, 20)
        Me.txtBxLimitRelay.TabIndex = 0
        '
        'Inputs Analog AI
        '
        Me.grpBxIOAIn.Controls.Add(Me.btnIOHystereseUp)
        Me.grpBxIOAIn.Controls.Add(Me.btnIOHystereseDown)
        Me.grpBxIOAIn.Controls.Add(Me.txtBxIOHysterese)
        Me.grpBxIOAIn.Controls.Add(Me.btnIOFilterUp)
        Me.grpBxIOAIn.Controls.Add(Me.btnIOFilterDown)
        Me.grpBxIOAIn.Controls.Add(Me.txtBxIOFilter)
        Me.grpBxIOAIn.Controls.Add(Me.lblIOHysterese)
        Me.grpBxIOAIn.Controls.Add(Me.lblIOFilter)
        Me.grpBxIOAIn.Location = New System.Drawing.Point(570, 3)
        Me.grpBxIOAIn.Name = "grpBxIOAIn"
        Me.grpBxIOAIn.Size = New System.Drawing.Size(428, 149)
        Me.grpBxIOAIn.TabIndex = 0
        Me.grpBxIOAIn.TabStop = False
        Me.grpBxIOAIn.Text = "Analogeingang AI (4-20mA)"
        '
        'btnIOHystereseUp
        '
        Me.btnIOHystereseUp.Location = New System.Drawing.Point(119, 58)
        Me.btnIOHystereseUp.Name = "btnIOHystereseUp"
        Me.btnIOHystereseUp.Size = New System.Drawing.Size(32, 23)
        Me.btnIOHystereseUp.TabIndex = 113
        Me.btnIOHystereseUp.Text = ">"
        Me.btnIOHystereseUp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnIOHystereseUp.UseVisualStyleBackColor = True
        '
        'btnIOHystereseDown
        '
        Me.btnIOHystereseDown.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnIOHystereseDown.Location = New System.Drawing.Point(15, 58)
        Me.btnIOHystereseDown.Name = "btnIOHystereseDown"
        Me.btnIOHystereseDown.Size = New System.Drawing.Size(32, 23)
        Me.btnIOHystereseDown.TabIndex = 112
        Me.btnIOHystereseDown.Text = "<"
        Me.btnIOHystereseDown.UseVisualStyleBackColor = True
        '
        'txtBxIOHysterese
        '
        Me.txtBxIOHysterese.BackColor = System.Drawing.Color.White
        Me.txtBxIOHysterese.Location = New System.Drawing.Point(53, 60)
        Me.txtBxIOHysterese.Name = "txtBxIOHysterese"
        Me.txtBxIOHysterese.Size = New System.Drawing.Size(60, 20)
        Me.txtBxIOHysterese.TabIndex = 111
        Me.txtBxIOHysterese.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnIOFilterUp
        '
        Me.btnIOFilterUp.Location = New System.Drawing.Point(119, 31)
        Me.btnIOFilterUp.Name = "btnIOFilterUp"
        Me.btnIOFilterUp.Size = New System.Drawing.Size(32, 23)
        Me.btnIOFilterUp.TabIndex = 110
        Me.btnIOFilterUp.Text = ">"
        Me.btnIOFilterUp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnIOFilterUp.UseVisualStyleBackColor = True
        '
        'btnIOFilterDown
        '
        Me.btnIOFilterDown.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnIOFilterDown.Location = New System.Drawing.Point(15, 31)
        Me.btnIOFilterDown.Name = "btnIOFilterDown"
        Me.btnIOFilterDown.Size = New System.Drawing.Size(32, 23)
        Me.btnIOFilterDown.TabIndex = 109
        Me.btnIOFilterDown.Text = "<"
        Me.btnIOFilterDown.UseVisualStyleBackColor = True
        '
        'txtBxIOFilter
        '
        Me.txtBxIOFilter.BackColor = System.Drawing.Color.White
        Me.txtBxIOFilter.Location = New System.Drawing.Point(53, 33)
        Me.txtBxIOFilter.Name = "txtBxIOFilter"
        Me.txtBxIOFilter.Size = New System.Drawing.Size(60, 20)
        Me.txtBxIOFilter.TabIndex = 108
        Me.txtBxIOFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIOHysterese
        '
        Me.lblIOHysterese.AutoSize = True
        Me.lblIOHysterese.Location = New System.Drawing.Point(181, 63)
        Me.lblIOHysterese.Name = "lblIOHysterese"
        Me.lblIOHysterese.Size = New System.Drawing.Size(54, BlockArrangeEdit)
        Me.lblIOHysterese.TabIndex = 6
        Me.lblIOHysterese.Text = "Hysterese"
        '
        'lblIOFilter
        '
        Me.lblIOFilter.AutoSize = True
        Me.lblIOFilter.Location = New System.Drawing.Point(181, 39)
        Me.lblIOFilter.Name = "lblIOFilter"
        Me.lblIOFilter.Size = New System.Drawing.Size(47, BlockArrangeEdit)
        Me.lblIOFilter.TabIndex = 3
        Me.lblIOFilter.Text = "Filterung"
        '
        'grpBxIOWarnings
        '
        Me.grpBxIOWarnings.Controls.Add(Me.ckBxIOAI)
        Me.grpBxIOWarnings.Controls.Add(Me.ckBxIOmaintenance)
        Me.grpBxIOWarnings.Controls.Add(Me.ckBxIOPosTempErr)
        Me.grpBxIOWarnings.Controls.Add(Me.ckBxIOPosErr)
        Me.grpBxIOWarnings.Location = New System.Drawing.Point(4, 313)
        Me.grpBxIOWarnings.Name = "grpBxIOWarnings"
        Me.grpBxIOWarnings.Size = New System.Drawing.Size(409, 149)
        Me.grpBxIOWarnings.TabIndex = 2
        Me.grpBxIOWarnings.TabStop = False
        Me.grpBxIOWarnings.Text = "Anzeige Warnungen"
        '
        'ckBxIOAI
        '
        Me.ckBxIOAI.AutoSize = True
        Me.ckBxIOAI.Location = New System.Drawing.Point(7, 89)
        Me.ckBxIOAI.Name = "ckBxIOAI"
        Me.ckBxIOAI.Size = New System.Drawing.Size(143, 17)
        Me.ckBxIOAI.TabIndex = 3
        Me.ckBxIOAI.Text = "Analogeingang AI < 3mA"
        Me.ckBxIOAI.UseVisualStyleBackColor = True
        '
        'ckBxIOmaintenance
        '
        Me.ckBxIOmaintenance.AutoSize = True
        Me.ckBxIOmaintenance.Location = New System.Drawing.Point(7, 66)
        Me.ckBxIOmaintenance.Name = "ckBxIOmaintenance"
        Me.ckBxIOmaintenance.Size = New System.Drawing.Size(107, 17)
        Me.ckBxIOmaintenance.TabIndex = 2
        Me.ckBxIOmaintenance.Text = "Wartungshinweis"
        Me.ckBxIOmaintenance.UseVisualStyleBackColor = True
        '
        'ckBxIOPosTempErr
        '
        Me.ckBxIOPosTempErr.AutoSize = True
        Me.ckBxIOPosTempErr.Location = New System.Drawing.Point(7, 43)
        Me.ckBxIOPosTempErr.Name = "ckBxIOPosTempErr"
        Me.ckBxIOPosTempErr.Size = New System.Drawing.Size(157, 17)
        Me.ckBxIOPosTempErr.TabIndex = 1
        Me.ckBxIOPosTempErr.Text = "Interne Temperatur zu hoch"
        Me.ckBxIOPosTempErr.UseVisualStyleBackColor = True
        '
        'ckBxIOPosErr
        '
        Me.ckBxIOPosErr.AutoSize = True
        Me.ckBxIOPosErr.Location = New System.Drawing.Point(7, 20)
        Me.ckBxIOPosErr.Name = "ckBxIOPosErr"
        Me.ckBxIOPosErr.Size = New System.Drawing.Size(100, 17)
        Me.ckBxIOPosErr.TabIndex = 0
        Me.ckBxIOPosErr.Text = "Positionierfehler"
        Me.ckBxIOPosErr.UseVisualStyleBackColor = True
        '
        'grpBxIORelRO1
        '
        Me.grpBxIORelRO1.Controls.Add(Me.lblIORO1Max)
        Me.grpBxIORelRO1.Controls.Add(Me.lblIORO1Min)
        Me.grpBxIORelRO1.Controls.Add(Me.txtBxIORO1Max)
        Me.grpBxIORelRO1.Controls.Add(Me.txtBxIORO1Min)
        Me.grpBxIORelRO1.Controls.Add(Me.cbBxIORO1Comp)
        Me.grpBxIORelRO1.Controls.Add(Me.lblIORO1Comp)
        Me.grpBxIORelRO1.Controls.Add(Me.cbBxIORO1SwitchingPoint)
        Me.grpBxIORelRO1.Controls.Add(Me.lblIORO1schwitchPoint)
        Me.grpBxIORelRO1.Location = New System.Drawing.Point(4, 159)
        Me.grpBxIORelRO1.Name = "grpBxIORelRO1"
        Me.grpBxIORelRO1.Size = New System.Drawing.Size(348, 149)
        Me.grpBxIORelRO1.TabIndex = 2
        Me.grpBxIORelRO1.TabStop = False
        Me.grpBxIORelRO1.Text = "Ausgangssignal Relais RO1"
        '
        'lblIORO1Max
        '
        Me.lblIORO1Max.AutoSize = True
        Me.lblIORO1Max.Location = New System.Drawing.Point(96, 106)
        Me.lblIORO1Max.Name = "lblIORO1Max"
        Me.lblIORO1Max.Size = New System.Drawing.Size(51, BlockArrangeEdit)
        Me.lblIORO1Max.TabIndex = 16
        Me.lblIORO1Max.Text = "Maximum"
        '
        'lblIORO1Min
        '
        Me.lblIORO1Min.AutoSize = True
        Me.lblIORO1Min.Location = New System.Drawing.Point(96, 80)
        Me.lblIORO1Min.Name = "lblIORO1Min"
        Me.lblIORO1Min.Size = New System.Drawing.Size(48, BlockArrangeEdit)
        Me.lblIORO1Min.TabIndex = 15
        Me.lblIORO1Min.Text = "Minimum"
        '
        'txtBxIORO1Max
        '
        Me.txtBxIORO1Max.Location = New System.Drawing.Point(StreamTimeCnt, 103)
        Me.txtBxIORO1Max.Name = "txtBxIORO1Max"
        Me.txtBxIORO1Max.Size = New System.Drawing.Size(78, 20)
        Me.txtBxIORO1Max.TabIndex = 14
        '
        'txtBxIORO1Min
        '
        Me.txtBxIORO1Min.Location = New System.Drawing.Point(StreamTimeCnt, 77)
        Me.txtBxIORO1Min.Name = "txtBxIORO1Min"
        Me.txtBxIORO1Min.Size = New System.Drawing.Size(78, 20)
        Me.txtBxIORO1Min.TabIndex = 6
        '
        'cbBxIORO1Comp
        '
        Me.cbBxIORO1Comp.FormattingEnabled = True
        Me.cbBxIORO1Comp.Items.AddRange(New Object() {"gleich", "größer/gleich", "kleiner/gleich"})
        Me.cbBxIORO1Comp.Location = New System.Drawing.Point(StreamTimeCnt, 50)
        Me.cbBxIORO1Comp.Name = "cbBxIORO1Comp"
        Me.cbBxIORO1Comp.Size = New System.Drawing.Size(143, 21)
        Me.cbBxIORO1Comp.TabIndex = BlockArrangeEdit
        '
        'lblIORO1Comp
        '
        Me.lblIORO1Comp.AutoSize = True
        Me.lblIORO1Comp.Location = New System.Drawing.Point(191, 53)
        Me.lblIORO1Comp.Name = "lblIORO1Comp"
        Me.lblIORO1Comp.Size = New System.Drawing.Size(95, BlockArrangeEdit)
        Me.lblIORO1Comp.TabIndex = RWWarnReset
        Me.lblIORO1Comp.Text = "Vergleichsoperator"
        '
        'cbBxIORO1SwitchingPoint
        '
        Me.cbBxIORO1SwitchingPoint.FormattingEnabled = True
        Me.cbBxIORO1SwitchingPoint.Items.AddRange(New Object() {"keine Funktion", "ZU-Position (closed)", "Kleinlast-Position (low)", "Zwischen-Position (middle)", "Auf-Position (High)", "Freie Schaltposition", "Störung und Warnungen", "Störmeldung", "Handbetrieb", "Betriebsbereit"})
        Me.cbBxIORO1SwitchingPoint.Location = New System.Drawing.Point(StreamTimeCnt, 23)
        Me.cbBxIORO1SwitchingPoint.Name = "cbBxIORO1SwitchingPoint"
        Me.cbBxIORO1SwitchingPoint.Size = New System.Drawing.Size(143, 21)
        Me.cbBxIORO1SwitchingPoint.TabIndex = StreamTimeCnt
        '
        'lblIORO1schwitchPoint
        '
        Me.lblIORO1schwitchPoint.AutoSize = True
        Me.lblIORO1schwitchPoint.Location = New System.Drawing.Point(191, 26)
        Me.lblIORO1schwitchPoint.Name = "lblIORO1schwitchPoint"
        Me.lblIORO1schwitchPoint.Size = New System.Drawing.Size(64, BlockArrangeEdit)
        Me.lblIORO1schwitchPoint.TabIndex = StreamMaxValue
        Me.lblIORO1schwitchPoint.Text = "Schaltpunkt"
        '
        'grpBxIODigIn
        '
        Me.grpBxIODigIn.Controls.Add(Me.ckBxDI2inv)
        Me.grpBxIODigIn.Controls.Add(Me.ckBxDI1inv)
        Me.grpBxIODigIn.Location = New System.Drawing.Point(4, 4)
        Me.grpBxIODigIn.Name = "grpBxIODigIn"
        Me.grpBxIODigIn.Size = New System.Drawing.Size(301, 149)
        Me.grpBxIODigIn.TabIndex = 1
        Me.grpBxIODigIn.TabStop = False
        Me.grpBxIODigIn.Text = "Digitale Eingangssignale"
        '
        'ckBxDI2inv
        '
        Me.ckBxDI2inv.AutoSize = True
        Me.ckBxDI2inv.Location = New System.Drawing.Point(StreamTimeCnt, 59)
        Me.ckBxDI2inv.Name = "ckBxDI2inv"
        Me.ckBxDI2inv.Size = New System.Drawing.Size(156, 17)
        Me.ckBxDI2inv.TabIndex = 1
        Me.ckBxDI2inv.Text = "Digitaleingang DI2 invertiert"
        Me.ckBxDI2inv.UseVisualStyleBackColor = True
        '
        'ckBxDI1inv
        '
        Me.ckBxDI1inv.AutoSize = True
        Me.ckBxDI1inv.Location = New System.Drawing.Point(StreamTimeCnt, 35)
        Me.ckBxDI1inv.Name = "ckBxDI1inv"
        Me.ckBxDI1inv.Size = New System.Drawing.Size(156, 17)
        Me.ckBxDI1inv.TabIndex = 0
        Me.ckBxDI1inv.Text = "Digitaleingang DI1 invertiert"
        Me.ckBxDI1inv.UseVisualStyleBackColor = True
        '
        'grpBxIORelRO2
        '
        Me.grpBxIORelRO2.Controls.Add(Me.lblIORO2Max)
        Me.grpBxIORelRO2.Controls.Add(Me.cbBxIORO2Comp)
        Me.grpBxIORelRO2.Controls.Add(Me.lblIORO2Min)
        Me.grpBxIORelRO2.Controls.Add(Me.lblIORO2Comp)
        Me.grpBxIORelRO2.Controls.Add(Me.txtBxIORO2Max)
        Me.grpBxIORelRO2.Controls.Add(Me.cbBxIORO2SwitchingPoint)
        Me.grpBxIORelRO2.Controls.Add(Me.txtBxIORO2Min)
        Me.grpBxIORelRO2.Controls.Add(Me.lblIORO2schwitchPoint)
        Me.grpBxIORelRO2.Location = New System.Drawing.Point(518, 160)
        Me.grpBxIORelRO2.Name = "grpBxIORelRO2"
        Me.grpBxIORelRO2.Size = New System.Drawing.Size(428, 149)
        Me.grpBxIORelRO2.TabIndex = 0
        Me.grpBxIORelRO2.TabStop = False
        Me.grpBxIORelRO2.Text = "Relais RO2"
        '
        'lblIORO2Max
        '
        Me.lblIORO2Max.AutoSize = True
        Me.lblIORO2Max.Location = New System.Drawing.Point(104, 106)
        Me.lblIORO2Max.Name = "lblIORO2Max"
        Me.lblIORO2Max.Size = New System.Drawing.Size(51, BlockArrangeEdit)
        Me.lblIORO2Max.TabIndex = 20
        Me.lblIORO2Max.Text = "Maximum"
        '
        'cbBxIORO2Comp
        '
        Me.cbBxIORO2Comp.FormattingEnabled = True
        Me.cbBxIORO2Comp.Items.AddRange(New Object() {"gleich", "größer/gleich", "kleiner/gleich"})
        Me.cbBxIORO2Comp.Location = New System.Drawing.Point(19, 50)
        Me.cbBxIORO2Comp.Name = "cbBxIORO2Comp"
        Me.cbBxIORO2Comp.Size = New System.Drawing.Size(143, 21)
        Me.cbBxIORO2Comp.TabIndex = 9
        '
        'lblIORO2Min
        '
        Me.lblIORO2Min.AutoSize = True
        Me.lblIORO2Min.Location = New System.Drawing.Point(104, 80)
        Me.lblIORO2Min.Name = "lblIORO2Min"
        Me.lblIORO2Min.Size = New System.Drawing.Size(48, BlockArrangeEdit)
        Me.lblIORO2Min.TabIndex = 19
        Me.lblIORO2Min.Text = "Minimum"
        '
        'lblIORO2Comp
        '
        Me.lblIORO2Comp.AutoSize = True
        Me.lblIORO2Comp.Location = New System.Drawing.Point(199, 53)
        Me.lblIORO2Comp.Name = "lblIORO2Comp"
        Me.lblIORO2Comp.Size = New System.Drawing.Size(95, BlockArrangeEdit)
        Me.lblIORO2Comp.TabIndex = 8
        Me.lblIORO2Comp.Text = "Vergleichsoperator"
        '
        'txtBxIORO2Max
        '
        Me.txtBxIORO2Max.Location = New System.Drawing.Point(19, 103)
        Me.txtBxIORO2Max.Name = "txtBxIORO2Max"
        Me.txtBxIORO2Max.Size = New System.Drawing.Size(78, 20)
        Me.txtBxIORO2Max.TabIndex = 18
        '
        'cbBxIORO2SwitchingPoint
        '
        Me.cbBxIORO2SwitchingPoint.FormattingEnabled = True
        Me.cbBxIORO2SwitchingPoint.Items.AddRange(New Object() {"keine Funktion", "ZU-Position (closed)", "Kleinlast-Position (low)", "Zwischen-Position (middle)", "Auf-Position (High)", "Freie Schaltposition", "Störung und Warnungen", "Störmeldung", "Handbetrieb", "Betriebsbereit"})
        Me.cbBxIORO2SwitchingPoint.Location = New System.Drawing.Point(19, 23)
        Me.cbBxIORO2SwitchingPoint.Name = "cbBxIORO2SwitchingPoint"
        Me.cbBxIORO2SwitchingPoint.Size = New System.Drawing.Size(143, 21)
        Me.cbBxIORO2SwitchingPoint.TabIndex = 7
        '
        'txtBxIORO2Min
        '
        Me.txtBxIORO2Min.Location = New System.Drawing.Point(19, 77)
        Me.txtBxIORO2Min.Name = "txtBxIORO2Min"
        Me.txtBxIORO2Min.Size = New System.Drawing.Size(78, 20)
        Me.txtBxIORO2Min.TabIndex = 17
        '
        'lblIORO2schwitchPoint
        '
        Me.lblIORO2schwitchPoint.AutoSize = True
        Me.lblIORO2schwitchPoint.Location = New System.Drawing.Point(199, 26)
        Me.lblIORO2schwitchPoint.Name = "lblIORO2schwitchPoint"
        Me.lblIORO2schwitchPoint.Size = New System.Drawing.Size(64, BlockArrangeEdit)
        Me.lblIORO2schwitchPoint.TabIndex = 3
        Me.lblIORO2schwitchPoint.Text = "Schaltpunkt"
        '
        'Extra
        '
        Me.TbPgExtras.Controls.Add(Me.GrpBxHWParas)
        Me.TbPgExtras.Controls.Add(Me.GrpBxPassword)
        Me.TbPgExtras.Location = New System.Drawing.Point(4, 22)
        Me.TbPgExtras.Name = "TbPgExtras"
        Me.TbPgExtras.Size = New System.Drawing.Size(843, 446)
        Me.TbPgExtras.TabIndex = 5
        Me.TbPgExtras.Text = "allgemein"
        Me.TbPgExtras.UseVisualStyleBackColor = True
        '
        'GrpBxHWParas
        '
        Me.GrpBxHWParas.Controls.Add(Me.LblHWPara9)
        Me.GrpBxHWParas.Controls.Add(Me.CbBxHWPara9)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWPara8)
        Me.GrpBxHWParas.Controls.Add(Me.CbBxHWPara8)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWPara7)
        Me.GrpBxHWParas.Controls.Add(Me.CbBxHWPara7)
        Me.GrpBxHWParas.Controls.Add(Me.LblHWParasStr)
        Me.GrpBxHWParas.Controls.Add(Me.BtnReadHWParas)
        Me.GrpBxHWParas.Controls.Add(Me.ChkBxHWPara1)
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
        Me.GrpBxHWParas.Size = New System.Drawing.Size(370, 376)
        Me.GrpBxHWParas.TabIndex = 0
        Me.GrpBxHWParas.TabStop = False
        Me.GrpBxHWParas.Text = "Hardware"
        '
        'LblHWPara9
        '
        Me.LblHWPara9.AutoSize = True
        Me.LblHWPara9.Location = New System.Drawing.Point(197, 252)
        Me.LblHWPara9.Name = "LblHWPara9"
        Me.LblHWPara9.Size = New System.Drawing.Size(74, BlockArrangeEdit)
        Me.LblHWPara9.TabIndex = 21
        Me.LblHWPara9.Text = "Parametersatz"
        '
        'CbBxHWPara9
        '
        Me.CbBxHWPara9.AutoCompleteCustomSource.AddRange(New String() {"leer:  -", "P001:  P68001", "P002:  P68002"})
        Me.CbBxHWPara9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.CbBxHWPara9.Enabled = False
        Me.CbBxHWPara9.FormattingEnabled = True
        Me.CbBxHWPara9.Items.AddRange(New Object() {"leer:  ohne Parametersatz", "P001:  P68001", "P002:  P68002", "P003:  P68003", "P004:  P68004", "P005:  P68005", "P006:  P68006", "P007:  P68007", "P008:  P68008", "P009:  P68009", "P010:  P68010", "P011:  P68011", "P012:  P68012", "P013:  P68013", "P014:  P68014", "P015:  P68015", "P016:  P68016", "P017:  P68017", "P018:  P68018", "P019:  P68019", "P020:  P68020", "P021:  P68021", "P022:  P68022", "P023:  P68023", "P024:  P68024", "P025:  P68025", "P026:  P68026", "P027:  P68027", "P028:  P68028", "P029:  P68029", "P030:  P68030", "P031:  P68031"})
        Me.CbBxHWPara9.Location = New System.Drawing.Point(15, 249)
        Me.CbBxHWPara9.Name = "CbBxHWPara9"
        Me.CbBxHWPara9.Size = New System.Drawing.Size(168, 21)
        Me.CbBxHWPara9.TabIndex = 20
        '
        'LblHWPara8
        '
        Me.LblHWPara8.AutoSize = True
        Me.LblHWPara8.Location = New System.Drawing.Point(197, 225)
        Me.LblHWPara8.Name = "LblHWPara8"
        Me.LblHWPara8.Size = New System.Drawing.Size(73, BlockArrangeEdit)
        Me.LblHWPara8.TabIndex = 19
        Me.LblHWPara8.Text = "Rückmeldung"
        '
        'CbBxHWPara8
        '
        Me.CbBxHWPara8.AutoCompleteCustomSource.AddRange(New String() {"leer:  Standard", "R10:   Rückmelde-Poti 1000Ohm"})
        Me.CbBxHWPara8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.CbBxHWPara8.Enabled = False
        Me.CbBxHWPara8.FormattingEnabled = True
        Me.CbBxHWPara8.Items.AddRange(New Object() {"leer: Standard", "R10: Rückmelde-Poti 1000Ohm"})
        Me.CbBxHWPara8.Location = New System.Drawing.Point(15, 222)
        Me.CbBxHWPara8.Name = "CbBxHWPara8"
        Me.CbBxHWPara8.Size = New System.Drawing.Size(168, 21)
        Me.CbBxHWPara8.TabIndex = 18
        '
        'LblHWPara7
        '
        Me.LblHWPara7.AutoSize = True
        Me.LblHWPara7.Location = New System.Drawing.Point(197, 198)
        Me.LblHWPara7.Name = "LblHWPara7"
        Me.LblHWPara7.Size = New System.Drawing.Size(67, BlockArrangeEdit)
        Me.LblHWPara7.TabIndex = 17
        Me.LblHWPara7.Text = "Ansteuerung"
        '
        'CbBxHWPara7
        '
        Me.CbBxHWPara7.AutoCompleteCustomSource.AddRange(New String() {"T:  DPS", "E:  Stetige Ansteuerung", "D:  Digitaleingänge", "A:  4-20mA und Digitaleingänge"})
        Me.CbBxHWPara7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.CbBxHWPara7.Enabled = False
        Me.CbBxHWPara7.FormattingEnabled = True
        Me.CbBxHWPara7.Items.AddRange(New Object() {"T: Drei-Punkt-Schritt-Ansteuerung", "E: Stetige Ansteuerung", "D: Digitaleingänge", "A: 4-20mA und Digitaleingänge"})
        Me.CbBxHWPara7.Location = New System.Drawing.Point(15, 195)
        Me.CbBxHWPara7.Name = "CbBxHWPara7"
        Me.CbBxHWPara7.Size = New System.Drawing.Size(168, 21)
        Me.CbBxHWPara7.TabIndex = 16
        '
        'LblHWParasStr
        '
        Me.LblHWParasStr.AutoSize = True
        Me.LblHWParasStr.Location = New System.Drawing.Point(15, 14)
        Me.LblHWParasStr.Name = "LblHWParasStr"
        Me.LblHWParasStr.Size = New System.Drawing.Size(80, BlockArrangeEdit)
        Me.LblHWParasStr.TabIndex = 15
        Me.LblHWParasStr.Text = "LblHWParasStr"
        '
        'BtnReadHWParas
        '
        Me.BtnReadHWParas.Location = New System.Drawing.Point(15, 324)
        Me.BtnReadHWParas.Name = "BtnReadHWParas"
        Me.BtnReadHWParas.Size = New System.Drawing.Size(100, 23)
        Me.BtnReadHWParas.TabIndex = 0
        Me.BtnReadHWParas.Text = "Auslesen"
        Me.BtnReadHWParas.UseVisualStyleBackColor = True
        '
        'ChkBxHWPara1
        '
        Me.ChkBxHWPara1.AutoSize = True
        Me.ChkBxHWPara1.Enabled = False
        Me.ChkBxHWPara1.Location = New System.Drawing.Point(15, 292)
        Me.ChkBxHWPara1.Name = "ChkBxHWPara1"
        Me.ChkBxHWPara1.Size = New System.Drawing.Size(157, 17)
        Me.ChkBxHWPara1.TabIndex = BlockArrangeEdit
        Me.ChkBxHWPara1.Text = "Kundenspezifische Variante"
        Me.ChkBxHWPara1.UseVisualStyleBackColor = True
        '
        'LblHWPara6
        '
        Me.LblHWPara6.AutoSize = True
        Me.LblHWPara6.Location = New System.Drawing.Point(197, 171)
        Me.LblHWPara6.Name = "LblHWPara6"
        Me.LblHWPara6.Size = New System.Drawing.Size(44, BlockArrangeEdit)
        Me.LblHWPara6.TabIndex = StreamTimeCnt
        Me.LblHWPara6.Text = "Laufzeit"
        '
        'CbBxHWPara6
        '
        Me.CbBxHWPara6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.CbBxHWPara6.Enabled = False
        Me.CbBxHWPara6.FormattingEnabled = True
        Me.CbBxHWPara6.Items.AddRange(New Object() {"leer: 4,5 bis 75s/90°"})
        Me.CbBxHWPara6.Location = New System.Drawing.Point(15, 168)
        Me.CbBxHWPara6.Name = "CbBxHWPara6"
        Me.CbBxHWPara6.Size = New System.Drawing.Size(168, 21)
        Me.CbBxHWPara6.TabIndex = StreamMaxValue
        '
        'LblHWPara5
        '
        Me.LblHWPara5.AutoSize = True
        Me.LblHWPara5.Location = New System.Drawing.Point(197, 144)
        Me.LblHWPara5.Name = "LblHWPara5"
        Me.LblHWPara5.Size = New System.Drawing.Size(84, BlockArrangeEdit)
        Me.LblHWPara5.TabIndex = 9
        Me.LblHWPara5.Text = "Schliessfunktion"
        '
        'CbBxHWPara5
        '
        Me.CbBxHWPara5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.CbBxHWPara5.Enabled = False
        Me.CbBxHWPara5.FormattingEnabled = True
        Me.CbBxHWPara5.Items.AddRange(New Object() {"leer: Standard", "S: Mit Sicherheitsfunktion", ""})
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
        Me.LblHWPara4.Size = New System.Drawing.Size(67, BlockArrangeEdit)
        Me.LblHWPara4.TabIndex = 7
        Me.LblHWPara4.Text = "Drehmoment"
        '
        'CbBxHWPara4
        '
        Me.CbBxHWPara4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.CbBxHWPara4.Enabled = False
        Me.CbBxHWPara4.FormattingEnabled = True
        Me.CbBxHWPara4.Items.AddRange(New Object() {"0: 0 Nm", "1: 1 Nm", "2: 2 Nm", "3: 3 Nm"})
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
        Me.LblHWPara3.Size = New System.Drawing.Size(76, BlockArrangeEdit)
        Me.LblHWPara3.TabIndex = 5
        Me.LblHWPara3.Text = "Netzspannung"
        '
        'CbBxHWPara3
        '
        Me.CbBxHWPara3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.CbBxHWPara3.Enabled = False
        Me.CbBxHWPara3.FormattingEnabled = True
        Me.CbBxHWPara3.Items.AddRange(New Object() {"P: 100VAC/50/60Hz", "Q: 120VAC/50/60Hz", "Y: 200VAC/50/60Hz", "W: 230VAC/50/60Hz", "A: 100-230VAC/50/60/Hz"})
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
        Me.LblHWPara2.Size = New System.Drawing.Size(34, BlockArrangeEdit)
        Me.LblHWPara2.TabIndex = 3
        Me.LblHWPara2.Text = "Markt"
        '
        'CbBxHWPara2
        '
        Me.CbBxHWPara2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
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
        Me.LblHWPara1.Size = New System.Drawing.Size(92, BlockArrangeEdit)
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
        Me.GrpBxPassword.Visible = False
        '
        'LblNewPIN2
        '
        Me.LblNewPIN2.AutoSize = True
        Me.LblNewPIN2.Location = New System.Drawing.Point(145, 48)
        Me.LblNewPIN2.Name = "LblNewPIN2"
        Me.LblNewPIN2.Size = New System.Drawing.Size(94, BlockArrangeEdit)
        Me.LblNewPIN2.TabIndex = 6
        Me.LblNewPIN2.Text = "PIN-Wiederholung"
        '
        'LblNewPIN
        '
        Me.LblNewPIN.AutoSize = True
        Me.LblNewPIN.Location = New System.Drawing.Point(145, 22)
        Me.LblNewPIN.Name = "LblNewPIN"
        Me.LblNewPIN.Size = New System.Drawing.Size(54, BlockArrangeEdit)
        Me.LblNewPIN.TabIndex = 5
        Me.LblNewPIN.Text = "Neue PIN"
        '
        'LblPIN
        '
        Me.LblPIN.AutoSize = True
        Me.LblPIN.Location = New System.Drawing.Point(288, 84)
        Me.LblPIN.Name = "LblPIN"
        Me.LblPIN.Size = New System.Drawing.Size(25, BlockArrangeEdit)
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
        'TbPgStat
        '
        Me.TbPgStat.AutoScroll = True
        Me.TbPgStat.Controls.Add(Me.TCStat)
        Me.TbPgStat.Location = New System.Drawing.Point(4, 22)
        Me.TbPgStat.Name = "TbPgStat"
        Me.TbPgStat.Size = New System.Drawing.Size(857, 545)
        Me.TbPgStat.TabIndex = 8
        Me.TbPgStat.Text = "Statistik"
        Me.TbPgStat.UseVisualStyleBackColor = True
        '
        'TCStat
        '
        Me.TCStat.Controls.Add(Me.TbPgUserStat_)
        Me.TCStat.Controls.Add(Me.TbPgStat_ges)
        Me.TCStat.Controls.Add(Me.TbPgStat_Hist)
        Me.TCStat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TCStat.Location = New System.Drawing.Point(0, 0)
        Me.TCStat.Name = "TCStat"
        Me.TCStat.SelectedIndex = 0
        Me.TCStat.Size = New System.Drawing.Size(857, 545)
        Me.TCStat.TabIndex = 0
        '
        'TbPgUserStat_
        '
        Me.TbPgUserStat_.Controls.Add(Me.lblUserStatRes)
        Me.TbPgUserStat_.Controls.Add(Me.grpBxUserStatStatus)
        Me.TbPgUserStat_.Controls.Add(Me.GrpBxUserTimeCnt)
        Me.TbPgUserStat_.Controls.Add(Me.GrpBxUserMaxValue)
        Me.TbPgUserStat_.Controls.Add(Me.GrpBxUserCounter1)
        Me.TbPgUserStat_.Controls.Add(Me.ProgressBarUserStat)
        Me.TbPgUserStat_.Controls.Add(Me.txtBxResUserStat)
        Me.TbPgUserStat_.Controls.Add(Me.GrpBxUserErrors1)
        Me.TbPgUserStat_.Controls.Add(Me.BtnResetUserStat)
        Me.TbPgUserStat_.Controls.Add(Me.BtnReadUserStat)
        Me.TbPgUserStat_.Location = New System.Drawing.Point(4, 22)
        Me.TbPgUserStat_.Name = "TbPgUserStat_"
        Me.TbPgUserStat_.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgUserStat_.Size = New System.Drawing.Size(849, 519)
        Me.TbPgUserStat_.TabIndex = 0
        Me.TbPgUserStat_.Text = "Betreiber"
        Me.TbPgUserStat_.UseVisualStyleBackColor = True
        '
        'lblUserStatRes
        '
        Me.lblUserStatRes.AutoSize = True
        Me.lblUserStatRes.Location = New System.Drawing.Point(621, 450)
        Me.lblUserStatRes.Name = "lblUserStatRes"
        Me.lblUserStatRes.Size = New System.Drawing.Size(174, BlockArrangeEdit)
        Me.lblUserStatRes.TabIndex = 8
        Me.lblUserStatRes.Text = "Rücksetzdatum der Kundenstatistik"
        '
        'grpBxUserStatStatus
        '
        Me.grpBxUserStatStatus.Controls.Add(Me.txtBxWarn23Cnt)
        Me.grpBxUserStatStatus.Controls.Add(Me.txtBxWarn22Cnt)
        Me.grpBxUserStatStatus.Controls.Add(Me.txtBxWarn21Cnt)
        Me.grpBxUserStatStatus.Controls.Add(Me.btnMaintReset)
        Me.grpBxUserStatStatus.Controls.Add(Me.lblWarn23)
        Me.grpBxUserStatStatus.Controls.Add(Me.lblWarn22)
        Me.grpBxUserStatStatus.Controls.Add(Me.lblWarn21)
        Me.grpBxUserStatStatus.Controls.Add(Me.lblResetWarn)
        Me.grpBxUserStatStatus.Controls.Add(Me.txtBxWarn23)
        Me.grpBxUserStatStatus.Controls.Add(Me.txtBxWarn22)
        Me.grpBxUserStatStatus.Controls.Add(Me.txtBxWarn21)
        Me.grpBxUserStatStatus.Location = New System.Drawing.Point(508, 6)
        Me.grpBxUserStatStatus.Name = "grpBxUserStatStatus"
        Me.grpBxUserStatStatus.Size = New System.Drawing.Size(326, 219)
        Me.grpBxUserStatStatus.TabIndex = 16
        Me.grpBxUserStatStatus.TabStop = False
        Me.grpBxUserStatStatus.Text = "Status"
        '
        'txtBxWarn23Cnt
        '
        Me.txtBxWarn23Cnt.Enabled = False
        Me.txtBxWarn23Cnt.Location = New System.Drawing.Point(69, 88)
        Me.txtBxWarn23Cnt.Name = "txtBxWarn23Cnt"
        Me.txtBxWarn23Cnt.Size = New System.Drawing.Size(63, 20)
        Me.txtBxWarn23Cnt.TabIndex = StreamTimeCnt
        '
        'txtBxWarn22Cnt
        '
        Me.txtBxWarn22Cnt.Enabled = False
        Me.txtBxWarn22Cnt.Location = New System.Drawing.Point(69, 62)
        Me.txtBxWarn22Cnt.Name = "txtBxWarn22Cnt"
        Me.txtBxWarn22Cnt.Size = New System.Drawing.Size(63, 20)
        Me.txtBxWarn22Cnt.TabIndex = StreamMaxValue
        '
        'txtBxWarn21Cnt
        '
        Me.txtBxWarn21Cnt.Enabled = False
        Me.txtBxWarn21Cnt.Location = New System.Drawing.Point(69, 36)
        Me.txtBxWarn21Cnt.Name = "txtBxWarn21Cnt"
        Me.txtBxWarn21Cnt.Size = New System.Drawing.Size(63, 20)
        Me.txtBxWarn21Cnt.TabIndex = 9
        '
        'btnMaintReset
        '
        Me.btnMaintReset.Location = New System.Drawing.Point(StreamMaxValue, 115)
        Me.btnMaintReset.Name = "btnMaintReset"
        Me.btnMaintReset.Size = New System.Drawing.Size(149, 23)
        Me.btnMaintReset.TabIndex = 8
        Me.btnMaintReset.Text = "Wartung zurücksetzen"
        Me.btnMaintReset.UseVisualStyleBackColor = True
        '
        'lblWarn23
        '
        Me.lblWarn23.AutoSize = True
        Me.lblWarn23.Location = New System.Drawing.Point(138, 91)
        Me.lblWarn23.Name = "lblWarn23"
        Me.lblWarn23.Size = New System.Drawing.Size(163, BlockArrangeEdit)
        Me.lblWarn23.TabIndex = 7
        Me.lblWarn23.Text = "23: Anzahl Relaisschalthäufigkeit"
        '
        'lblWarn22
        '
        Me.lblWarn22.AutoSize = True
        Me.lblWarn22.Location = New System.Drawing.Point(138, 65)
        Me.lblWarn22.Name = "lblWarn22"
        Me.lblWarn22.Size = New System.Drawing.Size(147, BlockArrangeEdit)
        Me.lblWarn22.TabIndex = 6
        Me.lblWarn22.Text = "22: Anzahl Richtungswechsel"
        '
        'lblWarn21
        '
        Me.lblWarn21.AutoSize = True
        Me.lblWarn21.Location = New System.Drawing.Point(138, 39)
        Me.lblWarn21.Name = "lblWarn21"
        Me.lblWarn21.Size = New System.Drawing.Size(127, BlockArrangeEdit)
        Me.lblWarn21.TabIndex = 5
        Me.lblWarn21.Text = "21: Anzahl Auf-Zu-Zyklen"
        '
        'lblResetWarn
        '
        Me.lblResetWarn.AutoSize = True
        Me.lblResetWarn.Location = New System.Drawing.Point(7, 20)
        Me.lblResetWarn.Name = "lblResetWarn"
        Me.lblResetWarn.Size = New System.Drawing.Size(189, BlockArrangeEdit)
        Me.lblResetWarn.TabIndex = 4
        Me.lblResetWarn.Text = "Rücksetzdatum der Wartungshinweise"
        '
        'txtBxWarn23
        '
        Me.txtBxWarn23.Enabled = False
        Me.txtBxWarn23.Location = New System.Drawing.Point(StreamMaxValue, 88)
        Me.txtBxWarn23.Name = "txtBxWarn23"
        Me.txtBxWarn23.Size = New System.Drawing.Size(53, 20)
        Me.txtBxWarn23.TabIndex = 2
        '
        'txtBxWarn22
        '
        Me.txtBxWarn22.Enabled = False
        Me.txtBxWarn22.Location = New System.Drawing.Point(StreamMaxValue, 62)
        Me.txtBxWarn22.Name = "txtBxWarn22"
        Me.txtBxWarn22.Size = New System.Drawing.Size(53, 20)
        Me.txtBxWarn22.TabIndex = 1
        '
        'txtBxWarn21
        '
        Me.txtBxWarn21.Enabled = False
        Me.txtBxWarn21.Location = New System.Drawing.Point(StreamMaxValue, 36)
        Me.txtBxWarn21.Name = "txtBxWarn21"
        Me.txtBxWarn21.Size = New System.Drawing.Size(53, 20)
        Me.txtBxWarn21.TabIndex = 0
        '
        'GrpBxUserTimeCnt
        '
        Me.GrpBxUserTimeCnt.Controls.Add(Me.CbBxUserTimeCnt)
        Me.GrpBxUserTimeCnt.Location = New System.Drawing.Point(534, 243)
        Me.GrpBxUserTimeCnt.Name = "GrpBxUserTimeCnt"
        Me.GrpBxUserTimeCnt.Size = New System.Drawing.Size(287, 116)
        Me.GrpBxUserTimeCnt.TabIndex = 15
        Me.GrpBxUserTimeCnt.TabStop = False
        Me.GrpBxUserTimeCnt.Text = "Zeiten"
        '
        'CbBxUserTimeCnt
        '
        Me.CbBxUserTimeCnt.FormattingEnabled = True
        Me.CbBxUserTimeCnt.Items.AddRange(New Object() {"3758;[h] Betriebstunden Power On", "3759;", "3458;[h] Betriebstunden Power On", "3459;"})
        Me.CbBxUserTimeCnt.Location = New System.Drawing.Point(14, 33)
        Me.CbBxUserTimeCnt.Name = "CbBxUserTimeCnt"
        Me.CbBxUserTimeCnt.Size = New System.Drawing.Size(214, 21)
        Me.CbBxUserTimeCnt.TabIndex = 2
        Me.CbBxUserTimeCnt.UseWaitCursor = True
        Me.CbBxUserTimeCnt.Visible = False
        '
        'GrpBxUserMaxValue
        '
        Me.GrpBxUserMaxValue.Controls.Add(Me.CbBxUserMaxValue)
        Me.GrpBxUserMaxValue.Location = New System.Drawing.Point(4, 116)
        Me.GrpBxUserMaxValue.Name = "GrpBxUserMaxValue"
        Me.GrpBxUserMaxValue.Size = New System.Drawing.Size(263, 145)
        Me.GrpBxUserMaxValue.TabIndex = BlockArrangeEdit
        Me.GrpBxUserMaxValue.TabStop = False
        Me.GrpBxUserMaxValue.Text = "Extremwerte"
        '
        'CbBxUserMaxValue
        '
        Me.CbBxUserMaxValue.FormattingEnabled = True
        Me.CbBxUserMaxValue.Items.AddRange(New Object() {"4390;] Minimale Temperatur", "4391;] Maximale Temperatur", "4393;] Minimale Temperatur", "4394;] Maximale Temperatur"})
        Me.CbBxUserMaxValue.Location = New System.Drawing.Point(3, 19)
        Me.CbBxUserMaxValue.Name = "CbBxUserMaxValue"
        Me.CbBxUserMaxValue.Size = New System.Drawing.Size(214, 21)
        Me.CbBxUserMaxValue.TabIndex = 4
        Me.CbBxUserMaxValue.UseWaitCursor = True
        Me.CbBxUserMaxValue.Visible = False
        '
        'GrpBxUserCounter1
        '
        Me.GrpBxUserCounter1.Controls.Add(Me.CbBxCounterTexts)
        Me.GrpBxUserCounter1.Location = New System.Drawing.Point(3, 3)
        Me.GrpBxUserCounter1.Name = "GrpBxUserCounter1"
        Me.GrpBxUserCounter1.Size = New System.Drawing.Size(326, 107)
        Me.GrpBxUserCounter1.TabIndex = 7
        Me.GrpBxUserCounter1.TabStop = False
        Me.GrpBxUserCounter1.Text = "Zähler"
        '
        'CbBxCounterTexts
        '
        Me.CbBxCounterTexts.Items.AddRange(New Object() {"3458;[h] Netzspannung", "3459", "3456;[n] Netzspannung", "3457", "4523;[n] Relais RO1", "4524", "4525;[n] Relais RO2", "4526", "4527;[n] Richtungsänderung AUF/ZU", "4528", "4529;[n] Vollzyklen 0°-90°-0°", "4530", "3758;[h] Netzspannung", "3759", "3756;[n] Netzspannung", "3757", "4533;[n] Relais RO1", "4534", "4535;[n] Relais RO2", "4536", "4537;[n] Richtungsänderung AUF/ZU", "4538", "4539;[n] Vollzyklen 0°-90°-0°", "4540"})
        Me.CbBxCounterTexts.Location = New System.Drawing.Point(14, 39)
        Me.CbBxCounterTexts.Name = "CbBxCounterTexts"
        Me.CbBxCounterTexts.Size = New System.Drawing.Size(214, 21)
        Me.CbBxCounterTexts.TabIndex = 1
        Me.CbBxCounterTexts.UseWaitCursor = True
        Me.CbBxCounterTexts.Visible = False
        '
        'ProgressBarUserStat
        '
        Me.ProgressBarUserStat.Location = New System.Drawing.Point(301, 419)
        Me.ProgressBarUserStat.Name = "ProgressBarUserStat"
        Me.ProgressBarUserStat.Size = New System.Drawing.Size(546, 22)
        Me.ProgressBarUserStat.TabIndex = RWWarnReset
        Me.ProgressBarUserStat.Visible = False
        '
        'txtBxResUserStat
        '
        Me.txtBxResUserStat.Enabled = False
        Me.txtBxResUserStat.Location = New System.Drawing.Point(508, 447)
        Me.txtBxResUserStat.Name = "txtBxResUserStat"
        Me.txtBxResUserStat.Size = New System.Drawing.Size(100, 20)
        Me.txtBxResUserStat.TabIndex = 3
        '
        'GrpBxUserErrors1
        '
        Me.GrpBxUserErrors1.Controls.Add(Me.PanelUserErrors1)
        Me.GrpBxUserErrors1.Location = New System.Drawing.Point(4, 276)
        Me.GrpBxUserErrors1.Name = "GrpBxUserErrors1"
        Me.GrpBxUserErrors1.Size = New System.Drawing.Size(337, 137)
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
        Me.PanelUserErrors1.Size = New System.Drawing.Size(331, 118)
        Me.PanelUserErrors1.TabIndex = 0
        '
        'CbBxFcodesTexts
        '
        Me.CbBxFcodesTexts.FormattingEnabled = True
        Me.CbBxFcodesTexts.Items.AddRange(New Object() {"1;01;Fremdlicht", "2;02;Keine Flamme Sicherheitszeit 1", "3;03;Flammenausfall Flammenstabilisierungszeit 1", "4;04;Keine Flamme Sicherheitszeit 1", "5;05;Flammenausfall Flammenstabilisierungszeit 1", "6;06;Flammenausfall Sicherheitszeit 2", "7;07;Flammenausfall Flammenstabilisierungszeit 2", "8;08;Flammenausfall im Betrieb", "10;10;Zu häufig fernentriegelt", "11;11;Zu viele Wiederanläufe", "12;12;Zu viele Wiederanläufe Brenner 2", "20;20;Ausgang Reglerfreigabe (Kl. 56)", "21;21;Gleichzeitige Ansteuerung (Kl. 51, 52)", "22;22;Verdrahtung Stellantrieb (Kl. 52-55)", "23;23;Rückmeldung Stellantrieb (Kl. 52)", "24;24;Busregelung Max/Min gleichzeitig", "30;30;NFS-Parameter inkonsistent", "31;31;FS-Parameter inkonsistent", "32;32;Netzspannung", "33;33;Fehlerhafte Parametrierung", "34;34;Ansteuerung Luftventil defekt", "35;35;Busmodul inkompatibel", "36;36;Leistungsmodul defekt", "37;37;Funktionskontrolle Schütze (Kl. 68)", "38;38;Gebläse nicht betriebsbereit ", "39;39;Sicherung defekt", "40;40;Leckage Eingangsventil(e)", "41;41;Leckage Ausgangsventil(e)", "42;42;Leckage Brennerventil(e)", "44;44;Verdrahtung Druckwächter/Gasventile", "45;45;Verdrahtung Gasventile", "50;50;Freigabe/Not-Halt", "51;51;Sicherung defekt", "52;52;Permanente Fernentriegelung", "53;53;Taktzyklus zu kurz", "54;54;Wartet auf Zündstellung (LDS)", "56;56;Verdrahtung Mehrflammenüberwachung", "57;57;Menox ohne HT-Signal", "60;60;Übertemperatur STB", "62;62;Leitungsbruch Thermoelement 1", "63;63;Leitungsbruch Thermoelement 2", "64;64;Kurzschluss Thermoelement 1", "65;65;Kurzschluss Thermoelement 2", "66;66;Grenzwert Temperaturdifferenz", "67;67;Ofentemp. außerhalb Messbereich", "70;70;Betriebsmeldung Brennersteuerungen ", "72;72;Brennersteuerungen nicht bereit", "80;80;Interner Fehler", "81;81;Interner Fehler", "82;82;Interner Fehler", "83;83;Interner Fehler", "84;84;Interner Fehler", "85;85;Interner Fehler", "86;86;Interner Fehler", "87;87;Interner Fehler", "88;88;Interner Fehler", "89;89;Interner Fehler", "90;90;Interner Fehler", "91;91;Interner Fehler", "92;92;Interner Fehler", "93;93;Interner Fehler", "94;94;Interner Fehler", "95;95;Interner Fehler", "96;96;Interner Fehler", "97;97;Interner Fehler", "98;98;Interner Fehler", "99;99;Interner Fehler", "100;100;Interner Fehler", "101;101;Interner Fehler", "102;Ac;Min. Leistung wird nicht erreicht", "103;Ao;Max. Leistung wird nicht erreicht", "104;Ai;Zündleistung wird nicht erreicht", "105;Ao;Mittlere Leistung wird nicht erreicht", "106;04;Flammenausfall im Betrieb Brenner 1", "107;01;Fremdlicht Brenner 1", "110;08;Flammenausfall im Betrieb Brenner 2", "111;05;Fremdlicht Brenner 2", "113;c1;POC-Ventil offen", "118;c8;POC-Ventil geschlossen", "120;d0;Ruhestellung Luftüberwachung", "121;d1;Luftmangel", "122;d2;Luftmangel", "123;d3;Luftmangel", "124;d4;Luftmangel", "125;d5;Luftmangel", "126;d6;Luftmangel", "127;d7;Luftmangel", "128;d8;Luftmangel", "129;d9;Luftmangel", "130;o0;Gasüberdruck", "131;o1;Gasüberdruck", "132;o2;Gasüberdruck", "133;o3;Gasüberdruck", "134;o4;Gasüberdruck", "135;o5;Gasüberdruck", "136;o6;Gasüberdruck", "137;o7;Gasüberdruck", "138;o8;Gasüberdruck", "139;o9;Gasüberdruck", "140;u0;Gasmangel", "141;u1;Gasmangel", "142;u2;Gasmangel", "143;u3;Gasmangel", "144;u4;Gasmangel", "145;u5;Gasmangel", "146;u6;Gasmangel", "147;u7;Gasmangel", "148;u8;Gasmangel", "149;u9;Gasmangel", "150;n0;Wartet auf Verbindung", "151;n1;Ungültige Adresse", "152;n2;Ungültige Konfiguration", "153;n3;Ungültiger Netzwerkname", "154;n4;Controller in STOP", "155;n5;Neustart Busmodul", "171;F1;Fremdlicht Brenner 1 (MFC)", "172;F2;Keine Flamme Sicherheitszeit 1 (MFC)", "173;F3;Flammenausfall Flammenstabilisierungszeit 1 (MFC)", "174;F4;Flammenausfall Betrieb Brenner 1 (MFC)", "181;A1;Fremdlicht Brenner 1", "182;A2;Keine Flamme Sicherheitszeit 1", "183;A3;Flammenausfall Flammenstabilisierungszeit 1", "184;A4;Flammenausfall im Betrieb Brenner 1", "185;A5;Fremdlicht Brenner 2", "186;A6;Flammenausfall Sicherheitszeit 2", "187;A7;Flammenausfall Flammenstabilisierungszeit 2", "188;A8;Flammenausfall Betrieb Brenner 2", "200;H0;Fehler Kontaktrücklesen UA SK", "201;H1;Fehler Kontaktrücklesen UA Ventile", "202;H2;Fehler Kontaktrücklesen Ausgang SK", "210;51;Sicherheitskette unterbrochen", "211;11;Zu viele Wiederanläufe Brenner 1", "212;__;Zu häufige Startanforderung", "214;__;Fehler bei AMR Auswertung", "215;__;Fehler Verstärkertest ", "216;OT;Übertemperatur", "217;UV;UV-Sensor defekt", "218;1;Innentemperatur größer 90°C", "219;4;Drift größer 5°" & ChrW(160), "220;5;Interne Störung", "221;7;Drift größer 10°", "222;8;Referenzschalter öffnet nicht", "223;9;Referenzschalter schließt nicht", "224;10;Analogeingang IN < 4 mA", "225;11;Nullabgleich: Referenzschalter schließt nicht", "226;12;Nullabgleich: Referenzschalter öffnet nicht", "227;13;Nullabgleich: Referenzschalter öffnet zu früh (BVHS)", "228;14;Nullabgleich: Referenzschalter Schalter öffnet zu spät (BVHS)", "229;15;Fehler interne Spannung", "230;bc;Parameter-Chip-Card (PCC)", "231;bE;Kommunikation mit Busmodul ", "232;dP;Luftströmung Vorspülung", "233;FF;Flamme-Flox", "234;PB;Busfehler", "235;tc;Dichtheitskontrolle", "236;__;Kontakttest fehlerhaft", "237;21;Anzahl Zyklen AUF/ZU größer Limit", "238;22;Anzahl Richtungsänderung größer Limit", "239;23;Anzahl Schaltungen Relaisausgang RO1 oder RO2 größer Limit", "240;__;Leckage Ventil V1, V2 ungeprueft", "241;__;Leckage Ventil V2, V1 ungeprueft", "242;__;Leckage Ventil V1, V2 dicht", "243;__;Leckage Ventil V2, V1 dicht", "244;32;Speicherfehler: Benutzer-Kalibration", "245;31;Speicherfehler: Werksparameter", "246;30;Speicherfehler bei einstellbaren Parametern"})
        Me.CbBxFcodesTexts.Location = New System.Drawing.Point(93, 28)
        Me.CbBxFcodesTexts.Name = "CbBxFcodesTexts"
        Me.CbBxFcodesTexts.Size = New System.Drawing.Size(216, 21)
        Me.CbBxFcodesTexts.TabIndex = 1
        Me.CbBxFcodesTexts.Visible = False
        '
        'BtnResetUserStat
        '
        Me.BtnResetUserStat.Location = New System.Drawing.Point(151, 419)
        Me.BtnResetUserStat.Name = "BtnResetUserStat"
        Me.BtnResetUserStat.Size = New System.Drawing.Size(120, 23)
        Me.BtnResetUserStat.TabIndex = 5
        Me.BtnResetUserStat.Text = "Rücksetzen"
        Me.BtnResetUserStat.UseVisualStyleBackColor = True
        '
        'BtnReadUserStat
        '
        Me.BtnReadUserStat.Location = New System.Drawing.Point(StreamMaxValue, 419)
        Me.BtnReadUserStat.Name = "BtnReadUserStat"
        Me.BtnReadUserStat.Size = New System.Drawing.Size(120, 23)
        Me.BtnReadUserStat.TabIndex = 4
        Me.BtnReadUserStat.Text = "Auslesen"
        Me.BtnReadUserStat.UseVisualStyleBackColor = True
        '
        'TbPgStat_ges
        '
        Me.TbPgStat_ges.Controls.Add(Me.GrpBxTimeCnt)
        Me.TbPgStat_ges.Controls.Add(Me.btnResetStat)
        Me.TbPgStat_ges.Controls.Add(Me.GrpBxMaxValue)
        Me.TbPgStat_ges.Controls.Add(Me.ProgressBarStat)
        Me.TbPgStat_ges.Controls.Add(Me.BtnSaveStat)
        Me.TbPgStat_ges.Controls.Add(Me.GrpBxErrors1)
        Me.TbPgStat_ges.Controls.Add(Me.BtnReadStat)
        Me.TbPgStat_ges.Controls.Add(Me.GrpBxCounter1)
        Me.TbPgStat_ges.Location = New System.Drawing.Point(4, 22)
        Me.TbPgStat_ges.Name = "TbPgStat_ges"
        Me.TbPgStat_ges.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgStat_ges.Size = New System.Drawing.Size(849, 519)
        Me.TbPgStat_ges.TabIndex = 1
        Me.TbPgStat_ges.Text = "Gesamt"
        Me.TbPgStat_ges.UseVisualStyleBackColor = True
        '
        'GrpBxTimeCnt
        '
        Me.GrpBxTimeCnt.Location = New System.Drawing.Point(281, 201)
        Me.GrpBxTimeCnt.Name = "GrpBxTimeCnt"
        Me.GrpBxTimeCnt.Size = New System.Drawing.Size(287, 116)
        Me.GrpBxTimeCnt.TabIndex = 19
        Me.GrpBxTimeCnt.TabStop = False
        Me.GrpBxTimeCnt.Text = "Zeiten"
        '
        'btnResetStat
        '
        Me.btnResetStat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnResetStat.Location = New System.Drawing.Point(279, 435)
        Me.btnResetStat.Name = "btnResetStat"
        Me.btnResetStat.Size = New System.Drawing.Size(120, 23)
        Me.btnResetStat.TabIndex = 18
        Me.btnResetStat.Text = "Rücksetzen"
        Me.btnResetStat.UseVisualStyleBackColor = True
        Me.btnResetStat.Visible = False
        '
        'GrpBxMaxValue
        '
        Me.GrpBxMaxValue.Location = New System.Drawing.Point(3, 81)
        Me.GrpBxMaxValue.Name = "GrpBxMaxValue"
        Me.GrpBxMaxValue.Size = New System.Drawing.Size(195, 120)
        Me.GrpBxMaxValue.TabIndex = 17
        Me.GrpBxMaxValue.TabStop = False
        Me.GrpBxMaxValue.Text = "Extremwerte"
        '
        'ProgressBarStat
        '
        Me.ProgressBarStat.Location = New System.Drawing.Point(439, 435)
        Me.ProgressBarStat.Name = "ProgressBarStat"
        Me.ProgressBarStat.Size = New System.Drawing.Size(397, 22)
        Me.ProgressBarStat.TabIndex = 15
        Me.ProgressBarStat.Visible = False
        '
        'BtnSaveStat
        '
        Me.BtnSaveStat.Location = New System.Drawing.Point(142, 435)
        Me.BtnSaveStat.Name = "BtnSaveStat"
        Me.BtnSaveStat.Size = New System.Drawing.Size(120, 23)
        Me.BtnSaveStat.TabIndex = 14
        Me.BtnSaveStat.Text = "Speichern"
        Me.ToolTipFCU.SetToolTip(Me.BtnSaveStat, "Speichert alle Statistikdaten")
        Me.BtnSaveStat.UseVisualStyleBackColor = True
        '
        'GrpBxErrors1
        '
        Me.GrpBxErrors1.Controls.Add(Me.PanelErrors1)
        Me.GrpBxErrors1.Location = New System.Drawing.Point(8, 323)
        Me.GrpBxErrors1.Name = "GrpBxErrors1"
        Me.GrpBxErrors1.Size = New System.Drawing.Size(284, 106)
        Me.GrpBxErrors1.TabIndex = 8
        Me.GrpBxErrors1.TabStop = False
        Me.GrpBxErrors1.Text = "Fehler/Warnungen"
        '
        'PanelErrors1
        '
        Me.PanelErrors1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelErrors1.Location = New System.Drawing.Point(3, 16)
        Me.PanelErrors1.Name = "PanelErrors1"
        Me.PanelErrors1.Size = New System.Drawing.Size(278, 87)
        Me.PanelErrors1.TabIndex = 1
        '
        'BtnReadStat
        '
        Me.BtnReadStat.Location = New System.Drawing.Point(6, 435)
        Me.BtnReadStat.Name = "BtnReadStat"
        Me.BtnReadStat.Size = New System.Drawing.Size(120, 23)
        Me.BtnReadStat.TabIndex = 4
        Me.BtnReadStat.Text = "Auslesen"
        Me.BtnReadStat.UseVisualStyleBackColor = True
        '
        'GrpBxCounter1
        '
        Me.GrpBxCounter1.Location = New System.Drawing.Point(3, 3)
        Me.GrpBxCounter1.Name = "GrpBxCounter1"
        Me.GrpBxCounter1.Size = New System.Drawing.Size(844, 72)
        Me.GrpBxCounter1.TabIndex = 9
        Me.GrpBxCounter1.TabStop = False
        Me.GrpBxCounter1.Text = "Zähler"
        '
        'TbPgStat_Hist
        '
        Me.TbPgStat_Hist.Controls.Add(Me.lblResErrorHist)
        Me.TbPgStat_Hist.Controls.Add(Me.txtBxResErrorHist)
        Me.TbPgStat_Hist.Controls.Add(Me.BtnResetHistorie)
        Me.TbPgStat_Hist.Controls.Add(Me.BtnReadHistorie)
        Me.TbPgStat_Hist.Controls.Add(Me.GrpBxHistorie)
        Me.TbPgStat_Hist.Location = New System.Drawing.Point(4, 22)
        Me.TbPgStat_Hist.Name = "TbPgStat_Hist"
        Me.TbPgStat_Hist.Size = New System.Drawing.Size(849, 519)
        Me.TbPgStat_Hist.TabIndex = 2
        Me.TbPgStat_Hist.Text = "Fehlerhistorie"
        Me.TbPgStat_Hist.UseVisualStyleBackColor = True
        '
        'lblResErrorHist
        '
        Me.lblResErrorHist.AutoSize = True
        Me.lblResErrorHist.Location = New System.Drawing.Point(647, 357)
        Me.lblResErrorHist.Name = "lblResErrorHist"
        Me.lblResErrorHist.Size = New System.Drawing.Size(164, BlockArrangeEdit)
        Me.lblResErrorHist.TabIndex = StreamMaxValue
        Me.lblResErrorHist.Text = "Rücksetzdatum der Fehlerhistorie"
        '
        'txtBxResErrorHist
        '
        Me.txtBxResErrorHist.Enabled = False
        Me.txtBxResErrorHist.Location = New System.Drawing.Point(534, 354)
        Me.txtBxResErrorHist.Name = "txtBxResErrorHist"
        Me.txtBxResErrorHist.Size = New System.Drawing.Size(100, 20)
        Me.txtBxResErrorHist.TabIndex = 9
        '
        'BtnResetHistorie
        '
        Me.BtnResetHistorie.Location = New System.Drawing.Point(130, 351)
        Me.BtnResetHistorie.Name = "BtnResetHistorie"
        Me.BtnResetHistorie.Size = New System.Drawing.Size(120, 23)
        Me.BtnResetHistorie.TabIndex = 7
        Me.BtnResetHistorie.Text = "Rücksetzen"
        Me.BtnResetHistorie.UseVisualStyleBackColor = True
        '
        'BtnReadHistorie
        '
        Me.BtnReadHistorie.Location = New System.Drawing.Point(4, 351)
        Me.BtnReadHistorie.Name = "BtnReadHistorie"
        Me.BtnReadHistorie.Size = New System.Drawing.Size(120, 23)
        Me.BtnReadHistorie.TabIndex = 6
        Me.BtnReadHistorie.Text = "Auslesen"
        Me.BtnReadHistorie.UseVisualStyleBackColor = True
        '
        'GrpBxHistorie
        '
        Me.GrpBxHistorie.Controls.Add(Me.BtnDiag10)
        Me.GrpBxHistorie.Controls.Add(Me.BtnDiag9)
        Me.GrpBxHistorie.Controls.Add(Me.BtnDiag8)
        Me.GrpBxHistorie.Controls.Add(Me.BtnDiag7)
        Me.GrpBxHistorie.Controls.Add(Me.BtnDiag6)
        Me.GrpBxHistorie.Controls.Add(Me.BtnDiag5)
        Me.GrpBxHistorie.Controls.Add(Me.BtnDiag4)
        Me.GrpBxHistorie.Controls.Add(Me.BtnDiag3)
        Me.GrpBxHistorie.Controls.Add(Me.BtnDiag2)
        Me.GrpBxHistorie.Controls.Add(Me.BtnDiag1)
        Me.GrpBxHistorie.Controls.Add(Me.GrpBxDiagHist)
        Me.GrpBxHistorie.Controls.Add(Me.LblAktuell)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxHistAktBetriebstd)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxErrorHour2)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxErrorHour3)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxErrorHour4)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxErrorHour5)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxErrorHour6)
    End Sub
End Class
