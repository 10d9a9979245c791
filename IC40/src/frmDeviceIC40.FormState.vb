' A device window for an IC40 unit. It reacts to messages that myDevice raises into
' ReceiveMyMessage, and it enables or disables buttons according to the online state, the running
' service timer, the user role and the DataRW busy flags. It also places the edit items into group
' boxes, converts the temperature captions and values when the unit changes, and builds the window
' title from the identification name. When the form closes, it stops polling, frees the edit
' lists, deletes the temp file, unhooks the device handler and disposes the form, and only then
' raises frmClosing with vId.
#Region "Imports"

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Threading

Imports BCOMM
Imports BCOMM.BC08COMM
Imports BCOMM.IC08
Imports TalriZo
Imports TalriZo.Types
Imports TalriZo.Device
Imports TalriZo.Com
Imports System.Windows.Forms.DataVisualization.Charting

#End Region

Partial Public Class frmDeviceIC40
    Inherits System.Windows.Forms.Form

#Region "Controls"

    Friend WithEvents txtBxIORO2Max As System.Windows.Forms.TextBox
    Friend WithEvents txtBxIORO2Min As System.Windows.Forms.TextBox
    Friend WithEvents btnMaintReset As System.Windows.Forms.Button
    Friend WithEvents txtBxWarn23Cnt As System.Windows.Forms.TextBox
    Friend WithEvents txtBxWarn22Cnt As System.Windows.Forms.TextBox
    Friend WithEvents txtBxWarn21Cnt As System.Windows.Forms.TextBox
    Friend WithEvents cbBxCalibStatusTmp As System.Windows.Forms.ComboBox
    Friend WithEvents lblCalibStatus2 As System.Windows.Forms.Label
    Private WithEvents BVCurve1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TimerStatMaintanence As System.Windows.Forms.Timer
    Friend WithEvents lblProcPrio As System.Windows.Forms.Label

#End Region

#Region "Properties"

    Public Event frmGotFocus As frmGotFocusEventHandler
    Public Event frmClosing As frmClosingEventHandler

    ''' <summary>
    ''' The device that drives this form; its SendMyMessage event is unhooked from ReceiveMyMessage
    ''' when the form closes.
    ''' </summary>
    Public myDevice As clsDeviceIC40

    ''' <summary>
    ''' Reset to 0 every time the process-value timer is started here.
    ''' </summary>
    Private iCountTimeout As Integer

    'Device-strings
    Private HWParasStr As String
    ''' <summary>
    ''' FwStr and iFW are filled by GetFW from the identification firmware string.
    ''' </summary>
    Private FwStr As String
    Private iFW As Integer

    ''' <summary>
    ''' Busy flags for the logging areas, used by Disable_enable_buttons: index 0 is the parameters,
    ''' 1 and 7 the user statistic, 2 and 6 the statistic, 3 the history, 4 the PIN and 5 the
    ''' hardware parameters. A True entry disables the matching buttons.
    ''' </summary>
    Private DataRW() As Boolean
    ''' <summary>
    ''' While entry 1 is False, every online or state-change message triggers a hardware-parameter
    ''' read.
    ''' </summary>
    Private aDataRead() As Boolean

    ''' <summary>
    ''' Passed as the argument of frmGotFocus and frmClosing so listeners can tell the windows
    ''' apart.
    ''' </summary>
    Private vId As String ' unique objectname = COM5IC40

    Private _curve2 As Boolean

    ''' <summary>
    ''' Setting Id also shows the value as the window caption and in Label1.
    ''' </summary>
    Public WriteOnly Property Id() As String
        Set(ByVal Value As String)
            vId = Value
            Me.Text = vId
            Me.Label1.Text = vId
        End Set
    End Property

    Public Property curve2isEnabled() As Boolean
        Get
            Return _curve2
        End Get
        Set(value As Boolean)
            _curve2 = value
        End Set
    End Property

#End Region

