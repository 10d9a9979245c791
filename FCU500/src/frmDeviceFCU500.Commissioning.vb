' Runs the commissioning page of the device form. Buttons here read or write parameter sets,
' statistics, history, power-module status, hardware parameters and the PIN, and combo-box
' handlers keep dependent parameters consistent with each other. Each button handler first checks
' its own slot in the shared DataRW array and returns while that slot is set. Otherwise it starts
' an operation through a Start call on myDevice, then sets the slot and enables TimerK5. Write and
' reset actions also require a frmPasswordDlg match and copy the entered password into
' myDevice.DevicePin before starting. The parameter handlers call one another in chains, for
' example P51 into P53 into P54, and reset a conflicting control after showing a message.
Imports TalriZo
Imports TalriZo.clsEnumConverter
Imports TalriZo.Types
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage

#Region "Installation - Commissioning"
#Region "Paras"
    ''' <summary>
    ''' Runs in a fixed order: busy check, temperature limits, validate_Paras, check_Paras, transfer
    ''' from the dialog, change detection, password, then the write. Any failed step returns before
    ''' the device is touched.
    ''' </summary>
    Private Sub BtnParasWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnParasWrite.Click
        Dim aItems(myDevice.K5Paras.ViewItemInfonumber.Length - 1) As clsInfoNumberContent
        Dim i As Integer, aPass As frmPasswordDlg, AllDataSame As Boolean, z As Integer, x As Integer

        ' DataRW(0) is the busy slot for the parameter write, so a second click while it is set
        ' does nothing.
        If DataRW(0) Then
            Exit Sub
        End If

        ' The temperature limits are checked only when TempAnz.Unit is 1 or 2. CDbl throws on text
        ' that is not a number, so such text is reported as a parameter that is not OK.
        Try
        If myDevice.TempAnz.Unit = 1 Or myDevice.TempAnz.Unit = 2 Then
            ' Each field is checked separately and the first one that fails gets the focus. Only
            ' one problem is reported per click, and later fields are not checked until the
            ' earlier one passes.
            If Not CheckTempLimit(4215, CDbl(TxtBxP23.Text), True) Then
                TxtBxP23.Focus()
                Exit Sub
            End If
            If Not CheckTempLimit(4098, CDbl(TxtBxP24.Text), False) Then
                TxtBxP24.Focus()
                Exit Sub
            End If
            If Not CheckTempLimit(4097, CDbl(TxtBxP25.Text), False) Then
                TxtBxP25.Focus()
                Exit Sub
            End If
            If Not CheckTempLimit(4192, CDbl(TxtBxP26.Text), True) Then
                TxtBxP26.Focus()
                Exit Sub
            End If
        End If
        Catch ex As InvalidCastException
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End Try

        ' Both validations run only after the temperature limits have passed, and either one
        ' failing gives the same message.
        If Not validate_Paras() Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If

        If Not check_Paras() Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If

        ' Runs before the comparison below, which reads each item's Writedata against its Busdata.
        Paras_from_dlg()

        ' AllDataSame stays True only when every item's Busdata equals its Writedata; the loop
        ' stops at the first difference. An empty item list also leaves it True and reports no
        ' change.
        AllDataSame = True
        For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
            If myDevice.K5Paras.ViewItemInfonumber(i).Busdata <> myDevice.K5Paras.ViewItemInfonumber(i).Writedata Then
                AllDataSame = False
                Exit For
            End If
        Next

        If AllDataSame Then
            MessageBox.Show("No data changed!")

            Exit Sub
        End If
        ' The dialog is modal. Only Match > 0 lets the write proceed, and the entered password
        ' goes into DevicePin before any write starts. Otherwise the dialog is just disposed.
        aPass = New frmPasswordDlg
        aPass.ShowDialog()
        If aPass.Match > 0 Then
            myDevice.DevicePin = aPass.Password
            For x = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                If myDevice.K5Paras.ViewItemInfonumber(x).Busdata <> myDevice.K5Paras.ViewItemInfonumber(x).Writedata Then
                    myDevice.K5Paras.ViewItemInfonumber(x).DataValid = False
                    Exit For
                End If
            Next
            ' Unlike the read handlers, the busy slot and timer are set here before the write is
            ' started, not after a Start call reports success.
            TimerK5.Enabled = True
            DataRW(0) = True
            ' Every item whose Writedata differs from its Busdata is marked DataValid = False. For
            ' example, if only items 2 and 5 differ, just those two are marked before
            ' StartWriteParas.
            For z = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                If myDevice.K5Paras.ViewItemInfonumber(z).Busdata <> myDevice.K5Paras.ViewItemInfonumber(z).Writedata Then
                    myDevice.K5Paras.ViewItemInfonumber(z).DataValid = False
                End If
            Next
            myDevice.StartWriteParas()
        End If
        aPass.Dispose()
    End Sub
#End Region

#Region "Readback - Statusparameters"
    ''' <summary>
    ''' Fills each TextBox that is a direct child of the two containers with sText. Controls lists
    ''' only direct children, so text boxes inside nested panels are not reached. Text is set
    ''' late-bound on Object.
    ''' </summary>
    Private Sub ClearUserStat(ByVal sText As String)
        For Each aCtrl As Object In PanelUserErrors1.Controls
            If TypeOf aCtrl Is TextBox Then
                aCtrl.Text = sText
            End If
        Next

        For Each aCtrl In GrpBxUserCounter1.Controls
            If TypeOf aCtrl Is TextBox Then
                aCtrl.Text = sText
            End If
        Next
    End Sub

    ''' <summary>
    ''' DataRW(2) is shared with BtnResetUserStat, so reading and resetting the user statistics
    ''' exclude each other. On a True start both slot 2 and slot 9 are set. On False nothing is set,
    ''' and the button can be clicked again.
    ''' </summary>
    Private Sub BtnReadUserStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadUserStat.Click

        If DataRW(2) Then
            Exit Sub
        End If

        ClearUserStat("")
        If myDevice.StartReadCompleteUserStat() Then
            DataRW(2) = True
            DataRW(9) = True
            TimerK5.Enabled = True
        End If
    End Sub

    Private Sub ClearStat()
        For Each aCtrl As Object In PanelErrors1.Controls
            If TypeOf aCtrl Is TextBox Then
                aCtrl.Text = ""
            End If
        Next

        For Each aCtrl In GrpBxCounter1.Controls
            If TypeOf aCtrl Is TextBox Then
                aCtrl.Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the user statistics read, with slots 3 and 8.
    ''' </summary>
    Private Sub BtnReadStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadStat.Click

        If DataRW(3) Then
            Exit Sub
        End If

        ClearStat()
        If myDevice.StartReadCompleteRalravioStat() Then
            DataRW(3) = True
            DataRW(8) = True
            TimerK5.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' History fields are cleared to "--" rather than to empty text.
    ''' </summary>
    Private Sub ClearHistory()
        For Each aCtrl As Object In GrpBxHistorie.Controls
            If TypeOf aCtrl Is TextBox Then
                aCtrl.Text = "--"
            End If
        Next
    End Sub

    ''' <summary>
    ''' DataRW(4) is shared with BtnResetHistorie.
    ''' </summary>
    Private Sub BtnReadHistorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadHistorie.Click
        Dim ret As Boolean

        If DataRW(4) Then
            Exit Sub
        End If

        ClearHistory()
        ' With iFW at 3 or above, both calls run. The result of StartReadHistory is discarded, and
        ' only StartStreamHistory decides whether the busy slot and timer are set. Below 3,
        ' StartReadHistory alone decides.
        If iFW >= 3 Then
            myDevice.StartReadHistory()

            ret = myDevice.StartStreamHistory()
            If ret Then
                DataRW(4) = True
                TimerK5.Enabled = True
            End If
        Else
            ret = myDevice.StartReadHistory()
            If ret Then
                DataRW(4) = True
                TimerK5.Enabled = True
            End If
        End If
    End Sub

