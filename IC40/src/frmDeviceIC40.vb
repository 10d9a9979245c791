Imports System.ComponentModel
Imports System.Drawing
Imports System.IO.Ports
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports TalriZo

Partial Public Class frmDeviceIC40
    Inherits System.Windows.Forms.Form

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim lblLimitDirection As System.Windows.Forms.Label
        Dim charArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        lblLimitDirection = New System.Windows.Forms.Label()
        lblLimitDirection.AutoSize = True
        lblLimitDirection.Location = New System.Drawing.Point(125, 49)
        lblLimitDirection.Name = "lblLimitDirection"
        lblLimitDirection.Size = New System.Drawing.Size(147, BlockArrangeEdit)
        lblLimitDirection.TabIndex = 4
        lblLimitDirection.Text = "Anzahl Richtungsänderungen"
        Me.TabMain.Controls.Add(Me.ProcessValues)
        Me.TabMain.Controls.Add(Me.TbPgParameters)
        Me.TabMain.Controls.Add(Me.TbPgStat)
        Me.TabMain.Controls.Add(Me.Debug)
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabMain.HotTrack = True
        Me.TabMain.Location = New System.Drawing.Point(0, 0)
        Me.TabMain.Name = "TC"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(865, 571)
        Me.TabMain.TabIndex = 2
        '
        'ProcessValues
        '
        Me.ProcessValues.Controls.Add(Me.btnManRestart)
        Me.ProcessValues.Controls.Add(Me.grpBxManPos)
        Me.ProcessValues.Controls.Add(Me.grpBxManInSim)
        Me.ProcessValues.Controls.Add(Me.PictureBox1)
        Me.ProcessValues.Controls.Add(Me.grpBxCommissioning)
        Me.ProcessValues.Controls.Add(Me.grpBxPositon)
        Me.ProcessValues.Controls.Add(Me.grpBxOut)
        Me.ProcessValues.Controls.Add(Me.grpBxIn)
        Me.ProcessValues.Controls.Add(Me.grpBxStatus)
        Me.ProcessValues.Location = New System.Drawing.Point(4, 22)
        Me.ProcessValues.Name = "ProcessValues"
        Me.ProcessValues.Padding = New System.Windows.Forms.Padding(3)
        Me.ProcessValues.Size = New System.Drawing.Size(857, 545)
        Me.ProcessValues.TabIndex = 0
        Me.ProcessValues.Text = "Prozesswerte"
        Me.ProcessValues.UseVisualStyleBackColor = True
        '
        'btnManRestart
        '
        Me.btnManRestart.Location = New System.Drawing.Point(446, 148)
        Me.btnManRestart.Name = "btnManRestart"
        Me.btnManRestart.Size = New System.Drawing.Size(122, 23)
        Me.btnManRestart.TabIndex = 0
        Me.btnManRestart.Text = "Neustart"
        Me.btnManRestart.UseVisualStyleBackColor = True
        Me.btnManRestart.Visible = False
        '
        'grpBxManPos
        '
        Me.grpBxManPos.Controls.Add(Me.btnManPosSet)
        Me.grpBxManPos.Controls.Add(Me.btnManPosFastDec)
        Me.grpBxManPos.Controls.Add(Me.btnManPosSlowDec)
        Me.grpBxManPos.Controls.Add(Me.lblManLowPos)
        Me.grpBxManPos.Controls.Add(Me.lblManMidPos)
        Me.grpBxManPos.Controls.Add(Me.btnManPosMedDec)
        Me.grpBxManPos.Controls.Add(Me.lblManHighPos)
        Me.grpBxManPos.Controls.Add(Me.btnSetHigh)
        Me.grpBxManPos.Controls.Add(Me.btnManPosSlowInc)
        Me.grpBxManPos.Controls.Add(Me.btnSetLow)
        Me.grpBxManPos.Controls.Add(Me.btnSetMid)
        Me.grpBxManPos.Controls.Add(Me.btnManPosFastInc)
        Me.grpBxManPos.Controls.Add(Me.btnManPosDeak)
        Me.grpBxManPos.Controls.Add(Me.txtBxManMidPos)
        Me.grpBxManPos.Controls.Add(Me.btnManPosGoToPos)
        Me.grpBxManPos.Controls.Add(Me.txtBxManHighPos)
        Me.grpBxManPos.Controls.Add(Me.txtBxManLowPos)
        Me.grpBxManPos.Controls.Add(Me.btnManPosMedInc)
        Me.grpBxManPos.Controls.Add(Me.txtBxManPos)
        Me.grpBxManPos.Location = New System.Drawing.Point(552, 21)
        Me.grpBxManPos.Name = "grpBxManPos"
        Me.grpBxManPos.Size = New System.Drawing.Size(424, 169)
        Me.grpBxManPos.TabIndex = 96
        Me.grpBxManPos.TabStop = False
        Me.grpBxManPos.Text = "[Handbetrieb] Position"
        Me.grpBxManPos.Visible = False
        '
        'btnManPosSet
        '
        Me.btnManPosSet.Location = New System.Drawing.Point(257, 133)
        Me.btnManPosSet.Name = "btnManPosSet"
        Me.btnManPosSet.Size = New System.Drawing.Size(135, 23)
        Me.btnManPosSet.TabIndex = 129
        Me.btnManPosSet.Text = "Positionen übernehmen"
        Me.btnManPosSet.UseVisualStyleBackColor = True
        '
        'btnManPosFastDec
        '
        Me.btnManPosFastDec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnManPosFastDec.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnManPosFastDec.Location = New System.Drawing.Point(StreamMaxValue, 54)
        Me.btnManPosFastDec.Name = "btnManPosFastDec"
        Me.btnManPosFastDec.Size = New System.Drawing.Size(35, 23)
        Me.btnManPosFastDec.TabIndex = 128
        Me.btnManPosFastDec.Text = "<<<"
        Me.btnManPosFastDec.UseVisualStyleBackColor = True
        '
        'btnManPosSlowDec
        '
        Me.btnManPosSlowDec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnManPosSlowDec.Location = New System.Drawing.Point(78, 54)
        Me.btnManPosSlowDec.Name = "btnManPosSlowDec"
        Me.btnManPosSlowDec.Size = New System.Drawing.Size(35, 23)
        Me.btnManPosSlowDec.TabIndex = 127
        Me.btnManPosSlowDec.Text = "<"
        Me.btnManPosSlowDec.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnManPosSlowDec.UseVisualStyleBackColor = True
        '
        'lblManLowPos
        '
        Me.lblManLowPos.AutoSize = True
        Me.lblManLowPos.Location = New System.Drawing.Point(136, 139)
        Me.lblManLowPos.Name = "lblManLowPos"
        Me.lblManLowPos.Size = New System.Drawing.Size(111, BlockArrangeEdit)
        Me.lblManLowPos.TabIndex = 116
        Me.lblManLowPos.Text = "Kleinlast-Position [low]"
        '
        'lblManMidPos
        '
        Me.lblManMidPos.AutoSize = True
        Me.lblManMidPos.Location = New System.Drawing.Point(136, 115)
        Me.lblManMidPos.Name = "lblManMidPos"
        Me.lblManMidPos.Size = New System.Drawing.Size(132, BlockArrangeEdit)
        Me.lblManMidPos.TabIndex = 115
        Me.lblManMidPos.Text = "Zwischen-Position [middle]"
        '
        'btnManPosMedDec
        '
        Me.btnManPosMedDec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnManPosMedDec.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnManPosMedDec.Location = New System.Drawing.Point(44, 54)
        Me.btnManPosMedDec.Name = "btnManPosMedDec"
        Me.btnManPosMedDec.Size = New System.Drawing.Size(35, 23)
        Me.btnManPosMedDec.TabIndex = 126
        Me.btnManPosMedDec.Text = "<<"
        Me.btnManPosMedDec.UseVisualStyleBackColor = True
        '
        'lblManHighPos
        '
        Me.lblManHighPos.AutoSize = True
        Me.lblManHighPos.Location = New System.Drawing.Point(136, 91)
        Me.lblManHighPos.Name = "lblManHighPos"
        Me.lblManHighPos.Size = New System.Drawing.Size(92, BlockArrangeEdit)
        Me.lblManHighPos.TabIndex = 114
        Me.lblManHighPos.Text = "Auf-Position [high]"
        '
        'btnSetHigh
        '
        Me.btnSetHigh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnSetHigh.Location = New System.Drawing.Point(StreamMaxValue, 88)
        Me.btnSetHigh.Name = "btnSetHigh"
        Me.btnSetHigh.Size = New System.Drawing.Size(46, 22)
        Me.btnSetHigh.TabIndex = 113
        Me.btnSetHigh.Text = ">>"
        Me.btnSetHigh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSetHigh.UseVisualStyleBackColor = True
        '
        'btnManPosSlowInc
        '
        Me.btnManPosSlowInc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnManPosSlowInc.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnManPosSlowInc.Location = New System.Drawing.Point(185, 54)
        Me.btnManPosSlowInc.Name = "btnManPosSlowInc"
        Me.btnManPosSlowInc.Size = New System.Drawing.Size(35, 23)
        Me.btnManPosSlowInc.TabIndex = 125
        Me.btnManPosSlowInc.Text = ">"
        Me.btnManPosSlowInc.UseVisualStyleBackColor = True
        '
        'btnSetLow
        '
        Me.btnSetLow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnSetLow.Location = New System.Drawing.Point(StreamMaxValue, 136)
        Me.btnSetLow.Name = "btnSetLow"
        Me.btnSetLow.Size = New System.Drawing.Size(46, 22)
        Me.btnSetLow.TabIndex = 112
        Me.btnSetLow.Text = ">>"
        Me.btnSetLow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSetLow.UseVisualStyleBackColor = True
        '
        'btnSetMid
        '
        Me.btnSetMid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetMid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnSetMid.Location = New System.Drawing.Point(StreamMaxValue, 112)
        Me.btnSetMid.Name = "btnSetMid"
        Me.btnSetMid.Size = New System.Drawing.Size(46, 22)
        Me.btnSetMid.TabIndex = 111
        Me.btnSetMid.Text = ">>"
        Me.btnSetMid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSetMid.UseVisualStyleBackColor = True
        '
        'btnManPosFastInc
        '
        Me.btnManPosFastInc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnManPosFastInc.Location = New System.Drawing.Point(253, 54)
        Me.btnManPosFastInc.Name = "btnManPosFastInc"
        Me.btnManPosFastInc.Size = New System.Drawing.Size(35, 23)
        Me.btnManPosFastInc.TabIndex = 124
        Me.btnManPosFastInc.Text = ">>>"
        Me.btnManPosFastInc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnManPosFastInc.UseVisualStyleBackColor = True
        '
        'btnManPosDeak
        '
        Me.btnManPosDeak.ForeColor = System.Drawing.Color.Red
        Me.btnManPosDeak.Location = New System.Drawing.Point(289, RWWarnReset)
        Me.btnManPosDeak.Name = "btnManPosDeak"
        Me.btnManPosDeak.Size = New System.Drawing.Size(129, 23)
        Me.btnManPosDeak.TabIndex = 109
        Me.btnManPosDeak.Tag = "0"
        Me.btnManPosDeak.Text = "Deaktivieren"
        Me.btnManPosDeak.UseVisualStyleBackColor = True
        '
        'txtBxManMidPos
        '
        Me.txtBxManMidPos.BackColor = System.Drawing.SystemColors.Control
        Me.txtBxManMidPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBxManMidPos.Location = New System.Drawing.Point(62, 113)
        Me.txtBxManMidPos.Name = "txtBxManMidPos"
        Me.txtBxManMidPos.Size = New System.Drawing.Size(57, 20)
        Me.txtBxManMidPos.TabIndex = 6
        Me.txtBxManMidPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnManPosGoToPos
        '
        Me.btnManPosGoToPos.Location = New System.Drawing.Point(317, 56)
        Me.btnManPosGoToPos.Name = "btnManPosGoToPos"
        Me.btnManPosGoToPos.Size = New System.Drawing.Size(75, 23)
        Me.btnManPosGoToPos.TabIndex = 122
        Me.btnManPosGoToPos.Text = "anfahren"
        Me.btnManPosGoToPos.UseVisualStyleBackColor = True
        '
        'txtBxManHighPos
        '
        Me.txtBxManHighPos.AcceptsReturn = True
        Me.txtBxManHighPos.BackColor = System.Drawing.SystemColors.Control
        Me.txtBxManHighPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBxManHighPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtBxManHighPos.Location = New System.Drawing.Point(62, 89)
        Me.txtBxManHighPos.Name = "txtBxManHighPos"
        Me.txtBxManHighPos.Size = New System.Drawing.Size(57, 20)
        Me.txtBxManHighPos.TabIndex = 4
        Me.txtBxManHighPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBxManLowPos
        '
        Me.txtBxManLowPos.BackColor = System.Drawing.SystemColors.Control
        Me.txtBxManLowPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBxManLowPos.Location = New System.Drawing.Point(62, 137)
        Me.txtBxManLowPos.Name = "txtBxManLowPos"
        Me.txtBxManLowPos.Size = New System.Drawing.Size(57, 20)
        Me.txtBxManLowPos.TabIndex = 3
        Me.txtBxManLowPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnManPosMedInc
        '
        Me.btnManPosMedInc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnManPosMedInc.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnManPosMedInc.Location = New System.Drawing.Point(219, 54)
        Me.btnManPosMedInc.Name = "btnManPosMedInc"
        Me.btnManPosMedInc.Size = New System.Drawing.Size(35, 23)
        Me.btnManPosMedInc.TabIndex = 120
        Me.btnManPosMedInc.Text = ">>"
        Me.btnManPosMedInc.UseVisualStyleBackColor = True
        '
        'txtBxManPos
        '
        Me.txtBxManPos.BackColor = System.Drawing.Color.White
        Me.txtBxManPos.Location = New System.Drawing.Point(119, 56)
        Me.txtBxManPos.Name = "txtBxManPos"
        Me.txtBxManPos.Size = New System.Drawing.Size(60, 20)
        Me.txtBxManPos.TabIndex = 117
        Me.txtBxManPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpBxManInSim
        '
        Me.grpBxManInSim.Controls.Add(Me.cBxManDI2)
        Me.grpBxManInSim.Controls.Add(Me.cBxManDI1)
        Me.grpBxManInSim.Controls.Add(Me.btnManSimGoToPos)
        Me.grpBxManInSim.Controls.Add(Me.btnManDeaktSimIN)
        Me.grpBxManInSim.Controls.Add(Me.btnMan_plus008)
        Me.grpBxManInSim.Controls.Add(Me.btnMan_plus033)
        Me.grpBxManInSim.Controls.Add(Me.btnMan_minus033)
        Me.grpBxManInSim.Controls.Add(Me.btnMan_minus008)
        Me.grpBxManInSim.Controls.Add(Me.txtBxManSimIn)
        Me.grpBxManInSim.ForeColor = System.Drawing.Color.Black
        Me.grpBxManInSim.Location = New System.Drawing.Point(451, 407)
        Me.grpBxManInSim.Name = "grpBxManInSim"
        Me.grpBxManInSim.Size = New System.Drawing.Size(425, 113)
        Me.grpBxManInSim.TabIndex = 102
        Me.grpBxManInSim.TabStop = False
        Me.grpBxManInSim.Text = "[Handbetrieb] Eingänge simulieren"
        Me.grpBxManInSim.Visible = False
        '
        'cBxManDI2
        '
        Me.cBxManDI2.AutoSize = True
        Me.cBxManDI2.Location = New System.Drawing.Point(23, 54)
        Me.cBxManDI2.Name = "cBxManDI2"
        Me.cBxManDI2.Size = New System.Drawing.Size(113, 17)
        Me.cBxManDI2.TabIndex = 110
        Me.cBxManDI2.Text = "Digitaleingäng DI2"
        Me.cBxManDI2.UseVisualStyleBackColor = True
        '
        'cBxManDI1
        '
        Me.cBxManDI1.AutoSize = True
        Me.cBxManDI1.Location = New System.Drawing.Point(23, 28)
        Me.cBxManDI1.Name = "cBxManDI1"
        Me.cBxManDI1.Size = New System.Drawing.Size(113, 17)
        Me.cBxManDI1.TabIndex = 109
        Me.cBxManDI1.Text = "Digitaleingäng DI1"
        Me.cBxManDI1.UseVisualStyleBackColor = True
        '
        'btnManSimGoToPos
        '
        Me.btnManSimGoToPos.Location = New System.Drawing.Point(290, 80)
        Me.btnManSimGoToPos.Name = "btnManSimGoToPos"
        Me.btnManSimGoToPos.Size = New System.Drawing.Size(75, 23)
        Me.btnManSimGoToPos.TabIndex = 108
        Me.btnManSimGoToPos.Text = "anfahren"
        Me.btnManSimGoToPos.UseVisualStyleBackColor = True
        '
        'btnManDeaktSimIN
        '
        Me.btnManDeaktSimIN.ForeColor = System.Drawing.Color.Red
        Me.btnManDeaktSimIN.Location = New System.Drawing.Point(290, 15)
        Me.btnManDeaktSimIN.Name = "btnManDeaktSimIN"
        Me.btnManDeaktSimIN.Size = New System.Drawing.Size(129, 23)
        Me.btnManDeaktSimIN.TabIndex = 103
        Me.btnManDeaktSimIN.Tag = "0"
        Me.btnManDeaktSimIN.Text = "Deaktivieren"
        Me.btnManDeaktSimIN.UseVisualStyleBackColor = True
        '
        'btnMan_plus008
        '
        Me.btnMan_plus008.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMan_plus008.Location = New System.Drawing.Point(158, 78)
        Me.btnMan_plus008.Name = "btnMan_plus008"
        Me.btnMan_plus008.Size = New System.Drawing.Size(32, 23)
        Me.btnMan_plus008.TabIndex = 107
        Me.btnMan_plus008.Text = ">"
        Me.btnMan_plus008.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMan_plus008.UseVisualStyleBackColor = True
        '
        'btnMan_plus033
        '
        Me.btnMan_plus033.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMan_plus033.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMan_plus033.Location = New System.Drawing.Point(189, 78)
        Me.btnMan_plus033.Name = "btnMan_plus033"
        Me.btnMan_plus033.Size = New System.Drawing.Size(32, 23)
        Me.btnMan_plus033.TabIndex = 106
        Me.btnMan_plus033.Text = ">>"
        Me.btnMan_plus033.UseVisualStyleBackColor = True
        '
        'btnMan_minus033
        '
        Me.btnMan_minus033.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMan_minus033.Location = New System.Drawing.Point(23, 78)
        Me.btnMan_minus033.Name = "btnMan_minus033"
        Me.btnMan_minus033.Size = New System.Drawing.Size(32, 23)
        Me.btnMan_minus033.TabIndex = 105
        Me.btnMan_minus033.Text = "<<"
        Me.btnMan_minus033.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMan_minus033.UseVisualStyleBackColor = True
        '
        'btnMan_minus008
        '
        Me.btnMan_minus008.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMan_minus008.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMan_minus008.Location = New System.Drawing.Point(54, 78)
        Me.btnMan_minus008.Name = "btnMan_minus008"
        Me.btnMan_minus008.Size = New System.Drawing.Size(32, 23)
        Me.btnMan_minus008.TabIndex = 104
        Me.btnMan_minus008.Text = "<"
        Me.btnMan_minus008.UseVisualStyleBackColor = True
        '
        'txtBxManSimIn
        '
        Me.txtBxManSimIn.BackColor = System.Drawing.Color.White
        Me.txtBxManSimIn.Location = New System.Drawing.Point(92, 80)
        Me.txtBxManSimIn.Name = "txtBxManSimIn"
        Me.txtBxManSimIn.Size = New System.Drawing.Size(60, 20)
        Me.txtBxManSimIn.TabIndex = 98
        Me.txtBxManSimIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.IC40
        Me.PictureBox1.Location = New System.Drawing.Point(612, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(242, 173)
        Me.PictureBox1.TabIndex = 102
        Me.PictureBox1.TabStop = False
        '
        'grpBxCommissioning
        '
        Me.grpBxCommissioning.Controls.Add(Me.grpBxCalBVA)
        Me.grpBxCommissioning.Controls.Add(Me.grpBxDevelIntRef)
        Me.grpBxCommissioning.Controls.Add(Me.grpBxCalibAI)
        Me.grpBxCommissioning.Controls.Add(Me.grpBxCalibNull)
        Me.grpBxCommissioning.Location = New System.Drawing.Point(37, 343)
        Me.grpBxCommissioning.Name = "grpBxCommissioning"
        Me.grpBxCommissioning.Size = New System.Drawing.Size(812, 274)
        Me.grpBxCommissioning.TabIndex = 100
        Me.grpBxCommissioning.TabStop = False
        Me.grpBxCommissioning.Text = "Inbetriebnahme"
        Me.grpBxCommissioning.Visible = False
        '
        'grpBxCalBVA
        '
        Me.grpBxCalBVA.Controls.Add(Me.lblCalBVAopen2)
        Me.grpBxCalBVA.Controls.Add(Me.lblCalBVAclose2)
        Me.grpBxCalBVA.Controls.Add(Me.lblCalBVAopen1)
        Me.grpBxCalBVA.Controls.Add(Me.lblCalBVAclose1)
        Me.grpBxCalBVA.Controls.Add(Me.btnCalPosFastDec)
        Me.grpBxCalBVA.Controls.Add(Me.btnCalPosSlowDec)
        Me.grpBxCalBVA.Controls.Add(Me.btnCalPosMedDec)
        Me.grpBxCalBVA.Controls.Add(Me.btnCalPosSlowInc)
        Me.grpBxCalBVA.Controls.Add(Me.btnCalPosFastInc)
        Me.grpBxCalBVA.Controls.Add(Me.btnCalPosMedInc)
        Me.grpBxCalBVA.Controls.Add(Me.btnCalSetNullPos)
        Me.grpBxCalBVA.Location = New System.Drawing.Point(443, 20)
        Me.grpBxCalBVA.Name = "grpBxCalBVA"
        Me.grpBxCalBVA.Size = New System.Drawing.Size(347, 142)
        Me.grpBxCalBVA.TabIndex = 103
        Me.grpBxCalBVA.TabStop = False
        Me.grpBxCalBVA.Text = "Einstellen der Nullposition (ZU)"
        Me.grpBxCalBVA.Visible = False
        '
        'lblCalBVAopen2
        '
        Me.lblCalBVAopen2.AutoSize = True
        Me.lblCalBVAopen2.Location = New System.Drawing.Point(143, 48)
        Me.lblCalBVAopen2.Name = "lblCalBVAopen2"
        Me.lblCalBVAopen2.Size = New System.Drawing.Size(92, BlockArrangeEdit)
        Me.lblCalBVAopen2.TabIndex = 139
        Me.lblCalBVAopen2.Text = "Drehrichtung links"
        '
        'lblCalBVAclose2
        '
        Me.lblCalBVAclose2.AutoSize = True
        Me.lblCalBVAclose2.Location = New System.Drawing.Point(17, 48)
        Me.lblCalBVAclose2.Name = "lblCalBVAclose2"
        Me.lblCalBVAclose2.Size = New System.Drawing.Size(100, BlockArrangeEdit)
        Me.lblCalBVAclose2.TabIndex = 138
        Me.lblCalBVAclose2.Text = "Drehrichtung rechts"
        '
        'lblCalBVAopen1
        '
        Me.lblCalBVAopen1.AutoSize = True
        Me.lblCalBVAopen1.Location = New System.Drawing.Point(143, 29)
        Me.lblCalBVAopen1.Name = "lblCalBVAopen1"
        Me.lblCalBVAopen1.Size = New System.Drawing.Size(61, BlockArrangeEdit)
        Me.lblCalBVAopen1.TabIndex = 137
        Me.lblCalBVAopen1.Text = "AUF fahren"
        '
        'lblCalBVAclose1
        '
        Me.lblCalBVAclose1.AutoSize = True
        Me.lblCalBVAclose1.Location = New System.Drawing.Point(62, 29)
        Me.lblCalBVAclose1.Name = "lblCalBVAclose1"
        Me.lblCalBVAclose1.Size = New System.Drawing.Size(55, BlockArrangeEdit)
        Me.lblCalBVAclose1.TabIndex = 136
        Me.lblCalBVAclose1.Text = "ZU fahren"
        '
        'btnCalPosFastDec
        '
        Me.btnCalPosFastDec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalPosFastDec.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalPosFastDec.Location = New System.Drawing.Point(14, 71)
        Me.btnCalPosFastDec.Name = "btnCalPosFastDec"
        Me.btnCalPosFastDec.Size = New System.Drawing.Size(35, 23)
        Me.btnCalPosFastDec.TabIndex = 135
        Me.btnCalPosFastDec.Tag = "0"
        Me.btnCalPosFastDec.Text = "<<<"
        Me.btnCalPosFastDec.UseVisualStyleBackColor = True
        '
        'btnCalPosSlowDec
        '
        Me.btnCalPosSlowDec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalPosSlowDec.Location = New System.Drawing.Point(82, 71)
        Me.btnCalPosSlowDec.Name = "btnCalPosSlowDec"
        Me.btnCalPosSlowDec.Size = New System.Drawing.Size(35, 23)
        Me.btnCalPosSlowDec.TabIndex = 134
        Me.btnCalPosSlowDec.Text = "<"
        Me.btnCalPosSlowDec.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalPosSlowDec.UseVisualStyleBackColor = True
        '
        'btnCalPosMedDec
        '
        Me.btnCalPosMedDec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalPosMedDec.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalPosMedDec.Location = New System.Drawing.Point(48, 71)
        Me.btnCalPosMedDec.Name = "btnCalPosMedDec"
        Me.btnCalPosMedDec.Size = New System.Drawing.Size(35, 23)
        Me.btnCalPosMedDec.TabIndex = 133
        Me.btnCalPosMedDec.Text = "<<"
        Me.btnCalPosMedDec.UseVisualStyleBackColor = True
        '
        'btnCalPosSlowInc
        '
        Me.btnCalPosSlowInc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalPosSlowInc.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalPosSlowInc.Location = New System.Drawing.Point(146, 71)
        Me.btnCalPosSlowInc.Name = "btnCalPosSlowInc"
        Me.btnCalPosSlowInc.Size = New System.Drawing.Size(35, 23)
        Me.btnCalPosSlowInc.TabIndex = 132
        Me.btnCalPosSlowInc.Text = ">"
        Me.btnCalPosSlowInc.UseVisualStyleBackColor = True
        '
        'btnCalPosFastInc
        '
        Me.btnCalPosFastInc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalPosFastInc.Location = New System.Drawing.Point(214, 71)
        Me.btnCalPosFastInc.Name = "btnCalPosFastInc"
        Me.btnCalPosFastInc.Size = New System.Drawing.Size(35, 23)
        Me.btnCalPosFastInc.TabIndex = 131
        Me.btnCalPosFastInc.Text = ">>>"
        Me.btnCalPosFastInc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalPosFastInc.UseVisualStyleBackColor = True
        '
        'btnCalPosMedInc
        '
        Me.btnCalPosMedInc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalPosMedInc.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalPosMedInc.Location = New System.Drawing.Point(180, 71)
        Me.btnCalPosMedInc.Name = "btnCalPosMedInc"
        Me.btnCalPosMedInc.Size = New System.Drawing.Size(35, 23)
        Me.btnCalPosMedInc.TabIndex = 130
        Me.btnCalPosMedInc.Text = ">>"
        Me.btnCalPosMedInc.UseVisualStyleBackColor = True
        '
        'btnCalSetNullPos
        '
        Me.btnCalSetNullPos.Location = New System.Drawing.Point(14, 109)
        Me.btnCalSetNullPos.Name = "btnCalSetNullPos"
        Me.btnCalSetNullPos.Size = New System.Drawing.Size(133, 23)
        Me.btnCalSetNullPos.TabIndex = 0
        Me.btnCalSetNullPos.Text = "Nullposition übernehmen"
        Me.btnCalSetNullPos.UseVisualStyleBackColor = True
        '
        'grpBxDevelIntRef
        '
        Me.grpBxDevelIntRef.Controls.Add(Me.GroupBox11)
        Me.grpBxDevelIntRef.Controls.Add(Me.GroupBox10)
        Me.grpBxDevelIntRef.Controls.Add(Me.Button9)
        Me.grpBxDevelIntRef.Controls.Add(Me.Button8)
        Me.grpBxDevelIntRef.Controls.Add(Me.Button7)
        Me.grpBxDevelIntRef.Location = New System.Drawing.Point(443, 168)
        Me.grpBxDevelIntRef.Name = "grpBxDevelIntRef"
        Me.grpBxDevelIntRef.Size = New System.Drawing.Size(235, 292)
        Me.grpBxDevelIntRef.TabIndex = 3
        Me.grpBxDevelIntRef.TabStop = False
        Me.grpBxDevelIntRef.Text = "Interner Referenzschalter"
        Me.grpBxDevelIntRef.Visible = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label14)
        Me.GroupBox11.Controls.Add(Me.Label15)
        Me.GroupBox11.Controls.Add(Me.TextBox6)
        Me.GroupBox11.Controls.Add(Me.TextBox7)
        Me.GroupBox11.Location = New System.Drawing.Point(7, 198)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(223, 85)
        Me.GroupBox11.TabIndex = 4
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Aktueller Schaltpunkt"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(79, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(132, BlockArrangeEdit)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Unterer Schaltpunkt (AUF)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(79, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(126, BlockArrangeEdit)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Unterer Schaltpunkt (ZU)"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(7, 52)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(65, 20)
        Me.TextBox6.TabIndex = 1
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(7, 20)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(65, 20)
        Me.TextBox7.TabIndex = 0
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label13)
        Me.GroupBox10.Controls.Add(Me.Label12)
        Me.GroupBox10.Controls.Add(Me.TextBox5)
        Me.GroupBox10.Controls.Add(Me.TextBox4)
        Me.GroupBox10.Location = New System.Drawing.Point(7, 107)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(223, 85)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Kalibrierter Schaltpunkt"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(79, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(132, BlockArrangeEdit)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Unterer Schaltpunkt (AUF)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(79, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(126, BlockArrangeEdit)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Unterer Schaltpunkt (ZU)"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(7, 52)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(65, 20)
        Me.TextBox5.TabIndex = 1
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(7, 20)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(65, 20)
        Me.TextBox4.TabIndex = 0
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(7, 78)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(110, 23)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "Init-Sequenz"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(7, 49)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(110, 23)
        Me.Button8.TabIndex = 1
        Me.Button8.Text = "Nullabgleich"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(7, 19)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(110, 23)
        Me.Button7.TabIndex = 0
        Me.Button7.Text = "Auslesen"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'grpBxCalibAI
        '
        Me.grpBxCalibAI.Controls.Add(Me.txtBxCalAnaIN)
        Me.grpBxCalibAI.Controls.Add(Me.btnCal20mA)
        Me.grpBxCalibAI.Controls.Add(Me.GroupBox8)
        Me.grpBxCalibAI.Controls.Add(Me.btnCal4mA)
        Me.grpBxCalibAI.Location = New System.Drawing.Point(6, 168)
        Me.grpBxCalibAI.Name = "grpBxCalibAI"
        Me.grpBxCalibAI.Size = New System.Drawing.Size(418, 54)
        Me.grpBxCalibAI.TabIndex = 2
        Me.grpBxCalibAI.TabStop = False
        Me.grpBxCalibAI.Text = "Kalibration Analogeingang AI"
        Me.grpBxCalibAI.Visible = False
        '
        'txtBxCalAnaIN
        '
        Me.txtBxCalAnaIN.Location = New System.Drawing.Point(239, 23)
        Me.txtBxCalAnaIN.Name = "txtBxCalAnaIN"
        Me.txtBxCalAnaIN.Size = New System.Drawing.Size(47, 20)
        Me.txtBxCalAnaIN.TabIndex = 3
        '
        'btnCal20mA
        '
        Me.btnCal20mA.Location = New System.Drawing.Point(123, 21)
        Me.btnCal20mA.Name = "btnCal20mA"
        Me.btnCal20mA.Size = New System.Drawing.Size(110, 23)
        Me.btnCal20mA.TabIndex = 2
        Me.btnCal20mA.Text = "20mA Kalibration"
        Me.btnCal20mA.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(0, 108)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(200, 47)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "GroupBox8"
        '
        'btnCal4mA
        '
        Me.btnCal4mA.Location = New System.Drawing.Point(7, 20)
        Me.btnCal4mA.Name = "btnCal4mA"
        Me.btnCal4mA.Size = New System.Drawing.Size(110, 23)
        Me.btnCal4mA.TabIndex = 0
        Me.btnCal4mA.Text = "4mA Kalibration"
        Me.btnCal4mA.UseVisualStyleBackColor = True
        '
        'grpBxCalibNull
        '
        Me.grpBxCalibNull.Controls.Add(Me.lblCalibStatus2)
        Me.grpBxCalibNull.Controls.Add(Me.cbBxCalibStatusTmp)
        Me.grpBxCalibNull.Controls.Add(Me.btnCalStop)
        Me.grpBxCalibNull.Controls.Add(Me.btnCalStart)
        Me.grpBxCalibNull.Controls.Add(Me.grpBxCalDrive)
        Me.grpBxCalibNull.Location = New System.Drawing.Point(7, 20)
        Me.grpBxCalibNull.Name = "grpBxCalibNull"
        Me.grpBxCalibNull.Size = New System.Drawing.Size(417, 142)
        Me.grpBxCalibNull.TabIndex = 0
        Me.grpBxCalibNull.TabStop = False
        Me.grpBxCalibNull.Text = "Kalibration der Nullposition (ZU)"
        '
        'lblCalibStatus2
        '
        Me.lblCalibStatus2.AutoSize = True
        Me.lblCalibStatus2.Location = New System.Drawing.Point(282, 115)
        Me.lblCalibStatus2.Name = "lblCalibStatus2"
        Me.lblCalibStatus2.Size = New System.Drawing.Size(89, BlockArrangeEdit)
        Me.lblCalibStatus2.TabIndex = 99
        Me.lblCalibStatus2.Text = "Kalibrationsstatus"
        '
        'cbBxCalibStatusTmp
        '
        Me.cbBxCalibStatusTmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cbBxCalibStatusTmp.FormattingEnabled = True
        Me.cbBxCalibStatusTmp.Items.AddRange(New Object() {"(00) Anlaufstellung/ Standby", "(d0) Ruhestellungskontrolle", "(H0) Verzögerung", "(01) Gebläsevorlaufzeit", "(H1) Verzögerung", "(Ao) Maximale Leistung anfahren", "(d1) Abfrage Luftmangelsicherung", "(P1) Vorspülen", "(H2) Verzögerung", "(H7) Verzögerung", "(H8) Verzögerung", "(08) Betrieb/ Regelfreigabe", "(Ai) Zündleistung anfahren", "(d9) Luftüberwachung Nachspülzeit", "(P9) Nachspülen", "(Ac) Minimale Leistung anfahren", "(d0) Gebläse AUS-Kontrolle", "(C1) Ventilieren", "Störverriegelung", "Sicherheitsabschaltung", "(0.0.) Justierung der Klappe", "(tc) Ventilüberwachung", "(--) Gerät aus", "(03) Vorzündzeit", "(04) Sicherheitszeit 1", "(05) Flammenstabilisierungszeit 1", "(06) Sicherheitszeit 2", "(07) Flammenstabilisierungszeit 2", "(H8) Verzögerung", "(0.0.) Justierung der Klappe", "(A0) Kühlung", "(P0) Vorspülen", "(H0) Verzögerung", "(H1) Verzögerung", "(02) Sicherheitszeit 1", "(A2) Sicherheitszeit 1", "(03) Flammenstabilisierungszeit 1", "(A3) Flammenstabilisierungszeit 1", "(H4) Verzögerung", "(04) Betrieb Brenner 1", "(A4) Betrieb Brenner 1", "(A1) Luftvorlauf", "(H2) Verzögerung", "(H4) Verzögerung", "(H5) Verzögerung", "(06) Sicherheitszeit 2", "(A6) Sicherheitszeit 2", "(07) Flammenstabilisierungszeit 2", "(A7) Flammenstabilisierungszeit 2", "(H8) Verzögerung", "(08) Betrieb Brenner 2", "(A8) Betrieb Brenner 2", "(- ) -", "- -", "-", "-", "(A0) Luftnachlauf", "-", "-", "-", "-", "-", "-", "Keine Flamme", "Flamme detektiert", "TC Anlaufstellung / Standby", "Ventilprüfung erfolgreich", "Dichtheitsprüfung V1 aktiv", "Dichtheitsprüfung V2 aktiv", "Dichtheitsprüfung V2 OK, V1 aktiv", "Dichtheitsprüfung V1 OK, V2 aktiv", "Ventilprüfung fehlgeschlagen", "ZU-Position", "Kleinlastposition", "Zwischenposition", "Aufposition", "Öffnen", "Schließen", "Stopposition/Stillstand (3-Pkt-Schritt (BA5/BA10))", "MOTOR Stop durch BC-Soft oder Interner Fehler", "Kalibration aktiv", "Nullabgleich aktiv"})
        Me.cbBxCalibStatusTmp.Location = New System.Drawing.Point(7, 112)
        Me.cbBxCalibStatusTmp.Name = "cbBxCalibStatusTmp"
        Me.cbBxCalibStatusTmp.Size = New System.Drawing.Size(238, 20)
        Me.cbBxCalibStatusTmp.TabIndex = 98
        '
        'btnCalStop
        '
        Me.btnCalStop.Enabled = False
        Me.btnCalStop.Location = New System.Drawing.Point(285, 71)
        Me.btnCalStop.Name = "btnCalStop"
        Me.btnCalStop.Size = New System.Drawing.Size(119, 23)
        Me.btnCalStop.TabIndex = 2
        Me.btnCalStop.Tag = "0"
        Me.btnCalStop.Text = "Kalibration abbrechen"
        Me.btnCalStop.UseVisualStyleBackColor = True
        '
        'btnCalStart
        '
        Me.btnCalStart.Enabled = False
        Me.btnCalStart.Location = New System.Drawing.Point(285, 38)
        Me.btnCalStart.Name = "btnCalStart"
        Me.btnCalStart.Size = New System.Drawing.Size(119, 23)
        Me.btnCalStart.TabIndex = 1
        Me.btnCalStart.Tag = "0"
        Me.btnCalStart.Text = "Kalibration starten"
        Me.btnCalStart.UseVisualStyleBackColor = True
        '
        'grpBxCalDrive
        '
        Me.grpBxCalDrive.Controls.Add(Me.rbBVA)
        Me.grpBxCalDrive.Controls.Add(Me.rbBVH)
        Me.grpBxCalDrive.Location = New System.Drawing.Point(7, 25)
        Me.grpBxCalDrive.Name = "grpBxCalDrive"
        Me.grpBxCalDrive.Size = New System.Drawing.Size(237, 77)
        Me.grpBxCalDrive.TabIndex = 0
        Me.grpBxCalDrive.TabStop = False
        Me.grpBxCalDrive.Text = "Antrieb montiert auf"
        '
        'rbBVA
        '
        Me.rbBVA.AutoSize = True
        Me.rbBVA.Location = New System.Drawing.Point(6, 39)
        Me.rbBVA.Name = "rbBVA"
        Me.rbBVA.Size = New System.Drawing.Size(206, 17)
        Me.rbBVA.TabIndex = 1
        Me.rbBVA.Tag = "0"
        Me.rbBVA.Text = "BVA/BVG/VFC/LFC/BVAF/BVGF/frei"
        Me.rbBVA.UseVisualStyleBackColor = True
        '
        'rbBVH
        '
        Me.rbBVH.AutoSize = True
        Me.rbBVH.Location = New System.Drawing.Point(6, 16)
        Me.rbBVH.Name = "rbBVH"
        Me.rbBVH.Size = New System.Drawing.Size(87, 17)
        Me.rbBVH.TabIndex = 0
        Me.rbBVH.Tag = "0"
        Me.rbBVH.Text = "BVH / BVHS"
        Me.rbBVH.UseVisualStyleBackColor = True
        '
        'grpBxPositon
        '
        Me.grpBxPositon.Controls.Add(Me.lblProcISTValue)
        Me.grpBxPositon.Controls.Add(Me.lblProcSOLLValue)
        Me.grpBxPositon.Controls.Add(Me.btnManPos)
        Me.grpBxPositon.Controls.Add(Me.txtBxSollPosGrd)
        Me.grpBxPositon.Controls.Add(Me.txtBxIstPosGrd)
        Me.grpBxPositon.Controls.Add(Me.txtBxSollPosProz)
        Me.grpBxPositon.Controls.Add(Me.txtBxIstPosProz)
        Me.grpBxPositon.Location = New System.Drawing.Point(482, 298)
        Me.grpBxPositon.Name = "grpBxPositon"
        Me.grpBxPositon.Size = New System.Drawing.Size(424, 118)
        Me.grpBxPositon.TabIndex = 95
        Me.grpBxPositon.TabStop = False
        Me.grpBxPositon.Text = "Position"
        '
        'lblProcISTValue
        '
        Me.lblProcISTValue.AutoSize = True
        Me.lblProcISTValue.Location = New System.Drawing.Point(99, 24)
        Me.lblProcISTValue.Name = "lblProcISTValue"
        Me.lblProcISTValue.Size = New System.Drawing.Size(50, BlockArrangeEdit)
        Me.lblProcISTValue.TabIndex = 105
        Me.lblProcISTValue.Text = "IST Wert"
        '
        'lblProcSOLLValue
        '
        Me.lblProcSOLLValue.AutoSize = True
        Me.lblProcSOLLValue.Location = New System.Drawing.Point(StreamTimeCnt, 24)
        Me.lblProcSOLLValue.Name = "lblProcSOLLValue"
        Me.lblProcSOLLValue.Size = New System.Drawing.Size(50, BlockArrangeEdit)
        Me.lblProcSOLLValue.TabIndex = 104
        Me.lblProcSOLLValue.Text = "Soll Wert"
        '
        'btnManPos
        '
        Me.btnManPos.Location = New System.Drawing.Point(289, 67)
        Me.btnManPos.Name = "btnManPos"
        Me.btnManPos.Size = New System.Drawing.Size(129, 23)
        Me.btnManPos.TabIndex = 103
        Me.btnManPos.Tag = "0"
        Me.btnManPos.Text = "Handbetrieb"
        Me.btnManPos.UseVisualStyleBackColor = True
        '
        'txtBxSollPosGrd
        '
        Me.txtBxSollPosGrd.BackColor = System.Drawing.SystemColors.Control
        Me.txtBxSollPosGrd.Location = New System.Drawing.Point(14, 72)
        Me.txtBxSollPosGrd.Name = "txtBxSollPosGrd"
        Me.txtBxSollPosGrd.ReadOnly = True
        Me.txtBxSollPosGrd.Size = New System.Drawing.Size(57, 20)
        Me.txtBxSollPosGrd.TabIndex = 6
        '
        'txtBxIstPosGrd
        '
        Me.txtBxIstPosGrd.BackColor = System.Drawing.SystemColors.Control
        Me.txtBxIstPosGrd.Location = New System.Drawing.Point(102, 72)
        Me.txtBxIstPosGrd.Name = "txtBxIstPosGrd"
        Me.txtBxIstPosGrd.ReadOnly = True
        Me.txtBxIstPosGrd.Size = New System.Drawing.Size(58, 20)
        Me.txtBxIstPosGrd.TabIndex = 5
        '
        'txtBxSollPosProz
        '
        Me.txtBxSollPosProz.AcceptsReturn = True
        Me.txtBxSollPosProz.BackColor = System.Drawing.SystemColors.Control
        Me.txtBxSollPosProz.Location = New System.Drawing.Point(14, 46)
        Me.txtBxSollPosProz.Name = "txtBxSollPosProz"
        Me.txtBxSollPosProz.ReadOnly = True
        Me.txtBxSollPosProz.Size = New System.Drawing.Size(57, 20)
        Me.txtBxSollPosProz.TabIndex = 4
        '
        'txtBxIstPosProz
        '
        Me.txtBxIstPosProz.BackColor = System.Drawing.SystemColors.Control
        Me.txtBxIstPosProz.Location = New System.Drawing.Point(102, 46)
        Me.txtBxIstPosProz.Name = "txtBxIstPosProz"
        Me.txtBxIstPosProz.ReadOnly = True
        Me.txtBxIstPosProz.Size = New System.Drawing.Size(58, 20)
        Me.txtBxIstPosProz.TabIndex = 3
        '
        'grpBxOut
        '
        Me.grpBxOut.BackColor = System.Drawing.Color.Transparent
        Me.grpBxOut.Controls.Add(Me.pctBxOut2)
        Me.grpBxOut.Controls.Add(Me.pctBxOut1)
        Me.grpBxOut.Controls.Add(Me.lblRO2)
        Me.grpBxOut.Controls.Add(Me.lblRO1)
        Me.grpBxOut.Location = New System.Drawing.Point(728, 183)
        Me.grpBxOut.Name = "grpBxOut"
        Me.grpBxOut.Size = New System.Drawing.Size(424, 113)
        Me.grpBxOut.TabIndex = 94
        Me.grpBxOut.TabStop = False
        Me.grpBxOut.Text = "Ausgangssignal"
        '
        'pctBxOut2
        '
        Me.pctBxOut2.Image = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxOut2.InitialImage = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxOut2.Location = New System.Drawing.Point(32, 55)
        Me.pctBxOut2.Name = "pctBxOut2"
        Me.pctBxOut2.Size = New System.Drawing.Size(17, 17)
        Me.pctBxOut2.TabIndex = 103
        Me.pctBxOut2.TabStop = False
        '
        'pctBxOut1
        '
        Me.pctBxOut1.Image = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxOut1.InitialImage = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxOut1.Location = New System.Drawing.Point(32, 29)
        Me.pctBxOut1.Name = "pctBxOut1"
        Me.pctBxOut1.Size = New System.Drawing.Size(17, 17)
        Me.pctBxOut1.TabIndex = 102
        Me.pctBxOut1.TabStop = False
        '
        'lblRO2
        '
        Me.lblRO2.AutoSize = True
        Me.lblRO2.Location = New System.Drawing.Point(55, 59)
        Me.lblRO2.Name = "lblRO2"
        Me.lblRO2.Size = New System.Drawing.Size(61, BlockArrangeEdit)
        Me.lblRO2.TabIndex = 100
        Me.lblRO2.Text = "Relais RO2"
        '
        'lblRO1
        '
        Me.lblRO1.AutoSize = True
        Me.lblRO1.Location = New System.Drawing.Point(55, 33)
        Me.lblRO1.Name = "lblRO1"
        Me.lblRO1.Size = New System.Drawing.Size(61, BlockArrangeEdit)
        Me.lblRO1.TabIndex = 101
        Me.lblRO1.Text = "Relais RO1"
        '
        'grpBxIn
        '
        Me.grpBxIn.Controls.Add(Me.lblProcPrio)
        Me.grpBxIn.Controls.Add(Me.btnManSimIN)
        Me.grpBxIn.Controls.Add(Me.lblNegDI2)
        Me.grpBxIn.Controls.Add(Me.lblNegDI1)
        Me.grpBxIn.Controls.Add(Me.lblAnaIN)
        Me.grpBxIn.Controls.Add(Me.txtBxAnaIN)
        Me.grpBxIn.Controls.Add(Me.pctBxDigIN2)
        Me.grpBxIn.Controls.Add(Me.pctBxDigIN1)
        Me.grpBxIn.Controls.Add(Me.lblDigIN1)
        Me.grpBxIn.Controls.Add(Me.lblDigIN2)
        Me.grpBxIn.Location = New System.Drawing.Point(42, 213)
        Me.grpBxIn.Name = "grpBxIn"
        Me.grpBxIn.Size = New System.Drawing.Size(425, 124)
        Me.grpBxIn.TabIndex = 92
        Me.grpBxIn.TabStop = False
        Me.grpBxIn.Text = "Eingangssignal"
        '
        'lblProcPrio
        '
        Me.lblProcPrio.Location = New System.Drawing.Point(290, 25)
        Me.lblProcPrio.Name = "lblProcPrio"
        Me.lblProcPrio.Size = New System.Drawing.Size(129, 20)
        Me.lblProcPrio.TabIndex = 103
        '
        'btnManSimIN
        '
        Me.btnManSimIN.Location = New System.Drawing.Point(290, 82)
        Me.btnManSimIN.Name = "btnManSimIN"
        Me.btnManSimIN.Size = New System.Drawing.Size(129, 23)
        Me.btnManSimIN.TabIndex = 102
        Me.btnManSimIN.Tag = "0"
        Me.btnManSimIN.Text = "Handbetrieb"
        Me.btnManSimIN.UseVisualStyleBackColor = True
        '
        'lblNegDI2
        '
        Me.lblNegDI2.AutoSize = True
        Me.lblNegDI2.ForeColor = System.Drawing.Color.Red
        Me.lblNegDI2.Location = New System.Drawing.Point(144, 59)
        Me.lblNegDI2.Name = "lblNegDI2"
        Me.lblNegDI2.Size = New System.Drawing.Size(97, BlockArrangeEdit)
        Me.lblNegDI2.TabIndex = 101
        Me.lblNegDI2.Text = "negative Logik DI2"
        Me.lblNegDI2.Visible = False
        '
        'lblNegDI1
        '
        Me.lblNegDI1.AutoSize = True
        Me.lblNegDI1.ForeColor = System.Drawing.Color.Red
        Me.lblNegDI1.Location = New System.Drawing.Point(144, 33)
        Me.lblNegDI1.Name = "lblNegDI1"
        Me.lblNegDI1.Size = New System.Drawing.Size(97, BlockArrangeEdit)
        Me.lblNegDI1.TabIndex = 100
        Me.lblNegDI1.Text = "negative Logik DI1"
        Me.lblNegDI1.Visible = False
        '
        'lblAnaIN
        '
        Me.lblAnaIN.AutoSize = True
        Me.lblAnaIN.Location = New System.Drawing.Point(126, 82)
        Me.lblAnaIN.Name = "lblAnaIN"
        Me.lblAnaIN.Size = New System.Drawing.Size(123, BlockArrangeEdit)
        Me.lblAnaIN.TabIndex = 99
        Me.lblAnaIN.Text = "Analogeingang [4-20mA]"
        '
        'txtBxAnaIN
        '
        Me.txtBxAnaIN.BackColor = System.Drawing.SystemColors.Control
        Me.txtBxAnaIN.Location = New System.Drawing.Point(20, 79)
        Me.txtBxAnaIN.Name = "txtBxAnaIN"
        Me.txtBxAnaIN.ReadOnly = True
        Me.txtBxAnaIN.Size = New System.Drawing.Size(100, 20)
        Me.txtBxAnaIN.TabIndex = 98
        '
        'pctBxDigIN2
        '
        Me.pctBxDigIN2.Enabled = False
        Me.pctBxDigIN2.Image = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxDigIN2.InitialImage = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxDigIN2.Location = New System.Drawing.Point(20, 55)
        Me.pctBxDigIN2.Name = "pctBxDigIN2"
        Me.pctBxDigIN2.Size = New System.Drawing.Size(17, 17)
        Me.pctBxDigIN2.TabIndex = 97
        Me.pctBxDigIN2.TabStop = False
        '
        'pctBxDigIN1
        '
        Me.pctBxDigIN1.Enabled = False
        Me.pctBxDigIN1.Image = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxDigIN1.InitialImage = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxDigIN1.Location = New System.Drawing.Point(20, 29)
        Me.pctBxDigIN1.Name = "pctBxDigIN1"
        Me.pctBxDigIN1.Size = New System.Drawing.Size(17, 17)
        Me.pctBxDigIN1.TabIndex = 96
        Me.pctBxDigIN1.TabStop = False
        '
        'lblDigIN1
        '
        Me.lblDigIN1.AutoSize = True
        Me.lblDigIN1.Location = New System.Drawing.Point(43, 33)
        Me.lblDigIN1.Name = "lblDigIN1"
        Me.lblDigIN1.Size = New System.Drawing.Size(94, BlockArrangeEdit)
        Me.lblDigIN1.TabIndex = 95
        Me.lblDigIN1.Text = "Digitaleingäng DI1"
        '
        'lblDigIN2
        '
        Me.lblDigIN2.AutoSize = True
        Me.lblDigIN2.Location = New System.Drawing.Point(43, 59)
        Me.lblDigIN2.Name = "lblDigIN2"
        Me.lblDigIN2.Size = New System.Drawing.Size(94, BlockArrangeEdit)
        Me.lblDigIN2.TabIndex = 94
        Me.lblDigIN2.Text = "Digitaleingang DI2"
        '
        'grpBxStatus
        '
        Me.grpBxStatus.Controls.Add(Me.cbBxCalibStatus)
        Me.grpBxStatus.Controls.Add(Me.txtBxWarning)
        Me.grpBxStatus.Controls.Add(Me.lblWarning)
        Me.grpBxStatus.Controls.Add(Me.pctBxNull)
        Me.grpBxStatus.Controls.Add(Me.lbl100percent)
        Me.grpBxStatus.Controls.Add(Me.lbl0percent)
        Me.grpBxStatus.Controls.Add(Me.pctBxCalibration)
        Me.grpBxStatus.Controls.Add(Me.prgBrPosition)
        Me.grpBxStatus.Controls.Add(Me.pctBxManualMode)
        Me.grpBxStatus.Controls.Add(Me.lblHandbetrieb)
        Me.grpBxStatus.Controls.Add(Me.lblDevicState)
        Me.grpBxStatus.Controls.Add(Me.lblKalibration)
        Me.grpBxStatus.Controls.Add(Me.cbBxBetriebsStatus)
        Me.grpBxStatus.Controls.Add(Me.lblNullabgleich)
        Me.grpBxStatus.Controls.Add(Me.CbbxGeraeteStatus)
        Me.grpBxStatus.Controls.Add(Me.lblTemperature)
        Me.grpBxStatus.Controls.Add(Me.TxtBxFCode)
        Me.grpBxStatus.Controls.Add(Me.lblFCode)
        Me.grpBxStatus.Controls.Add(Me.txtBxtemperature)
        Me.grpBxStatus.Controls.Add(Me.lblOpState)
        Me.grpBxStatus.Location = New System.Drawing.Point(2, 4)
        Me.grpBxStatus.Name = "grpBxStatus"
        Me.grpBxStatus.Size = New System.Drawing.Size(518, 203)
        Me.grpBxStatus.TabIndex = 91
        Me.grpBxStatus.TabStop = False
        Me.grpBxStatus.Text = "Status"
        '
        'cbBxCalibStatus
        '
        Me.cbBxCalibStatus.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cbBxCalibStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cbBxCalibStatus.FormattingEnabled = True
        Me.cbBxCalibStatus.Items.AddRange(New Object() {"(00) Anlaufstellung/ Standby", "(d0) Ruhestellungskontrolle", "(H0) Verzögerung", "(01) Gebläsevorlaufzeit", "(H1) Verzögerung", "(Ao) Maximale Leistung anfahren", "(d1) Abfrage Luftmangelsicherung", "(P1) Vorspülen", "(H2) Verzögerung", "(H7) Verzögerung", "(H8) Verzögerung", "(08) Betrieb/ Regelfreigabe", "(Ai) Zündleistung anfahren", "(d9) Luftüberwachung Nachspülzeit", "(P9) Nachspülen", "(Ac) Minimale Leistung anfahren", "(d0) Gebläse AUS-Kontrolle", "(C1) Ventilieren", "Störverriegelung", "Sicherheitsabschaltung", "(0.0.) Justierung der Klappe", "(tc) Ventilüberwachung", "(--) Gerät aus", "(03) Vorzündzeit", "(04) Sicherheitszeit 1", "(05) Flammenstabilisierungszeit 1", "(06) Sicherheitszeit 2", "(07) Flammenstabilisierungszeit 2", "(H8) Verzögerung", "(0.0.) Justierung der Klappe", "(A0) Kühlung", "(P0) Vorspülen", "(H0) Verzögerung", "(H1) Verzögerung", "(02) Sicherheitszeit 1", "(A2) Sicherheitszeit 1", "(03) Flammenstabilisierungszeit 1", "(A3) Flammenstabilisierungszeit 1", "(H4) Verzögerung", "(04) Betrieb Brenner 1", "(A4) Betrieb Brenner 1", "(A1) Luftvorlauf", "(H2) Verzögerung", "(H4) Verzögerung", "(H5) Verzögerung", "(06) Sicherheitszeit 2", "(A6) Sicherheitszeit 2", "(07) Flammenstabilisierungszeit 2", "(A7) Flammenstabilisierungszeit 2", "(H8) Verzögerung", "(08) Betrieb Brenner 2", "(A8) Betrieb Brenner 2", "(- ) -", "- -", "-", "-", "(A0) Luftnachlauf", "-", "-", "-", "-", "-", "-", "Keine Flamme", "Flamme detektiert", "TC Anlaufstellung / Standby", "Ventilprüfung erfolgreich", "Dichtheitsprüfung V1 aktiv", "Dichtheitsprüfung V2 aktiv", "Dichtheitsprüfung V2 OK, V1 aktiv", "Dichtheitsprüfung V1 OK, V2 aktiv", "Ventilprüfung fehlgeschlagen", "ZU-Position", "Kleinlastposition", "Zwischenposition", "Aufposition", "Öffnen", "Schließen", "Stopposition/Stillstand (3-Pkt-Schritt (BA5/BA10))", "MOTOR Stop durch BC-Soft oder Interner Fehler", "Kalibration aktiv", "Nullabgleich aktiv"})
        Me.cbBxCalibStatus.Location = New System.Drawing.Point(140, 76)
        Me.cbBxCalibStatus.Name = "cbBxCalibStatus"
        Me.cbBxCalibStatus.Size = New System.Drawing.Size(238, 20)
        Me.cbBxCalibStatus.TabIndex = 97
        Me.cbBxCalibStatus.Visible = False
        '
        'txtBxWarning
        '
        Me.txtBxWarning.BackColor = System.Drawing.SystemColors.Control
        Me.txtBxWarning.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtBxWarning.Location = New System.Drawing.Point(140, 101)
        Me.txtBxWarning.Name = "txtBxWarning"
        Me.txtBxWarning.ReadOnly = True
        Me.txtBxWarning.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBxWarning.Size = New System.Drawing.Size(238, 20)
        Me.txtBxWarning.TabIndex = 96
        Me.txtBxWarning.TabStop = False
        '
        'lblWarning
        '
        Me.lblWarning.AutoSize = True
        Me.lblWarning.Location = New System.Drawing.Point(17, 104)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(51, BlockArrangeEdit)
        Me.lblWarning.TabIndex = 95
        Me.lblWarning.Text = "Warnung"
        '
        'pctBxNull
        '
        Me.pctBxNull.Image = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxNull.InitialImage = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxNull.Location = New System.Drawing.Point(402, 75)
        Me.pctBxNull.Name = "pctBxNull"
        Me.pctBxNull.Size = New System.Drawing.Size(17, 17)
        Me.pctBxNull.TabIndex = 93
        Me.pctBxNull.TabStop = False
        '
        'lbl100percent
        '
        Me.lbl100percent.AutoSize = True
        Me.lbl100percent.BackColor = System.Drawing.Color.Transparent
        Me.lbl100percent.Location = New System.Drawing.Point(357, 160)
        Me.lbl100percent.Name = "lbl100percent"
        Me.lbl100percent.Size = New System.Drawing.Size(33, BlockArrangeEdit)
        Me.lbl100percent.TabIndex = 9
        Me.lbl100percent.Text = "100%"
        '
        'lbl0percent
        '
        Me.lbl0percent.AutoSize = True
        Me.lbl0percent.BackColor = System.Drawing.Color.Transparent
        Me.lbl0percent.Location = New System.Drawing.Point(51, 160)
        Me.lbl0percent.Name = "lbl0percent"
        Me.lbl0percent.Size = New System.Drawing.Size(21, BlockArrangeEdit)
        Me.lbl0percent.TabIndex = 8
        Me.lbl0percent.Text = "0%"
        '
        'pctBxCalibration
        '
        Me.pctBxCalibration.Image = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxCalibration.InitialImage = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxCalibration.Location = New System.Drawing.Point(402, 49)
        Me.pctBxCalibration.Name = "pctBxCalibration"
        Me.pctBxCalibration.Size = New System.Drawing.Size(17, 17)
        Me.pctBxCalibration.TabIndex = 92
        Me.pctBxCalibration.TabStop = False
        '
        'prgBrPosition
        '
        Me.prgBrPosition.Location = New System.Drawing.Point(46, 156)
        Me.prgBrPosition.Name = "prgBrPosition"
        Me.prgBrPosition.Size = New System.Drawing.Size(353, 23)
        Me.prgBrPosition.TabIndex = 7
        '
        'pctBxManualMode
        '
        Me.pctBxManualMode.Image = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxManualMode.InitialImage = My.Resources.Resources.LED_BCSoft_inaktiv_17
        Me.pctBxManualMode.Location = New System.Drawing.Point(402, 23)
        Me.pctBxManualMode.Name = "pctBxManualMode"
        Me.pctBxManualMode.Size = New System.Drawing.Size(17, 17)
        Me.pctBxManualMode.TabIndex = 91
        Me.pctBxManualMode.TabStop = False
        '
        'lblHandbetrieb
        '
        Me.lblHandbetrieb.AutoSize = True
        Me.lblHandbetrieb.Location = New System.Drawing.Point(425, 27)
        Me.lblHandbetrieb.Name = "lblHandbetrieb"
        Me.lblHandbetrieb.Size = New System.Drawing.Size(65, BlockArrangeEdit)
        Me.lblHandbetrieb.TabIndex = 90
        Me.lblHandbetrieb.Text = "Handbetrieb"
        '
        'lblDevicState
        '
        Me.lblDevicState.AutoSize = True
        Me.lblDevicState.Location = New System.Drawing.Point(17, 27)
        Me.lblDevicState.Name = "lblDevicState"
        Me.lblDevicState.Size = New System.Drawing.Size(67, BlockArrangeEdit)
        Me.lblDevicState.TabIndex = 84
        Me.lblDevicState.Text = "Gerätestatus"
        '
        'lblKalibration
        '
        Me.lblKalibration.AutoSize = True
        Me.lblKalibration.Location = New System.Drawing.Point(425, 53)
        Me.lblKalibration.Name = "lblKalibration"
        Me.lblKalibration.Size = New System.Drawing.Size(56, BlockArrangeEdit)
        Me.lblKalibration.TabIndex = 89
        Me.lblKalibration.Text = "Kalibration"
        '
        'cbBxBetriebsStatus
        '
        Me.cbBxBetriebsStatus.BackColor = System.Drawing.SystemColors.Control
        Me.cbBxBetriebsStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cbBxBetriebsStatus.FormattingEnabled = True
        Me.cbBxBetriebsStatus.Items.AddRange(New Object() {"(00) Anlaufstellung/ Standby", "(d0) Ruhestellungskontrolle", "(H0) Verzögerung", "(01) Gebläsevorlaufzeit", "(H1) Verzögerung", "(Ao) Maximale Leistung anfahren", "(d1) Abfrage Luftmangelsicherung", "(P1) Vorspülen", "(H2) Verzögerung", "(H7) Verzögerung", "(H8) Verzögerung", "(08) Betrieb/ Regelfreigabe", "(Ai) Zündleistung anfahren", "(d9) Luftüberwachung Nachspülzeit", "(P9) Nachspülen", "(Ac) Minimale Leistung anfahren", "(d0) Gebläse AUS-Kontrolle", "(C1) Ventilieren", "Störverriegelung", "Sicherheitsabschaltung", "(0.0.) Justierung der Klappe", "(tc) Ventilüberwachung", "(--) Gerät aus", "(03) Vorzündzeit", "(04) Sicherheitszeit 1", "(05) Flammenstabilisierungszeit 1", "(06) Sicherheitszeit 2", "(07) Flammenstabilisierungszeit 2", "(H8) Verzögerung", "(0.0.) Justierung der Klappe", "(A0) Kühlung", "(P0) Vorspülen", "(H0) Verzögerung", "(H1) Verzögerung", "(02) Sicherheitszeit 1", "(A2) Sicherheitszeit 1", "(03) Flammenstabilisierungszeit 1", "(A3) Flammenstabilisierungszeit 1", "(H4) Verzögerung", "(04) Betrieb Brenner 1", "(A4) Betrieb Brenner 1", "(A1) Luftvorlauf", "(H2) Verzögerung", "(H4) Verzögerung", "(H5) Verzögerung", "(06) Sicherheitszeit 2", "(A6) Sicherheitszeit 2", "(07) Flammenstabilisierungszeit 2", "(A7) Flammenstabilisierungszeit 2", "(H8) Verzögerung", "(08) Betrieb Brenner 2", "(A8) Betrieb Brenner 2", "(- ) -", "- -", "-", "-", "(A0) Luftnachlauf", "-", "-", "-", "-", "-", "-", "Keine Flamme", "Flamme detektiert", "TC Anlaufstellung / Standby", "Ventilprüfung erfolgreich", "Dichtheitsprüfung V1 aktiv", "Dichtheitsprüfung V2 aktiv", "Dichtheitsprüfung V2 OK, V1 aktiv", "Dichtheitsprüfung V1 OK, V2 aktiv", "Ventilprüfung fehlgeschlagen", "ZU-Position", "Kleinlastposition", "Zwischenposition", "Aufposition", "Öffnen", "Schließen", "Stopposition/Stillstand (3-Pkt-Schritt (BA5/BA10))", "MOTOR Stop durch BC-Soft oder Interner Fehler", "Kalibration aktiv", "Nullabgleich aktiv"})
        Me.cbBxBetriebsStatus.Location = New System.Drawing.Point(140, 50)
        Me.cbBxBetriebsStatus.Name = "cbBxBetriebsStatus"
        Me.cbBxBetriebsStatus.Size = New System.Drawing.Size(238, 20)
        Me.cbBxBetriebsStatus.TabIndex = 17
        '
        'lblNullabgleich
        '
        Me.lblNullabgleich.AutoSize = True
        Me.lblNullabgleich.Location = New System.Drawing.Point(425, 79)
        Me.lblNullabgleich.Name = "lblNullabgleich"
        Me.lblNullabgleich.Size = New System.Drawing.Size(65, BlockArrangeEdit)
        Me.lblNullabgleich.TabIndex = 88
        Me.lblNullabgleich.Text = "Nullabgleich"
        '
        'CbbxGeraeteStatus
        '
        Me.CbbxGeraeteStatus.BackColor = System.Drawing.SystemColors.Control
        Me.CbbxGeraeteStatus.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.CbbxGeraeteStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.CbbxGeraeteStatus.ForeColor = System.Drawing.Color.Black
        Me.CbbxGeraeteStatus.FormattingEnabled = True
        Me.CbbxGeraeteStatus.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "240"})
        Me.CbbxGeraeteStatus.Location = New System.Drawing.Point(140, 24)
        Me.CbbxGeraeteStatus.Name = "CbbxGeraeteStatus"
        Me.CbbxGeraeteStatus.Size = New System.Drawing.Size(238, 20)
        Me.CbbxGeraeteStatus.TabIndex = 16
        '
        'lblTemperature
        '
        Me.lblTemperature.AutoSize = True
        Me.lblTemperature.Location = New System.Drawing.Point(17, 129)
        Me.lblTemperature.Name = "lblTemperature"
        Me.lblTemperature.Size = New System.Drawing.Size(61, BlockArrangeEdit)
        Me.lblTemperature.TabIndex = 87
        Me.lblTemperature.Text = "Temperatur"
        '
        'TxtBxFCode
        '
        Me.TxtBxFCode.BackColor = System.Drawing.SystemColors.Control
        Me.TxtBxFCode.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TxtBxFCode.Location = New System.Drawing.Point(140, 76)
        Me.TxtBxFCode.Name = "TxtBxFCode"
        Me.TxtBxFCode.ReadOnly = True
        Me.TxtBxFCode.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtBxFCode.Size = New System.Drawing.Size(238, 20)
        Me.TxtBxFCode.TabIndex = 6
        Me.TxtBxFCode.TabStop = False
        '
        'lblFCode
        '
        Me.lblFCode.AutoSize = True
        Me.lblFCode.Location = New System.Drawing.Point(17, 79)
        Me.lblFCode.Name = "lblFCode"
        Me.lblFCode.Size = New System.Drawing.Size(60, BlockArrangeEdit)
        Me.lblFCode.TabIndex = 86
        Me.lblFCode.Text = "Fehlercode"
        '
        'txtBxtemperature
        '
        Me.txtBxtemperature.BackColor = System.Drawing.SystemColors.Control
        Me.txtBxtemperature.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtBxtemperature.Location = New System.Drawing.Point(140, 126)
        Me.txtBxtemperature.Name = "txtBxtemperature"
        Me.txtBxtemperature.ReadOnly = True
        Me.txtBxtemperature.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBxtemperature.Size = New System.Drawing.Size(238, 20)
        Me.txtBxtemperature.TabIndex = 83
        Me.txtBxtemperature.TabStop = False
        '
        'lblOpState
        '
        Me.lblOpState.AutoSize = True
        Me.lblOpState.Location = New System.Drawing.Point(17, 53)
        Me.lblOpState.Name = "lblOpState"
        Me.lblOpState.Size = New System.Drawing.Size(73, BlockArrangeEdit)
        Me.lblOpState.TabIndex = 85
        Me.lblOpState.Text = "Betriebsstatus"
        '
        'TbPgParameters
        '
        Me.TbPgParameters.Controls.Add(Me.GrpBxParasFile)
        Me.TbPgParameters.Controls.Add(Me.GrpBxParaTool)
        Me.TbPgParameters.Controls.Add(Me.GrpBxParasDev)
        Me.TbPgParameters.Controls.Add(Me.ProgBarParas)
        Me.TbPgParameters.Controls.Add(Me.TCParameter)
        Me.TbPgParameters.Location = New System.Drawing.Point(4, 22)
        Me.TbPgParameters.Margin = New System.Windows.Forms.Padding(1)
        Me.TbPgParameters.Name = "TbPgParameters"
        Me.TbPgParameters.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgParameters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TbPgParameters.Size = New System.Drawing.Size(857, 545)
        Me.TbPgParameters.TabIndex = 7
        Me.TbPgParameters.Text = "Parameter"
        Me.TbPgParameters.UseVisualStyleBackColor = True
        '
        'GrpBxParasFile
        '
        Me.GrpBxParasFile.Controls.Add(Me.BtnSave)
        Me.GrpBxParasFile.Controls.Add(Me.BtnLoad)
        Me.GrpBxParasFile.Location = New System.Drawing.Point(577, 481)
        Me.GrpBxParasFile.Name = "GrpBxParasFile"
        Me.GrpBxParasFile.Size = New System.Drawing.Size(267, 46)
        Me.GrpBxParasFile.TabIndex = 19
        Me.GrpBxParasFile.TabStop = False
        Me.GrpBxParasFile.Text = "Projektdaten"
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(147, 15)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(114, 25)
        Me.BtnSave.TabIndex = 17
        Me.BtnSave.Text = "Save"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnLoad
        '
        Me.BtnLoad.Location = New System.Drawing.Point(5, 15)
        Me.BtnLoad.Name = "BtnLoad"
        Me.BtnLoad.Size = New System.Drawing.Size(114, 25)
        Me.BtnLoad.TabIndex = 16
        Me.BtnLoad.Text = "Load"
        Me.BtnLoad.UseVisualStyleBackColor = True
        '
        'GrpBxParaTool
        '
        Me.GrpBxParaTool.Controls.Add(Me.BtnValidateParas)
        Me.GrpBxParaTool.Controls.Add(Me.BtnSetDefaultParas)
        Me.GrpBxParaTool.Location = New System.Drawing.Point(285, 481)
        Me.GrpBxParaTool.Name = "GrpBxParaTool"
        Me.GrpBxParaTool.Size = New System.Drawing.Size(267, 46)
        Me.GrpBxParaTool.TabIndex = 18
        Me.GrpBxParaTool.TabStop = False
        Me.GrpBxParaTool.Visible = False
        '
        'BtnValidateParas
        '
        Me.BtnValidateParas.Location = New System.Drawing.Point(147, 15)
        Me.BtnValidateParas.Name = "BtnValidateParas"
        Me.BtnValidateParas.Size = New System.Drawing.Size(114, 25)
        Me.BtnValidateParas.TabIndex = BlockArrangeEdit
        Me.BtnValidateParas.Text = "ValidateParas"
        Me.BtnValidateParas.UseVisualStyleBackColor = True
        '
        'BtnSetDefaultParas
        '
        Me.BtnSetDefaultParas.Location = New System.Drawing.Point(5, 15)
        Me.BtnSetDefaultParas.Name = "BtnSetDefaultParas"
        Me.BtnSetDefaultParas.Size = New System.Drawing.Size(114, 25)
        Me.BtnSetDefaultParas.TabIndex = RWWarnReset
        Me.BtnSetDefaultParas.Text = "SetDefaultParas"
        Me.BtnSetDefaultParas.UseVisualStyleBackColor = True
        '
        'GrpBxParasDev
        '
        Me.GrpBxParasDev.Controls.Add(Me.BtnParasWrite)
        Me.GrpBxParasDev.Controls.Add(Me.BtnParasRead)
        Me.GrpBxParasDev.Location = New System.Drawing.Point(3, 481)
        Me.GrpBxParasDev.Name = "GrpBxParasDev"
        Me.GrpBxParasDev.Size = New System.Drawing.Size(267, 46)
        Me.GrpBxParasDev.TabIndex = 17
        Me.GrpBxParasDev.TabStop = False
        Me.GrpBxParasDev.Text = "Gerät"
        '
        'BtnParasWrite
        '
        Me.BtnParasWrite.Location = New System.Drawing.Point(147, 15)
        Me.BtnParasWrite.Name = "BtnParasWrite"
        Me.BtnParasWrite.Size = New System.Drawing.Size(114, 25)
        Me.BtnParasWrite.TabIndex = 7
        Me.BtnParasWrite.Text = "Eintragen"
        Me.BtnParasWrite.UseVisualStyleBackColor = True
        '
        'BtnParasRead
        '
        Me.BtnParasRead.Location = New System.Drawing.Point(5, 15)
        Me.BtnParasRead.Name = "BtnParasRead"
        Me.BtnParasRead.Size = New System.Drawing.Size(114, 25)
        Me.BtnParasRead.TabIndex = 6
        Me.BtnParasRead.Text = "Auslesen"
        Me.BtnParasRead.UseVisualStyleBackColor = True
        '
        'ProgBarParas
        '
        Me.ProgBarParas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgBarParas.Location = New System.Drawing.Point(3, 530)
        Me.ProgBarParas.Name = "ProgBarParas"
        Me.ProgBarParas.Size = New System.Drawing.Size(851, RWWarnReset)
        Me.ProgBarParas.TabIndex = 7
        Me.ProgBarParas.Visible = False
        '
        'TCParameter
        '
        Me.TCParameter.Controls.Add(Me.TbPgLimits)
        Me.TCParameter.Controls.Add(Me.TbPgIO)
        Me.TCParameter.Controls.Add(Me.TbPgExtras)
        Me.TCParameter.Dock = System.Windows.Forms.DockStyle.Top
        Me.TCParameter.ItemSize = New System.Drawing.Size(75, 18)
        Me.TCParameter.Location = New System.Drawing.Point(3, 3)
        Me.TCParameter.Name = "TCParameter"
        Me.TCParameter.SelectedIndex = 0
        Me.TCParameter.Size = New System.Drawing.Size(851, 472)
        Me.TCParameter.TabIndex = 0
        '
        'TbPgLimits
        '
        Me.TbPgLimits.AutoScroll = True
        Me.TbPgLimits.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TbPgLimits.Controls.Add(Me.BVCurve1)
        Me.TbPgLimits.Controls.Add(Me.pcBxOpBehave)
        Me.TbPgLimits.Controls.Add(Me.lblParaSet)
        Me.TbPgLimits.Controls.Add(Me.lbl_t4)
        Me.TbPgLimits.Controls.Add(Me.txtBx_t4)
        Me.TbPgLimits.Controls.Add(Me.cbBxParaSet)
        Me.TbPgLimits.Controls.Add(Me.lbl_t2)
        Me.TbPgLimits.Controls.Add(Me.txtBx_t2)
        Me.TbPgLimits.Controls.Add(Me.lbl_t3)
        Me.TbPgLimits.Controls.Add(Me.txtBx_t3)
        Me.TbPgLimits.Controls.Add(Me.lbl_t5)
        Me.TbPgLimits.Controls.Add(Me.txtBx_t5)
        Me.TbPgLimits.Controls.Add(Me.lbl_t6)
        Me.TbPgLimits.Controls.Add(Me.txtBx_t6)
        Me.TbPgLimits.Controls.Add(Me.lbl_t1)
        Me.TbPgLimits.Controls.Add(Me.txtBx_t1)
        Me.TbPgLimits.Controls.Add(Me.lblMidPos)
        Me.TbPgLimits.Controls.Add(Me.txtBxMid)
        Me.TbPgLimits.Controls.Add(Me.lblLowPos)
        Me.TbPgLimits.Controls.Add(Me.txtBxLow)
        Me.TbPgLimits.Controls.Add(Me.lblHighPos)
        Me.TbPgLimits.Controls.Add(Me.txtBxHigh)
        Me.TbPgLimits.Controls.Add(Me.grpBxCurve2)
        Me.TbPgLimits.Controls.Add(Me.ckBxShowCurve)
        Me.TbPgLimits.Controls.Add(Me.grpBxCurve1)
        Me.TbPgLimits.Controls.Add(Me.grpBxRuntime)
        Me.TbPgLimits.Controls.Add(Me.grpBxPriority)
        Me.TbPgLimits.Controls.Add(Me.lblOperation)
        Me.TbPgLimits.Controls.Add(Me.cbBxOpBehave)
        Me.TbPgLimits.Location = New System.Drawing.Point(4, 22)
        Me.TbPgLimits.Name = "TbPgLimits"
        Me.TbPgLimits.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgLimits.Size = New System.Drawing.Size(843, 446)
        Me.TbPgLimits.TabIndex = 0
        Me.TbPgLimits.Text = "Betriebsverhalten"
        Me.TbPgLimits.UseVisualStyleBackColor = True
        '
        'BVCurve1
        '
        charArea1.AxisX.Maximum = 20R
        charArea1.AxisX.Minimum = 4R
        charArea1.AxisX.Title = "[mA]"
        charArea1.AxisX.TitleAlignment = System.Drawing.StringAlignment.Far
        charArea1.AxisY.Maximum = 100.0R
        charArea1.AxisY.Minimum = 0R
        charArea1.AxisY.Title = "Position [%]"
        charArea1.AxisY.TitleAlignment = System.Drawing.StringAlignment.Far
        charArea1.CursorX.AutoScroll = False
        charArea1.Name = "ChartArea1"
        Me.BVCurve1.ChartAreas.Add(charArea1)
        Me.BVCurve1.Location = New System.Drawing.Point(99, 255)
        Me.BVCurve1.Name = "BVCurve1"
        Me.BVCurve1.PaletteCustomColors = New System.Drawing.Color() {System.Drawing.Color.Blue, System.Drawing.Color.Red}
        series1.ChartArea = "ChartArea1"
        series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        series1.Name = "Curve1"
        series2.ChartArea = "ChartArea1"
        series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        series2.Name = "Curve2"
        Me.BVCurve1.Series.Add(series1)
        Me.BVCurve1.Series.Add(series2)
        Me.BVCurve1.TabIndex = 35
        Me.BVCurve1.Text = "Chart1"
        Me.BVCurve1.Visible = False
        '
        'pcBxOpBehave
        '
        Me.pcBxOpBehave.BackColor = System.Drawing.SystemColors.Control
        Me.pcBxOpBehave.Location = New System.Drawing.Point(7, 42)
        Me.pcBxOpBehave.Name = "pcBxOpBehave"
        Me.pcBxOpBehave.Size = New System.Drawing.Size(426, 202)
        Me.pcBxOpBehave.TabIndex = 34
        Me.pcBxOpBehave.TabStop = False
        '
        'lblParaSet
        '
        Me.lblParaSet.AutoSize = True
        Me.lblParaSet.Location = New System.Drawing.Point(204, 347)
        Me.lblParaSet.Name = "lblParaSet"
        Me.lblParaSet.Size = New System.Drawing.Size(80, BlockArrangeEdit)
        Me.lblParaSet.TabIndex = 29
        Me.lblParaSet.Text = "Parametersätze"
        '
        'lbl_t4
        '
        Me.lbl_t4.AutoSize = True
        Me.lbl_t4.Location = New System.Drawing.Point(498, 129)
        Me.lbl_t4.Name = "lbl_t4"
        Me.lbl_t4.Size = New System.Drawing.Size(16, BlockArrangeEdit)
        Me.lbl_t4.TabIndex = 33
        Me.lbl_t4.Text = "t4"
        '
        'txtBx_t4
        '
        Me.txtBx_t4.Location = New System.Drawing.Point(456, 126)
        Me.txtBx_t4.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBx_t4.Name = "txtBx_t4"
        Me.txtBx_t4.Size = New System.Drawing.Size(36, 20)
        Me.txtBx_t4.TabIndex = 32
        Me.txtBx_t4.Tag = "0"
        Me.ToolTipFCU.SetToolTip(Me.txtBx_t4, "Wertebereich 0 - 25,5s")
        '
        'cbBxParaSet
        '
        Me.cbBxParaSet.FormattingEnabled = True
        Me.cbBxParaSet.Location = New System.Drawing.Point(7, 344)
        Me.cbBxParaSet.Name = "cbBxParaSet"
        Me.cbBxParaSet.Size = New System.Drawing.Size(191, 21)
        Me.cbBxParaSet.TabIndex = 28
        Me.cbBxParaSet.Visible = False
        '
        'lbl_t2
        '
        Me.lbl_t2.AutoSize = True
        Me.lbl_t2.Location = New System.Drawing.Point(498, 85)
        Me.lbl_t2.Name = "lbl_t2"
        Me.lbl_t2.Size = New System.Drawing.Size(16, BlockArrangeEdit)
        Me.lbl_t2.TabIndex = 27
        Me.lbl_t2.Text = "t2"
        '
        'txtBx_t2
        '
        Me.txtBx_t2.Location = New System.Drawing.Point(456, 82)
        Me.txtBx_t2.Name = "txtBx_t2"
        Me.txtBx_t2.Size = New System.Drawing.Size(36, 20)
        Me.txtBx_t2.TabIndex = 26
        Me.txtBx_t2.Tag = "0"
        Me.ToolTipFCU.SetToolTip(Me.txtBx_t2, "Wertebereich 0 - 25,5s")
        '
        'lbl_t3
        '
        Me.lbl_t3.AutoSize = True
        Me.lbl_t3.Location = New System.Drawing.Point(498, 107)
        Me.lbl_t3.Name = "lbl_t3"
        Me.lbl_t3.Size = New System.Drawing.Size(16, BlockArrangeEdit)
        Me.lbl_t3.TabIndex = 25
        Me.lbl_t3.Text = "t3"
        '
        'txtBx_t3
        '
        Me.txtBx_t3.Location = New System.Drawing.Point(456, 104)
        Me.txtBx_t3.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBx_t3.Name = "txtBx_t3"
        Me.txtBx_t3.Size = New System.Drawing.Size(36, 20)
        Me.txtBx_t3.TabIndex = 24
        Me.txtBx_t3.Tag = "0"
        Me.ToolTipFCU.SetToolTip(Me.txtBx_t3, "Wertebereich 0 - 25,5s")
        '
        'lbl_t5
        '
        Me.lbl_t5.AutoSize = True
        Me.lbl_t5.Location = New System.Drawing.Point(498, 151)
        Me.lbl_t5.Name = "lbl_t5"
        Me.lbl_t5.Size = New System.Drawing.Size(16, BlockArrangeEdit)
        Me.lbl_t5.TabIndex = 23
        Me.lbl_t5.Text = "t5"
        '
        'txtBx_t5
        '
        Me.txtBx_t5.Location = New System.Drawing.Point(456, 148)
        Me.txtBx_t5.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBx_t5.Name = "txtBx_t5"
        Me.txtBx_t5.Size = New System.Drawing.Size(36, 20)
        Me.txtBx_t5.TabIndex = 22
        Me.txtBx_t5.Tag = "0"
        Me.ToolTipFCU.SetToolTip(Me.txtBx_t5, "Wertebereich 0 - 25,5s")
        '
        'lbl_t6
        '
        Me.lbl_t6.AutoSize = True
        Me.lbl_t6.Location = New System.Drawing.Point(498, 173)
        Me.lbl_t6.Name = "lbl_t6"
        Me.lbl_t6.Size = New System.Drawing.Size(16, BlockArrangeEdit)
        Me.lbl_t6.TabIndex = 21
        Me.lbl_t6.Text = "t6"
        '
        'txtBx_t6
        '
        Me.txtBx_t6.Location = New System.Drawing.Point(456, 170)
        Me.txtBx_t6.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBx_t6.Name = "txtBx_t6"
        Me.txtBx_t6.Size = New System.Drawing.Size(36, 20)
        Me.txtBx_t6.TabIndex = 20
        Me.txtBx_t6.Tag = "0"
        Me.ToolTipFCU.SetToolTip(Me.txtBx_t6, "Wertebereich 0 - 25,5s")
        '
        'lbl_t1
        '
        Me.lbl_t1.AutoSize = True
        Me.lbl_t1.Location = New System.Drawing.Point(498, 62)
        Me.lbl_t1.Name = "lbl_t1"
        Me.lbl_t1.Size = New System.Drawing.Size(16, BlockArrangeEdit)
        Me.lbl_t1.TabIndex = 19
        Me.lbl_t1.Text = "t1"
        '
        'txtBx_t1
        '
        Me.txtBx_t1.Location = New System.Drawing.Point(456, 59)
        Me.txtBx_t1.Name = "txtBx_t1"
        Me.txtBx_t1.Size = New System.Drawing.Size(36, 20)
        Me.txtBx_t1.TabIndex = 18
        Me.txtBx_t1.Tag = "0"
        Me.ToolTipFCU.SetToolTip(Me.txtBx_t1, "Wertebereich 0-25,5s")
        '
        'lblMidPos
        '
        Me.lblMidPos.AutoSize = True
        Me.lblMidPos.Location = New System.Drawing.Point(88, 298)
        Me.lblMidPos.Name = "lblMidPos"
        Me.lblMidPos.Size = New System.Drawing.Size(132, BlockArrangeEdit)
        Me.lblMidPos.TabIndex = 17
        Me.lblMidPos.Text = "Zwischen-Position (middle)"
        '
        'txtBxMid
        '
        Me.txtBxMid.Location = New System.Drawing.Point(7, 295)
        Me.txtBxMid.Name = "txtBxMid"
        Me.txtBxMid.Size = New System.Drawing.Size(75, 20)
        Me.txtBxMid.TabIndex = 16
        Me.ToolTipFCU.SetToolTip(Me.txtBxMid, "Wertebereich 0-100%")
        '
        'lblLowPos
        '
        Me.lblLowPos.AutoSize = True
        Me.lblLowPos.Location = New System.Drawing.Point(88, 320)
        Me.lblLowPos.Name = "lblLowPos"
        Me.lblLowPos.Size = New System.Drawing.Size(111, BlockArrangeEdit)
        Me.lblLowPos.TabIndex = 15
        Me.lblLowPos.Text = "Kleinlast-Position (low)"
        '
        'txtBxLow
        '
        Me.txtBxLow.Location = New System.Drawing.Point(7, 317)
        Me.txtBxLow.Name = "txtBxLow"
        Me.txtBxLow.Size = New System.Drawing.Size(75, 20)
        Me.txtBxLow.TabIndex = 14
        Me.ToolTipFCU.SetToolTip(Me.txtBxLow, "Wertebereich 0-100%")
        '
        'lblHighPos
        '
        Me.lblHighPos.AutoSize = True
        Me.lblHighPos.Location = New System.Drawing.Point(88, 275)
        Me.lblHighPos.Name = "lblHighPos"
        Me.lblHighPos.Size = New System.Drawing.Size(92, BlockArrangeEdit)
        Me.lblHighPos.TabIndex = BlockArrangeEdit
        Me.lblHighPos.Text = "Auf-Position (high)"
        '
        'txtBxHigh
        '
        Me.txtBxHigh.Location = New System.Drawing.Point(7, 272)
        Me.txtBxHigh.Name = "txtBxHigh"
        Me.txtBxHigh.Size = New System.Drawing.Size(75, 20)
        Me.txtBxHigh.TabIndex = RWWarnReset
        Me.ToolTipFCU.SetToolTip(Me.txtBxHigh, "Wertebereich 10-100%")
        '
        'grpBxCurve2
        '
        Me.grpBxCurve2.Controls.Add(Me.btnCurve2)
        Me.grpBxCurve2.Controls.Add(Me.lblCurve2_20mA)
        Me.grpBxCurve2.Controls.Add(Me.txtBxCurve2_20mA)
        Me.grpBxCurve2.Controls.Add(Me.lblCurve2_16mA)
        Me.grpBxCurve2.Controls.Add(Me.txtBxCurve2_16mA)
        Me.grpBxCurve2.Controls.Add(Me.lblCurve2_12mA)
        Me.grpBxCurve2.Controls.Add(Me.txtBxCurve2_12mA)
        Me.grpBxCurve2.Controls.Add(Me.lblCurve2_8mA)
        Me.grpBxCurve2.Controls.Add(Me.txtBxCurve2_8mA)
        Me.grpBxCurve2.Controls.Add(Me.lblCurve2_4mA)
        Me.grpBxCurve2.Controls.Add(Me.txtBxCurve2_4mA)
        Me.grpBxCurve2.Location = New System.Drawing.Point(437, 255)
        Me.grpBxCurve2.Name = "grpBxCurve2"
        Me.grpBxCurve2.Size = New System.Drawing.Size(200, 165)
        Me.grpBxCurve2.TabIndex = StreamTimeCnt
        Me.grpBxCurve2.TabStop = False
        Me.grpBxCurve2.Text = "Kennlinie 2"
        Me.grpBxCurve2.Visible = False
        '
        'btnCurve2
        '
        Me.btnCurve2.Location = New System.Drawing.Point(7, 133)
        Me.btnCurve2.Name = "btnCurve2"
        Me.btnCurve2.Size = New System.Drawing.Size(139, 23)
        Me.btnCurve2.TabIndex = StreamMaxValue
        Me.btnCurve2.Text = "Linearisieren"
        Me.btnCurve2.UseVisualStyleBackColor = True
        '
        'lblCurve2_20mA
        '
        Me.lblCurve2_20mA.AutoSize = True
        Me.lblCurve2_20mA.Location = New System.Drawing.Point(58, 111)
        Me.lblCurve2_20mA.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCurve2_20mA.Name = "lblCurve2_20mA"
        Me.lblCurve2_20mA.Size = New System.Drawing.Size(94, BlockArrangeEdit)
        Me.lblCurve2_20mA.TabIndex = 9
        Me.lblCurve2_20mA.Text = "Position bei 20 mA"
        '
        'txtBxCurve2_20mA
        '
        Me.txtBxCurve2_20mA.Location = New System.Drawing.Point(7, 108)
        Me.txtBxCurve2_20mA.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxCurve2_20mA.Name = "txtBxCurve2_20mA"
        Me.txtBxCurve2_20mA.Size = New System.Drawing.Size(35, 20)
        Me.txtBxCurve2_20mA.TabIndex = 8
        '
        'lblCurve2_16mA
        '
        Me.lblCurve2_16mA.AutoSize = True
        Me.lblCurve2_16mA.Location = New System.Drawing.Point(58, 89)
        Me.lblCurve2_16mA.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCurve2_16mA.Name = "lblCurve2_16mA"
        Me.lblCurve2_16mA.Size = New System.Drawing.Size(94, BlockArrangeEdit)
        Me.lblCurve2_16mA.TabIndex = 7
        Me.lblCurve2_16mA.Text = "Position bei 16 mA"
        '
        'txtBxCurve2_16mA
        '
        Me.txtBxCurve2_16mA.Location = New System.Drawing.Point(7, 86)
        Me.txtBxCurve2_16mA.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxCurve2_16mA.Name = "txtBxCurve2_16mA"
        Me.txtBxCurve2_16mA.Size = New System.Drawing.Size(35, 20)
        Me.txtBxCurve2_16mA.TabIndex = 6
        '
        'lblCurve2_12mA
        '
        Me.lblCurve2_12mA.AutoSize = True
        Me.lblCurve2_12mA.Location = New System.Drawing.Point(58, 67)
        Me.lblCurve2_12mA.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCurve2_12mA.Name = "lblCurve2_12mA"
        Me.lblCurve2_12mA.Size = New System.Drawing.Size(94, BlockArrangeEdit)
        Me.lblCurve2_12mA.TabIndex = 5
        Me.lblCurve2_12mA.Text = "Position bei 12 mA"
        '
        'txtBxCurve2_12mA
        '
        Me.txtBxCurve2_12mA.Location = New System.Drawing.Point(7, 64)
        Me.txtBxCurve2_12mA.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxCurve2_12mA.Name = "txtBxCurve2_12mA"
        Me.txtBxCurve2_12mA.Size = New System.Drawing.Size(35, 20)
        Me.txtBxCurve2_12mA.TabIndex = 4
        '
        'lblCurve2_8mA
        '
        Me.lblCurve2_8mA.AutoSize = True
        Me.lblCurve2_8mA.Location = New System.Drawing.Point(58, 45)
        Me.lblCurve2_8mA.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCurve2_8mA.Name = "lblCurve2_8mA"
        Me.lblCurve2_8mA.Size = New System.Drawing.Size(88, BlockArrangeEdit)
        Me.lblCurve2_8mA.TabIndex = 3
        Me.lblCurve2_8mA.Text = "Position bei 8 mA"
        '
        'txtBxCurve2_8mA
        '
        Me.txtBxCurve2_8mA.Location = New System.Drawing.Point(7, 42)
        Me.txtBxCurve2_8mA.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxCurve2_8mA.Name = "txtBxCurve2_8mA"
        Me.txtBxCurve2_8mA.Size = New System.Drawing.Size(35, 20)
        Me.txtBxCurve2_8mA.TabIndex = 2
        '
        'lblCurve2_4mA
        '
        Me.lblCurve2_4mA.AutoSize = True
        Me.lblCurve2_4mA.Location = New System.Drawing.Point(58, 23)
        Me.lblCurve2_4mA.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCurve2_4mA.Name = "lblCurve2_4mA"
        Me.lblCurve2_4mA.Size = New System.Drawing.Size(88, BlockArrangeEdit)
        Me.lblCurve2_4mA.TabIndex = 1
        Me.lblCurve2_4mA.Text = "Position bei 4 mA"
        '
        'txtBxCurve2_4mA
        '
        Me.txtBxCurve2_4mA.Location = New System.Drawing.Point(7, 20)
        Me.txtBxCurve2_4mA.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxCurve2_4mA.Name = "txtBxCurve2_4mA"
        Me.txtBxCurve2_4mA.Size = New System.Drawing.Size(35, 20)
        Me.txtBxCurve2_4mA.TabIndex = 0
        '
        'ckBxShowCurve
        '
        Me.ckBxShowCurve.AutoSize = True
        Me.ckBxShowCurve.Location = New System.Drawing.Point(456, 227)
        Me.ckBxShowCurve.Name = "ckBxShowCurve"
        Me.ckBxShowCurve.Size = New System.Drawing.Size(115, 17)
        Me.ckBxShowCurve.TabIndex = 5
        Me.ckBxShowCurve.Text = "Kennlinie anzeigen"
        Me.ckBxShowCurve.UseVisualStyleBackColor = True
        '
        'grpBxCurve1
        '
        Me.grpBxCurve1.Controls.Add(Me.btnCurve1)
        Me.grpBxCurve1.Controls.Add(Me.lblCurve1_20mA)
        Me.grpBxCurve1.Controls.Add(Me.txtBxCurve1_20mA)
        Me.grpBxCurve1.Controls.Add(Me.lblCurve1_16mA)
        Me.grpBxCurve1.Controls.Add(Me.txtBxCurve1_16mA)
        Me.grpBxCurve1.Controls.Add(Me.lblCurve1_12mA)
        Me.grpBxCurve1.Controls.Add(Me.txtBxCurve1_12mA)
        Me.grpBxCurve1.Controls.Add(Me.lblCurve1_8mA)
        Me.grpBxCurve1.Controls.Add(Me.txtBxCurve1_8mA)
        Me.grpBxCurve1.Controls.Add(Me.lblCurve1_4mA)
        Me.grpBxCurve1.Controls.Add(Me.txtBxCurve1_4mA)
        Me.grpBxCurve1.ForeColor = System.Drawing.Color.Black
        Me.grpBxCurve1.Location = New System.Drawing.Point(634, 213)
        Me.grpBxCurve1.Name = "grpBxCurve1"
        Me.grpBxCurve1.Size = New System.Drawing.Size(200, 165)
        Me.grpBxCurve1.TabIndex = 4
        Me.grpBxCurve1.TabStop = False
        Me.grpBxCurve1.Text = "Kennlinie 1"
        Me.grpBxCurve1.Visible = False
        '
        'btnCurve1
        '
        Me.btnCurve1.Location = New System.Drawing.Point(7, 133)
        Me.btnCurve1.Name = "btnCurve1"
        Me.btnCurve1.Size = New System.Drawing.Size(139, 23)
        Me.btnCurve1.TabIndex = StreamMaxValue
        Me.btnCurve1.Text = "Linearisieren"
        Me.btnCurve1.UseVisualStyleBackColor = True
        '
        'lblCurve1_20mA
        '
        Me.lblCurve1_20mA.AutoSize = True
        Me.lblCurve1_20mA.Location = New System.Drawing.Point(58, 111)
        Me.lblCurve1_20mA.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCurve1_20mA.Name = "lblCurve1_20mA"
        Me.lblCurve1_20mA.Size = New System.Drawing.Size(94, BlockArrangeEdit)
        Me.lblCurve1_20mA.TabIndex = 9
        Me.lblCurve1_20mA.Text = "Position bei 20 mA"
        '
        'txtBxCurve1_20mA
        '
        Me.txtBxCurve1_20mA.Location = New System.Drawing.Point(7, 108)
        Me.txtBxCurve1_20mA.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxCurve1_20mA.Name = "txtBxCurve1_20mA"
        Me.txtBxCurve1_20mA.Size = New System.Drawing.Size(35, 20)
        Me.txtBxCurve1_20mA.TabIndex = 8
        '
        'lblCurve1_16mA
        '
        Me.lblCurve1_16mA.AutoSize = True
        Me.lblCurve1_16mA.Location = New System.Drawing.Point(58, 89)
        Me.lblCurve1_16mA.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCurve1_16mA.Name = "lblCurve1_16mA"
        Me.lblCurve1_16mA.Size = New System.Drawing.Size(94, BlockArrangeEdit)
        Me.lblCurve1_16mA.TabIndex = 7
        Me.lblCurve1_16mA.Text = "Position bei 16 mA"
        '
        'txtBxCurve1_16mA
        '
        Me.txtBxCurve1_16mA.Location = New System.Drawing.Point(7, 86)
        Me.txtBxCurve1_16mA.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxCurve1_16mA.Name = "txtBxCurve1_16mA"
        Me.txtBxCurve1_16mA.Size = New System.Drawing.Size(35, 20)
        Me.txtBxCurve1_16mA.TabIndex = 6
        '
        'lblCurve1_12mA
        '
        Me.lblCurve1_12mA.AutoSize = True
        Me.lblCurve1_12mA.Location = New System.Drawing.Point(58, 67)
        Me.lblCurve1_12mA.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCurve1_12mA.Name = "lblCurve1_12mA"
        Me.lblCurve1_12mA.Size = New System.Drawing.Size(94, BlockArrangeEdit)
        Me.lblCurve1_12mA.TabIndex = 5
        Me.lblCurve1_12mA.Text = "Position bei 12 mA"
        '
        'txtBxCurve1_12mA
        '
        Me.txtBxCurve1_12mA.Location = New System.Drawing.Point(7, 64)
        Me.txtBxCurve1_12mA.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxCurve1_12mA.Name = "txtBxCurve1_12mA"
        Me.txtBxCurve1_12mA.Size = New System.Drawing.Size(35, 20)
        Me.txtBxCurve1_12mA.TabIndex = 4
        '
        'lblCurve1_8mA
        '
        Me.lblCurve1_8mA.AutoSize = True
        Me.lblCurve1_8mA.Location = New System.Drawing.Point(58, 45)
        Me.lblCurve1_8mA.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCurve1_8mA.Name = "lblCurve1_8mA"
        Me.lblCurve1_8mA.Size = New System.Drawing.Size(88, BlockArrangeEdit)
        Me.lblCurve1_8mA.TabIndex = 3
        Me.lblCurve1_8mA.Text = "Position bei 8 mA"
        '
        'txtBxCurve1_8mA
        '
        Me.txtBxCurve1_8mA.Location = New System.Drawing.Point(7, 42)
        Me.txtBxCurve1_8mA.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxCurve1_8mA.Name = "txtBxCurve1_8mA"
        Me.txtBxCurve1_8mA.Size = New System.Drawing.Size(35, 20)
        Me.txtBxCurve1_8mA.TabIndex = 2
        '
        'lblCurve1_4mA
        '
        Me.lblCurve1_4mA.AutoSize = True
        Me.lblCurve1_4mA.Location = New System.Drawing.Point(58, 23)
        Me.lblCurve1_4mA.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCurve1_4mA.Name = "lblCurve1_4mA"
        Me.lblCurve1_4mA.Size = New System.Drawing.Size(88, BlockArrangeEdit)
        Me.lblCurve1_4mA.TabIndex = 1
        Me.lblCurve1_4mA.Text = "Position bei 4 mA"
        '
        'txtBxCurve1_4mA
        '
        Me.txtBxCurve1_4mA.Location = New System.Drawing.Point(7, 20)
        Me.txtBxCurve1_4mA.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxCurve1_4mA.Name = "txtBxCurve1_4mA"
        Me.txtBxCurve1_4mA.Size = New System.Drawing.Size(35, 20)
        Me.txtBxCurve1_4mA.TabIndex = 0
        '
        'grpBxRuntime
        '
        Me.grpBxRuntime.Controls.Add(Me.lblClose)
        Me.grpBxRuntime.Controls.Add(Me.txtBxClose)
        Me.grpBxRuntime.Controls.Add(Me.lblOpen)
        Me.grpBxRuntime.Controls.Add(Me.txtBxOpen)
        Me.grpBxRuntime.Location = New System.Drawing.Point(634, 118)
        Me.grpBxRuntime.Name = "grpBxRuntime"
        Me.grpBxRuntime.Size = New System.Drawing.Size(200, 67)
        Me.grpBxRuntime.TabIndex = 3
        Me.grpBxRuntime.TabStop = False
        Me.grpBxRuntime.Text = "Laufzeit"
        '
        'lblClose
        '
        Me.lblClose.AutoSize = True
        Me.lblClose.Location = New System.Drawing.Point(58, 45)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(99, BlockArrangeEdit)
        Me.lblClose.TabIndex = 3
        Me.lblClose.Text = "Schließen (20-4mA)"
        '
        'txtBxClose
        '
        Me.txtBxClose.Location = New System.Drawing.Point(7, 42)
        Me.txtBxClose.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxClose.Name = "txtBxClose"
        Me.txtBxClose.Size = New System.Drawing.Size(35, 20)
        Me.txtBxClose.TabIndex = 2
        '
        'lblOpen
        '
        Me.lblOpen.AutoSize = True
        Me.lblOpen.Location = New System.Drawing.Point(58, 23)
        Me.lblOpen.Name = "lblOpen"
        Me.lblOpen.Size = New System.Drawing.Size(84, BlockArrangeEdit)
        Me.lblOpen.TabIndex = 1
        Me.lblOpen.Text = "Öffnen (4-20mA)"
        '
        'txtBxOpen
        '
        Me.txtBxOpen.Location = New System.Drawing.Point(7, 20)
        Me.txtBxOpen.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBxOpen.Name = "txtBxOpen"
        Me.txtBxOpen.Size = New System.Drawing.Size(35, 20)
        Me.txtBxOpen.TabIndex = 0
        '
        'grpBxPriority
        '
        Me.grpBxPriority.Controls.Add(Me.rbAnaIn)
        Me.grpBxPriority.Controls.Add(Me.rbDigIN)
        Me.grpBxPriority.Location = New System.Drawing.Point(634, 42)
        Me.grpBxPriority.Name = "grpBxPriority"
        Me.grpBxPriority.Size = New System.Drawing.Size(200, 70)
        Me.grpBxPriority.TabIndex = 2
        Me.grpBxPriority.TabStop = False
        Me.grpBxPriority.Text = "Priorität"
        '
        'rbAnaIn
        '
        Me.rbAnaIn.AutoSize = True
        Me.rbAnaIn.Location = New System.Drawing.Point(23, 44)
        Me.rbAnaIn.Name = "rbAnaIn"
        Me.rbAnaIn.Size = New System.Drawing.Size(135, 17)
        Me.rbAnaIn.TabIndex = 1
        Me.rbAnaIn.TabStop = True
        Me.rbAnaIn.Text = "Analogeingang 4-20mA"
        Me.rbAnaIn.UseVisualStyleBackColor = True
        '
        'rbDigIN
        '
        Me.rbDigIN.AutoSize = True
        Me.rbDigIN.Location = New System.Drawing.Point(23, 20)
        Me.rbDigIN.Name = "rbDigIN"
        Me.rbDigIN.Size = New System.Drawing.Size(98, 17)
        Me.rbDigIN.TabIndex = 0
        Me.rbDigIN.TabStop = True
        Me.rbDigIN.Text = "Digitaleingänge"
        Me.rbDigIN.UseVisualStyleBackColor = True
        '
        'lblOperation
        '
        Me.lblOperation.AutoSize = True
        Me.lblOperation.Location = New System.Drawing.Point(143, StreamMaxValue)
        Me.lblOperation.Name = "lblOperation"
        Me.lblOperation.Size = New System.Drawing.Size(89, BlockArrangeEdit)
        Me.lblOperation.TabIndex = 1
        Me.lblOperation.Text = "Betriebsverhalten"
        '
        'cbBxOpBehave
        '
        Me.cbBxOpBehave.FormattingEnabled = True
        Me.cbBxOpBehave.Items.AddRange(New Object() {"", "Betriebsart 1", "Betriebsart 2", "Betriebsart 3", "Betriebsart 4", "Betriebsart 5", "Betriebsart 6", "Betriebsart 7", "Betriebsart 8", "Betriebsart 9", "Betriebsart 10", "Betriebsart 11", "Betriebsart 12", "Betriebsart 21", "Betriebsart 22", "Betriebsart 23", "Betriebsart 24", "Betriebsart 25", "Betriebsart 26", "Betriebsart 27"})
        Me.cbBxOpBehave.Location = New System.Drawing.Point(7, 7)
        Me.cbBxOpBehave.Name = "cbBxOpBehave"
        Me.cbBxOpBehave.Size = New System.Drawing.Size(121, 21)
        Me.cbBxOpBehave.TabIndex = 0
        '
        'TbPgIO
        '
        Me.TbPgIO.Controls.Add(Me.grpBxIOLimits)
        Me.TbPgIO.Controls.Add(Me.grpBxIOAIn)
        Me.TbPgIO.Controls.Add(Me.grpBxIOWarnings)
        Me.TbPgIO.Controls.Add(Me.grpBxIORelRO1)
        Me.TbPgIO.Controls.Add(Me.grpBxIODigIn)
        Me.TbPgIO.Controls.Add(Me.grpBxIORelRO2)
        Me.TbPgIO.Location = New System.Drawing.Point(4, 22)
        Me.TbPgIO.Name = "TbPgIO"
        Me.TbPgIO.Size = New System.Drawing.Size(843, 446)
        Me.TbPgIO.TabIndex = 6
        Me.TbPgIO.Text = "Ein-/Ausgänge"
        Me.TbPgIO.UseVisualStyleBackColor = True
        '
        'grpBxIOLimits
        '
        Me.grpBxIOLimits.Controls.Add(Me.lblLimitFullCycle)
        Me.grpBxIOLimits.Controls.Add(lblLimitDirection)
    End Sub

#End Region

End Class
