' Runs the device window's commands and shows the device's answers. Button handlers first call a
' Start* method or a K8 request on myDevice. They then mark the job busy in DataRW and enable
' TimerK5. TimerK5_Tick polls the device object's state fields on each tick, shows partial and
' final results, and clears each flag when its job ends; the timer keeps running only while some
' flag is still set. Mode flags live in button Tags (0 or 1), and aDataRead holds once-only flags
' for automatic reads on tab changes. Helpers turn box text into device units (percent ×100,
' seconds ×10) before parameters are written or saved.
Imports System.IO
Imports TalriZo
Imports TalriZo.Types

''' <summary>
''' The window's pieces the other parts call but do not hold: constructor, button and timer
''' handlers (on the UVC window's pattern), the manual-mode commands and the helpers
''' manageButton, viewParasStartUp, ShowWarnResetDates, remStringUnit, IncHBCnt, Paras_from_dlg.
''' </summary>
Partial Public Class frmDeviceIC40
    Inherits System.Windows.Forms.Form

#Region "Enums"
    ''' <summary>Messages the device class hands on (Types.e_MessageId) as the window reads them.</summary>
    Public Enum En_Dev2Ctrl
        ''' <summary>
        ''' Each member takes its value from e_MessageId, so a message id received from the device
        ''' class can be converted to this enum and compared directly, without a lookup.
        ''' </summary>
        BCM_GOT_ONLINE = e_MessageId.OFFLINE_ONLINE_STATUS
        BCM_CHANGED_DEVICE_STATE = e_MessageId.LOGIN_CHANGED
        BCM_IDENTIFICATION_SUCCESS = e_MessageId.NAME_CHANGED
        BCM_CHANGE_VALUES = e_MessageId.START_K1
        BCM_SHOW_STATISTIC_ENTRIES = e_MessageId.IC40_STAT_COUNTER_UPD
        BCM_CHANGED_TUM_UNIT = e_MessageId.TEMPERATURE_DISPLAY_CHANGED
    End Enum

    ''' <summary>
    ''' Requests to the device. LogData.K1Data(0) holds BCM_CONNECT_ONLINE until the device
    ''' acknowledges a K1 answer with 1.
    ''' </summary>
    Public Enum En_Ctrl2Dev
        ''' <summary>
        ''' Both members have the value 0, so they compare equal; a test against either one matches
        ''' the other.
        ''' </summary>
        BCM_CONNECT_ONLINE = 0
        BCM_READ_IMMEDIATE_PROCESSVALUES = 0
    End Enum

    ''' <summary>The immediate process values are the K1 data exchange (START_K1).</summary>
    Public Enum En_ImmObjParaWaveAddress
        PROCESSVALUES = e_MessageId.START_K1
    End Enum

    ''' <summary>Maintenance warnings (K1 WCodeShort) that btnMaintReset resets.</summary>
    Public Enum IC41stat
        WartWegMitt = &HED
        RevGesPart = &HEE
        WartGesPart = &HEF
    End Enum

    ''' <summary>Info numbers of the maintenance counters in the statistics counter list.</summary>
    Public Enum K5Stat
        ''' <summary>
        ''' Members come in consecutive _LW/_HW pairs, the low and high words of one counter.
        ''' TimerK5_Tick uses the _LW suffix to label a statistics row and gives the _HW entry an
        ''' empty label.
        ''' </summary>
        T_tot2_40_hrs_LW = 4420
        T_tot2_40_hrs_HW = 4421
        time_from_reverse_since_service_LW = 4422
        time_from_reverse_since_service_HW = 4423
        time_reverse_length_Travel_LW = 4424
        time_reverse_length_Travel_HW = 4425
        max_time_for_towards_length_LW = 4426
        max_time_for_towards_length_HW = 4427
    End Enum

    ''' <summary>DataRW indices by job.</summary>
    Public Enum eStreamRW
        ''' <summary>
        ''' In this part the handlers index DataRW with literal numbers: 0 parameters, 1/7/8/9 user
        ''' statistics, 2/6/StreamMaxValue/StreamTimeCnt statistics, 3 history, 4 PIN, 5 hardware
        ''' parameters; RWWarnReset and BlockArrangeEdit are further named slots.
        ''' </summary>
        Paras = RWParas
        Stat = RWStat
        setup = RWHWParas
    End Enum

    ''' <summary>K8 command codes (ninth argument of ServiceK8EnhancedRequest) of the manual mode.</summary>
    Private Enum ManCmd As Byte
        ''' <summary>
        ''' SendManCmd sends the value as one byte of the K8 request. GoToPos, SimInOn and SimDI
        ''' also send one or two parameter bytes with it.
        ''' </summary>
        ManPosOn = 13
        ManOff = 14
        GoToPos = 15
        SimInOn = 16
        SimDI = 17
        Commissioning = 18
    End Enum
#End Region

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' DataRW gets indices 0 to 13. Every literal and named index used with it (StreamMaxValue,
        ' StreamTimeCnt, RWWarnReset, BlockArrangeEdit) must stay within that range, or the access
        ' throws IndexOutOfRangeException.
        ReDim DataRW(13)
        ' Indices 0 to 9 are once-only flags for automatic reads. TCParameter uses index 0, and
        ' TCStat uses indices 2, 3, 4 and 5.
        ReDim aDataRead(9)
        ' Margin in pixels for the resize handlers. A value of 0 makes them skip the group layout.
        PanelOffset = 15
        ' Passed as the master address in every K8 request sent by SendManCmd.
        HBMasterAdr = 1
        ' The ini file path sits in the application's executable folder.
        Pfad = Path.Combine(My.Application.Info.DirectoryPath, "configparas.ini")
    End Sub

    ''' <summary>Releases the designer's components with the window (its timers stop ticking).</summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the designer components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' The number in a box without its unit and blanks, "" for an empty box. Text that is no
    ''' number throws FormatException (checkValue marks the box invalid on it).
    ''' </summary>
    Private Function remStringUnit(ByVal Text As String, ByVal Unit As String) As String
        ' Replace removes every occurrence of the unit, wherever it is, and Trim drops the blanks.
        ' For example, "25 s" with unit "s" gives "25". IsNumeric follows the current culture.
        ' Callers pass the result to CDbl, which throws on "", so an empty box fails in the same
        ' way as text that is not a number.
        Dim s As String = Text.Replace(Unit, "").Trim()
        If s <> "" AndAlso Not IsNumeric(s) Then Throw New FormatException("no number: " & Text)
        Return s
    End Function

    ''' <summary>Next heartbeat counter for the K8 requests (wraps at 255).</summary>
    Private Sub IncHBCnt()
        ' The sum is computed as Integer before the Mod, so 255 + 1 = 256 gives 0 instead of
        ' overflowing the byte.
        HBCounter = CByte((HBCounter + 1) Mod 256)
    End Sub

    ''' <summary>
    ''' Shows the groups and buttons that fit the modes now set (commissioning, manual position,
    ''' input simulation, calibration) while the device is online.
    ''' </summary>
    Private Sub manageButton()
        ' Each mode is stored in a button's Tag: 0 means off, and 1 means on as set by its click
        ' handler. When the device is offline, every mode counts as off and every mode button is
        ' disabled.
        Dim bOnline As Boolean = myDevice.Identification.BeOnline
        Dim bCommissioning As Boolean = bOnline And btnCommissioning.Tag <> 0
        Dim bManPos As Boolean = bOnline And btnManPos.Tag <> 0
        Dim bSimIn As Boolean = bOnline And btnManSimIN.Tag <> 0
        grpBxCommissioning.Visible = bCommissioning
        grpBxManPos.Visible = bManPos
        ' The manual-position group and the position display take turns: exactly one of the two is
        ' visible.
        grpBxPositon.Visible = Not bManPos
        ' Commissioning hides both input groups, whatever the simulation Tag holds.
        grpBxManInSim.Visible = bSimIn And Not bCommissioning
        grpBxIn.Visible = Not bSimIn And Not bCommissioning
        ' btnCalStart.Tag alone decides between start and stop, so only one of the two calibration
        ' buttons is enabled at a time while online.
        btnCalStop.Enabled = bOnline And btnCalStart.Tag <> 0
        btnCalStart.Enabled = bOnline And btnCalStart.Tag = 0
        ' A mode's start button is disabled while that mode is on. Its deactivate button is
        ' enabled only while the mode is on, and so only while online.
        btnManPos.Enabled = bOnline And Not bManPos
        btnManSimIN.Enabled = bOnline And Not bSimIn
        btnManPosDeak.Enabled = bManPos
        btnManDeaktSimIN.Enabled = bSimIn
        ' The caption flips between the enter and leave texts from msg, following the Tag toggled
        ' in btnCommissioning_Click.
        If btnCommissioning.Tag = 0 Then
            btnCommissioning.Text = msg("1Inbetriebnahme")
        Else
            btnCommissioning.Text = msg("0verlassen")
        End If
        ' Every mode change also refreshes the parameter tools, since their visibility depends on
        ' the same window state.
        viewParasStartUp()
    End Sub

    ''' <summary>
    ''' Parameter tools: read/write need the device, load only a loaded device file, and the
    ''' parameter-set box is offered on the operating-behaviour page.
    ''' </summary>
    Private Sub viewParasStartUp()
        ' AndAlso keeps ProjectdataLoaded from being read when K5Paras is Nothing. BtnLoad stays
        ' disabled until a device file has been loaded or saved.
        BtnLoad.Enabled = myDevice.K5Paras IsNot Nothing AndAlso myDevice.K5Paras.ProjectdataLoaded
        ' And evaluates all three tests. The set box appears only on the parameters page, with the
        ' Limits sub-page selected, and only when the list has entries.
        Dim bSets As Boolean = TabMain.SelectedTab Is TbPgParameters And TCParameter.SelectedTab Is TbPgLimits And cbBxParaSet.Items.Count > 0
        cbBxParaSet.Visible = bSets
        lblParaSet.Visible = bSets
        ' Any sub-page other than Extras shows the device, tool and file groups; Extras hides all
        ' three.
        Dim bNot As Boolean = TCParameter.SelectedTab IsNot TbPgExtras
        GrpBxParasDev.Visible = bNot
        GrpBxParaTool.Visible = bNot
        GrpBxParasFile.Visible = bNot
    End Sub

    ''' <summary>
    ''' Shows the three warn-reset slots of stream 35 (date of the last reset and the counter then;
    ''' a slot with a wrong CRC shows "--").
    ''' </summary>
    Private Sub ShowWarnResetDates()
        ' The two arrays are parallel: slot i writes its counter to boxes(i) and its date to
        ' dates(i).
        Dim boxes() As TextBox = {txtBxWarn21Cnt, txtBxWarn22Cnt, txtBxWarn23Cnt}
        Dim dates() As TextBox = {txtBxWarn21, txtBxWarn22, txtBxWarn23}
        For slot As Integer = 0 To 2
            ' Each slot takes 12 bytes of K9WarnResetDate, starting at 0, 12 and 24. The first
            ' StreamMaxValue+1 bytes of a slot are copied and checked with clc_data_CRC8 against
            ' the slot's byte at offset StreamTimeCnt.
            Dim d(StreamMaxValue) As Byte
            Array.Copy(myDevice.K9WarnResetDate, slot * 12, d, 0, StreamMaxValue + 1)
            ' A CRC mismatch, or a zero in byte 5, makes the slot count as empty: the counter
            ' shows "--" and the date is blank.
            If myDevice.clc_data_CRC8(d) <> myDevice.K9WarnResetDate(slot * 12 + StreamTimeCnt) Or d(5) = 0 Then
                boxes(slot).Text = "--"
                dates(slot).Text = ""
            Else
                ' Bytes 0 to 3 form a little-endian 32-bit counter. For example, bytes 10, 27, 0,
                ' 0 give 10 + 27×256 = 6922. CUInt before each shift keeps the top byte from
                ' turning negative.
                boxes(slot).Text = (CUInt(d(0)) + (CUInt(d(1)) << 8) + (CUInt(d(2)) << 16) + (CUInt(d(3)) << 24)).ToString
                ' Bytes 4, 5 and 6 are each printed with at least two digits and joined by dots,
                ' so a byte 7 appears as "07".
                dates(slot).Text = d(4).ToString("00") & "." & d(5).ToString("00") & "." & d(6).ToString("00")
            End If
        Next
    End Sub

    ''' <summary>Percent text to hundredths, seconds to tenths, checked boxes to 1.</summary>
    Private Sub Paras_from_dlg()
        ' Walks every info number of K5Paras and reads the box that belongs to it. It converts the
        ' text to device units and hands the rounded value to ConvertToWritedata. A box that fails
        ' to parse throws out of the loop: info numbers before it already have new write data, and
        ' later ones keep their old write data.
        For i As Integer = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
            Dim iItem As clsViewItemInfonumber = myDevice.K5Paras.ViewItemInfonumber(i)
            Dim v As Double
            Select Case iItem.InfoNumber
                Case 4452
                    ' Entries past RWWarnReset stand for operating modes 21 and up.
                    v = cbBxOpBehave.SelectedIndex
                    If v > RWWarnReset Then v += 8
                ' Percent boxes are sent in hundredths. For example, "12.5 %" becomes 1250, and
                ' "100 %" becomes 10000.
                Case 4453 : v = CDbl(remStringUnit(txtBxHigh.Text, "%")) * 100
                Case 4454 : v = CDbl(remStringUnit(txtBxLow.Text, "%")) * 100
                Case 4455 : v = CDbl(remStringUnit(txtBxMid.Text, "%")) * 100
                ' Second boxes are sent in tenths. For example, "2.5 s" becomes 25.
                Case 4456 : v = CDbl(remStringUnit(txtBx_t1.Text, "s")) * 10
                Case 4457 : v = CDbl(remStringUnit(txtBx_t2.Text, "s")) * 10
                Case 4458 : v = CDbl(remStringUnit(txtBx_t3.Text, "s")) * 10
                Case 4459 : v = CDbl(remStringUnit(txtBx_t4.Text, "s")) * 10
                Case 4460 : v = CDbl(remStringUnit(txtBx_t5.Text, "s")) * 10
                Case 4461 : v = CDbl(remStringUnit(txtBx_t6.Text, "s")) * 10
                ' A combo box sends its list index unchanged. A combo box with no selection sends
                ' -1.
                Case 4462 : v = cbBxIORO1SwitchingPoint.SelectedIndex
                Case 4463 : v = cbBxIORO1Comp.SelectedIndex
                Case 4464 : v = CDbl(remStringUnit(txtBxIORO1Max.Text, "%")) * 100
                Case 4465 : v = CDbl(remStringUnit(txtBxIORO1Min.Text, "%")) * 100
                Case 4466 : v = cbBxIORO2SwitchingPoint.SelectedIndex
                Case 4467 : v = cbBxIORO2Comp.SelectedIndex
                Case 4468 : v = CDbl(remStringUnit(txtBxIORO2Max.Text, "%")) * 100
                Case 4469 : v = CDbl(remStringUnit(txtBxIORO2Min.Text, "%")) * 100
                ' A check box sends 1 when checked and 0 when not.
                Case 4470 : v = If(ckBxIOPosErr.Checked, 1, 0)
                Case 4471 : v = If(ckBxIOPosTempErr.Checked, 1, 0)
                Case 4472 : v = If(ckBxIOAI.Checked, 1, 0)
                Case 4473 : v = If(ckBxIOmaintenance.Checked, 1, 0)
                Case 4474 : v = If(ckBxDI2inv.Checked, 1, 0)
                Case 4475 : v = If(ckBxDI1inv.Checked, 1, 0)
                ' Sends 1 when the analog input is chosen and 0 for the other option.
                Case 4476 : v = If(rbAnaIn.Checked, 1, 0)
                Case 4477 : v = CDbl(remStringUnit(txtBxIOFilter.Text, "s")) * 10
                ' The hysteresis is sent in fiftieths of a mA. The default of 0.1 mA becomes 5.
                Case 4478 : v = CDbl(remStringUnit(txtBxIOHysterese.Text, "mA")) * 50
                Case 4479 : v = CDbl(remStringUnit(txtBxCurve1_4mA.Text, "%")) * 100
                Case 4480 : v = CDbl(remStringUnit(txtBxCurve1_8mA.Text, "%")) * 100
                Case 4481 : v = CDbl(remStringUnit(txtBxCurve1_12mA.Text, "%")) * 100
                Case 4482 : v = CDbl(remStringUnit(txtBxCurve1_16mA.Text, "%")) * 100
                Case 4483 : v = CDbl(remStringUnit(txtBxCurve1_20mA.Text, "%")) * 100
                Case 4484 : v = CDbl(remStringUnit(txtBxOpen.Text, "s")) * 10
                Case 4485 : v = CDbl(remStringUnit(txtBxClose.Text, "s")) * 10
                Case 4486 : v = CDbl(remStringUnit(txtBxCurve2_4mA.Text, "%")) * 100
                Case 4487 : v = CDbl(remStringUnit(txtBxCurve2_8mA.Text, "%")) * 100
                Case 4488 : v = CDbl(remStringUnit(txtBxCurve2_12mA.Text, "%")) * 100
                Case 4489 : v = CDbl(remStringUnit(txtBxCurve2_16mA.Text, "%")) * 100
                Case 4490 : v = CDbl(remStringUnit(txtBxCurve2_20mA.Text, "%")) * 100
                ' The limit boxes are parsed without removing a unit, so they must hold a plain
                ' number. The default "100000" is sent as 1000.
                Case 4514 : v = CDbl(txtBxLimitRelay.Text) / 100
                Case 4515 : v = CDbl(txtBxLimitDirection.Text) / 100
                Case 4516 : v = CDbl(txtBxLimitFullCycle.Text) / 100
                ' An info number without a case gets a message box and is skipped. Its write data
                ' is left unchanged.
                Case Else
                    MessageBox.Show("Unbehandelte Infonummer(Paras_from_dlg): " & iItem.InfoNumber.ToString)
                    Continue For
            End Select
            ' Math.Round uses banker's rounding by default. For example, 0.125 % gives 12.5, which
            ' is sent as 12, while 0.135 % gives 13.5, which is sent as 14.
            myDevice.K5Paras.ConvertToWritedata(iItem.InfoNumber, Math.Round(v))
        Next
    End Sub