#Region "Form Events"


    ''' <summary>
    ''' Release all resources and unbind EventHandler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmIC40_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Process-value polling is stopped before the edit lists it may display are released.
        TimerProzesswerte.Enabled = False
        ' Each edit list is emptied with FreeItems before its reference on the device is cleared.
        myDevice.UserCounterEdit.FreeItems()
        myDevice.UserStatEdit.FreeItems()
        myDevice.UserCounterEdit = Nothing
        myDevice.UserStatEdit = Nothing

        myDevice.UserMaxValueEdit.FreeItems()
        myDevice.UserTimeCntEdit.FreeItems()
        myDevice.UserMaxValueEdit = Nothing
        myDevice.UserTimeCntEdit = Nothing

        ' Deleting the temp file is best effort: any error from Kill is swallowed, and strTempFile
        ' is cleared only when the delete succeeded.
        Try
            If Not IsNothing(myDevice.strTempFile) Then
                Kill(myDevice.strTempFile)
                myDevice.strTempFile = Nothing
            End If
        Catch ex As Exception

        End Try

        ' After this, device messages no longer reach this form.
        RemoveHandler myDevice.SendMyMessage, AddressOf ReceiveMyMessage

        ' The form is disposed inside its own FormClosing handler, so frmClosing listeners receive
        ' vId for a window that is already disposed.
        MyBase.Dispose()

        RaiseEvent frmClosing(vId)
    End Sub


    Private Sub frmIC40_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        RaiseEvent frmGotFocus(vId)
    End Sub


#End Region

#Region "Application clsData Edits"

    ''' <summary>
    ''' Only direct child TextBoxes of owner are changed; TextBoxes inside nested containers are not
    ''' reached. The property is set late-bound through Object.
    ''' </summary>
    Private Sub enableEdits(ByVal bEnabled As Boolean, ByVal owner As Control)
        Dim ctl As Object

        For Each ctl In owner.Controls
            If TypeOf (ctl) Is System.Windows.Forms.TextBox Then
                ctl.enabled = bEnabled
            End If
        Next
    End Sub


    ''' <summary>
    ''' Same scan as enableEdits, but sets ReadOnly, which leaves the boxes selectable.
    ''' </summary>
    Private Sub ReadonlyEdits(ByVal bReadonly As Boolean, ByVal owner As Control)
        Dim ctl As Object

        For Each ctl In owner.Controls
            If TypeOf (ctl) Is System.Windows.Forms.TextBox Then
                ctl.readonly = bReadonly
            End If
        Next
    End Sub

    ''' <summary>
    ''' Arrange the Edits Text-/GroupBox depending on the count of visible EditItems
    ''' </summary>
    ''' <param name="ListEditVisuItems">EditVisuItems</param>
    ''' <param name="aGroupBox">GroupBox to draw the Edits</param>
    ''' <param name="top">Top position of the GroupBox</param>
    ''' <remarks></remarks>
    Private Sub ArrangeEdits(ByRef ListEditVisuItems As clsDeviceIC40.clsListEditVisuItems, ByRef aGroupBox As Object, Optional ByVal top As Integer = 0)
        ' maxColumn and maxAnzEdits are computed below, but the placement loop uses only row,
        ' column and GrpBxAnzRows.
        Dim column As UInt16
        Dim maxColumn As UInt16
        Dim row As Integer
        Dim Left As Integer
        Dim LeftDistance As Integer = 5

        Dim LabelLeft As Integer

        Dim VisibleAnz As UInt16 = ListEditVisuItems.GetVisibleAnz
        Dim i As Integer
        Dim EditHeight As UInt16 = 19
        Dim EditWidth As UInt16 = 270
        Dim GrpBxAnzRows As Short
        Dim GrpBxAnzColumns As Short
        Dim maxAnzEdits As Short

        ' Remove Scrollposition to avoid  AutoScroll problem ( with scrollposition > 0 the AutoScroll jumps into the wrong (next) column)
        Try
            aGroupBox.AutoScrollPosition = Point.Empty
        Catch ex As Exception
        End Try

        ' Max-Anzahl der je Spalte (Rows) und Spalten (Column) in aGroupBox
        GrpBxAnzRows = (aGroupBox.Height - 15) / EditHeight - 1
        GrpBxAnzColumns = (aGroupBox.Width - 15) / EditWidth
        maxAnzEdits = GrpBxAnzColumns * GrpBxAnzRows

        column = 0
        row = 0
        ' calc  maxColumn = 0 based
        If (((GrpBxAnzRows + 1) * GrpBxAnzColumns) < VisibleAnz) Then
            maxColumn = CUShort(VisibleAnz \ GrpBxAnzColumns - 1)
            If VisibleAnz Mod GrpBxAnzColumns > 0 Then
                maxColumn += 1
            End If
        End If

        'letzter Index0-based, da Liste mit Index 0 beginnt!!
        For i = 0 To ListEditVisuItems.GetAnz - 1
            If Not IsNothing(ListEditVisuItems.EditVisuItems.Item(i)) Then
                If (ListEditVisuItems.EditVisuItems.Item(i).Text <> "") Then
                    ' Column spacing is taken from item 0. Once item 0 is placed, its edit is 50
                    ' wide and its label 220, so column 1 starts at 5 + 50 + (5 + 220) = 280.
                    Left = LeftDistance + column * ListEditVisuItems.EditVisuItems.Item(0).Edit.Width + column * (LeftDistance + ListEditVisuItems.EditVisuItems.Item(0).Label.Width)

                    ListEditVisuItems.EditVisuItems.Item(i).Edit.Parent = aGroupBox
                    ListEditVisuItems.EditVisuItems.Item(i).Edit.Top = row * EditHeight + (top + 14)
                    ListEditVisuItems.EditVisuItems.Item(i).Edit.Left = Left
                    ListEditVisuItems.EditVisuItems.Item(i).Edit.Width = 50
                    ListEditVisuItems.EditVisuItems.Item(i).Edit.Height = EditHeight
                    ListEditVisuItems.EditVisuItems.Item(i).Edit.BackColor = SystemColors.Control
                    ListEditVisuItems.EditVisuItems.Item(i).Edit.TabStop = False
                    ListEditVisuItems.EditVisuItems.Item(i).Edit.ReadOnly = True

                    LabelLeft = Left + ListEditVisuItems.EditVisuItems.Item(0).Edit.Width + LeftDistance
                    ListEditVisuItems.EditVisuItems.Item(i).Label.Parent = aGroupBox
                    ' The label sits one pixel lower than its edit (top + 15 against top + 14).
                    ListEditVisuItems.EditVisuItems.Item(i).Label.Top = row * EditHeight + (top + 15)
                    ListEditVisuItems.EditVisuItems.Item(i).Label.Left = LabelLeft
                    ListEditVisuItems.EditVisuItems.Item(i).Label.Height = EditHeight
                    ListEditVisuItems.EditVisuItems.Item(i).Label.Width = 220
                    ListEditVisuItems.EditVisuItems.Item(i).Label.Text = ListEditVisuItems.EditVisuItems.Item(i).Text

                    row += 1
                    If (row > GrpBxAnzRows) Then
                        column += 1
                        row = 0
                    End If
                End If
            End If
        Next
    End Sub


