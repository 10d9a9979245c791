' Fills the IC40 device form from the parameter, hardware and statistic lists, whose entries each
' carry an info number, a DataValid flag and a Userdata value. ShowParas and ShowHWParas walk
' their lists, dispatch on info number to scale values into text boxes, select combo entries or
' tick check boxes, and set ProgBarParas from the count of valid entries. The statistic and
' counter methods feed the device's edit collections: they create an edit on first sight, labelled
' through GetFcodeText, update it on later calls, and call ArrangeEdits when the last list entry
' is valid. The counter methods combine a high-word entry with the low-word value stored under the
' preceding info number. The Get...Text lookups select each combo item in turn to read it, so they
' move that combo's SelectedIndex as a side effect.
Imports TalriZo

Partial Public Class frmDeviceIC40
    Inherits Form
    Implements iSetLanguage

#Region "Functions"


#Region "Show"

    ''' <summary>
    ''' Loop bound, DataValid and InfoNumber come from myList, while displayed values are read from
    ''' myDevice.K5Paras at the same index Ind. Percent fields divide by 100 and time fields by 10,
    ''' so a Userdata of 2550 shows "25.5 %" and 15 shows "1.5 s". ToString uses the current
    ''' culture's decimal separator.
    ''' </summary>
    Private Sub ShowParas(myList As clsDeviceIC40.clsListInfonumbers, withDynamic As Boolean) 'myList: Infonumbers 
        Dim myInd As UShort
        Dim tmpInd As Integer
        Dim UserdataInt As Integer = 0
        Dim AddUserdata As UShort = 0
        Dim numRead As Integer

        Dim bHigh, bLow As Byte
        Dim wTemp As UShort = 0

        Try
            For Ind As Integer = 0 To myList.ViewItemInfonumber.Length - 1
                If myList.ViewItemInfonumber(Ind).DataValid Then
                    ' numRead counts valid entries only and later drives the progress bar.
                    numRead += 1
                    myInd = myList.ViewItemInfonumber(Ind).InfoNumber
                    UserdataInt = CInt(myList.ViewItemInfonumber(Ind).Userdata)
                    ' CUShort would throw on a negative value, so a negative Userdata leaves
                    ' AddUserdata at its previous value.
                    If UserdataInt >= 0 Then
                        AddUserdata = CUShort(UserdataInt)
                    End If

                    ' Busdata is split into low and high byte; for example, 1000 gives bLow 232
                    ' and bHigh 3.
                    bLow = CByte(myList.ViewItemInfonumber(Ind).Busdata Mod 256)
                    bHigh = CByte(myList.ViewItemInfonumber(Ind).Busdata \ 256)
                    Select Case myInd
                        Case 4452
                            wTemp = CUShort(myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata)
                            ' Values above RWWarnReset are moved down by 8 before becoming a combo
                            ' index, so RWWarnReset + 9 selects index RWWarnReset + 1, while
                            ' values up to RWWarnReset are used unchanged.
                            If wTemp > RWWarnReset Then
                                wTemp -= 8US
                            End If

                            SetIndex(cbBxOpBehave, CShort(wTemp))
                        Case 4453
                            txtBxHigh.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"
                        Case 4454
                            txtBxLow.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"
                        Case 4455
                            txtBxMid.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"
                        Case 4456
                            txtBx_t1.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 10.0).ToString & " s"
                        Case 4457
                            txtBx_t2.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 10.0).ToString & " s"
                        Case 4458
                            txtBx_t3.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 10.0).ToString & " s"
                        Case 4459
                            txtBx_t4.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 10.0).ToString & " s"
                        Case 4460
                            txtBx_t5.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 10.0).ToString & " s"
                        Case 4461
                            txtBx_t6.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 10.0).ToString & " s"

                        Case 4462
                            ' The raw Userdata, narrowed to Short, is used directly as the combo
                            ' index.
                            SetIndex(cbBxIORO1SwitchingPoint, CShort(myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata))
                        Case 4463
                            SetIndex(cbBxIORO1Comp, CShort(myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata))
                        Case 4464
                            txtBxIORO1Max.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"


                        Case 4465
                            txtBxIORO1Min.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"


                        Case 4466
                            SetIndex(cbBxIORO2SwitchingPoint, CShort(myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata))
                        Case 4467
                            SetIndex(cbBxIORO2Comp, CShort(myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata))
                        Case 4468
                            txtBxIORO2Max.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"


                        Case 4469
                            txtBxIORO2Min.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"


                        Case 4470
                            With ckBxIOPosErr
                                ' Any nonzero Userdata ticks the box and exactly 0.0 clears it.
                                .Checked = CBool(If(myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata = 0.0, 0, 1))
                            End With
                        Case 4471
                            With ckBxIOPosTempErr
                                .Checked = CBool(If(myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata = 0.0, 0, 1))
                            End With
                        Case 4472
                            With ckBxIOAI
                                .Checked = CBool(If(myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata = 0.0, 0, 1))
                            End With
                        Case 4473
                            With ckBxIOmaintenance
                                .Checked = CBool(If(myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata = 0.0, 0, 1))
                            End With
                        Case 4474
                            ckBxDI2inv.Checked = CBool(If(myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata = 0.0, 0, 1))
                        Case 4475
                            ckBxDI1inv.Checked = CBool(If(myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata = 0.0, 0, 1))
                        Case 4477
                            ' Same tenth-second scaling as the other time fields, but the unit is
                            ' appended without a space, for example 25 gives "2.5s".
                            txtBxIOFilter.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 10.0).ToString & "s"

                        Case 4478
                            ' The hysteresis is shown in fiftieths of a milliampere, so 25 gives
                            ' "0.5mA".
                            txtBxIOHysterese.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 50.0).ToString & "mA"

                        Case 4479
                            txtBxCurve1_4mA.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"
                        Case 4480
                            txtBxCurve1_8mA.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"
                        Case 4481
                            txtBxCurve1_12mA.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"
                        Case 4482
                            txtBxCurve1_16mA.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"
                        Case 4483
                            txtBxCurve1_20mA.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"


                        Case 4484
                            txtBxOpen.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 10.0).ToString & " s"
                        Case 4485
                            txtBxClose.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 10.0).ToString & " s"

                        Case 4486
                            txtBxCurve2_4mA.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"
                        Case 4487
                            txtBxCurve2_8mA.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"
                        Case 4488
                            txtBxCurve2_12mA.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"
                        Case 4489
                            txtBxCurve2_16mA.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"
                        Case 4490
                            txtBxCurve2_20mA.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata / 100.0).ToString & " %"

                        ' Case order does not matter, because each case is a distinct constant.
                        ' Both radio buttons are set explicitly: nonzero selects rbAnaIn, zero
                        ' selects rbDigIN.
                        Case 4476
                            If myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata <> 0.0 Then
                                rbDigIN.Checked = False
                                rbAnaIn.Checked = True
                            Else
                                rbDigIN.Checked = True
                                rbAnaIn.Checked = False
                            End If

                        Case 4514
                            ' These three limits are multiplied rather than divided and get no
                            ' unit, so 0.5 shows "50".
                            txtBxLimitRelay.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata * 100.0).ToString

                        Case 4515
                            txtBxLimitDirection.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata * 100.0).ToString

                        Case 4516
                            txtBxLimitFullCycle.Text = (myDevice.K5Paras.ViewItemInfonumber(Ind).Userdata * 100.0).ToString


                    End Select
                End If
            Next

            ' The bar stays visible only while fewer valid entries than its Maximum have been
            ' read. With Maximum 40 and 12 valid entries it shows 12. At 40 it is hidden and reset
            ' to 0, and with no valid entries it shows 0.
            ProgBarParas.Visible = numRead < ProgBarParas.Maximum
            If (numRead < ProgBarParas.Maximum) And (numRead > 0) Then
                ProgBarParas.Value = numRead
            Else
                ProgBarParas.Value = 0
            End If
            ' Only the last entry of K5Paras is checked; once it is valid, DisableParas runs.
            If withDynamic Then
                tmpInd = myDevice.K5Paras.ViewItemInfonumber.Length - 1
                If myDevice.K5Paras.ViewItemInfonumber(tmpInd).DataValid Then
                    DisableParas()
                End If
            End If
        Catch ex As Exception
            ' Any exception in the loop skips the remaining entries and the progress bar update;
            ' only the message box reports it.
            MessageBox.Show("Error in Showparas " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds HWParasStr in list order, starting with "IC" and adding space-separated fragments.
    ''' For the combo cases, the fragment is the selected text before its first ":". Entry 3166 sets
    ''' the check box and form text, copies HWParasStr into LblHWParasStr and calls DisableParas, so
    ''' the label holds only what was appended before that entry. An unknown info number stops
    ''' TimerK5 and reports the number.
    ''' </summary>
    Private Sub ShowHWParas()
        Dim myInd As UShort
        Dim numRead As Integer
        Dim Zeichenliste() As String

        ' The string is reset on each call so fragments do not pile up across refreshes.
        HWParasStr = "IC"
        For Ind As Integer = 0 To myDevice.K5HWParas.ViewItemInfonumber.Length - 1
            If myDevice.K5HWParas.ViewItemInfonumber(Ind).DataValid Then
                numRead += 1
                myInd = myDevice.K5HWParas.ViewItemInfonumber(Ind).InfoNumber
                Select Case myInd
                    Case 3167
                        ' GetFW runs before FwStr is appended below, and the Userdata is placed
                        ' ahead of it.
                        GetFW()
                        TxtBxHWPara1.Text = myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata.ToString
                        HWParasStr &= myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata.ToString & " "
                        HWParasStr &= FwStr & " "
                    Case 4544
                        SetIndex(CbBxHWPara2, CShort(myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata))
                        ' With a limit of 2, Split cuts only at the first colon: "A: b: c" gives
                        ' "A" and " b: c". Text without a colon is returned whole as element 0.
                        Zeichenliste = Split(CbBxHWPara2.Text, ":", 2)
                        ' A prefix of "Ohne" or "None" adds nothing to the string. Para3, Para4
                        ' and Para7 append their prefix without this check.
                        If Zeichenliste(0).ToString <> "Ohne" And Zeichenliste(0).ToString <> "None" Then
                            HWParasStr &= Zeichenliste(0) & " "
                        End If
                    Case 3826
                        SetIndex(CbBxHWPara3, CShort(myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata))
                        Zeichenliste = Split(CbBxHWPara3.Text, ":", 2)
                        HWParasStr &= Zeichenliste(0) & " "
                    Case 4446
                        SetIndex(CbBxHWPara4, CShort(myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata))
                        Zeichenliste = Split(CbBxHWPara4.Text, ":", 2)
                        HWParasStr &= Zeichenliste(0) & " "
                    Case 4447
                        SetIndex(CbBxHWPara5, CShort(myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata))
                        Zeichenliste = Split(CbBxHWPara5.Text, ":", 2)
                        If Zeichenliste(0).ToString <> "Ohne" And Zeichenliste(0).ToString <> "None" Then
                            HWParasStr &= Zeichenliste(0) & " "
                        End If
                    Case 4448
                        SetIndex(CbBxHWPara6, CShort(myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata))
                        Zeichenliste = Split(CbBxHWPara6.Text, ":", 2)
                        If Zeichenliste(0).ToString <> "Ohne" And Zeichenliste(0).ToString <> "None" Then
                            HWParasStr &= Zeichenliste(0) & " "
                        End If
                    Case 4449
                        SetIndex(CbBxHWPara7, CShort(myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata))
                        Zeichenliste = Split(CbBxHWPara7.Text, ":", 2)
                        HWParasStr &= Zeichenliste(0) & " "
                    Case 4450
                        SetIndex(CbBxHWPara8, CShort(myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata))
                        Zeichenliste = Split(CbBxHWPara8.Text, ":", 2)
                        If Zeichenliste(0).ToString <> "Ohne" And Zeichenliste(0).ToString <> "None" Then
                            HWParasStr &= Zeichenliste(0) & " "
                        End If
                    Case 4451
                        SetIndex(CbBxHWPara9, CShort(myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata))
                        Zeichenliste = Split(CbBxHWPara9.Text, ":", 2)
                        If Zeichenliste(0).ToString <> "Ohne" And Zeichenliste(0).ToString <> "None" Then
                            HWParasStr &= Zeichenliste(0) & " "
                        End If
                    Case 3166
                        ' Only a strictly positive value ticks the box; zero and negative values
                        ' clear it.
                        ChkBxHWPara1.Checked = myDevice.K5HWParas.ViewItemInfonumber(Ind).Userdata > 0.0
                        SetFrmText()
                        LblHWParasStr.Text = HWParasStr
                        DisableParas()
                    Case Else
                        ' TimerK5 is stopped before the modal message box and is not restarted
                        ' here.
                        TimerK5.Enabled = False
                        MessageBox.Show("Unbehandelte Infonummer(ShowHWParas): " & myInd.ToString)
                End Select
            End If
        Next
        ' Same progress rule as in ShowParas, counted over valid hardware entries.
        ProgBarParas.Visible = numRead < ProgBarParas.Maximum
        If (numRead < ProgBarParas.Maximum) And (numRead > 0) Then
            ProgBarParas.Value = numRead
        Else
            ProgBarParas.Value = 0
        End If

    End Sub
    ''' <summary>
    ''' Selects each CbBxUserMaxValue item in turn and takes the first one whose text contains the
    ''' number anywhere, so 259 also matches an item holding 1259. The first five characters are
    ''' dropped, so an item "1234 Text" gives "Text". Zero or an empty combo returns "No Text n"; no
    ''' match returns the text prefixed with "(CbBxUserMaxValue)".
    ''' </summary>
    Public Function GetMaxValueText(iInfoNr As UShort) As String
        Dim Ind As Integer
        Dim tmpStr As String = "No Text " & iInfoNr.ToString
        If iInfoNr = 0US Then
            Return tmpStr
        End If

        For Ind = 0 To CbBxUserMaxValue.Items.Count - 1
            CbBxUserMaxValue.SelectedIndex = Ind
            tmpStr = CStr(CbBxUserMaxValue.SelectedItem)
            If tmpStr.Contains(iInfoNr.ToString) Then
                ' An item of five characters or fewer that matches yields an empty string rather
                ' than an exception from Remove.
                If tmpStr.Length > 4 Then
                    tmpStr = tmpStr.Remove(0, 5)
                Else
                    tmpStr = ""
                End If
                Exit For
            Else
                tmpStr = "(CbBxUserMaxValue) No Text " & iInfoNr.ToString
            End If
        Next
        Return tmpStr
    End Function
    ''' <summary>
    ''' Same substring lookup over CbBxUserTimeCnt. Here the zero, empty and no-match cases all
    ''' return the "(CbBxUserTimeCnt) No Text n" form.
    ''' </summary>
    Public Function GetTimeCntText(iInfoNr As UShort) As String
        Dim Ind As Integer
        Dim tmpStr As String = "(CbBxUserTimeCnt) No Text " & iInfoNr.ToString
        If iInfoNr = 0US Then
            Return tmpStr
        End If

        For Ind = 0 To CbBxUserTimeCnt.Items.Count - 1
            CbBxUserTimeCnt.SelectedIndex = Ind
            tmpStr = CStr(CbBxUserTimeCnt.SelectedItem)
            If tmpStr.Contains(iInfoNr.ToString) Then
                If tmpStr.Length > 4 Then
                    tmpStr = tmpStr.Remove(0, 5)
                Else
                    tmpStr = ""
                End If
                Exit For
            Else
                tmpStr = "(CbBxUserTimeCnt) No Text " & iInfoNr.ToString
            End If
        Next
        Return tmpStr

    End Function
    ''' <summary>
    ''' Same substring lookup over CbBxCounterTexts; every miss returns plain "No Text n".
    ''' </summary>
    Public Function GetCounterText(iInfoNr As UShort) As String
        Dim Ind As Integer
        Dim tmpStr As String = "No Text " & iInfoNr.ToString
        If iInfoNr = 0US Then
            Return tmpStr
        End If

        For Ind = 0 To CbBxCounterTexts.Items.Count - 1
            CbBxCounterTexts.SelectedIndex = Ind
            tmpStr = CStr(CbBxCounterTexts.SelectedItem)
            If tmpStr.Contains(iInfoNr.ToString) Then
                If tmpStr.Length > 4 Then
                    tmpStr = tmpStr.Remove(0, 5)
                Else
                    tmpStr = ""
                End If
                Exit For
            Else
                tmpStr = "No Text " & iInfoNr.ToString
            End If
        Next
        Return tmpStr
    End Function
    ''' <summary>
    ''' Reduces the info number before matching items of the form "number;text", and returns the
    ''' text after the first ";". The reduction first subtracts 3500 if the number is at least 3500,
    ''' then 3200 if it is still at least 3200. So 4393 becomes 893, 3759 becomes 259 and 3457
    ''' becomes 257, while 3300 goes only through the second step and becomes 100.
    ''' </summary>
    Public Function GetFcodeText(iInfoNr As UShort) As String
        Dim Ind As Integer
        Dim tmpStr As String

        ' Zero is answered without touching the combo; a miss returns "unknown" with the reduced
        ' number, not the original.
        If iInfoNr = 0US Then
            Return "unknown 0"
        End If

        If iInfoNr >= 3500US Then
            iInfoNr -= 3500US
        End If

        If iInfoNr >= 3200US Then
            iInfoNr -= 3200US
        End If
        tmpStr = iInfoNr.ToString & ";"

        For Ind = 0 To CbBxFcodesTexts.Items.Count - 1 'FcodeTexte
            CbBxFcodesTexts.SelectedIndex = Ind
            tmpStr = CStr(CbBxFcodesTexts.SelectedItem)
            ' Matches the entry that starts with "number;", so "259;" is not found inside "1259;".
            ' The text after the first ";" is returned.
            If tmpStr.StartsWith(iInfoNr.ToString & ";") Then
                tmpStr = tmpStr.Remove(0, tmpStr.IndexOf(";") + 1)
                Return tmpStr
            End If
        Next
        Return "unknown " & iInfoNr.ToString
    End Function
    ''' <summary>
    ''' For each valid entry, an existing edit gets the new value. A missing one is first added with
    ''' its GetFcodeText label and then set, so AddItem runs once per info number. ArrangeEdits runs
    ''' only when the last list entry is valid, so a partly read list is not laid out yet.
    ''' </summary>
    Private Sub ShowUserStat()
        Dim myInd As UShort
        Dim Ind As Integer

        For Ind = 0 To myDevice.K5UserStat.ViewItemInfonumber.Length - 1
            If myDevice.K5UserStat.ViewItemInfonumber(Ind).DataValid Then
                myInd = myDevice.K5UserStat.ViewItemInfonumber(Ind).InfoNumber
                If myDevice.UserStatEdit.ItemAvail(myInd) Then
                    myDevice.UserStatEdit.SetEdit(myInd, myDevice.K5UserStat.ViewItemInfonumber(Ind).Userdata)
                Else
                    myDevice.UserStatEdit.AddItem(myInd, GetFcodeText(myInd))
                    myDevice.UserStatEdit.SetEdit(myInd, myDevice.K5UserStat.ViewItemInfonumber(Ind).Userdata)
                End If
                If Ind = myDevice.K5UserStat.ViewItemInfonumber.Length - 1 Then
                    ArrangeEdits(myDevice.UserStatEdit, PanelUserErrors1, -13)
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' For already known items, only 3759 is updated. Its Userdata is the high word, shifted 16
    ''' bits and added to the value stored under 3758; low 100 and high 2 give 2 * 65536 + 100 =
    ''' 131172. Other known items keep their value here, and new items are added with their raw
    ''' Userdata.
    ''' </summary>
    Private Sub ShowUserTimeCnt()
        Dim myInd As UShort
        Dim Ind As Integer

        For Ind = 0 To myDevice.K5UserTimeCnt.ViewItemInfonumber.Length - 1
            If myDevice.K5UserTimeCnt.ViewItemInfonumber(Ind).DataValid Then
                myInd = myDevice.K5UserTimeCnt.ViewItemInfonumber(Ind).InfoNumber
                If myDevice.UserTimeCntEdit.ItemAvail(myInd) Then
                    Select Case myInd
                        Case 3759
                            myDevice.UserTimeCntEdit.SetEdit(CUShort(myInd - 1), Math.Round(myDevice.K5UserTimeCnt.GetValue(CUShort(myInd - 1)) + (CLng(myDevice.K5UserTimeCnt.ViewItemInfonumber(Ind).Userdata) << 16)))
                    End Select
                Else
                    myDevice.UserTimeCntEdit.AddItem(myInd, GetFcodeText(myInd))
                    myDevice.UserTimeCntEdit.SetEdit(myInd, myDevice.K5UserTimeCnt.ViewItemInfonumber(Ind).Userdata)
                End If
                If Ind = myDevice.K5UserTimeCnt.ViewItemInfonumber.Length - 1 Then
                    ArrangeEdits(myDevice.UserTimeCntEdit, GrpBxUserTimeCnt, 0)
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Same add-or-update pattern into UserMaxValueEdit, laid out in GrpBxUserMaxValue once the
    ''' last entry is valid.
    ''' </summary>
    Private Sub showUserMaxValue()
        Dim myInd As UShort
        Dim Ind As Integer

        For Ind = 0 To myDevice.K5UserMaxValue.ViewItemInfonumber.Length - 1
            If myDevice.K5UserMaxValue.ViewItemInfonumber(Ind).DataValid Then
                myInd = myDevice.K5UserMaxValue.ViewItemInfonumber(Ind).InfoNumber
                ' For 4393 and 4394, Userdata is split into bits 8-15 and bits 0-7 for clc_temp.
                ' 6660 passes 26 and 4, because 26 * 256 + 4 = 6660. The result is written back
                ' into the list entry before it is shown.
                If myInd = 4393US Or myInd = 4394US Then
                    myDevice.K5UserMaxValue.ViewItemInfonumber(Ind).Userdata = myDevice.clc_temp(CByte((CLng(myDevice.K5UserMaxValue.ViewItemInfonumber(Ind).Userdata) And 65280) >> 8), CByte(CLng(myDevice.K5UserMaxValue.ViewItemInfonumber(Ind).Userdata) And 255), False)
                End If
                If myDevice.UserMaxValueEdit.ItemAvail(myInd) Then
                    myDevice.UserMaxValueEdit.SetEdit(myInd, myDevice.K5UserMaxValue.ViewItemInfonumber(Ind).Userdata)
                Else
                    myDevice.UserMaxValueEdit.AddItem(myInd, GetFcodeText(myInd))
                    myDevice.UserMaxValueEdit.SetEdit(myInd, myDevice.K5UserMaxValue.ViewItemInfonumber(Ind).Userdata)
                End If
                If Ind = myDevice.K5UserMaxValue.ViewItemInfonumber.Length - 1 Then
                    ArrangeEdits(myDevice.UserMaxValueEdit, GrpBxUserMaxValue, 0)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only high-word entries are handled: each is combined with the low word stored under the
    ''' number one below, as low + 65536 * high. Low 500 and high 3 give 197108. No edits are added
    ''' or arranged here, and 4535, 4537 and 4539 are accepted without effect.
    ''' </summary>
    Private Sub ShowUserCounter()
        Dim myInd As UShort
        Dim Ind As Integer

        For Ind = 0 To myDevice.K5UserCounter.ViewItemInfonumber.Length - 1
            If myDevice.K5UserCounter.ViewItemInfonumber(Ind).DataValid Then
                myInd = myDevice.K5UserCounter.ViewItemInfonumber(Ind).InfoNumber
                Select Case myInd
                    Case 3757, 4534, 4536, 4538, 4540
                        myDevice.UserCounterEdit.SetEdit(CUShort(myInd - 1), myDevice.K5UserCounter.GetValue(CUShort(myInd - 1)) + 65536.0 * myDevice.K5UserCounter.ViewItemInfonumber(Ind).Userdata)
                    Case 4535
                    Case 4537
                    Case 4539
                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same add-or-update pattern as ShowUserStat, into RalravioStatEdit laid out in PanelErrors1.
    ''' </summary>
    Private Sub ShowStat()
        Dim myInd As UShort
        Dim Ind As Integer

        For Ind = 0 To myDevice.K5Stat.ViewItemInfonumber.Length - 1
            If myDevice.K5Stat.ViewItemInfonumber(Ind).DataValid Then
                myInd = myDevice.K5Stat.ViewItemInfonumber(Ind).InfoNumber
                If myDevice.RalravioStatEdit.ItemAvail(myInd) Then
                    myDevice.RalravioStatEdit.SetEdit(myInd, myDevice.K5Stat.ViewItemInfonumber(Ind).Userdata)
                Else
                    myDevice.RalravioStatEdit.AddItem(myInd, GetFcodeText(myInd))
                    myDevice.RalravioStatEdit.SetEdit(myInd, myDevice.K5Stat.ViewItemInfonumber(Ind).Userdata)
                End If
                If Ind = myDevice.K5Stat.ViewItemInfonumber.Length - 1 Then
                    ArrangeEdits(myDevice.RalravioStatEdit, PanelErrors1, -13)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same as showUserMaxValue, but 4390 and 4391 go through clc_temp and the results feed
    ''' MaxValueEdit in GrpBxMaxValue.
    ''' </summary>
    Private Sub ShowMaxValue()
        Dim myInd As UShort
        Dim Ind As Integer

        For Ind = 0 To myDevice.K5MaxValue.ViewItemInfonumber.Length - 1
            If myDevice.K5MaxValue.ViewItemInfonumber(Ind).DataValid Then
                myInd = myDevice.K5MaxValue.ViewItemInfonumber(Ind).InfoNumber
                ' Bits 8-15 and bits 0-7 of Userdata are passed to clc_temp, and the result
                ' replaces Userdata in the list.
                If myInd = 4390US Or myInd = 4391US Then
                    myDevice.K5MaxValue.ViewItemInfonumber(Ind).Userdata = myDevice.clc_temp(CByte((CLng(myDevice.K5MaxValue.ViewItemInfonumber(Ind).Userdata) And 65280) >> 8), CByte(CLng(myDevice.K5MaxValue.ViewItemInfonumber(Ind).Userdata) And 255), False)
                End If
                If myDevice.MaxValueEdit.ItemAvail(myInd) Then
                    myDevice.MaxValueEdit.SetEdit(myInd, myDevice.K5MaxValue.ViewItemInfonumber(Ind).Userdata)
                Else
                    myDevice.MaxValueEdit.AddItem(myInd, GetFcodeText(myInd))
                    myDevice.MaxValueEdit.SetEdit(myInd, myDevice.K5MaxValue.ViewItemInfonumber(Ind).Userdata)
                End If
                If Ind = myDevice.K5MaxValue.ViewItemInfonumber.Length - 1 Then
                    ArrangeEdits(myDevice.MaxValueEdit, GrpBxMaxValue, 0)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Unlike ShowUserTimeCnt, missing items are never added here. Only a known 3459 is updated, as
    ''' the value under 3458 plus its Userdata shifted 16 bits. ArrangeEdits still runs whenever the
    ''' last entry is valid.
    ''' </summary>
    Private Sub ShowTimeCnt()
        Dim myInd As UShort
        Dim Ind As Integer

        For Ind = 0 To myDevice.K5TimeCnt.ViewItemInfonumber.Length - 1
            If myDevice.K5TimeCnt.ViewItemInfonumber(Ind).DataValid Then
                myInd = myDevice.K5TimeCnt.ViewItemInfonumber(Ind).InfoNumber
                If myDevice.TimeCntEdit.ItemAvail(myInd) Then
                    Select Case myInd
                        Case 3459
                            myDevice.TimeCntEdit.SetEdit(CUShort(myInd - 1), Math.Round(myDevice.K5TimeCnt.GetValue(CUShort(myInd - 1)) + (CLng(myDevice.K5TimeCnt.ViewItemInfonumber(Ind).Userdata) << 16)))
                    End Select
                End If
                If Ind = myDevice.K5TimeCnt.ViewItemInfonumber.Length - 1 Then
                    ArrangeEdits(myDevice.TimeCntEdit, GrpBxTimeCnt, 0)
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Writes into RalravioCounterEdit under number - 1 without checking ItemAvail and without
    ''' adding or arranging edits. The low-word edit at number - 1 is expected to exist already.
    ''' </summary>
    Private Sub ShowStatCounter()
        Dim myInd As UShort
        Dim Ind As Integer

        For Ind = 0 To myDevice.K5StatCounter.ViewItemInfonumber.Length - 1
            If myDevice.K5StatCounter.ViewItemInfonumber(Ind).DataValid Then
                myInd = myDevice.K5StatCounter.ViewItemInfonumber(Ind).InfoNumber
                Select Case myInd
                    ' These are high words combined into the counter at number - 1, as low + 65536
                    ' * high (the maintenance counters as btnMaintReset_Click combines them). 4525,
                    ' 4527 and 4529 are accepted and not shown.
                    Case 3457, 4520, 4524, 4526, 4528, 4530, K5Stat.T_tot2_40_hrs_HW, K5Stat.time_from_reverse_since_service_HW, K5Stat.time_reverse_length_Travel_HW, K5Stat.max_time_for_towards_length_HW
                        myDevice.RalravioCounterEdit.SetEdit(CUShort(myInd - 1), myDevice.K5StatCounter.GetValue(CUShort(myInd - 1)) + 65536.0 * myDevice.K5StatCounter.ViewItemInfonumber(Ind).Userdata)
                    Case 4525
                    Case 4527
                    Case 4529
                End Select
            End If
        Next

    End Sub

#End Region


#End Region


End Class
