Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TSM_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_File_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_File_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_File_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_File_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_File_Separator = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_File_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_File_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_File_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_File_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_File_ProjectProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_File_Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_File_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_File_PrinterSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_File_Separator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_File_End = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Target = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Target_Upload = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Target_UploadAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Target_Download = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Target_DownloadAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Target_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Target_SearchAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.T_Subnet = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Language = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Language_DE = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Language_EN = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Language_FR = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Language_IT = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Language_ES = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_options_UnitTemperature = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_options_UnitTemperature_C = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_options_UnitTemperature_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_options_UnitTemperature_K = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Login = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_ChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_UserManagement = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Options_InstallDeviceTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Options_Options = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Options_Interface = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Options_WSOrderPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenloggerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Options_Simulation = New System.Windows.Forms.ToolStripMenuItem()
        Me.TelegrammmonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DlgProjektabfrageTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_View = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_View_Topology = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_View_Catalog = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_View_Terminal = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_View_AutoTerminal = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_View_Separator = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_View_TopoLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_View_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_View_SideBySide = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Help_Content = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Help_Separator = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Help_Homepage = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Help_Email = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSP_Help_Documentation = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sensor = New System.Windows.Forms.ToolStripMenuItem()
        Me.IC40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UVC = New System.Windows.Forms.ToolStripMenuItem()
        Me.FDU5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.System400 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BCU46x = New System.Windows.Forms.ToolStripMenuItem()
        Me.BCU480 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BCM400B1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BCM400B2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.System500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BCU56x = New System.Windows.Forms.ToolStripMenuItem()
        Me.BCU570 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BCU580 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FCU50x = New System.Windows.Forms.ToolStripMenuItem()
        Me.BCM500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Help_Support = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Help_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Help_Info = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Develope = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Develope_ScanProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevelopedeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLblConnection = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLblInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SC = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UcCatalog1 = New LorleZo.ucCatalog()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSB_Open = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Upload = New System.Windows.Forms.ToolStripButton()
        Me.TSB_UploadAll = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Download = New System.Windows.Forms.ToolStripButton()
        Me.TSB_DownloadAll = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_SaveProtocoleFile = New System.Windows.Forms.ToolStripButton()
        Me.TSB_CreateZip = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_UserName = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSL_WSOrderPath = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TSB_Test2 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ContextMenuStrip_TabControl = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_CloseOthers = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_Separator = New System.Windows.Forms.ToolStripSeparator()
        Me.CMS_SideBySide = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.OnlineTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CyclicTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SC.Panel1.SuspendLayout()
        Me.SC.Panel2.SuspendLayout()
        Me.SC.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ContextMenuStrip_TabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_File, Me.TSM_Target, Me.TSM_Options, Me.TSM_View, Me.TSM_Help, Me.TSM_Develope})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 1, 0, 1)
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'TSM_File
        '
        Me.TSM_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_File_New, Me.TSM_File_Open, Me.TSM_File_Save, Me.TSM_File_SaveAs, Me.TSM_File_Separator, Me.TSM_File_1, Me.TSM_File_2, Me.TSM_File_3, Me.TSM_File_Separator2, Me.TSM_File_ProjectProperties, Me.TSM_File_Separator3, Me.TSM_File_Print, Me.TSM_File_PrinterSetup, Me.TSM_File_Separator4, Me.TSM_File_End})
        Me.TSM_File.Name = "TSM_File"
        Me.TSM_File.Size = New System.Drawing.Size(46, 22)
        Me.TSM_File.Text = "Datei"
        '
        'TSM_File_New
        '
        Me.TSM_File_New.Name = "TSM_File_New"
        Me.TSM_File_New.Size = New System.Drawing.Size(196, 22)
        Me.TSM_File_New.Text = "Neues Projekt"
        '
        'TSM_File_Open
        '
        Me.TSM_File_Open.Name = "TSM_File_Open"
        Me.TSM_File_Open.Size = New System.Drawing.Size(196, 22)
        Me.TSM_File_Open.Text = "Projekt öffnen"
        '
        'TSM_File_Save
        '
        Me.TSM_File_Save.Name = "TSM_File_Save"
        Me.TSM_File_Save.Size = New System.Drawing.Size(196, 22)
        Me.TSM_File_Save.Text = "Projekt speichern"
        '
        'TSM_File_SaveAs
        '
        Me.TSM_File_SaveAs.Name = "TSM_File_SaveAs"
        Me.TSM_File_SaveAs.Size = New System.Drawing.Size(196, 22)
        Me.TSM_File_SaveAs.Text = "Projekt speichern unter"
        '
        'TSM_File_Separator
        '
        Me.TSM_File_Separator.Name = "TSM_File_Separator"
        Me.TSM_File_Separator.Size = New System.Drawing.Size(193, 6)
        '
        'TSM_File_1
        '
        Me.TSM_File_1.Name = "TSM_File_1"
        Me.TSM_File_1.Size = New System.Drawing.Size(196, 22)
        Me.TSM_File_1.Text = "MyFirst"
        '
        'TSM_File_2
        '
        Me.TSM_File_2.Name = "TSM_File_2"
        Me.TSM_File_2.Size = New System.Drawing.Size(196, 22)
        Me.TSM_File_2.Text = "Projekt 2"
        Me.TSM_File_2.Visible = False
        '
        'TSM_File_3
        '
        Me.TSM_File_3.Name = "TSM_File_3"
        Me.TSM_File_3.Size = New System.Drawing.Size(196, 22)
        Me.TSM_File_3.Text = "Projekt 3"
        Me.TSM_File_3.Visible = False
        '
        'TSM_File_Separator2
        '
        Me.TSM_File_Separator2.Name = "TSM_File_Separator2"
        Me.TSM_File_Separator2.Size = New System.Drawing.Size(193, 6)
        '
        'TSM_File_ProjectProperties
        '
        Me.TSM_File_ProjectProperties.Name = "TSM_File_ProjectProperties"
        Me.TSM_File_ProjectProperties.Size = New System.Drawing.Size(196, 22)
        Me.TSM_File_ProjectProperties.Text = "Projekteigenschaften"
        '
        'TSM_File_Separator3
        '
        Me.TSM_File_Separator3.Name = "TSM_File_Separator3"
        Me.TSM_File_Separator3.Size = New System.Drawing.Size(193, 6)
        '
        'TSM_File_Print
        '
        Me.TSM_File_Print.Name = "TSM_File_Print"
        Me.TSM_File_Print.Size = New System.Drawing.Size(196, 22)
        Me.TSM_File_Print.Text = "Drucken"
        '
        'TSM_File_PrinterSetup
        '
        Me.TSM_File_PrinterSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestToolStripMenuItem})
        Me.TSM_File_PrinterSetup.Name = "TSM_File_PrinterSetup"
        Me.TSM_File_PrinterSetup.Size = New System.Drawing.Size(196, 22)
        Me.TSM_File_PrinterSetup.Text = "Drucker einrichten"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.TestToolStripMenuItem.Text = "Test"
        '
        'TSM_File_Separator4
        '
        Me.TSM_File_Separator4.Name = "TSM_File_Separator4"
        Me.TSM_File_Separator4.Size = New System.Drawing.Size(193, 6)
        '
        'TSM_File_End
        '
        Me.TSM_File_End.Name = "TSM_File_End"
        Me.TSM_File_End.Size = New System.Drawing.Size(196, 22)
        Me.TSM_File_End.Text = "Beenden"
        '
        'TSM_Target
        '
        Me.TSM_Target.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Target_Upload, Me.TSM_Target_UploadAll, Me.TSM_Target_Download, Me.TSM_Target_DownloadAll, Me.TSM_Target_Separator2, Me.TSM_Target_SearchAll, Me.T_Subnet})
        Me.TSM_Target.Name = "TSM_Target"
        Me.TSM_Target.Size = New System.Drawing.Size(75, 22)
        Me.TSM_Target.Text = "Zielsystem"
        '
        'TSM_Target_Upload
        '
        Me.TSM_Target_Upload.Name = "TSM_Target_Upload"
        Me.TSM_Target_Upload.Size = New System.Drawing.Size(284, 22)
        Me.TSM_Target_Upload.Text = "Aus Gerät lesen"
        '
        'TSM_Target_UploadAll
        '
        Me.TSM_Target_UploadAll.Name = "TSM_Target_UploadAll"
        Me.TSM_Target_UploadAll.Size = New System.Drawing.Size(284, 22)
        Me.TSM_Target_UploadAll.Text = "Alle Geräte auslesen"
        '
        'TSM_Target_Download
        '
        Me.TSM_Target_Download.Name = "TSM_Target_Download"
        Me.TSM_Target_Download.Size = New System.Drawing.Size(284, 22)
        Me.TSM_Target_Download.Text = "In Gerät schreiben"
        '
        'TSM_Target_DownloadAll
        '
        Me.TSM_Target_DownloadAll.Name = "TSM_Target_DownloadAll"
        Me.TSM_Target_DownloadAll.Size = New System.Drawing.Size(284, 22)
        Me.TSM_Target_DownloadAll.Text = "In alle Geräte schreiben"
        '
        'TSM_Target_Separator2
        '
        Me.TSM_Target_Separator2.Name = "TSM_Target_Separator2"
        Me.TSM_Target_Separator2.Size = New System.Drawing.Size(281, 6)
        '
        'TSM_Target_SearchAll
        '
        Me.TSM_Target_SearchAll.Name = "TSM_Target_SearchAll"
        Me.TSM_Target_SearchAll.ShortcutKeyDisplayString = "F3"
        Me.TSM_Target_SearchAll.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.TSM_Target_SearchAll.Size = New System.Drawing.Size(284, 22)
        Me.TSM_Target_SearchAll.Text = "Alle erreichbaren Teilnehmer suchen"
        '
        'T_Subnet
        '
        Me.T_Subnet.Name = "T_Subnet"
        Me.T_Subnet.Size = New System.Drawing.Size(284, 22)
        Me.T_Subnet.Text = "Teilnehmer im eigenen Subnetz suchen"
        Me.T_Subnet.Visible = False
        '
        'TSM_Options
        '
        Me.TSM_Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Options_Language, Me.ToolStripMenuItem3, Me.TSM_options_UnitTemperature, Me.TSM_Options_Login, Me.TSM_Options_ChangePassword, Me.TSM_Options_UserManagement, Me.TSM_Options_Separator1, Me.TSM_Options_InstallDeviceTool, Me.TSM_Options_Separator2, Me.TSM_Options_Options, Me.TSM_Options_Simulation, Me.TelegrammmonitorToolStripMenuItem, Me.DlgProjektabfrageTSM})
        Me.TSM_Options.Name = "TSM_Options"
        Me.TSM_Options.Size = New System.Drawing.Size(50, 22)
        Me.TSM_Options.Text = "Extras"
        '
        'TSM_Options_Language
        '
        Me.TSM_Options_Language.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Options_Language_DE, Me.TSM_Options_Language_EN, Me.TSM_Options_Language_FR, Me.TSM_Options_Language_IT, Me.TSM_Options_Language_ES})
        Me.TSM_Options_Language.Name = "TSM_Options_Language"
        Me.TSM_Options_Language.Size = New System.Drawing.Size(251, 22)
        Me.TSM_Options_Language.Text = "Sprachumschaltung"
        '
        'TSM_Options_Language_DE
        '
        Me.TSM_Options_Language_DE.Checked = True
        Me.TSM_Options_Language_DE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSM_Options_Language_DE.Name = "TSM_Options_Language_DE"
        Me.TSM_Options_Language_DE.Size = New System.Drawing.Size(135, 22)
        Me.TSM_Options_Language_DE.Text = "Deutsch"
        '
        'TSM_Options_Language_EN
        '
        Me.TSM_Options_Language_EN.Name = "TSM_Options_Language_EN"
        Me.TSM_Options_Language_EN.Size = New System.Drawing.Size(135, 22)
        Me.TSM_Options_Language_EN.Text = "Englisch"
        '
        'TSM_Options_Language_FR
        '
        Me.TSM_Options_Language_FR.Name = "TSM_Options_Language_FR"
        Me.TSM_Options_Language_FR.Size = New System.Drawing.Size(135, 22)
        Me.TSM_Options_Language_FR.Text = "Französisch"
        '
        'TSM_Options_Language_IT
        '
        Me.TSM_Options_Language_IT.Name = "TSM_Options_Language_IT"
        Me.TSM_Options_Language_IT.Size = New System.Drawing.Size(135, 22)
        Me.TSM_Options_Language_IT.Text = "Italienisch"
        '
        'TSM_Options_Language_ES
        '
        Me.TSM_Options_Language_ES.Name = "TSM_Options_Language_ES"
        Me.TSM_Options_Language_ES.Size = New System.Drawing.Size(135, 22)
        Me.TSM_Options_Language_ES.Text = "Spanisch"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(248, 6)
        '
        'TSM_options_UnitTemperature
        '
        Me.TSM_options_UnitTemperature.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_options_UnitTemperature_C, Me.TSM_options_UnitTemperature_F, Me.TSM_options_UnitTemperature_K})
        Me.TSM_options_UnitTemperature.Name = "TSM_options_UnitTemperature"
        Me.TSM_options_UnitTemperature.Size = New System.Drawing.Size(251, 22)
        Me.TSM_options_UnitTemperature.Text = "Einheit Temperatur"
        '
        'TSM_options_UnitTemperature_C
        '
        Me.TSM_options_UnitTemperature_C.Checked = True
        Me.TSM_options_UnitTemperature_C.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSM_options_UnitTemperature_C.Name = "TSM_options_UnitTemperature_C"
        Me.TSM_options_UnitTemperature_C.Size = New System.Drawing.Size(152, 22)
        Me.TSM_options_UnitTemperature_C.Text = "°C (Celsius)"
        '
        'TSM_options_UnitTemperature_F
        '
        Me.TSM_options_UnitTemperature_F.Name = "TSM_options_UnitTemperature_F"
        Me.TSM_options_UnitTemperature_F.Size = New System.Drawing.Size(152, 22)
        Me.TSM_options_UnitTemperature_F.Text = "°F (Fahrenheit)"
        '
        'TSM_options_UnitTemperature_K
        '
        Me.TSM_options_UnitTemperature_K.Name = "TSM_options_UnitTemperature_K"
        Me.TSM_options_UnitTemperature_K.Size = New System.Drawing.Size(152, 22)
        Me.TSM_options_UnitTemperature_K.Text = "K (Kelvin)"
        '
        'TSM_Options_Login
        '
        Me.TSM_Options_Login.Name = "TSM_Options_Login"
        Me.TSM_Options_Login.Size = New System.Drawing.Size(251, 22)
        Me.TSM_Options_Login.Text = "Neu anmelden"
        Me.TSM_Options_Login.Visible = False
        '
        'TSM_Options_ChangePassword
        '
        Me.TSM_Options_ChangePassword.Name = "TSM_Options_ChangePassword"
        Me.TSM_Options_ChangePassword.Size = New System.Drawing.Size(251, 22)
        Me.TSM_Options_ChangePassword.Text = "Kennwort ändern"
        '
        'TSM_Options_UserManagement
        '
        Me.TSM_Options_UserManagement.Name = "TSM_Options_UserManagement"
        Me.TSM_Options_UserManagement.Size = New System.Drawing.Size(251, 22)
        Me.TSM_Options_UserManagement.Text = "Benutzer verwalten"
        '
        'TSM_Options_Separator1
        '
        Me.TSM_Options_Separator1.Name = "TSM_Options_Separator1"
        Me.TSM_Options_Separator1.Size = New System.Drawing.Size(248, 6)
        '
        'TSM_Options_InstallDeviceTool
        '
        Me.TSM_Options_InstallDeviceTool.Name = "TSM_Options_InstallDeviceTool"
        Me.TSM_Options_InstallDeviceTool.Size = New System.Drawing.Size(251, 22)
        Me.TSM_Options_InstallDeviceTool.Text = "Gerätesoftware installieren"
        '
        'TSM_Options_Separator2
        '
        Me.TSM_Options_Separator2.Name = "TSM_Options_Separator2"
        Me.TSM_Options_Separator2.Size = New System.Drawing.Size(248, 6)
        '
        'TSM_Options_Options
        '
        Me.TSM_Options_Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Options_Options_Interface, Me.TSM_Options_Options_WSOrderPath, Me.DatenloggerToolStripMenuItem1})
        Me.TSM_Options_Options.Name = "TSM_Options_Options"
        Me.TSM_Options_Options.Size = New System.Drawing.Size(251, 22)
        Me.TSM_Options_Options.Text = "Optionen"
        '
        'TSM_Options_Options_Interface
        '
        Me.TSM_Options_Options_Interface.Name = "TSM_Options_Options_Interface"
        Me.TSM_Options_Options_Interface.Size = New System.Drawing.Size(149, 22)
        Me.TSM_Options_Options_Interface.Text = "Schnittstelle"
        '
        'TSM_Options_Options_WSOrderPath
        '
        Me.TSM_Options_Options_WSOrderPath.Name = "TSM_Options_Options_WSOrderPath"
        Me.TSM_Options_Options_WSOrderPath.Size = New System.Drawing.Size(149, 22)
        Me.TSM_Options_Options_WSOrderPath.Text = "WS order path"
        Me.TSM_Options_Options_WSOrderPath.Visible = False
        '
        'DatenloggerToolStripMenuItem1
        '
        Me.DatenloggerToolStripMenuItem1.Name = "DatenloggerToolStripMenuItem1"
        Me.DatenloggerToolStripMenuItem1.Size = New System.Drawing.Size(149, 22)
        Me.DatenloggerToolStripMenuItem1.Text = "Datenlogger"
        Me.DatenloggerToolStripMenuItem1.Visible = False
        '
        'TSM_Options_Simulation
        '
        Me.TSM_Options_Simulation.Name = "TSM_Options_Simulation"
        Me.TSM_Options_Simulation.Size = New System.Drawing.Size(251, 22)
        Me.TSM_Options_Simulation.Text = "Simulation eines Ethernet Devices"
        '
        'TelegrammmonitorToolStripMenuItem
        '
        Me.TelegrammmonitorToolStripMenuItem.Checked = True
        Me.TelegrammmonitorToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TelegrammmonitorToolStripMenuItem.Name = "TelegrammmonitorToolStripMenuItem"
        Me.TelegrammmonitorToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.TelegrammmonitorToolStripMenuItem.Text = "Telegrammmonitor"
        Me.TelegrammmonitorToolStripMenuItem.Visible = False
        '
        'DlgProjektabfrageTSM
        '
        Me.DlgProjektabfrageTSM.CheckOnClick = True
        Me.DlgProjektabfrageTSM.Name = "DlgProjektabfrageTSM"
        Me.DlgProjektabfrageTSM.Size = New System.Drawing.Size(251, 22)
        Me.DlgProjektabfrageTSM.Text = "Dialog Projektabfrage"
        '
        'TSM_View
        '
        Me.TSM_View.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_View_Topology, Me.TSM_View_Catalog, Me.TSM_View_Terminal, Me.TSM_View_AutoTerminal, Me.TSM_View_Separator, Me.TSM_View_TopoLeft, Me.TSM_View_Separator2, Me.TSM_View_SideBySide})
        Me.TSM_View.Name = "TSM_View"
        Me.TSM_View.Size = New System.Drawing.Size(59, 22)
        Me.TSM_View.Text = "Ansicht"
        '
        'TSM_View_Topology
        '
        Me.TSM_View_Topology.Checked = True
        Me.TSM_View_Topology.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSM_View_Topology.Name = "TSM_View_Topology"
        Me.TSM_View_Topology.Size = New System.Drawing.Size(248, 22)
        Me.TSM_View_Topology.Text = "Topologie anzeigen"
        '
        'TSM_View_Catalog
        '
        Me.TSM_View_Catalog.Checked = True
        Me.TSM_View_Catalog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSM_View_Catalog.Name = "TSM_View_Catalog"
        Me.TSM_View_Catalog.Size = New System.Drawing.Size(248, 22)
        Me.TSM_View_Catalog.Text = "Katalog anzeigen"
        '
        'TSM_View_Terminal
        '
        Me.TSM_View_Terminal.Checked = True
        Me.TSM_View_Terminal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSM_View_Terminal.Name = "TSM_View_Terminal"
        Me.TSM_View_Terminal.Size = New System.Drawing.Size(248, 22)
        Me.TSM_View_Terminal.Text = "Telegrammmonitor"
        '
        'TSM_View_AutoTerminal
        '
        Me.TSM_View_AutoTerminal.Checked = True
        Me.TSM_View_AutoTerminal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSM_View_AutoTerminal.Name = "TSM_View_AutoTerminal"
        Me.TSM_View_AutoTerminal.Size = New System.Drawing.Size(248, 22)
        Me.TSM_View_AutoTerminal.Text = "Autostart:Telegrammmonitor "
        '
        'TSM_View_Separator
        '
        Me.TSM_View_Separator.Name = "TSM_View_Separator"
        Me.TSM_View_Separator.Size = New System.Drawing.Size(245, 6)
        '
        'TSM_View_TopoLeft
        '
        Me.TSM_View_TopoLeft.Name = "TSM_View_TopoLeft"
        Me.TSM_View_TopoLeft.Size = New System.Drawing.Size(248, 22)
        Me.TSM_View_TopoLeft.Text = "Topologie links anzeigen"
        '
        'TSM_View_Separator2
        '
        Me.TSM_View_Separator2.Name = "TSM_View_Separator2"
        Me.TSM_View_Separator2.Size = New System.Drawing.Size(245, 6)
        '
        'TSM_View_SideBySide
        '
        Me.TSM_View_SideBySide.Name = "TSM_View_SideBySide"
        Me.TSM_View_SideBySide.Size = New System.Drawing.Size(248, 22)
        Me.TSM_View_SideBySide.Text = "Fenster nebeneinander anordnen"
        '
        'TSM_Help
        '
        Me.TSM_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Help_Content, Me.TSM_Help_Separator, Me.TSM_Help_Homepage, Me.TSM_Help_Email, Me.TSP_Help_Documentation, Me.TSM_Help_Support, Me.TSM_Help_Separator2, Me.TSM_Help_Info})
        Me.TSM_Help.Name = "TSM_Help"
        Me.TSM_Help.Size = New System.Drawing.Size(44, 22)
        Me.TSM_Help.Text = "Hilfe"
        '
        'TSM_Help_Content
        '
        Me.TSM_Help_Content.Enabled = False
        Me.TSM_Help_Content.Name = "TSM_Help_Content"
        Me.TSM_Help_Content.Size = New System.Drawing.Size(211, 22)
        Me.TSM_Help_Content.Text = "Inhalt"
        '
        'TSM_Help_Separator
        '
        Me.TSM_Help_Separator.Name = "TSM_Help_Separator"
        Me.TSM_Help_Separator.Size = New System.Drawing.Size(208, 6)
        '
        'TSM_Help_Homepage
        '
        Me.TSM_Help_Homepage.Name = "TSM_Help_Homepage"
        Me.TSM_Help_Homepage.Size = New System.Drawing.Size(211, 22)
        Me.TSM_Help_Homepage.Text = "Lantevex Homepage"
        '
        'TSM_Help_Email
        '
        Me.TSM_Help_Email.Name = "TSM_Help_Email"
        Me.TSM_Help_Email.Size = New System.Drawing.Size(211, 22)
        Me.TSM_Help_Email.Text = "Email an Lantevex"
        '
        'TSP_Help_Documentation
        '
        Me.TSP_Help_Documentation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sensor, Me.System400, Me.System500})
        Me.TSP_Help_Documentation.Name = "TSP_Help_Documentation"
        Me.TSP_Help_Documentation.Size = New System.Drawing.Size(211, 22)
        Me.TSP_Help_Documentation.Text = "Technical Documentation"
        '
        'Sensor
        '
        Me.Sensor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IC40, Me.UVC, Me.FDU5})
        Me.Sensor.Name = "Sensor"
        Me.Sensor.Size = New System.Drawing.Size(180, 22)
        Me.Sensor.Text = "Sensor"
        '
        'IC40
        '
        Me.IC40.Name = "IC40"
        Me.IC40.Size = New System.Drawing.Size(180, 22)
        Me.IC40.Text = "IC40"
        '
        'UVC
        '
        Me.UVC.Name = "UVC"
        Me.UVC.Size = New System.Drawing.Size(180, 22)
        Me.UVC.Text = "UVC"
        '
        'FDU5
        '
        Me.FDU5.Name = "FDU5"
        Me.FDU5.Size = New System.Drawing.Size(180, 22)
        Me.FDU5.Text = "FDU5"
        '
        'System400
        '
        Me.System400.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BCU46x, Me.BCU480, Me.BCM400B1, Me.BCM400B2})
        Me.System400.Name = "System400"
        Me.System400.Size = New System.Drawing.Size(180, 22)
        Me.System400.Text = "System400"
        '
        'BCU46x
        '
        Me.BCU46x.Name = "BCU46x"
        Me.BCU46x.Size = New System.Drawing.Size(152, 22)
        Me.BCU46x.Text = "BCU46x"
        '
        'BCU480
        '
        Me.BCU480.Name = "BCU480"
        Me.BCU480.Size = New System.Drawing.Size(152, 22)
        Me.BCU480.Text = "BCU480"
        '
        'BCM400B1
        '
        Me.BCM400B1.Name = "BCM400B1"
        Me.BCM400B1.Size = New System.Drawing.Size(152, 22)
        Me.BCM400B1.Text = "BCM400 B1"
        '
        'BCM400B2
        '
        Me.BCM400B2.Name = "BCM400B2"
        Me.BCM400B2.Size = New System.Drawing.Size(152, 22)
        Me.BCM400B2.Text = "BCM400 B2/B3"
        '
        'System500
        '
        Me.System500.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BCU56x, Me.BCU570, Me.BCU580, Me.FCU50x, Me.BCM500})
        Me.System500.Name = "System500"
        Me.System500.Size = New System.Drawing.Size(180, 22)
        Me.System500.Text = "System500"
        '
        'BCU56x
        '
        Me.BCU56x.Name = "BCU56x"
        Me.BCU56x.Size = New System.Drawing.Size(118, 22)
        Me.BCU56x.Text = "BCU56x"
        '
        'BCU570
        '
        Me.BCU570.Name = "BCU570"
        Me.BCU570.Size = New System.Drawing.Size(118, 22)
        Me.BCU570.Text = "BCU570"
        '
        'BCU580
        '
        Me.BCU580.Name = "BCU580"
        Me.BCU580.Size = New System.Drawing.Size(118, 22)
        Me.BCU580.Text = "BCU580"
        '
        'FCU50x
        '
        Me.FCU50x.Name = "FCU50x"
        Me.FCU50x.Size = New System.Drawing.Size(118, 22)
        Me.FCU50x.Text = "FCU50x"
        '
        'BCM500
        '
        Me.BCM500.Name = "BCM500"
        Me.BCM500.Size = New System.Drawing.Size(118, 22)
        Me.BCM500.Text = "BCM500"
        '
        'TSM_Help_Support
        '
        Me.TSM_Help_Support.Name = "TSM_Help_Support"
        Me.TSM_Help_Support.Size = New System.Drawing.Size(211, 22)
        Me.TSM_Help_Support.Text = "Create Support file"
        '
        'TSM_Help_Separator2
        '
        Me.TSM_Help_Separator2.Name = "TSM_Help_Separator2"
        Me.TSM_Help_Separator2.Size = New System.Drawing.Size(208, 6)
        '
        'TSM_Help_Info
        '
        Me.TSM_Help_Info.Name = "TSM_Help_Info"
        Me.TSM_Help_Info.Size = New System.Drawing.Size(211, 22)
        Me.TSM_Help_Info.Text = "Info über"
        '
        'TSM_Develope
        '
        Me.TSM_Develope.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Develope_ScanProject, Me.DevelopedeviceToolStripMenuItem})
        Me.TSM_Develope.Name = "TSM_Develope"
        Me.TSM_Develope.Size = New System.Drawing.Size(68, 22)
        Me.TSM_Develope.Text = "Develope"
        Me.TSM_Develope.Visible = False
        '
        'TSM_Develope_ScanProject
        '
        Me.TSM_Develope_ScanProject.Name = "TSM_Develope_ScanProject"
        Me.TSM_Develope_ScanProject.Size = New System.Drawing.Size(162, 22)
        Me.TSM_Develope_ScanProject.Text = "Scan<>Project"
        '
        'DevelopedeviceToolStripMenuItem
        '
        Me.DevelopedeviceToolStripMenuItem.Name = "DevelopedeviceToolStripMenuItem"
        Me.DevelopedeviceToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.DevelopedeviceToolStripMenuItem.Text = "Develope-device"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLblConnection, Me.StatusLblInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 527)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(792, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLblConnection
        '
        Me.StatusLblConnection.Name = "StatusLblConnection"
        Me.StatusLblConnection.Size = New System.Drawing.Size(68, 17)
        Me.StatusLblConnection.Text = "Verbindung"
        '
        'StatusLblInfo
        '
        Me.StatusLblInfo.Name = "StatusLblInfo"
        Me.StatusLblInfo.Size = New System.Drawing.Size(0, 17)
        '
        'SC
        '
        Me.SC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SC.Dock = System.Windows.Forms.DockStyle.Right
        Me.SC.Location = New System.Drawing.Point(597, 24)
        Me.SC.Name = "SC"
        Me.SC.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SC.Panel1
        '
        Me.SC.Panel1.Controls.Add(Me.Panel1)
        '
        'SC.Panel2
        '
        Me.SC.Panel2.Controls.Add(Me.Panel2)
        Me.SC.Size = New System.Drawing.Size(195, 503)
        Me.SC.SplitterDistance = 250
        Me.SC.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(191, 246)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.UcCatalog1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(191, 245)
        Me.Panel2.TabIndex = 0
        '
        'UcCatalog1
        '
        Me.UcCatalog1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UcCatalog1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UcCatalog1.Location = New System.Drawing.Point(3, 0)
        Me.UcCatalog1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UcCatalog1.Name = "UcCatalog1"
        Me.UcCatalog1.Size = New System.Drawing.Size(188, 245)
        Me.UcCatalog1.TabIndex = 0
        '
        'PanelLeft
        '
        Me.PanelLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 24)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(134, 503)
        Me.PanelLeft.TabIndex = 5
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Open, Me.TSB_Save, Me.TSB_Separator1, Me.TSB_Upload, Me.TSB_UploadAll, Me.TSB_Download, Me.TSB_DownloadAll, Me.TSB_Separator2, Me.TSB_SaveProtocoleFile, Me.TSB_CreateZip, Me.ToolStripSeparator1, Me.TSB_UserName, Me.ToolStripSeparator2, Me.ToolStripSeparator3, Me.TSL_WSOrderPath})
        Me.ToolStrip1.Location = New System.Drawing.Point(134, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(463, 31)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSB_Open
        '
        Me.TSB_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Open.Image = My.Resources.Resources.Open
        Me.TSB_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Open.Name = "TSB_Open"
        Me.TSB_Open.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Open.Text = "Projekt öffnen"
        '
        'TSB_Save
        '
        Me.TSB_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Save.Image = My.Resources.Resources.Save
        Me.TSB_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Save.Name = "TSB_Save"
        Me.TSB_Save.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Save.Text = "Aktuelles Gerät speichern"
        '
        'TSB_Separator1
        '
        Me.TSB_Separator1.Name = "TSB_Separator1"
        Me.TSB_Separator1.Size = New System.Drawing.Size(6, 31)
        '
        'TSB_Upload
        '
        Me.TSB_Upload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Upload.Image = My.Resources.Resources.Upload
        Me.TSB_Upload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Upload.Name = "TSB_Upload"
        Me.TSB_Upload.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Upload.Text = "Aus Gerät lesen"
        '
        'TSB_UploadAll
        '
        Me.TSB_UploadAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_UploadAll.Image = My.Resources.Resources.UploadAll
        Me.TSB_UploadAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_UploadAll.Name = "TSB_UploadAll"
        Me.TSB_UploadAll.Size = New System.Drawing.Size(28, 28)
        Me.TSB_UploadAll.Text = "Alle Geräte auslesen"
        '
        'TSB_Download
        '
        Me.TSB_Download.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Download.Image = My.Resources.Resources.Download
        Me.TSB_Download.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Download.Name = "TSB_Download"
        Me.TSB_Download.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Download.Text = "In Gerät schreiben"
        '
        'TSB_DownloadAll
        '
        Me.TSB_DownloadAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_DownloadAll.Image = My.Resources.Resources.DownloadAll
        Me.TSB_DownloadAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_DownloadAll.Name = "TSB_DownloadAll"
        Me.TSB_DownloadAll.Size = New System.Drawing.Size(28, 28)
        Me.TSB_DownloadAll.Text = "In alle Geräte schreiben"
        '
        'TSB_Separator2
        '
        Me.TSB_Separator2.Name = "TSB_Separator2"
        Me.TSB_Separator2.Size = New System.Drawing.Size(6, 31)
        Me.TSB_Separator2.Visible = False
        '
        'TSB_SaveProtocoleFile
        '
        Me.TSB_SaveProtocoleFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_SaveProtocoleFile.Image = My.Resources.Resources.Save
        Me.TSB_SaveProtocoleFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_SaveProtocoleFile.Name = "TSB_SaveProtocoleFile"
        Me.TSB_SaveProtocoleFile.Size = New System.Drawing.Size(28, 28)
        Me.TSB_SaveProtocoleFile.Text = "Protokolldatei speichern"
        Me.TSB_SaveProtocoleFile.Visible = False
        '
        'TSB_CreateZip
        '
        Me.TSB_CreateZip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_CreateZip.Image = My.Resources.Resources.SaveAll
        Me.TSB_CreateZip.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_CreateZip.Name = "TSB_CreateZip"
        Me.TSB_CreateZip.Size = New System.Drawing.Size(28, 28)
        Me.TSB_CreateZip.Text = "TSB_CreateZip"
        Me.TSB_CreateZip.ToolTipText = "Create Zip"
        Me.TSB_CreateZip.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        Me.ToolStripSeparator1.Visible = False
        '
        'TSB_UserName
        '
        Me.TSB_UserName.Name = "TSB_UserName"
        Me.TSB_UserName.Size = New System.Drawing.Size(62, 28)
        Me.TSB_UserName.Text = "UserName"
        Me.TSB_UserName.ToolTipText = "Angemeldeter Benutzer"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.ForeColor = System.Drawing.Color.Red
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'TSL_WSOrderPath
        '
        Me.TSL_WSOrderPath.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSL_WSOrderPath.ForeColor = System.Drawing.Color.Red
        Me.TSL_WSOrderPath.Name = "TSL_WSOrderPath"
        Me.TSL_WSOrderPath.Size = New System.Drawing.Size(0, 28)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Test2})
        Me.ToolStrip2.Location = New System.Drawing.Point(134, 55)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(463, 31)
        Me.ToolStrip2.TabIndex = 7
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'TSB_Test2
        '
        Me.TSB_Test2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Test2.Image = CType(resources.GetObject("TSB_Test2.Image"), System.Drawing.Image)
        Me.TSB_Test2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Test2.Name = "TSB_Test2"
        Me.TSB_Test2.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Test2.Text = "ToolStripButton2"
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.ContextMenuStrip = Me.ContextMenuStrip_TabControl
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(134, 86)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(463, 23)
        Me.TabControl1.TabIndex = 8
        Me.TabControl1.Visible = False
        '
        'ContextMenuStrip_TabControl
        '
        Me.ContextMenuStrip_TabControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContextMenuStrip_TabControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_Save, Me.CMS_Close, Me.CMS_CloseOthers, Me.CMS_Separator, Me.CMS_SideBySide})
        Me.ContextMenuStrip_TabControl.Name = "ContextMenuStrip_TabControl"
        Me.ContextMenuStrip_TabControl.Size = New System.Drawing.Size(210, 98)
        '
        'CMS_Save
        '
        Me.CMS_Save.Name = "CMS_Save"
        Me.CMS_Save.Size = New System.Drawing.Size(209, 22)
        Me.CMS_Save.Text = "Speichern"
        '
        'CMS_Close
        '
        Me.CMS_Close.Name = "CMS_Close"
        Me.CMS_Close.Size = New System.Drawing.Size(209, 22)
        Me.CMS_Close.Text = "Schließen"
        '
        'CMS_CloseOthers
        '
        Me.CMS_CloseOthers.Name = "CMS_CloseOthers"
        Me.CMS_CloseOthers.Size = New System.Drawing.Size(209, 22)
        Me.CMS_CloseOthers.Text = "Alle außer dem schließen"
        '
        'CMS_Separator
        '
        Me.CMS_Separator.Name = "CMS_Separator"
        Me.CMS_Separator.Size = New System.Drawing.Size(206, 6)
        '
        'CMS_SideBySide
        '
        Me.CMS_SideBySide.Name = "CMS_SideBySide"
        Me.CMS_SideBySide.Size = New System.Drawing.Size(209, 22)
        Me.CMS_SideBySide.Text = "Nebeneinander anordnen"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'OnlineTimer
        '
        Me.OnlineTimer.Interval = 200
        '
        'CyclicTimer
        '
        Me.CyclicTimer.Interval = 2000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 549)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.SC)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(798, 570)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lantevex LorleZo"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SC.Panel1.ResumeLayout(False)
        Me.SC.Panel2.ResumeLayout(False)
        CType(Me.SC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SC.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ContextMenuStrip_TabControl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