#End Region

#Region "Send / Receive data"


    ''' <summary>
    ''' Empfangsfunktion für Device-Meldungen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ReceiveMyMessage(ByVal sender As Object, ByVal e As messageEventArgs)

        ' Each device message is dispatched here. Messages not listed fall into Case Else.
        Select Case e.wMessage

            Case En_Dev2Ctrl.BCM_IDENTIFICATION_SUCCESS
                SetFrmText()

            ' When the device is online, the hardware parameters are read until aDataRead(1) is
            ' set. Immediate process values are requested and polling is restarted only when no
            ' service timer runs and the first tab is selected.
            Case En_Dev2Ctrl.BCM_CHANGED_DEVICE_STATE, En_Dev2Ctrl.BCM_GOT_ONLINE
                Disable_enable_buttons()
                If myDevice.Identification.BeOnline Then
                    If Not (aDataRead(1)) Then
                        '2014-08-27 retrieve immObjParas
                        BtnReadHWParas_Click(Me, EventArgs.Empty)
                    End If
                    If Not (TimerServices.Enabled) Then
                        ' do not read the Immediate Process variables, if one Service ist active
                        If (TabMain.SelectedIndex = 0) Then
                            ResetProcessvalues()
                            myDevice.SendMessage2Device(En_Ctrl2Dev.BCM_READ_IMMEDIATE_PROCESSVALUES,
                                                            En_ImmObjParaWaveAddress.PROCESSVALUES, myDevice.K1Typ, myDevice.K1Version)
                            ' start  Process variables Timer
                            TimerProzesswerte.Enabled = True
                            iCountTimeout = 0
                        End If
                    End If
                End If

            Case En_Dev2Ctrl.BCM_SHOW_STATISTIC_ENTRIES
                ShowWarnResetDates()


            ' This case is empty, so BCM_CHANGE_VALUES messages do nothing and do not reach Case
            ' Else.
            Case En_Dev2Ctrl.BCM_CHANGE_VALUES
            Case En_Dev2Ctrl.BCM_CHANGED_TUM_UNIT
                changeLabel(GrpBxUserMaxValue)
                changeLabel(GrpBxMaxValue)
            ' Any other message refreshes the buttons and hides PanelOnline.
            Case Else
                Disable_enable_buttons()
                PanelOnline.Visible = False
        End Select

    End Sub

    Private Sub changeLabel(ByRef grpBx As GroupBox)
        Dim lblTxt As String
        ' Holds the old unit letter, read from the third character of a prefixed caption. "[°C]"
        ' gives 'C', "[°F]" gives 'F', and "[K]" gives ']', which stands for Kelvin. When no label
        ' has a prefix, change keeps its initial value and the values fall into Case Else.
        Dim change As Char = "Z"

        ' change label
        For Each ctrl As Control In grpBx.Controls
            If TypeOf (ctrl) Is Label Then
                lblTxt = ctrl.Text
                ' A caption that starts with "]" already had its prefix stripped and is kept as it
                ' is. Otherwise "[°X" (3 characters) or "[K" (2 characters) is cut off, leaving
                ' "]…", and the new prefix is put in front. For example, "[°C] max" becomes "[°F]
                ' max". An empty caption throws on lblTxt(0).
                If lblTxt(0) <> "]" Then
                    change = lblTxt(2)
                    If lblTxt(1) = "°" Then
                        lblTxt = lblTxt.Substring(3, lblTxt.Length - 3)
                    Else
                        lblTxt = lblTxt.Substring(2, lblTxt.Length - 2)
                    End If
                End If

                Select Case myDevice.TempAnz.Unit
                    Case clsDeviceIC40.En_TempType.CELSIUS
                        ctrl.Text = "[°C" & lblTxt
                    Case clsDeviceIC40.En_TempType.FAHRENHEIT
                        ctrl.Text = "[°F" & lblTxt
                    Case clsDeviceIC40.En_TempType.KELVIN
                        ctrl.Text = "[K" & lblTxt
                End Select
            End If
        Next

        ' change holds the unit of the last prefixed label, and that one unit drives the
        ' conversion of every TextBox in the box. CDbl throws on text that is not numeric.
        For Each ctrl As Control In grpBx.Controls
            If TypeOf (ctrl) Is TextBox Then
                Select Case change
                    Case "C"
                        ' C→F: 100 * 1.8 + 32 = 212. Otherwise C→K: 100 + 273.15 → 373. Math.Round
                        ' rounds halves to even.
                        If myDevice.TempAnz.Unit = clsDeviceIC40.En_TempType.FAHRENHEIT Then
                            ctrl.Text = (Math.Round(((CDbl(ctrl.text) * (9 / 5)) + 32))).ToString
                        Else
                            ctrl.Text = (Math.Round((CDbl(ctrl.text) + 273.15)).ToString)
                        End If
                    Case "F"
                        ' F→C: (212 - 32) / 1.8 = 100. Otherwise F→K: (212 + 459.67) / 1.8 =
                        ' 373.15 → 373.
                        If myDevice.TempAnz.Unit = clsDeviceIC40.En_TempType.CELSIUS Then
                            ctrl.Text = (Math.Round((CDbl(ctrl.text) - 32) / (9 / 5))).ToString
                        Else
                            ctrl.Text = (Math.Round((CDbl(ctrl.text) + 459.67) / (9 / 5))).ToString
                        End If
                    Case "]"
                        ' K→C: 373 - 273.15 = 99.85 → 100. Otherwise K→F: 373 * 1.8 - 459.67 =
                        ' 211.73 → 212.
                        If myDevice.TempAnz.Unit = clsDeviceIC40.En_TempType.CELSIUS Then
                            ctrl.Text = (Math.Round(CDbl(ctrl.text) - 273.15).ToString)
                        Else
                            ctrl.Text = (Math.Round((CDbl(ctrl.text) * (9 / 5)) - 459.67)).ToString
                        End If
                    Case Else
                        ctrl.Text = ctrl.Text
                End Select
            End If
        Next
    End Sub

