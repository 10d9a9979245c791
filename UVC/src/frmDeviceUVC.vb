' Designer half of a partial Windows Forms form tied to a clsDeviceUVC device. It disposes the
' designer's component container, declares the form's controls as WithEvents fields (combo boxes,
' labels, picture boxes, a progress bar, a chart and buttons), and holds per-form state fields,
' index constants and two public events. The form implements iSetLanguage.
Imports TalriZo
Imports System.Windows.Forms.DataVisualization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDeviceUVC
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs if disposing the component
        ' container throws. components is only touched when disposing is True, and it can be
        ' Nothing if no designer component was ever added to it.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind handlers to these controls. Assigning a new control to
    ''' one of these fields moves the handlers to the new instance.
    ''' </summary>
    Friend WithEvents LblError2 As System.Windows.Forms.Label
    Friend WithEvents LblError1 As System.Windows.Forms.Label
    Friend WithEvents LblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents GrpBxUserTimeCnt As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBxUserMaxValue As System.Windows.Forms.GroupBox
    Friend WithEvents CbBxUserTimeCnt As System.Windows.Forms.ComboBox
    Friend WithEvents CbBxUserMaxValue As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBxTimeCnt As System.Windows.Forms.GroupBox
    Friend WithEvents CbBxTimeCnt As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBxMaxValue As System.Windows.Forms.GroupBox
    Friend WithEvents CbBxMaxValue As System.Windows.Forms.ComboBox
    Friend WithEvents btnK1Logger As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtBxDeviceName As System.Windows.Forms.TextBox
    Friend WithEvents pnlK1Info As System.Windows.Forms.Panel
    Friend WithEvents PicBxFlame1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBxBetrieb2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBxStoerung2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBxFlame2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBxBetrieb1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBxStoerung1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CbBxFcodesTexts As System.Windows.Forms.ComboBox
    Friend WithEvents PanelUserErrors1 As System.Windows.Forms.Panel
    Friend WithEvents TbPgStat_FlaHist As System.Windows.Forms.TabPage
    Friend WithEvents cbbxP4366 As System.Windows.Forms.ComboBox
    Friend WithEvents pgbFlameIntense As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl100 As System.Windows.Forms.Label
    Friend WithEvents lbl90 As System.Windows.Forms.Label
    Friend WithEvents lbl50 As System.Windows.Forms.Label
    Friend WithEvents lbl60 As System.Windows.Forms.Label
    Friend WithEvents lbl40 As System.Windows.Forms.Label
    Friend WithEvents lbl80 As System.Windows.Forms.Label
    Friend WithEvents lbl70 As System.Windows.Forms.Label
    Friend WithEvents lbl30 As System.Windows.Forms.Label
    Friend WithEvents lbl20 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl0 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtAbschalter As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents grbxFlameHist As System.Windows.Forms.GroupBox
    Friend WithEvents Chart_FlameHist As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents lbl200 As System.Windows.Forms.Label
    Friend WithEvents lblDeviceName As System.Windows.Forms.Label
    Friend WithEvents lblShutThreshold As System.Windows.Forms.Label
    Friend WithEvents lblFCode As System.Windows.Forms.Label
    Friend WithEvents lblOpState As System.Windows.Forms.Label
    Friend WithEvents lblDevicState As System.Windows.Forms.Label
    Friend WithEvents PictureBoxDrawHystA As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDrawHystB As System.Windows.Forms.PictureBox
    Friend WithEvents lblShutdownThreshold As System.Windows.Forms.Label
    Friend WithEvents lblPowerOnThreshold As System.Windows.Forms.Label
    Friend WithEvents btnResetStat As System.Windows.Forms.Button
    Friend WithEvents grpbxFlameIntense As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Public, so code outside the form can set or read the device the form works with.
    ''' </summary>
    Public myDevice As clsDeviceUVC
    ''' <summary>
    ''' Typed as Object, so member calls through this field are late-bound and are only checked at
    ''' run time.
    ''' </summary>
    Private frmK1Logger As Object
    Private iCountTimeout As Integer
    ''' <summary>
    ''' No access modifier is given, so Dim makes this field Private.
    ''' </summary>
    Dim HWParasStr As String
    Private FrmTextOrg As String
    Private FwStr As String
    Private iFW As Integer
    ''' <summary>
    ''' Neither Boolean array is given a size here. Both stay Nothing until they are allocated with
    ''' New or ReDim, so indexing them earlier throws.
    ''' </summary>
    Private DataRW() As Boolean

    ''' <summary>
    ''' A Byte holds only 0 to 255. Under VB's default overflow checking, storing a value outside
    ''' that range throws OverflowException.
    ''' </summary>
    Private PanelOffset As Byte

    ''' <summary>
    ''' These UInt16 fields cannot hold negative values. A negative result stored into them throws
    ''' OverflowException under default checking rather than wrapping.
    ''' </summary>
    Private newPgbFlameIntenseOffset As UInt16
    Private newPgbFlameIntenseHoffset As UInt16
    Private newPgbFlameIntenseWidth As UInt16

    Private grpbxFlameIntenseOffset As UInt16

    Private get4366value As UInt16

    ''' <summary>
    ''' These constants take the consecutive values 0 through 13. A new constant in this group needs
    ''' 14 to stay distinct from the others.
    ''' </summary>
    Private Const RWParas As Integer = 0
    Private Const RWUserStat As Integer = 1
    Private Const RWStat As Integer = 2
    Private Const RWHist As Integer = 3
    Private Const RWPIN As Integer = 4
    Private Const RWHWParas As Integer = 5
    Private Const StreamRalravioCounter As Integer = 6
    Private Const StreamCustomCounter As Integer = 7
    Private Const StreamUserMaxValue As Integer = 8
    Private Const StreamUserTimeCnt As Integer = 9
    Private Const StreamMaxValue As Integer = 10
    Private Const StreamTimeCnt As Integer = 11
    Private Const RWEventStat As Integer = 12
    Private Const RWOutputStat As Integer = 13
    Private aDataRead() As Boolean
    Private vId As String


    ' Events
    '
    Public Event FrmClosing As frmClosingEventHandler
    ''' <summary>
    ''' Handlers attach with AddHandler or Handles and run only when the form raises the event. With
    ''' no handler attached, RaiseEvent does nothing.
    ''' </summary>
    Public Event FrmGotFocus As frmGotFocusEventHandler


    ''' <summary>
    ''' Inside this class the field name hides the System.Random type name, so an unqualified Random
    ''' means this field. The field is Nothing until an instance is assigned to it.
    ''' </summary>
    Private Random As System.Random

End Class
