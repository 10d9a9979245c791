' Lays out and updates a device form: it places read-only value boxes with their labels into group
' boxes in columns, and reacts to numbered messages by refreshing the title, the enabled buttons,
' the temperature fields or by starting a process-value read. State shared across the methods
' includes myDevice, the DataRW busy flags, TempAnzMerker and iFW. SetFrmText calls GetFW, which
' sets the iFW that Disable_enable_buttons reads to show the diagnosis buttons. In the
' temperature-unit message, the fields are converted before TempAnzMerker takes the new unit.
Imports FCU500.Declarations

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form

    Implements TalriZo.iSetLanguage

#Region "Form-Proceduren"

    ''' <summary>
    ''' Places every entry with a non-empty Text into aGroupBox, filling a column top to bottom and
    ''' then starting the next one. Entries that are Nothing or have empty Text get no slot.
    ''' </summary>
    Private Sub ArrangeEdits(ByRef ListEditVisuItems As clsDeviceFCU500.clsListEditVisuItems, _
                             ByRef aGroupBox As Object)
        'kreiert die Labels und Edits in die GroupBoxes der Historie und Zählerstände

        Dim iMaxRows As UShort
        Dim hc As Integer   'Horizontal Distance between Columns
        Dim iEditLeft As Integer
        Dim iLabelLeft As Integer
        Dim vi As Integer  'vertical Index
        Dim hi As UShort   'horizontal Index
        Dim i As Integer
        Dim vr As UShort

        ' vr is the row pitch in pixels, used for both top offsets and control heights.
        vr = 19
        ' Starts from how many 19-pixel rows fit below a 15-pixel margin. The Double result is
        ' rounded into the UShort, e.g. height 200 gives 185/19 - 1 = 8.74, so 9.
        iMaxRows = (aGroupBox.Height - 15) / vr - 1
        hc = 5
        hi = 0
        vi = 0
        ' If a three-column grid of iMaxRows+1 rows cannot hold all visible entries, the row count
        ' is raised to about a third of them.
        If (iMaxRows + 1) * 3 < ListEditVisuItems.GetVisibleAnz Then
            iMaxRows = ListEditVisuItems.GetVisibleAnz \ 3 - 1
            If (ListEditVisuItems.GetVisibleAnz Mod 3) > 0 Then iMaxRows += 1
        End If
        ' Whenever the entries fit, the row count is recomputed as the visible count divided by
        ' three, rounded up, e.g. 10 visible entries give 3 + 1 = 4.
        If ListEditVisuItems.GetVisibleAnz <= iMaxRows * 3 Then
            If ListEditVisuItems.GetVisibleAnz >= 3 Then
                iMaxRows = iMaxRows 'Ok
            End If
            iMaxRows = ListEditVisuItems.GetVisibleAnz

            iMaxRows = iMaxRows \ 3
            If (ListEditVisuItems.GetVisibleAnz Mod 3) > 0 Then iMaxRows += 1

            System.Diagnostics.Debug.WriteLine(iMaxRows.ToString + " " + ListEditVisuItems.GetVisibleAnz.ToString)
        End If

        ' Walks the full list (GetAnz), not just the visible count, so skipped empty entries do
        ' not shift the grid.
        For i = 0 To ListEditVisuItems.GetAnz - 1
            If Not IsNothing(ListEditVisuItems.EditVisuItems(i)) Then
                If Not ListEditVisuItems.EditVisuItems(i).Text = "" Then
                    'Neue Spalte
                    iEditLeft = hc + hi * ListEditVisuItems.EditVisuItems(0). _
                        Edit.Width + hi * (hc + ListEditVisuItems. _
                        EditVisuItems(0).Label.Width)

                    With ListEditVisuItems.EditVisuItems(i).Edit
                        .Parent = aGroupBox
                        ' The edit sits 14 pixels below the row top and its label 15, one pixel
                        ' lower.
                        .Top = vi * vr + 14
                        .Left = iEditLeft
                        .Width = 50
                        .Height = vr
                        .BackColor = System.Drawing.SystemColors.Control
                        .TabStop = False
                        .ReadOnly = True
                    End With

                    iLabelLeft = iEditLeft + ListEditVisuItems.EditVisuItems(0). _
                        Edit.Width + hc

                    'Describing Labels

                    With ListEditVisuItems.EditVisuItems(i).Label
                        .Parent = aGroupBox
                        .Top = vi * vr + 15
                        .Left = iLabelLeft
                        .Height = vr
                        .Width = 220

                        .Text = ListEditVisuItems.EditVisuItems(i).Text
                    End With

                    ' A column switches when vi exceeds iMaxRows, so each column holds iMaxRows +
                    ' 1 entries (rows 0 to iMaxRows).
                    vi += 1

                    If vi > iMaxRows Then
                        hi += 1
                        vi = 0
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Converts a value shown in the previous display unit (TempAnzMerker) to Kelvin, and then
    ''' through myDevice.clc_temp. bDelta marks a temperature difference, which gets no zero-point
    ''' offset.
    ''' </summary>
    Private Function ReCalcTemp2KelvinCalcNew(ByVal iTemp As Double, ByVal bDelta As Boolean) As Double


        Dim ret As Double = 0.0
        Select Case TempAnzMerker
            Case 1          'Celsius
                ' An absolute Celsius value gains 273.2; a Celsius difference is already a Kelvin
                ' difference.
                If bDelta Then ret = iTemp Else ret = iTemp + 273.2
            Case 2          'Fahrenheit
                ' Fahrenheit to Kelvin in hundredths and then tenths, (F*100 + 45967) / 18 / 10;
                ' for example 32 °F gives 273.15. A difference has no zero-point shift: K = F / 1.8,
                ' so 90 °F gives 50 K.
                ret = (iTemp * 100.0 + 45967.0) / 18.0
                ret = ret / 10.0

                ' For a difference, the absolute result computed above is replaced.
                If bDelta Then
                    ret = iTemp / 1.8
                End If

            Case Else
                ' Any other unit code passes the value through unchanged.
                ret = iTemp
        End Select
        ' Scales to tenths of a Kelvin and splits the value into a high and a low byte for
        ' clc_temp, e.g. 20 °C gives 293.2, then 2932, so 11 and 116 (11*256 + 116 = 2932).
        ret = 10.0 * ret
        ret = myDevice.clc_temp(ret \ 256, ret Mod 256, bDelta)

        Return ret

    End Function

    ''' <summary>
    ''' Dispatches on the message code: 3 refreshes the title, 2 the buttons, 1 may also start a
    ''' process-value read, 8 converts temperature fields, 5 is ignored and any other code also
    ''' hides PanelOnline.
    ''' </summary>
    Private Sub ReceiveMyMessage(ByVal sender As Object, ByVal e As TalriZo.Types.messageEventArgs)

        Select Case e.wMessage
            Case 3
                SetFrmText()
            Case 2
                Disable_enable_buttons()
            Case 1
                Disable_enable_buttons()
                If myDevice.Identification.BeOnline Then
                    'Stop timer not active
                    'Get Prozesswerte from K1
                    If Not aDataRead(2) Then BtnReadHWParas_Click(Me, EventArgs.Empty)
                    If Not TimerServices.Enabled Then
                        If TC.SelectedIndex = 0 Then
                            'Prozesswerte selected
                            ResetProcessvalues()
                            ' The K1 data is marked invalid before the Modbus holding-register
                            ' request. TimerProzesswerte then runs with a fresh timeout count,
                            ' presumably to wait for the new reply.
                            myDevice.K1Data.DataValid = False
                            myDevice.myDataInterface.DataExchangeRequest(myDevice, DataInterface.REQ_K1_DATA, _
                                                        New Byte() {ModbusCommand.MOD_READ_HOLDING_REGISTERS, _
                                                        myDevice.GetK1RequestSubIndex})

                            TimerProzesswerte.Enabled = True
                            iCountTimeout = 0
                        End If
                    End If

                End If

            Case 8
                P22_changed()
                Set_Temperature_Unit()
                ' P23 and P26 are converted as differences, P24 and P25 as absolute temperatures;
                ' empty fields are left empty.
                If Not TxtBxP23.Text = "" Then TxtBxP23.Text = ReCalcTemp2KelvinCalcNew(TxtBxP23.Text, True).ToString
                If Not TxtBxP24.Text = "" Then TxtBxP24.Text = ReCalcTemp2KelvinCalcNew(TxtBxP24.Text, False).ToString
                If Not TxtBxP25.Text = "" Then TxtBxP25.Text = ReCalcTemp2KelvinCalcNew(TxtBxP25.Text, False).ToString
                If Not TxtBxP26.Text = "" Then TxtBxP26.Text = ReCalcTemp2KelvinCalcNew(TxtBxP26.Text, True).ToString
                ' Updated only after the conversions, because ReCalcTemp2KelvinCalcNew reads
                ' TempAnzMerker as the unit the fields are still in.
                TempAnzMerker = myDevice.TempAnz.Unit

            Case 5
                'do nothing
            Case Else

                Disable_enable_buttons()
                PanelOnline.Visible = False
        End Select
    End Sub

    Private Sub Disable_enable_buttons()

        ' While TimerServices runs, the form is treated as offline, so every online-dependent
        ' action is disabled.
        Dim bOnline As Boolean = myDevice.Identification.BeOnline And Not TimerServices.Enabled
        GrpBxHB.Visible = bOnline And (myDevice.InterfaceTyp = CommunicationVia.BCCOMInterface) _
            And (myDevice.CurrentUserRole > AccesRights.ar_Other)
        'Functional Buttons
        'Prozesswerte
        'Einstellungen

        BtnParasRead.Enabled = bOnline And Not DataRW(0)
        ' Each DataRW index blocks the buttons of one transfer group while it is busy. Write and
        ' reset actions also need a user role above ar_Other.
        BtnParasWrite.Enabled = bOnline And Not DataRW(0) _
            And (myDevice.CurrentUserRole > AccesRights.ar_Other)

        BtnSetDefaultParas.Enabled = Not DataRW(0)
        BtnValidateParas.Enabled = Not DataRW(0)
        BtnLoad.Enabled = myDevice.K5Paras.ProjectdataLoaded
        BtnReadKdName.Enabled = bOnline And Not DataRW(1)
        BtnWriteKdName.Enabled = bOnline And Not DataRW(1)
        BtnChangePIN.Enabled = bOnline And Not DataRW(6) _
            And (myDevice.CurrentUserRole > AccesRights.ar_Other)

        'Servicewerte
        BtnReadHWParas.Enabled = bOnline And Not DataRW(7)
        BtnReadHistorie.Enabled = bOnline And Not DataRW(4)
        BtnResetHistorie.Enabled = bOnline And Not DataRW(4) _
            And (myDevice.CurrentUserRole > AccesRights.ar_Other)

        BtnReadUserStat.Enabled = bOnline And Not DataRW(2) And Not DataRW(9)
        BtnResetUserStat.Enabled = bOnline And Not DataRW(2) And Not DataRW(9) _
            And (myDevice.CurrentUserRole > AccesRights.ar_Other)
        BtnReadStat.Enabled = bOnline And Not DataRW(3) And Not DataRW(8)
        BtnReadPowerStat.Enabled = bOnline And Not DataRW(5)
        ' The diagnosis buttons depend on iFW as last set by GetFW.
        BtnDiag1.Visible = iFW >= 3
        BtnDiag2.Visible = iFW >= 3
        BtnDiag3.Visible = iFW >= 3
        BtnDiag4.Visible = iFW >= 3
        BtnDiag5.Visible = iFW >= 3
        BtnDiag6.Visible = iFW >= 3
        BtnDiag7.Visible = iFW >= 3
        BtnDiag8.Visible = iFW >= 3
        BtnDiag9.Visible = iFW >= 3
        BtnDiag10.Visible = iFW >= 3
        BtnSaveStat.Visible = True
    End Sub
    Private Sub GetFW()
        FwStr = myDevice.Identification.FWString
        'Delete preceding "v"
        FwStr = FwStr.Remove(0, 2)
        FwStr = FwStr.Remove(2, 6)
        iFW = CInt(FwStr)
        FwStr = "Fw-" + FwStr

    End Sub
    Private Sub SetFrmText()
        Dim tmpDeviceName As String
        Dim Anzeigename As String
        Dim i As Integer

        Anzeigename = myDevice.Identification.Anzeigename()
        GetFW()
        tmpDeviceName = " "
        ' The display name is cut at the first NUL character and padded with a space on each side.
        For i = 0 To Anzeigename.Length - 1
            If Not Anzeigename(i) = Chr(0) Then tmpDeviceName += Anzeigename(i) Else Exit For
        Next
        tmpDeviceName += " "
        Me.Text = tmpDeviceName + " (" + HWParasStr + ")"
    End Sub
    Private Sub ShowNetworkParas()

        ' Each call removes the current last tab page of TCParameter; with no pages left, the
        ' index -1 lookup throws.
        TCParameter.TabPages.Remove(TCParameter.TabPages(TCParameter.TabPages.Count - 1))

    End Sub
#End Region

End Class
