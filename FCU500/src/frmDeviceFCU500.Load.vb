Imports FCU500.clsDeviceFCU500

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The window's start: language, K1 data, the info-number lists with their limits, the edit
    ''' lists, then the project data offline or the first reads online, the tabs and the
    ''' temperature unit. Combo-backed parameters allow 0 to the last item index of their combo.
    ''' </summary>
    Private Sub frmDeviceFCU500_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetLanguage(Trans.CurrentLanguage)
        FrmTextOrg = Me.Text

        GetFW()

        ' DynamicTabs and DisableParas read the variant codes after the "(" of the title.
        If Me.Text.IndexOf("(") < 0 Then Me.Text = Me.Text & "()"

        AddHandler myDevice.SendMyMessage, AddressOf ReceiveMyMessage

        If IsNothing(myDevice.K1Data) Then myDevice.K1Data = New clsK1Data
        myDevice.K1Data.DataValid = False

        'Kundenparameter (49): type 2 (unsigned word), temperatures in K with gain 0.1
        If IsNothing(myDevice.K5Paras) Then myDevice.Init_ListInfonumbers(myDevice.K5Paras, AnzParas, Listtag.Paras)
        With myDevice.K5Paras
            .InitViewItem(0, 3157, 2, 1, 0, 0, CbBxP10.Items.Count - 1, 0, 0)
            .InitViewItem(1, 3798, 2, 1, 0, 0, CbbxP12.Items.Count - 1, 0, 0)
            .InitViewItem(2, 3799, 2, 1, 0, 0, CbbxP13.Items.Count - 1, 0, 0)
            .InitViewItem(3, 3800, 2, 1, 0, 0, CbbxP15.Items.Count - 1, 0, 0)
            .InitViewItem(4, 3802, 2, 1, 0, 0, CbbxP19.Items.Count - 1, 0, 0)
            .InitViewItem(5, 3803, 2, 1, 0, 0, CbbxP20.Items.Count - 1, 0, 0)
            .InitViewItem(6, 3804, 2, 1, 0, 0, CbbxP22.Items.Count - 1, 0, 0)
            .InitViewItem(7, 4215, 2, 0.1, 0, 0, 6553.5, 0, 1)
            .InitViewItem(8, 4098, 2, 0.1, 0, 923, cMaxTemp_Thermo_TypK, 0, 1)
            .InitViewItem(9, 4097, 2, 0.1, 0, 473, cMaxTemp_Thermo_TypK, 0, 1)
            .InitViewItem(10, 4192, 2, 0.1, 0, 0, 6553.5, 0, 1)
            .InitViewItem(11, 3805, 2, 1, 0, 0, CbbxP27.Items.Count - 1, 0, 0)
            .InitViewItem(12, 3138, 2, 1, 0, 0, CbbxP29.Items.Count - 1, 0, 0)
            .InitViewItem(13, 3143, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(14, 4183, 2, 1, 0, 0, CbbxP31.Items.Count - 1, 0, 0)
            .InitViewItem(15, 3806, 2, 1, 0, 0, CbbxP32.Items.Count - 1, 0, 0)
            .InitViewItem(16, 3807, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(17, 3808, 2, 1, 0, 0, CbbxP35.Items.Count - 1, 0, 0)
            .InitViewItem(18, 518, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(19, 3809, 2, 1, 0, 0, CbbxP38.Items.Count - 1, 0, 0)
            .InitViewItem(20, 3810, 2, 1, 0, 0, CbbxP40.Items.Count - 1, 0, 0)
            .InitViewItem(21, 3811, 2, 1, 0, 0, CbbxP41.Items.Count - 1, 0, 0)
            .InitViewItem(22, 3812, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(23, 3813, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(24, 3814, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(25, 4184, 2, 1, 0, 0, CbbxP46.Items.Count - 1, 0, 0)
            ' P47 is entered in minutes and written in seconds, so 1092 min is the most a word holds.
            .InitViewItem(26, 3815, 2, 1, 0, 0, 65535 \ 60, 0, 0)
            .InitViewItem(27, 3816, 2, 1, 0, 0, CbbxP51.Items.Count - 1, 0, 0)
            .InitViewItem(28, 3817, 2, 1, 0, 0, CbbxP53.Items.Count - 1, 0, 0)
            .InitViewItem(29, 3818, 2, 1, 0, 0, CbbxP54.Items.Count - 1, 0, 0)
            .InitViewItem(30, 3819, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(31, 3820, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(32, 3821, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(33, 3822, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(34, 4325, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(35, 3127, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(36, 3823, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(37, 3824, 2, 1, 0, 0, 65535, 0, 0)
            .InitViewItem(38, 3140, 2, 1, 0, 0, CbbxP67.Items.Count - 1, 0, 0)
            .InitViewItem(39, 2660, 2, 1, 0, 0, CbbxP69.Items.Count - 1, 0, 0)
            .InitViewItem(40, 2661, 2, 1, 0, 0, CbbxP70.Items.Count - 1, 0, 0)
            .InitViewItem(41, 2662, 2, 1, 0, 0, CbbxP71.Items.Count - 1, 0, 0)
            .InitViewItem(42, 2663, 2, 1, 0, 0, CbbxP72.Items.Count - 1, 0, 0)
            .InitViewItem(43, 2664, 2, 1, 0, 0, CbbxP73.Items.Count - 1, 0, 0)
            .InitViewItem(44, 3825, 2, 1, 0, 0, CbbxP75.Items.Count - 1, 0, 0)
            .InitViewItem(45, 4250, 2, 1, 0, 0, CbbxP80.Items.Count - 1, 0, 0)
            ' Maximum temperatures of the thermocouple types K, N and S (no field of their own).
            .InitViewItem(46, 3875, 2, 0.1, 0, 0, 6553.5, 0, 1)
            .InitViewItem(47, 3876, 2, 0.1, 0, 0, 6553.5, 0, 1)
            .InitViewItem(48, 3877, 2, 0.1, 0, 0, 6553.5, 0, 1)
        End With
        If myDevice.K5Paras.ProjectdataLoaded Then ProgBarParas.Value = 0

        'Statistik: the lists are filled from the streams
        If IsNothing(myDevice.RalravioStatEdit) Then myDevice.RalravioStatEdit = New clsListEditVisuItems
        If IsNothing(myDevice.RalravioCounterEdit) Then myDevice.RalravioCounterEdit = New clsListEditVisuItems
        If IsNothing(myDevice.UserStatEdit) Then myDevice.UserStatEdit = New clsListEditVisuItems
        If IsNothing(myDevice.UserCounterEdit) Then myDevice.UserCounterEdit = New clsListEditVisuItems
        If IsNothing(myDevice.K5Stat) Then myDevice.Init_ListInfonumbers(myDevice.K5Stat, 0, Listtag.Stat)
        If IsNothing(myDevice.K5StatCounter) Then myDevice.Init_ListInfonumbers(myDevice.K5StatCounter, 0, Listtag.StatCounter)
        If IsNothing(myDevice.K5UserStat) Then myDevice.Init_ListInfonumbers(myDevice.K5UserStat, 0, Listtag.UserStat)
        If IsNothing(myDevice.K5UserCounter) Then myDevice.Init_ListInfonumbers(myDevice.K5UserCounter, 0, Listtag.UserCounter)

        'Historie: error codes 555..573 (odd), their hours 556..574 (lower word) and 3945..3954
        '(upper word), operating hours 3458/3459, as ShowHistory reads them
        If IsNothing(myDevice.K5History) Then myDevice.Init_ListInfonumbers(myDevice.K5History, 32, Listtag.History)
        For i As Integer = 0 To 19
            myDevice.K5History.InitViewItem(i, CUShort(555 + i), 2, 1, 0, 0, UInt16.MaxValue, 0, 0)
        Next
        myDevice.K5History.InitViewItem(20, 3458, 2, 1, 0, 0, UInt16.MaxValue, 0, 0)
        myDevice.K5History.InitViewItem(21, 3459, 2, 1, 0, 0, UInt16.MaxValue, 0, 0)
        For i As Integer = 0 To 9
            myDevice.K5History.InitViewItem(22 + i, CUShort(3945 + i), 2, 1, 0, 0, UInt16.MaxValue, 0, 0)
        Next

        'Leistungsmodul: switching counters of the outputs V1, V2, V3 and Betrieb (two words each)
        If IsNothing(myDevice.PowerModulCounterEdit) Then
            myDevice.PowerModulCounterEdit = New clsListEditVisuItems
            myDevice.PowerModulCounterEdit.AddItem(&HF38, "[n] Gasventil V1")
            myDevice.PowerModulCounterEdit.AddItem(&HF39, "")
            myDevice.PowerModulCounterEdit.AddItem(&HF3A, "[n] Gasventil V2")
            myDevice.PowerModulCounterEdit.AddItem(&HF3B, "")
            myDevice.PowerModulCounterEdit.AddItem(&HF3C, "[n] Gasventil V3")
            myDevice.PowerModulCounterEdit.AddItem(&HF3D, "")
            myDevice.PowerModulCounterEdit.AddItem(&HF54, "[n] Betrieb")
            myDevice.PowerModulCounterEdit.AddItem(&HF55, "")
        End If
        If IsNothing(myDevice.K5PowerModulStat) Then myDevice.Init_ListInfonumbers(myDevice.K5PowerModulStat, 8, Listtag.PowerStat)
        For i As Integer = 0 To 5
            myDevice.K5PowerModulStat.InitViewItem(i, CUShort(&HF38 + i), 2, 1, 0, 0, UInt16.MaxValue, 0, 0)
        Next
        For i As Integer = 0 To 1
            myDevice.K5PowerModulStat.InitViewItem(6 + i, CUShort(&HF54 + i), 2, 1, 0, 0, UInt16.MaxValue, 0, 0)
        Next
        ArrangeEdits(myDevice.PowerModulCounterEdit, GrpBxPowerModul)

        'Kundenname (two characters a word), PIN
        If IsNothing(myDevice.K5KundenName) Then myDevice.Init_ListInfonumbers(myDevice.K5KundenName, 10, Listtag.KdName)
        For i As Integer = 0 To 9
            myDevice.K5KundenName.InitViewItem(i, CUShort(&HF2E + i), 2, 1, 0, 0, UInt16.MaxValue, 0, 0)
        Next
        If IsNothing(myDevice.K5PIN) Then myDevice.Init_ListInfonumbers(myDevice.K5PIN, 1, Listtag.PIN)
        myDevice.K5PIN.InitViewItem(0, &HC52, 2, 1, 0, 0, 9999, 0, 0)

        'HW-Parameter (7), in the order ShowHWParas builds the configuration string; Kx last
        If IsNothing(myDevice.K5HWParas) Then myDevice.Init_ListInfonumbers(myDevice.K5HWParas, AnzHWParas, Listtag.HWParas)
        With myDevice.K5HWParas
            .InitViewItem(0, 3167, 2, 1, 0, 0, 1000, 0, 0)
            .InitViewItem(1, 3176, 2, 1, 0, 0, CbBxHWPara2.Items.Count - 1, 0, 0)
            .InitViewItem(2, 3826, 2, 1, 0, 0, CbBxHWPara3.Items.Count - 1, 0, 0)
            .InitViewItem(3, 3827, 2, 1, 0, 0, CbBxHWPara4.Items.Count - 1, 0, 0)
            .InitViewItem(4, 3828, 2, 1, 0, 0, CbBxHWPara5.Items.Count - 1, 0, 0)
            .InitViewItem(5, 3829, 2, 1, 0, 0, CbBxHWPara6.Items.Count - 1, 0, 0)
            .InitViewItem(6, 3166, 2, 1, 0, 0, 1, 0, 0)
        End With

        ' Project data is used only when both hardware and customer parameters were loaded.
        Dim bIniFromProjectData As Boolean = myDevice.K5HWParas.ProjectdataLoaded And myDevice.K5Paras.ProjectdataLoaded
        If bIniFromProjectData Then
            If myDevice.Identification.BeOnline = False Then
                myDevice.ConvertLoadedData(myDevice.K5HWParas)
                myDevice.ConvertLoadedData(myDevice.K5Paras)
                ShowHWParas()
                ProgBarParas.Value = 0
            Else
                ClearUserStat("")
                ClearStat()
                Call BtnReadHWParas_Click(Me, e)
            End If
            TC_SelectedIndexChanged(Me, e)
        Else
            If myDevice.Identification.BeOnline = True Then
                BtnReadHWParas_Click(Me, e)
                TC_SelectedIndexChanged(Me, e)
            End If
        End If
        ' A previous-generation file can only be taken over offline.
        GrpBxBCS3.Visible = Not myDevice.Identification.BeOnline
        ' In its place online: the customer name, read from and written to the device.
        GrpBxDevicename.Visible = myDevice.Identification.BeOnline

        iCountTimeout = 0
        DynamicTabs()

        ProgBarParas.Visible = False
        ProgBarParas.Value = 0

        ' PictureBox2 lies over the front panel; the timer paints the lamps into its image.
        PictureBox2.Location = PictureBox1.Location
        PictureBox2.Size = PictureBox1.Size
        PictureBox2.Image = PictureBox1.Image
        ' Behind the display, codes and states that the Designer adds after it, before the panel.
        PictureBox2.SendToBack()
        PictureBox1.SendToBack()

        TempAnzMerker = myDevice.TempAnz.Unit
        Set_Temperature_Unit()
        P22_changed()
        Disable_enable_buttons()
        ' As in the BCU560 window, every page but the hardware page (2) counts as read: choosing a
        ' page starts no read (offline its request is never answered); the Read buttons read.
        For i As Integer = 0 To aDataRead.Length - 1
            If i <> 2 Then aDataRead(i) = True
        Next
    End Sub

    ''' <summary>
    ''' Takes a parameter file of the previous generation (BCSoft3x, *.epk) into the project data
    ''' and shows it as BtnLoad does. The file holds one "InfoNr;value" line per parameter, the
    ''' value raw as the device holds it, like the [Parameter] lines of the .dev file.
    ''' </summary>
    Private Sub BtnLoadBCS3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLoadBCS3.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "BCSoft3x Epk-file (*.epk)|*.epk|All files (*.*)|*.*"
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        If myDevice.LoadBCS3Content(dlg.FileName) = TalriZo.Types.e_ErrorType.OK Then
            BtnLoad_Click(Me, e)
            Disable_enable_buttons()
        End If
    End Sub

End Class
