<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTopology
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTopology))
        Me.TV = New System.Windows.Forms.TreeView()
        Me.CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_UpLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_DownLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_ChangeName = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMS_ResetToFactorySettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_ChangeNetwork = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_DownloadNetwork = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_ChangeFSoE = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_DownloadFSoE = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_StartVerifyFSoE = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMS_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_SollIstVergleich = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_ReadFSoE = New System.Windows.Forms.ToolStripMenuItem()
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.lblTopology = New System.Windows.Forms.Label()
        Me.cbView = New System.Windows.Forms.ComboBox()
        Me.PnlInfo = New System.Windows.Forms.Panel()
        Me.LblHW = New System.Windows.Forms.Label()
        Me.LblTest = New System.Windows.Forms.Label()
        Me.LblSerialNr = New System.Windows.Forms.Label()
        Me.LblBaustand = New System.Windows.Forms.Label()
        Me.LblIdentNr = New System.Windows.Forms.Label()
        Me.LblFW = New System.Windows.Forms.Label()
        Me.LblMacAdr = New System.Windows.Forms.Label()
        Me.LblIPAdr = New System.Windows.Forms.Label()
        Me.lblname = New System.Windows.Forms.Label()
        Me.Lbl_FSoE = New System.Windows.Forms.Label()
        Me.CMS.SuspendLayout()
        Me.PnlInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'TV
        '
        Me.TV.AllowDrop = True
        Me.TV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TV.ContextMenuStrip = Me.CMS
        Me.TV.ImageIndex = 0
        Me.TV.ImageList = Me.IL
        Me.TV.Location = New System.Drawing.Point(-3, 46)
        Me.TV.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TV.Name = "TV"
        Me.TV.SelectedImageIndex = 0
        Me.TV.Size = New System.Drawing.Size(266, 450)
        Me.TV.TabIndex = 0
        '
        'CMS
        '
        Me.CMS.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_Open, Me.CMS_UpLoad, Me.CMS_DownLoad, Me.CMS_ChangeName, Me.CMS_Separator1, Me.CMS_ResetToFactorySettings, Me.CMS_ChangeNetwork, Me.CMS_DownloadNetwork, Me.CMS_ChangeFSoE, Me.CMS_DownloadFSoE, Me.CMS_StartVerifyFSoE, Me.CMS_Separator2, Me.CMS_Delete, Me.CMS_SollIstVergleich, Me.CMS_ReadFSoE})
        Me.CMS.Name = "CMS"
        Me.CMS.Size = New System.Drawing.Size(369, 432)
        '
        'CMS_Open
        '
        Me.CMS_Open.Name = "CMS_Open"
        Me.CMS_Open.Size = New System.Drawing.Size(368, 32)
        Me.CMS_Open.Text = "Geräteparametrierung öffnen"
        '
        'CMS_UpLoad
        '
        Me.CMS_UpLoad.Name = "CMS_UpLoad"
        Me.CMS_UpLoad.Size = New System.Drawing.Size(368, 32)
        Me.CMS_UpLoad.Text = "Parametrierung aus Gerät laden"
        '
        'CMS_DownLoad
        '
        Me.CMS_DownLoad.Name = "CMS_DownLoad"
        Me.CMS_DownLoad.Size = New System.Drawing.Size(368, 32)
        Me.CMS_DownLoad.Text = "Parametrierung in Gerät laden"
        '
        'CMS_ChangeName
        '
        Me.CMS_ChangeName.Name = "CMS_ChangeName"
        Me.CMS_ChangeName.Size = New System.Drawing.Size(368, 32)
        Me.CMS_ChangeName.Text = "Bezeichnung bearbeiten"
        '
        'CMS_Separator1
        '
        Me.CMS_Separator1.Name = "CMS_Separator1"
        Me.CMS_Separator1.Size = New System.Drawing.Size(365, 6)
        '
        'CMS_ResetToFactorySettings
        '
        Me.CMS_ResetToFactorySettings.Name = "CMS_ResetToFactorySettings"
        Me.CMS_ResetToFactorySettings.Size = New System.Drawing.Size(368, 32)
        Me.CMS_ResetToFactorySettings.Text = "Rücksetzen auf Werkseinstellungen"
        '
        'CMS_ChangeNetwork
        '
        Me.CMS_ChangeNetwork.Name = "CMS_ChangeNetwork"
        Me.CMS_ChangeNetwork.Size = New System.Drawing.Size(368, 32)
        Me.CMS_ChangeNetwork.Text = "Netzwerk-Konfig bearbeiten"
        '
        'CMS_DownloadNetwork
        '
        Me.CMS_DownloadNetwork.Name = "CMS_DownloadNetwork"
        Me.CMS_DownloadNetwork.Size = New System.Drawing.Size(368, 32)
        Me.CMS_DownloadNetwork.Text = "Netzwerk-Konfig übertragen"
        Me.CMS_DownloadNetwork.Visible = False
        '
        'CMS_ChangeFSoE
        '
        Me.CMS_ChangeFSoE.Enabled = False
        Me.CMS_ChangeFSoE.Name = "CMS_ChangeFSoE"
        Me.CMS_ChangeFSoE.Size = New System.Drawing.Size(368, 32)
        Me.CMS_ChangeFSoE.Text = "FSoE-Konfig bearbeiten"
        '
        'CMS_DownloadFSoE
        '
        Me.CMS_DownloadFSoE.Name = "CMS_DownloadFSoE"
        Me.CMS_DownloadFSoE.Size = New System.Drawing.Size(368, 32)
        Me.CMS_DownloadFSoE.Text = "FSoE-Konfig übertragen"
        '
        'CMS_StartVerifyFSoE
        '
        Me.CMS_StartVerifyFSoE.Enabled = False
        Me.CMS_StartVerifyFSoE.Name = "CMS_StartVerifyFSoE"
        Me.CMS_StartVerifyFSoE.Size = New System.Drawing.Size(368, 32)
        Me.CMS_StartVerifyFSoE.Text = "FSoE-Verifizierungsverfahren starten"
        '
        'CMS_Separator2
        '
        Me.CMS_Separator2.Name = "CMS_Separator2"
        Me.CMS_Separator2.Size = New System.Drawing.Size(365, 6)
        '
        'CMS_Delete
        '
        Me.CMS_Delete.Name = "CMS_Delete"
        Me.CMS_Delete.Size = New System.Drawing.Size(368, 32)
        Me.CMS_Delete.Text = "Gerät entfernen"
        '
        'CMS_SollIstVergleich
        '
        Me.CMS_SollIstVergleich.Enabled = False
        Me.CMS_SollIstVergleich.Name = "CMS_SollIstVergleich"
        Me.CMS_SollIstVergleich.Size = New System.Drawing.Size(368, 32)
        Me.CMS_SollIstVergleich.Text = "Soll-Ist-Vergleich"
        '
        'CMS_ReadFSoE
        '
        Me.CMS_ReadFSoE.Name = "CMS_ReadFSoE"
        Me.CMS_ReadFSoE.Size = New System.Drawing.Size(368, 32)
        Me.CMS_ReadFSoE.Text = "FSoE-Konfig auslesen"
        '
        'IL
        '
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        Me.IL.Images.SetKeyName(0, "PROFINET")
        Me.IL.Images.SetKeyName(1, "CATALOG")
        Me.IL.Images.SetKeyName(2, "DP_Device")
        Me.IL.Images.SetKeyName(3, "PN_Device")
        Me.IL.Images.SetKeyName(4, "PROFIBUS")
        Me.IL.Images.SetKeyName(5, "CATALOG_Online")
        Me.IL.Images.SetKeyName(6, "Catalog_Blink")
        Me.IL.Images.SetKeyName(7, "BCU")
        Me.IL.Images.SetKeyName(8, "BCU_blink.png")
        Me.IL.Images.SetKeyName(9, "BCU_error.png")
        Me.IL.Images.SetKeyName(10, "BCU_offline.png")
        Me.IL.Images.SetKeyName(11, "BCU_online.png")
        Me.IL.Images.SetKeyName(12, "BCU_SL_blink.png")
        Me.IL.Images.SetKeyName(13, "BCU_SL_error.png")
        Me.IL.Images.SetKeyName(14, "BCU_SL_offline.png")
        Me.IL.Images.SetKeyName(15, "BCU_SL_online.png")
        Me.IL.Images.SetKeyName(16, "FCU_blink.png")
        Me.IL.Images.SetKeyName(17, "FCU_error.png")
        Me.IL.Images.SetKeyName(18, "FCU_offline.png")
        Me.IL.Images.SetKeyName(19, "FCU_online.png")
        Me.IL.Images.SetKeyName(20, "FCU_SL_blink.png")
        Me.IL.Images.SetKeyName(21, "FCU_SL_error.png")
        Me.IL.Images.SetKeyName(22, "FCU_SL_offline.png")
        Me.IL.Images.SetKeyName(23, "FCU_SL_online.png")
        Me.IL.Images.SetKeyName(24, "TC_blink.png")
        Me.IL.Images.SetKeyName(25, "TC_error.png")
        Me.IL.Images.SetKeyName(26, "TC_offline.png")
        Me.IL.Images.SetKeyName(27, "TC_online.png")
        Me.IL.Images.SetKeyName(28, "UVC_blink.png")
        Me.IL.Images.SetKeyName(29, "UVC_error.png")
        Me.IL.Images.SetKeyName(30, "UVC_offline.png")
        Me.IL.Images.SetKeyName(31, "UVC_online.png")
        Me.IL.Images.SetKeyName(32, "IC_blink.png")
        Me.IL.Images.SetKeyName(33, "IC_error.png")
        Me.IL.Images.SetKeyName(34, "IC_offline.png")
        Me.IL.Images.SetKeyName(35, "IC_online.png")
        Me.IL.Images.SetKeyName(36, "CBFF_blink.png")
        Me.IL.Images.SetKeyName(37, "CBFF_offline.png")
        Me.IL.Images.SetKeyName(38, "CBFF_online.png")
        Me.IL.Images.SetKeyName(39, "FDU_offline.png")
        Me.IL.Images.SetKeyName(40, "FDU_online.png")
        '
        'lblTopology
        '
        Me.lblTopology.AutoSize = True
        Me.lblTopology.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopology.Location = New System.Drawing.Point(4, 9)
        Me.lblTopology.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTopology.Name = "lblTopology"
        Me.lblTopology.Size = New System.Drawing.Size(90, 20)
        Me.lblTopology.TabIndex = 1
        Me.lblTopology.Text = "Topologie"
        '
        'cbView
        '
        Me.cbView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbView.FormattingEnabled = True
        Me.cbView.Location = New System.Drawing.Point(122, 5)
        Me.cbView.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbView.Name = "cbView"
        Me.cbView.Size = New System.Drawing.Size(142, 28)
        Me.cbView.TabIndex = 2
        '
        'PnlInfo
        '
        Me.PnlInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlInfo.AutoSize = True
        Me.PnlInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PnlInfo.BackColor = System.Drawing.SystemColors.Control
        Me.PnlInfo.Controls.Add(Me.LblHW)
        Me.PnlInfo.Controls.Add(Me.LblTest)
        Me.PnlInfo.Controls.Add(Me.LblSerialNr)
        Me.PnlInfo.Controls.Add(Me.LblBaustand)
        Me.PnlInfo.Controls.Add(Me.LblIdentNr)
        Me.PnlInfo.Controls.Add(Me.LblFW)
        Me.PnlInfo.Controls.Add(Me.LblMacAdr)
        Me.PnlInfo.Controls.Add(Me.LblIPAdr)
        Me.PnlInfo.Controls.Add(Me.lblname)
        Me.PnlInfo.Controls.Add(Me.Lbl_FSoE)
        Me.PnlInfo.Location = New System.Drawing.Point(3, 497)
        Me.PnlInfo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PnlInfo.MinimumSize = New System.Drawing.Size(261, 229)
        Me.PnlInfo.Name = "PnlInfo"
        Me.PnlInfo.Size = New System.Drawing.Size(261, 229)
        Me.PnlInfo.TabIndex = 3
        '
        'LblHW
        '
        Me.LblHW.AutoSize = True
        Me.LblHW.Location = New System.Drawing.Point(4, 94)
        Me.LblHW.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblHW.Name = "LblHW"
        Me.LblHW.Size = New System.Drawing.Size(40, 20)
        Me.LblHW.TabIndex = 10
        Me.LblHW.Text = "HW:"
        '
        'LblTest
        '
        Me.LblTest.AutoSize = True
        Me.LblTest.Location = New System.Drawing.Point(9, 205)
        Me.LblTest.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblTest.Name = "LblTest"
        Me.LblTest.Size = New System.Drawing.Size(79, 20)
        Me.LblTest.TabIndex = 9
        Me.LblTest.Text = "TestLabel"
        Me.LblTest.Visible = False
        '
        'LblSerialNr
        '
        Me.LblSerialNr.AutoSize = True
        Me.LblSerialNr.Location = New System.Drawing.Point(6, 72)
        Me.LblSerialNr.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblSerialNr.Name = "LblSerialNr"
        Me.LblSerialNr.Size = New System.Drawing.Size(108, 20)
        Me.LblSerialNr.TabIndex = 8
        Me.LblSerialNr.Text = "Serienummer:"
        '
        'LblBaustand
        '
        Me.LblBaustand.AutoSize = True
        Me.LblBaustand.Location = New System.Drawing.Point(4, 52)
        Me.LblBaustand.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblBaustand.Name = "LblBaustand"
        Me.LblBaustand.Size = New System.Drawing.Size(82, 20)
        Me.LblBaustand.TabIndex = 7
        Me.LblBaustand.Text = "Baustand:"
        '
        'LblIdentNr
        '
        Me.LblIdentNr.AutoSize = True
        Me.LblIdentNr.Location = New System.Drawing.Point(4, 32)
        Me.LblIdentNr.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblIdentNr.Name = "LblIdentNr"
        Me.LblIdentNr.Size = New System.Drawing.Size(71, 20)
        Me.LblIdentNr.TabIndex = 6
        Me.LblIdentNr.Text = "Ident-Nr:"
        '
        'LblFW
        '
        Me.LblFW.AutoSize = True
        Me.LblFW.Location = New System.Drawing.Point(4, 12)
        Me.LblFW.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblFW.Name = "LblFW"
        Me.LblFW.Size = New System.Drawing.Size(38, 20)
        Me.LblFW.TabIndex = 5
        Me.LblFW.Text = "FW:"
        '
        'LblMacAdr
        '
        Me.LblMacAdr.AutoSize = True
        Me.LblMacAdr.Location = New System.Drawing.Point(4, 134)
        Me.LblMacAdr.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblMacAdr.Name = "LblMacAdr"
        Me.LblMacAdr.Size = New System.Drawing.Size(103, 20)
        Me.LblMacAdr.TabIndex = 4
        Me.LblMacAdr.Text = "MAC-Adress:"
        '
        'LblIPAdr
        '
        Me.LblIPAdr.AutoSize = True
        Me.LblIPAdr.Location = New System.Drawing.Point(4, 154)
        Me.LblIPAdr.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblIPAdr.Name = "LblIPAdr"
        Me.LblIPAdr.Size = New System.Drawing.Size(83, 20)
        Me.LblIPAdr.TabIndex = 3
        Me.LblIPAdr.Text = "IP-Adress:"
        '
        'lblname
        '
        Me.lblname.AutoSize = True
        Me.lblname.Location = New System.Drawing.Point(4, 114)
        Me.lblname.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(119, 20)
        Me.lblname.TabIndex = 2
        Me.lblname.Text = "Netzwerkname:"
        '
        'Lbl_FSoE
        '
        Me.Lbl_FSoE.AutoSize = True
        Me.Lbl_FSoE.Location = New System.Drawing.Point(4, 174)
        Me.Lbl_FSoE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_FSoE.Name = "Lbl_FSoE"
        Me.Lbl_FSoE.Size = New System.Drawing.Size(88, 20)
        Me.Lbl_FSoE.TabIndex = 0
        Me.Lbl_FSoE.Text = "SafetyLink:"
        '
        'ucTopology
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.cbView)
        Me.Controls.Add(Me.PnlInfo)
        Me.Controls.Add(Me.lblTopology)
        Me.Controls.Add(Me.TV)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "ucTopology"
        Me.Size = New System.Drawing.Size(270, 731)
        Me.CMS.ResumeLayout(False)
        Me.PnlInfo.ResumeLayout(False)
        Me.PnlInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TV As System.Windows.Forms.TreeView
    Friend WithEvents lblTopology As System.Windows.Forms.Label
    Friend WithEvents cbView As System.Windows.Forms.ComboBox
    Friend WithEvents CMS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMS_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents CMS_ResetToFactorySettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_UpLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_DownLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMS_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMS_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PnlInfo As System.Windows.Forms.Panel
    Friend WithEvents Lbl_FSoE As System.Windows.Forms.Label
    Friend WithEvents LblIPAdr As System.Windows.Forms.Label
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents CMS_ChangeNetwork As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_DownloadNetwork As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_ChangeFSoE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_DownloadFSoE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_ChangeName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblSerialNr As System.Windows.Forms.Label
    Friend WithEvents LblBaustand As System.Windows.Forms.Label
    Friend WithEvents LblIdentNr As System.Windows.Forms.Label
    Friend WithEvents LblFW As System.Windows.Forms.Label
    Friend WithEvents LblMacAdr As System.Windows.Forms.Label
    Friend WithEvents CMS_SollIstVergleich As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_StartVerifyFSoE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblTest As System.Windows.Forms.Label
    Friend WithEvents CMS_ReadFSoE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblHW As System.Windows.Forms.Label
End Class
