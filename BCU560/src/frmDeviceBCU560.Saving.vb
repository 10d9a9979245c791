' This part of the device form keeps the parameter dialog consistent while the user edits it, and
' writes its contents out. Edits reset a text box's colour, P36 is enabled only when P48 or P49
' has index 1, and P16 is checked against P48. Loading shows the device's project data. Saving
' stores parameters and hardware settings in "<project folder>\<sDeviceKey>" files. The listings
' in myDevice.Parametercontent and Statisticscontent are rebuilt before the protocol event is
' raised. When the form is shown for an identification of IdentNr 0 with SerialNr 1, it is reduced
' to the hardware page until BtnHWConfig accepts a configuration, rebuilds the tabs and, where
' needed, applies default parameters.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.IO
Imports TalriZo

Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage


#Region "Methods"
    ''' <summary>
    ''' Walks every page of TCParameter and attaches TxtBx_TextChanged to text boxes lying directly
    ''' on a page or directly inside a GroupBox on it; boxes nested deeper, or inside panels, get no
    ''' handler. Calling this twice attaches the handler twice, which only repeats the same colour
    ''' reset.
    ''' </summary>
    Private Sub AddLogic()
        'Add Logic for parameter changes
        For index As Integer = 0 To TCParameter.TabCount - 1
            ' An exception while walking one page abandons the rest of that page only; the outer
            ' loop carries on with the next page.
            Try
                For Each CurrentControl In TCParameter.TabPages(index).Controls
                    Dim CurrentTextbox As TextBox
                    If TypeOf CurrentControl Is TextBox Then
                        CurrentTextbox = CType(CurrentControl, TextBox)
                        AddHandler CurrentTextbox.TextChanged, AddressOf TxtBx_TextChanged
                    End If
                    If TypeOf CurrentControl Is GroupBox Then
                        ' Only one level of GroupBox nesting is searched.
                        For Each CControl In CType(CurrentControl, GroupBox).Controls
                            If TypeOf CControl Is TextBox Then
                                CurrentTextbox = CType(CControl, TextBox)
                                AddHandler CurrentTextbox.TextChanged, AddressOf TxtBx_TextChanged
                            End If
                        Next
                    End If
                Next
            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Any text change puts the box's fore colour back to black, clearing whatever colour was set
    ''' on it elsewhere. sender is typed Object, so ForeColor is reached by late binding.
    ''' </summary>
    Private Sub TxtBx_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If CType(sender.ForeColor, Drawing.Color) <> Drawing.Color.Black Then
            sender.ForeColor = Drawing.Color.Black
        End If
    End Sub
#End Region


