Partial Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Debug = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Statistics = New System.Windows.Forms.TabPage
        Me.TCStat = New System.Windows.Forms.TabControl
        Me.TbPgUserStat_ = New System.Windows.Forms.TabPage
        Me.ProgressBarUserStat = New System.Windows.Forms.ProgressBar
        Me.GrpBxUserCounter1 = New System.Windows.Forms.GroupBox
        Me.CbBxCounterTexts = New System.Windows.Forms.ComboBox
        Me.GrpBxUserErrors1 = New System.Windows.Forms.GroupBox
        Me.PanelUserErrors1 = New System.Windows.Forms.Panel
        Me.CbBxFcodesTexts = New System.Windows.Forms.ComboBox
        Me.BtnResetUserStat = New System.Windows.Forms.Button
        Me.BtnReadUserStat = New System.Windows.Forms.Button
        Me.TbPgStat_ges = New System.Windows.Forms.TabPage
        Me.BtnSaveStat = New System.Windows.Forms.Button
        Me.ProgressBarStat = New System.Windows.Forms.ProgressBar
        Me.GrpBxCounter1 = New System.Windows.Forms.GroupBox
        Me.GrpBxErrors1 = New System.Windows.Forms.GroupBox
        Me.PanelErrors1 = New System.Windows.Forms.Panel
        Me.BtnReadStat = New System.Windows.Forms.Button
        Me.TbPgStat_Hist = New System.Windows.Forms.TabPage
        Me.BtnResetHistorie = New System.Windows.Forms.Button
        Me.BtnReadHistorie = New System.Windows.Forms.Button
        Me.GrpBxHistorie = New System.Windows.Forms.GroupBox
        Me.BtnDiag10 = New System.Windows.Forms.Button
        Me.BtnDiag9 = New System.Windows.Forms.Button
        Me.BtnDiag8 = New System.Windows.Forms.Button
        Me.BtnDiag7 = New System.Windows.Forms.Button
        Me.BtnDiag6 = New System.Windows.Forms.Button
        Me.BtnDiag5 = New System.Windows.Forms.Button
        Me.BtnDiag4 = New System.Windows.Forms.Button
        Me.BtnDiag3 = New System.Windows.Forms.Button
        Me.BtnDiag2 = New System.Windows.Forms.Button
        Me.BtnDiag1 = New System.Windows.Forms.Button
        Me.GrpBxDiagHist = New System.Windows.Forms.GroupBox
        Me.LstBxErrorInputs2 = New System.Windows.Forms.ListBox
        Me.LstBxErrorInputs1 = New System.Windows.Forms.ListBox
        Me.CbBxInputCaptions = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.CbBxErrorInputs2 = New System.Windows.Forms.ComboBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.CbBxErrorInputs1 = New System.Windows.Forms.ComboBox
        Me.TxtBxDiagErrorcode2 = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.TxtBxDiagErrorcode1 = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.TxtBxDiagStep = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.LblAktuell = New System.Windows.Forms.Label
        Me.TxtBxHistAktBetriebstd = New System.Windows.Forms.TextBox
        Me.TxtBxErrorHour2 = New System.Windows.Forms.TextBox
        Me.TxtBxErrorHour3 = New System.Windows.Forms.TextBox
        Me.TxtBxErrorHour4 = New System.Windows.Forms.TextBox
        Me.TxtBxErrorHour5 = New System.Windows.Forms.TextBox
        Me.TxtBxErrorHour6 = New System.Windows.Forms.TextBox
        Me.TxtBxErrorHour7 = New System.Windows.Forms.TextBox
        Me.TxtBxErrorHour8 = New System.Windows.Forms.TextBox
        Me.TxtBxErrorHour9 = New System.Windows.Forms.TextBox
        Me.TxtBxErrorHour10 = New System.Windows.Forms.TextBox
        Me.TxtBxErrorHour1 = New System.Windows.Forms.TextBox
        Me.LblBetriebsstd = New System.Windows.Forms.Label
        Me.TxtBxError10 = New System.Windows.Forms.TextBox
        Me.TxtBxError9 = New System.Windows.Forms.TextBox
        Me.LblError10 = New System.Windows.Forms.Label
        Me.LblError9 = New System.Windows.Forms.Label
        Me.TxtBxError8 = New System.Windows.Forms.TextBox
        Me.TxtBxError7 = New System.Windows.Forms.TextBox
        Me.LblError8 = New System.Windows.Forms.Label
        Me.LblError7 = New System.Windows.Forms.Label
        Me.TxtBxError6 = New System.Windows.Forms.TextBox
        Me.TxtBxError5 = New System.Windows.Forms.TextBox
        Me.LblError6 = New System.Windows.Forms.Label
        Me.LblError5 = New System.Windows.Forms.Label
        Me.TxtBxError4 = New System.Windows.Forms.TextBox
        Me.TxtBxError3 = New System.Windows.Forms.TextBox
        Me.LblError4 = New System.Windows.Forms.Label
        Me.LblError3 = New System.Windows.Forms.Label
        Me.TxtBxError2 = New System.Windows.Forms.TextBox
        Me.TxtBxError1 = New System.Windows.Forms.TextBox
        Me.LblError2 = New System.Windows.Forms.Label
        Me.LblError1 = New System.Windows.Forms.Label
        Me.LblErrorMessage = New System.Windows.Forms.Label
        Me.TbPgPowerModul = New System.Windows.Forms.TabPage
        Me.GrpBxPowerModul = New System.Windows.Forms.GroupBox
        Me.BtnReadPowerStat = New System.Windows.Forms.Button
        Me.Parameters = New System.Windows.Forms.TabPage
        Me.GrpBxParasFile = New System.Windows.Forms.GroupBox
        Me.BtnSave = New System.Windows.Forms.Button
        Me.BtnLoad = New System.Windows.Forms.Button
        Me.GrpBxParaTool = New System.Windows.Forms.GroupBox
        Me.BtnValidateParas = New System.Windows.Forms.Button
        Me.BtnSetDefaultParas = New System.Windows.Forms.Button
        Me.GrpBxParasDev = New System.Windows.Forms.GroupBox
        Me.BtnParasRead = New System.Windows.Forms.Button
        Me.BtnParasWrite = New System.Windows.Forms.Button
        Me.ProgBarParas = New System.Windows.Forms.ProgressBar
        Me.TCParameter = New System.Windows.Forms.TabControl
        Me.TbPgBrenner = New System.Windows.Forms.TabPage
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.CbBxP03 = New System.Windows.Forms.ComboBox
        Me.Lbl03 = New System.Windows.Forms.Label
        Me.LblP03 = New System.Windows.Forms.Label
        Me.Lbl08 = New System.Windows.Forms.Label
        Me.CbBxP08 = New System.Windows.Forms.ComboBox
        Me.LblP08 = New System.Windows.Forms.Label
        Me.cbbxP96 = New System.Windows.Forms.ComboBox
        Me.CbbxP94 = New System.Windows.Forms.ComboBox
        Me.Lbl97 = New System.Windows.Forms.Label
        Me.Lbl96 = New System.Windows.Forms.Label
        Me.Lbl95 = New System.Windows.Forms.Label
        Me.Lbl94 = New System.Windows.Forms.Label
        Me.Lbl07 = New System.Windows.Forms.Label
        Me.CbbxP07 = New System.Windows.Forms.ComboBox
        Me.LblP07 = New System.Windows.Forms.Label
        Me.LblP94 = New System.Windows.Forms.Label
        Me.TxtBxP97 = New System.Windows.Forms.TextBox
        Me.LblP95 = New System.Windows.Forms.Label
        Me.LblP97 = New System.Windows.Forms.Label
        Me.TxtBxP94 = New System.Windows.Forms.TextBox
        Me.TxtBxP96 = New System.Windows.Forms.TextBox
        Me.TxtBxP95 = New System.Windows.Forms.TextBox
        Me.LblP96 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.cbbxP09 = New System.Windows.Forms.ComboBox
        Me.CbbxP06 = New System.Windows.Forms.ComboBox
        Me.CbbxP06_dyn = New System.Windows.Forms.ComboBox
        Me.Lbl06 = New System.Windows.Forms.Label
        Me.LblP06 = New System.Windows.Forms.Label
        Me.TxtBxP09 = New System.Windows.Forms.TextBox
        Me.Lbl19 = New System.Windows.Forms.Label
        Me.Lbl09 = New System.Windows.Forms.Label
        Me.cbbxP09_dyn = New System.Windows.Forms.ComboBox
        Me.LblP09 = New System.Windows.Forms.Label
        Me.CbbxP19 = New System.Windows.Forms.ComboBox
        Me.LblP19 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Lbl02 = New System.Windows.Forms.Label
        Me.TxtBxP02 = New System.Windows.Forms.TextBox
        Me.LblP02 = New System.Windows.Forms.Label
        Me.CbbxP04 = New System.Windows.Forms.ComboBox
        Me.Lbl01 = New System.Windows.Forms.Label
        Me.Lbl04 = New System.Windows.Forms.Label
        Me.TxtBxP01 = New System.Windows.Forms.TextBox
        Me.CbbxP04_dyn = New System.Windows.Forms.ComboBox
        Me.LblP04 = New System.Windows.Forms.Label
        Me.LblP01 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.cbbxP78 = New System.Windows.Forms.ComboBox
        Me.Lbl79 = New System.Windows.Forms.Label
        Me.Lbl78 = New System.Windows.Forms.Label
        Me.cbbxP78_dyn = New System.Windows.Forms.ComboBox
        Me.LblP79 = New System.Windows.Forms.Label
        Me.LblP78 = New System.Windows.Forms.Label
        Me.CbbxP79 = New System.Windows.Forms.ComboBox
        Me.TbPgLimits = New System.Windows.Forms.TabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Lbl16 = New System.Windows.Forms.Label
        Me.LblP16 = New System.Windows.Forms.Label
        Me.CbbxP16 = New System.Windows.Forms.ComboBox
        Me.Lbl15 = New System.Windows.Forms.Label
        Me.LblP15 = New System.Windows.Forms.Label
        Me.CbbxP15 = New System.Windows.Forms.ComboBox
        Me.TbPgAir = New System.Windows.Forms.TabPage
        Me.GrpBxP3x = New System.Windows.Forms.GroupBox
        Me.Lbl39 = New System.Windows.Forms.Label
        Me.TxtBxP39 = New System.Windows.Forms.TextBox
        Me.LblP39 = New System.Windows.Forms.Label
        Me.Lbl36 = New System.Windows.Forms.Label
        Me.Lbl35 = New System.Windows.Forms.Label
        Me.Lbl34 = New System.Windows.Forms.Label
        Me.CbbxP35 = New System.Windows.Forms.ComboBox
        Me.LblP35 = New System.Windows.Forms.Label
        Me.TxtBxP36 = New System.Windows.Forms.TextBox
        Me.LblP36 = New System.Windows.Forms.Label
        Me.TxtBxP34 = New System.Windows.Forms.TextBox
        Me.LblP34 = New System.Windows.Forms.Label
        Me.GrpBxP4x = New System.Windows.Forms.GroupBox
        Me.Lbl50 = New System.Windows.Forms.Label
        Me.LblP50 = New System.Windows.Forms.Label
        Me.CbbxP50 = New System.Windows.Forms.ComboBox
        Me.Lbl49 = New System.Windows.Forms.Label
        Me.LblP49 = New System.Windows.Forms.Label
        Me.CbbxP49 = New System.Windows.Forms.ComboBox
        Me.Lbl48 = New System.Windows.Forms.Label
        Me.LblP48 = New System.Windows.Forms.Label
        Me.CbBxP48 = New System.Windows.Forms.ComboBox
        Me.Lbl44 = New System.Windows.Forms.Label
        Me.Lbl43 = New System.Windows.Forms.Label
        Me.Lbl42 = New System.Windows.Forms.Label
        Me.Lbl41 = New System.Windows.Forms.Label
        Me.Lbl40 = New System.Windows.Forms.Label
        Me.CbbxP40 = New System.Windows.Forms.ComboBox
        Me.LblP40 = New System.Windows.Forms.Label
        Me.LblP43 = New System.Windows.Forms.Label
        Me.CbbxP41 = New System.Windows.Forms.ComboBox
        Me.CbbxP43 = New System.Windows.Forms.ComboBox
        Me.LblP41 = New System.Windows.Forms.Label
        Me.TxtBxP44 = New System.Windows.Forms.TextBox
        Me.LblP42 = New System.Windows.Forms.Label
        Me.LblP44 = New System.Windows.Forms.Label
        Me.TxtBxP42 = New System.Windows.Forms.TextBox
        Me.GrpBxP28 = New System.Windows.Forms.GroupBox
        Me.Lbl28 = New System.Windows.Forms.Label
        Me.TxtBxP28 = New System.Windows.Forms.TextBox
        Me.LblP28 = New System.Windows.Forms.Label
        Me.TbPgTC = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Lbl59 = New System.Windows.Forms.Label
        Me.Lbl56 = New System.Windows.Forms.Label
        Me.Lbl52 = New System.Windows.Forms.Label
        Me.Lbl51 = New System.Windows.Forms.Label
        Me.CbbxP51 = New System.Windows.Forms.ComboBox
        Me.TxtBxP59 = New System.Windows.Forms.TextBox
        Me.LblP51 = New System.Windows.Forms.Label
        Me.LblP59 = New System.Windows.Forms.Label
        Me.CbbxP52 = New System.Windows.Forms.ComboBox
        Me.TxtBxP56 = New System.Windows.Forms.TextBox
        Me.LblP52 = New System.Windows.Forms.Label
        Me.LblP56 = New System.Windows.Forms.Label
        Me.TbPgCommon = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Lbl75 = New System.Windows.Forms.Label
        Me.Lbl80 = New System.Windows.Forms.Label
        Me.CbbxP75 = New System.Windows.Forms.ComboBox
        Me.LblP75 = New System.Windows.Forms.Label
        Me.CbbxP80 = New System.Windows.Forms.ComboBox
        Me.LblP80 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Lbl68 = New System.Windows.Forms.Label
        Me.CbBxP68 = New System.Windows.Forms.ComboBox
        Me.LblP68 = New System.Windows.Forms.Label
        Me.Lbl73 = New System.Windows.Forms.Label
        Me.Lbl72 = New System.Windows.Forms.Label
        Me.Lbl71 = New System.Windows.Forms.Label
        Me.Lbl70 = New System.Windows.Forms.Label
        Me.Lbl69 = New System.Windows.Forms.Label
        Me.CbbxP69 = New System.Windows.Forms.ComboBox
        Me.LblP69 = New System.Windows.Forms.Label
        Me.CbbxP70 = New System.Windows.Forms.ComboBox
        Me.LblP70 = New System.Windows.Forms.Label
        Me.CbbxP71 = New System.Windows.Forms.ComboBox
        Me.LblP71 = New System.Windows.Forms.Label
        Me.CbbxP72 = New System.Windows.Forms.ComboBox
        Me.LblP72 = New System.Windows.Forms.Label
        Me.CbbxP73 = New System.Windows.Forms.ComboBox
        Me.LblP73 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Lbl67 = New System.Windows.Forms.Label
        Me.LblP67 = New System.Windows.Forms.Label
        Me.CbbxP67 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CbBxP64 = New System.Windows.Forms.ComboBox
        Me.Lbl64 = New System.Windows.Forms.Label
        Me.LblP64 = New System.Windows.Forms.Label
        Me.Lbl62 = New System.Windows.Forms.Label
        Me.Lbl61 = New System.Windows.Forms.Label
        Me.TxtBxP61 = New System.Windows.Forms.TextBox
        Me.LblP61 = New System.Windows.Forms.Label
        Me.TxtBxP62 = New System.Windows.Forms.TextBox
        Me.LblP62 = New System.Windows.Forms.Label
        Me.TbPgExtras = New System.Windows.Forms.TabPage
        Me.GrpBxDevicename = New System.Windows.Forms.GroupBox
        Me.LblKundenName = New System.Windows.Forms.Label
        Me.TxtBxKundenName = New System.Windows.Forms.TextBox
        Me.BtnWriteKdName = New System.Windows.Forms.Button
        Me.BtnReadKdName = New System.Windows.Forms.Button
        Me.GrpBxHWParas = New System.Windows.Forms.GroupBox
        Me.LblFw = New System.Windows.Forms.Label
        Me.CbBxFW = New System.Windows.Forms.ComboBox
        Me.BtnHWConfig = New System.Windows.Forms.Button
        Me.LblHWPara8 = New System.Windows.Forms.Label
        Me.TxtBxHWPara8 = New System.Windows.Forms.TextBox
        Me.LblHWPara7 = New System.Windows.Forms.Label
        Me.CbBxHWPara7 = New System.Windows.Forms.ComboBox
        Me.LblHWParasStr = New System.Windows.Forms.Label
        Me.BtnReadHWParas = New System.Windows.Forms.Button
        Me.LblHWPara6 = New System.Windows.Forms.Label
        Me.CbBxHWPara6 = New System.Windows.Forms.ComboBox
        Me.LblHWPara5 = New System.Windows.Forms.Label
        Me.CbBxHWPara5 = New System.Windows.Forms.ComboBox
        Me.LblHWPara4 = New System.Windows.Forms.Label
        Me.CbBxHWPara4 = New System.Windows.Forms.ComboBox
        Me.LblHWPara3 = New System.Windows.Forms.Label
        Me.CbBxHWPara3 = New System.Windows.Forms.ComboBox
        Me.LblHWPara2 = New System.Windows.Forms.Label
        Me.CbBxHWPara2 = New System.Windows.Forms.ComboBox
        Me.LblHWPara1 = New System.Windows.Forms.Label
        Me.TxtBxHWPara1 = New System.Windows.Forms.TextBox
        Me.GrpBxPassword = New System.Windows.Forms.GroupBox
        Me.LblNewPIN2 = New System.Windows.Forms.Label
        Me.LblNewPIN = New System.Windows.Forms.Label
        Me.LblPIN = New System.Windows.Forms.Label
        Me.TxtBxNewPIN2 = New System.Windows.Forms.TextBox
        Me.TxtBxNewPIN = New System.Windows.Forms.TextBox
        Me.TxtBxPIN = New System.Windows.Forms.TextBox
        Me.BtnChangePIN = New System.Windows.Forms.Button
        Me.TbPgBusmodul = New System.Windows.Forms.TabPage
        Me.Label49 = New System.Windows.Forms.Label
        Me.TxtBxCodierschalter = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TxtBxNetworkname = New System.Windows.Forms.TextBox
        Me.ProcessValues = New System.Windows.Forms.TabPage
        Me.LblRestlaufzeit = New System.Windows.Forms.Label
        Me.TxtBxRestlaufzeit = New System.Windows.Forms.TextBox
        Me.TxtBxProcessP73 = New System.Windows.Forms.TextBox
        Me.TxtBxProcessP72 = New System.Windows.Forms.TextBox
        Me.TxtBxProcessP71 = New System.Windows.Forms.TextBox
        Me.TxtBxProcessP70 = New System.Windows.Forms.TextBox
        Me.RTBxAnzeige = New System.Windows.Forms.RichTextBox
        Me.TxtBxFlammenstrom2 = New System.Windows.Forms.TextBox
        Me.TxtBxFlammenstrom = New System.Windows.Forms.TextBox
        Me.TxtBxProcessP69 = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GrpBxHB = New System.Windows.Forms.GroupBox
        Me.ChkBxFreigabeButtons = New System.Windows.Forms.CheckBox
        Me.CbBxKlappeJust = New System.Windows.Forms.ComboBox
        Me.ChkBxDownDown = New System.Windows.Forms.CheckBox
        Me.ChkBxUpDown = New System.Windows.Forms.CheckBox
        Me.GrpBxHBModeSoll = New System.Windows.Forms.GroupBox
        Me.RBtnEingaengeSimulieren = New System.Windows.Forms.RadioButton
        Me.RBtnKlappeJustieren = New System.Windows.Forms.RadioButton
        Me.RBtnAnlaufAnsteuern = New System.Windows.Forms.RadioButton
        Me.BtnHBReset = New System.Windows.Forms.Button
        Me.BtnHBDown = New System.Windows.Forms.Button
        Me.BtnHBUp = New System.Windows.Forms.Button
        Me.BtnHBBack = New System.Windows.Forms.Button
        Me.BtnHBOK = New System.Windows.Forms.Button
        Me.BtnDeactivateHB = New System.Windows.Forms.Button
        Me.BtnActivateHB = New System.Windows.Forms.Button
        Me.GrpBxProcess = New System.Windows.Forms.GroupBox
        Me.TxtBxCOMAccess = New System.Windows.Forms.TextBox
        Me.CbBxHBStep = New System.Windows.Forms.ComboBox
        Me.LblHBStep = New System.Windows.Forms.Label
        Me.LblHBModus = New System.Windows.Forms.Label
        Me.TxtBxHBModus = New System.Windows.Forms.TextBox
        Me.TxtBxHBStep = New System.Windows.Forms.TextBox
        Me.GrpBxValues = New System.Windows.Forms.GroupBox
        Me.LblGeraeteStatus = New System.Windows.Forms.Label
        Me.LblBetriebsStatus = New System.Windows.Forms.Label
        Me.cbBxBetriebsStatus = New System.Windows.Forms.ComboBox
        Me.CbbxGeraeteStatus = New System.Windows.Forms.ComboBox
        Me.LblWCode = New System.Windows.Forms.Label
        Me.LblError = New System.Windows.Forms.Label
        Me.CbBxFCode = New System.Windows.Forms.ComboBox
        Me.CbBxCOMAccess = New System.Windows.Forms.ComboBox
        Me.CbBxHBModus = New System.Windows.Forms.ComboBox
        Me.GrpBxInputs = New System.Windows.Forms.GroupBox
        Me.ChckBxPurgeHB = New System.Windows.Forms.CheckBox
        Me.ChckBxMenoxHB = New System.Windows.Forms.CheckBox
        Me.ChckBxStart2HB = New System.Windows.Forms.CheckBox
        Me.ChkBxMenox = New System.Windows.Forms.CheckBox
        Me.ChkBxStart2 = New System.Windows.Forms.CheckBox
        Me.ChckBxFremdlicht2 = New System.Windows.Forms.CheckBox
        Me.ChckBxFlamme2 = New System.Windows.Forms.CheckBox
        Me.ChckBxResetHB = New System.Windows.Forms.CheckBox
        Me.ChckBxVentilationHB = New System.Windows.Forms.CheckBox
        Me.ChckBxStartHB = New System.Windows.Forms.CheckBox
        Me.ChckBxFlamme = New System.Windows.Forms.CheckBox
        Me.ChckBxFS_R_V4 = New System.Windows.Forms.CheckBox
        Me.ChckBxFS_R_V3 = New System.Windows.Forms.CheckBox
        Me.ChckBxNFS_R_Regfrei = New System.Windows.Forms.CheckBox
        Me.ChckBxNFS_R_UA = New System.Windows.Forms.CheckBox
        Me.ChckBxTA_Info = New System.Windows.Forms.CheckBox
        Me.ChckBxTA_ON_OFF = New System.Windows.Forms.CheckBox
        Me.ChckBxNetz = New System.Windows.Forms.CheckBox
        Me.ChckBxFremdlicht = New System.Windows.Forms.CheckBox
        Me.ChckBxOpt4 = New System.Windows.Forms.CheckBox
        Me.ChckBxOpt3 = New System.Windows.Forms.CheckBox
        Me.ChckBxOpt2 = New System.Windows.Forms.CheckBox
        Me.ChckBxOpt1 = New System.Windows.Forms.CheckBox
        Me.chckbxRMKlappe = New System.Windows.Forms.CheckBox
        Me.chckBxOpt5 = New System.Windows.Forms.CheckBox
        Me.ChckBxPurge = New System.Windows.Forms.CheckBox
        Me.ChckBxDI_HT = New System.Windows.Forms.CheckBox
        Me.ChckBxDWPurge = New System.Windows.Forms.CheckBox
        Me.ChckBxDWLuft = New System.Windows.Forms.CheckBox
        Me.ChckBxSK = New System.Windows.Forms.CheckBox
        Me.ChckBxTC_POC = New System.Windows.Forms.CheckBox
        Me.ChckBxReset = New System.Windows.Forms.CheckBox
        Me.ChckBxVentilation = New System.Windows.Forms.CheckBox
        Me.ChckBxStart = New System.Windows.Forms.CheckBox
        Me.GrpBxOutputs = New System.Windows.Forms.GroupBox
        Me.ChkBxBetr_Stoer = New System.Windows.Forms.CheckBox
        Me.ChkBxLuftHL = New System.Windows.Forms.CheckBox
        Me.ChkBxBetrieb2 = New System.Windows.Forms.CheckBox
        Me.ChkBxBetrieb1 = New System.Windows.Forms.CheckBox
        Me.ChckBxBusCloseHB = New System.Windows.Forms.CheckBox
        Me.ChckBxNFS_Check = New System.Windows.Forms.CheckBox
        Me.ChckBxBusOpenHB = New System.Windows.Forms.CheckBox
        Me.ChckBxFS_ZuendRelais = New System.Windows.Forms.CheckBox
        Me.ChckBxFS_UA_Relais = New System.Windows.Forms.CheckBox
        Me.ChckBxV4 = New System.Windows.Forms.CheckBox
        Me.ChckBxReglerfreigabe = New System.Windows.Forms.CheckBox
        Me.ChckBxKlappeZUEND = New System.Windows.Forms.CheckBox
        Me.ChckBxKlappeZU = New System.Windows.Forms.CheckBox
        Me.ChckBxKlappeAUF = New System.Windows.Forms.CheckBox
        Me.ChckBxStoermeldung = New System.Windows.Forms.CheckBox
        Me.ChckBxBetriebsmeldung = New System.Windows.Forms.CheckBox
        Me.ChckBxV3 = New System.Windows.Forms.CheckBox
        Me.chckbxv2 = New System.Windows.Forms.CheckBox
        Me.ChckBxV1 = New System.Windows.Forms.CheckBox
        Me.ChckBxZuendung = New System.Windows.Forms.CheckBox
        Me.TxtBxBetriebsStatus = New System.Windows.Forms.TextBox
        Me.TxtBxFCode = New System.Windows.Forms.TextBox
        Me.TxtBxWCode = New System.Windows.Forms.TextBox
        Me.TxtBxGeraeteStatus = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TC = New System.Windows.Forms.TabControl
        Me.TimerProzesswerte = New System.Windows.Forms.Timer(Me.components)
        Me.TimerK5 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerServices = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipFCU = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelOnline = New System.Windows.Forms.Panel
        Me.Debug.SuspendLayout()
        Me.Statistics.SuspendLayout()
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
        Me.Parameters.SuspendLayout()
        Me.GrpBxParasFile.SuspendLayout()
        Me.GrpBxParaTool.SuspendLayout()
        Me.GrpBxParasDev.SuspendLayout()
        Me.TCParameter.SuspendLayout()
        Me.TbPgBrenner.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TbPgLimits.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TbPgAir.SuspendLayout()
        Me.GrpBxP3x.SuspendLayout()
        Me.GrpBxP4x.SuspendLayout()
        Me.GrpBxP28.SuspendLayout()
        Me.TbPgTC.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TbPgCommon.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TbPgExtras.SuspendLayout()
        Me.GrpBxDevicename.SuspendLayout()
        Me.GrpBxHWParas.SuspendLayout()
        Me.GrpBxPassword.SuspendLayout()
        Me.TbPgBusmodul.SuspendLayout()
        Me.ProcessValues.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBxHB.SuspendLayout()
        Me.GrpBxHBModeSoll.SuspendLayout()
        Me.GrpBxProcess.SuspendLayout()
        Me.GrpBxInputs.SuspendLayout()
        Me.GrpBxOutputs.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TC.SuspendLayout()
        Me.SuspendLayout()
        '
        'Debug
        '
        Me.Debug.Controls.Add(Me.Label2)
        Me.Debug.Controls.Add(Me.Label1)
        Me.Debug.Controls.Add(Me.Label5)
        Me.Debug.Controls.Add(Me.Label4)
        Me.Debug.Controls.Add(Me.Label3)
        Me.Debug.Location = New System.Drawing.Point(4, 22)
        Me.Debug.Name = "Debug"
        Me.Debug.Size = New System.Drawing.Size(852, 631)
        Me.Debug.TabIndex = 6
        Me.Debug.Text = "Debug"
        Me.Debug.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Breite"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Formular"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(83, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(83, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Höhe"
        '
        'Statistics
        '
        Me.Statistics.Controls.Add(Me.TCStat)
        Me.Statistics.Location = New System.Drawing.Point(4, 22)
        Me.Statistics.Name = "Statistics"
        Me.Statistics.Size = New System.Drawing.Size(852, 631)
        Me.Statistics.TabIndex = 3
        Me.Statistics.Text = "Statistik"
        Me.Statistics.UseVisualStyleBackColor = True
        '
        'TCStat
        '
        Me.TCStat.Controls.Add(Me.TbPgUserStat_)
        Me.TCStat.Controls.Add(Me.TbPgStat_ges)
        Me.TCStat.Controls.Add(Me.TbPgStat_Hist)
        Me.TCStat.Controls.Add(Me.TbPgPowerModul)
        Me.TCStat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TCStat.Location = New System.Drawing.Point(0, 0)
        Me.TCStat.Name = "TCStat"
        Me.TCStat.SelectedIndex = 0
        Me.TCStat.Size = New System.Drawing.Size(852, 631)
        Me.TCStat.TabIndex = 1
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
        Me.TbPgUserStat_.Size = New System.Drawing.Size(844, 605)
        Me.TbPgUserStat_.TabIndex = 0
        Me.TbPgUserStat_.Text = "Betreiber"
        Me.TbPgUserStat_.UseVisualStyleBackColor = True
        '
        'ProgressBarUserStat
        '
        Me.ProgressBarUserStat.Location = New System.Drawing.Point(292, 579)
        Me.ProgressBarUserStat.Name = "ProgressBarUserStat"
        Me.ProgressBarUserStat.Size = New System.Drawing.Size(546, 22)
        Me.ProgressBarUserStat.TabIndex = 11
        Me.ProgressBarUserStat.Visible = False
        '
        'GrpBxUserCounter1
        '
        Me.GrpBxUserCounter1.Controls.Add(Me.CbBxCounterTexts)
        Me.GrpBxUserCounter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpBxUserCounter1.Location = New System.Drawing.Point(3, 3)
        Me.GrpBxUserCounter1.Name = "GrpBxUserCounter1"
        Me.GrpBxUserCounter1.Size = New System.Drawing.Size(838, 192)
        Me.GrpBxUserCounter1.TabIndex = 7
        Me.GrpBxUserCounter1.TabStop = False
        Me.GrpBxUserCounter1.Text = "Zähler"
        '
        'CbBxCounterTexts
        '
        Me.CbBxCounterTexts.FormattingEnabled = True
        Me.CbBxCounterTexts.Items.AddRange(New Object() {"3458;[h] Netzspannung", "3459;", "3462;[h] Gerät Ein", "3463;", "3470;[h] Betrieb Brenner 1", "3471;", "3472;[h] Betrieb Brenner 2", "3473;", "3480;[h] HT-Modus", "3481;", "3456;[n] Netzspannung", "3457;", "3460;[n] Gerät Ein", "3461;", "3474;[n] Luftventil", "3475;", "3476;[n] Wiederanlauf Brenner 1", "3477;", "3478;[n] Wiederanlauf Brenner 2", "3479;", "3482;[n] HT-Modus", "3483;", "3494;[n] Gasventil V1", "3495;", "3468;[n] Gasventil V2", "3469;", "3496;[n] Gasventil V3", "3497;", "4251;[n] Gasventil V4", "4252;", "3464;[n] Anlauf Brenner 1", "3465;", "3466;[n] Anlauf Brenner 2", "3467;", "4350;[n] Anlauf Menox", "4351;", "3834;[n] Regelfreigabe", "3835;", "3842;[n] Unabhängiges Abschaltelement", "3843;", "3846;[n] Max. Leistung", "3847;", "3850;[n] Min. Leistung", "3851;", "3854;[n] Zündleistung", "3855;", "3862;[n] Störung", "3863;", "3498;[n] Betrieb", "3499;", "4346;[n] Bereit nicht Störung", "4347;", "4257;[n] Zündung", "4258;", "3866;[n] UAE Check", "3867;", "3758;[h] Netzspannung", "3759;", "3762;[h] Gerät Ein", "3763;", "3770;[h] Betrieb Brenner 1", "3771;", "3772;[h] Betrieb Brenner 2", "3773;", "3780;[h] HT-Modus", "3781;", "3756;[n] Netzspannung", "3757;", "3760;[n] Gerät Ein", "3761;", "3774;[n] Luftventil", "3775;", "3776;[n] Wiederanlauf Brenner 1", "3777;", "3778;[n] Wiederanlauf Brenner 2", "3779;", "3782;[n] HT-Modus", "3783;", "3786;[n] Gasventil V1", "3787;", "3768;[n] Gasventil V2", "3769;", "3788;[n] Gasventil V3", "3789;", "4253;[n] Gasventil V4", "4254;", "3764;[n] Anlauf Brenner 1", "3765;", "3766;[n] Anlauf Brenner 2", "3767;", "4352;[n] Anlauf Menox", "4353;", "3836;[n] Regelfreigabe", "3837;", "3844;[n] Unabhängiges Abschaltelement", "3845;", "3848;[n] Max. Leistung", "3849;", "3852;[n] Min. Leistung", "3853;", "3856;[n] Zündleistung", "3857;", "3864;[n] Störung", "3865;", "3790;[n] Betrieb", "3791;", "4344;[n] Bereit nicht Störung", "4345;", "4259;[n] Zündung", "4260;", "3868;[n] UAE Check", "3869", "3896;[n] Gasventil V1", "3897;", "3898;[n] Gasventil V2", "3899;", "3900;[n] Gasventil V3", "3901", "4255;[n] Gasventil V4", "4256;", "3908;[n] Regelfreigabe", "3909;", "3912;[n] Unabhängiges Abschaltelement", "3913;", "3914;[n] Max. Leistung", "3915;", "3916;[n] Min. Leistung", "3917;", "3918;[n] Zündleistung", "3919;", "3924;[n] Betrieb", "3925;", "4348;[n] Bereit nicht Störung", "4349;", "3926;[n] UAE Check", "3927;"})
        Me.CbBxCounterTexts.Location = New System.Drawing.Point(436, 34)
        Me.CbBxCounterTexts.Name = "CbBxCounterTexts"
        Me.CbBxCounterTexts.Size = New System.Drawing.Size(214, 21)
        Me.CbBxCounterTexts.TabIndex = 0
        Me.CbBxCounterTexts.UseWaitCursor = True
        Me.CbBxCounterTexts.Visible = False
        '
        'GrpBxUserErrors1
        '
        Me.GrpBxUserErrors1.Controls.Add(Me.PanelUserErrors1)
        Me.GrpBxUserErrors1.Location = New System.Drawing.Point(3, 204)
        Me.GrpBxUserErrors1.Name = "GrpBxUserErrors1"
        Me.GrpBxUserErrors1.Size = New System.Drawing.Size(838, 370)
        Me.GrpBxUserErrors1.TabIndex = 6
        Me.GrpBxUserErrors1.TabStop = False
        Me.GrpBxUserErrors1.Text = "Fehler/Warnungen"
        '
        'PanelUserErrors1
        '
        Me.PanelUserErrors1.AutoScroll = True
        Me.PanelUserErrors1.Controls.Add(Me.CbBxFcodesTexts)
        Me.PanelUserErrors1.Location = New System.Drawing.Point(3, 14)
        Me.PanelUserErrors1.Name = "PanelUserErrors1"
        Me.PanelUserErrors1.Size = New System.Drawing.Size(826, 346)
        Me.PanelUserErrors1.TabIndex = 2
        '
        'CbBxFcodesTexts
        '
        Me.CbBxFcodesTexts.FormattingEnabled = True
        Me.CbBxFcodesTexts.Items.AddRange(New Object() {"1;01;Fremdlicht", "2;02;Keine Flamme Sicherheitszeit 1", "3;03;Flammenausfall Flammenstabilisierungszeit 1", "4;04;Keine Flamme Sicherheitszeit 1", "5;05;Flammenausfall Flammenstabilisierungszeit 1", "6;06;Flammenausfall Sicherheitszeit 2", "7;07;Flammenausfall Flammenstabilisierungszeit 2", "8;08;Flammenausfall im Betrieb", "10;10;Zu häufig fernentriegelt", "11;11;Zu viele Wiederanläufe", "12;12;Zu viele Wiederanläufe Brenner 2", "20;20;Ausgang Reglerfreigabe (Kl. 56)", "21;21;Gleichzeitige Ansteuerung (Kl. 51, 52)", "22;22;Verdrahtung Stellantrieb (Kl. 52-55)", "23;23;Rückmeldung Stellantrieb (Kl. 52)", "24;24;Busregelung Max/Min gleichzeitig", "30;30;NFS-Parameter inkonsistent", "31;31;FS-Parameter inkonsistent", "32;32;Netzspannung", "33;33;Fehlerhafte Parametrierung", "34;34;Ansteuerung Luftventil defekt", "35;35;Busmodul inkompatibel", "36;36;Leistungsmodul defekt", "37;37;Funktionskontrolle Schütze (Kl. 68)", "38;38;Gebläse nicht betriebsbereit ", "39;39;Sicherung defekt", "40;40;Leckage Eingangsventil(e)", "41;41;Leckage Ausgangsventil(e)", "42;42;Leckage Brennerventil(e)", "44;44;Verdrahtung Druckwächter/Gasventile", "45;45;Verdrahtung Gasventile", "50;50;Freigabe/Not-Halt", "51;51;Sicherung defekt", "52;52;Permanente Fernentriegelung", "53;53;Taktzyklus zu kurz", "54;54;Wartet auf Zündstellung (LDS)", "56;56;Verdrahtung Mehrflammenüberwachung", "57;57;Menox ohne HT-Signal", "60;60;Übertemperatur STB", "62;62;Leitungsbruch Thermoelement 1", "63;63;Leitungsbruch Thermoelement 2", "64;64;Kurzschluss Thermoelement 1", "65;65;Kurzschluss Thermoelement 2", "66;66;Grenzwert Temperaturdifferenz", "67;67;Ofentemp. außerhalb Messbereich", "70;70;Betriebsmeldung Brennersteuerungen ", "72;72;Brennersteuerungen nicht bereit", "80;80;Interner Fehler", "81;81;Interner Fehler", "82;82;Interner Fehler", "83;83;Interner Fehler", "84;84;Interner Fehler", "85;85;Interner Fehler", "86;86;Interner Fehler", "87;87;Interner Fehler", "88;88;Interner Fehler", "89;89;Interner Fehler", "90;90;Interner Fehler", "91;91;Interner Fehler", "92;92;Interner Fehler", "93;93;Interner Fehler", "94;94;Interner Fehler", "95;95;Interner Fehler", "96;96;Interner Fehler", "97;97;Interner Fehler", "98;98;Interner Fehler", "99;99;Interner Fehler", "100;100;Interner Fehler", "101;101;Interner Fehler", "102;Ac;Min. Leistung wird nicht erreicht", "103;Ao;Max. Leistung wird nicht erreicht", "104;Ai;Zündleistung wird nicht erreicht", "105;Ao;Mittlere Leistung wird nicht erreicht", "106;04;Flammenausfall im Betrieb Brenner 1", "107;01;Fremdlicht Brenner 1", "110;08;Flammenausfall im Betrieb Brenner 2", "111;05;Fremdlicht Brenner 2", "113;c1;POC-Ventil offen", "118;c8;POC-Ventil geschlossen", "120;d0;Ruhestellung Luftüberwachung", "121;d1;Luftmangel", "122;d2;Luftmangel", "123;d3;Luftmangel", "124;d4;Luftmangel", "125;d5;Luftmangel", "126;d6;Luftmangel", "127;d7;Luftmangel", "128;d8;Luftmangel", "129;d9;Luftmangel", "130;o0;Gasüberdruck", "131;o1;Gasüberdruck", "132;o2;Gasüberdruck", "133;o3;Gasüberdruck", "134;o4;Gasüberdruck", "135;o5;Gasüberdruck", "136;o6;Gasüberdruck", "137;o7;Gasüberdruck", "138;o8;Gasüberdruck", "139;o9;Gasüberdruck", "140;u0;Gasmangel", "141;u1;Gasmangel", "142;u2;Gasmangel", "143;u3;Gasmangel", "144;u4;Gasmangel", "145;u5;Gasmangel", "146;u6;Gasmangel", "147;u7;Gasmangel", "148;u8;Gasmangel", "149;u9;Gasmangel", "150;n0;Wartet auf Verbindung", "151;n1;Ungültige Adresse", "152;n2;Ungültige Konfiguration", "153;n3;Ungültiger Netzwerkname", "154;n4;Controller in STOP", "155;n5;Neustart Busmodul", "171;F1;Fremdlicht Brenner 1 (MFC)", "172;F2;Keine Flamme Sicherheitszeit 1 (MFC)", "173;F3;Flammenausfall Flammenstabilisierungszeit 1 (MFC)", "174;F4;Flammenausfall Betrieb Brenner 1 (MFC)", "181;A1;Fremdlicht Brenner 1", "182;A2;Keine Flamme Sicherheitszeit 1", "183;A3;Flammenausfall Flammenstabilisierungszeit 1", "184;A4;Flammenausfall im Betrieb Brenner 1", "185;A5;Fremdlicht Brenner 2", "186;A6;Flammenausfall Sicherheitszeit 2", "187;A7;Flammenausfall Flammenstabilisierungszeit 2", "188;A8;Flammenausfall Betrieb Brenner 2", "210;51;Sicherheitskette unterbrochen", "211;11;Zu viele Wiederanläufe Brenner 1", "230;bc;Parameter-Chip-Card (PCC)", "231;bE;Kommunikation mit Busmodul ", "232;dP;Luftströmung Vorspülung", "233;FF;Flamme-Flox", "234;PB;Busfehler", "235;tc;Dichtheitskontrolle"})
        Me.CbBxFcodesTexts.Location = New System.Drawing.Point(262, 101)
        Me.CbBxFcodesTexts.Name = "CbBxFcodesTexts"
        Me.CbBxFcodesTexts.Size = New System.Drawing.Size(216, 21)
        Me.CbBxFcodesTexts.TabIndex = 0
        Me.CbBxFcodesTexts.Visible = False
        '
        'BtnResetUserStat
        '
        Me.BtnResetUserStat.Location = New System.Drawing.Point(154, 579)
        Me.BtnResetUserStat.Name = "BtnResetUserStat"
        Me.BtnResetUserStat.Size = New System.Drawing.Size(128, 22)
        Me.BtnResetUserStat.TabIndex = 5
        Me.BtnResetUserStat.Text = "Rücksetzen"
        Me.BtnResetUserStat.UseVisualStyleBackColor = True
        '
        'BtnReadUserStat
        '
        Me.BtnReadUserStat.Location = New System.Drawing.Point(9, 579)
        Me.BtnReadUserStat.Name = "BtnReadUserStat"
        Me.BtnReadUserStat.Size = New System.Drawing.Size(128, 22)
        Me.BtnReadUserStat.TabIndex = 4
        Me.BtnReadUserStat.Text = "Auslesen"
        Me.BtnReadUserStat.UseVisualStyleBackColor = True
        '
        'TbPgStat_ges
        '
        Me.TbPgStat_ges.Controls.Add(Me.BtnSaveStat)
        Me.TbPgStat_ges.Controls.Add(Me.ProgressBarStat)
        Me.TbPgStat_ges.Controls.Add(Me.GrpBxCounter1)
        Me.TbPgStat_ges.Controls.Add(Me.GrpBxErrors1)
        Me.TbPgStat_ges.Controls.Add(Me.BtnReadStat)
        Me.TbPgStat_ges.Location = New System.Drawing.Point(4, 22)
        Me.TbPgStat_ges.Name = "TbPgStat_ges"
        Me.TbPgStat_ges.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPgStat_ges.Size = New System.Drawing.Size(844, 605)
        Me.TbPgStat_ges.TabIndex = 1
        Me.TbPgStat_ges.Text = "Gesamt"
        Me.TbPgStat_ges.UseVisualStyleBackColor = True
        '
        'BtnSaveStat
        '
        Me.BtnSaveStat.Location = New System.Drawing.Point(154, 579)
        Me.BtnSaveStat.Name = "BtnSaveStat"
        Me.BtnSaveStat.Size = New System.Drawing.Size(150, 22)
        Me.BtnSaveStat.TabIndex = 13
        Me.BtnSaveStat.Text = "Protokolldatei speichern"
        Me.BtnSaveStat.UseVisualStyleBackColor = True
        '
        'ProgressBarStat
        '
        Me.ProgressBarStat.Location = New System.Drawing.Point(330, 577)
        Me.ProgressBarStat.Name = "ProgressBarStat"
        Me.ProgressBarStat.Size = New System.Drawing.Size(500, 22)
        Me.ProgressBarStat.TabIndex = 12
        Me.ProgressBarStat.Visible = False
        '
        'GrpBxCounter1
        '
        Me.GrpBxCounter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpBxCounter1.Location = New System.Drawing.Point(3, 3)
        Me.GrpBxCounter1.Name = "GrpBxCounter1"
        Me.GrpBxCounter1.Size = New System.Drawing.Size(838, 192)
        Me.GrpBxCounter1.TabIndex = 9
        Me.GrpBxCounter1.TabStop = False
        Me.GrpBxCounter1.Text = "Zähler"
        '
        'GrpBxErrors1
        '
        Me.GrpBxErrors1.Controls.Add(Me.PanelErrors1)
        Me.GrpBxErrors1.Location = New System.Drawing.Point(3, 204)
        Me.GrpBxErrors1.Name = "GrpBxErrors1"
        Me.GrpBxErrors1.Size = New System.Drawing.Size(838, 370)
        Me.GrpBxErrors1.TabIndex = 8
        Me.GrpBxErrors1.TabStop = False
        Me.GrpBxErrors1.Text = "Fehler/Warnungen"
        '
        'PanelErrors1
        '
        Me.PanelErrors1.AutoScroll = True
        Me.PanelErrors1.Location = New System.Drawing.Point(3, 14)
        Me.PanelErrors1.Name = "PanelErrors1"
        Me.PanelErrors1.Size = New System.Drawing.Size(834, 346)
        Me.PanelErrors1.TabIndex = 0
        '
        'BtnReadStat
        '
        Me.BtnReadStat.Location = New System.Drawing.Point(9, 579)
        Me.BtnReadStat.Name = "BtnReadStat"
        Me.BtnReadStat.Size = New System.Drawing.Size(128, 22)
        Me.BtnReadStat.TabIndex = 4
        Me.BtnReadStat.Text = "Auslesen"
        Me.BtnReadStat.UseVisualStyleBackColor = True
        '
        'TbPgStat_Hist
        '
        Me.TbPgStat_Hist.Controls.Add(Me.BtnResetHistorie)
        Me.TbPgStat_Hist.Controls.Add(Me.BtnReadHistorie)
        Me.TbPgStat_Hist.Controls.Add(Me.GrpBxHistorie)
        Me.TbPgStat_Hist.Location = New System.Drawing.Point(4, 22)
        Me.TbPgStat_Hist.Name = "TbPgStat_Hist"
        Me.TbPgStat_Hist.Size = New System.Drawing.Size(844, 605)
        Me.TbPgStat_Hist.TabIndex = 2
        Me.TbPgStat_Hist.Text = "Fehlerhistorie"
        Me.TbPgStat_Hist.UseVisualStyleBackColor = True
        '
        'BtnResetHistorie
        '
        Me.BtnResetHistorie.Location = New System.Drawing.Point(143, 579)
        Me.BtnResetHistorie.Name = "BtnResetHistorie"
        Me.BtnResetHistorie.Size = New System.Drawing.Size(128, 22)
        Me.BtnResetHistorie.TabIndex = 7
        Me.BtnResetHistorie.Text = "Rücksetzen"
        Me.BtnResetHistorie.UseVisualStyleBackColor = True
        '
        'BtnReadHistorie
        '
        Me.BtnReadHistorie.Location = New System.Drawing.Point(9, 579)
        Me.BtnReadHistorie.Name = "BtnReadHistorie"
        Me.BtnReadHistorie.Size = New System.Drawing.Size(128, 22)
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
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxErrorHour7)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxErrorHour8)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxErrorHour9)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxErrorHour10)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxErrorHour1)
        Me.GrpBxHistorie.Controls.Add(Me.LblBetriebsstd)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxError10)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxError9)
        Me.GrpBxHistorie.Controls.Add(Me.LblError10)
        Me.GrpBxHistorie.Controls.Add(Me.LblError9)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxError8)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxError7)
        Me.GrpBxHistorie.Controls.Add(Me.LblError8)
        Me.GrpBxHistorie.Controls.Add(Me.LblError7)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxError6)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxError5)
        Me.GrpBxHistorie.Controls.Add(Me.LblError6)
        Me.GrpBxHistorie.Controls.Add(Me.LblError5)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxError4)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxError3)
        Me.GrpBxHistorie.Controls.Add(Me.LblError4)
        Me.GrpBxHistorie.Controls.Add(Me.LblError3)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxError2)
        Me.GrpBxHistorie.Controls.Add(Me.TxtBxError1)
        Me.GrpBxHistorie.Controls.Add(Me.LblError2)
        Me.GrpBxHistorie.Controls.Add(Me.LblError1)
        Me.GrpBxHistorie.Controls.Add(Me.LblErrorMessage)
        Me.GrpBxHistorie.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpBxHistorie.Location = New System.Drawing.Point(0, 0)
        Me.GrpBxHistorie.Name = "GrpBxHistorie"
        Me.GrpBxHistorie.Size = New System.Drawing.Size(844, 573)
        Me.GrpBxHistorie.TabIndex = 1
        Me.GrpBxHistorie.TabStop = False
        '
        'BtnDiag10
        '
        Me.BtnDiag10.Location = New System.Drawing.Point(550, 296)
        Me.BtnDiag10.Name = "BtnDiag10"
        Me.BtnDiag10.Size = New System.Drawing.Size(36, 20)
        Me.BtnDiag10.TabIndex = 74
        Me.BtnDiag10.Text = "Info"
        Me.BtnDiag10.UseVisualStyleBackColor = True
        '
        'BtnDiag9
        '
        Me.BtnDiag9.Location = New System.Drawing.Point(550, 274)
        Me.BtnDiag9.Name = "BtnDiag9"
        Me.BtnDiag9.Size = New System.Drawing.Size(36, 20)
        Me.BtnDiag9.TabIndex = 73
        Me.BtnDiag9.Text = "Info"
        Me.BtnDiag9.UseVisualStyleBackColor = True
        '
        'BtnDiag8
        '
        Me.BtnDiag8.Location = New System.Drawing.Point(550, 250)
        Me.BtnDiag8.Name = "BtnDiag8"
        Me.BtnDiag8.Size = New System.Drawing.Size(36, 20)
        Me.BtnDiag8.TabIndex = 72
        Me.BtnDiag8.Text = "Info"
        Me.BtnDiag8.UseVisualStyleBackColor = True
        '
        'BtnDiag7
        '
        Me.BtnDiag7.Location = New System.Drawing.Point(550, 226)
        Me.BtnDiag7.Name = "BtnDiag7"
        Me.BtnDiag7.Size = New System.Drawing.Size(36, 20)
        Me.BtnDiag7.TabIndex = 71
        Me.BtnDiag7.Text = "Info"
        Me.BtnDiag7.UseVisualStyleBackColor = True
        '
        'BtnDiag6
        '
        Me.BtnDiag6.Location = New System.Drawing.Point(550, 204)
        Me.BtnDiag6.Name = "BtnDiag6"
        Me.BtnDiag6.Size = New System.Drawing.Size(36, 20)
        Me.BtnDiag6.TabIndex = 70
        Me.BtnDiag6.Text = "Info"
        Me.BtnDiag6.UseVisualStyleBackColor = True
        '
        'BtnDiag5
        '
        Me.BtnDiag5.Location = New System.Drawing.Point(550, 180)
        Me.BtnDiag5.Name = "BtnDiag5"
        Me.BtnDiag5.Size = New System.Drawing.Size(36, 20)
        Me.BtnDiag5.TabIndex = 69
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()

    End Sub

End Class