#End Region

#Region "Readback - Power Mosulstatus"
    Private Sub ClearPowerModulStat()
        For Each aCtrl As Object In GrpBxPowerModul.Controls
            If TypeOf aCtrl Is TextBox Then
                aCtrl.Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses slot 5; the timer is enabled only when the start call returns True.
    ''' </summary>
    Private Sub BtnReadPowerStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadPowerStat.Click

        If DataRW(5) Then
            Exit Sub
        End If

        ClearPowerModulStat()
        If myDevice.StartReadPowermodulStat() Then
            DataRW(5) = True
            TimerK5.Enabled = True
        End If
    End Sub
#End Region

#Region "Reset Stat"
    ''' <summary>
    ''' A confirmation box comes before the password dialog. Only an explicit No stops the reset.
    ''' The busy slot and timer are set whenever the password matches, whatever StartResetUserStat
    ''' does.
    ''' </summary>
    Private Sub BtnResetUserStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResetUserStat.Click
        Dim sStat As String, sReset As String, ret As DialogResult, aPass As frmPasswordDlg

        If DataRW(2) Then
            Exit Sub
        End If

        sStat = msg("stat")
        sReset = msg("reStat")
        ret = MessageBox.Show(sStat, sReset, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ret = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        aPass = New frmPasswordDlg
        aPass.ShowDialog()
        If aPass.Match > 0 Then
            myDevice.DevicePin = aPass.Password
            myDevice.StartResetUserStat()

            DataRW(2) = True
            TimerK5.Enabled = True
        End If
        aPass.Dispose()
    End Sub

    ''' <summary>
    ''' Follows the same sequence as BtnResetUserStat, but uses the history texts and slot 4.
    ''' </summary>
    Private Sub BtnResetHistorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResetHistorie.Click
        Dim sStat As String, sReset As String, ret As DialogResult, aPass As frmPasswordDlg

        If DataRW(4) Then
            Exit Sub
        End If

        sStat = msg("hstat")
        sReset = msg("reHist")
        ret = MessageBox.Show(sStat, sReset, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ret = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        aPass = New frmPasswordDlg
        aPass.ShowDialog()
        If aPass.Match > 0 Then
            myDevice.DevicePin = aPass.Password
            myDevice.StartResetHistory()

            DataRW(4) = True
            TimerK5.Enabled = True
        End If
        aPass.Dispose()
    End Sub
#End Region

#Region "PIN"
    ''' <summary>
    ''' Checks run in order: both fields filled, each convertible by CInt, equal, then within 0 to
    ''' UShort.MaxValue. The first failure shows its message and stops.
    ''' </summary>
    Private Sub BtnChangePIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChangePIN.Click
        Dim aPass As frmPasswordDlg, NewPin As Integer, NewPin2 As Integer, ex As Exception, aNewPin As UShort

        If DataRW(6) Then
            Exit Sub
        End If

        If TxtBxNewPIN.Text = "" Then
            MessageBox.Show("New PIN is missing")
            Exit Sub
        End If
        If TxtBxNewPIN2.Text = "" Then
            MessageBox.Show("2. PIN is missing")
            Exit Sub
        End If

        Try
            ' CInt rounds a decimal entry, so "12.6" becomes 13. A value beyond Integer range
            ' throws, and the Catch reports it as invalid.
            NewPin = CInt(TxtBxNewPIN.Text)
        Catch ex
            MessageBox.Show("New PIN is invalid")
            Exit Sub
        End Try

        Try
            NewPin2 = CInt(TxtBxNewPIN2.Text)
        Catch ex
            MessageBox.Show("2. PIN is invalid")
            Exit Sub
        End Try

        If NewPin <> NewPin2 Then
            MessageBox.Show("New PIN <> 2. PIN")
            Exit Sub
        End If
        ' This range check is what keeps CUShort below from overflowing. For example, 70000 passes
        ' CInt but is rejected here.
        If NewPin < 0 Or NewPin > UShort.MaxValue Then
            MessageBox.Show("New PIN is invalid")
            Exit Sub
        End If

        aPass = New frmPasswordDlg
        aPass.ShowDialog()
        If aPass.Match > 0 Then
            myDevice.DevicePin = aPass.Password
            aNewPin = CUShort(NewPin)
            myDevice.StartWritePIN(aNewPin)
            NewPin = aNewPin
            DataRW(6) = True
            TimerK5.Enabled = True
        End If
        aPass.Dispose()
    End Sub
#End Region

#Region "HW-Parameter"
    ''' <summary>
    ''' SelectedIndex = -1 leaves each combo box with no selection.
    ''' </summary>
    Private Sub ClearHWParameter()
        LblHWParasStr.Text = ""
        TxtBxHWPara1.Text = ""
        CbBxHWPara2.SelectedIndex = -1
        CbBxHWPara3.SelectedIndex = -1
        CbBxHWPara4.SelectedIndex = -1
        CbBxHWPara5.SelectedIndex = -1
        CbBxHWPara6.SelectedIndex = -1
        ChkBxHWPara7.Checked = False
    End Sub

    ''' <summary>
    ''' Uses slot 7. On success the device is flagged online and a progress bar is shown. The bar's
    ''' Maximum is the item count minus one, so 7 hardware items give a range of 0 to 6.
    ''' </summary>
    Private Sub BtnReadHWParas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadHWParas.Click
        Dim ret As Boolean

        If DataRW(7) Then
            Exit Sub
        End If

        ClearHWParameter()
        ret = myDevice.StartReadHWParas()
        If ret Then
            myDevice.Identification.BeOnline = True

            DataRW(7) = True
            TimerK5.Enabled = True

            ProgBarParas.Visible = True
            ProgBarParas.Value = 0
            ProgBarParas.Maximum = myDevice.K5HWParas.ViewItemInfonumber.Length - 1
        End If
    End Sub

    ''' <summary>
    ''' Maps each hardware item's info number to its dialog control. The text box supplies text, and
    ''' each combo box supplies its SelectedIndex, which is -1 when nothing is chosen. Info number
    ''' 3166 always gets 0. An unknown number shows a message and the loop carries on with the next
    ''' item.
    ''' </summary>
    Private Sub HWParas_from_dlg()
        Dim i As Integer, infonumber As Integer, aItem As clsViewItemInfonumber

        For i = 0 To myDevice.K5HWParas.ViewItemInfonumber.Length - 1
            aItem = myDevice.K5HWParas.ViewItemInfonumber(i)
            infonumber = aItem.InfoNumber
            Select Case infonumber
                Case 3167
                    myDevice.K5HWParas.ConvertToWritedata(aItem.InfoNumber, TxtBxHWPara1.Text)

                Case 3176
                    myDevice.K5HWParas.ConvertToWritedata(aItem.InfoNumber, CbBxHWPara2.SelectedIndex)

                Case 3826
                    myDevice.K5HWParas.ConvertToWritedata(aItem.InfoNumber, CbBxHWPara3.SelectedIndex)

                Case 3827
                    myDevice.K5HWParas.ConvertToWritedata(aItem.InfoNumber, CbBxHWPara4.SelectedIndex)

                Case 3828
                    myDevice.K5HWParas.ConvertToWritedata(aItem.InfoNumber, CbBxHWPara5.SelectedIndex)

                Case 3829
                    myDevice.K5HWParas.ConvertToWritedata(aItem.InfoNumber, CbBxHWPara6.SelectedIndex)

                Case 3166
                    myDevice.K5HWParas.ConvertToWritedata(aItem.InfoNumber, 0)

                Case Else
                    MessageBox.Show("Unbehandelte Infonummer(HWParas_from_dlg): " & infonumber.ToString)
            End Select
            aItem = Nothing
        Next

    End Sub
#End Region

#Region "P71-Druck_Durchfluss"


    ''' <summary>
    ''' Index 1 is accepted only when the form caption contains one of the two spellings checked,
    ''' and then the user is only told about the follow-on settings. In any other caption, P71 is
    ''' reset to 0. That raises SelectedIndexChanged again, so P71_Changed re-enters with index 0
    ''' before the checks below run.
    ''' </summary>
    Private Sub P71_Changed()
        Dim sText As String
        If CbbxP71.SelectedIndex = 1 Then
            If Me.Text.IndexOf("FCU505") > -1 Or Me.Text.IndexOf("FCU 505") > -1 Then
                sText = CbbxP71.Text & vbNewLine
                sText = sText & "P10 will be set to 1" & vbNewLine
                sText = sText & "P34 will be set to 0" & vbNewLine
                sText = sText & "P37 will be set to 0" & vbNewLine
                sText = sText & "P62 will be set to 0" & vbNewLine
                MessageBox.Show(sText)
            Else
                sText = "500-Variant" & vbNewLine
                sText = sText & "Error: P71 = " & CbbxP71.Text & "!" & vbNewLine
                sText = sText & "P71 will be set to 0" & vbNewLine
                MessageBox.Show(sText)
                CbbxP71.SelectedIndex = 0
            End If
        End If
        P71Dynamic()
        check_P10(CbbxP71, "P71")
        check_P12(CbbxP71, "P71")
        check_P13(CbbxP71, "P71")
        check_P15(CbbxP71, "P71")
        check_P35(CbbxP71, "P71")
    End Sub

    Private Sub CbbxP71_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP71.SelectedIndexChanged
        ' Changes made while Tag is not 0 bypass P71_Changed entirely.
        If CbbxP71.Tag = 0 Then
            P71_Changed()
        End If
    End Sub
#End Region

#Region "P51 - Programmvarianten"
    ''' <summary>
    ''' For index 0 or 4, P53 is forced to 0, and P53_changed is called explicitly because assigning
    ''' the same index raises no change event. P56 and P59 get fixed values, P55 to P60 are
    ''' disabled, and P70 index 1 is refused. The else branch re-enables P53, P56, P59 and P60; it
    ''' leaves P57 to P53_changed and P55 as it is.
    ''' </summary>
    Private Sub P51_changed()
        Dim sText As String
        If CbbxP51.SelectedIndex = 0 Or CbbxP51.SelectedIndex = 4 Then
            CbbxP53.SelectedIndex = 0
            CbbxP53.Enabled = False
            P53_changed()
            TxtBxP56.Text = "10"
            TxtBxP59.Text = "2"
            TxtBxP55.Enabled = False
            TxtBxP56.Enabled = False
            TxtBxP57.Enabled = False
            TxtBxP59.Enabled = False
            TxtBxP60.Enabled = False
            If CbbxP70.SelectedIndex = 1 Then
                sText = "P51 = " & CbbxP51.Text & vbNewLine
                sText = sText & "Error: P70 = " & CbbxP70.Text & "!" & vbNewLine
                sText = sText & "P70 will be modified to 0."
                MessageBox.Show(sText)
                CbbxP70.SelectedIndex = 0
            End If
        Else
            CbbxP53.Enabled = True

            TxtBxP56.Enabled = True
            TxtBxP59.Enabled = True
            TxtBxP60.Enabled = True
        End If
    End Sub

    Private Sub CbbxP51_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP51.SelectedIndexChanged
        P51_changed()
    End Sub
#End Region

#Region "P70-Heizung"
    ''' <summary>
    ''' Repeats the P51 rule from the P70 side, so P70 index 1 is refused whichever of the two combo
    ''' boxes changes last.
    ''' </summary>
    Private Sub P70_changed()
        Dim sText As String
        If CbbxP51.SelectedIndex = 0 Or CbbxP51.SelectedIndex = 4 Then
            If CbbxP70.SelectedIndex = 1 Then
                sText = "P51 = " & CbbxP51.Text & vbNewLine
                sText = sText & "Error: P70 = " & CbbxP70.Text & "!" & vbNewLine
                sText = sText & "P70 will be modified to 0."
                MessageBox.Show(sText)
                CbbxP70.SelectedIndex = 0
            End If
        End If
        check_P10(CbbxP70, "P70")
        check_P12(CbbxP70, "P70")
        check_P13(CbbxP70, "P70")
        check_P15(CbbxP70, "P70")
        check_P35(CbbxP70, "P70")
    End Sub

    Private Sub CbbxP70_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP70.SelectedIndexChanged
        P70_changed()
    End Sub
#End Region

#Region "P53 - Wärmeverbrauch"
    ''' <summary>
    ''' P54 and P57 are editable only when P53 index is 2. Otherwise P54 is reset to 0 with its
    ''' handler called, and P57 is disabled and set to 10.
    ''' </summary>
    Private Sub P53_changed()
        If CbbxP53.SelectedIndex = 2 Then
            TxtBxP57.Enabled = True
            CbbxP54.Enabled = True
        Else
            CbbxP54.Enabled = False
            CbbxP54.SelectedIndex = 0
            P54_changed()
            TxtBxP57.Enabled = False
            TxtBxP57.Text = 10
        End If
    End Sub

    Private Sub CbbxP53_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP53.SelectedIndexChanged
        P53_changed()
    End Sub

#End Region

#Region "P40 - Entlüftung"
    ''' <summary>
    ''' A negative index, meaning nothing is selected, skips every rule.
    ''' </summary>
    Private Sub P40_changed()
        Dim sText As String

        If CbbxP40.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' P75 is enabled only for P40 index 1 or 3. A non-zero P75 survives only with P40 = 1, or
        ' with P40 = 3 and P75 below 2. For example, P40 = 3 with P75 = 2 is reset to 0.
        CbbxP75.Enabled = CbbxP40.SelectedIndex = 1 Or CbbxP40.SelectedIndex = 3
        LblP75.Enabled = CbbxP75.Enabled
        If CbbxP75.SelectedIndex > 0 Then
            If CbbxP40.SelectedIndex = 1 Or (CbbxP40.SelectedIndex = 3 And CbbxP75.SelectedIndex < 2) Then
            Else
                'P40 erlaubt daher P75 = 0
                sText = "P40 = " & CbbxP40.Text & vbNewLine
                sText = sText & "Error: P75 = " & CbbxP75.Text & "!" & vbNewLine
                sText = sText & "P75 will be modified to 0"
                MessageBox.Show(sText)
                CbbxP75.SelectedIndex = 0
            End If
        End If

        ' P69 index 1 is kept only with P40 at 2 or 3; P69_changed enforces the reverse direction.
        If CbbxP69.SelectedIndex = 1 Then
            If CbbxP40.SelectedIndex = 2 Or CbbxP40.SelectedIndex = 3 Then
                'nur P40 > 1 wirken
            Else
                sText = "P40 = " & CbbxP40.Text & vbNewLine
                sText = sText & "Error: P69 = " & CbbxP69.Text & "!" & vbNewLine
                sText = sText & "P69 will be modified to 0"
                MessageBox.Show(sText)
                CbbxP69.SelectedIndex = 0
            End If
        End If

        ' P40 = 0 disables P44 to P47 and writes their defaults. Any other index enables them only
        ' when the caption contains F1 or F2.
        If CbbxP40.SelectedIndex = 0 Then
            P32_changed()
            TxtBxP44.Enabled = False
            TxtBxP44.Text = "0"
            TxtBxP45.Enabled = False
            TxtBxP45.Text = "0"
            CbbxP46.Enabled = False
            CbbxP46.SelectedIndex = 0
            TxtBxP47.Enabled = False
            TxtBxP47.Text = "60"
        Else
            If Me.Text.IndexOf("F1") > -1 Or Me.Text.IndexOf("F2") > -1 Then
                TxtBxP44.Enabled = True
                TxtBxP45.Enabled = True
                CbbxP46.Enabled = True
                TxtBxP47.Enabled = True
            End If
        End If

        ' P41 and P42 are editable only for P40 index 3 in a caption containing F2. Otherwise they
        ' fall back to index 0 and "30".
        If CbbxP40.SelectedIndex = 3 And Me.Text.IndexOf("F2") > -1 Then
            CbbxP41.Enabled = True
            TxtBxP42.Enabled = True
        Else
            CbbxP41.Enabled = False
            CbbxP41.SelectedIndex = 0
            TxtBxP42.Enabled = False
            TxtBxP42.Text = "30"
        End If

        ' Captions with F1 cap P40 at index 1, and captions with F2 lift index 1 or 2 to 3. Each
        ' assignment re-raises SelectedIndexChanged, so P40_changed runs again with the corrected
        ' value before check_p38 below.
        If CbbxP40.SelectedIndex >= 3 And Me.Text.IndexOf("F1") > -1 Then
            sText = "F1 Variant" & vbNewLine
            sText = sText & "Error: P40 = " & CbbxP40.Text & "!" & vbNewLine
            sText = sText & "P40 will be modified to 1."
            MessageBox.Show(sText)
            CbbxP40.SelectedIndex = 1
        End If

        If (CbbxP40.SelectedIndex = 1 Or CbbxP40.SelectedIndex = 2) And Me.Text.IndexOf("F2") > -1 Then
            sText = "F2 Variant" & vbNewLine
            sText = sText & "Error: P40 = " & CbbxP40.Text & "!" & vbNewLine
            sText = sText & "P40 will be modified to 3."
            MessageBox.Show(sText)
            CbbxP40.SelectedIndex = 3
        End If
        check_p38()

    End Sub

    Private Sub CbbxP40_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP40.SelectedIndexChanged
        P40_changed()
    End Sub
#End Region

#Region "P69 - Ausgabe Heizungsenergie"
    ''' <summary>
    ''' When P40 is 2 or 3, P69 is forced to 1. Together with the P40 rule, this keeps P69 = 1 tied
    ''' to P40 being 2 or 3.
    ''' </summary>
    Private Sub P69_changed()
        Dim sText As String
        If CbbxP69.SelectedIndex < 0 Then
            Exit Sub
        End If

        If CbbxP40.SelectedIndex = 2 Or CbbxP40.SelectedIndex = 3 Then
            If CbbxP69.SelectedIndex = 1 Then
            Else
                sText = "P40 = " & CbbxP40.Text & vbNewLine
                sText = sText & "P41 = " & CbbxP41.Text & "!" & vbNewLine
                sText = sText & "Error: P69 = " & CbbxP69.Text & "!" & vbNewLine
                sText = sText & "P69 will be modified to 1."
                MessageBox.Show(sText)
                CbbxP69.SelectedIndex = 1
            End If
        End If

        check_P10(CbbxP69, "P69")
        check_P12(CbbxP69, "P69")
        check_P13(CbbxP69, "P69")
        check_P15(CbbxP69, "P69")
        check_P35(CbbxP69, "P69")

        ' From firmware 3, P60 is editable only for P69 index 1 to 3. For example, P69 = 0 sets
        ' P60 to "2" and disables it along with both of its labels.
        If iFW >= 3 Then
            If CbbxP69.SelectedIndex < 1 Or CbbxP69.SelectedIndex > 3 Then
                TxtBxP60.Text = "2"
                TxtBxP60.Enabled = False
            Else
                TxtBxP60.Enabled = True
            End If
            Lbl60.Enabled = TxtBxP60.Enabled
            LblP60.Enabled = TxtBxP60.Enabled
        End If
    End Sub

    Private Sub CbbxP69_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP69.SelectedIndexChanged
        P69_changed()
    End Sub
#End Region

    ''' <summary>
    ''' Only when P35 is at index 0 is aCbbx at MaxIndex (4, or 5 for P71 and P72) a conflict.
    ''' showMessageResult decides the outcome: True resets aCbbx to 0 and returns True, False leaves
    ''' the value and returns False. Every other case returns True. For example, P70 at index 4 with
    ''' P35 at 0 prompts.
    ''' </summary>
    Private Function check_P35(ByRef aCbbx As ComboBox, ByVal ParaName As String) As Boolean
        Dim MaxIndex As Integer = 4
        Dim ret As Boolean
        If ParaName = "P71" Or ParaName = "P72" Then
            MaxIndex = 5
        End If
        If CbbxP35.SelectedIndex = 0 Then
            If aCbbx.SelectedIndex = MaxIndex Then
                ret = showMessageResult("P35 = " & CbbxP35.SelectedItem.ToString, _
                                        "Error:" & ParaName & " = " & aCbbx.SelectedItem.ToString & "!", _
                                        ParaName & " will be modified to 0")
                If ret Then
                    aCbbx.SelectedIndex = 0
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

#Region "P35 - Totalisatorverhalten"
    ''' <summary>
    ''' With the caption check matching, P34 text exactly "0" forces P35 back to index 0 before the
    ''' dependent checks run over P69 to P73.
    ''' </summary>
    Private Sub P35_changed()
        If Me.Text.IndexOf("FCU500") > -1 Or Me.Text.IndexOf("FCU 500") > -1 Then
            If TxtBxP34.Text = "0" And CbbxP35.SelectedIndex > 0 Then
                CbbxP35.SelectedIndex = 0
            End If
        End If
        check_p38()
        check_p32()

        check_P35(CbbxP69, "P69")
        check_P35(CbbxP70, "P70")
        check_P35(CbbxP71, "P71")
        check_P35(CbbxP72, "P72")
        check_P35(CbbxP73, "P73")

    End Sub

    Private Sub CbbxP35_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP35.SelectedIndexChanged
        P35_changed()
    End Sub

#End Region

    ''' <summary>
    ''' Has the same shape as check_P35, but keyed on P15 index 0 with MaxIndex 3, or 4 for P71 and
    ''' P72, and it builds the message from Text.
    ''' </summary>
    Private Function check_P15(ByRef aCbbx As ComboBox, ByVal ParaName As String) As Boolean
        Dim MaxIndex As Integer = 3
        Dim ret As Boolean
        If ParaName = "P71" Or ParaName = "P72" Then
            MaxIndex = 4
        End If
        If CbbxP15.SelectedIndex = 0 Then
            If aCbbx.SelectedIndex = MaxIndex Then
                ret = showMessageResult("P15 = " & CbbxP15.Text, _
                                        "Error: " & ParaName & " = " & aCbbx.Text & "!", _
                                        ParaName & " will be modified to 0.")
                If ret Then
                    aCbbx.SelectedIndex = 0
                    Return True
                Else
                    Return False

                End If
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

#End Region

End Class
