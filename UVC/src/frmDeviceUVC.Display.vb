Imports TalriZo
Imports TalriZo.Types

''' <summary>
''' The window's start, language, process values, device messages and the display of the read
''' lists (after the IC40 window's same-named pieces, on the UVC's controls).
''' </summary>
Partial Public Class frmDeviceUVC
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage

    ''' <summary>
    ''' Sets the translator's language first, then translates the window's own controls; the edit
    ''' lists, history, diagnosis fields, title and parameter and statistic contents are rebuilt
    ''' after that so they pick up the new texts.
    ''' </summary>
    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = 0) Implements TalriZo.iSetLanguage.SetLanguage
        Trans.CurrentLanguage = lang
        ' An empty parameter array: no extra values are passed to the translation.
        Dim myPara(-1) As Object
        Trans.SetLanguage(Me, myPara, lang)

        ' Reloads the display text of every edit item in the new language.
        RetextEdits(myDevice.RalravioStatEdit, AddressOf GetFcodeText)
        ' The statistic lists use the fault-code lookup, so info number 3207 is shown with the
        ' text stored for code 7.
        RetextEdits(myDevice.UserStatEdit, AddressOf GetFcodeText)
        RetextEdits(myDevice.UserCounterEdit, AddressOf GetCounterText)
        RetextEdits(myDevice.RalravioCounterEdit, AddressOf GetCounterText)
        RetextEdits(myDevice.UserMaxValueEdit, AddressOf GetMaxValueText)
        RetextEdits(myDevice.MaxValueEdit, AddressOf GetMaxValueText)
        RetextEdits(myDevice.UserTimeCntEdit, AddressOf GetTimeCntText)
        RetextEdits(myDevice.TimeCntEdit, AddressOf GetTimeCntText)

        ' The diagnosis lists and code fields are cleared rather than translated; they fill again
        ' on the next read.
        Show_Detailed_History()
        LstBxErrorInputs1.Items.Clear()
        LstBxErrorInputs2.Items.Clear()
        TxtBxDiagErrorcode1.Text = ""
        TxtBxDiagErrorcode2.Text = ""
        TxtBxDiagStep.Text = ""
        SetFrmText()
        SetParaContent()
        SetStatContent()
    End Sub

    ''' <summary>
    ''' Load calls SetLanguage before it creates the edit lists, so a list that is still Nothing is
    ''' skipped. Each present item gets the text that GetText returns for its info number.
    ''' </summary>
    Private Sub RetextEdits(ByVal aList As clsDeviceUVC.clsListEditVisuItems, ByVal GetText As Func(Of UShort, String))
        If IsNothing(aList) Then Exit Sub
        For ix As Integer = 0 To aList.GetAnz() - 1
            If Not IsNothing(aList.EditVisuItems(ix)) Then
                aList.SetIndexText(ix, GetText(aList.EditVisuItems(ix).Infonumber))
            End If
        Next
    End Sub

    Private Sub frmDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' DataRW and aDataRead get RWOutputStat + 1 entries. DataRW must exist before any
        ' tab-change handler runs, which returns early while it is Nothing.
        ReDim DataRW(RWOutputStat)
        ReDim aDataRead(RWOutputStat)
        ' Mono shrinks an AutoSize (GrowAndShrink) form with a docked tab control below its
        ' MinimumSize; the window keeps its designed size instead.
        AutoSize = False
        ' Only when either side is below the minimum: the width is raised to MinimumSize.Width and
        ' the height to at least 700.
        If Width < MinimumSize.Width Or Height < MinimumSize.Height Then Size = New Size(Math.Max(Width, MinimumSize.Width), Math.Max(Height, 700))
        ' Runs before FrmTextOrg is stored, so the saved title is already the translated one.
        SetLanguage(Trans.CurrentLanguage)
        FrmTextOrg = Text
        GetFW()
        ' Appends "()" when the title has no "(" at all.
        If Me.Text.IndexOf("(") < 0 Then
            Me.Text = Me.Text & "()"
        End If
        ' From here on, device messages reach ReceiveMyMessage.
        AddHandler myDevice.SendMyMessage, AddressOf ReceiveMyMessage

        myDevice.InitUVCLists()
        ' Clearing DataValid keeps the first timer tick from showing an old K1 telegram.
        myDevice.K1Data.DataValid = False
        ResetProcessvalues()

        ' The one customer parameter: the shut-off threshold 4366 in hundredths of a percent.
        If IsNothing(myDevice.K5Paras) Then myDevice.Init_ListInfonumbers(myDevice.K5Paras, 1, clsDeviceUVC.Listtag.Paras)
        ' The view item is set on every load, including when the list already exists from a loaded
        ' project.
        myDevice.K5Paras.InitViewItem(0, 4366, 2, 1, 0, 2000, 8000, 4, 0)
        If myDevice.K5Paras.ProjectdataLoaded Then ProgBarParas.Value = 0

        ' Each edit list and info-number list is created only when missing, so lists that survive
        ' a reopened window keep their items.
        If IsNothing(myDevice.RalravioStatEdit) Then myDevice.RalravioStatEdit = New clsDeviceUVC.clsListEditVisuItems
        If IsNothing(myDevice.RalravioCounterEdit) Then myDevice.RalravioCounterEdit = New clsDeviceUVC.clsListEditVisuItems
        If IsNothing(myDevice.MaxValueEdit) Then myDevice.MaxValueEdit = New clsDeviceUVC.clsListEditVisuItems
        If IsNothing(myDevice.TimeCntEdit) Then myDevice.TimeCntEdit = New clsDeviceUVC.clsListEditVisuItems
        If IsNothing(myDevice.K5Stat) Then myDevice.Init_ListInfonumbers(myDevice.K5Stat, 0, clsDeviceUVC.Listtag.Stat)
        If IsNothing(myDevice.K5StatCounter) Then myDevice.Init_ListInfonumbers(myDevice.K5StatCounter, 0, clsDeviceUVC.Listtag.StatCounter)

        If IsNothing(myDevice.UserStatEdit) Then myDevice.UserStatEdit = New clsDeviceUVC.clsListEditVisuItems
        If IsNothing(myDevice.UserCounterEdit) Then myDevice.UserCounterEdit = New clsDeviceUVC.clsListEditVisuItems
        If IsNothing(myDevice.UserMaxValueEdit) Then myDevice.UserMaxValueEdit = New clsDeviceUVC.clsListEditVisuItems
        If IsNothing(myDevice.UserTimeCntEdit) Then myDevice.UserTimeCntEdit = New clsDeviceUVC.clsListEditVisuItems
        If IsNothing(myDevice.K5UserStat) Then myDevice.Init_ListInfonumbers(myDevice.K5UserStat, 0, clsDeviceUVC.Listtag.UserStat)
        If IsNothing(myDevice.K5UserCounter) Then myDevice.Init_ListInfonumbers(myDevice.K5UserCounter, 0, clsDeviceUVC.Listtag.UserCounter)

        ' History: operating seconds, low word 4370 and high word 4371.
        If IsNothing(myDevice.K5History) Then myDevice.Init_ListInfonumbers(myDevice.K5History, 2, clsDeviceUVC.Listtag.History)
        myDevice.K5History.InitViewItem(0, 4370, 2, 1, 0, 0, &HFFFF, 5, 0)
        myDevice.K5History.InitViewItem(1, 4371, 2, 1, 0, 0, &HFFFF, 5, 0)
        If IsNothing(myDevice.K5PIN) Then myDevice.Init_ListInfonumbers(myDevice.K5PIN, 1, clsDeviceUVC.Listtag.PIN)
        ' The PIN item is set up here with an upper bound of 9999.
        myDevice.K5PIN.InitViewItem(0, &HC52, 2, 1, 0, 0, 9999, 4, 0)

        If IsNothing(myDevice.K5HWParas) Then myDevice.Init_ListInfonumbers(myDevice.K5HWParas, 7, clsDeviceUVC.Listtag.HWParas)
        myDevice.K5HWParas.InitViewItem(0, 3167, 2, 1, 0, 0, 1000, 4, 0)
        ' For the combo-box parameters, the upper bound is the last index of the matching combo
        ' box, so a read value can always be selected.
        myDevice.K5HWParas.InitViewItem(1, 4544, 0, 1, 0, 0, CbBxHWPara2.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(2, 3826, 0, 1, 0, 0, CbBxHWPara3.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(3, 4446, 0, 1, 0, 0, CbBxHWPara4.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(4, 4447, 0, 1, 0, 0, CbBxHWPara5.Items.Count() - 1, 4, 0)
        myDevice.K5HWParas.InitViewItem(5, 4448, 0, 1, 0, 0, CbBxHWPara6.Items.Count() - 1, 4, 0)
        ' The last hardware item is a flag (0 or 1), shown by a check box.
        myDevice.K5HWParas.InitViewItem(6, 4449, 0, 1, 0, 0, 1, 4, 0)

        ' The hardware page counts as read only when project data for it is loaded.
        aDataRead(1) = myDevice.K5HWParas.ProjectdataLoaded
        ' Offline with project data, the loaded values are converted and shown. The hardware
        ' string is built first, and only when hardware data is loaded too.
        If myDevice.K5Paras.ProjectdataLoaded And Not myDevice.Identification.BeOnline Then
            If myDevice.K5HWParas.ProjectdataLoaded Then myDevice.ConvertLoadedData(myDevice.K5HWParas) : ShowHWParas()
            myDevice.ConvertLoadedData(myDevice.K5Paras)
            ShowParas(myDevice.K5Paras, True)
        End If
        ' Online, the parameter fields are cleared, both parameter sets are requested, and the tab
        ' handler is run once as if the current tab had just been chosen.
        If myDevice.Identification.BeOnline Then
            ClearParameter()
            BtnParasRead_Click(Me, e)
            BtnReadHWParas_Click(Me, e)
            TC_SelectedIndexChanged(Me, e)
        End If
        iCountTimeout = 0
        ProgBarParas.Visible = False
        ProgBarParas.Value = 0
        ' Done after the progress bar is reset, so the buttons reflect the DataRW flags after the
        ' reads above were started.
        Disable_enable_buttons()
        ' As in the BCU560 window, every page but the hardware page (1) counts as read: choosing a
        ' page starts no read (offline its request is never answered); the Read buttons read.
        For i As Integer = 0 To aDataRead.Length - 1
            If i <> 1 Then aDataRead(i) = True
        Next
        ' The resize handlers are called once so the pages are laid out before the window is first
        ' shown.
        TbPgStat_Hist_Resize(sender, e)
        TbPgStat_ges_Resize(sender, e)
        TbPgUserStat__Resize(sender, e)
        ProcessValues_Resize(sender, e)
    End Sub

    Private Sub frmUVC_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim resizeOffset As Integer
        ' The offset is taken from the current widths, so ProcessValues ends up as wide as TC.
        resizeOffset = Width() - TC.Width
        TC.Width = Width() - resizeOffset
        ProcessValues.Width = Width() - resizeOffset
    End Sub

    ''' <summary>
    ''' Leaving the first tab stops process polling; returning to it blanks the display and sends a
    ''' fresh K1 request before the timer restarts. Other tabs make their first read.
    ''' </summary>
    Private Sub TC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TC.SelectedIndexChanged
        ' DataRW is only allocated in Load; events raised before that are ignored.
        If IsNothing(DataRW) Then Exit Sub
        ' Offline the parameter tools (validate, defaults) are shown as the parameter tab's own
        ' handler shows them, without its first read.
        If Not myDevice.Identification.BeOnline And TC.SelectedIndex = 1 Then
            ' The tools group is hidden only on the extras page.
            GrpBxParaTool.Visible = (TCParameter.SelectedTab.Name <> TbPgExtras.Name)
        End If
        If myDevice.Identification.BeOnline Then
            Select Case TC.SelectedIndex
                ' Tab 0 restarts polling. The display is blanked, one K1 request is sent, and the
                ' timeout count starts from zero.
                Case Is = 0
                    ResetProcessvalues()
                    RequestK1()
                    TimerProzesswerte.Enabled = True
                    iCountTimeout = 0
                Case Else
                    ' Every other tab stops polling, so K1 requests do not compete with the reads
                    ' of that tab.
                    TimerProzesswerte.Enabled = False
                    iCountTimeout = 0
                    Disable_enable_buttons()
                    If TC.SelectedIndex = 1 Then
                        TCParameter_SelectedIndexChanged(Me, e)
                    End If
                    If TC.SelectedIndex = 2 Then
                        ' The user counter list is streamed on the first visit, as the overall
                        ' one is on its tab's first visit.
                        If Not aDataRead(2) And Not myDevice.GetK9_Counter_Stream_Status(CounterStatus.K9_CustomCounter_Release) Then
                            myDevice.StartStreamCounter(CounterStatus.K9_CustomCounter_Release)
                        End If
                        TCStat_SelectedIndexChanged(Me, e)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>Asks for one K1 telegram (pair 1); the answer arrives in DataExchangeResult.</summary>
    Private Sub RequestK1()
        ' DataValid goes false before each request, so the timer shows only a telegram that
        ' arrived after it.
        myDevice.K1Data.DataValid = False
        ' The payload bytes {5, 1} are sent as they stand.
        myDevice.myDataInterface.DataExchangeRequest(myDevice, clsDeviceUVC.MyComands.kANSTEUERN_PARAMETER, New Byte() {5, 1})
    End Sub

    Private Sub TimerProzesswerte_Tick(sender As Object, e As EventArgs) Handles TimerProzesswerte.Tick
        ' Counts ticks since the last valid telegram.
        iCountTimeout = iCountTimeout + 1
        ' A valid telegram is shown, and the next request is sent at once, so exactly one request
        ' is outstanding at a time.
        If myDevice.K1Data.DataValid Then
            iCountTimeout = 0
            With myDevice.K1Data
                ' The device status is 1-based: status 1 selects item 0, and status 0 gives an
                ' empty text through GetCbbxText.
                CbbxGeraeteStatus.Text = GetCbbxText(CbbxGeraeteStatus, CInt(.StatusGeraet) - 1)
                cbBxBetriebsStatus.Text = GetCbbxText(cbBxBetriebsStatus, .StatusBetrieb)
                TxtBxFCode.Text = ECodeToerror(.FCode)
                ' The signal is divided by 10 and capped at the bar's maximum: 455 gives 45, and a
                ' value past the maximum pins the bar full.
                pgbFlameIntense.Value = Math.Min(.UV_Signal \ 10, pgbFlameIntense.Maximum)
                ' Output bits: bit 0 flame, bit 1 operation, bit 2 fault.
                PicBxFlame2.Visible = (.Outputs And 1) > 0
                PicBxBetrieb2.Visible = (.Outputs And 2) > 0
                PicBxStoerung2.Visible = (.Outputs And 4) > 0
            End With
            RequestK1()
        ElseIf iCountTimeout > 10 Then
            ' No answer for ten ticks: blank the values and ask again.
            ResetProcessvalues()
            iCountTimeout = 0
            RequestK1()
        End If
    End Sub

    ''' <summary>
    ''' Negative values give "". Values beyond the list are shown as their number, so an unknown
    ''' status stays visible.
    ''' </summary>
    Private Function GetCbbxText(ByVal cbbx As ComboBox, ByVal value As Integer) As String
        If value < 0 Then Return ""
        If value > cbbx.Items.Count - 1 Then Return value.ToString
        Return cbbx.Items(value).ToString
    End Function

    ''' <summary>
    ''' A value past the last item clears the selection. Otherwise the index is assigned only when
    ''' it differs from the current one.
    ''' </summary>
    Private Sub SetIndex(ByRef cbbx As ComboBox, ByVal value As Short)
        If value > cbbx.Items.Count - 1 Then
            cbbx.SelectedIndex = -1
        Else
            If cbbx.SelectedIndex <> value Then
                cbbx.SelectedIndex = value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties every process value display; used before polling starts and after a timeout.
    ''' </summary>
    Private Sub ResetProcessvalues()
        cbBxBetriebsStatus.Text = ""
        CbbxGeraeteStatus.Text = ""
        TxtBxFCode.Text = ""
        pgbFlameIntense.Value = 0
        PicBxFlame2.Visible = False
        PicBxBetrieb2.Visible = False
        PicBxStoerung2.Visible = False
    End Sub

    ''' <summary>
    ''' Moves the threshold marks over the flame bar: red (A) at the shut-off threshold (4366,
    ''' hundredths of a percent), green (B) at the power-on threshold 10 % above it.
    ''' </summary>
    Private Sub posHysterese()
        ' get4366value is in hundredths of a percent. For example, 2500 gives Off = 25.0, and POn
        ' = 35.0.
        Dim Off As Double = get4366value / 100.0
        ' A value of zero (nothing read) or above 100 % hides both marks and the text.
        If Off <= 0 Or Off > 100 Then
            PictureBoxDrawHystA.Visible = False
            PictureBoxDrawHystB.Visible = False
            txtAbschalter.Text = ""
            Exit Sub
        End If
        ' POn is capped at 100 %, so a shut-off of 95 % puts mark B at the bar's right end.
        Dim POn As Double = Math.Min(Off + 10.0, 100.0)
        PictureBoxDrawHystA.Visible = True
        PictureBoxDrawHystB.Visible = True
        ' With a bar 200 pixels wide and Off = 25, mark A sits 50 pixels from the bar's left edge,
        ' and mark B (35 %) sits 70 pixels from it.
        PictureBoxDrawHystA.Location = New Point(pgbFlameIntense.Left + CInt(pgbFlameIntense.Width * Off / 100.0), pgbFlameIntense.Top)
        PictureBoxDrawHystB.Location = New Point(pgbFlameIntense.Left + CInt(pgbFlameIntense.Width * POn / 100.0), pgbFlameIntense.Top)
        txtAbschalter.Text = Off.ToString & " %"
    End Sub

    Private Sub ReceiveMyMessage(ByVal sender As Object, ByVal e As messageEventArgs)
        Select Case e.wMessage
            ' A new device identity or name only changes the title.
            Case clsDeviceUVC.MyMessages.SHOWBCUDATA
                SetFrmText()
            Case clsDeviceUVC.MyMessages.UPDATEEDITDATA
                Disable_enable_buttons()
            Case clsDeviceUVC.MyMessages.IDENTIFICATION_OK
                Disable_enable_buttons()
                ' After identification online, the hardware parameters are read if they are still
                ' unread. K1 polling starts only on tab 0 and while the service timer is off.
                If myDevice.Identification.BeOnline Then
                    If Not aDataRead(1) Then
                        BtnReadHWParas_Click(Me, EventArgs.Empty)
                    End If
                    If Not TimerServices.Enabled And TC.SelectedIndex = 0 Then
                        ResetProcessvalues()
                        RequestK1()
                        TimerProzesswerte.Enabled = True
                        iCountTimeout = 0
                    End If
                Else
                    ' Once identification reports the device offline, polling stops.
                    TimerProzesswerte.Enabled = False
                End If
            ' Any other message refreshes the buttons and hides the online panel.
            Case Else
                Disable_enable_buttons()
                PanelOnline.Visible = False
        End Select
    End Sub

    Private Sub Disable_enable_buttons()
        Dim bEnabled As Boolean
        ' Write and reset buttons need a user role above normal.
        Dim bWrite As Boolean = myDevice.CurrentUserRole > userrole.normal

        ' Device actions need the device online and the service timer off.
        bEnabled = (myDevice.Identification.BeOnline And Not TimerServices.Enabled)

        ' A set DataRW entry marks an operation in progress, so its buttons stay disabled until
        ' the flag clears.
        BtnParasRead.Enabled = bEnabled And Not DataRW(RWParas)
        BtnParasWrite.Enabled = bEnabled And Not DataRW(RWParas) And bWrite
        ' Loading depends only on project data being present, not on the connection.
        BtnLoad.Enabled = myDevice.K5Paras.ProjectdataLoaded
        BtnChangePIN.Enabled = bEnabled And Not DataRW(RWPIN) And bWrite
        BtnReadHWParas.Enabled = bEnabled And Not DataRW(RWHWParas)

        BtnReadHistorie.Enabled = bEnabled And Not DataRW(RWHist)
        BtnResetHistorie.Enabled = bEnabled And Not DataRW(RWHist) And bWrite

        ' The statistic buttons are also blocked while their counter stream runs.
        BtnReadUserStat.Enabled = bEnabled And Not DataRW(RWUserStat) And Not DataRW(StreamCustomCounter)
        BtnResetUserStat.Enabled = bEnabled And Not DataRW(RWUserStat) And Not DataRW(StreamCustomCounter) And bWrite

        BtnReadStat.Enabled = bEnabled And Not DataRW(RWStat) And Not DataRW(StreamRalravioCounter)
        btnResetStat.Enabled = bEnabled And Not DataRW(RWStat) And Not DataRW(StreamRalravioCounter) And bWrite
        btnUpdate.Enabled = bEnabled And Not DataRW(RWOutputStat)
        ' The logger button is enabled only when no logger window is open; an open logger updates
        ' its own buttons instead.
        btnK1Logger.Enabled = IsNothing(frmK1Logger) OrElse frmK1Logger.IsDisposed
        If Not IsNothing(frmK1Logger) AndAlso Not frmK1Logger.IsDisposed Then frmK1Logger.Disable_enable_buttons()
    End Sub

    Private Sub GetFW()
        ' FwStr and iFW are shared with SetFrmText and ShowHWParas, which call this before using
        ' them.
        FwStr = myDevice.Identification.FWString
        ' FWString "KS01AA071A": characters 2-3 ("01") are the firmware version.
        If IsNothing(FwStr) OrElse FwStr.Length < 10 Then
            FwStr = "Fw-??"
            iFW = 0
            Exit Sub
        End If
        ' First the two leading characters are removed, then the six after the next two.
        ' "KS01AA071A" becomes "01AA071A" and then "01", so iFW = 1 and FwStr = "Fw-01".
        FwStr = FwStr.Remove(0, 2)
        FwStr = FwStr.Remove(2, 6)
        ' A part that is not a number gives iFW = 0, while the text stays in FwStr.
        If Not Integer.TryParse(FwStr, iFW) Then iFW = 0
        FwStr = "Fw-" & FwStr
    End Sub

    Private Sub SetFrmText()
        Dim AnzeigeName As String = myDevice.Identification.Anzeigename()
        GetFW()
        Dim FrmName As String = " "
        If Not IsNothing(AnzeigeName) Then
            ' The display name is copied up to its first NUL character, so padding after it is
            ' dropped.
            For i As Integer = 0 To (AnzeigeName.Length - 1)
                If AnzeigeName(i) <> ChrW(0) Then
                    FrmName &= AnzeigeName(i)
                Else
                    Exit For
                End If
            Next
        End If
        FrmName &= " "
        ' The title is vId, the name padded with spaces, and "(UVC Fw-xx)"; the name box gets the
        ' name without the padding.
        Text = vId & FrmName & "(UVC " & FwStr & ")"
        txtBxDeviceName.Text = FrmName.Trim
    End Sub

    ''' <summary>
    ''' Arranges the edits of a list in columns inside aGroupBox.
    ''' </summary>
    Private Sub ArrangeEdits(ByRef ListEditVisuItems As clsDeviceUVC.clsListEditVisuItems, ByRef aGroupBox As Object, Optional ByVal top As Integer = 0)
        Dim column As UInt16
        Dim row As Integer
        Dim Left As Integer
        Dim LeftDistance As Integer = 5
        Dim LabelLeft As Integer
        Dim i As Integer
        Dim EditHeight As UInt16 = 19
        Dim GrpBxAnzRows As Short

        ' The explicit AutoScrollPosition reset in the Try block matters only for containers that
        ' scroll. For a GroupBox, which has no such property, the late-bound set throws and is
        ' ignored.
        If IsNothing(ListEditVisuItems) Then Exit Sub
        Try
            ' Scrolling back to the origin makes the Top values below absolute within a Panel.
            aGroupBox.AutoScrollPosition = Point.Empty
        Catch ex As Exception
        End Try

        ' The row count is rounded on assignment to Short. A height of 200 gives 185 / 19 - 1 =
        ' 8.74, which rounds to 9, so each column holds rows 0 to 9.
        GrpBxAnzRows = (aGroupBox.Height - 15) / EditHeight - 1
        column = 0
        row = 0
        For i = 0 To ListEditVisuItems.GetAnz - 1
            If Not IsNothing(ListEditVisuItems.EditVisuItems(i)) Then
                ' Items without a text are skipped and take no row.
                If (ListEditVisuItems.EditVisuItems(i).Text <> "") Then
                    ' Each column is 275 pixels wide: a 50-pixel edit, a 5-pixel gap and a
                    ' 220-pixel label.
                    Left = LeftDistance + column * (50 + LeftDistance + 220)
                    With ListEditVisuItems.EditVisuItems(i)
                        .Edit.Parent = aGroupBox
                        ' The label sits one pixel lower than its edit. With top = -13, the first
                        ' row's edit lands at 1 and its label at 2.
                        .Edit.Top = row * EditHeight + (top + 14)
                        .Edit.Left = Left
                        .Edit.Width = 50
                        .Edit.Height = EditHeight
                        .Edit.BackColor = SystemColors.Control
                        .Edit.TabStop = False
                        .Edit.ReadOnly = True
                        LabelLeft = Left + 50 + LeftDistance
                        .Label.Parent = aGroupBox
                        .Label.Top = row * EditHeight + (top + 15)
                        .Label.Left = LabelLeft
                        .Label.Height = EditHeight
                        .Label.Width = 220
                        .Label.Text = .Text
                    End With
                    ' When a column is full, the next item starts a new column at row 0.
                    row += 1
                    If (row > GrpBxAnzRows) Then
                        column += 1
                        row = 0
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the customer parameters; the UVC has one, the shut-off threshold 4366.
    ''' </summary>
    Private Sub ShowParas(myList As clsDeviceUVC.clsListInfonumbers, withDynamic As Boolean)
        Dim numRead As Integer
        ' numRead counts the valid items and drives the progress bar below.
        For Ind As Integer = 0 To myList.ViewItemInfonumber.Length - 1
            If myList.ViewItemInfonumber(Ind).DataValid Then
                numRead += 1
                Select Case myList.ViewItemInfonumber(Ind).InfoNumber
                    Case 4366
                        ' get4366value is kept for posHysterese.
                        get4366value = CUShort(myList.ViewItemInfonumber(Ind).Userdata)
                        ' The combo box lists whole percents. For example, 2550 selects "25%"; a
                        ' value with no matching entry clears the selection.
                        cbbxP4366.SelectedIndex = cbbxP4366.FindStringExact((get4366value \ 100).ToString & "%")
                        posHysterese()
                End Select
            End If
        Next
        ' The bar shows while fewer items are valid than its maximum. It holds the count only when
        ' at least one item is valid.
        ProgBarParas.Visible = numRead < ProgBarParas.Maximum
        If (numRead < ProgBarParas.Maximum) And (numRead > 0) Then
            ProgBarParas.Value = numRead
        Else
            ProgBarParas.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Builds the hardware type string in HWParasStr from the hardware parameters.
    ''' </summary>
    Private Sub ShowHWParas()
        Dim numRead As Integer
        Dim Zeichenliste() As String
        ' The string is rebuilt from "UVC" on each call, and the parts are appended in list order.
        HWParasStr = "UVC"
        For Ind As Integer = 0 To myDevice.K5HWParas.ViewItemInfonumber.Length - 1
            If myDevice.K5HWParas.ViewItemInfonumber(Ind).DataValid Then
                numRead += 1
                ' Each value is converted to Short before it is used as a number or an index.
                Dim value As Short = CShort(myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata)
                Select Case myDevice.K5HWParas.ViewItemInfonumber(Ind).InfoNumber
                    Case 3167
                        ' The firmware part comes right after the first hardware value, for
                        ' example "UVC 250 Fw-01 ".
                        GetFW()
                        TxtBxHWPara1.Text = value.ToString
                        HWParasStr &= value.ToString & " " & FwStr & " "
                    Case 4544
                        SetIndex(CbBxHWPara2, value)
                        ' Only the text before the first ":" of the selected entry is used. The
                        ' "ohne" and "None" entries and an empty selection add nothing.
                        Zeichenliste = Split(CbBxHWPara2.Text, ":", 2)
                        If Zeichenliste(0) <> "ohne" And Zeichenliste(0) <> "None" And Zeichenliste(0) <> "" Then HWParasStr &= Zeichenliste(0) & " "
                    Case 3826
                        SetIndex(CbBxHWPara3, value)
                        HWParasStr &= Split(CbBxHWPara3.Text, ":", 2)(0) & " "
                    Case 4446
                        SetIndex(CbBxHWPara4, value)
                        HWParasStr &= Split(CbBxHWPara4.Text, ":", 2)(0) & " "
                    Case 4447
                        SetIndex(CbBxHWPara5, value)
                        HWParasStr &= Split(CbBxHWPara5.Text, ":", 2)(0) & " "
                    Case 4448
                        SetIndex(CbBxHWPara6, value)
                        HWParasStr &= Split(CbBxHWPara6.Text, ":", 2)(0) & " "
                    Case 4449
                        ' The flag only sets the check box and adds nothing to the string.
                        ChkBxHWPara7.Checked = value <> 0
                End Select
            End If
        Next
        LblHWParasStr.Text = HWParasStr.Trim
        ' The trimmed string is also stored in the device identification, so it is not kept only
        ' in the label.
        myDevice.Identification.HWConfigStr = HWParasStr.Trim
        ProgBarParas.Visible = numRead < ProgBarParas.Maximum
        If (numRead < ProgBarParas.Maximum) And (numRead > 0) Then
            ProgBarParas.Value = numRead
        Else
            ProgBarParas.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Text lookups in the window's text lists ("number;text"); the number is matched up to
    ''' its ";".
    ''' </summary>
    Private Function GetListText(ByVal cbbx As ComboBox, ByVal iInfoNr As UShort) As String
        ' Info number 0 has no entry and gives "No Text 0".
        If iInfoNr = 0US Then Return "No Text 0"
        For Ind As Integer = 0 To cbbx.Items.Count - 1
            Dim tmpStr As String = CStr(cbbx.Items(Ind))
            ' Matching includes the ";", so 1 does not match an entry starting "12;". The text
            ' after the first ";" is returned, for example "12;Starts" gives "Starts".
            If tmpStr.StartsWith(iInfoNr.ToString & ";") Then
                Return tmpStr.Remove(0, tmpStr.IndexOf(";") + 1)
            End If
        Next
        Return "No Text " & iInfoNr.ToString
    End Function

    Public Function GetMaxValueText(iInfoNr As UShort) As String
        Return GetListText(CbBxMaxValue, iInfoNr)
    End Function

    Public Function GetTimeCntText(iInfoNr As UShort) As String
        Return GetListText(CbBxUserTimeCnt, iInfoNr)
    End Function

    Public Function GetCounterText(iInfoNr As UShort) As String
        Return GetListText(CbBxCounterTexts, iInfoNr)
    End Function

    ''' <summary>
    ''' Statistic info numbers 3200+n / 3500+n and fault codes n look up "n;code;text".
    ''' </summary>
    Public Function GetFcodeText(iInfoNr As UShort) As String
        ' Code 0 gives "unknown 0", which ECodeToerror turns into an empty field.
        If iInfoNr = 0US Then Return "unknown 0"
        ' Offsets are removed in turn: 3512 becomes 12, 3207 becomes 7, and 6800 becomes 3300 and
        ' then 100.
        If iInfoNr >= 3500US Then iInfoNr -= 3500US
        If iInfoNr >= 3200US Then iInfoNr -= 3200US
        For Ind As Integer = 0 To CbBxFcodesTexts.Items.Count - 1
            Dim tmpStr As String = CStr(CbBxFcodesTexts.Items(Ind))
            If tmpStr.StartsWith(iInfoNr.ToString & ";") Then
                ' Only the number is cut off, so the result still holds "code;text".
                Return tmpStr.Remove(0, tmpStr.IndexOf(";") + 1)
            End If
        Next
        Return "unknown " & iInfoNr.ToString
    End Function

    Private Function ECodeToerror(ByVal FCode As UShort) As String
        Dim sText As String = GetFcodeText(FCode)
        ' Turns the remaining "code;text" into "code: text" for the fault field.
        If sText.Contains(";") Then sText = sText.Replace(";", ": ")
        If sText = "unknown 0" Then sText = ""
        Return sText
    End Function

    Private Sub ShowListInEdits(ByVal aList As clsDeviceUVC.clsListInfonumbers, ByVal aEdit As clsDeviceUVC.clsListEditVisuItems, ByVal GetText As Func(Of UShort, String), ByVal aBox As Object, ByVal top As Integer)
        ' Items are added on first sight with their lookup text, so later reads only update the
        ' values.
        For Ind As Integer = 0 To aList.ViewItemInfonumber.Length - 1
            If aList.ViewItemInfonumber(Ind).DataValid Then
                Dim myInd As UShort = aList.ViewItemInfonumber(Ind).InfoNumber
                If Not aEdit.ItemAvail(myInd) Then aEdit.AddItem(myInd, GetText(myInd))
                aEdit.SetEdit(myInd, aList.ViewItemInfonumber(Ind).Userdata)
                ' Layout runs only when the list's last entry is valid, so one that ends in an
                ' invalid entry does not rearrange its edits.
                If Ind = aList.ViewItemInfonumber.Length - 1 Then ArrangeEdits(aEdit, aBox, top)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 32-bit values: the odd info number is the high word of the one before it; times
    ''' (seconds) are shown in Unit = 3600 (hours).
    ''' </summary>
    Private Sub ShowHighWords(ByVal aList As clsDeviceUVC.clsListInfonumbers, ByVal aEdit As clsDeviceUVC.clsListEditVisuItems, Optional ByVal Unit As Double = 1)
        ' And binds tighter than Or. An entry is taken as a high word when the number before it
        ' has an edit and this one has none, or when this one's edit has an empty text.
        For Ind As Integer = 0 To aList.ViewItemInfonumber.Length - 1
            If aList.ViewItemInfonumber(Ind).DataValid Then
                Dim myInd As UShort = aList.ViewItemInfonumber(Ind).InfoNumber
                If aEdit.ItemAvail(CUShort(myInd - 1)) And Not aEdit.ItemAvail(myInd) Or (aEdit.ItemAvail(myInd) AndAlso aEdit.GetIndexText(aEdit.GetItemNdx(myInd)) = "") Then
                    ' Low word plus 65536 times the high word, divided by Unit and rounded. For
                    ' example, low 7200 and high 1 give 72736 / 3600 = 20.2, shown as 20 hours.
                    aEdit.SetEdit(CUShort(myInd - 1), Math.Round((aList.GetValue(CUShort(myInd - 1)) + 65536.0 * aList.ViewItemInfonumber(Ind).Userdata) / Unit))
                End If
            End If
        Next
    End Sub

    Private Sub ShowUserStat()
        ' The -13 offset moves the first row near the top of the panel.
        ShowListInEdits(myDevice.K5UserStat, myDevice.UserStatEdit, AddressOf GetFcodeText, PanelUserErrors1, -13)
    End Sub

    Private Sub ShowStat()
        ShowListInEdits(myDevice.K5Stat, myDevice.RalravioStatEdit, AddressOf GetFcodeText, PanelErrors1, -13)
    End Sub

    Private Sub showUserMaxValue()
        ' The maximum values are only shown; no high word is combined.
        ShowListInEdits(myDevice.K5UserMaxValue, myDevice.UserMaxValueEdit, AddressOf GetMaxValueText, GrpBxUserMaxValue, 0)
    End Sub

    Private Sub ShowMaxValue()
        ShowListInEdits(myDevice.K5MaxValue, myDevice.MaxValueEdit, AddressOf GetMaxValueText, GrpBxMaxValue, 0)
    End Sub

    Private Sub ShowUserTimeCnt()
        ShowListInEdits(myDevice.K5UserTimeCnt, myDevice.UserTimeCntEdit, AddressOf GetTimeCntText, GrpBxUserTimeCnt, 0)
        ' The low words are shown first, then replaced by the combined value in hours.
        ShowHighWords(myDevice.K5UserTimeCnt, myDevice.UserTimeCntEdit, 3600)
    End Sub

    Private Sub ShowTimeCnt()
        ShowListInEdits(myDevice.K5TimeCnt, myDevice.TimeCntEdit, AddressOf GetTimeCntText, GrpBxTimeCnt, 0)
        ShowHighWords(myDevice.K5TimeCnt, myDevice.TimeCntEdit, 3600)
    End Sub

    Private Sub ShowUserCounter()
        ' Counters have no lookup or layout step here; only edits that already exist get their
        ' combined values.
        ShowHighWords(myDevice.K5UserCounter, myDevice.UserCounterEdit)
    End Sub

    Private Sub ShowStatCounter()
        ShowHighWords(myDevice.K5StatCounter, myDevice.RalravioCounterEdit)
    End Sub

End Class
