' Declares the controls, public events and private state of a Windows form that holds a
' clsDeviceFCU500 object and implements TalriZo.iSetLanguage. Class-level Dim fields here are
' private to the form and start at their type defaults: 0 for numbers, False for Booleans and
' Nothing for strings. The RW and Stream constants give each kind of device transfer its own
' integer code.
Imports TalriZo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, any handler bound with a Handles clause
    ''' follows the field. Assigning a new control to the field moves those handlers to the new
    ''' control.
    ''' </summary>
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents CbBxErrorInputs2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents CbBxErrorInputs1 As System.Windows.Forms.ComboBox
    Friend WithEvents CbBxInputCaptions As System.Windows.Forms.ComboBox
    Friend WithEvents BtnDiag1 As System.Windows.Forms.Button
    Friend WithEvents BtnDiag3 As System.Windows.Forms.Button
    Friend WithEvents BtnDiag2 As System.Windows.Forms.Button
    Friend WithEvents BtnDiag10 As System.Windows.Forms.Button
    Friend WithEvents BtnDiag9 As System.Windows.Forms.Button
    Friend WithEvents BtnDiag8 As System.Windows.Forms.Button
    Friend WithEvents BtnDiag7 As System.Windows.Forms.Button
    Friend WithEvents BtnDiag6 As System.Windows.Forms.Button
    Friend WithEvents BtnDiag5 As System.Windows.Forms.Button
    Friend WithEvents BtnDiag4 As System.Windows.Forms.Button
    Friend WithEvents LstBxErrorInputs1 As System.Windows.Forms.ListBox
    Friend WithEvents LstBxErrorInputs2 As System.Windows.Forms.ListBox
    Friend WithEvents TxtBxRestlaufzeit As System.Windows.Forms.TextBox
    Friend WithEvents TxtBxP60 As System.Windows.Forms.TextBox
    Friend WithEvents LblP60 As System.Windows.Forms.Label
    Friend WithEvents Lbl60 As System.Windows.Forms.Label
    Friend WithEvents LblP22Limits As System.Windows.Forms.Label
    Friend WithEvents TbPgBusmodul As System.Windows.Forms.TabPage
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents TxtBxCodierschalter As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents TxtBxNetworkname As System.Windows.Forms.TextBox
    Friend WithEvents PanelOnline As System.Windows.Forms.Panel
    Friend WithEvents GrpBxDevicename As System.Windows.Forms.GroupBox
    Friend WithEvents BtnWriteKdName As System.Windows.Forms.Button
    Friend WithEvents BtnReadKdName As System.Windows.Forms.Button
    Friend WithEvents LblKundenName As System.Windows.Forms.Label
    Friend WithEvents TxtBxKundenName As System.Windows.Forms.TextBox
    Friend WithEvents BtnSaveStat As System.Windows.Forms.Button
    Friend WithEvents LblRestlaufzeit As System.Windows.Forms.Label
    Friend WithEvents GrpBxParasFile As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnLoad As System.Windows.Forms.Button
    Friend WithEvents GrpBxParaTool As System.Windows.Forms.GroupBox
    Friend WithEvents BtnValidateParas As System.Windows.Forms.Button
    Friend WithEvents BtnSetDefaultParas As System.Windows.Forms.Button
    Friend WithEvents GrpBxParasDev As System.Windows.Forms.GroupBox
    Friend WithEvents BtnParasWrite As System.Windows.Forms.Button
    Friend WithEvents BtnParasRead As System.Windows.Forms.Button
    Friend WithEvents CbBxCounterTexts As System.Windows.Forms.ComboBox
    Friend WithEvents CbBxFcodesTexts As System.Windows.Forms.ComboBox
    Friend WithEvents ProgressBarUserStat As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBarStat As System.Windows.Forms.ProgressBar
    Friend WithEvents BtnHWConfig As System.Windows.Forms.Button
    Friend WithEvents LblFw As System.Windows.Forms.Label
    Friend WithEvents CbBxFW As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBxBCS3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnLoadBCS3 As System.Windows.Forms.Button

#Region "Declarations"
    ''' <summary>
    ''' Code holding a reference to this form can subscribe to these events with AddHandler or
    ''' through a WithEvents field. Each handler's signature is fixed by its named delegate type.
    ''' </summary>
    Public Event frmGotFocus As frmGotFocusEventHandler
    Public Event frmClosing As frmClosingEventHandler
    Public Event frmSaveProtocol As frmSaveProtocolEventHandler
    Public Event frmHWParasChanged As frmHWParasChangedEventHandler

    ''' <summary>
    ''' This field is public, so any caller can read or replace the device object. It stays Nothing
    ''' until it is assigned, so members that use it need it set first.
    ''' </summary>
    Public myDevice As clsDeviceFCU500

    ''' <summary>
    ''' As Integer, iCountTimeout starts at 0, while FrmTextOrg and FwStr start as Nothing rather
    ''' than as empty strings.
    ''' </summary>
    Dim iCountTimeout As Integer
    Dim FrmTextOrg As String
    Dim FwStr As String
    Dim iFW As Integer

    ''' <summary>
    ''' HBCounter and CurrentHBCmd are Bytes, so they hold only 0 to 255. Under Visual Basic's
    ''' default overflow checking, adding 1 to 255 raises an OverflowException instead of wrapping
    ''' to 0.
    ''' </summary>
    Dim HBCounter As Byte
    ''' <summary>
    ''' Both flags start False, so any state they guard begins switched off until code sets them.
    ''' </summary>
    Dim bRegfreigabe As Boolean
    Dim bRegfreigabeButtons As Boolean
    Dim BtnHBDown_down As Boolean
    Dim BtnHBUp_down As Boolean
    Dim CurrentHBCmd As Byte
    Dim TempAnzMerker As Integer

    ''' <summary>
    ''' The ten codes run from 0 to 9 with no gaps or repeats, so a single Integer can name one
    ''' transfer kind. For example, RWHWParas is 7 and StreamCustomCounter is 9. A new code must not
    ''' reuse an existing value, or a Select Case over them could no longer tell the two kinds
    ''' apart.
    ''' </summary>
    Private Const RWParas As Integer = 0
    Private Const RWKdName As Integer = 1
    Private Const RWUserStat As Integer = 2
    Private Const RWStat As Integer = 3
    Private Const RWHist As Integer = 4
    Private Const RWPowerModulStat As Integer = 5
    Private Const RWPIN As Integer = 6
    Private Const RWHWParas As Integer = 7
    Private Const StreamRalravioCounter As Integer = 8
    Private Const StreamCustomCounter As Integer = 9

    'cMaxTemp_Thermo_Typs

    Dim vId As String
#End Region

End Class
