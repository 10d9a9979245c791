' Declares the state of the Windows Forms dialog frmDeviceBCU560, which implements
' TalriZo.iSetLanguage. The state covers its controls, a public device reference and three public
' events. The controls cover hardware parameters, a PIN change, three statistics tab pages, a
' ten-row history table, HB controls and many numbered labels. The private part holds counters,
' strings, flags and ten constants numbered 0 to 9 that index the per-job DataRW flags. Option
' Strict On forbids implicit narrowing, so the Byte fields below need an explicit conversion
' whenever they are assigned an Integer result.
Option Strict On
Option Explicit On 
Imports System.Windows.Forms
Imports System.ComponentModel
Imports TalriZo


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    ''' <summary>
    ''' Container field of the Windows Forms designer pattern, which holds components that must be
    ''' disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend WithEvents lets Handles clauses attach event handlers to each control, and lets other
    ''' code in the same assembly reach the control.
    ''' </summary>
    Friend WithEvents GrpBxHWParas As System.Windows.Forms.GroupBox
    Friend WithEvents LblHWParasStr As System.Windows.Forms.Label
    Friend WithEvents BtnReadHWParas As System.Windows.Forms.Button
    Friend WithEvents LblHWPara6 As System.Windows.Forms.Label
    Friend WithEvents CbBxHWPara6 As System.Windows.Forms.ComboBox
    Friend WithEvents LblHWPara5 As System.Windows.Forms.Label
    Friend WithEvents CbBxHWPara5 As System.Windows.Forms.ComboBox
    Friend WithEvents LblHWPara4 As System.Windows.Forms.Label
    Friend WithEvents CbBxHWPara4 As System.Windows.Forms.ComboBox
    Friend WithEvents LblHWPara3 As System.Windows.Forms.Label
    Friend WithEvents CbBxHWPara3 As System.Windows.Forms.ComboBox
    Friend WithEvents LblHWPara2 As System.Windows.Forms.Label
    Friend WithEvents CbBxHWPara2 As System.Windows.Forms.ComboBox
    Friend WithEvents LblHWPara1 As System.Windows.Forms.Label
    Friend WithEvents TxtBxHWPara1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' PIN block: one TextBox for the current PIN and two for the new PIN, plus the button that
    ''' acts on them.
    ''' </summary>
    Friend WithEvents GrpBxPassword As System.Windows.Forms.GroupBox
    Friend WithEvents LblNewPIN2 As System.Windows.Forms.Label
    Friend WithEvents LblNewPIN As System.Windows.Forms.Label
    Friend WithEvents LblPIN As System.Windows.Forms.Label
    Friend WithEvents TxtBxNewPIN2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxNewPIN As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxPIN As System.Windows.Forms.TextBox
    Friend WithEvents BtnChangePIN As System.Windows.Forms.Button
    Friend WithEvents TxtBxP01 As System.Windows.Forms.TextBox
    Friend WithEvents LblP01 As System.Windows.Forms.Label
    Friend WithEvents TxtBxP97 As System.Windows.Forms.TextBox
    Friend WithEvents LblP97 As System.Windows.Forms.Label
    Friend WithEvents LblP09 As System.Windows.Forms.Label
    Friend WithEvents cbbxP09_dyn As System.Windows.Forms.ComboBox
    Friend WithEvents LblP80 As System.Windows.Forms.Label
    Friend WithEvents CbbxP80 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Tab control with three pages: user statistics with read and reset buttons, overall
    ''' statistics with only a read button, and history with read and reset buttons.
    ''' </summary>
    Friend WithEvents TCStat As System.Windows.Forms.TabControl
    Friend WithEvents TbPgUserStat_ As System.Windows.Forms.TabPage
    Friend WithEvents GrpBxUserCounter1 As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBxUserErrors1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnResetUserStat As System.Windows.Forms.Button
    Friend WithEvents BtnReadUserStat As System.Windows.Forms.Button
    Friend WithEvents TbPgStat_ges As System.Windows.Forms.TabPage
    Friend WithEvents GrpBxCounter1 As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBxErrors1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnReadStat As System.Windows.Forms.Button
    Friend WithEvents TbPgStat_Hist As System.Windows.Forms.TabPage
    Friend WithEvents BtnResetHistorie As System.Windows.Forms.Button
    Friend WithEvents BtnReadHistorie As System.Windows.Forms.Button
    Friend WithEvents GrpBxHistorie As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' History table, with one current-hours box and ten TextBox pairs (error value and error hour)
    ''' numbered 1 to 10.
    ''' </summary>
    Friend WithEvents LblAktuell As System.Windows.Forms.Label
    Friend WithEvents TxtBxHistAktBetriebstd As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxErrorHour2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxErrorHour3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxErrorHour4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxErrorHour5 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxErrorHour6 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxErrorHour7 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxErrorHour8 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxErrorHour9 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxErrorHour10 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxErrorHour1 As System.Windows.Forms.TextBox
    Friend WithEvents LblBetriebsstd As System.Windows.Forms.Label
    Friend WithEvents TxtBxError10 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxError9 As System.Windows.Forms.TextBox
    Friend WithEvents LblError10 As System.Windows.Forms.Label
    Friend WithEvents LblError9 As System.Windows.Forms.Label
    Friend WithEvents TxtBxError8 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxError7 As System.Windows.Forms.TextBox
    Friend WithEvents LblError8 As System.Windows.Forms.Label
    Friend WithEvents LblError7 As System.Windows.Forms.Label
    Friend WithEvents TxtBxError6 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxError5 As System.Windows.Forms.TextBox
    Friend WithEvents LblError6 As System.Windows.Forms.Label
    Friend WithEvents LblError5 As System.Windows.Forms.Label
    Friend WithEvents TxtBxError4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' HB block: mode and step combo boxes, three check boxes and navigation buttons (up, down, OK,
    ''' back, reset), with separate activate and deactivate buttons.
    ''' </summary>
    Friend WithEvents TxtBxHBStep As System.Windows.Forms.TextBox
    Friend WithEvents CbBxHBModus As System.Windows.Forms.ComboBox
    Friend WithEvents CbBxHBStep As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBxHB As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDeactivateHB As System.Windows.Forms.Button
    Friend WithEvents BtnActivateHB As System.Windows.Forms.Button
    Friend WithEvents TxtBxCOMAccess As System.Windows.Forms.TextBox
    Friend WithEvents ChckBxStartHB As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBxResetHB As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBxVentilationHB As System.Windows.Forms.CheckBox
    Friend WithEvents BtnHBBack As System.Windows.Forms.Button
    Friend WithEvents BtnHBOK As System.Windows.Forms.Button
    Friend WithEvents CbBxCOMAccess As System.Windows.Forms.ComboBox
    Friend WithEvents BtnHBDown As System.Windows.Forms.Button
    Friend WithEvents BtnHBUp As System.Windows.Forms.Button
    Friend WithEvents BtnHBReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtBxP61 As System.Windows.Forms.TextBox
    Friend WithEvents LblP61 As System.Windows.Forms.Label
    Friend WithEvents TxtBxP62 As System.Windows.Forms.TextBox
    Friend WithEvents LblP62 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblP67 As System.Windows.Forms.Label
    Friend WithEvents CbbxP67 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBxP3x As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBxP4x As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBxP28 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents LblP79 As System.Windows.Forms.Label
    Friend WithEvents CbbxP79 As System.Windows.Forms.ComboBox
    Friend WithEvents LblP78 As System.Windows.Forms.Label
    Friend WithEvents cbbxP78_dyn As System.Windows.Forms.ComboBox
    Friend WithEvents LblP19 As System.Windows.Forms.Label
    Friend WithEvents CbbxP19 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Labels named after two-digit numbers that match the P-numbered parameter controls above,
    ''' such as Lbl19 for CbbxP19.
    ''' </summary>
    Friend WithEvents Lbl97 As System.Windows.Forms.Label
    Friend WithEvents Lbl96 As System.Windows.Forms.Label
    Friend WithEvents Lbl95 As System.Windows.Forms.Label
    Friend WithEvents Lbl94 As System.Windows.Forms.Label
    Friend WithEvents Lbl07 As System.Windows.Forms.Label
    Friend WithEvents Lbl19 As System.Windows.Forms.Label
    Friend WithEvents Lbl09 As System.Windows.Forms.Label
    Friend WithEvents Lbl01 As System.Windows.Forms.Label
    Friend WithEvents Lbl04 As System.Windows.Forms.Label
    Friend WithEvents Lbl79 As System.Windows.Forms.Label
    Friend WithEvents Lbl78 As System.Windows.Forms.Label
    Friend WithEvents Lbl15 As System.Windows.Forms.Label
    Friend WithEvents Lbl36 As System.Windows.Forms.Label
    Friend WithEvents Lbl35 As System.Windows.Forms.Label
    Friend WithEvents Lbl34 As System.Windows.Forms.Label
    Friend WithEvents Lbl44 As System.Windows.Forms.Label
    Friend WithEvents Lbl43 As System.Windows.Forms.Label
    Friend WithEvents Lbl42 As System.Windows.Forms.Label
    Friend WithEvents Lbl41 As System.Windows.Forms.Label
    Friend WithEvents Lbl40 As System.Windows.Forms.Label
    Friend WithEvents Lbl28 As System.Windows.Forms.Label
    Friend WithEvents Lbl59 As System.Windows.Forms.Label
    Friend WithEvents Lbl56 As System.Windows.Forms.Label
    Friend WithEvents Lbl52 As System.Windows.Forms.Label
    Friend WithEvents Lbl51 As System.Windows.Forms.Label
    Friend WithEvents Lbl75 As System.Windows.Forms.Label
    Friend WithEvents Lbl80 As System.Windows.Forms.Label
    Friend WithEvents Lbl73 As System.Windows.Forms.Label
    Friend WithEvents Lbl72 As System.Windows.Forms.Label
    Friend WithEvents Lbl71 As System.Windows.Forms.Label


#Region "Eigenschaften"
    ''' <summary>
    ''' Public field, not a property, so any caller can replace the reference at any time and no
    ''' notification is raised when it changes.
    ''' </summary>
    Public myDevice As clsDeviceBCU560


#End Region

#Region "Events"

    ''' <summary>
    ''' Only this class can raise these events with RaiseEvent; their delegate signatures come from
    ''' the declared handler types.
    ''' </summary>
    Public Event frmClosing As frmClosingEventHandler
    Public Event frmSaveProtocol As frmSaveProtocolEventHandler

    Public Event frmHWParasChanged As frmHWParasChangedEventHandler

#End Region

#Region "Private Variable"

    ''' <summary>
    ''' Integer that starts at 0 when the form is created.
    ''' </summary>
    Private iCountTimeout As Integer
    Private HWParasStr As String
    Private FrmTextOrg As String

    Private FwStr As String
    Private iFW As Integer

    ''' <summary>
    ''' A Byte holds 0 to 255. Under Option Strict, HBCounter + 1 is an Integer and must be
    ''' converted back with CByte, which throws OverflowException at 256 unless integer overflow
    ''' checks are disabled for the project.
    ''' </summary>
    Private HBCounter As Byte
    ''' <summary>
    ''' HBMasterAdr is the only field here with an explicit initializer, so every new form starts
    ''' with 3. Field initializers run inside the constructor, after the base Form constructor.
    ''' </summary>
    Private HBMasterAdr As Byte = 3
    ''' <summary>
    ''' Both flags start False until code sets them.
    ''' </summary>
    Private bRegfreigabe As Boolean
    Private bRegfreigabeButtons As Boolean

    ''' <summary>
    ''' One pressed-state flag per direction button. Both start False.
    ''' </summary>
    Private BtnHBDown_down As Boolean
    Private BtnHBUp_down As Boolean
    ''' <summary>
    ''' Byte that starts at 0. Arithmetic results assigned to it need the same explicit conversion
    ''' as HBCounter.
    ''' </summary>
    Private CurrentHBCmd As Byte

    ''' <summary>
    ''' A Const in a class without an access modifier is Private. These ten consecutive values, 0
    ''' through 9, are used as indices, for example DataRW(RWHist) is element 4.
    ''' </summary>
    Const RWParas As Integer = 0
    Const RWKdName As Integer = 1
    Const RWUserStat As Integer = 2
    Const RWStat As Integer = 3
    Const RWHist As Integer = 4
    Const RWPowerModulStat As Integer = 5
    Const RWPIN As Integer = 6
    Const RWHWParas As Integer = 7
    Const StreamRalravioCounter As Integer = 8
    Const StreamCustomCounter As Integer = 9

    ''' <summary>
    ''' One busy flag per job (RWParas .. StreamCustomCounter) and one read flag per data page.
    ''' New Boolean elements start False.
    ''' </summary>
    Private DataRW(9) As Boolean
    ''' <summary>
    ''' A bound of 8 gives nine elements, indices 0 through 8, so only the constants up to
    ''' StreamRalravioCounter (8) fall inside this array, while StreamCustomCounter (9) does not.
    ''' </summary>
    Private aDataRead(8) As Boolean

    ''' <summary>
    ''' String field that starts as Nothing, like FwStr, HWParasStr and FrmTextOrg, until code
    ''' assigns it.
    ''' </summary>
    Private vId As String


#End Region
End Class