#Region "Events"
    Private Sub CbbxP49_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP49.SelectedIndexChanged
        ' Example: P48 index 1 with P49 index 0 still enables P36; only when both are not 1 is it
        ' disabled.
        If CbBxP48.SelectedIndex = 1 Or CbbxP49.SelectedIndex = 1 Then
            TxtBxP36.Enabled = True
        Else
            TxtBxP36.Enabled = False
        End If
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Rule kept: when P48 has index 0 or 2, P16 must have index 1. The user is asked through
    ''' showMessageResult and only on a True answer is P16 forced to 1.
    ''' </summary>
    Private Sub CheckP16_P48()
        Dim retValue As Boolean = True
        Dim Header As String
        Dim sMessage As String

        If CbBxP48.SelectedIndex = 2 Or CbBxP48.SelectedIndex = 0 Then
            If CbbxP16.SelectedIndex <> 1 Then
                Header = "P16 = " + CbbxP16.Text
                sMessage = "Error: P48 = " + CbBxP48.Text + "!"
                retValue = showMessageResult(Header, sMessage, "P16 will be modified to 1.")
                If retValue = True Then
                    ' Setting the index raises CbbxP16_SelectedIndexChanged, which calls this
                    ' check again; P16 is now 1, so the inner test fails and there is no loop.
                    CbbxP16.SelectedIndex = 1

                End If
            End If
        End If
    End Sub
    Private Sub CbbxP16_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP16.SelectedIndexChanged
        ' Runs for user changes and for the programmatic change made by CheckP16_P48 itself.
        CheckP16_P48()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLoad.Click
        ' The dialog is cleared first, so when nothing is loaded it stays empty; SetParaContent
        ' still runs at the end so the listing matches the cleared dialog.
        ClearParameter()
        If myDevice.K5Paras.ProjectdataLoaded = True Then 'wenn file geladen wurde, soll die Tabelleneinteilung ein wenig sauberer sein
            ' The loaded data is converted before ShowParas puts K5Paras into the controls.
            myDevice.ConvertLoadedData(myDevice.K5Paras)
            ShowParas(myDevice.K5Paras, True)
            ProgBarParas.Visible = False

            ArrangeP78()
            ArrangeP04()
            ArrangeP06()
            ArrangeP09()
        Else
            MessageBox.Show("No data loaded!")
        End If
        SetParaContent()
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim IsOK As Boolean = True
        Dim sFilename As String
        Dim i, j As Integer

        ' check_paras is reached only after validate_Paras succeeded, so the IsOK part of the And
        ' below is always True there.
        IsOK = validate_Paras()
        If IsOK = False Then
            MessageBox.Show("Parameter not OK!")
        Else
            If check_paras() And IsOK = True Then

                ' The dialog values are taken over first, because the swap below reads Writedata.
                Paras_from_dlg()
                sFilename = myDevice.Identification.sProjectFolder
                If My.Computer.FileSystem.DirectoryExists(sFilename) Then
                    sFilename = sFilename & "\" & myDevice.Identification.sDeviceKey & ".dev"
                    ' Three-way rotation around SaveContent. Example: Busdata=A, Writedata=W,
                    ' ProjectData=P become ProjectData=A and Busdata=W for the save; afterwards
                    ' Busdata=A again and ProjectData=W. The file therefore carries the written
                    ' values in the Busdata slot, and only ProjectData ends up changed.
                    For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                        myDevice.K5Paras.ViewItemInfonumber(i).ProjectData = myDevice.K5Paras.ViewItemInfonumber(i).Busdata
                        myDevice.K5Paras.ViewItemInfonumber(i).Busdata = myDevice.K5Paras.ViewItemInfonumber(i).Writedata
                    Next
                    myDevice.SaveContent(sFilename)
                    For j = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                        myDevice.K5Paras.ViewItemInfonumber(j).Busdata = myDevice.K5Paras.ViewItemInfonumber(j).ProjectData
                        myDevice.K5Paras.ViewItemInfonumber(j).ProjectData = myDevice.K5Paras.ViewItemInfonumber(j).Writedata
                    Next
                    ' The listing is rebuilt and the flag is set after a successful save, so
                    ' Disable_enable_buttons sees project data as present.
                    SetParaContent()
                    myDevice.K5Paras.ProjectdataLoaded = True
                    Disable_enable_buttons()
                    MessageBox.Show("File saved")
                Else
                    ' The swap lies inside the folder check, so without a folder no parameter data
                    ' is touched.
                    MessageBox.Show("No project saved! Please save project-file first.")
                End If
            Else
                MessageBox.Show("Parameter not OK!")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds Parametercontent from scratch. The form title comes first, then for each tab a
    ''' header line and "label number: value" lines, with an empty line between sections. Values are
    ''' read from the controls whether or not their tab page is currently shown.
    ''' </summary>
    Private Sub SetParaContent()
        Dim strEra As String = ""
        Dim strHW As String = ""
        If IsNothing(myDevice.Parametercontent) Then
            myDevice.Parametercontent = New List(Of String)
        End If
        myDevice.Parametercontent.Clear()

        myDevice.Parametercontent.Add(Text)
        myDevice.Parametercontent.Add(TbPgBrenner.Text)
        myDevice.Parametercontent.Add(Lbl78.Text + " " + LblP78.Text + ": " + cbbxP78_dyn.Text)
        myDevice.Parametercontent.Add(Lbl79.Text + " " + LblP79.Text + ": " + CbbxP79.Text)
        myDevice.Parametercontent.Add(Lbl04.Text + " " + LblP04.Text + ": " + CbbxP04_dyn.Text)
        myDevice.Parametercontent.Add(Lbl01.Text + " " + LblP01.Text + ": " + TxtBxP01.Text)
        myDevice.Parametercontent.Add(Lbl02.Text + " " + LblP02.Text + ": " + TxtBxP02.Text)
        myDevice.Parametercontent.Add(Lbl07.Text + " " + LblP07.Text + ": " + CbbxP07.Text)
        myDevice.Parametercontent.Add(Lbl08.Text + " " + LblP08.Text + ": " + CbBxP08.Text)
        myDevice.Parametercontent.Add(Lbl94.Text + " " + LblP94.Text + ": " + CbbxP94.Text)
        myDevice.Parametercontent.Add(Lbl96.Text + " " + LblP96.Text + ": " + cbbxP96.Text)
        myDevice.Parametercontent.Add(Lbl95.Text + " " + LblP95.Text + ": " + TxtBxP95.Text)
        myDevice.Parametercontent.Add(Lbl97.Text + " " + LblP97.Text + ": " + TxtBxP97.Text)
        myDevice.Parametercontent.Add(Lbl03.Text + " " + LblP03.Text + ": " + CbBxP03.Text)
        myDevice.Parametercontent.Add(Lbl06.Text + " " + LblP06.Text + ": " + CbbxP06.Text)
        myDevice.Parametercontent.Add(Lbl09.Text + " " + LblP09.Text + ": " + cbbxP09_dyn.Text)
        myDevice.Parametercontent.Add(Lbl19.Text + " " + LblP19.Text + ": " + CbbxP19.Text)

        ' A title containing "(BCU565" prefixes "*" to the P15 and P16 lines and to the first five
        ' Air lines (P28 to P39).
        If Text.Contains("(BCU565") Then
            strHW = "*"
        End If

        myDevice.Parametercontent.Add("")
        myDevice.Parametercontent.Add(TbPgLimits.Text)
        myDevice.Parametercontent.Add(strHW + Lbl15.Text + " " + LblP15.Text + ": " + CbbxP15.Text)
        myDevice.Parametercontent.Add(strHW + Lbl16.Text + " " + LblP16.Text + ": " + CbbxP16.Text)

        strEra = ""
        ' A section whose tab page is not currently in TCParameter marks its lines with "*".
        ' Example: after DynamicTabs removes TbPgTC for a C0 title, the P51 to P59 lines start
        ' with "*". The Air lines from P40 on use only this marker, not strHW.
        If TCParameter.TabPages.IndexOf(TbPgAir) = -1 Then
            strEra = "*"
        End If
        myDevice.Parametercontent.Add("")
        myDevice.Parametercontent.Add(TbPgAir.Text)
        myDevice.Parametercontent.Add(strHW + Lbl28.Text + " " + LblP28.Text + ": " + TxtBxP28.Text)
        myDevice.Parametercontent.Add(strHW + Lbl34.Text + " " + LblP34.Text + ": " + TxtBxP34.Text)
        myDevice.Parametercontent.Add(strHW + Lbl35.Text + " " + LblP35.Text + ": " + CbbxP35.Text)
        myDevice.Parametercontent.Add(strHW + Lbl36.Text + " " + LblP36.Text + ": " + TxtBxP36.Text)
        myDevice.Parametercontent.Add(strHW + Lbl39.Text + " " + LblP39.Text + ": " + TxtBxP39.Text)
        myDevice.Parametercontent.Add(strEra + Lbl40.Text + " " + LblP40.Text + ": " + CbbxP40.Text)
        myDevice.Parametercontent.Add(strEra + Lbl41.Text + " " + LblP41.Text + ": " + CbbxP41.Text)
        myDevice.Parametercontent.Add(strEra + Lbl42.Text + " " + LblP42.Text + ": " + TxtBxP42.Text)
        myDevice.Parametercontent.Add(strEra + Lbl43.Text + " " + LblP43.Text + ": " + CbbxP43.Text)
        myDevice.Parametercontent.Add(strEra + Lbl44.Text + " " + LblP44.Text + ": " + TxtBxP44.Text)
        myDevice.Parametercontent.Add(strEra + Lbl48.Text + " " + LblP48.Text + ": " + CbBxP48.Text)
        myDevice.Parametercontent.Add(strEra + Lbl49.Text + " " + LblP49.Text + ": " + CbbxP49.Text)
        myDevice.Parametercontent.Add(strEra + Lbl50.Text + " " + LblP50.Text + ": " + CbbxP50.Text)

        strEra = ""
        If TCParameter.TabPages.IndexOf(TbPgTC) = -1 Then
            strEra = "*"
        End If
        myDevice.Parametercontent.Add("")
        myDevice.Parametercontent.Add(TbPgTC.Text)
        myDevice.Parametercontent.Add(strEra + Lbl51.Text + " " + LblP51.Text + ": " + CbbxP51.Text)
        myDevice.Parametercontent.Add(strEra + Lbl52.Text + " " + LblP52.Text + ": " + CbbxP52.Text)
        myDevice.Parametercontent.Add(strEra + Lbl56.Text + " " + LblP56.Text + ": " + TxtBxP56.Text)
        myDevice.Parametercontent.Add(strEra + Lbl59.Text + " " + LblP59.Text + ": " + TxtBxP59.Text)

        myDevice.Parametercontent.Add("")
        ' The Common section never gets a marker.
        myDevice.Parametercontent.Add(TbPgCommon.Text)
        myDevice.Parametercontent.Add(Lbl61.Text + " " + LblP61.Text + ": " + TxtBxP61.Text)
        myDevice.Parametercontent.Add(Lbl62.Text + " " + LblP62.Text + ": " + TxtBxP62.Text)
        myDevice.Parametercontent.Add(Lbl64.Text + " " + LblP64.Text + ": " + CbBxP64.Text)
        myDevice.Parametercontent.Add(Lbl67.Text + " " + LblP67.Text + ": " + CbbxP67.Text)
        myDevice.Parametercontent.Add(Lbl68.Text + " " + LblP68.Text + ": " + CbBxP68.Text)
        myDevice.Parametercontent.Add(Lbl69.Text + " " + LblP69.Text + ": " + CbbxP69.Text)
        myDevice.Parametercontent.Add(Lbl70.Text + " " + LblP70.Text + ": " + CbbxP70.Text)
        myDevice.Parametercontent.Add(Lbl71.Text + " " + LblP71.Text + ": " + CbbxP71.Text)
        myDevice.Parametercontent.Add(Lbl72.Text + " " + LblP72.Text + ": " + CbbxP72.Text)
        myDevice.Parametercontent.Add(Lbl73.Text + " " + LblP73.Text + ": " + CbbxP73.Text)
        myDevice.Parametercontent.Add(Lbl80.Text + " " + LblP80.Text + ": " + CbbxP80.Text)
        myDevice.Parametercontent.Add(Lbl75.Text + " " + LblP75.Text + ": " + CbbxP75.Text)

    End Sub

    ''' <summary>
    ''' Rebuilds Statisticscontent as semicolon-separated lines: a tab header, group headers,
    ''' "label;value" pairs from the edit lists, then the history table with its raw records.
    ''' </summary>
    Private Sub SetStatContent()
        Dim strLine As String = ""
        Dim i As Integer

        If IsNothing(myDevice.Statisticscontent) Then
            myDevice.Statisticscontent = New List(Of String)
        End If
        myDevice.Statisticscontent.Clear()
        myDevice.Statisticscontent.Add(TbPgUserStat_.Text)  'user_Counter
        myDevice.Statisticscontent.Add(GrpBxUserCounter1.Text)  'group Box
        ' AddEditVisuItems appends to Statisticscontent itself, so it must run after the list has
        ' been created and cleared above.
        AddEditVisuItems(myDevice.UserCounterEdit)
        myDevice.Statisticscontent.Add(GrpBxUserErrors1.Text)
        AddEditVisuItems(myDevice.UserStatEdit)

        myDevice.Statisticscontent.Add("")
        myDevice.Statisticscontent.Add(TbPgStat_ges.Text)  'stat_Counter
        myDevice.Statisticscontent.Add(GrpBxCounter1.Text)  'group Box
        AddEditVisuItems(myDevice.RalravioCounterEdit)
        myDevice.Statisticscontent.Add(GrpBxErrors1.Text)
        AddEditVisuItems(myDevice.RalravioStatEdit)

        myDevice.Statisticscontent.Add("")
        myDevice.Statisticscontent.Add(TbPgPowerModul.Text)
        AddEditVisuItems(myDevice.PowerModulCounterEdit)

        myDevice.Statisticscontent.Add("")
        myDevice.Statisticscontent.Add(TbPgStat_Hist.Text)       'history
        ' The empty middle field puts the current operating hours in the third column, the same
        ' column the ten error rows below use for their hours.
        myDevice.Statisticscontent.Add(LblAktuell.Text + ";;" + TxtBxHistAktBetriebstd.Text)
        myDevice.Statisticscontent.Add(LblError1.Text + ";" + TxtBxError1.Text + ";" + TxtBxErrorHour1.Text)
        myDevice.Statisticscontent.Add(LblError2.Text + ";" + TxtBxError2.Text + ";" + TxtBxErrorHour2.Text)
        myDevice.Statisticscontent.Add(LblError3.Text + ";" + TxtBxError3.Text + ";" + TxtBxErrorHour3.Text)
        myDevice.Statisticscontent.Add(LblError4.Text + ";" + TxtBxError4.Text + ";" + TxtBxErrorHour4.Text)
        myDevice.Statisticscontent.Add(LblError5.Text + ";" + TxtBxError5.Text + ";" + TxtBxErrorHour5.Text)
        myDevice.Statisticscontent.Add(LblError6.Text + ";" + TxtBxError6.Text + ";" + TxtBxErrorHour6.Text)
        myDevice.Statisticscontent.Add(LblError7.Text + ";" + TxtBxError7.Text + ";" + TxtBxErrorHour7.Text)
        myDevice.Statisticscontent.Add(LblError8.Text + ";" + TxtBxError8.Text + ";" + TxtBxErrorHour8.Text)
        myDevice.Statisticscontent.Add(LblError9.Text + ";" + TxtBxError9.Text + ";" + TxtBxErrorHour9.Text)
        myDevice.Statisticscontent.Add(LblError10.Text + ";" + TxtBxError10.Text + ";" + TxtBxErrorHour10.Text)
        If Not IsNothing(myDevice.K9_Hist_Stream) Then
            ' Each raw record becomes "History<i>;Input;uError;Diag;Std;ECode_L;ECode_s;uStep",
            ' counting from History0. The section is left out when the stream is Nothing.
            For i = 0 To myDevice.K9_Hist_Stream.Length - 1
                strLine = "History" + i.ToString + ";"
                With myDevice.K9_Hist_Stream(i)
                    strLine = strLine + .Input.ToString + ";" + .uError.ToString + ";" + .Diag.ToString + ";" + .Std.ToString + ";" + .ECode_L.ToString + ";" + .ECode_s.ToString + ";" + .uStep.ToString
                End With
                myDevice.Statisticscontent.Add(strLine)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Appends "label;edit text" for each item up to GetAnz. Missing items and items with an empty
    ''' label are skipped, and a Nothing list adds nothing.
    ''' </summary>
    Private Sub AddEditVisuItems(ByVal ListEditVisuItems As clsDeviceBCU560.clsListEditVisuItems)
        Dim strLine As String = ""
        If Not IsNothing(ListEditVisuItems) Then
            For i = 0 To ListEditVisuItems.GetAnz - 1
                If Not IsNothing(ListEditVisuItems.EditVisuItems(i)) Then
                    strLine = ListEditVisuItems.EditVisuItems(i).Label.Text
                    If strLine <> "" Then
                        strLine += ";" + ListEditVisuItems.EditVisuItems(i).Edit.Text
                        myDevice.Statisticscontent.Add(strLine)
                    End If
                End If
            Next
        End If

    End Sub

    Private Sub BtnSaveStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveStat.Click
        ' Both listings are rebuilt from the current controls before the event is raised, so
        ' whoever handles frmSaveProtocol reads up-to-date text.
        SetParaContent()
        SetStatContent()
        RaiseEvent frmSaveProtocol(0, frmProtocolEventArgs.ProtocolFormats.txt, 0, 0)
    End Sub
    Private Sub TimerServices_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerServices.Tick

        ' The timer switches itself off on its first tick, so each start gives exactly one tick.
        If TimerServices.Enabled = True Then TimerServices.Enabled = False
    End Sub
#End Region

    Private Sub frmDeviceBCU560_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' When hardware project data is already loaded, only the enabling and the firmware
        ' controls below apply. Otherwise the form is reduced to the Parameters tab with the
        ' Extras page, ready for a first configuration.
        If myDevice.Identification.IdentNr = 0 And myDevice.Identification.SerialNr = 1 Then

            Me.CbBxHWPara2.Enabled = True
            Me.CbBxHWPara3.Enabled = True
            Me.CbBxHWPara4.Enabled = True
            Me.CbBxHWPara5.Enabled = True
            Me.CbBxHWPara6.Enabled = True
            Me.CbBxHWPara7.Enabled = True
            If myDevice.K5HWParas.ProjectdataLoaded = False Then
                Me.TC.TabPages.Clear()
                TC.TabPages.Add(Me.Parameters)

                Me.TCParameter.TabPages.Clear()
                TCParameter.TabPages.Add(TbPgExtras)
                Me.LblHWParasStr.Text = ""

                Me.TxtBxHWPara1.Text = myDevice.Identification.HWVariante
                ' An index of -1 is what BtnHWConfig looks for to refuse until each hardware combo
                ' has a choice.
                Me.CbBxHWPara2.SelectedIndex = -1
                Me.CbBxHWPara3.SelectedIndex = -1
                Me.CbBxHWPara4.SelectedIndex = -1
                Me.CbBxHWPara5.SelectedIndex = -1
                Me.CbBxHWPara6.SelectedIndex = -1
                Me.CbBxHWPara7.SelectedIndex = -1
                ' Presets the last firmware entry; with an empty list this evaluates to -1 and
                ' leaves no selection.
                Me.CbBxFW.SelectedIndex = CbBxFW.Items.Count - 1
                MessageBox.Show("Please select Hardware-configuration.")
            End If
            ' These are shown even when hardware data is already loaded, so the configuration can
            ' be applied again.
            Me.CbBxFW.Visible = True
            Me.LblFw.Visible = True
            Me.BtnHWConfig.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Order matters here: the hardware values are read, compared against the stored data and
    ''' committed, the FW string is patched, the tabs are restored, defaults are applied if needed,
    ''' and then the file is written.
    ''' </summary>
    Private Sub BtnHWConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHWConfig.Click
        'Hardware-Konfiguration eines neuen Offline-Geräts übernehmen
        Dim so_as_write As Boolean
        Dim index As Integer
        Dim menuentry_as_is As String
        Dim menuentry_to_be As String

        ' With no firmware choice the last entry is used, matching the preset in the Shown
        ' handler.
        If CbBxFW.SelectedIndex < 0 Then CbBxFW.SelectedIndex = CbBxFW.Items.Count - 1

        ' Any hardware combo still without a selection cancels the step, with focus on it.
        For Each combo As Control In GrpBxHWParas.Controls
            If TypeOf combo Is ComboBox AndAlso CType(combo, ComboBox).SelectedIndex = -1 Then
                combo.Focus()
                Exit Sub
            End If
        Next

        HWParas_from_dlg()

        ' Defaults are set for a device without parameters, or when a register that forms the
        ' variant (C, F, U, D) changes. Compared before Writedata is copied into ProjectData.
        so_as_write = Not myDevice.K5Paras.ProjectdataLoaded
        For Each iNr As UInt16 In New UInt16() {3827, 3828, 4265, 3165}
            ' A negative index means the number is unknown to K5HWParas; that register is then
            ' ignored in the comparison.
            index = myDevice.K5HWParas.GetIndex(iNr)
            If index >= 0 AndAlso myDevice.K5HWParas.ViewItemInfonumber(index).ProjectData <> myDevice.K5HWParas.ViewItemInfonumber(index).Writedata Then so_as_write = True
        Next

        ' From here on ProjectData equals Writedata for every hardware item, so a later click only
        ' sees new changes.
        For index = 0 To myDevice.K5HWParas.ViewItemInfonumber.Length - 1
            myDevice.K5HWParas.ViewItemInfonumber(index).ProjectData = myDevice.K5HWParas.ViewItemInfonumber(index).Writedata
        Next
        myDevice.K5HWParas.ProjectdataLoaded = True
        myDevice.ConvertLoadedData(myDevice.K5HWParas)

        ' "Fw 01 xx" gives "01", which replaces the two firmware digits after the first two
        ' characters of the FW string ("KS01AA560A").
        menuentry_as_is = myDevice.Identification.FWString
        menuentry_to_be = CbBxFW.Items.Item(CbBxFW.SelectedIndex).ToString
        ' Trace for "Fw 01 xx": Remove(0,3) gives "01 xx" and Remove(2,3) gives "01", so an entry
        ' shorter than eight characters throws. Insert(2,…) then pushes the old two digits to
        ' positions 4 and 5, which Remove(4,2) drops.
        menuentry_to_be = menuentry_to_be.Remove(0, 3)
        menuentry_to_be = menuentry_to_be.Remove(2, 3)
        menuentry_as_is = menuentry_as_is.Insert(2, menuentry_to_be)
        menuentry_as_is = menuentry_as_is.Remove(4, 2)
        myDevice.Identification.FWString = menuentry_as_is

        ' The Shown handler left only the Parameters tab and the Extras page.
        If TC.TabPages.IndexOf(ProcessValues) < 0 Then TC.TabPages.Insert(0, ProcessValues)
        If TC.TabPages.IndexOf(Statistics) < 0 Then TC.TabPages.Insert(2, Statistics)
        If TCParameter.TabPages.IndexOf(TbPgBrenner) < 0 Then TCParameter.TabPages.Insert(0, TbPgBrenner)
        If TCParameter.TabPages.IndexOf(TbPgLimits) < 0 Then TCParameter.TabPages.Insert(1, TbPgLimits)
        If TCParameter.TabPages.IndexOf(TbPgAir) < 0 Then TCParameter.TabPages.Insert(2, TbPgAir)
        If TCParameter.TabPages.IndexOf(TbPgTC) < 0 Then TCParameter.TabPages.Insert(3, TbPgTC)
        If TCParameter.TabPages.IndexOf(TbPgCommon) < 0 Then TCParameter.TabPages.Insert(4, TbPgCommon)

        ShowHWParas()
        DisplayVariantParameters()

        ProgBarParas.Visible = False
        ProgBarParas.Value = 0

        If so_as_write Then
            ' The defaults are set through the button handler and then, as for the hardware
            ' values, read back from the dialog and committed to ProjectData.
            BtnSetDefaultParas_Click(Me, EventArgs.Empty)       ' the defaults with their dependency rules (P51 sets P52 on C0)
            Paras_from_dlg()
            For index = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                myDevice.K5Paras.ViewItemInfonumber(index).ProjectData = myDevice.K5Paras.ViewItemInfonumber(index).Writedata
            Next
            myDevice.ConvertLoadedData(myDevice.K5Paras)
        End If

        Dim project_full_name As String = myDevice.Identification.sProjectFolder
        ' The file is "<folder>\<sDeviceKey>.devt"; without the project folder nothing is written.
        If My.Computer.FileSystem.DirectoryExists(project_full_name) Then
            project_full_name = project_full_name & "\" & myDevice.Identification.sDeviceKey & ".devt"
            myDevice.SaveContent(project_full_name)
            ' The parameter flag is set only once the file is written; K5HWParas was already
            ' marked as loaded above, whether or not a folder exists.
            myDevice.K5Paras.ProjectdataLoaded = True
            Disable_enable_buttons()
            MessageBox.Show("Data saved")
        Else
            MessageBox.Show("No project saved! Please save project-file first.")
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the pages the hardware code in the title asks for (C0/C1: tightness
    ''' control), drops the debug and bus-module pages, then enables only writeable parameters.
    ''' </summary>
    Private Sub DynamicTabs()
        Dim typarray() As String

        If TC.TabPages.IndexOf(Debug) > -1 Then TC.TabPages.Remove(Debug)
        If TCParameter.TabPages.IndexOf(TbPgBusmodul) > -1 Then TCParameter.TabPages.Remove(TbPgBusmodul)
        ' Splitting at the first "(" with a limit of 2 means "Name (BCU560 C1 x)" gives "BCU560 C1
        ' x)". A title without "(" ends the method here, before DisableParas runs.
        typarray = Split(Me.Text, "(", 2)
        If typarray.Length < 2 Then Exit Sub

        ' If a title contains both C0 and C1, the page is removed and then added again, so C1
        ' wins.
        If typarray(1).IndexOf("C0") > -1 Then
            If TCParameter.TabPages.IndexOf(TbPgTC) > -1 Then TCParameter.TabPages.Remove(TbPgTC)
        End If
        If typarray(1).IndexOf("C1") > -1 Then
            If TCParameter.TabPages.IndexOf(TbPgTC) < 0 Then
                If TCParameter.TabPages.IndexOf(TbPgCommon) > -1 Then
                    ' Inserting at Common's index places TC directly before Common and moves
                    ' Common one place right.
                    TCParameter.TabPages.Insert(TCParameter.TabPages.IndexOf(TbPgCommon), TbPgTC)
                Else
                    TCParameter.TabPages.Add(TbPgTC)
                End If
            End If
        End If

        DisableParas()      ' only writeable parameters should be enabled.
    End Sub

    ''' <summary>
    ''' The two-character device display: centred, red while K1 reports a fault, else black.
    ''' </summary>
    Private Sub RTBxAnzeige_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTBxAnzeige.TextChanged
        RTBxAnzeige.SelectAll()
        RTBxAnzeige.SelectionAlignment = HorizontalAlignment.Center
        ' The myDevice check covers text set before the device object is assigned; the colour is
        ' applied to the whole text, which is selected just above.
        RTBxAnzeige.SelectionColor = If(Not IsNothing(myDevice) AndAlso myDevice.K1Data.AusgangStoermeldung, Color.Red, Color.Black)
        RTBxAnzeige.DeselectAll()
    End Sub
End Class