#End Region

#Region "Real Time Edits (Prozeßwerte)"

    Private Sub Disable_enable_buttons()

        Dim bEnabled As Boolean

        ' Device actions need the device online and no service running. Writing or resetting
        ' additionally needs a role above READONLY.
        bEnabled = (myDevice.Identification.BeOnline And Not TimerServices.Enabled)

        'Logsystem "Parameterdaten lesen"
        BtnParasRead.Enabled = bEnabled And Not DataRW(0)
        BtnParasWrite.Enabled = bEnabled And Not DataRW(0) And myDevice.CurrentUserRole > clsDeviceIC40.En_UserRole.READONLY
        ' Loading depends only on project data being loaded, not on the online state.
        BtnLoad.Enabled = myDevice.K5Paras.ProjectdataLoaded
        BtnChangePIN.Enabled = bEnabled And Not DataRW(4) And myDevice.CurrentUserRole > clsDeviceIC40.En_UserRole.READONLY
        BtnReadHWParas.Enabled = bEnabled And Not DataRW(5)

        'Logsystem "Ereignisspeicher"
        BtnReadHistorie.Enabled = bEnabled And Not DataRW(3)
        BtnResetHistorie.Enabled = bEnabled And Not DataRW(3) And myDevice.CurrentUserRole > clsDeviceIC40.En_UserRole.READONLY

        'Logsystem User-Statistik
        BtnReadUserStat.Enabled = bEnabled And Not DataRW(1) And Not DataRW(7)
        BtnResetUserStat.Enabled = bEnabled And Not DataRW(1) And Not DataRW(7) And myDevice.CurrentUserRole > clsDeviceIC40.En_UserRole.READONLY


        'Logsystem Statistik
        BtnReadStat.Enabled = (bEnabled And Not DataRW(2) And Not DataRW(6))
        ' When actions are possible, the first K1Data entry is set to the connect code. On the
        ' first tab, process values are also requested and polling restarts, unless TimerK5 is
        ' running.
        If bEnabled Then
            myDevice.LogData.K1Data(0) = En_Ctrl2Dev.BCM_CONNECT_ONLINE ' is set with first BCM_ACKNOWLEDGE_ONLINTE message
            If (TabMain.SelectedIndex = 0) And Not TimerK5.Enabled Then
                ResetProcessvalues()
                myDevice.SendMessage2Device(En_Ctrl2Dev.BCM_READ_IMMEDIATE_PROCESSVALUES,
                                                En_ImmObjParaWaveAddress.PROCESSVALUES, myDevice.K1Typ, myDevice.K1Version)
                ' start  Process variables Timer
                TimerProzesswerte.Enabled = True
                iCountTimeout = 0
            End If
        End If
        ' The calibration, manual-position and simulation buttons follow only bEnabled, with no
        ' role or busy-flag check.
        btnCal4mA.Enabled = bEnabled
        btnCal20mA.Enabled = bEnabled
        rbBVA.Enabled = bEnabled
        rbBVH.Enabled = bEnabled
        btnManPosSet.Enabled = bEnabled
        btnReset.Enabled = bEnabled
        btnManDeaktSimIN.Enabled = bEnabled
        btnManPosDeak.Enabled = bEnabled
        btnManPosGoToPos.Enabled = bEnabled
        btnManSimGoToPos.Enabled = bEnabled
        btnCommissioning.Enabled = bEnabled
        btnManSimIN.Enabled = bEnabled
        btnManPos.Enabled = bEnabled

        viewParasStartUp()
    End Sub