#End Region

#Region "Operating behaviour"
    Private Sub cbBxOpBehave_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBxOpBehave.SelectedIndexChanged
        ' Clearing the list raises this event with index -1. The handler ignores it, so no
        ' OpMode-1 resource is looked up.
        If cbBxOpBehave.SelectedIndex < 0 Then Exit Sub
        ' Entries past RWWarnReset stand for operating modes 21 and up (see ShowParas).
        Dim iMode As Integer = cbBxOpBehave.SelectedIndex
        If iMode > RWWarnReset Then iMode += 8
        ' ResourceManager.GetObject returns Nothing for a name it lacks, so a mode with no picture
        ' simply clears the image.
        pcBxOpBehave.Image = My.Resources.ResourceManager.GetObject("OpMode" & iMode.ToString)
        ' id_BA places the groups (TbPgLimits_Resize): curve 1 in every mode, curve 2 only in 25
        ' and 26, so elsewhere it stays hidden as the Designer has it.
        id_BA = CUShort(iMode)
        curve2isEnabled = (id_BA = 25) Or (id_BA = 26)
        ' The curve-2 flag is set before the layout calls, because setFormElementActive,
        ' TbPgLimits_Resize and the chart refresh all run with the new mode.
        setFormElementActive()
        grpBxCurve2.Visible = curve2isEnabled
        ' Visibility is set first, so the resize places the groups that are now shown.
        TbPgLimits_Resize(sender, e)
        ' The chart is redrawn because switching modes can add or drop the second curve.
        ckBxShowCurve_CheckedChanged(sender, e)
    End Sub

    ''' <summary>Shows the analog curves (4..20 mA to position) instead of the picture.</summary>
    Private Sub ckBxShowCurve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxShowCurve.CheckedChanged
        ' The chart and the mode picture take turns. When the box is unchecked, only the picture
        ' shows and the series are not refilled.
        BVCurve1.Visible = ckBxShowCurve.Checked
        pcBxOpBehave.Visible = Not ckBxShowCurve.Checked
        If Not ckBxShowCurve.Checked Then Exit Sub
        Dim c1() As TextBox = {txtBxCurve1_4mA, txtBxCurve1_8mA, txtBxCurve1_12mA, txtBxCurve1_16mA, txtBxCurve1_20mA}
        Dim c2() As TextBox = {txtBxCurve2_4mA, txtBxCurve2_8mA, txtBxCurve2_12mA, txtBxCurve2_16mA, txtBxCurve2_20mA}
        BVCurve1.Series("Curve1").Points.Clear()
        BVCurve1.Series("Curve2").Points.Clear()
        ' Point i is placed at 4 + 4·i mA, so the x values are 4, 8, 12, 16 and 20. The y value is
        ' the percent in the matching box.
        For i As Integer = 0 To 4
            Try
                ' A box that does not parse is skipped without a message, so a series can have
                ' fewer than five points.
                BVCurve1.Series("Curve1").Points.AddXY(4 + 4 * i, CDbl(remStringUnit(c1(i).Text, "%")))
            Catch ex As Exception
            End Try
            ' Outside modes 25 and 26, the second series stays empty after the Clear above.
            If curve2isEnabled Then
                Try
                    BVCurve1.Series("Curve2").Points.AddXY(4 + 4 * i, CDbl(remStringUnit(c2(i).Text, "%")))
                Catch ex As Exception
                End Try
            End If
        Next
        ' Invalidate forces a repaint so the new points are drawn.
        BVCurve1.Invalidate()
    End Sub
#End Region

#Region "Commissioning and manual mode"
    ''' <summary>RequestMode 5, then the K8 command with two data bytes.</summary>
    Private Sub SendManCmd(ByVal Cmd As ManCmd, Optional ByVal P1 As Byte = 0, Optional ByVal P2 As Byte = 0)
        ' When offline, nothing is sent and no error is raised. Callers still change their Tags
        ' and refresh the buttons.
        If Not myDevice.Identification.BeOnline Then Exit Sub
        ' Every command is preceded by RequestMode 5. The deactivate handlers send RequestMode 0
        ' after ManOff to leave that mode again.
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        ' Cmd is followed by the two parameter bytes P1 and P2, and the remaining data bytes are
        ' zero. HBCounter is passed as it stands.
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, Cmd, P1, P2, 0, 0, 0)
    End Sub

    ''' <summary>Position in hundredths of a percent, high byte first.</summary>
    Private Sub GoToPos(ByVal Percent As Double)
        ' Clamps to 0..100, so 120 becomes 100 and -3 becomes 0 before anything is shown or sent.
        Percent = Math.Max(0, Math.Min(100, Percent))
        ' The box shows the clamped value, so the next step or ManPos call starts from the
        ' position that was actually sent.
        txtBxManPos.Text = Percent.ToString & " %"
        ' Hundredths of a percent fit in 16 bits (at most 10000). For example, 37.55 % gives 3755,
        ' which is sent as high byte 14 and low byte 171.
        Dim w As UInt16 = CUShort(Math.Round(Percent * 100))
        SendManCmd(ManCmd.GoToPos, CByte(w >> 8), CByte(w And &HFF))
    End Sub

    Private Function ManPos() As Double
        ' An empty box falls back to the device's current position, K1Data.xIST in hundredths of a
        ' percent. Text that is not a number throws FormatException to the caller.
        If txtBxManPos.Text.Trim() = "" Then Return myDevice.K1Data.xIST / 100
        Return CDbl(remStringUnit(txtBxManPos.Text, "%"))
    End Function

    Private Sub btnCommissioning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommissioning.Click
        ' The Tag toggles between 0 and 1, and the new value is sent as the parameter: 1 enters
        ' commissioning and 0 leaves it.
        btnCommissioning.Tag = If(btnCommissioning.Tag = 0, 1, 0)
        SendManCmd(ManCmd.Commissioning, CByte(btnCommissioning.Tag))
        manageButton()
    End Sub

    Private Sub btnManPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManPos.Click
        btnManPos.Tag = 1
        ' The box is preloaded with the current position, so the first step or go-to starts from
        ' where the device stands.
        txtBxManPos.Text = (myDevice.K1Data.xIST / 100).ToString & " %"
        SendManCmd(ManCmd.ManPosOn)
        manageButton()
    End Sub

    Private Sub btnManPosDeak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManPosDeak.Click
        ' ManOff is sent while the device is still in request mode 5, and RequestMode 0 follows
        ' it; the deactivate for input simulation uses the same order.
        btnManPos.Tag = 0
        SendManCmd(ManCmd.ManOff)
        myDevice.myDataInterface.RequestMode(myDevice, 0, 0, 43605)
        manageButton()
    End Sub

    Private Sub btnManPosGoToPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManPosGoToPos.Click
        Try
            ' A box that does not parse turns red, and nothing is sent. The colour is not reset
            ' here.
            GoToPos(ManPos())
        Catch ex As Exception
            txtBxManPos.BackColor = Color.Red
        End Try
    End Sub

    Private Sub btnManPosSlowInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManPosSlowInc.Click
        ' The step buttons add or subtract flapSpeedLow, flapSpeedMed or flapSpeedFast from
        ' ManPos, and GoToPos clamps the sum. For example, 99.5 plus a step that passes 100 goes
        ' to 100.
        GoToPos(ManPos() + flapSpeedLow)
    End Sub
    Private Sub btnManPosMedInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManPosMedInc.Click
        GoToPos(ManPos() + flapSpeedMed)
    End Sub
    Private Sub btnManPosFastInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManPosFastInc.Click
        GoToPos(ManPos() + flapSpeedFast)
    End Sub
    Private Sub btnManPosSlowDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManPosSlowDec.Click
        GoToPos(ManPos() - flapSpeedLow)
    End Sub
    Private Sub btnManPosMedDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManPosMedDec.Click
        GoToPos(ManPos() - flapSpeedMed)
    End Sub
    Private Sub btnManPosFastDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManPosFastDec.Click
        GoToPos(ManPos() - flapSpeedFast)
    End Sub

    ''' <summary>The position reached becomes the high, mid or low position (written with btnManPosSet).</summary>
    Private Sub btnSetHigh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetHigh.Click
        ' Copies the current target from ManPos into the high-position box. It takes the box text,
        ' or the device position when the box is empty; nothing is sent to the device.
        txtBxManHighPos.Text = ManPos().ToString & " %"
    End Sub
    Private Sub btnSetMid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetMid.Click
        txtBxManMidPos.Text = ManPos().ToString & " %"
    End Sub
    Private Sub btnSetLow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetLow.Click
        txtBxManLowPos.Text = ManPos().ToString & " %"
    End Sub

    ''' <summary>Input simulation: analog value in tenths of a mA, DI1/DI2 as bits 0 and 1.</summary>
    Private Sub btnManSimIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManSimIN.Click
        btnManSimIN.Tag = 1
        ' The box is filled from the device only when empty; an analogEingang of 123 shows as
        ' "12.3 mA". An existing simulation value is kept.
        If txtBxManSimIn.Text.Trim() = "" Then txtBxManSimIn.Text = (myDevice.K1Data.analogEingang / 10).ToString & " mA"
        ' SimInOn without parameters sends two zero bytes. The value itself goes out with
        ' btnManSimGoToPos.
        SendManCmd(ManCmd.SimInOn)
        manageButton()
    End Sub

    Private Sub btnManDeaktSimIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManDeaktSimIN.Click
        btnManSimIN.Tag = 0
        SendManCmd(ManCmd.ManOff)
        myDevice.myDataInterface.RequestMode(myDevice, 0, 0, 43605)
        manageButton()
    End Sub

    Private Sub btnManSimGoToPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManSimGoToPos.Click
        Try
            ' Clamps to the 4..20 mA range, so 25 becomes 20 and 2 becomes 4.
            Dim mA As Double = Math.Max(4, Math.Min(20, CDbl(remStringUnit(txtBxManSimIn.Text, "mA"))))
            txtBxManSimIn.Text = mA.ToString & " mA"
            ' Tenths of a mA, high byte first. For example, 12.3 mA gives 123, which is sent as
            ' bytes 0 and 123.
            Dim w As UInt16 = CUShort(Math.Round(mA * 10))
            SendManCmd(ManCmd.SimInOn, CByte(w >> 8), CByte(w And &HFF))
        Catch ex As Exception
            txtBxManSimIn.BackColor = Color.Red
        End Try
    End Sub

    Private Sub StepSimIn(ByVal dmA As Double)
        Try
            ' On text that does not parse, the box restarts at "4 mA". The click handler then
            ' sends it, clamped to 4..20 mA.
            txtBxManSimIn.Text = (CDbl(remStringUnit(txtBxManSimIn.Text, "mA")) + dmA).ToString & " mA"
        Catch ex As Exception
            txtBxManSimIn.Text = "4 mA"
        End Try
        btnManSimGoToPos_Click(Me, EventArgs.Empty)
    End Sub
    Private Sub btnMan_plus008_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMan_plus008.Click
        ' The simulation steps reuse flapSpeedLow and flapSpeedMed as mA deltas.
        StepSimIn(flapSpeedLow)
    End Sub
    Private Sub btnMan_plus033_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMan_plus033.Click
        StepSimIn(flapSpeedMed)
    End Sub
    Private Sub btnMan_minus008_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMan_minus008.Click
        StepSimIn(-flapSpeedLow)
    End Sub
    Private Sub btnMan_minus033_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMan_minus033.Click
        StepSimIn(-flapSpeedMed)
    End Sub

    Private Sub cBxManDI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cBxManDI1.CheckedChanged, cBxManDI2.CheckedChanged
        ' Outside the input simulation the boxes only mirror the device's inputs (K1).
        If btnManSimIN.Tag = 0 Then Exit Sub
        ' DI1 is bit 0 and DI2 is bit 1, so both checked sends 3 and only DI2 sends 2.
        SendManCmd(ManCmd.SimDI, CByte(If(cBxManDI1.Checked, 1, 0) Or If(cBxManDI2.Checked, 2, 0)))
    End Sub
#End Region

    Private Sub ClearHWParameter()
        LblHWParasStr.Text = ""
        TxtBxHWPara1.Text = ""
        ' Clears every hardware parameter box: -1 leaves each combo box without a selection.
        For Each cb As ComboBox In New ComboBox() {CbBxHWPara2, CbBxHWPara3, CbBxHWPara4, CbBxHWPara5, CbBxHWPara6, CbBxHWPara7, CbBxHWPara8, CbBxHWPara9}
            cb.SelectedIndex = -1
        Next
        ChkBxHWPara1.Checked = False
    End Sub

#Region "Parameters, statistics, history (as the UVC window)"
    Private Sub ClearTabPage(ByRef aTabPage As TabPage)
        Try
            ' Only direct children of the page, and one level inside each GroupBox, are reset.
            ' Controls nested deeper keep their values. The late-bound calls on Object need Option
            ' Strict Off.
            For Each Ctrl As Object In aTabPage.Controls
                If TypeOf Ctrl Is ComboBox Then
                    Ctrl.SelectedIndex = -1
                    Ctrl.enabled = True
                End If
                If TypeOf Ctrl Is TextBox Then
                    Ctrl.Text = ""
                    Ctrl.enabled = True
                    Dim aBox As TextBox = Ctrl
                    aBox.ForeColor = Color.Black
                End If
                If TypeOf Ctrl Is Label Then
                    Ctrl.enabled = True
                End If
                ' Inside a group, only visible combo boxes, text boxes and labels are cleared or
                ' enabled. Every text box gets its colour reset, visible or not.
                If TypeOf Ctrl Is GroupBox Then
                    For Each Ctrl2 As Object In Ctrl.Controls
                        If TypeOf Ctrl2 Is ComboBox Then
                            Dim aCbbx As ComboBox = Ctrl2
                            If aCbbx.Visible Then
                                Ctrl2.SelectedIndex = -1
                                Ctrl2.enabled = True
                            End If
                        End If
                        If TypeOf Ctrl2 Is TextBox Then
                            Dim aBox As TextBox = Ctrl2
                            aBox.ForeColor = Color.Black
                            If aBox.Visible Then
                                Ctrl2.Text = ""
                                Ctrl2.enabled = True
                            End If
                        End If
                        If TypeOf Ctrl2 Is Label Then
                            Dim aLbl As Label = Ctrl2
                            If aLbl.Visible Then
                                Ctrl2.enabled = True
                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ClearParameter()
        ' Only the Limits page is cleared before a parameter read or load.
        ClearTabPage(TbPgLimits)
    End Sub

    Private Sub BtnParasRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnParasRead.Click
        ' DataRW(0) also covers writes, so a read cannot start while a parameter transfer is
        ' running.
        If DataRW(0) Then Exit Sub
        ClearParameter()
        ' When StartReadParas returns False, no flag is set and the timer is not started. The page
        ' stays cleared.
        If myDevice.StartReadParas Then
            DataRW(0) = True
            TimerK5.Enabled = True
            ProgBarParas.Visible = False
            ProgBarParas.Value = 0
            ' The progress maximum is the index of the last parameter info number.
            ProgBarParas.Maximum = myDevice.K5Paras.ViewItemInfonumber.Length - 1
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs checkValue over every parameter box; valid when each one keeps Tag 0.
    ''' </summary>
    Private Function validate_Paras() As Boolean
        ' Every box is checked, with no early exit, so checkValue marks every bad box and not just
        ' the first one. A box counts as valid while its Tag compares equal to 0.
        Dim boxes() As Control = {txtBx_t1, txtBx_t2, txtBx_t3, txtBx_t4, txtBx_t5, txtBx_t6,
            txtBxCurve1_4mA, txtBxCurve1_8mA, txtBxCurve1_12mA, txtBxCurve1_16mA, txtBxCurve1_20mA,
            txtBxCurve2_4mA, txtBxCurve2_8mA, txtBxCurve2_12mA, txtBxCurve2_16mA, txtBxCurve2_20mA,
            txtBxHigh, txtBxMid, txtBxLow, txtBxIORO1Max, txtBxIORO1Min, txtBxIORO2Max, txtBxIORO2Min,
            txtBxLimitDirection, txtBxLimitFullCycle, txtBxLimitRelay, txtBxOpen, txtBxClose, txtBxIOFilter, txtBxIOHysterese}
        Dim Validate As Boolean = True
        For Each box As Control In boxes
            checkValue(box, EventArgs.Empty)
            If box.Tag <> 0 Then Validate = False
        Next
        Return Validate
    End Function

    ''' <summary>Factory settings: open/close behaviour, linear curves, no delays.</summary>
    Private Sub set_default_Paras()
        ' SetIndex selects index 1, the open/close behaviour, and its change handler then updates
        ' the picture and curves.
        SetIndex(cbBxOpBehave, 1)
        txtBxHigh.Text = "100 %" : txtBxMid.Text = "50 %" : txtBxLow.Text = "0 %"
        For Each box As TextBox In New TextBox() {txtBx_t1, txtBx_t2, txtBx_t3, txtBx_t4, txtBx_t5, txtBx_t6}
            box.Text = "0 s"
        Next
        txtBxOpen.Text = "25 s" : txtBxClose.Text = "25 s"
        txtBxCurve1_4mA.Text = "0 %" : txtBxCurve1_20mA.Text = "100 %"
        txtBxCurve2_4mA.Text = "100 %" : txtBxCurve2_20mA.Text = "0 %"
        ' The curve handlers run only after both end-point boxes of each curve hold their
        ' defaults.
        btnCurve1_Click(Me, EventArgs.Empty)
        btnCurve2_Click(Me, EventArgs.Empty)
        SetIndex(cbBxIORO1SwitchingPoint, 0) : SetIndex(cbBxIORO1Comp, 0)
        SetIndex(cbBxIORO2SwitchingPoint, 1) : SetIndex(cbBxIORO2Comp, 0)
        txtBxIORO1Max.Text = "100 %" : txtBxIORO1Min.Text = "0 %"
        txtBxIORO2Max.Text = "100 %" : txtBxIORO2Min.Text = "0 %"
        ' (0.1).ToString uses the current culture's decimal separator, so the text parses back
        ' with CDbl in the same culture.
        txtBxIOFilter.Text = "1 s" : txtBxIOHysterese.Text = (0.1).ToString & " mA"
        ' Plain numbers with no unit, because Paras_from_dlg parses these three boxes with CDbl
        ' directly.
        txtBxLimitRelay.Text = "100000" : txtBxLimitDirection.Text = "100000" : txtBxLimitFullCycle.Text = "100000"
    End Sub

    ''' <summary>
    ''' As written, it returns True on every call, so the outcome of the callers rests on
    ''' validate_Paras.
    ''' </summary>
    Private Function check_Paras() As Boolean
        Dim err As Boolean
        Dim Text1, Text2, Text3 As String

        Text1 = ""
        err = True


        Dim result As String() = Split(Text, "(", 2) 'gibt den serial der fcu zurück

        Return err
    End Function

    Private Sub BtnParasWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnParasWrite.Click
        Dim newPara(myDevice.K5Paras.ViewItemInfonumber.Length - 1) As clsInfoNumberContent
        ' Busy guard: no write starts while a parameter read or write is running.
        If DataRW(0) Then Exit Sub
        If Not validate_Paras() Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If
        If Not check_Paras() Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If
        ' Fills Writedata for every info number. A parse exception ends the click here, before any
        ' device access.
        Paras_from_dlg()
        Dim i, iResult As Integer
        ' iChanged stays True only when every Busdata equals its Writedata, which means the dialog
        ' holds nothing new.
        Dim iChanged As Boolean = True
        For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
            If (myDevice.K5Paras.ViewItemInfonumber(i).Busdata <> myDevice.K5Paras.ViewItemInfonumber(i).Writedata) Then
                iChanged = False
                Exit For
            End If
        Next i
        If iChanged Then
            MessageBox.Show("No data changed!")
            Exit Sub
        End If
        Dim dlg As New frmPasswordDlg
        dlg.ShowDialog()
        If dlg.Match > 0 Then
            ' The entered password becomes the device PIN used by the write that follows.
            myDevice.DevicePin = CType(dlg.Password, UInt16)
            For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                If (myDevice.K5Paras.ViewItemInfonumber(i).Busdata <> myDevice.K5Paras.ViewItemInfonumber(i).Writedata) Then
                    myDevice.K5Paras.ViewItemInfonumber(i).DataValid = False
                    Exit For
                End If
            Next i
            ' The busy flag and timer are set before StartWriteParas, so the first tick already
            ' watches StateParaRW.
            TimerK5.Enabled = True
            DataRW(0) = True
            ' Marks every changed info number as not valid, including the one the loop above
            ' already marked.
            For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                If (myDevice.K5Paras.ViewItemInfonumber(i).Busdata <> myDevice.K5Paras.ViewItemInfonumber(i).Writedata) Then
                    myDevice.K5Paras.ViewItemInfonumber(i).DataValid = False
                End If
            Next i
            myDevice.StartWriteParas()
        End If
        ' The dialog is disposed whether or not the password matched.
        dlg.Dispose()

    End Sub

    ''' <summary>
    ''' Puts sText in every text box of the four user-statistics containers. Reads pass "" and a
    ''' finished reset passes "0".
    ''' </summary>
    Private Sub ClearUserStat(ByVal sText As String)
        Dim Ctrl As Object

        For Each Ctrl In PanelUserErrors1.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = sText
            End If
        Next

        For Each Ctrl In GrpBxUserCounter1.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = sText
            End If
        Next


        For Each Ctrl In GrpBxUserMaxValue.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = sText
            End If
        Next

        For Each Ctrl In GrpBxUserTimeCnt.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = sText
            End If
        Next
    End Sub

    Private Sub BtnReadUserStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadUserStat.Click
        ' One user-statistics read spans four transfers, so any running one blocks it.
        ' TimerK5_Tick clears flags 1, 7, 8 and 9 one by one as each part finishes.
        If DataRW(1) OrElse DataRW(7) OrElse DataRW(8) OrElse DataRW(9) Then Exit Sub
        ClearUserStat("")

        If myDevice.StartReadCompleteUserStat Then
            DataRW(1) = True
            DataRW(7) = True
            DataRW(8) = True
            DataRW(9) = True
            TimerK5.Enabled = True
        End If
    End Sub

    Private Sub ClearStat()
        Dim Ctrl As Object

        For Each Ctrl In PanelErrors1.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = "0"
            End If
        Next

        For Each Ctrl In GrpBxCounter1.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = "0"
            End If
        Next

        For Each Ctrl In GrpBxMaxValue.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = "0"
            End If
        Next

        For Each Ctrl In GrpBxTimeCnt.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = "0"
            End If
        Next
    End Sub

    Private Sub BtnReadStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadStat.Click
        ' The statistics read likewise spans four transfers: flags 2, 6, StreamMaxValue and
        ' StreamTimeCnt.
        If (DataRW(2) OrElse DataRW(6) OrElse DataRW(StreamMaxValue) OrElse DataRW(StreamTimeCnt)) Then Exit Sub
        ClearStat()
        If myDevice.StartReadCompleteRalravioStat() Then
            DataRW(2) = True
            DataRW(6) = True
            DataRW(StreamMaxValue) = True
            DataRW(StreamTimeCnt) = True
            TimerK5.Enabled = True
        End If
    End Sub

    Private Sub ClearHistory()
        Dim Ctrl As Object

        For Each Ctrl In GrpBxHistorie.Controls
            If TypeOf Ctrl Is TextBox Then
                ' "--" marks history boxes that the next read does not fill. Show_Detailed_History
                ' only writes entries that are valid and non-zero.
                Ctrl.Text = "--"
            End If
        Next
    End Sub

    Private Sub BtnReadHistorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadHistorie.Click
        If DataRW(3) Then Exit Sub
        ClearHistory()
        ' When iFW is 3 or more, the result of StartReadHistory is ignored, and StartStreamHistory
        ' decides whether the job starts.
        If iFW >= 3 Then
            myDevice.StartReadHistory()
            If myDevice.StartStreamHistory() Then
                DataRW(3) = True
                TimerK5.Enabled = True
            End If
        Else
            If myDevice.StartReadHistory() Then
                DataRW(3) = True
                TimerK5.Enabled = True
            End If
        End If
    End Sub

    Private Sub BtnResetUserStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResetUserStat.Click
        Dim aStr1, aStr2 As String
        ' A reset is refused while user statistics are being read or reset. The question and the
        ' password both come before anything is sent.
        If DataRW(1) Then Exit Sub
        '09.11.2010 übersetzung
        aStr1 = msg("stat")
        aStr2 = msg("reStat")
        If MessageBox.Show(aStr1, aStr2, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim dlg As New frmPasswordDlg
        dlg.ShowDialog()
        If dlg.Match > 0 Then
            myDevice.DevicePin = CType(dlg.Password, UInt16)
            myDevice.StartResetUserStat()
            ' The flag is set after StartResetUserStat, and the tick then follows StateUserStatRW
            ' to WritingReady or Abort.
            DataRW(1) = True
            TimerK5.Enabled = True
        End If
        dlg.Dispose()
    End Sub

    Private Sub BtnResetHistorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResetHistorie.Click
        Dim aStr1, aStr2 As String
        ' History reset follows the same sequence: busy guard, confirmation, password,
        ' StartResetHistory, then the flag and the timer.
        If DataRW(3) Then Exit Sub
        aStr1 = "Are you sure that you would like to reset history?"
        aStr2 = "Reset History"
        If MessageBox.Show(aStr1, aStr2, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim dlg As New frmPasswordDlg
        dlg.ShowDialog()
        If dlg.Match > 0 Then
            myDevice.DevicePin = CType(dlg.Password, UInt16)
            myDevice.StartResetHistory()
            DataRW(3) = True
            TimerK5.Enabled = True
        End If
        dlg.Dispose()
    End Sub

    Private Sub BtnChangePIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChangePIN.Click
        ' Both PIN boxes must be filled, must parse as integers, and must be equal before the
        ' password is asked.
        If DataRW(4) Then Exit Sub
        If TxtBxNewPIN.Text = "" Then
            MessageBox.Show("New PIN is missing")
            Exit Sub
        End If
        If TxtBxNewPIN2.Text = "" Then
            MessageBox.Show("2. PIN is missing")
            Exit Sub
        End If
        Dim iPin, iPin2 As Integer
        Try
            iPin = CInt(TxtBxNewPIN.Text)
        Catch ex As Exception
            MessageBox.Show("New PIN is invalid")
            Exit Sub
        End Try
        Try
            iPin2 = CInt(TxtBxNewPIN2.Text)
        Catch ex As Exception
            MessageBox.Show("2. PIN is invalid")
            Exit Sub
        End Try
        If iPin <> iPin2 Then
            MessageBox.Show("New PIN <> 2. PIN")
            Exit Sub
        End If
        ' The new PIN must fit 0..65535, the same UInt16 range as DevicePin.
        If iPin < 0 Or iPin > UShort.MaxValue Then
            MessageBox.Show("New PIN is invalid")
            Exit Sub
        End If
        Dim dlg As New frmPasswordDlg
        dlg.ShowDialog()
        If dlg.Match > 0 Then
            myDevice.DevicePin = CType(dlg.Password, UInt16)
            myDevice.StartWritePIN(iPin)
            DataRW(4) = True
            TimerK5.Enabled = True
        End If
        dlg.Dispose()
    End Sub

    Private Sub BtnReadHWParas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadHWParas.Click
        If DataRW(5) Then Exit Sub
        ClearHWParameter()
        If myDevice.StartReadHWParas Then
            ' A successful start marks the device online, which enables the online-only controls
            ' on the next refresh.
            myDevice.Identification.BeOnline = True
            DataRW(5) = True
            TimerK5.Enabled = True
            ProgBarParas.Visible = False
            ProgBarParas.Value = 0
            ProgBarParas.Maximum = myDevice.K5HWParas.ViewItemInfonumber.Length - 1
        Else
            Exit Sub
        End If
    End Sub

    Private Sub TCParameter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCParameter.SelectedIndexChanged
        ' Online, the first five tabs trigger one automatic parameter read. aDataRead(0) is set
        ' even when the read did not start, so it is not retried automatically.
        If TCParameter.SelectedIndex < 5 And myDevice.Identification.BeOnline Then
            If Not aDataRead(0) Then
                BtnParasRead_Click(Me, e)
                aDataRead(0) = True
            End If
        End If
        viewParasStartUp()
    End Sub

    Private Sub TCStat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCStat.SelectedIndexChanged
        ' Offline, tab changes start nothing and set no once-only flag, so the read happens when
        ' the tab is shown online.
        If Not myDevice.Identification.BeOnline Then Exit Sub
        If TCStat.SelectedIndex = 0 Then
            If Not aDataRead(2) Then
                ' User statistics start only once stream status 18 reports ready. Until then
                ' aDataRead(2) stays False, so a later visit retries.
                If Not myDevice.GetK9_Counter_Stream_Status(18) Then
                    Exit Sub
                End If
                BtnReadUserStat_Click(Me, e)
                aDataRead(2) = True
            End If
        ElseIf TCStat.SelectedIndex = 1 Then
            If Not aDataRead(3) Then
                ' The first visit only starts the counter stream and returns. The statistics read
                ' runs on a later visit, once stream status 17 is ready.
                If Not aDataRead(5) Then
                    myDevice.StartStreamCounter(&H10)
                    ' DataRW(6) is cleared while the counter stream starts. The tick tests it only
                    ' after BtnReadStat_Click sets it again.
                    DataRW(6) = False
                    aDataRead(5) = True
                    TimerK5.Enabled = True
                    Exit Sub
                End If
                If Not myDevice.GetK9_Counter_Stream_Status(17) Then
                    Exit Sub
                End If
                BtnReadStat_Click(Me, e)
                aDataRead(3) = True
            End If
        ElseIf TCStat.SelectedIndex = 2 Then
            If Not aDataRead(4) Then
                BtnReadHistorie_Click(Me, e)
                aDataRead(4) = True
            End If
        Else

        End If

    End Sub

    Private Sub BtnSetDefaultParas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDefaultParas.Click
        set_default_Paras()
    End Sub

    Private Sub BtnValidateParas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnValidateParas.Click
        Dim iOK As Boolean = True
        iOK = validate_Paras()
        If Not iOK Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If
        ' Parameters pass only if validate_Paras and check_Paras both agree.
        iOK = (check_Paras() And iOK)
        If iOK Then
            MessageBox.Show("Parameter OK!")
        Else
            MessageBox.Show("Parameter not OK!")
        End If
    End Sub

    Private Sub ShowDiag(ByVal ndx As UInt16, ByVal checked As Boolean)
        Dim ECodeSum As UInt16
        Dim sRalravioBitBed As String
        Dim Tempnum, TempFC As Integer
        ' Unchecked only hides the group; the lists keep their last content.
        GrpBxDiagHist.Visible = checked

        If checked = False Then Exit Sub

        LstBxErrorInputs1.Items.Clear() : LstBxErrorInputs2.Items.Clear()
        TxtBxDiagErrorcode1.Text = "" : TxtBxDiagErrorcode2.Text = ""
        TxtBxDiagStep.Text = ""
        LstBxErrorInputs1.ScrollAlwaysVisible = False
        LstBxErrorInputs2.ScrollAlwaysVisible = False

        If myDevice.K9_Hist_Stream(ndx).valid = True Then
            TxtBxDiagErrorcode1.Text = (myDevice.K9_Hist_Stream(ndx).ECode_s).ToString
            ECodeSum = myDevice.K9_Hist_Stream(ndx).ECode_L
            ' ECode_L is split into its high and low bytes. For example, 773 (0x0305) shows as "M:
            ' 3 FC: 5".
            Tempnum = ECodeSum \ 256 : TempFC = ECodeSum Mod 256
            TxtBxDiagErrorcode2.Text = "M: " & Tempnum.ToString & " FC: " & TempFC.ToString
            TxtBxDiagStep.Text = (myDevice.K9_Hist_Stream(ndx).uStep).ToString()

            'Scan inputs
            For ubitcnt As UInt16 = 0 To 31
                If (myDevice.K9_Hist_Stream(ndx).uError And (1 << ubitcnt)) > 0 Then
                    sRalravioBitBed = CbBxInputCaptions.Items(ubitcnt).ToString
                    ' The Input bit adds ON or OFF, and the Diag bit chooses the list: set goes to
                    ' the first list and clear to the second.
                    If (myDevice.K9_Hist_Stream(ndx).Input And (1 << ubitcnt)) > 0 Then
                        sRalravioBitBed = sRalravioBitBed & " ON"
                    Else
                        sRalravioBitBed = sRalravioBitBed & " OFF"
                    End If
                    If (myDevice.K9_Hist_Stream(ndx).Diag And (1 << ubitcnt)) > 0 Then
                        LstBxErrorInputs1.Items.Add(sRalravioBitBed)
                    Else
                        LstBxErrorInputs2.Items.Add(sRalravioBitBed)

                    End If
                End If
            Next

            ' The scroll bar is forced on when a list has more than two rows.
            If LstBxErrorInputs2.Items.Count > 2 Then LstBxErrorInputs2.ScrollAlwaysVisible = True
            If LstBxErrorInputs1.Items.Count > 2 Then LstBxErrorInputs1.ScrollAlwaysVisible = True


        End If
    End Sub

    Private Sub BtnDiag1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag1.Click
        ' The ten diagnosis buttons show history entries 0 to 9 and then move focus to the
        ' matching error box.
        ShowDiag(0, True)
        TxtBxError1.Select()
    End Sub

    Private Sub BtnDiag2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag2.Click
        ShowDiag(1, True) : TxtBxError2.Select()
    End Sub

    Private Sub BtnDiag3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag3.Click
        ShowDiag(2, True) : TxtBxError3.Select()
    End Sub

    Private Sub BtnDiag4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag4.Click
        ShowDiag(3, True) : TxtBxError4.Select()
    End Sub

    Private Sub BtnDiag5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag5.Click
        ShowDiag(4, True) : TxtBxError5.Select()
    End Sub

    Private Sub BtnDiag6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag6.Click
        ShowDiag(5, True) : TxtBxError6.Select()
    End Sub

    Private Sub BtnDiag7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag7.Click
        ShowDiag(6, True) : TxtBxError7.Select()
    End Sub

    Private Sub BtnDiag8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag8.Click
        ShowDiag(7, True) : TxtBxError8.Select()
    End Sub

    Private Sub BtnDiag9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag9.Click
        ShowDiag(8, True) : TxtBxError9.Select()
    End Sub

    Private Sub BtnDiag10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag10.Click
        ShowDiag(9, True) : TxtBxError10.Select()
    End Sub

    Private Sub BtnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLoad.Click
        ' The page is cleared first. Without a loaded device file, it stays empty after the
        ' message.
        ClearParameter()
        If myDevice.K5Paras.ProjectdataLoaded Then
            myDevice.ConvertLoadedData(myDevice.K5Paras)
            ShowParas(myDevice.K5Paras, True)
            ProgBarParas.Visible = False
        Else
            MessageBox.Show("No data loaded!")
        End If

        ' Runs in both cases, so the parameter content always holds the window title afterwards.
        SetParaContent()

    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim isOK As Boolean = True
        Dim sDataDir As String

        isOK = validate_Paras()

        If isOK = False Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If

        'Check all parameters
        If check_Paras() And isOK Then
            'copy the Parameter from GUI to Project
            Paras_from_dlg()
            'Save the parameter to file
            sDataDir = myDevice.Identification.sProjectFolder

            ' A .dev file named after the device key is written only into an existing project
            ' folder.
            If My.Computer.FileSystem.DirectoryExists(sDataDir) Then
                sDataDir = sDataDir & "\" & myDevice.Identification.sDeviceKey & ".dev"
                ' SaveContent writes Busdata, so Busdata temporarily takes the dialog's Writedata,
                ' and ProjectData holds the old Busdata until it is put back.
                For i As Integer = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                    myDevice.K5Paras.ViewItemInfonumber(i).ProjectData = myDevice.K5Paras.ViewItemInfonumber(i).Busdata
                    myDevice.K5Paras.ViewItemInfonumber(i).Busdata = myDevice.K5Paras.ViewItemInfonumber(i).Writedata
                Next
                myDevice.SaveContent(sDataDir)
                ' Busdata gets back the device's values, and ProjectData now holds the values just
                ' saved.
                For i As Integer = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                    myDevice.K5Paras.ViewItemInfonumber(i).Busdata = myDevice.K5Paras.ViewItemInfonumber(i).ProjectData
                    myDevice.K5Paras.ViewItemInfonumber(i).ProjectData = myDevice.K5Paras.ViewItemInfonumber(i).Writedata
                Next
                SetParaContent()
                ' Marking the project data as loaded enables BtnLoad the next time the parameter
                ' tools are refreshed.
                myDevice.K5Paras.ProjectdataLoaded = True
                Disable_enable_buttons()

                MessageBox.Show("File saved")
            Else
                MessageBox.Show("No project saved! Please save project-file first.")
            End If
        Else

            MessageBox.Show("Parameter not OK!")
        End If

    End Sub

    Private Sub SetParaContent()
        Dim sLine As String
        sLine = ""

        ' The list is created on first use and then rebuilt from scratch. Here it holds only the
        ' window title.
        If (IsNothing(myDevice.Parametercontent)) Then myDevice.Parametercontent = New List(Of String)

        myDevice.Parametercontent.Clear()
        myDevice.Parametercontent.Add(Me.Text)


    End Sub

    Private Sub SetStatContent()
        Dim csv, sLine As String

        sLine = ""

        ' Builds the protocol text for BtnSaveStat. Its sections are user statistics, statistics
        ' and history, separated by empty lines, with values as "label;value" lines.
        If (IsNothing(myDevice.Statisticscontent)) Then myDevice.Statisticscontent = New List(Of String)

        myDevice.Statisticscontent.Clear()
        myDevice.Statisticscontent.Add(TbPgUserStat_.Text)
        myDevice.Statisticscontent.Add(GrpBxUserCounter1.Text)
        AddEditVisuItems(myDevice.UserCounterEdit)
        myDevice.Statisticscontent.Add(GrpBxUserErrors1.Text)
        AddEditVisuItems(myDevice.UserStatEdit)

        myDevice.Statisticscontent.Add("")
        myDevice.Statisticscontent.Add(TbPgStat_ges.Text)
        myDevice.Statisticscontent.Add(GrpBxCounter1.Text)
        AddEditVisuItems(myDevice.RalravioCounterEdit)
        myDevice.Statisticscontent.Add(GrpBxErrors1.Text)
        AddEditVisuItems(myDevice.RalravioStatEdit)

        myDevice.Statisticscontent.Add("")
        myDevice.Statisticscontent.Add(TbPgStat_Hist.Text)
        ' ";;" keeps the operating hours in the third column, aligned with the "label;error;hours"
        ' lines below.
        myDevice.Statisticscontent.Add(LblAktuell.Text & ";;" & TxtBxHistAktBetriebstd.Text)

        myDevice.Statisticscontent.Add(LblError1.Text & ";" & TxtBxError1.Text & ";" & TxtBxErrorHour1.Text)
        myDevice.Statisticscontent.Add(LblError2.Text & ";" & TxtBxError2.Text & ";" & TxtBxErrorHour2.Text)
        myDevice.Statisticscontent.Add(LblError3.Text & ";" & TxtBxError3.Text & ";" & TxtBxErrorHour3.Text)
        myDevice.Statisticscontent.Add(LblError4.Text & ";" & TxtBxError4.Text & ";" & TxtBxErrorHour4.Text)
        myDevice.Statisticscontent.Add(LblError5.Text & ";" & TxtBxError5.Text & ";" & TxtBxErrorHour5.Text)
        myDevice.Statisticscontent.Add(LblError6.Text & ";" & TxtBxError6.Text & ";" & TxtBxErrorHour6.Text)
        myDevice.Statisticscontent.Add(LblError7.Text & ";" & TxtBxError7.Text & ";" & TxtBxErrorHour7.Text)
        myDevice.Statisticscontent.Add(LblError8.Text & ";" & TxtBxError8.Text & ";" & TxtBxErrorHour8.Text)
        myDevice.Statisticscontent.Add(LblError9.Text & ";" & TxtBxError9.Text & ";" & TxtBxErrorHour9.Text)
        myDevice.Statisticscontent.Add(LblError10.Text & ";" & TxtBxError10.Text & ";" & TxtBxErrorHour10.Text)


        'Write history stream
        If Not IsNothing(myDevice.K9_Hist_Stream) Then
            ' One line per history entry:
            ' "History<i>;Input;uError;Diag;Std;ECode_L;ECode_s;uStep".
            For i = 0 To myDevice.K9_Hist_Stream.Length - 1
                csv = "History" & i.ToString & ";"
                With myDevice.K9_Hist_Stream(i)
                    csv = csv & .Input.ToString & ";" & .uError.ToString & ";" & .Diag.ToString & ";" & _
                         .Std.ToString & ";" & .ECode_L.ToString & ";" & .ECode_s.ToString _
                         & ";" & .uStep.ToString
                End With
                myDevice.Statisticscontent.Add(csv)
            Next
        End If

    End Sub

    Private Sub AddEditVisuItems(ByVal ListEditVisuItems As clsDeviceIC40.clsListEditVisuItems)

        Dim sLine As String = ""

        ' A list that is Nothing adds no lines. Entries that are Nothing or have an empty label
        ' are skipped as well.
        If IsNothing(ListEditVisuItems) Then Exit Sub

        For i As Integer = 0 To ListEditVisuItems.GetAnz - 1
            If Not IsNothing(ListEditVisuItems.EditVisuItems(i)) Then
                sLine = ListEditVisuItems.EditVisuItems(i).Label.Text
                If sLine <> "" Then
                    sLine = sLine & ";" & ListEditVisuItems.EditVisuItems(i).Edit.Text
                    myDevice.Statisticscontent.Add(sLine)
                End If
            End If
        Next

    End Sub

    Private Sub BtnSaveStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveStat.Click
        ' The content is rebuilt before the dialog opens, so the file matches the window as it is
        ' now.
        SetStatContent()

        Dim mysavedialog As New SaveFileDialog
        With mysavedialog
            .Title = Trans.Msg("SaveProtocol", "")
            .AddExtension = True
            .CheckPathExists = True
            .OverwritePrompt = True
            .RestoreDirectory = True
            .Filter = "Files (*.txt)|*.txt"
            .FileName = "Protocol"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim fs As System.IO.FileStream
                Dim sw As System.IO.StreamWriter = Nothing
                Try

                    ' Create a file to write to.
                    fs = New System.IO.FileStream(.FileName, IO.FileMode.Create)
                    ' FileMode.Create overwrites an existing file. The dialog has already asked
                    ' before overwriting.
                    sw = New IO.StreamWriter(fs)

                    ' Write the lines to the file.
                    For i As Integer = 0 To myDevice.Statisticscontent.Count - 1
                        ' Each line of Statisticscontent is written as one line of text.
                        sw.WriteLine(myDevice.Statisticscontent(i))
                    Next

                    ' Close the file
                    sw.Close()


                Catch ex As Exception
                    ' On any failure, the writer is closed if it exists and a message is shown; no
                    ' partial result is reported.
                    If sw IsNot Nothing Then sw.Close()
                    MessageBox.Show("Save Protocol-file failed")

                End Try
            End If
        End With


    End Sub

    Private Sub TimerServices_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerServices.Tick
        ' Works as a one-shot timer: it switches itself off on its first tick after a finished
        ' parameter write enabled it.
        If TimerServices.Enabled Then
            TimerServices.Enabled = False
        End If

    End Sub

    Private Sub TbPgUserStat__Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbPgUserStat_.Resize
        Dim ItemHeight As UInt16

        ' A PanelOffset of 0 skips the layout; the edits are still arranged below.
        If (PanelOffset <> 0) Then
            ' Three group rows share the height left after five offsets and the button row. For
            ' example, height 500, offset 15 and button 23 give (500 - 75 - 23) / 3 = 134. A page
            ' shorter than 5 * PanelOffset plus the button gives a height of 0.
            ItemHeight = Math.Max(0, (TbPgUserStat_.Height - (5 * PanelOffset) - BtnReadUserStat.Height) / 3)

            GrpBxUserCounter1.Height = ItemHeight
            GrpBxUserCounter1.Width = TbPgUserStat_.Width - 2 * PanelOffset
            GrpBxUserCounter1.Location = New Point(PanelOffset, PanelOffset)

            ' The time-counter group fills the right half: it starts at half the width plus two
            ' margins, and it is half the width minus three margins wide.
            GrpBxUserTimeCnt.Location = New Point(((TbPgUserStat_.Width / 2) + (2 * PanelOffset)), (2 * PanelOffset) + ItemHeight)
            GrpBxUserTimeCnt.Height = ItemHeight
            GrpBxUserTimeCnt.Width = (TbPgUserStat_.Width / 2) - (3 * PanelOffset)

            GrpBxUserMaxValue.Location = New Point(PanelOffset, (2 * PanelOffset) + ItemHeight)
            GrpBxUserMaxValue.Height = ItemHeight
            GrpBxUserMaxValue.Width = ((TbPgUserStat_.Width / 2) - (3 * PanelOffset))

            GrpBxUserErrors1.Location = New Point(PanelOffset, (3 * PanelOffset) + (2 * ItemHeight))
            GrpBxUserErrors1.Height = ItemHeight
            GrpBxUserErrors1.Width = TbPgUserStat_.Width - 2 * PanelOffset

            ' The read button, the reset button and the progress bar share the bottom row, each
            ' one margin apart, and the bar takes the remaining width.
            BtnReadUserStat.Location = New Point(PanelOffset, TbPgUserStat_.Height - PanelOffset - BtnReadUserStat.Height)
            BtnResetUserStat.Location = New Point((2 * PanelOffset) + BtnReadUserStat.Width, TbPgUserStat_.Height - PanelOffset - BtnReadUserStat.Height)
            ProgressBarUserStat.Location = New Point((3 * PanelOffset) + BtnReadUserStat.Width + BtnResetUserStat.Width, TbPgUserStat_.Height - PanelOffset - BtnReadUserStat.Height)

            ProgressBarUserStat.Width = TbPgUserStat_.Width - (4 * PanelOffset) - BtnReadUserStat.Width - BtnResetUserStat.Width
        End If

        ' The edits are arranged again for the new group sizes. Exceptions, for example from lists
        ' not yet created, are ignored.
        Try
            ArrangeEdits(myDevice.UserStatEdit, PanelUserErrors1, -13)
            ArrangeEdits(myDevice.UserTimeCntEdit, GrpBxUserTimeCnt, 0)
            ArrangeEdits(myDevice.UserMaxValueEdit, GrpBxUserMaxValue, 0)
            ArrangeEdits(myDevice.UserCounterEdit, GrpBxUserCounter1, 0)
        Catch ex As Exception
            'System.Exception; please ignore
        End Try

    End Sub

    Private Sub TbPgStat_ges_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbPgStat_ges.Resize
        '###############################
        'Format usercontrol on resize
        '###############################

        Dim GrpBxHeight As UShort

        ' A nonzero Integer counts as True here, so this is the same PanelOffset <> 0 test as in
        ' the user-statistics resize.
        If PanelOffset Then
            ' Three equal rows share the height left after five offsets and the button row.
            ' Example: tab 400, offset 5, button 23 gives (400-25-23)/3 = 117.33, rounded to 117.
            ' A tab shorter than that makes the value negative, and the height is then held at
            ' zero.
            GrpBxHeight = CUShort(Math.Max(0.0R, (TbPgStat_ges.Height - 5 * PanelOffset - BtnReadStat.Height) / 3.0R))
            GrpBxCounter1.Height = GrpBxHeight
            GrpBxCounter1.Width = TbPgStat_ges.Width - 2 * PanelOffset
            GrpBxCounter1.Location = New Point(PanelOffset, PanelOffset)

            GrpBxTimeCnt.Location = New Point(TbPgStat_ges.Width / 2.0R + 2 * PanelOffset, 2 * PanelOffset + GrpBxHeight)
            GrpBxTimeCnt.Height = GrpBxHeight
            GrpBxTimeCnt.Width = CInt(TbPgStat_ges.Width / 2.0R - 3 * PanelOffset)

            GrpBxMaxValue.Location = New Point(PanelOffset, 2 * PanelOffset + GrpBxHeight)
            GrpBxMaxValue.Height = GrpBxHeight
            GrpBxMaxValue.Width = CInt(TbPgStat_ges.Width / 2.0R - 3 * PanelOffset)

            GrpBxErrors1.Location = New Point(PanelOffset, 3 * PanelOffset + 2 * GrpBxHeight)
            GrpBxErrors1.Height = GrpBxHeight
            GrpBxErrors1.Width = TbPgStat_ges.Width - 2 * PanelOffset

            'Buttons
            BtnReadStat.Location = New Point(PanelOffset, TbPgStat_ges.Height - PanelOffset - BtnReadUserStat.Height)
            BtnSaveStat.Location = New Point(2 * PanelOffset + BtnReadStat.Width, TbPgStat_ges.Height - PanelOffset - BtnReadStat.Height)
            btnResetStat.Location = New Point(2 * PanelOffset + BtnReadStat.Width, TbPgStat_ges.Height - PanelOffset - BtnReadStat.Height)
            ProgressBarStat.Location = New Point(PanelOffset + BtnReadStat.Width + BtnSaveStat.Width, TbPgStat_ges.Height - PanelOffset - BtnReadStat.Height)
            ProgressBarStat.Width = TbPgStat_ges.Width - 4 * PanelOffset - BtnReadStat.Width - BtnSaveStat.Width
        End If

        Try

            '########################################
            'Arrange all TextBoxLabels and ComboBoxes
            '########################################

            Call ArrangeEdits(myDevice.RalravioStatEdit, PanelErrors1, -13)

            ' The statistics edits follow the new group sizes, and any exception leaves the
            ' previous arrangement.
            Call ArrangeEdits(myDevice.TimeCntEdit, GrpBxTimeCnt)
            Call ArrangeEdits(myDevice.MaxValueEdit, GrpBxMaxValue)

            Call ArrangeEdits(myDevice.RalravioCounterEdit, GrpBxCounter1)


        Catch ex As Exception

        End Try


    End Sub

    Private Sub btnResetStat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetStat.Click

        Dim Caption As String
        Dim PwdDlg As frmPasswordDlg
        Dim Message As String
        Dim Result As DialogResult

        ' The statistics reset runs only while no statistics read or reset is running. After the
        ' question and the password, the tick follows StateStatRW.
        If Not DataRW(2) Then
            Message = msg("stat")
            Caption = msg("reStat")
            Result = MessageBox.Show(Message, Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Result = DialogResult.No Then
                Exit Sub
            End If

            PwdDlg = New frmPasswordDlg()
            PwdDlg.ShowDialog()
            If PwdDlg.Match > 0 Then
                myDevice.DevicePin = CUShort(PwdDlg.Password)
                myDevice.StartResetStat()
                DataRW(2) = True
                TimerK5.Enabled = True
            End If
            PwdDlg.Dispose()
        End If

    End Sub

    Private Sub TbPgStat_Hist_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbPgStat_Hist.Resize

        ' Both buttons sit 30 pixels above the page's bottom edge, with the reset button placed
        ' after the read button's width.
        BtnReadHistorie.Location = New Point(StreamMaxValue, TbPgStat_Hist.Height - 30)
        BtnResetHistorie.Location = New Point(20 + BtnReadHistorie.Width, TbPgStat_Hist.Height - 30)

    End Sub

    Private Sub TCParameter_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCParameter.Resize

    End Sub

    Private Sub TbPgParameters_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbPgParameters.Resize

        ' The sub-tab control takes the page height minus the device group and a 15-pixel margin.
        ' The three tool groups sit in one row below it.
        TCParameter.Height = TbPgParameters.Height - GrpBxParasDev.Height - 15

        GrpBxParasDev.Location = New Point(5, TCParameter.Height + 5)
        GrpBxParaTool.Location = New Point(GrpBxParasDev.Location.X + GrpBxParasDev.Width + StreamMaxValue, TCParameter.Height + 5)
        GrpBxParasFile.Location = New Point(GrpBxParaTool.Location.X + GrpBxParaTool.Width + StreamMaxValue, TCParameter.Height + 5)

    End Sub

    Private Sub Show_Detailed_History()
        Dim item As UShort
        ' Entry i fills error box i+1, for i from 0 to 9. Entries that are not valid or have
        ' ECode_s 0 leave their box as ClearHistory set it, and entries past 9 match no case.
        For item = 0 To Me.myDevice.K9_Hist_Stream.Length - 1
            If Me.myDevice.K9_Hist_Stream(item).valid = True And Me.myDevice.K9_Hist_Stream(item).ECode_s > 0 Then
                Select Case item
                    Case Is = 0
                        Me.TxtBxError1.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        ' Std is in seconds and shown as rounded hours. For example, 7200 gives 2,
                        ' 5400 (1.5) rounds to even and gives 2, and 1800 (0.5) gives 0.
                        Me.TxtBxErrorHour1.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 1
                        Me.TxtBxError2.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour2.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 2
                        Me.TxtBxError3.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour3.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 3
                        Me.TxtBxError4.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour4.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 4
                        Me.TxtBxError5.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour5.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 5
                        Me.TxtBxError6.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour6.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 6
                        Me.TxtBxError7.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour7.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 7
                        Me.TxtBxError8.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour8.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 8
                        Me.TxtBxError9.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour9.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 9
                        Me.TxtBxError10.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour10.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                End Select
            End If
        Next
    End Sub

    Private Sub ShowHistory()
        Dim value As Double
        Dim Checked As Boolean
        Dim Info As UShort
        Dim i As Integer
        ' The error entries come first, and then the history info numbers that have valid data.
        Show_Detailed_History()
        For i = 0 To Me.myDevice.K5History.ViewItemInfonumber.Length - 1
            Checked = Me.myDevice.K5History.ViewItemInfonumber(i).DataValid
            If Checked = True Then
                Info = Me.myDevice.K5History.ViewItemInfonumber(i).InfoNumber
                ' A raw value of 65535 sets the Userdata to 0 before it is used.
                If Me.myDevice.K5History.ViewItemInfonumber(i).Busdata = 65535 Then Me.myDevice.K5History.ViewItemInfonumber(i).Userdata = 0
                Select Case Info
                    Case Is = 4371
                        ' Info 4371 holds the high word and the info number before it the low
                        ' word; their sum is in seconds. For example, a low word of 3600 with high
                        ' word 1 gives 69136 s, about 19.2, which shows as 19 hours.
                        value = Math.Round(CDbl(Me.myDevice.K5History.GetValue(Info - 1) + (CLng(Me.myDevice.K5History.ViewItemInfonumber(i).Userdata) << 16)) / 3600)
                        Me.TxtBxHistAktBetriebstd.Text = value.ToString
                    Case Else

                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Over Ethernet the device class parks a parameter or PIN write (EthernetRequest) until the
    ''' user confirms that the device is in programming mode and enters its station address, as
    ''' the BCU560 window asks; anything else switches programming mode off and aborts the write.
    ''' </summary>
    Private Sub ConfirmEthernetProgMode()
        Dim bOk As Boolean = False
        ' The timer is stopped while the modal dialogs are open, so a tick cannot call this method
        ' again during the prompt.
        TimerK5.Enabled = False
        If MessageBox.Show("Selected Device is in Progmode?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim a As New frmPasswordDlg
            ' The dialog asks for the device id in plain characters instead of a masked password.
            a.bDevice_ID = True
            a.tbPassword.PasswordChar = ""
            a.tbPassword.UseSystemPasswordChar = False
            a.ShowDialog()
            ' The entered number must match the device's CodierschalterAdr. AndAlso skips the
            ' conversion when the dialog did not report a match.
            bOk = a.Match > 0 AndAlso myDevice.Identification.CodierschalterAdr = CUShort(a.Password)
            a.Dispose()
        End If
        If bOk Then
            ' Only a write still waiting in EthernetRequest moves on, to Ethernet_OK. The other
            ' state is left as it is.
            If myDevice.StateParaRW = clsDeviceIC40.eStatePara.EthernetRequest Then myDevice.StateParaRW = clsDeviceIC40.eStatePara.Ethernet_OK
            If myDevice.StatePINRW = clsDeviceIC40.eStatePara.EthernetRequest Then myDevice.StatePINRW = clsDeviceIC40.eStatePara.Ethernet_OK
            myDevice.SetProgrammingModeResult(e_ErrorType.et_NoErrorOccured, &H81)
        Else
            ' On a No or a wrong address, programming mode is switched off. Each waiting write is
            ' set to Abort, which its tick branch reports with the "Abort!" message.
            myDevice.myDataInterface.SetProgrammingMode(myDevice, False)
            If myDevice.StateParaRW = clsDeviceIC40.eStatePara.EthernetRequest Then
                myDevice.StateParaRW = clsDeviceIC40.eStatePara.Abort
                myDevice.MessageStateParaRW = "Abort!"
            End If
            If myDevice.StatePINRW = clsDeviceIC40.eStatePara.EthernetRequest Then
                myDevice.StatePINRW = clsDeviceIC40.eStatePara.Abort
                myDevice.MessageStatePINRW = "Abort!"
            End If
        End If
        ' The timer always restarts here, and the end of the current tick decides whether it keeps
        ' running.
        TimerK5.Enabled = True
    End Sub

    Private Sub TimerK5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerK5.Tick
        Dim Checked As Boolean
        Dim anzCount As Integer
        Dim i As Integer
        ' The Ethernet confirmation runs first, so a write released by the user is followed by the
        ' branches below in the same tick.
        If Me.myDevice.StateParaRW = clsDeviceIC40.eStatePara.EthernetRequest Or Me.myDevice.StatePINRW = clsDeviceIC40.eStatePara.EthernetRequest Then
            ConfirmEthernetProgMode()
        End If
        ' A wrong PIN ends every job: all busy flags are cleared, the timer stops, and the buttons
        ' are refreshed before the message.
        If Me.myDevice.bWrongPin = True Then
            Me.TimerK5.Enabled = False
            Me.myDevice.bWrongPin = False
            Dim index As Integer
            For index = 0 To Me.DataRW.Length - 1
                Me.DataRW(index) = False
            Next
            Disable_enable_buttons()
            MessageBox.Show("Wrong Pin!")
            Exit Sub
        End If

        If Me.DataRW(0) = True Then
            'UVC initial Parameter
            Me.ShowParas(Me.myDevice.K5Paras, False)
            If Me.myDevice.StateParaRW = clsDeviceIC40.eStatePara.ReadingReady Then
                Me.myDevice.StateParaRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(0) = False
                Me.ShowParas(Me.myDevice.K5Paras, True)
                check_Paras()
                SetParaContent()

            End If
            ' A finished write starts the one-shot TimerServices and reports the end of the
            ' transfer.
            If Me.myDevice.StateParaRW = clsDeviceIC40.eStatePara.WritingReady Then
                Me.myDevice.StateParaRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(0) = False
                SetParaContent()
                Me.TimerServices.Enabled = True
                MessageBox.Show("Data transfer finished")
            End If
            If Me.myDevice.StateParaRW = clsDeviceIC40.eStatePara.Abort Then
                Me.myDevice.StateParaRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(0) = False
                MessageBox.Show(Me.myDevice.MessageStateParaRW)
            End If

        End If


        ' Hardware parameters follow the same pattern: show on every tick, show once more when
        ' ReadingReady, and report Abort with the device's message.
        If Me.DataRW(5) = True Then
            'UVC hardware parameter
            Me.ShowHWParas()
            If Me.myDevice.StateHWParaRW = clsDeviceIC40.eStatePara.ReadingReady Then
                Me.myDevice.StateHWParaRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(5) = False
                Me.ShowHWParas()
                Me.ProgBarParas.Visible = False
            End If
            If Me.myDevice.StateHWParaRW = clsDeviceIC40.eStatePara.Abort Then
                Me.myDevice.StateHWParaRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(5) = False
                MessageBox.Show(Me.myDevice.MessageStateHWParaRW)
            End If
        End If
        ' Both the finished and the aborted PIN write clear the PIN boxes; only the abort shows a
        ' message.
        If Me.DataRW(4) = True Then
            If Me.myDevice.StatePINRW = clsDeviceIC40.eStatePara.WritingReady Then
                Me.myDevice.StatePINRW = clsDeviceIC40.eStatePara.None
                Me.TxtBxNewPIN.Text = ""
                Me.TxtBxNewPIN2.Text = ""
                Me.DataRW(4) = False
            End If
            If Me.myDevice.StatePINRW = clsDeviceIC40.eStatePara.Abort Then
                Me.myDevice.StatePINRW = clsDeviceIC40.eStatePara.None
                Me.TxtBxNewPIN.Text = ""
                Me.TxtBxNewPIN2.Text = ""
                Me.DataRW(4) = False
                MessageBox.Show(Me.myDevice.MessageStatePINRW)
            End If


        End If

        If Me.DataRW(1) = True Then
            ' When K5UserStat has no entries, readiness comes from the user counter instead, and a
            ' CustomStat_stream still running keeps the job open.
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5UserStat, False)
            If Me.myDevice.K5UserStat.getanz = 0 Then
                Checked = Me.myDevice.TransferReady(Me.myDevice.K5UserCounter, False)
                If Me.myDevice.CustomStat_stream = True Then
                    Checked = False
                End If
            End If
            Me.ProgressBarUserStat.Visible = Not Checked


            ' The bar follows K5UserStat's progress only while it is more than StreamMaxValue
            ' below its maximum.
            If Me.ProgressBarUserStat.Value < (Me.ProgressBarUserStat.Maximum - StreamMaxValue) Then
                Me.ProgressBarUserStat.Value = Me.myDevice.K5UserStat.GetProgressStatus
            End If
            Me.ShowUserStat()

            Me.DataRW(1) = Not Checked


            If Checked Then
                Me.SetStatContent()
            End If
            ' During a reset, StateUserStatRW stays at Writing and keeps the flag set, whatever
            ' the readiness test gave.
            If myDevice.StateUserStatRW = clsDeviceIC40.eStatePara.Writing Then
                Me.DataRW(1) = True
            End If
            If myDevice.StateUserStatRW = clsDeviceIC40.eStatePara.WritingReady Then
                myDevice.StateUserStatRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(1) = False
                ' After a finished reset the boxes show "0" instead of reading the device again.
                Me.ClearUserStat("0")
                Me.SetStatContent()
            End If
            If myDevice.StateUserStatRW = clsDeviceIC40.eStatePara.Abort Then
                myDevice.StateUserStatRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(1) = False
                MessageBox.Show(Me.myDevice.MessageStateUserStaRW)
            End If
        End If
        If Me.DataRW(2) = True Then
            'StatusRegister
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5Stat, False)
            ' Statistics use the same fallback to the counter list when K5Stat has no entries, and
            ' a running Stat_stream keeps the job open.
            If Me.myDevice.K5Stat.getanz = 0 Then
                Checked = Me.myDevice.TransferReady(Me.myDevice.K5StatCounter, False)
                If Me.myDevice.Stat_stream = True Then Checked = False
            End If
            ' While the counter stream flag is clear, the bar shows the counter transfer until it
            ' is done and then the statistics transfer.
            If Not Me.DataRW(6) Then
                If Not Me.myDevice.TransferReady(Me.myDevice.K5StatCounter, False) Then
                    Me.ProgressBarStat.Value = Me.myDevice.K5StatCounter.GetProgressStatus
                Else
                    Me.ProgressBarStat.Value = Me.myDevice.K5Stat.GetProgressStatus
                End If
            End If
            Me.ProgressBarStat.Visible = Not Checked
            Me.ShowStat()
            Me.ShowStatCounter()
            If Checked Then Me.ProgressBarStat.Value = 0
            Me.DataRW(2) = Not Checked
            If Checked Then
                Me.SetStatContent()
            End If
            If myDevice.StateStatRW = clsDeviceIC40.eStatePara.Writing Then
                Me.DataRW(2) = True
            End If
            If myDevice.StateStatRW = clsDeviceIC40.eStatePara.WritingReady Then
                myDevice.StateStatRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(2) = False
                Me.ClearStat()
                Me.SetStatContent()
            End If
            If myDevice.StateStatRW = clsDeviceIC40.eStatePara.Abort Then
                myDevice.StateStatRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(2) = False
                MessageBox.Show(Me.myDevice.MessageStateStatRW)
            End If
        End If

        If Me.DataRW(3) = True Then
            'Historyringbuffer, number daily and history from the day before
            Me.ShowHistory()
            If Me.myDevice.StateHistRW = clsDeviceIC40.eStatePara.ReadingReady Then
                Me.myDevice.StateHistRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(3) = False
                Me.ShowHistory()
                Me.SetStatContent()

            End If
            If Me.myDevice.StateHistRW = clsDeviceIC40.eStatePara.WritingReady Then
                Me.myDevice.StateHistRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(3) = False
                Me.ClearHistory()
                Me.SetStatContent()

            End If
            If Me.myDevice.StateHistRW = clsDeviceIC40.eStatePara.Abort Then
                Me.myDevice.StateHistRW = clsDeviceIC40.eStatePara.None
                Me.DataRW(3) = False
                MessageBox.Show(Me.myDevice.MessageStateHistRW)
            End If

        End If
        If Me.DataRW(6) = True Then
            'StatusCounter
            'info 17
            Checked = Me.myDevice.GetK9_Counter_Stream_Status(17)
            Me.DataRW(6) = Not Checked
            Me.ProgressBarStat.Visible = Not Checked
            If Me.ProgressBarStat.Value < Me.ProgressBarStat.Maximum Then
                Me.ProgressBarStat.Value = Math.Min(Me.ProgressBarStat.Value + StreamMaxValue, Me.ProgressBarStat.Maximum)
            End If
            If Checked Then
                ' Disabling the timer here does not end polling by itself; the loop at the end of
                ' the tick decides from the remaining flags.
                Me.TimerK5.Enabled = False
                Me.ProgressBarStat.Value = 0
                anzCount = Me.myDevice.K5StatCounter.getanz
                ' Rows are added only while the edit list has fewer items than the counter list,
                ' and ItemAvail keeps an info number from getting a second row.
                If Me.myDevice.RalravioCounterEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5StatCounter.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.RalravioCounterEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetCounterText(Nr)
                            ' The maintenance counters (K5Stat, read by btnMaintReset_Click) have no
                            ' entry in CbBxCounterTexts: the low word's row shows the counter under its
                            ' K5Stat name (ShowStatCounter adds the high word), the high word's none.
                            If [Enum].IsDefined(GetType(K5Stat), CInt(Nr)) Then
                                TCtext = [Enum].GetName(GetType(K5Stat), CInt(Nr))
                                TCtext = If(TCtext.EndsWith("_LW"), TCtext.Remove(TCtext.Length - 3), "")
                            End If
                            Me.myDevice.RalravioCounterEdit.AddItem(Nr, TCtext)
                        End If
                    Next
                    ' A new row was added, so the counter group is arranged again.
                    Me.ArrangeEdits(Me.myDevice.RalravioCounterEdit, Me.GrpBxCounter1, 0)
                End If
            End If
        End If
        If Me.DataRW(7) = True Then
            'Usercounter
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5UserCounter, False)
            Me.DataRW(7) = Not Checked
            Me.ProgressBarUserStat.Visible = Not Checked
            ' Each tick moves the shared user progress bar on by StreamMaxValue, up to its
            ' maximum.
            If Me.ProgressBarUserStat.Value < Me.ProgressBarUserStat.Maximum Then
                Me.ProgressBarUserStat.Value = Math.Min(Me.ProgressBarUserStat.Value + StreamMaxValue, Me.ProgressBarUserStat.Maximum)
            End If
            If Checked Then
                Me.TCStat.Enabled = True
                Me.TimerK5.Enabled = False
                Me.ProgressBarUserStat.Value = 0
                anzCount = Me.myDevice.K5UserCounter.getanz
                If Me.myDevice.UserCounterEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5UserCounter.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.UserCounterEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetCounterText(Nr)
                            ' Each new user counter gets a row labelled by GetCounterText.
                            Me.myDevice.UserCounterEdit.AddItem(Me.myDevice.K5UserCounter.ViewItemInfonumber(i).InfoNumber, GetCounterText(Me.myDevice.K5UserCounter.ViewItemInfonumber(i).InfoNumber))
                        End If
                    Next
                    Me.ArrangeEdits(Me.myDevice.UserCounterEdit, Me.GrpBxUserCounter1, 0)
                End If
                Me.ShowUserCounter()
            End If
        End If

        If Me.DataRW(8) = True Then
            'Usercounter MaxValue
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5UserMaxValue, False)

            Me.DataRW(8) = Not Checked
            Me.ProgressBarUserStat.Visible = Not Checked
            If Me.ProgressBarUserStat.Value < Me.ProgressBarUserStat.Maximum Then
                Me.ProgressBarUserStat.Value = Math.Min(Me.ProgressBarUserStat.Value + StreamMaxValue, Me.ProgressBarUserStat.Maximum)
            End If
            If Checked Then
                ' A finished max-value transfer sets the time-counter flag, which the next branch
                ' checks in this same tick.
                Me.DataRW(9) = True
                Me.TCStat.Enabled = True
                Me.TimerK5.Enabled = False
                Me.ProgressBarUserStat.Value = 0
                anzCount = Me.myDevice.K5UserMaxValue.getanz
                If Me.myDevice.UserMaxValueEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5UserMaxValue.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.UserMaxValueEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetMaxValueText(Nr)
                            Me.myDevice.UserMaxValueEdit.AddItem(Me.myDevice.K5UserMaxValue.ViewItemInfonumber(i).InfoNumber, GetMaxValueText(Me.myDevice.K5UserMaxValue.ViewItemInfonumber(i).InfoNumber))
                        End If
                    Next
                End If

                Me.showUserMaxValue()
            End If
        End If

        If Me.DataRW(9) = True Then
            'Usercounter TimeCnt
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5UserTimeCnt, False)

            Me.DataRW(9) = Not Checked
            Me.ProgressBarUserStat.Visible = Not Checked
            If Me.ProgressBarUserStat.Value < Me.ProgressBarUserStat.Maximum Then
                Me.ProgressBarUserStat.Value = Math.Min(Me.ProgressBarUserStat.Value + StreamMaxValue, Me.ProgressBarUserStat.Maximum)
            End If
            If Checked Then
                ' A finished time-counter transfer sets flag 1 again, so the user statistics
                ' branch runs on the following tick.
                Me.DataRW(1) = True
                Me.TCStat.Enabled = True
                Me.TimerK5.Enabled = False
                Me.ProgressBarUserStat.Value = 0
                anzCount = Me.myDevice.K5UserTimeCnt.getanz
                If Me.myDevice.UserTimeCntEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5UserTimeCnt.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.UserTimeCntEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetTimeCntText(Nr)
                            Me.myDevice.UserTimeCntEdit.AddItem(Me.myDevice.K5UserTimeCnt.ViewItemInfonumber(i).InfoNumber, GetTimeCntText(Me.myDevice.K5UserTimeCnt.ViewItemInfonumber(i).InfoNumber))
                        End If
                    Next
                End If
                Me.ShowUserTimeCnt()
            End If
        End If

        ' StreamMaxValue works here both as a DataRW index and as the progress step for the
        ' max-value transfer.
        If Me.DataRW(StreamMaxValue) = True Then
            'MaxValue
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5MaxValue, False)

            Me.DataRW(StreamMaxValue) = Not Checked
            Me.ProgressBarStat.Visible = Not Checked
            If Me.ProgressBarStat.Value < Me.ProgressBarStat.Maximum Then
                Me.ProgressBarStat.Value = Math.Min(Me.ProgressBarStat.Value + StreamMaxValue, Me.ProgressBarStat.Maximum)
            End If
            If Checked Then
                Me.TCStat.Enabled = True
                Me.TimerK5.Enabled = False
                Me.ProgressBarStat.Value = 0
                anzCount = Me.myDevice.K5MaxValue.getanz
                ' Max-value rows are added and labelled with GetMaxValueText, only for info
                ' numbers not yet present.
                If Me.myDevice.MaxValueEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5MaxValue.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.MaxValueEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetMaxValueText(Nr)
                            Me.myDevice.MaxValueEdit.AddItem(Me.myDevice.K5MaxValue.ViewItemInfonumber(i).InfoNumber, GetMaxValueText(Me.myDevice.K5MaxValue.ViewItemInfonumber(i).InfoNumber))
                        End If
                    Next
                End If
                DataRW(StreamMaxValue) = False
                Me.ShowMaxValue()
            End If
        End If

        If Me.DataRW(StreamTimeCnt) = True Then
            'TimeCnt
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5TimeCnt, False)

            ' The time-counter transfer follows the same pattern as the max values: clear the flag
            ' when done, add the missing rows, and then show the values.
            Me.DataRW(StreamTimeCnt) = Not Checked
            Me.ProgressBarStat.Visible = Not Checked
            If Me.ProgressBarStat.Value < Me.ProgressBarStat.Maximum Then
                Me.ProgressBarStat.Value = Math.Min(Me.ProgressBarStat.Value + StreamMaxValue, Me.ProgressBarStat.Maximum)
            End If
            If Checked Then
                Me.TCStat.Enabled = True

                Me.TimerK5.Enabled = False
                Me.ProgressBarStat.Value = 0
                anzCount = Me.myDevice.K5TimeCnt.getanz
                If Me.myDevice.TimeCntEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5TimeCnt.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.TimeCntEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetTimeCntText(Nr)
                            Me.myDevice.TimeCntEdit.AddItem(Me.myDevice.K5TimeCnt.ViewItemInfonumber(i).InfoNumber, GetTimeCntText(Me.myDevice.K5TimeCnt.ViewItemInfonumber(i).InfoNumber))
                        End If
                    Next
                End If
                Me.ShowTimeCnt()
            End If
        End If



        If Me.DataRW(RWWarnReset) = True Then
            ' Warn-reset dates (stream 35) read: shown once complete.
            If Me.myDevice.WarnResetDate_ready Then
                Me.DataRW(RWWarnReset) = False
                ShowWarnResetDates()
            End If
        End If

        If Me.DataRW(BlockArrangeEdit) = True Then
            ' Set by the maintenance timer: the statistics edits are laid out again.
            Me.DataRW(BlockArrangeEdit) = False
            TbPgStat_ges_Resize(Me, EventArgs.Empty)
        End If

        ' Buttons are refreshed on every tick, so they follow the busy flags as they change.
        Me.Disable_enable_buttons()
        Me.TimerK5.Enabled = False
        ' The timer keeps running only while at least one DataRW flag is still set; otherwise it
        ' stays off until a handler starts a job.
        For i = 0 To Me.DataRW.Length - 1
            If Me.DataRW(i) = True Then
                Me.TimerK5.Enabled = True
                Exit For
            End If
        Next
    End Sub
#End Region

End Class
