Option Strict On

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeviceFCU500))
        Me.TC = New System.Windows.Forms.TabControl()
        Me.ProcessValues = New System.Windows.Forms.TabPage()
        Me.LblRestlaufzeit = New System.Windows.Forms.Label()
        Me.TxtBxRestlaufzeit = New System.Windows.Forms.TextBox()
        Me.TxtBxProcessP73 = New System.Windows.Forms.TextBox()
        Me.TxtBxProcessP72 = New System.Windows.Forms.TextBox()
        Me.TxtBxProcessP71 = New System.Windows.Forms.TextBox()
        Me.TxtBxProcessP70 = New System.Windows.Forms.TextBox()
        Me.TxtBxProcessP69 = New System.Windows.Forms.TextBox()
        Me.GrpBxHB = New System.Windows.Forms.GroupBox()
        Me.CbBxHBModus = New System.Windows.Forms.ComboBox()
        Me.CbBxHBStep = New System.Windows.Forms.ComboBox()
        Me.ChkBxFreigabeButtons = New System.Windows.Forms.CheckBox()
        Me.CbBxKlappeJust = New System.Windows.Forms.ComboBox()
        Me.ChkBxDownDown = New System.Windows.Forms.CheckBox()
        Me.ChkBxUpDown = New System.Windows.Forms.CheckBox()
        Me.GrpBxHBModeSoll = New System.Windows.Forms.GroupBox()
        Me.RBtnEingaengeSimulieren = New System.Windows.Forms.RadioButton()
        Me.RBtnKlappeJustieren = New System.Windows.Forms.RadioButton()
        Me.RBtnAnlaufAnsteuern = New System.Windows.Forms.RadioButton()
        Me.BtnHBReset = New System.Windows.Forms.Button()
        Me.BtnHBDown = New System.Windows.Forms.Button()
        Me.BtnHBUp = New System.Windows.Forms.Button()
        Me.BtnHBBack = New System.Windows.Forms.Button()
        Me.BtnHBOK = New System.Windows.Forms.Button()
        Me.BtnDeactivateHB = New System.Windows.Forms.Button()
        Me.BtnActivateHB = New System.Windows.Forms.Button()
        Me.ChkBxBusSPS = New System.Windows.Forms.CheckBox()
        Me.ChkBxBusClose = New System.Windows.Forms.CheckBox()
        Me.ChkBxBusOpen = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.cbBxBetriebsStatus = New System.Windows.Forms.ComboBox()
        Me.CbbxGeraeteStatus = New System.Windows.Forms.ComboBox()
        Me.ChkBxHBReset = New System.Windows.Forms.CheckBox()
        Me.ChkBxHBVentilation = New System.Windows.Forms.CheckBox()
        Me.ChkBxHBStart = New System.Windows.Forms.CheckBox()
        Me.RTBxTemp = New System.Windows.Forms.RichTextBox()
        Me.RTBxAnzeige = New System.Windows.Forms.RichTextBox()
        Me.TxtBxFCode = New System.Windows.Forms.TextBox()
        Me.TxtBxWCode = New System.Windows.Forms.TextBox()
        Me.TxtBxBetriebsStatus = New System.Windows.Forms.TextBox()
        Me.TxtBxGeraeteStatus = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TbPgParameters = New System.Windows.Forms.TabPage()
        Me.GrpBxParasFile = New System.Windows.Forms.GroupBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnLoad = New System.Windows.Forms.Button()
        Me.GrpBxParaTool = New System.Windows.Forms.GroupBox()
        Me.BtnValidateParas = New System.Windows.Forms.Button()
        Me.BtnSetDefaultParas = New System.Windows.Forms.Button()
        Me.GrpBxParasDev = New System.Windows.Forms.GroupBox()
        Me.BtnParasWrite = New System.Windows.Forms.Button()
        Me.BtnParasRead = New System.Windows.Forms.Button()
        Me.ProgBarParas = New System.Windows.Forms.ProgressBar()
        Me.TCParameter = New System.Windows.Forms.TabControl()
        Me.TbPgLimits = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Lbl19 = New System.Windows.Forms.Label()
        Me.LblP19 = New System.Windows.Forms.Label()
        Me.CbbxP19 = New System.Windows.Forms.ComboBox()
        Me.LblP15 = New System.Windows.Forms.Label()
        Me.CbbxP15 = New System.Windows.Forms.ComboBox()
        Me.LblP13 = New System.Windows.Forms.Label()
        Me.CbbxP13 = New System.Windows.Forms.ComboBox()
        Me.LblP12 = New System.Windows.Forms.Label()
        Me.CbbxP12 = New System.Windows.Forms.ComboBox()
        Me.LblP10 = New System.Windows.Forms.Label()
        Me.CbBxP10 = New System.Windows.Forms.ComboBox()
        Me.Lbl15 = New System.Windows.Forms.Label()
        Me.Lbl13 = New System.Windows.Forms.Label()
        Me.Lbl12 = New System.Windows.Forms.Label()
        Me.Lbl10 = New System.Windows.Forms.Label()
        Me.TbPgTemps = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.LblP22Limits = New System.Windows.Forms.Label()
        Me.Lbl26 = New System.Windows.Forms.Label()
        Me.Lbl24 = New System.Windows.Forms.Label()
        Me.Lbl23 = New System.Windows.Forms.Label()
        Me.Lbl25 = New System.Windows.Forms.Label()
        Me.Lbl22 = New System.Windows.Forms.Label()
        Me.Lbl20 = New System.Windows.Forms.Label()
        Me.TxtBxP26 = New System.Windows.Forms.TextBox()
        Me.LblP26 = New System.Windows.Forms.Label()
        Me.TxtBxP23 = New System.Windows.Forms.TextBox()
        Me.LblP23 = New System.Windows.Forms.Label()
        Me.TxtBxP25 = New System.Windows.Forms.TextBox()
        Me.TxtBxP24 = New System.Windows.Forms.TextBox()
        Me.LblP25 = New System.Windows.Forms.Label()
        Me.LblP24 = New System.Windows.Forms.Label()
        Me.LblP22 = New System.Windows.Forms.Label()
        Me.CbbxP22 = New System.Windows.Forms.ComboBox()
        Me.LblP20 = New System.Windows.Forms.Label()
        Me.CbbxP20 = New System.Windows.Forms.ComboBox()
        Me.TbPgAir = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Lbl32 = New System.Windows.Forms.Label()
        Me.CbbxP32 = New System.Windows.Forms.ComboBox()
        Me.LblP32 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Lbl46 = New System.Windows.Forms.Label()
        Me.Lbl47 = New System.Windows.Forms.Label()
        Me.Lbl44 = New System.Windows.Forms.Label()
        Me.Lbl45 = New System.Windows.Forms.Label()
        Me.TxtBxP47 = New System.Windows.Forms.TextBox()
        Me.Lbl42 = New System.Windows.Forms.Label()
        Me.LblP47 = New System.Windows.Forms.Label()
        Me.Lbl41 = New System.Windows.Forms.Label()
        Me.LblP46 = New System.Windows.Forms.Label()
        Me.Lbl40 = New System.Windows.Forms.Label()
        Me.CbbxP46 = New System.Windows.Forms.ComboBox()
        Me.CbbxP40 = New System.Windows.Forms.ComboBox()
        Me.TxtBxP45 = New System.Windows.Forms.TextBox()
        Me.LblP45 = New System.Windows.Forms.Label()
        Me.LblP40 = New System.Windows.Forms.Label()
        Me.CbbxP41 = New System.Windows.Forms.ComboBox()
        Me.TxtBxP44 = New System.Windows.Forms.TextBox()
        Me.LblP41 = New System.Windows.Forms.Label()
        Me.LblP44 = New System.Windows.Forms.Label()
        Me.LblP42 = New System.Windows.Forms.Label()
        Me.TxtBxP42 = New System.Windows.Forms.TextBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Lbl38 = New System.Windows.Forms.Label()
        Me.ChkBxTimerK5 = New System.Windows.Forms.CheckBox()
        Me.Lbl37 = New System.Windows.Forms.Label()
        Me.TxtBxP37 = New System.Windows.Forms.TextBox()
        Me.Lbl35 = New System.Windows.Forms.Label()
        Me.LblP37 = New System.Windows.Forms.Label()
        Me.Lbl34 = New System.Windows.Forms.Label()
        Me.TxtBxP34 = New System.Windows.Forms.TextBox()
        Me.LblP34 = New System.Windows.Forms.Label()
        Me.CbbxP35 = New System.Windows.Forms.ComboBox()
        Me.LblP38 = New System.Windows.Forms.Label()
        Me.LblP35 = New System.Windows.Forms.Label()
        Me.CbbxP38 = New System.Windows.Forms.ComboBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Lbl31 = New System.Windows.Forms.Label()
        Me.Lbl29 = New System.Windows.Forms.Label()
        Me.Lbl27 = New System.Windows.Forms.Label()
        Me.Lbl30 = New System.Windows.Forms.Label()
        Me.LblP27 = New System.Windows.Forms.Label()
        Me.TxtBxP30 = New System.Windows.Forms.TextBox()
        Me.CbbxP27 = New System.Windows.Forms.ComboBox()
        Me.LblP30 = New System.Windows.Forms.Label()
        Me.CbbxP29 = New System.Windows.Forms.ComboBox()
        Me.LblP29 = New System.Windows.Forms.Label()
        Me.CbbxP31 = New System.Windows.Forms.ComboBox()
        Me.LblP31 = New System.Windows.Forms.Label()
        Me.TbPgTC = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TxtBxP60 = New System.Windows.Forms.TextBox()
        Me.LblP60 = New System.Windows.Forms.Label()
        Me.Lbl60 = New System.Windows.Forms.Label()
        Me.Lbl57 = New System.Windows.Forms.Label()
        Me.Lbl55 = New System.Windows.Forms.Label()
        Me.Lbl54 = New System.Windows.Forms.Label()
        Me.LblP54 = New System.Windows.Forms.Label()
        Me.CbbxP54 = New System.Windows.Forms.ComboBox()
        Me.TxtBxP57 = New System.Windows.Forms.TextBox()
        Me.LblP57 = New System.Windows.Forms.Label()
        Me.TxtBxP55 = New System.Windows.Forms.TextBox()
        Me.LblP55 = New System.Windows.Forms.Label()
        Me.TxtBxP59 = New System.Windows.Forms.TextBox()
        Me.LblP59 = New System.Windows.Forms.Label()
        Me.TxtBxP56 = New System.Windows.Forms.TextBox()
        Me.LblP56 = New System.Windows.Forms.Label()
        Me.LblP53 = New System.Windows.Forms.Label()
        Me.CbbxP53 = New System.Windows.Forms.ComboBox()
        Me.LblP51 = New System.Windows.Forms.Label()
        Me.CbbxP51 = New System.Windows.Forms.ComboBox()
        Me.Lbl59 = New System.Windows.Forms.Label()
        Me.Lbl56 = New System.Windows.Forms.Label()
        Me.Lbl53 = New System.Windows.Forms.Label()
        Me.Lbl51 = New System.Windows.Forms.Label()
        Me.TbPgCommon = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Lbl80 = New System.Windows.Forms.Label()
        Me.CbbxP80 = New System.Windows.Forms.ComboBox()
        Me.LblP80 = New System.Windows.Forms.Label()
        Me.LblP75 = New System.Windows.Forms.Label()
        Me.CbbxP75 = New System.Windows.Forms.ComboBox()
        Me.Lbl75 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LblP73 = New System.Windows.Forms.Label()
        Me.CbbxP73 = New System.Windows.Forms.ComboBox()
        Me.LblP72 = New System.Windows.Forms.Label()
        Me.CbbxP72 = New System.Windows.Forms.ComboBox()
        Me.LblP71 = New System.Windows.Forms.Label()
        Me.CbbxP71 = New System.Windows.Forms.ComboBox()
        Me.LblP70 = New System.Windows.Forms.Label()
        Me.CbbxP70 = New System.Windows.Forms.ComboBox()
        Me.LblP69 = New System.Windows.Forms.Label()
        Me.CbbxP69 = New System.Windows.Forms.ComboBox()
        Me.Lbl73 = New System.Windows.Forms.Label()
        Me.Lbl72 = New System.Windows.Forms.Label()
        Me.Lbl71 = New System.Windows.Forms.Label()
        Me.Lbl70 = New System.Windows.Forms.Label()
        Me.Lbl69 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblP67 = New System.Windows.Forms.Label()
        Me.CbbxP67 = New System.Windows.Forms.ComboBox()
        Me.Lbl67 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtBxP65 = New System.Windows.Forms.TextBox()
        Me.LblP65 = New System.Windows.Forms.Label()
        Me.TxtBxP63 = New System.Windows.Forms.TextBox()
        Me.LblP63 = New System.Windows.Forms.Label()
        Me.TxtBxP62 = New System.Windows.Forms.TextBox()
        Me.LblP62 = New System.Windows.Forms.Label()
        Me.Lbl65 = New System.Windows.Forms.Label()
        Me.Lbl63 = New System.Windows.Forms.Label()
        Me.Lbl62 = New System.Windows.Forms.Label()
        Me.TbPgExtras = New System.Windows.Forms.TabPage()
        Me.GrpBxBCS3 = New System.Windows.Forms.GroupBox()
        Me.BtnLoadBCS3 = New System.Windows.Forms.Button()
        Me.GrpBxDevicename = New System.Windows.Forms.GroupBox()
        Me.BtnWriteKdName = New System.Windows.Forms.Button()
        Me.BtnReadKdName = New System.Windows.Forms.Button()
        Me.LblKundenName = New System.Windows.Forms.Label()
        Me.TxtBxKundenName = New System.Windows.Forms.TextBox()
        Me.GrpBxHWParas = New System.Windows.Forms.GroupBox()
        Me.LblFw = New System.Windows.Forms.Label()
        Me.CbBxFW = New System.Windows.Forms.ComboBox()
        Me.BtnHWConfig = New System.Windows.Forms.Button()
        Me.LblHWParasStr = New System.Windows.Forms.Label()
        Me.BtnReadHWParas = New System.Windows.Forms.Button()
        Me.ChkBxHWPara7 = New System.Windows.Forms.CheckBox()
        Me.LblHWPara6 = New System.Windows.Forms.Label()
        Me.CbBxHWPara6 = New System.Windows.Forms.ComboBox()
        Me.LblHWPara5 = New System.Windows.Forms.Label()
        Me.CbBxHWPara5 = New System.Windows.Forms.ComboBox()
        Me.LblHWPara4 = New System.Windows.Forms.Label()
        Me.CbBxHWPara4 = New System.Windows.Forms.ComboBox()
        Me.LblHWPara3 = New System.Windows.Forms.Label()
        Me.CbBxHWPara3 = New System.Windows.Forms.ComboBox()
        Me.LblHWPara2 = New System.Windows.Forms.Label()
        Me.CbBxHWPara2 = New System.Windows.Forms.ComboBox()
        Me.LblHWPara1 = New System.Windows.Forms.Label()
        Me.TxtBxHWPara1 = New System.Windows.Forms.TextBox()
        Me.GrpBxPassword = New System.Windows.Forms.GroupBox()
        Me.LblNewPIN2 = New System.Windows.Forms.Label()
        Me.LblNewPIN = New System.Windows.Forms.Label()
        Me.LblPIN = New System.Windows.Forms.Label()
        Me.TxtBxNewPIN2 = New System.Windows.Forms.TextBox()
        Me.TxtBxNewPIN = New System.Windows.Forms.TextBox()
        Me.TxtBxPIN = New System.Windows.Forms.TextBox()
        Me.BtnChangePIN = New System.Windows.Forms.Button()
        Me.TbPgBusmodul = New System.Windows.Forms.TabPage()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TxtBxCodierschalter = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TxtBxNetworkname = New System.Windows.Forms.TextBox()
        Me.TbPgStat = New System.Windows.Forms.TabPage()
        Me.TCStat = New System.Windows.Forms.TabControl()
        Me.TbPgUserStat_ = New System.Windows.Forms.TabPage()
        Me.ProgressBarUserStat = New System.Windows.Forms.ProgressBar()
        Me.GrpBxUserCounter1 = New System.Windows.Forms.GroupBox()
        Me.CbBxCounterTexts = New System.Windows.Forms.ComboBox()
        Me.GrpBxUserErrors1 = New System.Windows.Forms.GroupBox()
        Me.PanelUserErrors1 = New System.Windows.Forms.Panel()
        Me.CbBxFcodesTexts = New System.Windows.Forms.ComboBox()
        Me.BtnResetUserStat = New System.Windows.Forms.Button()
        Me.BtnReadUserStat = New System.Windows.Forms.Button()
        Me.TbPgStat_ges = New System.Windows.Forms.TabPage()
        Me.ProgressBarStat = New System.Windows.Forms.ProgressBar()
        Me.BtnSaveStat = New System.Windows.Forms.Button()
        Me.GrpBxCounter1 = New System.Windows.Forms.GroupBox()
        Me.GrpBxErrors1 = New System.Windows.Forms.GroupBox()
        Me.PanelErrors1 = New System.Windows.Forms.Panel()
        Me.BtnReadStat = New System.Windows.Forms.Button()
        Me.TbPgStat_Hist = New System.Windows.Forms.TabPage()
        Me.BtnResetHistorie = New System.Windows.Forms.Button()
        Me.BtnReadHistorie = New System.Windows.Forms.Button()
        Me.GrpBxHistorie = New System.Windows.Forms.GroupBox()
        Me.BtnDiag10 = New System.Windows.Forms.Button()
        Me.BtnDiag9 = New System.Windows.Forms.Button()
        Me.BtnDiag8 = New System.Windows.Forms.Button()
        Me.BtnDiag7 = New System.Windows.Forms.Button()
        Me.BtnDiag6 = New System.Windows.Forms.Button()
        Me.BtnDiag5 = New System.Windows.Forms.Button()
        Me.BtnDiag4 = New System.Windows.Forms.Button()
        Me.BtnDiag3 = New System.Windows.Forms.Button()
        Me.BtnDiag2 = New System.Windows.Forms.Button()
        Me.BtnDiag1 = New System.Windows.Forms.Button()
        Me.GrpBxDiagHist = New System.Windows.Forms.GroupBox()
        Me.LstBxErrorInputs2 = New System.Windows.Forms.ListBox()
        Me.LstBxErrorInputs1 = New System.Windows.Forms.ListBox()
        Me.CbBxInputCaptions = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.CbBxErrorInputs2 = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.CbBxErrorInputs1 = New System.Windows.Forms.ComboBox()
        Me.TxtBxDiagErrorcode2 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TxtBxDiagErrorcode1 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TxtBxDiagStep = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.LblAktuell = New System.Windows.Forms.Label()
        Me.TxtBxHistAktBetriebstd = New System.Windows.Forms.TextBox()
        Me.TxtBxErrorHour2 = New System.Windows.Forms.TextBox()
        Me.TxtBxErrorHour3 = New System.Windows.Forms.TextBox()
        Me.TxtBxErrorHour4 = New System.Windows.Forms.TextBox()
        Me.TxtBxErrorHour5 = New System.Windows.Forms.TextBox()
        Me.TxtBxErrorHour6 = New System.Windows.Forms.TextBox()
        Me.TxtBxErrorHour7 = New System.Windows.Forms.TextBox()
        Me.TxtBxErrorHour8 = New System.Windows.Forms.TextBox()
        Me.TxtBxErrorHour9 = New System.Windows.Forms.TextBox()
        Me.TxtBxErrorHour10 = New System.Windows.Forms.TextBox()
        Me.TxtBxErrorHour1 = New System.Windows.Forms.TextBox()
        Me.LblBetriebsstd = New System.Windows.Forms.Label()
        Me.TxtBxError10 = New System.Windows.Forms.TextBox()
        Me.TxtBxError9 = New System.Windows.Forms.TextBox()
        Me.LblError10 = New System.Windows.Forms.Label()
        Me.LblError9 = New System.Windows.Forms.Label()
        Me.TxtBxError8 = New System.Windows.Forms.TextBox()
        Me.TxtBxError7 = New System.Windows.Forms.TextBox()
        Me.LblError8 = New System.Windows.Forms.Label()
        Me.LblError7 = New System.Windows.Forms.Label()
        Me.TxtBxError6 = New System.Windows.Forms.TextBox()
        Me.TxtBxError5 = New System.Windows.Forms.TextBox()
        Me.LblError6 = New System.Windows.Forms.Label()
        Me.LblError5 = New System.Windows.Forms.Label()
        Me.TxtBxError4 = New System.Windows.Forms.TextBox()
        Me.TxtBxError3 = New System.Windows.Forms.TextBox()
        Me.LblError4 = New System.Windows.Forms.Label()
        Me.LblError3 = New System.Windows.Forms.Label()
        Me.TxtBxError2 = New System.Windows.Forms.TextBox()
        Me.TxtBxError1 = New System.Windows.Forms.TextBox()
        Me.LblError2 = New System.Windows.Forms.Label()
        Me.LblError1 = New System.Windows.Forms.Label()
        Me.LblErrorMessage = New System.Windows.Forms.Label()
        Me.TbPgPowerModul = New System.Windows.Forms.TabPage()
        Me.GrpBxPowerModul = New System.Windows.Forms.GroupBox()
        Me.BtnReadPowerStat = New System.Windows.Forms.Button()
        Me.Debug = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TimerProzesswerte = New System.Windows.Forms.Timer(Me.components)
        Me.TimerK5 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerServices = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipFCU = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelOnline = New System.Windows.Forms.Panel()
        Me.TC.SuspendLayout()
        Me.ProcessValues.SuspendLayout()
        Me.GrpBxHB.SuspendLayout()
        Me.GrpBxHBModeSoll.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TbPgParameters.SuspendLayout()
        Me.GrpBxParasFile.SuspendLayout()
        Me.GrpBxParaTool.SuspendLayout()
        Me.GrpBxParasDev.SuspendLayout()
        Me.TCParameter.SuspendLayout()
        Me.TbPgLimits.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TbPgTemps.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TbPgAir.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TbPgTC.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TbPgCommon.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TbPgExtras.SuspendLayout()
        Me.GrpBxBCS3.SuspendLayout()
        Me.GrpBxDevicename.SuspendLayout()
        Me.GrpBxHWParas.SuspendLayout()
        Me.GrpBxPassword.SuspendLayout()
        Me.TbPgBusmodul.SuspendLayout()
        Me.TbPgStat.SuspendLayout()
        Me.TCStat.SuspendLayout()
        Me.TbPgUserStat_.SuspendLayout()
        Me.GrpBxUserCounter1.SuspendLayout()
        Me.GrpBxUserErrors1.SuspendLayout()
        Me.PanelUserErrors1.SuspendLayout()
        Me.TbPgStat_ges.SuspendLayout()
        Me.GrpBxErrors1.SuspendLayout()
        Me.TbPgStat_Hist.SuspendLayout()
        Me.GrpBxHistorie.SuspendLayout()
        Me.GrpBxDiagHist.SuspendLayout()
        Me.TbPgPowerModul.SuspendLayout()
        Me.Debug.SuspendLayout()
        Me.SuspendLayout()
        '
        'TC
        '
        Me.TC.Controls.Add(Me.ProcessValues)
        Me.TC.Controls.Add(Me.TbPgParameters)
        Me.TC.Controls.Add(Me.TbPgStat)
        Me.TC.Controls.Add(Me.Debug)
        Me.TC.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TC.Location = New System.Drawing.Point(0, 7)
        Me.TC.Name = "TC"
        Me.TC.SelectedIndex = 0
        Me.TC.Size = New System.Drawing.Size(860, 705)
        Me.TC.TabIndex = 2
        '
        'ProcessValues
        '
        Me.ProcessValues.Controls.Add(Me.LblRestlaufzeit)
        Me.ProcessValues.Controls.Add(Me.TxtBxRestlaufzeit)
        Me.ProcessValues.Controls.Add(Me.TxtBxProcessP73)
        Me.ProcessValues.Controls.Add(Me.TxtBxProcessP72)
        Me.ProcessValues.Controls.Add(Me.TxtBxProcessP71)
        Me.ProcessValues.Controls.Add(Me.TxtBxProcessP70)
        Me.ProcessValues.Controls.Add(Me.TxtBxProcessP69)
        Me.ProcessValues.Controls.Add(Me.GrpBxHB)
        Me.ProcessValues.Controls.Add(Me.ChkBxBusSPS)
        Me.ProcessValues.Controls.Add(Me.ChkBxBusClose)
        Me.ProcessValues.Controls.Add(Me.ChkBxBusOpen)
        Me.ProcessValues.Controls.Add(Me.PictureBox2)
        Me.ProcessValues.Controls.Add(Me.cbBxBetriebsStatus)
        Me.ProcessValues.Controls.Add(Me.CbbxGeraeteStatus)
        Me.ProcessValues.Controls.Add(Me.ChkBxHBReset)
        Me.ProcessValues.Controls.Add(Me.ChkBxHBVentilation)
        Me.ProcessValues.Controls.Add(Me.ChkBxHBStart)
        Me.ProcessValues.Controls.Add(Me.RTBxTemp)
        Me.ProcessValues.Controls.Add(Me.RTBxAnzeige)
        Me.ProcessValues.Controls.Add(Me.TxtBxFCode)
        Me.ProcessValues.Controls.Add(Me.TxtBxWCode)
        Me.ProcessValues.Controls.Add(Me.TxtBxBetriebsStatus)
        Me.ProcessValues.Controls.Add(Me.TxtBxGeraeteStatus)
        Me.ProcessValues.Controls.Add(Me.PictureBox1)
        Me.ProcessValues.Location = New System.Drawing.Point(4, 22)
        Me.ProcessValues.Name = "ProcessValues"
        Me.ProcessValues.Padding = New System.Windows.Forms.Padding(3)
        Me.ProcessValues.Size = New System.Drawing.Size(852, 679)
        Me.ProcessValues.TabIndex = 0
        Me.ProcessValues.Text = "Prozesswerte"
        Me.ProcessValues.UseVisualStyleBackColor = True
        '
        'LblRestlaufzeit
        '
        Me.LblRestlaufzeit.AutoSize = True
        Me.LblRestlaufzeit.Location = New System.Drawing.Point(354, 356)
        Me.LblRestlaufzeit.Name = "LblRestlaufzeit"
        Me.LblRestlaufzeit.Size = New System.Drawing.Size(76, 13)
        Me.LblRestlaufzeit.TabIndex = 33
        Me.LblRestlaufzeit.Text = "[s] Restlaufzeit"
        '
        'TxtBxRestlaufzeit
        '
        Me.TxtBxRestlaufzeit.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxRestlaufzeit.Location = New System.Drawing.Point(275, 353)
        Me.TxtBxRestlaufzeit.Name = "TxtBxRestlaufzeit"
        Me.TxtBxRestlaufzeit.ReadOnly = True
        Me.TxtBxRestlaufzeit.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtBxRestlaufzeit.Size = New System.Drawing.Size(73, 20)
        Me.TxtBxRestlaufzeit.TabIndex = 32
        Me.TxtBxRestlaufzeit.TabStop = False
        '
        'TxtBxProcessP73
        '
        Me.TxtBxProcessP73.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxProcessP73.Location = New System.Drawing.Point(255, 550)
        Me.TxtBxProcessP73.Name = "TxtBxProcessP73"
        Me.TxtBxProcessP73.ReadOnly = True
        Me.TxtBxProcessP73.Size = New System.Drawing.Size(332, 20)
        Me.TxtBxProcessP73.TabIndex = 31
        '
        'TxtBxProcessP72
        '
        Me.TxtBxProcessP72.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxProcessP72.Location = New System.Drawing.Point(255, 527)
        Me.TxtBxProcessP72.Name = "TxtBxProcessP72"
        Me.TxtBxProcessP72.ReadOnly = True
        Me.TxtBxProcessP72.Size = New System.Drawing.Size(332, 20)
        Me.TxtBxProcessP72.TabIndex = 30
        '
        'TxtBxProcessP71
        '
        Me.TxtBxProcessP71.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxProcessP71.Location = New System.Drawing.Point(255, 504)
        Me.TxtBxProcessP71.Name = "TxtBxProcessP71"
        Me.TxtBxProcessP71.ReadOnly = True
        Me.TxtBxProcessP71.Size = New System.Drawing.Size(332, 20)
        Me.TxtBxProcessP71.TabIndex = 29
        '
        'TxtBxProcessP70
        '
        Me.TxtBxProcessP70.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxProcessP70.Location = New System.Drawing.Point(255, 482)
        Me.TxtBxProcessP70.Name = "TxtBxProcessP70"
        Me.TxtBxProcessP70.ReadOnly = True
        Me.TxtBxProcessP70.Size = New System.Drawing.Size(332, 20)
        Me.TxtBxProcessP70.TabIndex = 28
        '
        'TxtBxProcessP69
        '
        Me.TxtBxProcessP69.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxProcessP69.Location = New System.Drawing.Point(255, 459)
        Me.TxtBxProcessP69.Name = "TxtBxProcessP69"
        Me.TxtBxProcessP69.ReadOnly = True
        Me.TxtBxProcessP69.Size = New System.Drawing.Size(332, 20)
        Me.TxtBxProcessP69.TabIndex = 27
        '
        'GrpBxHB
        '
        Me.GrpBxHB.Controls.Add(Me.CbBxHBModus)
        Me.GrpBxHB.Controls.Add(Me.CbBxHBStep)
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
        Me.GrpBxHB.Location = New System.Drawing.Point(3, 591)
        Me.GrpBxHB.Name = "GrpBxHB"
        Me.GrpBxHB.Size = New System.Drawing.Size(845, 82)
        Me.GrpBxHB.TabIndex = 24
        Me.GrpBxHB.TabStop = False
        Me.GrpBxHB.Text = "Handbetrieb"
        '
        'CbBxHBModus
        '
        Me.CbBxHBModus.FormattingEnabled = True
        Me.CbBxHBModus.Items.AddRange(New Object() {"Aus", "Handbetrieb via Steuerung", "Handbetrieb via OCU", "Fernsteuerung via Opto", "Fernsteuerung via LAN"})
        Me.CbBxHBModus.Location = New System.Drawing.Point(754, 12)
        Me.CbBxHBModus.Name = "CbBxHBModus"
        Me.CbBxHBModus.Size = New System.Drawing.Size(86, 21)
        Me.CbBxHBModus.TabIndex = 33
        Me.CbBxHBModus.Visible = False
        '
        'CbBxHBStep
        '
        Me.CbBxHBStep.FormattingEnabled = True
        Me.CbBxHBStep.Items.AddRange(New Object() {"0 Automat in Standby fahren", "1 Automat in Betriebsstellung fahren", "2 Automat in maximale Leistung fahren", "3 Automat in minimale Leistung fahren", "4 Automateneingänge werden simuliert", "5 Automat in Gebläsevorlauf fahren", "6 Automat in 1. Flammenstabilisierung fahren", "7", "8", "9 Handbetrieb im Justiermodus Gebläse Ein", "10 Handbetrieb im Justiermodus für IC 20", "11 Maximale Leistung suchen, Messung durchführen", "12 Minimale Leistung suchen, Messung durchführen", "13 Zündleistung suchen, Messung durchführen", "14 Max. Leistung suchen, Prüfen ob Auf Position ansteht", "15 Min. Leistung suchen, Pruefen ob Zu Position ansteht", "16 Zündleistung suchen, Pruefen ob Zuend Position ansteht", "17 Maximale Leistung wird angefahren", "18 Minimale Leistung wird angefahren", "19 Zündleistung wird angefahren", "20 Maximale Leistung erreicht", "21 Minimale Leistung ist erreicht", "22 Zündleistung ist erreicht", "23 ZU und AUF Position liegen sehr nah beieinander", "255 Handbetrieb ist ausgeschaltet"})
        Me.CbBxHBStep.Location = New System.Drawing.Point(754, 52)
        Me.CbBxHBStep.Name = "CbBxHBStep"
        Me.CbBxHBStep.Size = New System.Drawing.Size(86, 21)
        Me.CbBxHBStep.TabIndex = 32
        Me.CbBxHBStep.Visible = False
        '
        'ChkBxFreigabeButtons
        '
        Me.ChkBxFreigabeButtons.AutoSize = True
        Me.ChkBxFreigabeButtons.Location = New System.Drawing.Point(765, 39)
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
        Me.CbBxKlappeJust.Location = New System.Drawing.Point(343, 49)
        Me.CbBxKlappeJust.Name = "CbBxKlappeJust"
        Me.CbBxKlappeJust.Size = New System.Drawing.Size(231, 21)
        Me.CbBxKlappeJust.TabIndex = 10
        Me.CbBxKlappeJust.Visible = False
        '
        'ChkBxDownDown
        '
        Me.ChkBxDownDown.AutoSize = True
        Me.ChkBxDownDown.Enabled = False
        Me.ChkBxDownDown.Location = New System.Drawing.Point(694, 58)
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
        Me.ChkBxUpDown.Location = New System.Drawing.Point(694, 28)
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
        Me.GrpBxHBModeSoll.Location = New System.Drawing.Point(108, 13)
        Me.GrpBxHBModeSoll.Name = "GrpBxHBModeSoll"
        Me.GrpBxHBModeSoll.Size = New System.Drawing.Size(221, 60)
        Me.GrpBxHBModeSoll.TabIndex = 2
        Me.GrpBxHBModeSoll.TabStop = False
        Me.GrpBxHBModeSoll.Visible = False
        '
        'RBtnEingaengeSimulieren
        '
        Me.RBtnEingaengeSimulieren.AutoSize = True
        Me.RBtnEingaengeSimulieren.Location = New System.Drawing.Point(7, 40)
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
        Me.RBtnKlappeJustieren.Location = New System.Drawing.Point(7, 23)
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
        Me.BtnHBReset.Location = New System.Drawing.Point(508, 18)
        Me.BtnHBReset.Name = "BtnHBReset"
        Me.BtnHBReset.Size = New System.Drawing.Size(80, 23)
        Me.BtnHBReset.TabIndex = 20
        Me.BtnHBReset.Text = "Reset"
        Me.BtnHBReset.UseVisualStyleBackColor = True
        Me.BtnHBReset.Visible = False
        '
        'BtnHBDown
        '
        Me.BtnHBDown.Location = New System.Drawing.Point(594, 50)
        Me.BtnHBDown.Name = "BtnHBDown"
        Me.BtnHBDown.Size = New System.Drawing.Size(80, 23)
        Me.BtnHBDown.TabIndex = 4
        Me.BtnHBDown.Text = "Down"
        Me.BtnHBDown.UseVisualStyleBackColor = True
        Me.BtnHBDown.Visible = False
        '
        'BtnHBUp
        '
        Me.BtnHBUp.Location = New System.Drawing.Point(594, 18)
        Me.BtnHBUp.Name = "BtnHBUp"
        Me.BtnHBUp.Size = New System.Drawing.Size(80, 23)
        Me.BtnHBUp.TabIndex = 3
        Me.BtnHBUp.Text = "Up"
        Me.BtnHBUp.UseVisualStyleBackColor = True
        Me.BtnHBUp.Visible = False
        '
        'BtnHBBack
        '
        Me.BtnHBBack.Enabled = False
        Me.BtnHBBack.Location = New System.Drawing.Point(427, 18)
        Me.BtnHBBack.Name = "BtnHBBack"
        Me.BtnHBBack.Size = New System.Drawing.Size(75, 23)
        Me.BtnHBBack.TabIndex = 6
        Me.BtnHBBack.Text = "Back"
        Me.BtnHBBack.UseVisualStyleBackColor = True
        Me.BtnHBBack.Visible = False
        '
        'BtnHBOK
        '
        Me.BtnHBOK.Location = New System.Drawing.Point(343, 18)
        Me.BtnHBOK.Name = "BtnHBOK"
        Me.BtnHBOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnHBOK.TabIndex = 5
        Me.BtnHBOK.Text = "OK"
        Me.BtnHBOK.UseVisualStyleBackColor = True
        Me.BtnHBOK.Visible = False
        '
        'BtnDeactivateHB
        '
        Me.BtnDeactivateHB.Location = New System.Drawing.Point(7, 45)
        Me.BtnDeactivateHB.Name = "BtnDeactivateHB"
        Me.BtnDeactivateHB.Size = New System.Drawing.Size(94, 23)
        Me.BtnDeactivateHB.TabIndex = 1
        Me.BtnDeactivateHB.Text = "Deaktivieren"
        Me.BtnDeactivateHB.UseVisualStyleBackColor = True
        Me.BtnDeactivateHB.Visible = False
        '
        'BtnActivateHB
        '
        Me.BtnActivateHB.Enabled = False
        Me.BtnActivateHB.Location = New System.Drawing.Point(7, 18)
        Me.BtnActivateHB.Name = "BtnActivateHB"
        Me.BtnActivateHB.Size = New System.Drawing.Size(94, 23)
        Me.BtnActivateHB.TabIndex = 0
        Me.BtnActivateHB.Text = "Aktivieren"
        Me.BtnActivateHB.UseVisualStyleBackColor = True
        '
        'ChkBxBusSPS
        '
        Me.ChkBxBusSPS.AutoSize = True
        Me.ChkBxBusSPS.BackColor = System.Drawing.Color.White
        Me.ChkBxBusSPS.Location = New System.Drawing.Point(299, 192)
        Me.ChkBxBusSPS.Name = "ChkBxBusSPS"
        Me.ChkBxBusSPS.Size = New System.Drawing.Size(32, 17)
        Me.ChkBxBusSPS.TabIndex = 23
        Me.ChkBxBusSPS.Text = "_"
        Me.ChkBxBusSPS.UseVisualStyleBackColor = False
        Me.ChkBxBusSPS.Visible = False
        '
        'ChkBxBusClose
        '
        Me.ChkBxBusClose.AutoSize = True
        Me.ChkBxBusClose.BackColor = System.Drawing.Color.White
        Me.ChkBxBusClose.Location = New System.Drawing.Point(299, 155)
        Me.ChkBxBusClose.Name = "ChkBxBusClose"
        Me.ChkBxBusClose.Size = New System.Drawing.Size(32, 17)
        Me.ChkBxBusClose.TabIndex = 22
        Me.ChkBxBusClose.Text = "_"
        Me.ChkBxBusClose.UseVisualStyleBackColor = False
        Me.ChkBxBusClose.Visible = False
        '
        'ChkBxBusOpen
        '
        Me.ChkBxBusOpen.AutoSize = True
        Me.ChkBxBusOpen.BackColor = System.Drawing.Color.White
        Me.ChkBxBusOpen.Location = New System.Drawing.Point(299, 132)
        Me.ChkBxBusOpen.Name = "ChkBxBusOpen"
        Me.ChkBxBusOpen.Size = New System.Drawing.Size(32, 17)
        Me.ChkBxBusOpen.TabIndex = 21
        Me.ChkBxBusOpen.Text = "_"
        Me.ChkBxBusOpen.UseVisualStyleBackColor = False
        Me.ChkBxBusOpen.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(6, 537)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox2.TabIndex = 19
        Me.PictureBox2.TabStop = False
        '
        'cbBxBetriebsStatus
        '
        Me.cbBxBetriebsStatus.FormattingEnabled = True
        Me.cbBxBetriebsStatus.Items.AddRange(New Object() {"Anlaufstellung/Standby 00", "Ruhestellungskontrolle d0", "Einschaltverzögerung H0", "Gebläsevorlaufzeit 01", "Warten auf Spülensignal H1", "Maximale Leistung anfahren Ao", "Abfrage Luftmangelsicherung d1", "Vorspülen P1", "Warten auf Startfreigabe H2", "Verzögerung Regelfreigabe H7", "Warten auf Brennerbetrieb H8", "Betrieb/Regelfreibgabe 08", "Zündleistung anfahren Ai", "Luftüberwachung Nachspülzeit d1", "Nachspülen P9", "Minimale Leistung anfahren Ac", "Gebläse AUS Kontrolle d0", "Ventilieren C1", "Störverriegelung", "Sicherheitsabschaltung", "Justierung der Klappe", "Ventilüberwachung ", "Gerät aus"})
        Me.cbBxBetriebsStatus.Location = New System.Drawing.Point(268, 426)
        Me.cbBxBetriebsStatus.Name = "cbBxBetriebsStatus"
        Me.cbBxBetriebsStatus.Size = New System.Drawing.Size(121, 21)
        Me.cbBxBetriebsStatus.TabIndex = 17
        Me.cbBxBetriebsStatus.Visible = False
        '
        'CbbxGeraeteStatus
        '
        Me.CbbxGeraeteStatus.FormattingEnabled = True
        Me.CbbxGeraeteStatus.Items.AddRange(New Object() {"Initialisierung", "Normaler Betrieb", "Handbetriebsmodus", "Blockadezustand", "Ausgeschaltet", "Gerätefehler", "Programiermodus", "Prüfstandsmodus", "Prüfstandsmodus/Programiermodus"})
        Me.CbbxGeraeteStatus.Location = New System.Drawing.Point(268, 455)
        Me.CbbxGeraeteStatus.Name = "CbbxGeraeteStatus"
        Me.CbbxGeraeteStatus.Size = New System.Drawing.Size(121, 21)
        Me.CbbxGeraeteStatus.TabIndex = 16
        Me.CbbxGeraeteStatus.Visible = False
        '
        'ChkBxHBReset
        '
        Me.ChkBxHBReset.AutoSize = True
        Me.ChkBxHBReset.BackColor = System.Drawing.Color.White
        Me.ChkBxHBReset.Location = New System.Drawing.Point(299, 109)
        Me.ChkBxHBReset.Name = "ChkBxHBReset"
        Me.ChkBxHBReset.Size = New System.Drawing.Size(32, 17)
        Me.ChkBxHBReset.TabIndex = 11
        Me.ChkBxHBReset.Text = "_"
        Me.ChkBxHBReset.UseVisualStyleBackColor = False
        Me.ChkBxHBReset.Visible = False
        '
        'ChkBxHBVentilation
        '
        Me.ChkBxHBVentilation.AutoSize = True
        Me.ChkBxHBVentilation.BackColor = System.Drawing.Color.White
        Me.ChkBxHBVentilation.Location = New System.Drawing.Point(299, 87)
        Me.ChkBxHBVentilation.Name = "ChkBxHBVentilation"
        Me.ChkBxHBVentilation.Size = New System.Drawing.Size(32, 17)
        Me.ChkBxHBVentilation.TabIndex = 10
        Me.ChkBxHBVentilation.Text = "_"
        Me.ChkBxHBVentilation.UseVisualStyleBackColor = False
        Me.ChkBxHBVentilation.Visible = False
        '
        'ChkBxHBStart
        '
        Me.ChkBxHBStart.AutoSize = True
        Me.ChkBxHBStart.BackColor = System.Drawing.Color.White
        Me.ChkBxHBStart.Location = New System.Drawing.Point(299, 65)
        Me.ChkBxHBStart.Name = "ChkBxHBStart"
        Me.ChkBxHBStart.Size = New System.Drawing.Size(32, 17)
        Me.ChkBxHBStart.TabIndex = 9
        Me.ChkBxHBStart.Text = "_"
        Me.ChkBxHBStart.UseVisualStyleBackColor = False
        Me.ChkBxHBStart.Visible = False
        '
        'RTBxTemp
        '
        Me.RTBxTemp.BackColor = System.Drawing.SystemColors.Window
        Me.RTBxTemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTBxTemp.Font = New System.Drawing.Font("Arial", 32.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RTBxTemp.ForeColor = System.Drawing.Color.Black
        Me.RTBxTemp.Location = New System.Drawing.Point(373, 115)
        Me.RTBxTemp.Name = "RTBxTemp"
        Me.RTBxTemp.ReadOnly = True
        Me.RTBxTemp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTBxTemp.Size = New System.Drawing.Size(112, 65)
        Me.RTBxTemp.TabIndex = 8
        Me.RTBxTemp.TabStop = False
        Me.RTBxTemp.Text = " 8888"
        '
        'RTBxAnzeige
        '
        Me.RTBxAnzeige.BackColor = System.Drawing.SystemColors.Window
        Me.RTBxAnzeige.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTBxAnzeige.Font = New System.Drawing.Font("Arial", 32.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RTBxAnzeige.ForeColor = System.Drawing.Color.Black
        Me.RTBxAnzeige.Location = New System.Drawing.Point(518, 241)
        Me.RTBxAnzeige.Name = "RTBxAnzeige"
        Me.RTBxAnzeige.ReadOnly = True
        Me.RTBxAnzeige.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RTBxAnzeige.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTBxAnzeige.Size = New System.Drawing.Size(60, 43)
        Me.RTBxAnzeige.TabIndex = 7
        Me.RTBxAnzeige.TabStop = False
        Me.RTBxAnzeige.Text = "88"
        '
        'TxtBxFCode
        '
        Me.TxtBxFCode.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxFCode.Location = New System.Drawing.Point(275, 316)
        Me.TxtBxFCode.Name = "TxtBxFCode"
        Me.TxtBxFCode.ReadOnly = True
        Me.TxtBxFCode.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtBxFCode.Size = New System.Drawing.Size(303, 20)
        Me.TxtBxFCode.TabIndex = 6
        Me.TxtBxFCode.TabStop = False
        '
        'TxtBxWCode
        '
        Me.TxtBxWCode.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxWCode.Location = New System.Drawing.Point(275, 290)
        Me.TxtBxWCode.Name = "TxtBxWCode"
        Me.TxtBxWCode.ReadOnly = True
        Me.TxtBxWCode.Size = New System.Drawing.Size(303, 20)
        Me.TxtBxWCode.TabIndex = 5
        Me.TxtBxWCode.TabStop = False
        '
        'TxtBxBetriebsStatus
        '
        Me.TxtBxBetriebsStatus.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxBetriebsStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBxBetriebsStatus.Location = New System.Drawing.Point(275, 241)
        Me.TxtBxBetriebsStatus.Name = "TxtBxBetriebsStatus"
        Me.TxtBxBetriebsStatus.ReadOnly = True
        Me.TxtBxBetriebsStatus.Size = New System.Drawing.Size(229, 20)
        Me.TxtBxBetriebsStatus.TabIndex = 4
        Me.TxtBxBetriebsStatus.TabStop = False
        '
        'TxtBxGeraeteStatus
        '
        Me.TxtBxGeraeteStatus.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBxGeraeteStatus.Location = New System.Drawing.Point(275, 266)
        Me.TxtBxGeraeteStatus.Name = "TxtBxGeraeteStatus"
        Me.TxtBxGeraeteStatus.ReadOnly = True
        Me.TxtBxGeraeteStatus.Size = New System.Drawing.Size(229, 20)
        Me.TxtBxGeraeteStatus.TabIndex = 3
        Me.TxtBxGeraeteStatus.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(850, 584)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TbPgParameters
        '
        Me.TbPgParameters.Controls.Add(Me.GrpBxParasFile)
        Me.TbPgParameters.Controls.Add(Me.GrpBxParaTool)
        Me.TbPgParameters.Controls.Add(Me.GrpBxParasDev)
        Me.TbPgParameters.Controls.Add(Me.ProgBarParas)
        Me.TbPgParameters.Controls.Add(Me.TCParameter)
        Me.TbPgParameters.Location = New System.Drawing.Point(4, 22)
        Me.TbPgParameters.Name = "TbPgParameters"
        Me.TbPgParameters.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgParameters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TbPgParameters.Size = New System.Drawing.Size(852, 679)
        Me.TbPgParameters.TabIndex = 7
        Me.TbPgParameters.Text = "Parameter"
        Me.TbPgParameters.UseVisualStyleBackColor = True
        '
        'GrpBxParasFile
        '
        Me.GrpBxParasFile.Controls.Add(Me.BtnSave)
        Me.GrpBxParasFile.Controls.Add(Me.BtnLoad)
        Me.GrpBxParasFile.Location = New System.Drawing.Point(577, 602)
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
        Me.GrpBxParaTool.Location = New System.Drawing.Point(285, 602)
        Me.GrpBxParaTool.Name = "GrpBxParaTool"
        Me.GrpBxParaTool.Size = New System.Drawing.Size(267, 46)
        Me.GrpBxParaTool.TabIndex = 18
        Me.GrpBxParaTool.TabStop = False
        '
        'BtnValidateParas
        '
        Me.BtnValidateParas.Location = New System.Drawing.Point(147, 15)
        Me.BtnValidateParas.Name = "BtnValidateParas"
        Me.BtnValidateParas.Size = New System.Drawing.Size(114, 25)
        Me.BtnValidateParas.TabIndex = 13
        Me.BtnValidateParas.Text = "ValidateParas"
        Me.BtnValidateParas.UseVisualStyleBackColor = True
        '
        'BtnSetDefaultParas
        '
        Me.BtnSetDefaultParas.Location = New System.Drawing.Point(5, 15)
        Me.BtnSetDefaultParas.Name = "BtnSetDefaultParas"
        Me.BtnSetDefaultParas.Size = New System.Drawing.Size(114, 25)
        Me.BtnSetDefaultParas.TabIndex = 12
        Me.BtnSetDefaultParas.Text = "SetDefaultParas"
        Me.BtnSetDefaultParas.UseVisualStyleBackColor = True
        '
        'GrpBxParasDev
        '
        Me.GrpBxParasDev.Controls.Add(Me.BtnParasWrite)
        Me.GrpBxParasDev.Controls.Add(Me.BtnParasRead)
        Me.GrpBxParasDev.Location = New System.Drawing.Point(3, 602)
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
        Me.ProgBarParas.Location = New System.Drawing.Point(3, 653)
        Me.ProgBarParas.Name = "ProgBarParas"
        Me.ProgBarParas.Size = New System.Drawing.Size(846, 23)
        Me.ProgBarParas.TabIndex = 7
        Me.ProgBarParas.Visible = False
        '
        'TCParameter
        '
        Me.TCParameter.Controls.Add(Me.TbPgLimits)
        Me.TCParameter.Controls.Add(Me.TbPgTemps)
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
        Me.TCParameter.Size = New System.Drawing.Size(846, 590)
        Me.TCParameter.TabIndex = 0
        '
        'TbPgLimits
        '
        Me.TbPgLimits.Controls.Add(Me.GroupBox1)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
