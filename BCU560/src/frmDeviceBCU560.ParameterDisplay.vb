Imports TalriZo

Partial Public Class frmDeviceBCU560
    Inherits Form

    Private Sub ShowParas(ByVal myList As clsDeviceBCU560.clsListInfonumbers, ByVal withDynamic As Boolean)
        'myList as object To integer / value for all interesting Infonumbers
        Dim MaxInfoNr As Integer
        Dim iPara As UShort
        Dim i, iVal As Integer
        Dim ListIndex As UShort
        Try
            For i = 0 To myList.ViewItemInfonumber.Length - 1
                If myList.ViewItemInfonumber(i).DataValid Then
                    MaxInfoNr += 1
                    iPara = myList.ViewItemInfonumber(i).InfoNumber
                    iVal = myList.ViewItemInfonumber(i).Userdata
                    ' A negative Userdata leaves ListIndex at the value of the previous valid
                    ' item, or 0 for the first one, because a UShort cannot hold it. Text
                    ' boxes below read Userdata directly and show the negative number as it
                    ' is.
                    If iVal >= 0 Then
                        ListIndex = iVal
                    End If

                    Select Case iPara
                        'First static Fields
                        Case 4249 'P78 Anf.leckstrom
                            SetIndex(cbbxP78, ListIndex)
                        Case 3122 'P79 IFp-Abgleich 
                            SetIndex(CbbxP79, ListIndex)
                        Case 4246 'P04 FSP-Ausgang 
                            SetIndex(CbbxP04, ListIndex)
                        Case 3110 'P01 IB alt 
                            TxtBxP01.Text = myList.ViewItemInfonumber(i).Userdata.ToString
                        Case 3111 'P02 Flammen nachweis
                            TxtBxP02.Text = myList.ViewItemInfonumber(i).Userdata.ToString
                        Case 3116 'P07 Min.Freuency 
                            SetIndex(CbbxP07, ListIndex)
                        Case 3117 'P08 Allg. Parameter
                            SetIndex(CbBxP08, ListIndex)

                        Case 3128 'P94 SZA 
                            TxtBxP94.Text = myList.ViewItemInfonumber(i).Userdata.ToString
                            CbbxP94.SelectedIndex = clc_index_SZA(TxtBxP94.Text)
                        Case 3129 'P95 Vorbelüftrungszeit 
                            TxtBxP95.Text = myList.ViewItemInfonumber(i).Userdata.ToString
                        Case 3130 'P96 Sicherheitszeit 
                            TxtBxP96.Text = myList.ViewItemInfonumber(i).Userdata.ToString
                            cbbxP96.SelectedIndex = clc_index_SZA(TxtBxP96.Text)
                        Case 3131 'P97 Nachbelüftungszeit 
                            TxtBxP97.Text = myList.ViewItemInfonumber(i).Userdata.ToString

                        Case 3139 'P54/ P03 SZA K6 
                            SetIndex(CbbxP06, ListIndex)

                        Case 3118 'P09 Vorw-/Wiederanlaufverz. 
                            SetIndex(cbbxP09, ListIndex)
                        Case 3802 'P19 Re-Start
                            SetIndex(CbbxP19, ListIndex)
                        Case 3800 'P15 Range of Sensor
                            SetIndex(CbbxP15, ListIndex)
                        Case 3114 'P16 Sensor
                            SetIndex(CbbxP16, ListIndex)


                        Case 4327 'P28 UV- AMsprechzeit 
                            TxtBxP28.Text = myList.ViewItemInfonumber(i).Userdata.ToString

                        Case 3807 'P34 Bundling
                            TxtBxP34.Text = myList.ViewItemInfonumber(i).Userdata.ToString
                        Case 3808 'P35 IO-Module 
                            SetIndex(CbbxP35, ListIndex)
                        Case 3143 'P36 P0 Ausgang
                            TxtBxP36.Text = myList.ViewItemInfonumber(i).Userdata.ToString

                        Case 3144 'P39 Reglertyp 
                            TxtBxP39.Text = myList.ViewItemInfonumber(i).Userdata.ToString
                        ' P40 and P41 are skipped here on purpose. They are set only in the
                        ' withDynamic pass, after DisableParas, P78_changed and P04_Changed
                        ' have run.
                        Case 3810, 3811 'P40 / P41 are set with the dynamic entries
                        Case 3812 'P42 Reg Factor
                            TxtBxP42.Text = myList.ViewItemInfonumber(i).Userdata.ToString
                        Case 3142 'P43 genau Regelungsart 
                            SetIndex(CbbxP43, ListIndex)
                        Case 3813 'P44 Reg Factor x Active 
                            TxtBxP44.Text = myList.ViewItemInfonumber(i).Userdata.ToString
                        Case 3136 'P48 Last Flame A sign 
                            SetIndex(CbBxP48, ListIndex)
                        Case 3137 'P49 Last Flame D sign 
                            SetIndex(CbbxP49, ListIndex)
                        Case 4354 'P50 Last Flame dim/bright burn 
                            SetIndex(CbbxP50, ListIndex)
                        Case 3816 'P51 PT1000 
                            SetIndex(CbbxP51, ListIndex)
                        Case 4248 'P52
                            SetIndex(CbbxP52, ListIndex)
                        Case 3820 'P56 Freq. Space% 
                            TxtBxP56.Text = myList.ViewItemInfonumber(i).Userdata.ToString
                        Case 3822 'P59 Modulaufzeit
                            TxtBxP59.Text = myList.ViewItemInfonumber(i).Userdata.ToString


                        Case 3126 'P61 P-Band 
                            TxtBxP61.Text = myList.ViewItemInfonumber(i).Userdata.ToString
                        Case 3127 'P62 I-time 
                            TxtBxP62.Text = myList.ViewItemInfonumber(i).Userdata.ToString

                        Case 4328 'P64 Fan-No Flame 
                            SetIndex(CbBxP64, ListIndex)
                        Case 3140 'P67 Fan with start attempt 
                            SetIndex(CbbxP67, ListIndex)
                        Case 2665 'P68 EV Klemmen Z17/X6-2,(X8)
                            CbBxP68.SelectedIndex = clc_index_ParaKlemmeXy(ListIndex)

                        Case 2660 'P69 EV Klemmen X10-1
                            CbbxP69.SelectedIndex = clc_index_ParaKlemmeXy(ListIndex)
                        Case 2661 'P70 EV Klemmen X10-2
                            CbbxP70.SelectedIndex = clc_index_ParaKlemmeXy(ListIndex)
                        Case 2662 'P71 EV Klemmen X10-3
                            CbbxP71.SelectedIndex = clc_index_ParaKlemmeXy(ListIndex)
                        Case 2663 'P72 EV Klemmen X10-4
                            CbbxP72.SelectedIndex = clc_index_ParaKlemmeXy(ListIndex)
                        Case 2664 'P73 Dig Out Klemmen X9
                            CbbxP73.SelectedIndex = clc_index_ParaKlemmeXy(ListIndex)

                        Case 4250 'P80 power up delay
                            SetIndex(CbbxP80, ListIndex)
                        Case 3825 'P75 external reset
                            SetIndex(CbbxP75, ListIndex)


                        Case Else
                            ' The timer is stopped before the modal box opens, so it does not
                            ' keep running while the message is on screen.
                            TimerK5.Enabled = False


                            MessageBox.Show("Unbehandelte Infonummer(ShowParas): " & iPara.ToString)

                    End Select
                End If 'Data Valid 
            Next 'For Loop through infonumbers

            ' The bar hides once the count reaches Maximum. With a count of 0 it stays visible
            ' at value 0.
            ProgBarParas.Visible = MaxInfoNr < ProgBarParas.Maximum
            If MaxInfoNr < ProgBarParas.Maximum And MaxInfoNr > 0 Then 'ProgBar anzeigen 
                ProgBarParas.Value = MaxInfoNr
            Else
                ProgBarParas.Value = 0
            End If
            If withDynamic Then 'Dynamic setups only for first reading  (all infonumbers)
                ' The dynamic pass runs only when the last entry of the list is valid. A list
                ' whose last entry is still unread skips it, even if earlier entries are
                ' valid.
                If myList.ViewItemInfonumber(myList.ViewItemInfonumber.Length - 1).DataValid Then

                    ' Keep this order: the three calls come first, then P40/P41, then P35, P51
                    ' and P75 are checked.
                    DisableParas()
                    P78_changed()
                    P04_Changed()
                    For i = 0 To myList.ViewItemInfonumber.Length - 1
                        iPara = myList.ViewItemInfonumber(i).InfoNumber
                        iVal = myList.ViewItemInfonumber(i).Userdata
                        If iVal >= 0 Then
                            ListIndex = iVal
                        End If
                        Select Case iPara
                            Case 3810 'P40 PID
                                SetIndex(CbbxP40, ListIndex)
                            Case 3811 'P41 PID 2
                                SetIndex(CbbxP41, ListIndex)
                        End Select
                    Next

                    P35_changed()
                    P51_changed()
                    Check_P75()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error in Showparas " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The return type is not declared, so the result is an Object that gets converted when
    ''' assigned to SelectedIndex. Example: 5 gives 2. Any value outside 2, 3, 5 and 10 gives 0,
    ''' the same index as 2, so a bad value looks like 2.
    ''' </summary>
    Private Function clc_index_SZA(ByVal ParaVal As Integer)
        ' (2,3,5,10,)
        '======> (0,1,2,3,)
        ' Andere Werte = Fehler ==>(0, )

        Select Case ParaVal
            Case 2
                Return 0
            Case 3
                Return 1
            Case 5
                Return 2
            Case 10
                Return 3
        End Select
        Return 0

    End Function

    ''' <summary>
    ''' This is the inverse of clc_index_SZA: index 2 gives 5. An index outside 0 to 3 gives 2.
    ''' </summary>
    Private Function get_value_SZA_byIndex(ByVal ParaVal As Integer)
        ' (2,3,5,10,)
        ' <====== (0,1,2,3,)
        ' Andere Werte = Fehler ==>(2, )

        Select Case ParaVal
            Case 0
                Return 2
            Case 1
                Return 3
            Case 2
                Return 5
            Case 3
                Return 10
        End Select
        Return 2

    End Function

    ''' <summary>
    ''' Several codes share an index: 13, 20, 21 and 22 all give 4, and 23 and 24 (the P68
    ''' codes) give 1 and 2. An unknown code gives -1, which clears the ComboBox selection.
    ''' </summary>
    Private Function clc_index_ParaKlemmeXy(ByVal ParaVal As Integer)
        ' Wandel Wert ==> in Index des entsprechenden Combobox
        Select Case ParaVal
            Case 0 'nicht genutzt 
                Return 0
            Case 8 'M5 Ablaberland
                Return 1
            Case 9 'M12 Flamme aus/ LL meldung 
                Return 2
            Case 10 'Sauglüfter 
                Return 3
            Case 13 ' Option LW(11)/ GOV(14) 
                Return 4
            Case 20 '20 Option LW(11)/ GOV(14) 
                Return 4
            Case 21 '21 Option LW(11)/ GOV(14) 
                Return 4
            Case 22 'Option LW(11)/ GOV(14) 
                Return 4
            Case 23 'SZA 2
                Return 1
            Case 24 'SZA 3
                Return 2
            Case Else
                Return -1
        End Select

    End Function

    ''' <summary>
    ''' Index 4 is translated by the box name: P69 gives 13, P71 20, P72 21 and P73 22. Any
    ''' other box with index 4 falls through and gets 0, so reading back and writing again only
    ''' round-trips for these boxes.
    ''' </summary>
    Private Function get_value_ParaKlemmeXy_byIndex(ByRef aCbbx As ComboBox, ByVal ParaVal As Integer)
        ' Wandel  Index des entsprechenden Combobox  ==> Wert für Controller

        If ParaVal = 4 Then
            If aCbbx.Name.Contains("P69") Then
                Return 13
            End If
            If aCbbx.Name.Contains("P71") Then
                Return 20
            End If
            If aCbbx.Name.Contains("P72") Then
                Return 21
            End If
            If aCbbx.Name.Contains("P73") Then
                Return 22
            End If
        End If
        ' For P68, every index other than 0 and 1 gives 24. This includes 3 and 4, which no
        ' P68 code ever produces when reading.
        If aCbbx.Name.Contains("P68") Then
            If ParaVal = 0 Then
                Return 0
            ElseIf ParaVal = 1 Then
                Return 23 ' X8-2
            Else
                Return 24 ' X8-6
            End If
        End If
        Select Case ParaVal
            Case 0 'nicht genutzt 
                Return 0
            Case 1 'M5 Ablaberand
                Return 8
            Case 2 'M12 Brennerstörung 
                Return 9
            Case 3 'Sauglüfter 
                Return 10
            Case Else
                Return 0
        End Select

    End Function

    Private Sub ShowHWParas()
        Dim ReadParasCnt As Integer
        Dim iPara As UShort
        Dim i As Integer
        Dim ParaStru As String
        Dim rd() As String
        HWParasStr = "BCU"


        For i = 0 To myDevice.K5HWParas.ViewItemInfonumber.Length - 1
            If myDevice.K5HWParas.ViewItemInfonumber(i).DataValid Then
                ReadParasCnt += 1
                iPara = myDevice.K5HWParas.ViewItemInfonumber(i).InfoNumber

                Select Case iPara

                    Case 3167 'LDS Software
                        GetFW()
                        TxtBxHWPara1.Text = myDevice.K5HWParas.ViewItemInfonumber(i).Userdata.ToString 'Control Program
                        ' FwStr is added right after GetFW, behind the control program value.
                        HWParasStr = HWParasStr & myDevice.K5HWParas.ViewItemInfonumber(i).Userdata.ToString & " "
                        HWParasStr = HWParasStr + FwStr + " "
                    Case 3176 'P08 Frequenz
                        SetIndex(CbBxHWPara2, myDevice.K5HWParas.ViewItemInfonumber(i).Userdata)
                    Case 3826 'P12 Version
                        SetIndex(CbBxHWPara3, myDevice.K5HWParas.ViewItemInfonumber(i).Userdata)
                        ' Only the text before the first ":" goes into HWParasStr. If there is
                        ' no colon, the whole item text is used.
                        rd = Split(CbBxHWPara3.Text, ":", 2)
                        HWParasStr = HWParasStr & rd(0) & " "
                    Case 3827 'P13 Relaiskontakte
                        SetIndex(CbBxHWPara4, myDevice.K5HWParas.ViewItemInfonumber(i).Userdata)
                        rd = Split(CbBxHWPara4.Text, ":", 2)
                        HWParasStr = HWParasStr & rd(0) & " "
                    Case 3828 'P14 MMI
                        SetIndex(CbBxHWPara5, myDevice.K5HWParas.ViewItemInfonumber(i).Userdata)
                        rd = Split(CbBxHWPara5.Text, ":", 2)
                        HWParasStr = HWParasStr & rd(0) & " "
                    Case 4265 'P15 Sensor
                        SetIndex(CbBxHWPara6, myDevice.K5HWParas.ViewItemInfonumber(i).Userdata)
                        rd = Split(CbBxHWPara6.Text, ":", 2)
                        HWParasStr = HWParasStr & rd(0) & " "

                    Case 3165 'P16 Sensor
                        SetIndex(CbBxHWPara7, myDevice.K5HWParas.ViewItemInfonumber(i).Userdata)
                        rd = Split(CbBxHWPara7.Text, ":", 2)
                        HWParasStr = HWParasStr & rd(0) & " "
                    ' P17 finishes the configuration string, sets the form text, fires the
                    ' event and builds the tabs. Entries handled after it in the list do not
                    ' reach HWParasStr, and the picture choice below depends on the form text
                    ' set here.
                    Case 3166 'P17 
                        TxtBxHWPara8.Text = myDevice.K5HWParas.ViewItemInfonumber(i).Userdata.ToString
                        HWParasStr &= "Kx"
                        ' "Z000" plus P17 is added only when P17 is not 0. Example: 5 gives
                        ' "KxZ0005", and 0 leaves just "Kx".
                        If Not TxtBxHWPara8.Text = "0" Then
                            HWParasStr = HWParasStr & "Z000" & TxtBxHWPara8.Text
                        End If
                        SetFrmText()
                        RaiseEvent frmHWParasChanged(0, 5, 0, 0)
                        LblHWParasStr.Text = HWParasStr
                        myDevice.Identification.HWConfigStr = HWParasStr
                        DynamicTabs()
                        ' The second flame current box is shown only when the form text names
                        ' BCU580. SetFrmText has just updated that text.
                        TxtBxFlammenstrom2.Visible = Me.Text.Contains("(BCU580")
                    Case Else
                        TimerK5.Enabled = False
                        MessageBox.Show("Unbehandelte Infonummer(ShowHWParas): " & iPara.ToString)

                End Select
            End If
        Next 'For Loop through infonumbers
        ProgBarParas.Visible = ReadParasCnt < ProgBarParas.Maximum
        If ReadParasCnt < ProgBarParas.Maximum And ReadParasCnt > 0 Then 'ProgBar anzeigen 
            ProgBarParas.Value = ReadParasCnt
        Else
            ProgBarParas.Value = 0
        End If
        ' The old location is saved so that Load runs only when the model or variant picks a
        ' different picture. Refresh always runs.
        ParaStru = PictureBox1.ImageLocation
        ' The model is taken from the form text, and the variant from "F1" or "F2" anywhere in
        ' HWParasStr. Any other variant uses the F3 or F0/F3 picture.
        If Text.Contains("(BCU565") Then 'lt. Ausführungsblatt 600-195(1)dt, P56/02.08
            If HWParasStr.Contains("F1") Or HWParasStr.Contains("F2") Then
                'If P09 = 1-1 - IGNS - direct Ignition F1/F2 BCU 565 (LPG) direct ignition
                'If P09 = 1-2 - IGFS - indirect Ignition F1/F2 BCU 565 (LPG) indirect ignition
                If Not PictureBox1.ImageLocation = "BCU_565_F1_F2.png" Then
                    PictureBox1.ImageLocation = "BCU_565_F1_F2.png"
                End If
            Else
                'If P09 = 2 - IFS - optische Flame supervision F0/ F3 BCU 565 (LPG) with UV-cell
                If Not PictureBox1.ImageLocation = "BCU_565_F3.png" Then
                    PictureBox1.ImageLocation = "BCU_565_F3.png"
                End If
            End If
        End If

        If Text.Contains("(BCU560") Then
            If HWParasStr.Contains("F1") Or HWParasStr.Contains("F2") Then
                If Not PictureBox1.ImageLocation = "BCU_560_F1_F2.png" Then
                    PictureBox1.ImageLocation = "BCU_560_F1_F2.png"
                End If
            Else
                If Not PictureBox1.ImageLocation = "BCU_560_F0_F3.png" Then
                    PictureBox1.ImageLocation = "BCU_560_F0_F3.png"
                End If
            End If
        End If
        If Text.Contains("(BCU580") Then
            If HWParasStr.Contains("F1") Or HWParasStr.Contains("F2") Then
                If Not PictureBox1.ImageLocation = "BCU_580_F1_F2.png" Then
                    PictureBox1.ImageLocation = "BCU_580_F1_F2.png"
                End If
            Else
                If Not PictureBox1.ImageLocation = "BCU_580_F3.png" Then
                    PictureBox1.ImageLocation = "BCU_580_F3.png"
                End If
            End If
        End If

        If Not ParaStru = PictureBox1.ImageLocation Then
            PictureBox1.Load()
        End If
        PictureBox1.Refresh()


    End Sub

    ''' <summary>
    ''' Infonummer --> Text aus Combobox
    ''' </summary>
    ''' <param name="iInfoNr">Infonummer</param>
    ''' <returns>CounterText </returns>

    Public Function GetCounterText(ByVal iInfoNr As UInt16) As String
        'From iInfoNr try to get counter text
        Dim NoText As String 'Variabel for return value
        Dim ci As Integer
        NoText = "No Text " & iInfoNr.ToString
        ' An info number of 0 never searches and returns "No Text 0".
        If Not iInfoNr = 0 Then
            ' Each item is selected in turn to read it, so the CounterTexts box is left on the
            ' matching item, or on the last item if nothing matches.
            For ci = 0 To CbBxCounterTexts.Items.Count - 1
                'Search the infonumber.toString in the combobox
                ' get the rest of the combobox (0-text)
                'return the text
                CbBxCounterTexts.SelectedIndex = ci
                NoText = CbBxCounterTexts.SelectedItem
                ' This is a substring match, and the first item containing the number anywhere
                ' wins, so the order of the items matters.
                If NoText.Contains(iInfoNr.ToString) Then
                    ' The first 5 characters are dropped. An item of 5 characters becomes "",
                    ' and a shorter one is set to "".
                    If NoText.Length > 4 Then
                        NoText = NoText.Remove(0, 5)
                    Else
                        NoText = ""
                    End If
                    Exit For
                Else
                    NoText = "No Text " & iInfoNr.ToString
                End If

            Next
            Return NoText
        End If
        Return NoText
    End Function


    ''' <summary>
    ''' Infonummer --> Text aus Combobox
    ''' </summary>
    ''' <param name="iInfoNr">Infonummer</param>
    ''' <returns>FcodeText </returns>

    Public Function GetFcodeText(ByVal iInfoNr As UInt16) As String
        'From iInfoNr try to get f-code text
        Dim FCodeTextList As String
        Dim ci As Integer
        Dim CodeNr As String
        If iInfoNr = 0 Then
            Return "unknown 0"
        End If

        ' Both offsets are removed one after the other. Examples: 3712 gives 212, 3205 gives
        ' 5, and 6800 gives 3300 and then 100. The "unknown" text shows the reduced number.
        If iInfoNr >= 3500 Then
            iInfoNr -= 3500
        End If
        If iInfoNr >= 3200 Then
            iInfoNr -= 3200
        End If
        ' The ";" ends the number, but the match is still a substring: "5;" also matches an
        ' item holding "15;". The first match in the list order wins.
        CodeNr = iInfoNr.ToString & ";"
        For ci = 0 To CbBxFcodesTexts.Items.Count - 1
            'Search the infonumber.toString in the combobox
            ' get the rest of the combobox (0-text)
            'return the text
            CbBxFcodesTexts.SelectedIndex = ci
            FCodeTextList = CbBxFcodesTexts.SelectedItem

            If FCodeTextList.StartsWith(CodeNr) Then
                ' Everything after the first ";" of the item is returned.
                FCodeTextList = FCodeTextList.Remove(0, FCodeTextList.IndexOf(";") + 1)
                Return FCodeTextList
            End If
        Next

        Return "unknown " & iInfoNr.ToString
    End Function


    Private Sub ShowUserStat()
        Dim i As Integer
        Dim iPara As UInt16

        'UserStatEdit Field allocation 
        For i = 0 To myDevice.K5UserStat.ViewItemInfonumber.Length - 1
            If myDevice.K5UserStat.ViewItemInfonumber(i).DataValid Then
                iPara = myDevice.K5UserStat.ViewItemInfonumber(i).InfoNumber
                'Hier ist nichts besonderes zubehandeln. Die setEdit erledigt das entsprechende Anzeigen 
                If myDevice.UserStatEdit.ItemAvail(iPara) Then
                    myDevice.UserStatEdit.SetEdit(iPara, myDevice.K5UserStat.ViewItemInfonumber(i).Userdata)
                Else
                    ' An item seen for the first time is created with its f-code text as the
                    ' label before its value is set. Later reads only update the value.
                    myDevice.UserStatEdit.AddItem(iPara, GetFcodeText(iPara))
                    myDevice.UserStatEdit.SetEdit(iPara, myDevice.K5UserStat.ViewItemInfonumber(i).Userdata)
                End If

                ' Arranging happens only when the last entry of the list is valid. If it is
                ' not, the edits are never arranged in this call.
                If i = myDevice.K5UserStat.ViewItemInfonumber.Length - 1 Then 'alle daten vorhanden - Arrang Edit Items
                    ArrangeEdits(myDevice.UserStatEdit, PanelUserErrors1)
                End If
            End If
        Next
    End Sub


End Class
