' Builds the text lists that a saved protocol is made from, and handles the first hardware
' configuration of a device. SetParaContent and SetStatContent rebuild myDevice.Parametercontent
' and myDevice.Statisticscontent from the texts currently shown in the controls, and
' BtnSaveStat_Click runs both before raising frmSaveProtocol. When IdentNr is 0 and SerialNr is 1,
' the Shown handler enables the hardware combos, and if no hardware project data is loaded it cuts
' the tabs down to the extras page. BtnHWConfig_Click then commits that selection, patches the
' firmware string, restores the tabs, may apply default parameters and saves the device file.
' DynamicTabs shows or hides the temps and TC pages from codes in the form caption.
Imports TalriZo


Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage		'Used to translate forms based on language-settings. Voids all need to be implemented as in language.vb


    ''' <summary>
    ''' Rebuilds the parameter list from scratch on every call, so repeated saves never add
    ''' duplicate lines. Sections are separated by an empty entry followed by the tab page title,
    ''' and each parameter line is built as "label label: value".
    ''' </summary>
    Private Sub SetParaContent()

        Dim local As String = ""

        ' The list is created when missing and then cleared, so its content always reflects only
        ' the current control texts.
        If IsNothing(myDevice.Parametercontent) Then myDevice.Parametercontent = New List(Of String)
        myDevice.Parametercontent.Clear()

        myDevice.Parametercontent.Add(Me.Text)
        myDevice.Parametercontent.Add(TbPgLimits.Text)
        ' For example, label texts "Limit" and "P10" with combo text "5" give the line "Limit P10:
        ' 5".
        myDevice.Parametercontent.Add(Lbl10.Text & " " & LblP10.Text & ": " & CbBxP10.Text)
        myDevice.Parametercontent.Add(Lbl12.Text & " " & LblP12.Text & ": " & CbbxP12.Text)
        myDevice.Parametercontent.Add(Lbl13.Text & " " & LblP13.Text & ": " & CbbxP13.Text)
        myDevice.Parametercontent.Add(Lbl15.Text & " " & LblP15.Text & ": " & CbbxP15.Text)
        myDevice.Parametercontent.Add(Lbl19.Text & " " & LblP19.Text & ": " & CbbxP19.Text)

        local = ""
        ' IndexOf returns -1 when the temps page is not in the tab collection, for example after
        ' DynamicTabs removed it. The values are still listed, but each line gets a leading "*".
        If TCParameter.TabPages.IndexOf(TbPgTemps) = -1 Then local = "*"
        myDevice.Parametercontent.Add("")
        myDevice.Parametercontent.Add(TbPgTemps.Text)
        myDevice.Parametercontent.Add(local & Lbl20.Text & " " & LblP20.Text & ": " & CbbxP20.Text)
        myDevice.Parametercontent.Add(local & Lbl22.Text & " " & LblP22.Text & ": " & CbbxP22.Text)
        myDevice.Parametercontent.Add(local & Lbl23.Text & " " & LblP23.Text & ": " & TxtBxP23.Text)
        myDevice.Parametercontent.Add(local & Lbl24.Text & " " & LblP24.Text & ": " & TxtBxP24.Text)
        myDevice.Parametercontent.Add(local & Lbl25.Text & " " & LblP25.Text & ": " & TxtBxP25.Text)
        myDevice.Parametercontent.Add(local & Lbl26.Text & " " & LblP26.Text & ": " & TxtBxP26.Text)


        myDevice.Parametercontent.Add("")
        myDevice.Parametercontent.Add(TbPgAir.Text)
        myDevice.Parametercontent.Add(Lbl27.Text & " " & LblP27.Text & ": " & CbbxP27.Text)
        myDevice.Parametercontent.Add(Lbl29.Text & " " & LblP29.Text & ": " & CbbxP29.Text)
        myDevice.Parametercontent.Add(Lbl30.Text & " " & LblP30.Text & ": " & TxtBxP30.Text)
        myDevice.Parametercontent.Add(Lbl31.Text & " " & LblP31.Text & ": " & CbbxP31.Text)

        ' The "*" marker for this block depends only on the caption containing "FO" anywhere,
        ' which is a case-sensitive test. It applies to the seven lines below and not to the lines
        ' after them.
        local = ""
        If Me.Text.Contains("FO") Then local = "*"
        myDevice.Parametercontent.Add(local & Lbl40.Text & " " & LblP40.Text & ": " & CbbxP40.Text)
        myDevice.Parametercontent.Add(local & Lbl41.Text & " " & LblP41.Text & ": " & CbbxP41.Text)
        myDevice.Parametercontent.Add(local & Lbl42.Text & " " & LblP42.Text & ": " & TxtBxP42.Text)
        myDevice.Parametercontent.Add(local & Lbl44.Text & " " & LblP44.Text & ": " & TxtBxP44.Text)
        myDevice.Parametercontent.Add(local & Lbl45.Text & " " & LblP45.Text & ": " & TxtBxP45.Text)
        myDevice.Parametercontent.Add(local & Lbl46.Text & " " & LblP46.Text & ": " & CbbxP46.Text)
        myDevice.Parametercontent.Add(local & Lbl47.Text & " " & LblP47.Text & ": " & TxtBxP47.Text)


        ' These lines carry no marker even when the caption contains "FO", and they are still
        ' listed under the air page title.
        myDevice.Parametercontent.Add(Lbl34.Text & " " & LblP34.Text & ": " & TxtBxP34.Text)
        myDevice.Parametercontent.Add(Lbl35.Text & " " & LblP35.Text & ": " & CbbxP35.Text)
        myDevice.Parametercontent.Add(Lbl37.Text & " " & LblP37.Text & ": " & TxtBxP37.Text)
        myDevice.Parametercontent.Add(Lbl38.Text & " " & LblP38.Text & ": " & CbbxP38.Text)

        myDevice.Parametercontent.Add(Lbl32.Text & " " & LblP32.Text & ": " & CbbxP32.Text)

        local = ""
        ' The TC lines are marked the same way as the temps lines, when the TC page is absent from
        ' TCParameter.
        If TCParameter.TabPages.IndexOf(TbPgTC) = -1 Then local = "*"
        myDevice.Parametercontent.Add("")
        myDevice.Parametercontent.Add(TbPgTC.Text)
        myDevice.Parametercontent.Add(local & Lbl51.Text & " " & LblP51.Text & ": " & CbbxP51.Text)
        myDevice.Parametercontent.Add(local & Lbl53.Text & " " & LblP53.Text & ": " & CbbxP53.Text)
        myDevice.Parametercontent.Add(local & Lbl54.Text & " " & LblP54.Text & ": " & CbbxP54.Text)
        myDevice.Parametercontent.Add(local & Lbl56.Text & " " & LblP56.Text & ": " & TxtBxP56.Text)
        myDevice.Parametercontent.Add(local & Lbl57.Text & " " & LblP57.Text & ": " & TxtBxP57.Text)
        myDevice.Parametercontent.Add(local & Lbl59.Text & " " & LblP59.Text & ": " & TxtBxP59.Text)
        myDevice.Parametercontent.Add(local & Lbl60.Text & " " & LblP60.Text & ": " & TxtBxP60.Text)
        myDevice.Parametercontent.Add(local & Lbl55.Text & " " & LblP55.Text & ": " & TxtBxP55.Text)


        ' The common section is never marked.
        myDevice.Parametercontent.Add("")
        myDevice.Parametercontent.Add(TbPgCommon.Text)
        myDevice.Parametercontent.Add(Lbl62.Text & " " & LblP62.Text & ": " & TxtBxP62.Text)
        myDevice.Parametercontent.Add(Lbl63.Text & " " & LblP63.Text & ": " & TxtBxP63.Text)
        myDevice.Parametercontent.Add(Lbl65.Text & " " & LblP65.Text & ": " & TxtBxP65.Text)
        myDevice.Parametercontent.Add(Lbl67.Text & " " & LblP67.Text & ": " & CbbxP67.Text)
        myDevice.Parametercontent.Add(Lbl69.Text & " " & LblP69.Text & ": " & CbbxP69.Text)
        myDevice.Parametercontent.Add(Lbl70.Text & " " & LblP70.Text & ": " & CbbxP70.Text)
        myDevice.Parametercontent.Add(Lbl71.Text & " " & LblP71.Text & ": " & CbbxP71.Text)
        myDevice.Parametercontent.Add(Lbl72.Text & " " & LblP72.Text & ": " & CbbxP72.Text)
        myDevice.Parametercontent.Add(Lbl73.Text & " " & LblP73.Text & ": " & CbbxP73.Text)
        myDevice.Parametercontent.Add(Lbl80.Text & " " & LblP80.Text & ": " & CbbxP80.Text)
        myDevice.Parametercontent.Add(Lbl75.Text & " " & LblP75.Text & ": " & CbbxP75.Text)

    End Sub
    ''' <summary>
    ''' Rebuilds the statistics list in a fixed section order: user statistics, totals, power
    ''' module, then history. Fields within a line are separated by ";", so each row can be split
    ''' into columns.
    ''' </summary>
    Private Sub SetStatContent()

        Dim local As String = ""
        Dim it As Integer

        If IsNothing(myDevice.Statisticscontent) Then myDevice.Statisticscontent = New List(Of String)
        myDevice.Statisticscontent.Clear()

        myDevice.Statisticscontent.Add(TbPgUserStat_.Text)
        myDevice.Statisticscontent.Add(GrpBxUserCounter1.Text)
        ' AddEditVisuItems appends to the same Statisticscontent list, so the order of these calls
        ' sets the order of the rows.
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
        myDevice.Statisticscontent.Add(TbPgPowerModul.Text)
        AddEditVisuItems(myDevice.PowerModulCounterEdit)

        myDevice.Statisticscontent.Add("")
        myDevice.Statisticscontent.Add(TbPgStat_Hist.Text)
        ' The doubled ";" leaves an empty middle field, so the current-hours row has the same
        ' three columns as the error rows below it (label; error; hour).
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

        ' When no history stream is present, no history rows are written. Otherwise each element
        ' becomes one row: "History" plus its index, followed by seven fields, so element 0 gives
        ' a row starting "History0;".
        If Not IsNothing(myDevice.K9_Hist_Stream) Then
            For it = 0 To myDevice.K9_Hist_Stream.Length - 1
                local = "History" & it.ToString & ";"
                With myDevice.K9_Hist_Stream(it)
                    local = local _
                     & .Input.ToString & ";" _
                     & .uError.ToString & ";" _
                     & .Diag.ToString & ";" _
                     & .Std.ToString & ";" _
                     & .ECode_L.ToString & ";" _
                     & .ECode_s.ToString & ";" _
                     & .uStep.ToString
                End With

                myDevice.Statisticscontent.Add(local)
            Next
        End If


    End Sub
    ''' <summary>
    ''' Appends one "label;edit" row per item to Statisticscontent, scanning indexes 0 to GetAnz-1.
    ''' Nothing is added for a null list, and items that are null or have an empty label text are
    ''' skipped.
    ''' </summary>
    Private Sub AddEditVisuItems(ByVal ListEditVisuItems As clsDeviceFCU500.clsListEditVisuItems)
        'Jede Zeile als Paar Label.Text- Textbox.Text
        Dim reihe As String = ""

        If Not IsNothing(ListEditVisuItems) Then
            For it = 0 To ListEditVisuItems.GetAnz - 1
                If Not IsNothing(ListEditVisuItems.EditVisuItems(it)) Then
                    reihe = ListEditVisuItems.EditVisuItems(it).Label.Text
                    If reihe <> "" Then
                        reihe &= ";" & ListEditVisuItems.EditVisuItems(it).Edit.Text
                        myDevice.Statisticscontent.Add(reihe)
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Both content lists are filled before the event is raised, so whatever handles it sees the
    ''' texts currently on the form.
    ''' </summary>
    Private Sub BtnSaveStat_Click(sender As Object, e As System.EventArgs) Handles BtnSaveStat.Click
        'Lade die Content mit Daten und trigger Show Device Content form before saving.

        SetParaContent()
        SetStatContent()


        RaiseEvent frmSaveProtocol(0, 4, 0, 0)			' Daten aktualisieren, aber nicht senden.


    End Sub
    ''' <summary>
    ''' The timer switches itself off on its first tick, so each enabling gives at most one tick,
    ''' and the tick does nothing else.
    ''' </summary>
    Private Sub TimerServices_Tick(sender As System.Object, e As System.EventArgs) Handles TimerServices.Tick
        If TimerServices.Enabled = True Then TimerServices.Enabled = False


    End Sub
    Private Sub frmDeviceFCU500_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ' And does not short-circuit in VB, so both identification fields are always read.
        If (myDevice.Identification.IdentNr = 0 And myDevice.Identification.SerialNr = 1) Then
            CbBxHWPara2.Enabled = True
            CbBxHWPara3.Enabled = True
            CbBxHWPara4.Enabled = True
            CbBxHWPara5.Enabled = True
            CbBxHWPara6.Enabled = True


            ' Without loaded hardware project data, only the Parameters > Extras pages stay
            ' reachable. The hardware combos are cleared to -1, so BtnHWConfig_Click refuses to
            ' continue until every one of them has a selection.
            If myDevice.K5HWParas.ProjectdataLoaded = False Then
                TC.TabPages.Clear()
                TC.TabPages.Add(TbPgParameters)
                TCParameter.TabPages.Clear()
                TCParameter.TabPages.Add(TbPgExtras)

                LblHWParasStr.Text = ""
                TxtBxHWPara1.Text = myDevice.Identification.HWVariante
                CbBxHWPara2.SelectedIndex = -1
                CbBxHWPara3.SelectedIndex = -1
                CbBxHWPara4.SelectedIndex = -1
                CbBxHWPara5.SelectedIndex = -1
                CbBxHWPara6.SelectedIndex = -1
                ' This preselects the last firmware entry; with an empty list the result is -1,
                ' meaning no selection.
                CbBxFW.SelectedIndex = CbBxFW.Items.Count - 1

                MessageBox.Show("Please select Hardware-configuration.")
            End If

            ' The firmware selection and config button are shown whenever the identification
            ' matches, whether or not project data was loaded.
            CbBxFW.Visible = True
            LblFw.Visible = True
            BtnHWConfig.Visible = True

        End If

    End Sub
    Private Sub BtnHWConfig_Click(sender As System.Object, e As System.EventArgs) Handles BtnHWConfig.Click
        'Set register 3827, 3828, 3829 from hw-structure selected in CbBxHWPara2,3,4
        Dim so_as_write As Boolean
        Dim index As Integer
        Dim menuentry_as_is As String
        Dim menuentry_to_be As String
        Dim combo As Object

        ' With no firmware chosen, the last entry is used, which matches the default set in the
        ' Shown handler.
        If CbBxFW.SelectedIndex < 0 Then CbBxFW.SelectedIndex = CbBxFW.Items.Count - 1

        Try
            ' combo is declared Object, so SelectedIndex and focus are resolved late-bound. The
            ' first ComboBox in the group without a selection gets the focus, and the method ends;
            ' an exception while scanning also ends it without a message.
            For Each combo In GrpBxHWParas.Controls	'enumerieren um zu sehen ob untere Menuezeile noch nicht ausgewählt
                If TypeOf combo Is ComboBox Then
                    If combo.SelectedIndex = -1 Then
                        combo.focus()
                        Exit Sub
                    End If
                End If
            Next combo
        Catch ex As Exception
            Exit Sub

        End Try

        HWParas_from_dlg()

        ' Default parameters are applied further down only if at least one of registers 3827 to
        ' 3829 has a Writedata value that differs from its ProjectData.
        so_as_write = False

        index = myDevice.K5HWParas.GetIndex(3827)		'CbbxHWPara2
        If (myDevice.K5HWParas.ViewItemInfonumber(index).ProjectData <> myDevice.K5HWParas.ViewItemInfonumber(index).Writedata) Then so_as_write = True
        index = myDevice.K5HWParas.GetIndex(3828)		'CbbxHWPara3
        If (myDevice.K5HWParas.ViewItemInfonumber(index).ProjectData <> myDevice.K5HWParas.ViewItemInfonumber(index).Writedata) Then so_as_write = True
        index = myDevice.K5HWParas.GetIndex(3829)		'CbbxHWPara4
        If (myDevice.K5HWParas.ViewItemInfonumber(index).ProjectData <> myDevice.K5HWParas.ViewItemInfonumber(index).Writedata) Then so_as_write = True

        ' Copying Writedata into ProjectData must come after the three comparisons above,
        ' otherwise they could never find a difference.
        For index = 0 To myDevice.K5HWParas.ViewItemInfonumber.Length - 1
            myDevice.K5HWParas.ViewItemInfonumber(index).ProjectData = myDevice.K5HWParas.ViewItemInfonumber(index).Writedata
        Next

        myDevice.ConvertLoadedData(myDevice.K5HWParas)

        ' Characters 2 and 3 of FWString are replaced with characters 3 and 4 of the selected
        ' entry. For example, entry "ABC12DEF" becomes "12DEF" after the first Remove and "12"
        ' after the second; "xyPQrs" then becomes "xy12PQrs" on Insert and "xy12rs" on Remove. The
        ' entry needs at least 8 characters and FWString at least 4, otherwise Remove or Insert
        ' throws; extra entry characters are inserted as well.
        menuentry_as_is = myDevice.Identification.FWString
        menuentry_to_be = CbBxFW.Items.Item(CbBxFW.SelectedIndex).ToString
        menuentry_to_be = menuentry_to_be.Remove(0, 3)
        menuentry_to_be = menuentry_to_be.Remove(2, 3)
        menuentry_as_is = menuentry_as_is.Insert(2, menuentry_to_be)
        menuentry_as_is = menuentry_as_is.Remove(4, 2)
        myDevice.Identification.FWString = menuentry_as_is


        ' Only pages that are missing are inserted, and at fixed positions. After the Shown
        ' handler left a single page in TC, ProcessValues goes in at 0 and TbPgStat at 2, which
        ' keeps Parameters at index 1; each index must not exceed the current page count.
        If TC.TabPages.IndexOf(ProcessValues) < 0 Then TC.TabPages.Insert(0, ProcessValues)
        If TC.TabPages.IndexOf(TbPgStat) < 0 Then TC.TabPages.Insert(2, TbPgStat)
        ' With only Extras left, these inserts produce the order Limits, Temps, Air, Common,
        ' Extras.
        If TCParameter.TabPages.IndexOf(TbPgLimits) < 0 Then TCParameter.TabPages.Insert(0, TbPgLimits)
        If TCParameter.TabPages.IndexOf(TbPgTemps) < 0 Then TCParameter.TabPages.Insert(1, TbPgTemps)
        If TCParameter.TabPages.IndexOf(TbPgAir) < 0 Then TCParameter.TabPages.Insert(2, TbPgAir)
        If TCParameter.TabPages.IndexOf(TbPgCommon) < 0 Then TCParameter.TabPages.Insert(3, TbPgCommon)
        ' The pages in front stay selected (Mono keeps showing them, but under the first tab).
        TC.SelectedTab = TbPgParameters
        TCParameter.SelectedTab = TbPgExtras

        ShowHWParas()

        ' The progress bar is hidden and reset before the parameter controls are disabled.
        ProgBarParas.Visible = False
        ProgBarParas.Value = 0
        DisableParas()

        If so_as_write Then
            'set parameters from hw-changes
            CbbxP71.Tag = 1		'temporary flag to prevent set CbBxP22.SelectedIndex=2 when CbbxP80 is set to German language
            set_default_Paras()

            Paras_from_dlg()		'atm nothing should be changed from user.


            For index = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                'feedback vom Gerät (nicht beschreibbare p-änderungen etc) nach rückgelesenen in Project übertragen
                myDevice.K5Paras.ViewItemInfonumber(index).ProjectData = myDevice.K5Paras.ViewItemInfonumber(index).Writedata
            Next

            myDevice.ConvertLoadedData(myDevice.K5Paras)	'Translate into readable format and db-values
            ' The flag is reset only after the defaults have been applied and converted, so it
            ' affects just this pass.
            CbbxP71.Tag = 0
        End If


        ' A file is written only when the project folder exists; its name is sDeviceKey plus
        ' ".devt" inside that folder. Without the folder, the ProjectData changes made above stay
        ' in memory, and only the message is shown.
        Dim project_full_name As String = myDevice.Identification.sProjectFolder
        If My.Computer.FileSystem.DirectoryExists(project_full_name) Then
            project_full_name = IO.Path.Combine(project_full_name, myDevice.Identification.sDeviceKey & ".devt")
            myDevice.SaveContent(project_full_name)
            myDevice.K5Paras.ProjectdataLoaded = True				'to prevent redo set para values, unless project-file is closed and old data lost.
            Disable_enable_buttons()
            MessageBox.Show("Data saved")
        Else
            MessageBox.Show("No project saved! Please save project-file first.")

        End If
    End Sub

    ''' <summary>
    ''' Always removes the Debug and Busmodul pages, then adds or removes the TC and temps pages
    ''' according to codes in the caption.
    ''' </summary>
    Private Sub DynamicTabs()
        Dim typarray() As String
        Dim newIndex As Integer

        If TC.TabPages.IndexOf(Debug) > -1 Then TC.TabPages.Remove(Debug)
        If TCParameter.TabPages.IndexOf(TbPgBusmodul) > -1 Then TCParameter.TabPages.Remove(TbPgBusmodul)
        ' Only the text after the first "(" is searched for the codes.
        typarray = Split(Me.Text & "(", "(", 2)

        ' If a caption contains both C0 and C1, the removal runs first and the insert then puts
        ' the page back, so C1 wins; H1 wins over H0 the same way.
        If typarray(1).IndexOf("C0") > -1 Then			'Tabpage Adapter-Tc can be deactivated
            If TCParameter.TabPages.IndexOf(TbPgTC) > -1 Then				'remove Tabpage Adapter-Tc
                TCParameter.TabPages.Remove(TCParameter.TabPages(TCParameter.TabPages.IndexOf(TbPgTC)))
            End If
        End If
        If typarray(1).IndexOf("C1") > -1 Then			'Tabpage Adapter-Tc can be activated
            If TCParameter.TabPages.IndexOf(TbPgTC) < 0 Then				'insert Tabpage Adapter-Tc
                ' Index 3 is only valid when TCParameter already holds at least three pages;
                ' Insert throws otherwise.
                newIndex = 3
                TCParameter.TabPages.Insert(newIndex, TbPgTC)
            End If
        End If
        If typarray(1).IndexOf("H0") > -1 Then			'Tabpage Temps can be deactivated
            If TCParameter.TabPages.IndexOf(TbPgTemps) > -1 Then 'remove Tabpage Temps
                TCParameter.TabPages.Remove(TCParameter.TabPages(TCParameter.TabPages.IndexOf(TbPgTemps)))
            End If
        End If
        If typarray(1).IndexOf("H1") > -1 Then 			'Tabpage Temps can be activated
            If TCParameter.TabPages.IndexOf(TbPgTemps) < 0 Then				'insert Tabpage Temps
                TCParameter.TabPages.Insert(1, TbPgTemps)
            End If
        End If


        DisableParas()		' only writeable parameters should be enabled.
    End Sub
End Class
