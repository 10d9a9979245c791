' Drives the device window for one unit: the Id setter names it, the closing handler tears down
' its edit lists, and device messages arrive through ReceiveMyMessage. Each message ends in
' Disable_enable_buttons, which gates buttons on the online state, the services timer, DataRW busy
' flags and the user role. IDENTIFICATION_OK can also start a hardware-parameter read and the
' cyclic process-value request. SetFrmText builds the caption, which SetProcessValueDisplay then
' searches for the variant text in parentheses, so the caption must be set first.
#Const DEBUG = True
Imports BCU560.clsDeviceBCU560
Imports TalriZo.Types
Imports TalriZo.Enums
Imports TalriZo
Imports System.Windows.Forms

Partial Public Class frmDeviceBCU560
   Inherits System.Windows.Forms.Form
   Implements iSetLanguage



   ''' <summary>
   ''' The stored vId is the key passed with frmClosing and frmGotFocus, so whoever listens can tell
   ''' the windows apart.
   ''' </summary>
   WriteOnly Property Id() As String
       Set(ByVal value As String)
           vId = value
           Me.Text = vId
           Label1.Text = vId
       End Set
   End Property

   ''' <summary>
   ''' The timer is stopped first so that the edit lists are not read while they are released. Each
   ''' list is emptied with FreeItems before its reference is dropped. The handler is removed before
   ''' Dispose so no further device message reaches this form. vId is a field, so it still holds the
   ''' key when frmClosing is raised after Dispose.
   ''' </summary>
   Private Sub frmBCU500_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
       TimerProzesswerte.Enabled = False
       Me.myDevice.ProcessEdit.FreeItems()
       Me.myDevice.ProcessEdit = Nothing
       Me.myDevice.UserCounterEdit.FreeItems()
       Me.myDevice.UserStatEdit.FreeItems()
       Me.myDevice.UserStatEdit = Nothing
       Me.myDevice.UserCounterEdit = Nothing

       Me.myDevice.RalravioCounterEdit.FreeItems()
       Me.myDevice.RalravioStatEdit.FreeItems()
       Me.myDevice.RalravioStatEdit = Nothing
       Me.myDevice.RalravioCounterEdit = Nothing

       Me.myDevice.PowerModulCounterEdit.FreeItems()
       Me.myDevice.PowerModulCounterEdit = Nothing

       RemoveHandler Me.myDevice.SendMyMessage, AddressOf ReceiveMyMessage
       Me.Dispose()

       RaiseEvent frmClosing(vId)

   End Sub
   Private Sub frmBCU500_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
       RaiseEvent frmGotFocus(vId)
   End Sub

   ''' <summary>
   ''' Only direct children of owner are visited, so TextBoxes inside nested containers keep their
   ''' state. ctl is untyped, so .enabled is resolved late at runtime.
   ''' </summary>
   Private Sub enableEdits(ByVal bEnabled As Boolean, ByVal owner As System.Windows.Forms.Control)
       Dim ctl
       For Each ctl In owner.Controls
           If TypeOf ctl Is TextBox Then
               ctl.enabled = bEnabled
           End If
       Next
   End Sub
   Private Sub ReadonlyEdits(ByVal bReadonly As Boolean, ByVal owner As System.Windows.Forms.Control)
       Dim ctl
       For Each ctl In owner.Controls
           If TypeOf ctl Is TextBox Then
               ctl.readonly = bReadonly
           End If
       Next
   End Sub
   ''' <summary>
   ''' Fills the group box column by column, with iRowAnz+1 rows per column. With height 130, the
   ''' start is (115/19)-1 = 5.05, stored as 5. For 7 visible items, the second branch gives 7\3 =
   ''' 2, plus 1 for the remainder = 3, so the columns hold 4 and 3 items. For 20 items, 18 &lt; 20,
   ''' so the first branch gives 6, and the columns hold 7, 7 and 6.
   ''' </summary>
   Private Sub ArrangeEdits(ByRef ListEditVisuItems As clsDeviceBCU560.clsListEditVisuItems, ByRef aGroupBox As Object)
       Const LEFTABSTAND As Integer = 5
       Const HEIGHTEDIT As UInt16 = 19
       Dim iRowAnz As UInt16

       Dim i As Integer
       Dim LineYOffset As Integer

       iRowAnz = ((aGroupBox.Height - 15) / HEIGHTEDIT) - 1
       Dim iColumnCount As UInt16 = 0

       LineYOffset = 0

       If (iRowAnz + 1) * 3 < ListEditVisuItems.GetVisibleAnz Then

           iRowAnz = (ListEditVisuItems.GetVisibleAnz \ 3) - 1

           If (ListEditVisuItems.GetVisibleAnz Mod 3 > 0) Then
               iRowAnz += 1
           End If
       End If

       If (ListEditVisuItems.GetVisibleAnz <= (iRowAnz * 3)) Then
           ' neu 18.06.2003 : hier stand als obere grenze 0
           If ListEditVisuItems.GetVisibleAnz >= 3 Then
               iRowAnz = iRowAnz

           End If

           iRowAnz = ListEditVisuItems.GetVisibleAnz
           iRowAnz = iRowAnz \ 3
           If (ListEditVisuItems.GetVisibleAnz Mod 3 > 0) Then
               iRowAnz += 1
           End If
           System.Diagnostics.Debug.WriteLine(iRowAnz.ToString + " " + ListEditVisuItems.GetVisibleAnz.ToString)
       End If

       For i = 0 To ListEditVisuItems.GetAnz - 1
           Dim LeftOffset As Integer
           ' Items that are Nothing or have empty text are skipped and take no row.
           If Not IsNothing(ListEditVisuItems.EditVisuItems(i)) Then

               If ListEditVisuItems.EditVisuItems(i).Text <> "" Then

                   ' Every column uses the edit and label widths of item 0, which this loop sets
                   ' to 50 and 220. Once those are set, column 1 starts at 5 + 50 + (5 + 220) =
                   ' 280.
                   LeftOffset = LEFTABSTAND + iColumnCount * ListEditVisuItems.EditVisuItems(0).Edit.Width + iColumnCount * (LEFTABSTAND + ListEditVisuItems.EditVisuItems(0).Label.Width)

                   ListEditVisuItems.EditVisuItems(i).Edit.Parent = aGroupBox
                   ' The label is placed one pixel lower than its edit (15 against 14) in the same
                   ' row.
                   ListEditVisuItems.EditVisuItems(i).Edit.Top = LineYOffset * HEIGHTEDIT + 14
                   ListEditVisuItems.EditVisuItems(i).Edit.Left = LeftOffset
                   ListEditVisuItems.EditVisuItems(i).Edit.Width = 50
                   ListEditVisuItems.EditVisuItems(i).Edit.Height = HEIGHTEDIT
                   ListEditVisuItems.EditVisuItems(i).Edit.BackColor = System.Drawing.SystemColors.Control
                   ListEditVisuItems.EditVisuItems(i).Edit.TabStop = False
                   ListEditVisuItems.EditVisuItems(i).Edit.ReadOnly = True

                   Dim LeftLabelOffset As Integer
                   LeftLabelOffset = LeftOffset + ListEditVisuItems.EditVisuItems(0).Edit.Width + LEFTABSTAND

                   ListEditVisuItems.EditVisuItems(i).Label.Parent = aGroupBox
                   ListEditVisuItems.EditVisuItems(i).Label.Top = LineYOffset * HEIGHTEDIT + 15
                   ListEditVisuItems.EditVisuItems(i).Label.Left = LeftLabelOffset
                   ListEditVisuItems.EditVisuItems(i).Label.Height = HEIGHTEDIT
                   ListEditVisuItems.EditVisuItems(i).Label.Width = 220

                   ListEditVisuItems.EditVisuItems(i).Label.Text = ListEditVisuItems.EditVisuItems(i).Text


                   LineYOffset += 1

                   ' The row counter wraps only after passing iRowAnz, so a column holds iRowAnz+1
                   ' entries.
                   If LineYOffset > iRowAnz Then
                       iColumnCount += 1
                       LineYOffset = 0
                   End If

               End If
           End If

       Next i

   End Sub

   ''' <summary>
   ''' gesendete_daten is the payload for the process-value request below.
   ''' </summary>
   Private Sub ReceiveMyMessage(ByVal sender As Object, ByVal e As TalriZo.Types.messageEventArgs)


       Dim gesendete_daten() As Byte
       Select Case e.wMessage
           Case clsDeviceBCU560.MyMessages.SHOWBCUDATA
               SetFrmText()

           Case clsDeviceBCU560.MyMessages.UPDATEEDITDATA
               Disable_enable_buttons()

           Case clsDeviceBCU560.MyMessages.IDENTIFICATION_OK
               Disable_enable_buttons()
               If myDevice.Identification.BeOnline Then
                   ' The button handler is called directly, so hardware parameters are read once
                   ' when aDataRead(2) is still False.
                   If aDataRead(2) = False Then

                       BtnReadHWParas_Click(Me, EventArgs.Empty)
                   End If
                   ' The cyclic request starts only when no services run and the first tab is
                   ' selected. Process values are reset and K1Data is marked invalid before the
                   ' request, then the process-value timer starts with its timeout count at zero.
                   If TimerServices.Enabled = False Then
                       'Timer ist frei.

                       If TC.SelectedIndex = 0 Then
                           ResetProcessvalues()
                           Me.myDevice.K1Data.DataValid = False
                           gesendete_daten = New Byte() {5, 1}
                           myDevice.myDataInterface.DataExchangeRequest(myDevice, clsDeviceBCU560.MyComands.kANSTEUERN_PARAMETER, gesendete_daten) 'Datenanforderung

                           TimerProzesswerte.Enabled = True
                           Me.iCountTimeout = 0
                       End If
                   End If
               End If


           ' Any other message hides the online panel. The identification branch leaves the panel
           ' as it is.
           Case Else
               Disable_enable_buttons()
               PanelOnline.Visible = False
       End Select


   End Sub

   ''' <summary>
   ''' Each DataRW index is a busy flag for one data group, and buttons that share a flag are
   ''' disabled together. Write, reset and PIN actions also need a role above normal.
   ''' </summary>
   Private Sub Disable_enable_buttons()
       Dim bOnlineAndNotServices As Boolean


       bOnlineAndNotServices = myDevice.Identification.BeOnline And TimerServices.Enabled = False


       'Prozesswerte Tab
       'Historie Tab
       GrpBxHB.Visible = bOnlineAndNotServices And myDevice.InterfaceTyp = 2 And myDevice.CurrentUserRole > userrole.normal


       'Parameter Tab
       BtnParasRead.Enabled = bOnlineAndNotServices And Not DataRW(0)
       BtnParasWrite.Enabled = bOnlineAndNotServices And Not DataRW(0) And myDevice.CurrentUserRole > userrole.normal
       ' Loading needs only loaded project data, and default and validate need only that parameter
       ' transfer is idle; none of them needs a connection.
       BtnLoad.Enabled = myDevice.K5Paras.ProjectdataLoaded
       BtnSetDefaultParas.Enabled = Not DataRW(0)
       BtnValidateParas.Enabled = Not DataRW(0)

       'Sonstiges
       BtnReadKdName.Enabled = bOnlineAndNotServices And Not DataRW(1)
       BtnWriteKdName.Enabled = bOnlineAndNotServices And Not DataRW(1)
       BtnChangePIN.Enabled = bOnlineAndNotServices And Not DataRW(6) And myDevice.CurrentUserRole > userrole.normal
       BtnReadHWParas.Enabled = bOnlineAndNotServices And Not DataRW(7)


       'User Zähler

       BtnReadHistorie.Enabled = bOnlineAndNotServices And Not DataRW(4)
       BtnResetHistorie.Enabled = bOnlineAndNotServices And Not DataRW(4) And myDevice.CurrentUserRole > userrole.normal
       BtnReadUserStat.Enabled = bOnlineAndNotServices And Not DataRW(2) And Not DataRW(9)
       BtnResetUserStat.Enabled = bOnlineAndNotServices And Not DataRW(2) And Not DataRW(9) And myDevice.CurrentUserRole > userrole.normal
       BtnReadStat.Enabled = bOnlineAndNotServices And Not DataRW(3) And Not DataRW(8)
       BtnReadPowerStat.Enabled = bOnlineAndNotServices And Not DataRW(5)
       BtnSaveStat.Visible = True

   End Sub

   ''' <summary>
   ''' Drops two characters, then six more from index 2. "ABCDEFGHIJ" becomes "CDEFGHIJ", then "CD",
   ''' and finally "Fw-CD". Shorter input makes Remove throw.
   ''' </summary>
   Private Sub GetFW()
       FwStr = myDevice.Identification.FWString
       FwStr = FwStr.Remove(0, 2)
       FwStr = FwStr.Remove(2, 6)
       iFW = FwStr
       FwStr = "Fw-" + FwStr
   End Sub

   ''' <summary>
   ''' The display name is copied only up to its first null character and padded with spaces.
   ''' HWParasStr is appended in parentheses, which SetProcessValueDisplay later matches. GetFW runs
   ''' here only to refresh FwStr and iFW.
   ''' </summary>
   Private Sub SetFrmText()
       Dim buf As String
       Dim mBuf As String

       buf = myDevice.Identification.Anzeigename
       GetFW()
       mBuf = " "
       Dim i As Integer
       For i = 0 To buf.Length - 1
           If buf.Chars(i) <> ControlChars.NullChar Then
               mBuf += buf.Chars(i)
           Else
               Exit For
           End If
       Next
       mBuf += " "
       Me.Text = mBuf + " (" + HWParasStr + ")"
   End Sub

   ''' <summary>
   ''' Each call removes the current last tab page, so repeated calls remove more pages.
   ''' </summary>
   Private Sub ShowNetworkParas()
       TCParameter.TabPages.Remove(TCParameter.TabPages.Item(TCParameter.TabPages.Count - 1))
   End Sub

   ''' <summary>
   ''' Variant checks read the caption, so SetFrmText must run before this.
   ''' </summary>
   Private Sub SetProcessValueDisplay()
       'Prozesswerte Tab
       ChkBxStart2.Visible = Me.Text.Contains("(BCU580")
       ChckBxFremdlicht2.Visible = Me.Text.Contains("(BCU580")
       ChckBxFlamme2.Visible = Me.Text.Contains("(BCU580")
       ChkBxMenox.Visible = Me.Text.Contains("(BCU565")
       ChckBxDWLuft.Visible = Me.Text.Contains("(BCU565")
       ChckBxDWPurge.Visible = Me.Text.Contains("(BCU565")


       ChkBxStart2.Text = "Start HB"
       chckBxOpt5.Text = "Kl. 51"
       ChckBxOpt1.Text = "Kl. 65"
       ChckBxOpt2.Text = "Kl. 66"
       ChckBxOpt3.Text = "Kl. 67"
       ChckBxOpt4.Text = "Kl. 68"

       ChckBxNetz.Visible = False
       ChckBxNFS_R_UA.Visible = False
       ChckBxNFS_R_Regfrei.Visible = False
       ChckBxFS_R_V3.Visible = False

       ChckBxFS_R_V4.Visible = False
       ChkBxBetrieb2.Visible = Me.Text.Contains("(BCU580")
       ChckBxFS_UA_Relais.Visible = False
       ChckBxFS_ZuendRelais.Visible = False
       ChckBxNFS_Check.Visible = False


       ' Process item 5 follows the BCU580 caption check, and items 6 to 8 follow device type 1.
       Me.myDevice.ProcessEdit.VisibleItem(5, Me.Text.Contains("(BCU580"))
       Me.myDevice.ProcessEdit.VisibleItem(6, myDevice.Identification.Geraetetyp = 1)
       Me.myDevice.ProcessEdit.VisibleItem(7, myDevice.Identification.Geraetetyp = 1)
       Me.myDevice.ProcessEdit.VisibleItem(8, myDevice.Identification.Geraetetyp = 1)

   End Sub

End Class