#End Region


#Region "Form NameStr and Version"

    ''' <summary>
    ''' Drops the first two characters, then six characters from index 2. A 10-character string
    ''' "ab11cdefgh" becomes "11", so iFW = 11 and FwStr = "Fw-11". Strings shorter than 10
    ''' characters make Remove throw, and a non-numeric remainder makes CInt throw.
    ''' </summary>
    Private Sub GetFW()
        FwStr = myDevice.Identification.FWString
        FwStr = FwStr.Remove(0, 2)
        FwStr = FwStr.Remove(2, 6)
        iFW = CInt(FwStr)
        FwStr = "Fw-" & FwStr
    End Sub

    ''' <summary>
    ''' The title shows the display name up to its first NUL character, padded with a space on each
    ''' side, followed by HWParasStr in parentheses. GetFW runs first only to refresh FwStr and iFW.
    ''' </summary>
    Private Sub SetFrmText()
        Dim AnzeigeName As String = myDevice.Identification.Anzeigename()


        ' form with name/version specified in Class
        GetFW() ' IC40 11 =V1.1

        Dim FrmName As String = " "
        For i As Integer = 0 To (AnzeigeName.Length - 1)
            If AnzeigeName(i) <> ChrW(0) Then
                FrmName &= AnzeigeName(i)
            Else
                Exit For
            End If
        Next
        FrmName &= " "
        Me.Text = FrmName & " (" & HWParasStr & ")"
    End Sub

#End Region

End Class
