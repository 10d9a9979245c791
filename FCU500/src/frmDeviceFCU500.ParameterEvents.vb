' Handles events from the FCU500 device form's parameter and statistics controls, and sends the HB
' commands from its buttons. When one parameter combo box or text box changes, the code checks it
' against the other parameters and may correct it. A correction sets SelectedIndex or Text, which
' raises that control's own changed event, so the checks run again until no rule applies. The tab
' handlers use the aDataRead flags so that each block of data is read from the device once. The HB
' buttons send K8 requests through myDevice.myDataInterface, and every request takes the next
' HBCounter value.
Imports TalriZo.FunctionCall
Imports TalriZo.Types
Imports TalriZo.Constants
Imports TalriZo.UserInterfaceReaktionList
Imports System.Reflection.Assembly

Partial Public Class frmDeviceFCU500
	Inherits System.Windows.Forms.Form
	Implements TalriZo.iSetLanguage

    ''' <summary>
    ''' check_p38 runs before check_p32, so P38 is already corrected when the P32 rule is tested;
    ''' the five check_P15 calls then test every combo box from P69 to P73 against the new P15.
    ''' </summary>
    Private Sub CbbxP15_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP15.SelectedIndexChanged
        check_p38()
        check_p32()
        check_P15(CbbxP69, "P69")
        check_P15(CbbxP70, "P70")
        check_P15(CbbxP71, "P71")
        check_P15(CbbxP72, "P72")
        check_P15(CbbxP73, "P73")
    End Sub


    ''' <summary>
    ''' P32 may not be 1 while both P15 and P35 are at index 0. Resetting P32 to 0 raises
    ''' CbbxP32_SelectedIndexChanged, which calls this check again; with index 0 the check does
    ''' nothing.
    ''' </summary>
    Private Sub check_p32()
        Dim sErrMsg As String

        If CbbxP15.SelectedIndex = 0 And CbbxP35.SelectedIndex = 0 And CbbxP32.SelectedIndex = 1 Then
            sErrMsg = "P15 = " & CbbxP15.Text & vbNewLine
            sErrMsg = sErrMsg & "P35 = " & CbbxP35.Text & vbNewLine
            sErrMsg = sErrMsg & "Error: P32 = " & CbbxP32.Text & "!" & vbNewLine
            sErrMsg += "P32 will be modified to 0"
            MessageBox.Show(sErrMsg)
            CbbxP32.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' P32 index 2 is refused on an F0 variant or while P40 is at index 0; either case resets P32
    ''' to 0. The P15/P35 rule in check_p32 is then applied as well.
    ''' </summary>
    Private Sub P32_changed()
        Dim sVariant() As String
        Dim sErrMsg As String

        ' The variant text after the "(" of the caption decides which P32 values are allowed.
        sVariant = Split(Me.Text & "(", "(", 2)
        ' Appending "(" before splitting means sVariant always has a second element. A caption
        ' with no "(" gives an empty variant, so the F0 test fails. A caption such as "Dev (F0)"
        ' gives "F0)(" and the test matches.
        If CbbxP32.SelectedIndex = 2 And (sVariant(1).IndexOf("F0") > -1 Or CbbxP40.SelectedIndex = 0) Then
            If sVariant(1).IndexOf("F0") > -1 Then
                MessageBox.Show("F0-Variant: P32 = " & CbbxP32.Text & "! P32 will be modified to 0.")
            Else
                sErrMsg = "P40 = " & CbbxP40.Text & _
                "Error: P32 = " & CbbxP32.Text & "! P32 will be modified to 0."

                MessageBox.Show(sErrMsg)
            End If
            CbbxP32.SelectedIndex = 0
        End If
        check_p32()
    End Sub

    Private Sub CbbxP32_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP32.SelectedIndexChanged
        P32_changed()
    End Sub

    ''' <summary>
    ''' The rule applies only when the caption contains "FCU500" or "FCU 500". Only the exact text
    ''' "0" counts as zero: " 0" or "00" leave P35 enabled.
    ''' </summary>
    Private Sub TxtBxP34_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBxP34.TextChanged
        If Me.Text.IndexOf("FCU500") > -1 Or Me.Text.IndexOf("FCU 500") > -1 Then
            ' P35 is reset to index 0 before it is disabled, so a disabled P35 never keeps a
            ' non-zero choice.
            If TxtBxP34.Text = "0" Then
                CbbxP35.SelectedIndex = 0
            End If
            CbbxP35.Enabled = TxtBxP34.Text <> "0"
        End If
    End Sub

    ''' <summary>
    ''' P55 can be edited only while P54 is at index 1. With any other index, P55 is disabled and
    ''' its text is set to "0" by implicit conversion.
    ''' </summary>
    Private Sub P54_changed()
        If CbbxP54.SelectedIndex = 1 Then
            TxtBxP55.Enabled = True
        Else
            TxtBxP55.Enabled = False
            TxtBxP55.Text = 0
        End If
    End Sub

    Private Sub CbbxP54_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP54.SelectedIndexChanged
        P54_changed()
    End Sub

    ''' <summary>
    ''' Any of the first five tabs triggers the single parameter read and tab 5 triggers the single
    ''' Kd-name read. The flag is set after the call whatever the outcome, so a failed read is not
    ''' retried by switching tabs. Removing a page moves the pages after it down one index.
    ''' </summary>
    Private Sub TCParameter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCParameter.SelectedIndexChanged
        If TCParameter.SelectedIndex < 5 Then
            If Not aDataRead(0) Then
                BtnParasRead_Click(Me, e)
                aDataRead(0) = True
            End If
        End If

        If TCParameter.SelectedIndex = 5 Then
            If Not aDataRead(1) Then
                BtnReadKdName_Click(Me, e)
                aDataRead(1) = True
            End If
        End If


        ' With no selected tab, or on the Extras or Busmodul tab, the device, tool and file group
        ' boxes are hidden.
        Dim bParaToSave As Boolean = False
        If Not IsNothing(TCParameter.SelectedTab) Then
            bParaToSave = TCParameter.SelectedTab.Name <> TbPgExtras.Name And TCParameter.SelectedTab.Name <> TbPgBusmodul.Name
        End If
        GrpBxParasDev.Visible = bParaToSave
        GrpBxParaTool.Visible = bParaToSave
        GrpBxParasFile.Visible = bParaToSave
    End Sub


    ''' <summary>
    ''' Statistics are read only while the device is online; offline, switching tabs does nothing
    ''' and leaves every flag unchanged.
    ''' </summary>
    Private Sub TCStat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCStat.SelectedIndexChanged
        If myDevice.Identification.BeOnline Then
            If TCStat.SelectedIndex = 0 Then
                If Not aDataRead(3) Then
                    ' An Exit Sub here leaves aDataRead(3) False, so the read is tried again the
                    ' next time tab 0 is selected.
                    If Not myDevice.GetK9_Counter_Stream_Status(13) Then Exit Sub
                    BtnReadUserStat_Click(Me, e)
                    aDataRead(3) = True
                End If
            ElseIf TCStat.SelectedIndex = 1 Then
                ' Tab 1 needs two visits. The first visit only starts stream counter 12, sets
                ' DataRW(8) and aDataRead(7) and starts TimerK5. A later visit reads the
                ' statistics, once counter 12 reports ready.
                If Not aDataRead(4) Then
                    If Not aDataRead(7) Then
                        myDevice.StartStreamCounter(12)
                        DataRW(8) = True
                        aDataRead(7) = True
                        TimerK5.Enabled = True
                    Else
                        If Not myDevice.GetK9_Counter_Stream_Status(12) Then Exit Sub
                        BtnReadStat_Click(Me, e)
                        aDataRead(4) = True
                    End If
                End If
            ElseIf TCStat.SelectedIndex = 2 Then
                If Not aDataRead(5) Then
                    BtnReadHistorie_Click(Me, e)
                    aDataRead(5) = True
                End If
            ElseIf TCStat.SelectedIndex = 3 Then
                If Not aDataRead(6) Then
                    BtnReadPowerStat_Click(Me, e)
                    aDataRead(6) = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each dependency handler is called by hand after the defaults are loaded, so that enabled
    ''' states and cross-checks fit the new values. P71Dynamic runs last because it can force P10 to
    ''' 1 and zero P34, P37 and P62.
    ''' </summary>
    Private Sub BtnSetDefaultParas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDefaultParas.Click
        set_default_Paras()
        P10_changed()
        P20_changed()
        P22_changed()
        P32_changed()
        check_p38()
        P35_changed()
        P40_changed()
        P51_changed()
        P53_changed()
        P54_changed()
        P69_changed()
        P70_changed()
        P71Dynamic()
    End Sub

    ''' <summary>
    ''' bOK makes sure at most one correction message is shown per call. Once P38 has been forced to
    ''' 1 by the P15/P35 rule, the P40 rule cannot apply, because it needs P38 above 1.
    ''' </summary>
    Private Sub check_p38()
        Dim sErrMsg As String
        Dim bOK As Boolean
        bOK = True

        If CbbxP15.SelectedIndex = 0 And CbbxP35.SelectedIndex = 0 Then
            If CbbxP38.SelectedIndex = 0 Then
                sErrMsg = "P15 = " & CbbxP15.Text & vbNewLine
                sErrMsg = sErrMsg & "P35 = " & CbbxP35.Text & vbNewLine
                sErrMsg = sErrMsg & "Error: P38 = " & CbbxP38.Text & "!" & vbNewLine
                sErrMsg += "P38 will be modified to 1"
                MessageBox.Show(sErrMsg)
                ' This assignment raises CbbxP38_SelectedIndexChanged, which calls check_p38
                ' again. With index 1 neither rule matches, so the nested call stops.
                CbbxP38.SelectedIndex = 1
                bOK = False
            End If

        End If
        If bOK Then
            ' While P40 is at index 0, P38 is limited to indices 0 and 1; index 2 or higher is
            ' reset to 1.
            If CbbxP40.SelectedIndex = 0 And CbbxP38.SelectedIndex > 1 Then
                sErrMsg = "P40 = " & CbbxP40.Text & vbNewLine
                sErrMsg = sErrMsg & "Error: P38 = " & CbbxP38.Text & "!" & vbNewLine
                sErrMsg += "P38 will be modified to 1"
                MessageBox.Show(sErrMsg)
                CbbxP38.SelectedIndex = 1
            End If
        End If
    End Sub

    Private Sub CbbxP38_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP38.SelectedIndexChanged
        check_p38()
    End Sub

    ''' <summary>
    ''' P71 at index 1 zeroes and locks P34, P37 and P62 and requires P10 at index 1. Setting
    ''' TxtBxP34 to "0" raises TxtBxP34_TextChanged, which also resets P35 on FCU500 captions.
    ''' </summary>
    Private Sub P71Dynamic()
        If CbbxP71.SelectedIndex = 1 Then
            TxtBxP34.Text = "0"
            TxtBxP34.Enabled = False
            TxtBxP37.Text = "0"
            TxtBxP37.Enabled = False
            TxtBxP62.Text = "0"
            TxtBxP62.Enabled = False

            If CbBxP10.SelectedIndex <> 1 Then CbBxP10.SelectedIndex = 1
        Else
            TxtBxP34.Enabled = True
            ' P35 is re-enabled only when P34 is non-zero, the same rule that TxtBxP34_TextChanged
            ' applies.
            If Me.Text.IndexOf("FCU500") > -1 Or Me.Text.IndexOf("FCU 500") > -1 Then
                If TxtBxP34.Text <> "0" Then CbbxP35.Enabled = True
            End If
            TxtBxP37.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' The Boolean results of the five checks are ignored; any accepted correction has already been
    ''' written to CbbxP73.
    ''' </summary>
    Private Sub P73_changed()
        check_P10(CbbxP73, "P73")
        check_P12(CbbxP73, "P73")
        check_P13(CbbxP73, "P73")
        check_P15(CbbxP73, "P73")
        check_P35(CbbxP73, "P73")
    End Sub

    Private Sub CbbxP73_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP73.SelectedIndexChanged
        P73_changed()
    End Sub


    ''' <summary>
    ''' While P10 is at index 0, the given combo box may not use its "additional" index: 2, or 3 for
    ''' P71 and P72. Example: P10 = 0 and P71 = 3 asks the user; on True from showMessageResult P71
    ''' becomes 0 and True is returned. False is returned only when the user's answer leaves the
    ''' value unchanged.
    ''' </summary>
    Private Function check_P10(ByRef aCbbx As ComboBox, ByVal ParaName As String) As Boolean
        Dim iAdditional As Integer
        Dim iValue As Integer
        iAdditional = 2
        If ParaName = "P71" Or ParaName = "P72" Then iAdditional = 3
        iValue = aCbbx.SelectedIndex
        If CbBxP10.SelectedIndex = 0 Then
            If iValue <> iAdditional Then
                Return True
            Else
                ' SelectedItem is not Nothing here, because both indices have just been found to
                ' be 0 and iAdditional.
                If showMessageResult("P10 = " & CbBxP10.SelectedItem.ToString, _
                "Error:" & ParaName & " = " & aCbbx.SelectedItem.ToString & "!", _
                ParaName & " will be modified to 0") Then
                    aCbbx.SelectedIndex = 0
                    Return True
                Else
                    Return False
                End If
            End If
        Else
            Return True
        End If

    End Function


    ''' <summary>
    ''' P71 at index 1 needs P10 non-zero. Forcing P10 to 1 raises CbBxP10_SelectedIndexChanged, so
    ''' this routine runs again nested. With P10 = 1 every check_P10 call then returns True at once.
    ''' </summary>
    Private Sub P10_changed()
        Dim sErrMsg As String
        If CbbxP71.SelectedIndex = 1 Then
            If CbBxP10.SelectedIndex = 0 Then
                sErrMsg = "P71 = " & CbbxP71.Text & vbNewLine
                sErrMsg = sErrMsg & "Error: P10 = " & CbBxP10.Text & "!" & vbNewLine
                sErrMsg += "P10 will be modified to 1."
                MessageBox.Show(sErrMsg)
                CbBxP10.SelectedIndex = 1
            End If
        End If
        check_P10(CbbxP69, "P69")
        check_P10(CbbxP70, "P70")
        check_P10(CbbxP71, "P71")
        check_P10(CbbxP72, "P72")
        check_P10(CbbxP73, "P73")
    End Sub

    Private Sub CbBxP10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbBxP10.SelectedIndexChanged
        P10_changed()
    End Sub

    ''' <summary>
    ''' This works like check_P10 with P12 as the controlling value. The index that is not allowed
    ''' is 6, or 7 for P71 and P72. Example: P12 = 0 and P69 = 6 leads to the prompt.
    ''' </summary>
    Private Function check_P12(ByRef aCbbx As ComboBox, ByVal ParaName As String) As Boolean
        Dim iAdditional As Integer
        Dim iValue As Integer
        iAdditional = 6
        If ParaName = "P71" Or ParaName = "P72" Then iAdditional = 7
        iValue = aCbbx.SelectedIndex
        If CbbxP12.SelectedIndex = 0 Then
            If iValue <> iAdditional Then
                Return True
            Else
                If showMessageResult("P12 = " & CbbxP12.Text, _
                "Error: " & ParaName & " = " & aCbbx.Text & "!", _
                ParaName & " will be modified to 0.") Then
                    aCbbx.SelectedIndex = 0
                    Return True
                Else
                    Return False
                End If
            End If
        Else
            Return True
        End If
    End Function

    Private Sub P12_changed()
        check_P12(CbbxP69, "P69")
        check_P12(CbbxP70, "P70")
        check_P12(CbbxP71, "P71")
        check_P12(CbbxP72, "P72")
        check_P12(CbbxP73, "P73")
    End Sub

    Private Sub CbbxP12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP12.SelectedIndexChanged
        P12_changed()
    End Sub

    ''' <summary>
    ''' This works like check_P10 with P13 as the controlling value. The index that is not allowed
    ''' is 5, or 6 for P71 and P72. Example: P13 = 0 and P72 = 6 leads to the prompt.
    ''' </summary>
    Private Function check_P13(ByRef aCbbx As ComboBox, ByVal ParaName As String) As Boolean
        Dim iAdditional As Integer
        Dim iValue As Integer
        iAdditional = 5
        If ParaName = "P71" Or ParaName = "P72" Then iAdditional = 6
        iValue = aCbbx.SelectedIndex
        If CbbxP13.SelectedIndex = 0 Then
            If iValue <> iAdditional Then
                Return True
            Else
                If showMessageResult("P13 = " & CbbxP13.Text, _
                "Error: " & ParaName & " = " & aCbbx.Text & "!", _
                ParaName & " will be modified to 0.") Then
                    aCbbx.SelectedIndex = 0
                    Return True
                Else
                    Return False
                End If
            End If
        Else
            Return True
        End If
    End Function

    Private Sub P13_changed()
        check_P13(CbbxP69, "P69")
        check_P13(CbbxP70, "P70")
        check_P13(CbbxP71, "P71")
        check_P13(CbbxP72, "P72")
        check_P13(CbbxP73, "P73")
    End Sub

    Private Sub CbbxP13_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP13.SelectedIndexChanged
        P13_changed()
    End Sub

    ''' <summary>
    ''' bVisible affects only the controls of the variants that match. The C0 variant removes the TC
    ''' tab page for good. P60 and its labels follow only the firmware level iFW, shown from 3
    ''' upward, whatever bVisible is.
    ''' </summary>
    Private Sub VisibleParas(ByVal bVisible As Boolean)
        Dim sVariant() As String
        ' The variant text after the "(" of the caption decides which tabs and fields are shown.
        sVariant = Split(Me.Text & "(", "(", 2)
        If sVariant(1).IndexOf("C0") > -1 Then TCParameter.TabPages.Remove(TbPgTC)
        ' F0 switches P40, P41, P42 and P44 with their labels, while F1 switches only P41 and P42.
        If sVariant(1).IndexOf("F0") > -1 Then
            CbbxP40.Visible = bVisible
            LblP40.Visible = bVisible
            CbbxP41.Visible = bVisible
            LblP41.Visible = bVisible
            TxtBxP42.Visible = bVisible
            LblP42.Visible = bVisible
            TxtBxP44.Visible = bVisible
            LblP44.Visible = bVisible
        End If
        If sVariant(1).IndexOf("F1") > -1 Then
            CbbxP41.Visible = bVisible
            LblP41.Visible = bVisible
            TxtBxP42.Visible = bVisible
            LblP42.Visible = bVisible
        End If

        Lbl60.Visible = iFW >= 3
        TxtBxP60.Visible = iFW >= 3
        LblP60.Visible = iFW >= 3
    End Sub

    ''' <summary>
    ''' check_Paras is called only after validate_Paras has passed; both must be True for "Parameter
    ''' OK!".
    ''' </summary>
    Private Sub BtnValidateParas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnValidateParas.Click
        Dim bValOK As Boolean = True

        bValOK = validate_Paras()

        If Not bValOK Then
            MessageBox.Show("Parameter not OK!")
        Else
            If check_Paras() And bValOK Then
                MessageBox.Show("Parameter OK!")
            Else
                MessageBox.Show("Parameter not OK!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' P20 index 0 disables everything that depends on it. Example: index 2 enables P22 and P25,
    ''' disables P24, and enables P23 and P26 only from firmware 2 on. P24 is open only for indices
    ''' 1 and 3.
    ''' </summary>
    Private Sub P20_changed()
        CbbxP22.Enabled = CbbxP20.SelectedIndex <> 0
        LblP22.Enabled = CbbxP20.SelectedIndex <> 0
        TxtBxP23.Enabled = CbbxP20.SelectedIndex > 0 And iFW >= 2
        TxtBxP24.Enabled = CbbxP20.SelectedIndex = 1 Or CbbxP20.SelectedIndex = 3
        TxtBxP25.Enabled = CbbxP20.SelectedIndex >= 2
        TxtBxP26.Enabled = CbbxP20.SelectedIndex > 0 And iFW >= 2
    End Sub

    Private Sub CbbxP20_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP20.SelectedIndexChanged
        P20_changed()
    End Sub

    ''' <summary>
    ''' Any P22 index other than 0, 1 or 2, including -1 with nothing selected, leaves the limits,
    ''' label and tooltips unchanged.
    ''' </summary>
    Private Sub P22_changed()
        Dim cMaxTempP24 As Double
        Dim cMaxTempP25 As Double
        Select Case CbbxP22.SelectedIndex
            Case 0
                cMaxTempP24 = cMaxTemp_Thermo_TypK
                cMaxTempP25 = cMaxTemp_Thermo_TypK
            Case 1
                cMaxTempP24 = cMaxTemp_Thermo_TypN
                cMaxTempP25 = cMaxTemp_Thermo_TypN
            Case 2
                cMaxTempP24 = cMaxTemp_Thermo_TypS
                ' For index 2 the P25 maximum is 1473, while the P24 maximum comes from the type S
                ' constant.
                cMaxTempP25 = 273 + 1200
            Case Else
                Exit Sub
        End Select

        Dim sToolTip As String
        Dim UStart As UShort
        Dim UEnd As UShort
        If cMaxTempP24 > 0 Then
            ' Maximum values are scaled by 10 into a UShort and passed to clc_temp as high and low
            ' byte. Example: 1473 gives 14730, which is high 57 (14730 \ 256) and low 138. A
            ' scaled value above 65535 or below 0 raises an OverflowException.
            UEnd = cMaxTempP24 * 10
            LblP22Limits.Text = "[0..." & myDevice.clc_temp(UEnd \ &H100, UEnd Mod &H100, False).ToString & _
                " " & myDevice.TempAnz.UnitText.ToString & "]"
        End If
        ' The P24 maximum feeds id 4097 and the P25 maximum feeds id 4098, so the device-side
        ' limits follow the same type as the label and tooltips.
        Call myDevice.K5Paras.SetLimits(4098, 923, cMaxTempP25)
        Call myDevice.K5Paras.SetLimits(4097, 473, cMaxTempP24)

        ' &H2410 is 9232, ten times the 923 given with 4098, so this tooltip starts at that lower
        ' limit. &H127C below is 4732 and matches the 473 given with 4097.
        UStart = &H2410
        UEnd = cMaxTempP25 * 10
        sToolTip = myDevice.clc_temp(UStart \ &H100, UStart Mod &H100, False).ToString & _
            "..." & myDevice.clc_temp(UEnd \ &H100, UEnd Mod &H100, False).ToString
        ToolTipFCU.SetToolTip(TxtBxP24, sToolTip)

        UStart = &H127C
        UEnd = cMaxTempP24 * 10
        sToolTip = myDevice.clc_temp(UStart \ &H100, UStart Mod &H100, False).ToString & _
            "..." & myDevice.clc_temp(UEnd \ &H100, UEnd Mod &H100, False).ToString
        ToolTipFCU.SetToolTip(TxtBxP25, sToolTip)

    End Sub

    Private Sub CbbxP22_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP22.SelectedIndexChanged
        P22_changed()
    End Sub

    ''' <summary>
    ''' The counter is advanced before the mode request and the activate request, so the request
    ''' carries a new HBCounter. The mode group is enabled with the Anlauf option preselected, then
    ''' info number 3810 is read.
    ''' </summary>
    Private Sub BtnActivateHB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnActivateHB.Click

        IncHBCnt()
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 2, 0, 0, 0, 0, 0, 0)
        CurrentHBCmd = 0
        GrpBxHBModeSoll.Enabled = True
        RBtnAnlaufAnsteuern.Checked = True
        Dim InfoNo(0) As clsInfoNumberContent
        InfoNo(0) = New clsInfoNumberContent
        InfoNo(0).Content = 32768
        InfoNo(0).Result = Nothing
        InfoNo(0).InfoNumber = 3810

        myDevice.myDataInterface.ReadInfoNumbers_ID(myDevice, &H32, InfoNo)
    End Sub

    ''' <summary>
    ''' HBCounter counts 0 to 255 and wraps: 255 becomes 0, not 256.
    ''' </summary>
    Private Sub IncHBCnt()
        If HBCounter < 255 Then
            HBCounter += 1
        Else
            HBCounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Two K8 requests with commands 3 and then 1 are sent, each with its own counter step, before
    ''' RequestMode is set back to all zeros. All HB buttons, tags and checkboxes then return to
    ''' their idle state.
    ''' </summary>
    Private Sub BtnDeactivateHB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeactivateHB.Click
        IncHBCnt()
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 3, 0, 0, 0, 0, 0, 0)

        IncHBCnt()

        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 1, 0, 0, 0, 0, 0, 0)
        CurrentHBCmd = 0
        myDevice.myDataInterface.RequestMode(myDevice, 0, 0, 0)
        GrpBxHBModeSoll.Enabled = False
        BtnHBBack.Tag = 0
        BtnHBDown.Tag = 0
        BtnHBUp.Tag = 0
        ChkBxHBStart.Checked = False
        ChkBxHBVentilation.Checked = False
        ChkBxHBReset.Checked = False
        ChkBxBusOpen.Checked = False
        ChkBxBusClose.Checked = False
        ChkBxBusSPS.Checked = False
    End Sub

    ''' <summary>
    ''' While the mode group is enabled, the selected option sends command 4, 9 or 13 and enables
    ''' Back. While it is disabled, only the Anlauf option sends command 4.
    ''' </summary>
    Private Sub BtnHBOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHBOK.Click
        IncHBCnt()
        If GrpBxHBModeSoll.Enabled Then
            BtnHBBack.Tag = 0
            If RBtnAnlaufAnsteuern.Checked Then
                myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 4, 0, 0, 0, 0, 0, 0)
            ElseIf RBtnKlappeJustieren.Checked Then
                myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 9, 0, 0, 0, 0, 0, 0)
            Else
                myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 13, 0, 0, 0, 0, 0, 0)
                CurrentHBCmd = 13
            End If
            BtnHBBack.Enabled = True
        Else
            If RBtnAnlaufAnsteuern.Checked Then
                myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 4, 0, 0, 0, 0, 0, 0)
            End If
        End If
        ' The adjust step runs only while CbBxKlappeJust is still unlocked. BtnHBBack.Tag = 1
        ' marks the adjust session, and the combo box is locked until Back ends the session.
        If RBtnKlappeJustieren.Checked And CbBxKlappeJust.Enabled Then
            BtnHBBack.Tag = 1
            CbBxKlappeJust.Enabled = False
            BtnHBDown.Tag = 0
            BtnHBUp.Tag = 0
            ' With nothing selected, the first adjust choice is used. The choices send 10, 12, 11
            ' and 9; only choice 3 sets the Up/Down tags to 1.
            If CbBxKlappeJust.SelectedIndex < 0 Then CbBxKlappeJust.SelectedIndex = 0
            Select Case CbBxKlappeJust.SelectedIndex
                Case 0
                    myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 10, 0, 0, 0, 0, 0, 0)
                Case 1
                    myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 12, 0, 0, 0, 0, 0, 0)
                Case 2
                    myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 11, 0, 0, 0, 0, 0, 0)
                Case 3
                    BtnHBDown.Tag = 1
                    BtnHBUp.Tag = 1
                    myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 9, 0, 0, 0, 0, 0, 0)
            End Select
        End If
        CurrentHBCmd = 0
    End Sub

    ''' <summary>
    ''' Command 8 is sent only during an adjust session with the mode group disabled; in every other
    ''' state Back sends command 3.
    ''' </summary>
    Private Sub BtnHBBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHBBack.Click
        IncHBCnt()
        If RBtnKlappeJustieren.Checked And BtnHBBack.Tag = 1 _
            And Not GrpBxHBModeSoll.Enabled Then
            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 8, 0, 0, 0, 0, 0, 0)
        Else
            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, &HA, &H8002, 3, 1, HBMasterAdr, HBCounter, 3, 0, 0, 0, 0, 0, 0)
        End If
        CurrentHBCmd = 0
        ' Tag 1 ends only the adjust session and unlocks the combo box. Otherwise the mode group
        ' is re-enabled and Back is disabled. In both cases the Up/Down tags, pressed flags and
        ' buttons are cleared.
        If BtnHBBack.Tag = 1 Then
            BtnHBBack.Tag = 0
            CbBxKlappeJust.Enabled = True
        Else
            GrpBxHBModeSoll.Enabled = True
            BtnHBBack.Enabled = False
        End If
        BtnHBUp.Tag = 0
        BtnHBDown.Tag = 0
        BtnHBDown_down = False
        BtnHBUp_down = False
        BtnHBDown.Enabled = False
        BtnHBUp.Enabled = False
    End Sub

End Class
