' Sets up the frmDeviceIC40 form, translates it, and keeps its display in step with myDevice.
' SetLanguage fills and translates the status combos, the edit-list texts and the parameter-set
' list. frmDevice_Load creates or refreshes the info-number and edit lists on myDevice. It then
' uses the online flag and the loaded project data to decide whether to convert stored data or
' read from the device. When the device is online, TC_SelectedIndexChanged starts the work for the
' chosen tab. On the first tab it sends the process-value request and enables TimerProzesswerte,
' whose ticks decode myDevice.K1Data into LEDs, text boxes and button states. The handlers read
' and set shared state in aDataRead, DataRW, iCountTimeout and the Tag values of buttons and
' TabMain.
Option Explicit On
Imports System.IO
Imports TalriZo
Imports TalriZo.Types

Partial Public Class frmDeviceIC40
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = 0) Implements TalriZo.iSetLanguage.SetLanguage
        If lang = 0 Then lang = 0
        Dim ii As Integer
        'cbBxBetriebsStatus,CbbxGeraeteStatus,cbBxCalibStatus
        'cbBxBetriebsStatus
        cbBxBetriebsStatus.Items.Clear()
        ' Fills the combo with the index strings 0 to 83. GetCbbxText later selects by index, so
        ' status &H51 (81) selects index 81, while any value above 83 is shown as its plain number
        ' with no selection.
        For ii = 0 To 83
            cbBxBetriebsStatus.Items.Add(ii.ToString)
        Next
        'cbBxCalibStatus
        cbBxCalibStatus.Items.Clear()
        ' Same scheme for the calibration status, with indices 0 to 33, so &H21 (33) is the
        ' highest value that still selects an item.
        For ii = 0 To 33
            cbBxCalibStatus.Items.Add(ii.ToString)
        Next
        Trans.CurrentLanguage = lang
        ' An empty Object array, so no extra parameters are passed to the translation.
        Dim myPara(-1) As Object
        Trans.SetLanguage(Me, myPara, lang)

        Dim sNewText As String = ""
        ' Each edit list gets its item texts rebuilt from each item's Infonumber in the current
        ' language. A list or item that is Nothing is skipped, which covers lists not yet created
        ' when Load first calls this method.
        If Not IsNothing(myDevice.RalravioStatEdit) Then
            For ix As Integer = 0 To myDevice.RalravioStatEdit.GetAnz() - 1
                If Not IsNothing(myDevice.RalravioStatEdit.EditVisuItems(ix)) Then
                    sNewText = GetFcodeText(myDevice.RalravioStatEdit.EditVisuItems(ix).Infonumber)
                    myDevice.RalravioStatEdit.SetIndexText(ix, sNewText)
                End If
            Next
        End If

        If Not IsNothing(myDevice.UserStatEdit) Then
            For ix As Integer = 0 To myDevice.UserStatEdit.GetAnz() - 1
                If Not IsNothing(myDevice.UserStatEdit.EditVisuItems(ix)) Then
                    sNewText = GetFcodeText(myDevice.UserStatEdit.EditVisuItems(ix).Infonumber)
                    myDevice.UserStatEdit.SetIndexText(ix, sNewText)
                End If
            Next
        End If
        ' Counter lists take their text from GetCounterText, max-value lists from GetMaxValueText
        ' and time-counter lists from GetTimeCntText.
        If Not IsNothing(myDevice.UserCounterEdit) Then
            For ix As Integer = 0 To myDevice.UserCounterEdit.GetAnz() - 1
                If Not IsNothing(myDevice.UserCounterEdit.EditVisuItems(ix)) Then
                    sNewText = GetCounterText(myDevice.UserCounterEdit.EditVisuItems(ix).Infonumber)
                    myDevice.UserCounterEdit.SetIndexText(ix, sNewText)
                End If
            Next
        End If
        If Not IsNothing(myDevice.RalravioCounterEdit) Then
            For ix As Integer = 0 To myDevice.RalravioCounterEdit.GetAnz() - 1
                If Not IsNothing(myDevice.RalravioCounterEdit.EditVisuItems(ix)) Then
                    sNewText = GetCounterText(myDevice.RalravioCounterEdit.EditVisuItems(ix).Infonumber)
                    myDevice.RalravioCounterEdit.SetIndexText(ix, sNewText)
                End If
            Next
        End If
        If Not IsNothing(myDevice.UserMaxValueEdit) Then
            For ix As Integer = 0 To myDevice.UserMaxValueEdit.GetAnz() - 1
                If Not IsNothing(myDevice.UserMaxValueEdit.EditVisuItems(ix)) Then
                    sNewText = GetMaxValueText(myDevice.UserMaxValueEdit.EditVisuItems(ix).Infonumber)
                    myDevice.UserMaxValueEdit.SetIndexText(ix, sNewText)
                End If
            Next
        End If
        If Not IsNothing(myDevice.UserTimeCntEdit) Then
            For ix As Integer = 0 To myDevice.UserTimeCntEdit.GetAnz() - 1
                If Not IsNothing(myDevice.UserTimeCntEdit.EditVisuItems(ix)) Then
                    sNewText = GetTimeCntText(myDevice.UserTimeCntEdit.EditVisuItems(ix).Infonumber)
                    myDevice.UserTimeCntEdit.SetIndexText(ix, sNewText)
                End If
            Next
        End If
        If Not IsNothing(myDevice.MaxValueEdit) Then
            For ix As Integer = 0 To myDevice.MaxValueEdit.GetAnz() - 1
                If Not IsNothing(myDevice.MaxValueEdit.EditVisuItems(ix)) Then
                    sNewText = GetMaxValueText(myDevice.MaxValueEdit.EditVisuItems(ix).Infonumber)
                    myDevice.MaxValueEdit.SetIndexText(ix, sNewText)
                End If
            Next
        End If
        If Not IsNothing(myDevice.TimeCntEdit) Then
            For ix As Integer = 0 To myDevice.TimeCntEdit.GetAnz() - 1
                If Not IsNothing(myDevice.TimeCntEdit.EditVisuItems(ix)) Then
                    sNewText = GetTimeCntText(myDevice.TimeCntEdit.EditVisuItems(ix).Infonumber)
                    myDevice.TimeCntEdit.SetIndexText(ix, sNewText)
                End If
            Next
        End If

        ' The parameter-set list is always cleared, so it stays empty when the file at Pfad does
        ' not exist.
        cbBxParaSet.Items.Clear()

        If File.Exists(Pfad) Then
            Try
                ' The "Anzahl" entry under "Combo" is the highest index read, not a count: the
                ' loop runs from 0 to it inclusive, so Anzahl 2 reads entries 0, 1 and 2. Each
                ' entry names a section whose "Text" value is passed through msg and shown after
                ' the name. Any exception, such as a value CUInt cannot convert, ends the loop and
                ' keeps the entries added so far.
                Dim iNrOfStorePos As Short = CShort(CUInt(WertLesen("Combo", "Anzahl", "", 1024)))
                For ix As Short = 0 To iNrOfStorePos
                    Dim sSet As String
                    sSet = WertLesen("Combo", ix.ToString, "", 1024)
                    cbBxParaSet.Items.Add(sSet & " " & msg(WertLesen(sSet, "Text", "", 1024)))
                Next
            Catch ex As Exception

            End Try

        End If
        Show_Detailed_History()

        'error clearing
        LstBxErrorInputs1.Items.Clear()
        LstBxErrorInputs2.Items.Clear()
        TxtBxDiagErrorcode1.Text = ""
        TxtBxDiagErrorcode2.Text = ""
        TxtBxDiagStep.Text = ""
        SetFrmText()
        SetParaContent()
        SetStatContent()

        changeLabel(GrpBxUserMaxValue)
        changeLabel(GrpBxMaxValue)
        ' A btnCommissioning.Tag of 0 gives the commissioning caption; any other Tag value gives
        ' the leave caption.
        If btnCommissioning.Tag = 0 Then
            btnCommissioning.Text = msg("1Inbetriebnahme")
        Else
            btnCommissioning.Text = msg("0verlassen")
        End If
    End Sub

    ''' <summary>
    ''' The order of steps matters: SetLanguage runs before the device lists below are created, and
    ''' the online reads near the end rely on the lists created in between.
    ''' </summary>
    Private Sub frmDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnManPosDeak.Tag = 0
        grpBxManPos.Tag = 0
        SetLanguage(Trans.CurrentLanguage)
        ' FrmTextOrg holds the title as it stands right after translation.
        FrmTextOrg = Text
        GetFW()
        '19.11.2015

        If Me.Text.IndexOf("(") < 0 Then
            Me.Text = Me.Text & "()"

        End If
        ' From here on, messages raised by myDevice arrive in ReceiveMyMessage. The handler is
        ' added on every Load.
        AddHandler myDevice.SendMyMessage, AddressOf ReceiveMyMessage

        If IsNothing(myDevice.K1Data) Then
            myDevice.K1Data = New clsDeviceIC40.clsK1Data
        End If
        ' The K1 process data is marked invalid on every Load, even when the object already
        ' existed.
        myDevice.K1Data.DataValid = False
        ' A missing K5Paras gets a fresh list of size 3. An existing list is replaced by a fresh
        ' list flagged ProjectdataLoaded when online; offline, it is kept with its loaded project
        ' data.
        If IsNothing(myDevice.K5Paras) Then
            myDevice.K5Paras = New clsDeviceIC40.clsListInfonumbers
            myDevice.Init_ListInfonumbers(myDevice.K5Paras, 3)
        Else
            If myDevice.Identification.BeOnline Then
                myDevice.K5Paras = Nothing
                myDevice.K5Paras = New clsDeviceIC40.clsListInfonumbers
                myDevice.Init_ListInfonumbers(myDevice.K5Paras, 3)
                myDevice.K5Paras.ProjectdataLoaded = True
            End If
        End If
        myDevice.setInfoNrDataInit(1, myDevice.K5Paras)

        If myDevice.K5Paras.ProjectdataLoaded Then
            ProgBarParas.Value = 0
        End If

        ' Edit lists are created only when missing, so lists kept on myDevice from an earlier Load
        ' keep their items.
        If IsNothing(myDevice.RalravioStatEdit) Then
            myDevice.RalravioStatEdit = New clsDeviceIC40.clsListEditVisuItems
        End If
        If IsNothing(myDevice.RalravioCounterEdit) Then
            myDevice.RalravioCounterEdit = New clsDeviceIC40.clsListEditVisuItems
        End If
        If IsNothing(myDevice.MaxValueEdit) Then
            myDevice.MaxValueEdit = New clsDeviceIC40.clsListEditVisuItems
        End If
        If IsNothing(myDevice.TimeCntEdit) Then
            myDevice.TimeCntEdit = New clsDeviceIC40.clsListEditVisuItems
        End If
        ' Missing statistics info-number lists are initialised with size 0.
        If IsNothing(myDevice.K5Stat) Then
            myDevice.Init_ListInfonumbers(myDevice.K5Stat, 0)
        End If
        If IsNothing(myDevice.K5StatCounter) Then
            myDevice.Init_ListInfonumbers(myDevice.K5StatCounter, 0)
        End If
        If IsNothing(myDevice.K5MaxValue) Then
            myDevice.Init_ListInfonumbers(myDevice.K5MaxValue, 0)
        End If
        If IsNothing(myDevice.K5TimeCnt) Then
            myDevice.Init_ListInfonumbers(myDevice.K5TimeCnt, 0)
        End If

        If IsNothing(myDevice.UserStatEdit) Then
            myDevice.UserStatEdit = New clsDeviceIC40.clsListEditVisuItems
        End If
        If IsNothing(myDevice.UserCounterEdit) Then
            myDevice.UserCounterEdit = New clsDeviceIC40.clsListEditVisuItems
        End If
        If IsNothing(myDevice.UserMaxValueEdit) Then
            myDevice.UserMaxValueEdit = New clsDeviceIC40.clsListEditVisuItems
        End If
        If IsNothing(myDevice.UserTimeCntEdit) Then
            myDevice.UserTimeCntEdit = New clsDeviceIC40.clsListEditVisuItems
        End If
        If IsNothing(myDevice.K5UserStat) Then
            myDevice.Init_ListInfonumbers(myDevice.K5UserStat, 0)
        End If
        If IsNothing(myDevice.K5UserCounter) Then
            myDevice.Init_ListInfonumbers(myDevice.K5UserCounter, 0)
        End If
        If IsNothing(myDevice.K5UserMaxValue) Then
            myDevice.Init_ListInfonumbers(myDevice.K5UserMaxValue, 0)
        End If
        If IsNothing(myDevice.K5UserTimeCnt) Then
            myDevice.Init_ListInfonumbers(myDevice.K5UserTimeCnt, 0)
        End If

        ' The history list is created with its two items only when missing; an existing list keeps
        ' its items.
        If IsNothing(myDevice.K5History) Then
            myDevice.Init_ListInfonumbers(myDevice.K5History, 2)
            myDevice.K5History.InitViewItem(0, &HD82, 2, 1, 0, 0, &HFFFF, 5, 0)
            myDevice.K5History.InitViewItem(1, &HD83, 2, 1, 0, 0, &HFFFF, 5, 0)
        End If
        If IsNothing(myDevice.K5PIN) Then
            myDevice.Init_ListInfonumbers(myDevice.K5PIN, 1)
        End If
        ' Unlike the history, the PIN item is re-initialised on every Load, with 9999 as its
        ' seventh argument.
        myDevice.K5PIN.InitViewItem(0, &HC52, 2, 1, 0, 0, 9999, 4, 0)

        If IsNothing(myDevice.K5HWParas) Then
            myDevice.Init_ListInfonumbers(myDevice.K5HWParas, StreamMaxValue)
        End If
        myDevice.K5HWParas.InitViewItem(0, &HC5F, 2, 1, 0, 0, 1000, 4, 0)
        ' For combo-backed hardware parameters, the seventh argument is the combo's last index, so
        ' it follows the number of choices the form offers. For example, a combo with 3 entries
        ' gives 2. Item 9 uses a fixed 1.
        myDevice.K5HWParas.InitViewItem(1, &H11C0, 0, 1, 0, 0, CbBxHWPara2.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(2, &HEF2, 0, 1, 0, 0, CbBxHWPara3.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(3, &H115E, 0, 1, 0, 0, CbBxHWPara4.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(4, &H115F, 0, 1, 0, 0, CbBxHWPara5.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(5, &H1160, 0, 1, 0, 0, CbBxHWPara6.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(6, &H1161, 0, 1, 0, 0, CbBxHWPara7.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(7, &H1162, 0, 1, 0, 0, CbBxHWPara8.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(8, &H1163, 0, 1, 0, 0, CbBxHWPara9.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(9, &HC5E, 0, 1, 0, 0, 1, 4, 0)

        'wenn aus Inbetriebnahme kommend
        aDataRead(1) = myDevice.K5HWParas.ProjectdataLoaded
        Dim i As Integer
        ' Both lists must carry project data. VB And evaluates both sides, so K5Paras must not be
        ' Nothing here, which the block above ensures.
        Dim bDataLoaded As Boolean = myDevice.K5HWParas.ProjectdataLoaded And myDevice.K5Paras.ProjectdataLoaded
        If bDataLoaded Then
            ' Offline, the loaded project data is converted for display, the hardware parameters
            ' are shown and the progress bar is reset.
            If Not myDevice.Identification.BeOnline Then
                myDevice.ConvertLoadedData(myDevice.K5HWParas)
                myDevice.ConvertLoadedData(myDevice.K5Paras)
                myDevice.ConvertLoadedData(myDevice.K5History)
                myDevice.ConvertLoadedData(myDevice.K5PIN)
                myDevice.ConvertLoadedData(myDevice.K5Stat)
                myDevice.ConvertLoadedData(myDevice.K5UserStat)
                ShowHWParas()
                ProgBarParas.Value = 0
            Else
                ' If a setup transfer is already running, Exit Sub ends Load here. This skips the
                ' device reads, the tab removal, the aDataRead setup and the resize calls below.
                If DataRW(eStreamRW.setup) Then
                    Exit Sub
                    'wenn online und schon setup/paras gelesen
                End If
                'wenn online
                'Userstat ausser Kraft setzen
                ShowUserCounter()
                ClearUserStat("")
                'Stat ausser Kraft setzen
                ShowStatCounter()
                ClearStat()
            End If
        Else

        End If
        ' When online, parameters are cleared and re-read, the process-value request (0, 6) is
        ' sent and the hardware parameters are read. The tab handler then starts the work for
        ' whichever tab is selected.
        If myDevice.Identification.BeOnline Then
            ClearParameter()
            BtnParasRead_Click(Me, e)
            myDevice.SendMessage2Device(0, 6, myDevice.K1Typ, myDevice.K1Version)
            BtnReadHWParas_Click(Me, e)

            TC_SelectedIndexChanged(Me, e)
        End If
        iCountTimeout = 0
        ' Removes the last tab page; this happens on every Load that gets this far.
        TabMain.TabPages.Remove(TabMain.TabPages.Item(TabMain.TabPages.Count - 1))
        ProgBarParas.Visible = False
        ProgBarParas.Value = 0
        Disable_enable_buttons()

        If Not bDataLoaded Then
            For i = 0 To aDataRead.Length - 1
                aDataRead(i) = False
            Next
        Else

            If myDevice.Identification.BeOnline Then
                aDataRead(6) = myDevice.K5UserCounter.getanz > 0
                aDataRead(5) = myDevice.K5StatCounter.getanz > 0
            End If
        End If
        ' This loop runs after the branch above and sets every entry: 0 and 1 become False, all
        ' others True. TC_SelectedIndexChanged tests entries 2, 3 and 6, so with them True the
        ' statistics tab goes straight to TCStat_SelectedIndexChanged without starting a counter
        ' stream.
        For i = 0 To aDataRead.Length - 1
            If i <> 1 And i <> 0 Then
                aDataRead(i) = True
            Else
                aDataRead(i) = False
            End If
        Next
        'rescale
        TbPgLimits_Resize(sender, e)
        TbPgIO_Resize(sender, e)
        TbPgStat_Hist_Resize(sender, e)
        TbPgStat_ges_Resize(sender, e)
        TbPgUserStat__Resize(sender, e)
        ProcessValues_Resize(sender, e)
    End Sub

    Private Sub frmDeviceIC40_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
    End Sub

    ''' <summary>
    ''' Every repaint hides PanelOnline and rebuilds the title through SetFrmText.
    ''' </summary>
    Private Sub frmDeviceIC40_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        PanelOnline.Visible = False
        SetFrmText()
    End Sub
    Public Function NewPanelWidth() As Integer
        ' Half the TCStat width minus PanelOffset: a width of 800 and an offset of 10 give 390.
        NewPanelWidth = CInt(TCStat.Width / 2 - PanelOffset)
    End Function

    Public Function NewPanelHeight() As Integer
        ' A quarter of the TCStat height minus PanelOffset: a height of 600 and an offset of 10
        ' give 140.
        NewPanelHeight = CInt(TCStat.Height / 4 - PanelOffset)
    End Function

    Private Sub frmIC40_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim resizeOffset As Integer
        ' resizeOffset is taken from the current widths, so TabMain keeps its width and
        ' ProcessValues is set to that same width.
        resizeOffset = Width() - TabMain.Width
        TabMain.Width = Width() - resizeOffset
        ProcessValues.Width = Width() - resizeOffset
    End Sub

    ''' <summary>
    ''' Turns a code into display text: "A;B" becomes "A: B", and the text "unknown 0" becomes empty
    ''' so that code 0 shows nothing.
    ''' </summary>
    Private Function ECodeToerror(ByVal FCode As UShort) As String
        Dim sText As String = GetFcodeText(FCode)
        If sText.Contains(";") Then sText = sText.Replace(";", ": ")
        If sText = "unknown 0" Then sText = ""
        Return sText
    End Function

    ''' <summary>
    ''' Blanks the process-value display. It is used when the first tab is entered and when the tick
    ''' counter passes 2000 ms without data.
    ''' </summary>
    Private Sub ResetProcessvalues()
        cbBxBetriebsStatus.Text = ""
        CbbxGeraeteStatus.Text = ""
        cbBxCalibStatus.Text = ""
        TxtBxFCode.Text = ECodeToerror(0)
        txtBxtemperature.Text = ""
        TxtBxFCode.Text = ""
        txtBxWarning.Text = ""
        prgBrPosition.Value = 0
        txtBxSollPosProz.Text = ""
        txtBxIstPosProz.Text = ""
        txtBxIstPosGrd.Text = ""
        txtBxSollPosGrd.Text = ""
    End Sub
    ''' <summary>
    ''' Each tab change hides the parameter-set controls and stops TimerStatMaintanence. Offline,
    ''' the only other step is manageButton.
    ''' </summary>
    Private Sub TC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabMain.SelectedIndexChanged
        cbBxParaSet.Visible = False
        lblParaSet.Visible = False
        TimerStatMaintanence.Enabled = False
        If myDevice.Identification.BeOnline Then
            Select Case TabMain.SelectedIndex
                ' First tab: the display is reset, request (0, 6) is sent and TimerProzesswerte is
                ' started, whose ticks keep requesting. TabMain.Tag 0 marks this tab.
                Case Is = 0
                    ResetProcessvalues()
                    myDevice.SendMessage2Device(0, 6, myDevice.K1Typ, myDevice.K1Version)
                    TimerProzesswerte.Enabled = True
                    iCountTimeout = 0
                    TabMain.Tag = 0
                Case Else
                    TimerProzesswerte.Enabled = False
                    iCountTimeout = 0 '18.12.15
                    Disable_enable_buttons()
                    If Me.TabMain.SelectedIndex = 1 Then
                        TCParameter_SelectedIndexChanged(Me, e)
                    End If
                    If Me.TabMain.SelectedIndex = 2 Then
                        readResetWarningDate()
                        ' Statistics tab: a counter stream is started and TCStat disabled only
                        ' when neither entry 2 nor entry 6 has been read. If entry 2 or 3 is
                        ' missing, TimerK5 is enabled and the handler returns, skipping
                        ' TabMain.Tag = 1 and manageButton.
                        If (Not aDataRead(2) And Not aDataRead(6)) Then
                            myDevice.StartStreamCounter(&H10)
                            DataRW(eStreamRW.Stat) = False
                            TCStat.Enabled = False
                        End If
                        If Not aDataRead(2) Or Not aDataRead(3) Then
                            TimerK5.Enabled = True
                            Exit Sub
                        End If
                        TCStat_SelectedIndexChanged(Me, e)
                    End If

                    TabMain.Tag = 1
            End Select
        End If
        manageButton()
    End Sub

    Private Sub readResetWarningDate()
        ' A read is started only when DataRW(RWWarnReset) does not mark one as active. When
        ' StartReadWarnResetDate returns True, the flag is set and TimerK5 is enabled; otherwise
        ' nothing changes and the next entry to the tab tries again.
        If DataRW(RWWarnReset) Then  'nur ausführen, wenn nicht aktiv
            Exit Sub
        End If
        Dim bErr As Boolean = myDevice.StartReadWarnResetDate()
        If bErr = True Then
            DataRW(RWWarnReset) = True    'sowohl warning als auch reset gelesen
            TimerK5.Enabled = True
        End If
    End Sub
    Private Sub TimerProzesswerte_Tick(sender As Object, e As EventArgs) Handles TimerProzesswerte.Tick
        Dim out0() As Byte = {8, 1}

        ' Every tick counts toward the timeout. K1Data is copied onto the display only when the
        ' first entry of myDevice.LogData.K1Data is 1.
        iCountTimeout = iCountTimeout + 1
        If myDevice.LogData.K1Data(0) = 1 Then
            ' For device status &HF0, the combo text is looked up with RWWarnReset as the value
            ' instead of the status itself.
            If myDevice.K1Data.StatusGeraet <> &HF0S Then
                CbbxGeraeteStatus.Text = GetCbbxText(CbbxGeraeteStatus, myDevice.K1Data.StatusGeraet)
            Else
                CbbxGeraeteStatus.Text = GetCbbxText(CbbxGeraeteStatus, RWWarnReset)
            End If
            If myDevice.K1Data.StatusGeraet = &H2S Then
                pctBxManualMode.Image = My.Resources.LED_BCSoft_gruen_17
            Else
                pctBxManualMode.Image = My.Resources.LED_BCSoft_inaktiv_17
            End If
            ' Step 2 sets btnManPos.Tag and step 3 sets btnManSimIN.Tag. Other non-zero steps
            ' leave both Tags unchanged, and step 0 clears both. manageButton is called after each
            ' change.
            If myDevice.K1Data.Handbetriebsschritt <> 0 Then
                If myDevice.K1Data.Handbetriebsschritt = 2 Then
                    btnManPos.Tag = 1
                    manageButton()
                End If
                If myDevice.K1Data.Handbetriebsschritt = 3 Then
                    btnManSimIN.Tag = 1
                    manageButton()
                End If

            Else
                btnManPos.Tag = 0
                btnManSimIN.Tag = 0
                manageButton()
            End If
            If myDevice.K1Data.StatusBetrieb = &H51S Then
                pctBxNull.Image = My.Resources.LED_BCSoft_gruen_17
            Else
                pctBxNull.Image = My.Resources.LED_BCSoft_inaktiv_17
            End If
            cbBxBetriebsStatus.Text = GetCbbxText(cbBxBetriebsStatus, myDevice.K1Data.StatusBetrieb)
            cbBxCalibStatus.Text = GetCbbxText(cbBxCalibStatus, myDevice.K1Data.StatusKalibration)

            ' Calibration counts as running for operating status &H50 or calibration status 4, 5
            ' or &H21. cbBxCalibStatusTmp then turns yellow and btnCalStart.Tag becomes 1.
            If myDevice.K1Data.StatusBetrieb = &H50S Or
               myDevice.K1Data.StatusKalibration = &H4S Or
               myDevice.K1Data.StatusKalibration = &H5S Or
               myDevice.K1Data.StatusKalibration = &H21S Then
                pctBxCalibration.Image = My.Resources.LED_BCSoft_gruen_17
                cbBxCalibStatusTmp.Text = GetCbbxText(cbBxCalibStatus, myDevice.K1Data.StatusKalibration)
                cbBxCalibStatusTmp.BackColor = Color.Yellow
                changeCalibButtonState(True)
                btnCalStart.Tag = 1
                btnCalStop.Enabled = True

            Else
                pctBxCalibration.Image = My.Resources.LED_BCSoft_inaktiv_17
                lblFCode.Text = msg("Fehlercode")
                ' Yellow is never reset here: after a calibration the box stays yellow, and only
                ' btnCalStart.Tag returns to 0 on each later tick. Grey is set only if the box was
                ' never yellow.
                If cbBxCalibStatusTmp.BackColor <> Color.Yellow Then
                    cbBxCalibStatusTmp.BackColor = Color.Gray
                Else
                    btnCalStart.Tag = 0
                End If
                changeCalibButtonState(False)
                btnCalStop.Enabled = False
            End If
            txtBxWarning.Text = ECodeToerror(myDevice.K1Data.WCodeShort)
            ' A non-zero warning enables btnMaintReset, but the Select below disables it again for
            ' every code other than &HED, &HEE and &HEF. For example, code &H10 ends the tick with
            ' the button disabled.
            If myDevice.K1Data.WCodeShort <> 0 Then
                setWCode(myDevice.K1Data.WCodeShort)
                btnMaintReset.Enabled = True '18.12.2015
            End If

            Select Case myDevice.K1Data.WCodeShort
                Case Is = &HEDS
                    lblWarn21.ForeColor = Color.Red
                    lblWarn22.ForeColor = Color.Black
                    lblWarn23.ForeColor = Color.Black
                Case Is = &HEES
                    lblWarn21.ForeColor = Color.Black
                    lblWarn22.ForeColor = Color.Red
                    lblWarn23.ForeColor = Color.Black
                Case Is = &HEFS
                    lblWarn21.ForeColor = Color.Black
                    lblWarn22.ForeColor = Color.Black
                    lblWarn23.ForeColor = Color.Red
                Case Else
                    lblWarn21.ForeColor = Color.Black
                    lblWarn22.ForeColor = Color.Black
                    lblWarn23.ForeColor = Color.Black
                    btnMaintReset.Enabled = False '18.12.2015
            End Select
            ' While the operating status is &H50, the fault-code box keeps its previous text.
            If Not (myDevice.K1Data.StatusBetrieb = &H50S) Then
                If myDevice.K1Data.FCodeShort <> 0 Then
                    TxtBxFCode.Text = ECodeToerror(myDevice.K1Data.FCodeShort)
                Else
                    TxtBxFCode.Text = ""
                End If
            Else

            End If
            txtBxtemperature.Text = myDevice.K1Data.Temperature.ToString() & myDevice.TempAnz.UnitText
            ' Bits of binEingangssignal: &H20 and &H40 show the negation labels, &H1 and &H2 drive
            ' the digital-input LEDs, and &H80 selects the priority text.
            If (myDevice.K1Data.binEingangssignal And &H20) = &H0 Then
                lblNegDI1.Visible = False
            Else
                lblNegDI1.Visible = True
            End If
            If (myDevice.K1Data.binEingangssignal And &H40) = &H0 Then
                lblNegDI2.Visible = False
            Else
                lblNegDI2.Visible = True
            End If
            ' Input LEDs and manual checkboxes follow the device only when no manual step is
            ' active, so a manual step does not get its checkboxes overwritten.
            If myDevice.K1Data.Handbetriebsschritt = 0 Then
                If (myDevice.K1Data.binEingangssignal And &H1S) = &H1S Then
                    pctBxDigIN1.Image = My.Resources.LED_BCSoft_gruen_17
                    cBxManDI1.Checked = True
                Else
                    pctBxDigIN1.Image = My.Resources.LED_BCSoft_inaktiv_17
                    cBxManDI1.Checked = False
                End If
                If (myDevice.K1Data.binEingangssignal And &H2S) = &H2S Then
                    pctBxDigIN2.Image = My.Resources.LED_BCSoft_gruen_17
                    cBxManDI2.Checked = True
                Else
                    pctBxDigIN2.Image = My.Resources.LED_BCSoft_inaktiv_17
                    cBxManDI2.Checked = False
                End If
            Else

            End If
            If (myDevice.K1Data.binEingangssignal And &H80) = &H80 Then
                lblProcPrio.Text = "Priorität Analogeingang AI" '18.12.15
            Else
                lblProcPrio.Text = "Priorität Digitaleingänge" '18.12.15
            End If
            ' Output bits &H1 and &H2 drive the two output LEDs.
            If (myDevice.K1Data.binAusgangssignal And &H1S) = &H0S Then
                pctBxOut1.Image = My.Resources.LED_BCSoft_inaktiv_17
            Else
                pctBxOut1.Image = My.Resources.LED_BCSoft_gruen_17
            End If
            If (myDevice.K1Data.binAusgangssignal And &H2S) = &H0S Then
                pctBxOut2.Image = My.Resources.LED_BCSoft_inaktiv_17
            Else
                pctBxOut2.Image = My.Resources.LED_BCSoft_gruen_17
            End If

            ' The analog input is divided by 10, and xIST and xSOLL by 100: analogEingang 125
            ' shows "12.5 mA", and xIST 5000 shows "50%".
            txtBxAnaIN.Text = (myDevice.K1Data.analogEingang / 10).ToString & " mA"
            txtBxCalAnaIN.Text = txtBxAnaIN.Text
            txtBxIstPosProz.Text = (myDevice.K1Data.xIST / 100).ToString & "%"
            txtBxSollPosProz.Text = (myDevice.K1Data.xSOLL / 100).ToString & "%"
            Dim ivNewCalValue As Short
            ' This gives hundredths of a degree, since 90 / (100 / xIST) equals 0.9 × xIST, so
            ' xIST 5000 gives 4500 and shows "45°". xIST 0 makes 100 / 0 a Double infinity and the
            ' result 0. CShort needs the product within Short range, which holds up to xIST 36408.
            ivNewCalValue = CShort((180 / 2) / (100 / myDevice.K1Data.xIST))
            txtBxIstPosGrd.Text = (ivNewCalValue / 100).ToString & "°"
            ivNewCalValue = CShort((180 / 2) / (100 / myDevice.K1Data.xSOLL))
            txtBxSollPosGrd.Text = (ivNewCalValue / 100).ToString & "°"
            ' The bar takes |xIST| / 100 capped at 100, rounded by CInt: xIST -2550 gives 25.5 and
            ' then 26, while xIST 12345 gives 100.
            prgBrPosition.Value = CInt(If(Math.Abs(myDevice.K1Data.xIST / 100) < 100, Math.Abs(myDevice.K1Data.xIST) / 100, 100))
            ' On the first tab with TimerStatMaintanence off, each decoded answer sends the next
            ' request and resets the timeout count.
            If Not TimerStatMaintanence.Enabled And TabMain.SelectedIndex = 0 Then
                myDevice.SendMessage2Device(0, 6, myDevice.K1Typ, myDevice.K1Version)
                iCountTimeout = 0
            End If
        End If
        ' Triggers once the ticks since the last reset exceed 2000 ms. With a 500 ms interval, the
        ' fifth tick gives 2500, so the display is cleared and the request is re-sent.
        If (iCountTimeout * TimerProzesswerte.Interval > 2000) Then
            ResetProcessvalues()
            myDevice.SendMessage2Device(0, 6, myDevice.K1Typ, myDevice.K1Version)
            iCountTimeout = 0
        End If
        ' HBCounter is set back to 0 at 255 before IncHBCnt runs.
        If HBCounter = 255 Then HBCounter = 0          '29.01.2016
        IncHBCnt()
    End Sub

    Private Sub DisableParas()
        Dim strArr() As String = Split(Me.Text, "(", 2)
        ' Recalculates the ProcessValues layout by calling its resize handler with empty
        ' arguments.
        ProcessValues_Resize(Nothing, System.EventArgs.Empty)
    End Sub

    Private Sub SetIndex(ByRef cbbx As ComboBox, ByVal value As Short)
        ' An index beyond the list clears the selection. The assignment is skipped when the index
        ' already matches. A ComboBox accepts -1 but throws for lower values.
        If value > cbbx.Items.Count - 1 Then
            cbbx.SelectedIndex = -1
        Else
            If cbbx.SelectedIndex <> value Then
                cbbx.SelectedIndex = value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the item at index value and returns its text. Negative values clear the selection
    ''' and return "". Values past the list clear it and return the number as text; for example, 90
    ''' in the 0 to 83 operating list gives "90".
    ''' </summary>
    Private Function GetCbbxText(ByRef cbbx As ComboBox, ByVal value As Short) As String
        If value < 0 Then
            cbbx.SelectedIndex = -1
            Return ""
        End If
        If value > cbbx.Items.Count - 1 Then
            cbbx.SelectedIndex = -1
            Return value.ToString
        Else
            cbbx.SelectedIndex = value
            Return cbbx.SelectedItem.ToString
        End If
    End Function
End Class
