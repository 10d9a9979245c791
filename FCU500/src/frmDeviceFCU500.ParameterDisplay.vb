' Fills the FCU500 device window from parameter lists read from the device. Each handler walks an
' array of info-number entries, skips entries not marked DataValid, and routes each value by its
' info number to a combo box, a text box, a stored limit or a statistics editor. ShowParas and
' ShowHWParas count the valid entries to drive the shared ProgBarParas bar, which is hidden once
' the count reaches its maximum. ShowParas can then rerun the handlers for dependent controls.
' ShowHWParas builds the hardware configuration string that goes to the label, the device
' identification and the tab layout. GetFcodeText and GetCounterText look up display texts among
' the items of two combo boxes, and the statistics handlers use GetFcodeText to label an editor
' the first time an info number appears.
Imports System.Math
Imports TalriZo
Imports FCU500.clsDeviceFCU500

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage

    ''' <summary>
    ''' Shows one parameter list in the window's controls, and withDynamic asks for the
    ''' dependent-control handlers to run afterwards. An info number with no case stops TimerK5 and
    ''' reports it, and the loop then goes on. Any exception ends the whole pass with a message box,
    ''' and controls already set keep their new values.
    ''' </summary>
    Private Sub ShowParas(ByVal myList As clsDeviceFCU500.clsListInfonumbers, ByVal withDynamic As Boolean)
        Dim ip As UInt16
        Dim lip As Integer
        Dim comp1 As Byte
        Dim comp2 As Byte
        Dim lVal As Integer = 0
        Dim uVal As UInt16 = 0
        Dim Index As Integer
        Dim A As Long

        Try
            For lip = 0 To (myList.ViewItemInfonumber.Length - 1)
                If myList.ViewItemInfonumber(lip).DataValid Then
                    ' Index counts only valid entries and later becomes the progress bar value.
                    Index += 1
                    ip = myList.ViewItemInfonumber(lip).InfoNumber
                    lVal = myList.ViewItemInfonumber(lip).Userdata
                    ' Only non-negative Userdata is converted, because converting a negative value
                    ' to UInt16 throws OverflowException. No list has a negative index: a value
                    ' past every list clears the selection.
                    If lVal >= 0 Then
                        uVal = CType(lVal, UInt16)
                    Else
                        uVal = Short.MaxValue
                    End If
                    ' Busdata is split into its low byte (comp1) and high byte (comp2), so 0x1234
                    ' gives comp1 = 0x34 and comp2 = 0x12. Only the temperature cases use them.
                    comp1 = myList.ViewItemInfonumber(lip).Busdata Mod 256
                    comp2 = CType(myList.ViewItemInfonumber(lip).Busdata \ 256, Byte)

                    ' Each case is keyed by info number, and the trailing comment names the
                    ' parameter. Combo-box cases get uVal, text-box cases get the raw signed
                    ' Userdata with its sign, and temperature cases get the split Busdata.
                    Select Case ip
                        Case 3157 'P10
                            SetIndex(CbBxP10, uVal)
                        Case 3798 'P12
                            SetIndex(CbbxP12, uVal)
                        Case 3799 'P13
                            SetIndex(CbbxP13, uVal)
                        Case 3800 'P15
                            SetIndex(CbbxP15, uVal)
                        Case 3802 'P19
                            SetIndex(CbbxP19, uVal)
                        Case 3803 'P20
                            SetIndex(CbbxP20, uVal)
                        Case 3804 'P22
                            SetIndex(CbbxP22, uVal)
                        Case 4098 'P24
                            ' clc_temp takes the high byte first, then the low byte. P24 and P25
                            ' pass False as the third argument, and P23 and P26 pass True.
                            TxtBxP24.Text = myDevice.clc_temp(comp2, comp1, False).ToString
                        Case 4097 'P25
                            TxtBxP25.Text = myDevice.clc_temp(comp2, comp1, False).ToString
                        Case 4215 'P23
                            TxtBxP23.Text = myDevice.clc_temp(comp2, comp1, True).ToString
                        Case 4192 'P26
                            TxtBxP26.Text = myDevice.clc_temp(comp2, comp1, True).ToString
                        Case 3805 'P27
                            SetIndex(CbbxP27, uVal)
                        Case 3138 'P29
                            SetIndex(CbbxP29, uVal)
                        Case 3143 'P30
                            TxtBxP30.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 4183 'P31
                            ' P31 passes Userdata itself rather than uVal, so a negative value
                            ' reaches SetIndex unchanged.
                            SetIndex(CbbxP31, CType(myList.ViewItemInfonumber(lip).Userdata, Integer))
                        Case 3806 'P32
                            SetIndex(CbbxP32, uVal)
                        Case 3807 'P34
                            TxtBxP34.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 3808 'P35
                            SetIndex(CbbxP35, uVal)
                        Case 518 'P37
                            TxtBxP37.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 3809 'P38
                            SetIndex(CbbxP38, uVal)
                        Case 3810 'P40
                            SetIndex(CbbxP40, uVal)
                        Case 3811 'P41
                            SetIndex(CbbxP41, uVal)
                        Case 3812 'P42
                            TxtBxP42.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 3813 'P44
                            TxtBxP44.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 3814 'P45
                            TxtBxP45.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 4184 'P46
                            SetIndex(CbbxP46, uVal)
                        Case 3815 'P47
                            TxtBxP47.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                            ' The raw text set on the previous line is overwritten at once: P47
                            ' shows Userdata divided by 60 with integer division, so 125 becomes 2
                            ' and 59 becomes 0.
                            A = CType(myList.ViewItemInfonumber(lip).Userdata, Long)
                            TxtBxP47.Text = (A \ 60).ToString
                        Case 3816 'P51
                            SetIndex(CbbxP51, uVal)
                        Case 3817 'P53
                            SetIndex(CbbxP53, uVal)
                        Case 3818 'P54
                            SetIndex(CbbxP54, uVal)
                        Case 3819 'P55
                            TxtBxP55.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 3820 'P56
                            TxtBxP56.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 3821 'P57
                            TxtBxP57.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 3822 'P59
                            TxtBxP59.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 4325 'P60
                            TxtBxP60.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 3127 'P62
                            TxtBxP62.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 3823 'P63
                            TxtBxP63.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 3824 'P65
                            TxtBxP65.Text = myList.ViewItemInfonumber(lip).Userdata.ToString
                        Case 3140 'P67
                            SetIndex(CbbxP67, uVal)
                        Case 2660 'P69
                            SetIndex(CbbxP69, uVal)
                        Case 2661 'P70
                            SetIndex(CbbxP70, uVal)
                        Case 2662 'P71
                            SetIndex(CbbxP71, uVal)
                        Case 2663 'P72
                            SetIndex(CbbxP72, uVal)
                        Case 2664 'P73
                            SetIndex(CbbxP73, uVal)
                        Case 3825 'P75
                            SetIndex(CbbxP75, uVal)
                        Case 4250 'P80
                            SetIndex(CbbxP80, uVal)
                        ' These limits are stored for later use and are not shown in any field. A value
                        ' marked invalid (&H8000, as an offline device file holds them) keeps the window's own.
                        Case 3875
                            If myList.ViewItemInfonumber(lip).Busdata <> &H8000 Then cMaxTemp_Thermo_TypK = myList.ViewItemInfonumber(lip).Userdata
                        Case 3876
                            If myList.ViewItemInfonumber(lip).Busdata <> &H8000 Then cMaxTemp_Thermo_TypN = myList.ViewItemInfonumber(lip).Userdata
                        Case 3877
                            If myList.ViewItemInfonumber(lip).Busdata <> &H8000 Then cMaxTemp_Thermo_TypS = myList.ViewItemInfonumber(lip).Userdata

                        Case Else
                            ' Stopping TimerK5 first keeps it from ticking while the modal box
                            ' waits. After the box is closed, the loop continues with the next
                            ' entry.
                            Me.TimerK5.Enabled = False
                            MessageBox.Show("Unbehandelte Infonummer(ShowParas): " & ip.ToString)
                    End Select
                End If
            Next
            ' The bar is shown only while fewer entries than its Maximum are valid. Value gets the
            ' count only when it lies strictly between 0 and Maximum. For example, with Maximum
            ' 50, a count of 20 gives 20, and a count of 0 or 50 gives 0.
            ProgBarParas.Visible = Index < ProgBarParas.Maximum
            If Index < ProgBarParas.Maximum And Index > 0 Then
                ProgBarParas.Value = Index
            Else
                ProgBarParas.Value = 0
            End If

            If withDynamic Then
                ' The dependent handlers run, in this fixed order, only when the last entry of
                ' myDevice.K5Paras is valid, whichever list was passed as myList. P80_changed also
                ' needs iFW to be 3 or more.
                If myDevice.K5Paras.ViewItemInfonumber(myDevice.K5Paras.ViewItemInfonumber.Length - 1).DataValid Then
                    DisableParas()
                    P20_changed()
                    P22_changed()
                    P32_changed()
                    P71Dynamic()
                    check_p38()
                    P35_changed()
                    P40_changed()
                    P51_changed()
                    P53_changed()
                    P54_changed()
                    If iFW >= 3 Then
                        P80_changed()
                    End If
                    Set_Temperature_Unit()
                End If
            End If
        Catch ex As Exception
            ' Exceptions from the loop and from the dependent handlers both end up here, so
            ' entries after the failing one are not shown.
            MessageBox.Show("Error in Showparas " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the hardware parameters of myDevice.K5HWParas and rebuilds HWParasStr from "FCU" on
    ''' each call. The string is published only in the Kx case (3166), so parts appended by entries
    ''' after that one reach neither the label nor HWConfigStr. Unlike ShowParas, this method has no
    ''' Try block, so its exceptions go to the caller.
    ''' </summary>
    Private Sub ShowHWParas()
        Dim ip As UInt16
        Dim Test() As String
        Dim Index As Integer
        Dim lip As Integer

        HWParasStr = "FCU"
        For lip = 0 To (myDevice.K5HWParas.ViewItemInfonumber.Length - 1)
            If myDevice.K5HWParas.ViewItemInfonumber(lip).DataValid Then
                Index += 1
                ip = myDevice.K5HWParas.ViewItemInfonumber(lip).InfoNumber

                Select Case ip
                    Case 3167 'Firmware
                        ' GetFW runs before FwStr is appended below. The firmware number and FwStr
                        ' are each followed by a space.
                        GetFW()
                        TxtBxHWPara1.Text = myDevice.K5HWParas.ViewItemInfonumber(lip).Userdata.ToString
                        HWParasStr += myDevice.K5HWParas.ViewItemInfonumber(lip).Userdata.ToString & " "
                        HWParasStr += FwStr + " "

                    Case 3176 'Order code
                        ' The order code only sets its combo box and adds nothing to HWParasStr.
                        SetIndex(CbBxHWPara2, CType(myDevice.K5HWParas.ViewItemInfonumber(lip).Userdata, Integer))
                    Case 3826 'D13
                        SetIndex(CbBxHWPara3, CType(myDevice.K5HWParas.ViewItemInfonumber(lip).Userdata, Integer))
                        ' Split with a limit of 2 keeps the text before the first colon of the
                        ' selected item, and text without a colon is taken whole. For example,
                        ' "A1: option" adds "A1 ".
                        Test = Split(CbBxHWPara3.Text, ":", 2)
                        HWParasStr += Test(0) & " "
                    Case 3827 'D09
                        SetIndex(CbBxHWPara4, CType(myDevice.K5HWParas.ViewItemInfonumber(lip).Userdata, Integer))
                        Test = Split(CbBxHWPara4.Text, ":", 2)
                        HWParasStr += Test(0) & " "
                    Case 3828 'D24
                        SetIndex(CbBxHWPara5, CType(myDevice.K5HWParas.ViewItemInfonumber(lip).Userdata, Integer))
                        Test = Split(CbBxHWPara5.Text, ":", 2)
                        HWParasStr += Test(0) & " "
                    Case 3829 'D14
                        SetIndex(CbBxHWPara6, CType(myDevice.K5HWParas.ViewItemInfonumber(lip).Userdata, Integer))
                        Test = Split(CbBxHWPara6.Text, ":", 2)
                        HWParasStr += Test(0) & " "
                    Case 3166 'Kx
                        ' The box is checked when Userdata is greater than 0. "Kx" is always
                        ' appended, with "Z0001" joined directly after it when checked, giving
                        ' "...KxZ0001".
                        ChkBxHWPara7.Checked = (myDevice.K5HWParas.ViewItemInfonumber(lip).Userdata > 0)
                        HWParasStr += "Kx"
                        If ChkBxHWPara7.Checked Then HWParasStr += "Z0001"
                        ' Once the string is complete, the caption, the frmHWParasChanged event
                        ' (arguments 0, 5, 0, 0), the label, the device identification and the tab
                        ' layout are refreshed, in that order.
                        SetFrmText()
                        RaiseEvent frmHWParasChanged(0, 5, 0, 0)
                        LblHWParasStr.Text = HWParasStr
                        myDevice.Identification.HWConfigStr = HWParasStr
                        DynamicTabs()
                    Case Else
                        Me.TimerK5.Enabled = False
                        MessageBox.Show("Unbehandelte Infonummer(ShowHWParas): " & ip.ToString)
                End Select
            End If
        Next
        ' Same progress bar rule as in ShowParas.
        ProgBarParas.Visible = Index < ProgBarParas.Maximum
        If Index < ProgBarParas.Maximum And Index > 0 Then
            ProgBarParas.Value = Index
        Else
            ProgBarParas.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Looks up the display text for a counter info number among the items of CbBxCounterTexts.
    ''' Each item is selected while it is tested, so the combo box ends up selecting either the
    ''' match or the last item. Number 0 returns "No Text 0" at once.
    ''' </summary>
    Public Function GetCounterText(ByVal iInfoNr As UInt16) As String
        Dim k As Integer
        Dim Text1 As String = "No Text " & iInfoNr.ToString
        If iInfoNr = 0 Then
            Return Text1
        End If
        For k = 0 To CbBxCounterTexts.Items.Count - 1
            CbBxCounterTexts.SelectedIndex = k
            Text1 = CStr(CbBxCounterTexts.SelectedItem)
            ' An item matches when its text contains the number's digits anywhere, and the first
            ' match wins. Its first five characters are then removed, so "3759 Hours" gives
            ' "Hours", and an item of four characters or fewer gives an empty string.
            If Text1.Contains(iInfoNr.ToString) Then
                If Text1.Length > 4 Then Text1 = Text1.Remove(0, 5) Else Text1 = ""
                Exit For
            End If
            ' The text is reset after every non-matching item, so with no match the result is "No
            ' Text " plus the number.
            Text1 = "No Text " & iInfoNr.ToString
        Next
        Return Text1
    End Function
    ''' <summary>
    ''' Returns the text for a code info number from CbBxFcodesTexts, selecting each item as it is
    ''' tested, as GetCounterText does. Zero returns "unknown 0".
    ''' </summary>
    Public Function GetFcodeText(ByVal iInfoNr As UInt16) As String
        Dim k As Integer
        Dim Text1, StringToFind As String
        If iInfoNr = 0 Then Return "unknown 0"

        ' The number is reduced by 3500, then by 3200 if it is still 3200 or more. So 3712
        ' searches for "212;", 3400 for "200;", and 6800 becomes 3300 and then 100.
        If iInfoNr >= 3500 Then
            iInfoNr -= 3500
        End If
        If iInfoNr >= 3200 Then iInfoNr -= 3200
        ' The search key is the number plus ";", such as "212;". The first item that starts with
        ' it matches, and the text after its first ";" is returned.
        StringToFind = iInfoNr.ToString & ";"
        For k = 0 To CbBxFcodesTexts.Items.Count - 1
            CbBxFcodesTexts.SelectedIndex = k
            Text1 = CStr(CbBxFcodesTexts.SelectedItem)
            If Text1.StartsWith(StringToFind) Then
                Text1 = Text1.Remove(0, (Text1.IndexOf(";") + 1))
                Return Text1
            End If
        Next
        ' With no match, the text names the reduced number, such as "unknown 212" for 3712.
        Return "unknown " & iInfoNr.ToString
    End Function
    ''' <summary>
    ''' Copies each valid entry of K5UserStat into UserStatEdit. An editor labelled by GetFcodeText
    ''' is added the first time an info number appears, and existing editors only get the new value.
    ''' ArrangeEdits lays them out in PanelUserErrors1 only when the last array entry is valid.
    ''' </summary>
    Private Sub ShowUserStat()
        Dim ip As UInt16
        Dim lip As Integer

        For lip = 0 To myDevice.K5UserStat.ViewItemInfonumber.Length - 1
            If myDevice.K5UserStat.ViewItemInfonumber(lip).DataValid Then
                ip = myDevice.K5UserStat.ViewItemInfonumber(lip).InfoNumber
                ' SetEdit follows in both branches, so a new editor gets its value straight after
                ' AddItem.
                If myDevice.UserStatEdit.ItemAvail(ip) Then
                    myDevice.UserStatEdit.SetEdit(ip, myDevice.K5UserStat.ViewItemInfonumber(lip).Userdata)
                Else
                    myDevice.UserStatEdit.AddItem(ip, GetFcodeText(ip))
                    myDevice.UserStatEdit.SetEdit(ip, myDevice.K5UserStat.ViewItemInfonumber(lip).Userdata)
                End If
                If lip = myDevice.K5UserStat.ViewItemInfonumber.Length - 1 Then ArrangeEdits(myDevice.UserStatEdit, PanelUserErrors1)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Combines pairs of info numbers into 32-bit counters. Each listed number holds the high word,
    ''' and the number one below it holds the low word, which is read through
    ''' K5UserCounter.GetValue. Numbers not listed, including the low words themselves, are skipped.
    ''' </summary>
    Private Sub ShowUserCounter()
        Dim ip As UInt16
        Dim lip As Integer

        For lip = 0 To myDevice.K5UserCounter.ViewItemInfonumber.Length - 1
            If myDevice.K5UserCounter.ViewItemInfonumber(lip).DataValid Then
                ip = myDevice.K5UserCounter.ViewItemInfonumber(lip).InfoNumber
                Select Case ip
                    Case 3759L, 3763L, 3771L, 3773L, 3781L, 3757L, 3761L, 3775L, 3777L, 3779L, 3783L, 3787L, _
                    3769L, 3789L, 4254L, 3765L, 3767L, 4353L, 3837L, 3845L, 3849L, 3853L, 3857L, 3865L, 3791L, _
                    4345L, 4260L, 3869L, 3897L, 3899L, 3901L, 4256L, 3909L, 3913L, 3915L, 3917L, 3919L, _
                    3925L, 4349L, 3927L, 3793L, 3833L, 3841L, 3861L
                        ' The editor for ip - 1 gets low + 65536 × high, so a low word of 100 and
                        ' a high word of 2 give 131172.
                        myDevice.UserCounterEdit.SetEdit(ip - 1, myDevice.K5UserCounter.GetValue(ip - 1) + 65536 * myDevice.K5UserCounter.ViewItemInfonumber(lip).Userdata)
                    Case Else
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works the same way as ShowUserStat, but for K5Stat, RalravioStatEdit and PanelErrors1. New
    ''' info numbers get an editor labelled by GetFcodeText, and the editors are arranged only when
    ''' the last entry is valid.
    ''' </summary>
    Private Sub ShowStat()
        Dim ip As UInt16
        Dim lip As Integer

        For lip = 0 To myDevice.K5Stat.ViewItemInfonumber.Length - 1
            If myDevice.K5Stat.ViewItemInfonumber(lip).DataValid Then
                ip = myDevice.K5Stat.ViewItemInfonumber(lip).InfoNumber
                If myDevice.RalravioStatEdit.ItemAvail(ip) Then
                    myDevice.RalravioStatEdit.SetEdit(ip, myDevice.K5Stat.ViewItemInfonumber(lip).Userdata)
                Else
                    myDevice.RalravioStatEdit.AddItem(ip, GetFcodeText(ip))
                    myDevice.RalravioStatEdit.SetEdit(ip, myDevice.K5Stat.ViewItemInfonumber(lip).Userdata)
                End If
                If lip = myDevice.K5Stat.ViewItemInfonumber.Length - 1 Then ArrangeEdits(myDevice.RalravioStatEdit, PanelErrors1)
            End If
        Next
    End Sub
End Class
