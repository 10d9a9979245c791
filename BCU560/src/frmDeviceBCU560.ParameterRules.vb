' Checks the device parameter controls of the form against each other and returns True only when
' every rule holds or every violation was accepted for correction. The variant comes from the form
' caption (markers such as "(BCU560", "(BCU565", "(BCU580", "D0" to "D2" and "C0") and from
' HWParasStr ("F0" to "F3"). Every rule has the same shape. An allowed value passes. Otherwise
' showMessageResult gets a context, the error and the proposed value; a True answer writes the
' proposal into the control, and any other answer clears the result while checking goes on. Rules
' run top to bottom and later rules read values corrected by earlier ones, so the order of the
' blocks matters. A text box rejected by check_textBox ends the whole check at once with False.
Imports BCU560.modBCU560DeviceCode
Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    ''' <summary>
    ''' Runs all cross-parameter rules in a fixed order and gathers one verdict. As a side effect it
    ''' may change control values when the user accepts a proposed correction, so the form holds the
    ''' corrected values after it returns.
    ''' </summary>
    Private Function check_paras() As Boolean
        ' ipara is reused for each numeric box in turn (P01, P02, P28, P34, P36, P39, P42, P44).
        ' It is not reloaded after a correction writes new text, so any later test in the same
        ' block still sees the old number.
        Dim ipara As Integer, ReturnValue As Boolean
        ' paraStr is assigned just before each use and serves as the context line of the
        ' P40-dependent prompts.
        Dim paraStr As String = ""
        ' ReturnValue starts True, and every assignment to it in this method sets it to False,
        ' after a declined correction. One refusal anywhere therefore makes the result False, even
        ' if all later rules pass.
        ReturnValue = True
        ' On BCU560 P78 may only be index 0, 1 or 4. For example, index 2 prompts a reset to 0,
        ' and so does -1 (nothing selected), because it matches none of the three.
        If Me.Text.Contains("(BCU560") Then
            If cbbxP78.SelectedIndex = 0 Or cbbxP78.SelectedIndex = 1 Or cbbxP78.SelectedIndex = 4 Then
            Else
                If showMessageResult("BCU560", "Error: P078 = " & cbbxP78.Text & "!", "P78 will be modified to 0") Then
                    cbbxP78.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' On BCU565 the allowed P78 set depends on P06. With P06 at index 5, P78 must be 11 to 14;
        ' otherwise the BCU560 set {0, 1, 4} applies. Example: P06 = 5 and P78 = 0 proposes 11.
        If Me.Text.Contains("(BCU565") Then
            If CbbxP06.SelectedIndex = 5 Then
                If cbbxP78.SelectedIndex = 11 Or cbbxP78.SelectedIndex = 12 _
                    Or cbbxP78.SelectedIndex = 13 Or cbbxP78.SelectedIndex = 14 Then
                Else
                    If showMessageResult("BCU565", "Error: P078 = " & cbbxP78.Text & "!", "P78 will be modified to 11") Then
                        cbbxP78.SelectedIndex = 11
                    Else
                        ReturnValue = False
                    End If
                End If
            ElseIf cbbxP78.SelectedIndex = 0 Or cbbxP78.SelectedIndex = 1 Or cbbxP78.SelectedIndex = 4 Then
            Else
                If showMessageResult("BCU565", "Error: P78 = " & cbbxP78.Text & "!", "P78 will be modified to 0") Then
                    cbbxP78.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' On BCU580 any P78 index up to 5 passes, and so does -1, since it is also less than or
        ' equal to 5.
        If Me.Text.Contains("(BCU580") Then
            If cbbxP78.SelectedIndex <= 5 Then
            Else
                If showMessageResult("BCU580", "Error: P78 = " & cbbxP78.Text & "!", "P78 will be modified to 0") Then
                    cbbxP78.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' Index 0 of P79 always passes. A non-zero P79 is allowed only on BCU580 with P78 at 2, 3
        ' or 5, and P78 is read after the corrections above. Example: on BCU580, P78 = 6 is reset
        ' to 0, and then P79 = 1 is prompted back to 0 as well.
        If CbbxP79.SelectedIndex = 0 Then
        ElseIf Me.Text.Contains("(BCU580") Then
            If cbbxP78.SelectedIndex = 2 Or cbbxP78.SelectedIndex = 3 Or cbbxP78.SelectedIndex = 5 Then
            Else
                If showMessageResult("BCU580", "Error: P79 = " & CbbxP79.Text & "!", "P79 will be modified to 0") Then
                    CbbxP79.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        ElseIf showMessageResult("No BCU580", "Error: P79 = " & CbbxP79.Text & "!", "P79 will be modified to 0") Then
            CbbxP79.SelectedIndex = 0
        Else
            ReturnValue = False
        End If

        ' P04
        If Me.Text.Contains("(BCU560") Or Me.Text.Contains("(BCU565") Then
            ' BCU560 and BCU565 limit P04 to indices 0 to 2, while BCU580 accepts any index. P04
            ' is settled here because the P01 and P02 limits below are chosen by it.
            If CbbxP04.SelectedIndex <= 2 Then
            Else
                If showMessageResult("No BCU580", "Error: P04 = " & CbbxP04.Text & "!", "P04 will be modified to 0") Then
                    CbbxP04.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        Else
        End If

        ' The implicit String-to-Integer assignment on the next line throws InvalidCastException
        ' on text that is not a number. It runs only after check_textBox has let the box through.
        ' Otherwise the method returns False immediately, ignoring what ReturnValue already holds.
        If Not (Me.check_textBox(TxtBxP01)) Then Return False
        ipara = TxtBxP01.Text
        ' The P01 minimum depends on the P04 group: {0, 3, 4} need at least 2, {1, 5, 6} need at
        ' least 5, and {2, 7, 8} need exactly 5. The groups are disjoint, so at most one of the
        ' three blocks fires. Example: P04 = 5 and P01 = 3 gives 3 < 5, so 5 is proposed.
        If CbbxP04.SelectedIndex = 0 Or CbbxP04.SelectedIndex = 3 Or CbbxP04.SelectedIndex = 4 Then
            If ipara >= 2 Then
            Else
                ' The prompt context is the text of the selected P04 item followed by "-Variant".
                If showMessageResult(CbbxP04.SelectedItem.ToString & "-Variant", "Error: P01 = " & TxtBxP01.Text & "!", "P01 will be modified to 2") Then
                    TxtBxP01.Text = "2"
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If CbbxP04.SelectedIndex = 1 Or CbbxP04.SelectedIndex = 5 Or CbbxP04.SelectedIndex = 6 Then
            If ipara >= 5 Then
            Else
                If showMessageResult(CbbxP04.SelectedItem.ToString & "-Variant", "Error: P01 = " & TxtBxP01.Text & "!", "P01 will be modified to 5") Then
                    TxtBxP01.Text = "5"
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If CbbxP04.SelectedIndex = 2 Or CbbxP04.SelectedIndex = 7 Or CbbxP04.SelectedIndex = 8 Then
            ' This group needs an exact match, so P01 = 6 with P04 = 2 is rejected too and
            ' proposed as 5.
            If ipara = 5 Then
            Else
                If showMessageResult(CbbxP04.SelectedItem.ToString & "-Variant", "Error: P01 = " & TxtBxP01.Text & "!", "P01 will be modified to 5") Then
                    TxtBxP01.Text = "5"
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If Not (Me.check_textBox(TxtBxP02)) Then Return False
        ipara = TxtBxP02.Text
        ' On BCU580 the P02 groups differ from the P01 groups: {0, 5, 7} need at least 2, {1, 3,
        ' 8} need at least 5, and {2, 4, 6} need exactly 5. Example: with P04 = 3, P01 only needs
        ' 2 or more, but P02 needs 5 or more.
        If Me.Text.Contains("(BCU580") Then
            If CbbxP04.SelectedIndex = 0 Or CbbxP04.SelectedIndex = 5 Or CbbxP04.SelectedIndex = 7 Then
                If ipara >= 2 Then
                Else
                    If showMessageResult(CbbxP04.SelectedItem.ToString & "-Variant", "Error: P02 = " & TxtBxP02.Text & "!", "P02 will be modified to 2") Then
                        TxtBxP02.Text = "2"
                    Else
                        ReturnValue = False
                    End If
                End If
            End If
            If CbbxP04.SelectedIndex = 1 Or CbbxP04.SelectedIndex = 3 Or CbbxP04.SelectedIndex = 8 Then
                If ipara >= 5 Then
                Else
                    If showMessageResult(CbbxP04.SelectedItem.ToString & "-Variant", "Error: P02 = " & TxtBxP02.Text & "!", "P02 will be modified to 5") Then
                        TxtBxP02.Text = "5"
                    Else
                        ReturnValue = False
                    End If
                End If
            End If
            If CbbxP04.SelectedIndex = 2 Or CbbxP04.SelectedIndex = 4 Or CbbxP04.SelectedIndex = 6 Then
                If ipara = 5 Then
                Else
                    If showMessageResult(CbbxP04.SelectedItem.ToString & "-Variant", "Error: P02 = " & TxtBxP02.Text & "!", "P02 will be modified to 5") Then
                        TxtBxP02.Text = "5"
                    Else
                        ReturnValue = False
                    End If
                End If
            End If
        Else
            ' On every other variant P02 must be exactly 5, whatever P04 is.
            If ipara = 5 Then
            Else
                If showMessageResult(CbbxP04.SelectedItem.ToString & "-Variant", "Error: P02 = " & TxtBxP02.Text & "!", "P02 will be modified to 5") Then
                    TxtBxP02.Text = "5"
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' A non-zero P07 is refused when the CbBxHWPara2 index is 2 or more. The accepted
        ' correction sets index 0.
        If CbbxP07.SelectedIndex > 0 Then
            If CbBxHWPara2.SelectedIndex >= 2 Then
                If showMessageResult("Tx-Variant", "Error: P07 = " & CbbxP07.Text & "!", "P07 will be modified to 1") Then
                    CbbxP07.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' Same rule as for P07, applied to P08.
        If CbBxP08.SelectedIndex > 0 Then
            If CbBxHWPara2.SelectedIndex >= 2 Then
                If showMessageResult("Tx-Variant", "Error: P08 = " & CbBxP08.Text & "!", "P08 will be modified to 1") Then
                    CbBxP08.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If


        ' With P78 at index 1, P95 may hold anything except the text "0", and 2 is proposed. The
        ' compare is on text, not on the number.
        If Not (Me.check_textBox(TxtBxP95)) Then Return False
        If cbbxP78.SelectedIndex = 1 Then
            If TxtBxP95.Text <> "0" Then
            Else
                If showMessageResult("P78 = " & cbbxP78.Text, "Error: P95 = " & TxtBxP95.Text & "!", "P95 will be modified to 2.") Then
                    TxtBxP95.Text = "2"
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If Not (Me.check_textBox(TxtBxP96)) Then Return False
        ' This P78 set is every index except 2, 3 and 5, which are also the indices that allow a
        ' non-zero P79 on BCU580. In it, P96 must read "3".
        If cbbxP78.SelectedIndex < 2 Or cbbxP78.SelectedIndex = 4 Or cbbxP78.SelectedIndex > 5 Then
            If TxtBxP96.Text = "3" Then
            Else
                If showMessageResult("P78 = " & cbbxP78.Text, "Error: P96 = " & TxtBxP96.Text & "!", "P96 will be modified to 3.") Then
                    TxtBxP96.Text = "3"
                    ' The accepted correction also moves cbbxP96 to the index clc_index_SZA gives
                    ' for 3, so the combo box and its text box show the same value.
                    cbbxP96.SelectedIndex = clc_index_SZA(3)
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If Not (Me.check_textBox(TxtBxP97)) Then Return False
        ' For the same P78 set as P96, P97 must read exactly "2".
        If cbbxP78.SelectedIndex < 2 Or cbbxP78.SelectedIndex = 4 Or cbbxP78.SelectedIndex > 5 Then
            If TxtBxP97.Text = "2" Then
            Else
                If showMessageResult("P78 = " & cbbxP78.Text, "Error: P97 = " & TxtBxP97.Text & "!", "P97 will be modified to 2.") Then
                    TxtBxP97.Text = "2"
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' With P78 at index 3, P97 may be any text except "0".
        If (cbbxP78.SelectedIndex = 3) Then
            If TxtBxP97.Text <> "0" Then
            Else
                If showMessageResult("P78 = " & cbbxP78.Text, "Error: P97 = " & TxtBxP97.Text & "!", "P97 will be modified to 2.") Then
                    TxtBxP97.Text = "2"
                Else
                    ReturnValue = False
                End If
            End If
        End If


        ' P06 is checked only when it is non-zero, using the "D1", "D2" and "D0" markers in the
        ' caption. These are substring tests, so a caption holding several markers runs several
        ' blocks. P78 was checked against P06 further up and is not checked again when P06 is
        ' reset here.
        If CbbxP06.SelectedIndex > 0 Then
            If Me.Text.Contains("D1") Then
                ' On D1, P06 index 3 requires P04 at 0, 2, 4 or 7; for example P04 = 1 proposes a
                ' reset of P06 to 0.
                If (CbbxP06.SelectedIndex = 3) Then
                    If (CbbxP04.SelectedIndex = 0) Or (CbbxP04.SelectedIndex = 2) Or (CbbxP04.SelectedIndex = 4) Or (CbbxP04.SelectedIndex = 7) Then
                    Else
                        If showMessageResult("P04= " & CbbxP04.Text, "Error: P06 = " & CbbxP06.Text & "!", "P06 will be modified to 0") Then
                            CbbxP06.SelectedIndex = 0
                        Else
                            ReturnValue = False
                        End If
                    End If
                End If
            End If
            If Me.Text.Contains("D2") Then
                If (CbbxP06.SelectedIndex = 3) Then
                    If (CbbxP04.SelectedIndex = 0) Or (CbbxP04.SelectedIndex = 2) Or (CbbxP04.SelectedIndex = 4) Or (CbbxP04.SelectedIndex = 7) Then
                    Else
                        If showMessageResult("P04= " & CbbxP04.Text, "Error: P06 = " & CbbxP06.Text & "!", "P06 will be modified to 0") Then
                            CbbxP06.SelectedIndex = 0
                        Else
                            ReturnValue = False
                        End If
                    End If
                End If
                ' Only D2 also limits P06 index 5, which requires P04 at 2 or below. On BCU560 and
                ' BCU565 that limit is already kept by the P04 rule above.
                If (CbbxP06.SelectedIndex = 5) Then
                    If (CbbxP04.SelectedIndex <= 2) Then
                    Else
                        If showMessageResult("P04= " & CbbxP04.Text, "Error: P06 = " & CbbxP06.Text & "!", "P06 will be modified to 0") Then
                            CbbxP06.SelectedIndex = 0
                        Else
                            ReturnValue = False
                        End If
                    End If
                End If
            End If
            ' A D0 caption allows no non-zero P06 at all.
            If Me.Text.Contains("D0") Then
                If showMessageResult("D0-Variant", "Error: P06 = " & CbbxP06.Text & "!", "P06 will be modified to 0") Then
                    CbbxP06.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If

        End If

        ' P09
        If Me.Text.Contains("(BCU560") Or Me.Text.Contains("(BCU565") Then
            ' On BCU560 and BCU565 P09 may only be index 0, 1 or 4.
            If cbbxP09.SelectedIndex = 0 Or cbbxP09.SelectedIndex = 1 Or cbbxP09.SelectedIndex = 4 Then
            Else
                If showMessageResult("No BCU580", "Error: P09 = " & cbbxP09.Text & "!", "P09 will be modified to 0") Then
                    cbbxP09.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        Else
        End If

        ' Only BCU565 may use a non-zero P15.
        If Me.Text.Contains("(BCU565") Then
        Else
            If CbbxP15.SelectedIndex = 0 Then
            Else
                If showMessageResult("No BCU565", "Error: P15 = " & CbbxP15.Text & "!", "P15 will be modified to 0") Then
                    CbbxP15.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If

        ' On BCU565, P16 is handed to CheckP16_P48, and its outcome does not enter ReturnValue
        ' here. Every other variant needs P16 at index 1.
        If Me.Text.Contains("(BCU565") Then
            CheckP16_P48()
        Else
            If CbbxP16.SelectedIndex = 1 Then
            Else
                If showMessageResult("No BCU565", "Error: P16 = " & CbbxP16.Text & "!", "P16 will be modified to 1") Then
                    CbbxP16.SelectedIndex = 1
                Else
                    ReturnValue = False
                End If
            End If
        End If

        If Not (Me.check_textBox(TxtBxP28)) Then Return False
        ipara = TxtBxP28.Text
        ' A non-zero P28 is allowed only on BCU565 with P06 at index 5, where P06 is read after
        ' the D-variant resets above.
        If Me.Text.Contains("(BCU565") Then
            If (CbbxP06.SelectedIndex = 5) Then
            ElseIf Not (ipara = 0) Then
                If showMessageResult("P06 = " & CbbxP06.SelectedItem.ToString, "Error: P28 = " & TxtBxP28.Text & "!", "P28 will be modified to 0") Then
                    TxtBxP28.Text = "0"
                Else
                    ReturnValue = False
                End If
            End If
        ElseIf Not (ipara = 0) Then
            If showMessageResult("No BCU 565", "Error: P28 = " & TxtBxP28.Text & "!", "P28 will be modified to 0") Then
                TxtBxP28.Text = "0"
            Else
                ReturnValue = False
            End If
        End If

        If Not (Me.check_textBox(TxtBxP34)) Then Return False
        ipara = TxtBxP34.Text
        ' A non-zero P34 is allowed only on BCU565 with P40 above 0. P40 is read here before the
        ' F-variant corrections further down, so a later reset of P40 does not bring this check
        ' back.
        If Me.Text.Contains("(BCU565") Then
            If (CbbxP40.SelectedIndex > 0) Then
            ElseIf (ipara = 0) Then
            Else
                If showMessageResult("P40 = " & CbbxP40.SelectedItem.ToString, "Error: P34 = " & TxtBxP34.Text & "!", "P34 will be modified to 0") Then
                    TxtBxP34.Text = "0"
                Else
                    ReturnValue = False
                End If
            End If
        ElseIf (ipara = 0) Then
        Else
            If showMessageResult("No BCU 565", "Error: P34 = " & TxtBxP34.Text & "!", "P34 will be modified to 0") Then
                TxtBxP34.Text = "0"
            Else
                ReturnValue = False
            End If
        End If

        ' On BCU565, P35 must be 0 while P40 is 0; other variants need P35 at 0 in all cases.
        If Me.Text.Contains("(BCU565") Then
            If (CbbxP40.SelectedIndex = 0) Then
                If CbbxP35.SelectedIndex = 0 Then
                Else
                    If showMessageResult("P40 = 0", "Error: P35 = " & CbbxP35.Text & "!", "P35 will be modified to 0.") Then
                        CbbxP35.SelectedIndex = 0
                    Else
                        ReturnValue = False
                    End If
                End If
            End If

        ElseIf (CbbxP35.SelectedIndex = 0) Then
        Else
            If showMessageResult("No BCU 565", "Error: P35 = " & CbbxP35.Text & "!", "P35 will be modified to 0.") Then
                CbbxP35.SelectedIndex = 0
            Else
                ReturnValue = False
            End If
        End If
        If Not (Me.check_textBox(TxtBxP36)) Then Return False
        ipara = TxtBxP36.Text
        ' On BCU565 a non-zero P36 needs P48 or P49 at index 1. Both are corrected only further
        ' down, so their values here are the ones from before those corrections.
        If Me.Text.Contains("(BCU565") Then
            If Not (ipara = 0) Then
                If (CbBxP48.SelectedIndex = 1 Or CbbxP49.SelectedIndex = 1) Then
                Else
                    If showMessageResult("P48 = 0 and P49 =0", "Error: P36 = " & ipara.ToString & "!", "P36 will be modified to 0.") Then
                        TxtBxP36.Text = "0"
                    Else
                        ReturnValue = False
                    End If
                End If
            End If
        ElseIf Not (ipara = 0) Then
            If showMessageResult("No BCU 565", "Error: P36 = " & ipara.ToString & "!", "P36 will be modified to 0.") Then
                TxtBxP36.Text = "0"
            Else
                ReturnValue = False
            End If
        End If
        If Not (Me.check_textBox(TxtBxP39)) Then Return False
        ipara = TxtBxP39.Text
        ' P39 may be non-zero only on BCU565.
        If Me.Text.Contains("(BCU565") Then
        ElseIf Not (ipara = 0) Then
            If showMessageResult("No BCU 565", "Error: P39 = " & ipara.ToString & "!", "P39 will be modified to 0.") Then
                TxtBxP39.Text = "0"
            Else
                ReturnValue = False
            End If
        End If
        ' The F markers in HWParasStr limit P40: F0 allows only 0, F2 allows 0 or 3, F3 allows 0
        ' or 5. Each marker block runs on its own, and all P40-dependent rules below read the
        ' result.
        If Me.HWParasStr.Contains("F0") Then
            If (CbbxP40.SelectedIndex = 0) Then
            Else
                If showMessageResult("F0-Variant", "Error: P40 = " & CbbxP40.Text & "!", "P40 will be modified to 0.") Then
                    CbbxP40.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If Me.HWParasStr.Contains("F1") Then
            ' With F1, P40 depends on P06. Example: P06 = 5 and P40 = 1 proposes 2, while P06 = 0
            ' and P40 = 3 proposes 0, since index 2 is the highest allowed there.
            If (CbbxP06.SelectedIndex = 5) Then
                If (CbbxP40.SelectedIndex = 2) Then
                Else
                    If showMessageResult("F1-Variant", "Error: P40 = " & CbbxP40.Text & "!", "P40 will be modified to 2.") Then
                        CbbxP40.SelectedIndex = 2
                    Else
                        ReturnValue = False
                    End If
                End If
            ElseIf (CbbxP40.SelectedIndex <= 2) Then
            Else
                If showMessageResult("F1-Variant", "Error: P40 = " & CbbxP40.Text & "!", "P40 will be modified to 0.") Then
                    CbbxP40.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If Me.HWParasStr.Contains("F2") Then
            If (CbbxP40.SelectedIndex = 0 Or CbbxP40.SelectedIndex = 3) Then
            Else
                If showMessageResult("F2-Variant", "Error: P40 = " & CbbxP40.Text & "!", "P40 will be modified to 0.") Then
                    CbbxP40.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If Me.HWParasStr.Contains("F3") Then
            If (CbbxP40.SelectedIndex = 0 Or CbbxP40.SelectedIndex = 5) Then
            Else
                If showMessageResult("F3-Variant", "Error: P40 = " & CbbxP40.Text & "!", "P40 will be modified to 0.") Then
                    CbbxP40.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If

        ' P41 must be 0 for P40 at 0, 1 or 4, and 1 for P40 at 5. P40 at 2 or 3 leaves P41
        ' unchecked.
        If CbbxP40.SelectedIndex = 0 Or CbbxP40.SelectedIndex = 1 Or CbbxP40.SelectedIndex = 4 Then
            If (CbbxP41.SelectedIndex = 0) Then
            Else
                paraStr = "P40 = " & CbbxP40.Text
                If showMessageResult(paraStr, "Error: P41 = " & CbbxP41.Text & "!", "P41 will be modified to 0.") Then
                    CbbxP41.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If CbbxP40.SelectedIndex = 5 Then
            If (CbbxP41.SelectedIndex = 1) Then
            Else
                paraStr = "P40 = " & CbbxP40.Text
                If showMessageResult(paraStr, "Error: P41 = " & CbbxP41.Text & "!", "P41 will be modified to 1.") Then
                    CbbxP41.SelectedIndex = 1
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If Not (Me.check_textBox(TxtBxP42)) Then Return False
        ipara = TxtBxP42.Text
        ' P42 must be exactly 0 while P40 is 0, and at least 1 for P40 from 1 to 5. The two blocks
        ' below give the same rule, split at 5, and a negative P42 also fails the test of 1 or
        ' more.
        If CbbxP40.SelectedIndex = 0 Then
            If (ipara = 0) Then
            Else
                paraStr = "P40 = " & CbbxP40.Text
                If showMessageResult(paraStr, "Error: P42 = " & ipara.ToString & "!", "P42 will be modified to 0.") Then
                    TxtBxP42.Text = "0"
                Else
                    ReturnValue = False
                End If
            End If
        End If

        If CbbxP40.SelectedIndex = 5 Then
            If (ipara >= 1) Then
            Else
                paraStr = "P40 = " & CbbxP40.Text
                If showMessageResult(paraStr, "Error: P42 = " & ipara.ToString & "!", "P42 will be modified to 1.") Then
                    TxtBxP42.Text = "1"
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If (CbbxP40.SelectedIndex > 0) And (CbbxP40.SelectedIndex < 5) Then
            If (ipara >= 1) Then
            Else
                paraStr = "P40 = " & CbbxP40.Text
                If showMessageResult(paraStr, "Error: P42 = " & ipara.ToString & "!", "P42 will be modified to 1.") Then
                    TxtBxP42.Text = "1"
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' P43 is forced to 0 when P39 is not "0" or when P40 is 0. The P39 test reads the text, so
        ' it sees a reset made by the P39 rule above.
        If Not (TxtBxP39.Text = "0") Then
            If CbbxP43.SelectedIndex = 0 Then
            Else
                If showMessageResult("P39 = " & TxtBxP39.Text, "Error: P43 = " & CbbxP43.Text & "!", "P43 will be modified to 0.") Then
                    CbbxP43.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If CbbxP40.SelectedIndex = 0 Then
            If CbbxP43.SelectedIndex = 0 Then
            Else
                If showMessageResult("P40 = " & CbbxP40.Text, "Error: P43 = " & CbbxP43.Text & "!", "P43 will be modified to 0.") Then
                    CbbxP43.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If

        If Not (Me.check_textBox(TxtBxP44)) Then Return False
        ipara = TxtBxP44.Text
        ' P44 must read "0" when P40 is 0 or the hardware string has F0. Only the prompt context
        ' differs between the two causes.
        If CbbxP40.SelectedIndex = 0 Or Me.HWParasStr.Contains("F0") Then
            If TxtBxP44.Text = "0" Then
            Else
                If Not (Me.HWParasStr.Contains("F0")) Then
                    paraStr = "P40 = " & CbbxP40.Text
                Else
                    paraStr = "F0-Variant; P40 = " & CbbxP40.Text
                End If
                If showMessageResult(paraStr, "Error: P44 = " & TxtBxP44.Text & "!", "P44 will be modified to 0.") Then
                    TxtBxP44.Text = "0"
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' Independently of P40, P44 must be "0" unless P48 is at index 3. A non-zero P44 therefore
        ' survives only with P48 = 3. P48 is checked only further down, so resetting it from 3
        ' there does not bring P44 back into question.
        If CbBxP48.SelectedIndex = 3 Then
            ' no reset !
        ElseIf TxtBxP44.Text = "0" Then

        Else
            paraStr = "P40 = " & CbbxP40.Text
            If showMessageResult(paraStr, "Error: P44 = " & TxtBxP44.Text & "!", "P44 will be modified to 0.") Then
                TxtBxP44.Text = "0"
            Else
                ReturnValue = False
            End If
        End If

        ' P48 must be 0 while P40 is 0. Otherwise the limit depends on the model: BCU560 allows up
        ' to 3 but not 3 with P40 = 5, BCU565 allows up to 2, and BCU580 refuses only 3 together
        ' with P40 at 5 or above.
        If (CbbxP40.SelectedIndex = 0) Then
            If CbBxP48.SelectedIndex = 0 Then
            Else
                If showMessageResult("P40 = " & CbbxP40.Text, "Error: P48 = " & CbBxP48.Text & "!", "P48 will be modified to 0.") Then
                    CbBxP48.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        Else
            If Me.Text.Contains("(BCU560") Then
                If CbBxP48.SelectedIndex <= 3 Then
                    If (CbBxP48.SelectedIndex = 3) And (CbbxP40.SelectedIndex = 5) Then
                        If showMessageResult("P40 = " & CbbxP40.Text, "Error: P48 = " & CbBxP48.Text & "!", "P48 will be modified to 0.") Then
                            CbBxP48.SelectedIndex = 0
                        Else
                            ReturnValue = False
                        End If
                    End If
                Else
                    If showMessageResult("P40 = " & CbbxP40.Text, "Error: P48 = " & CbBxP48.Text & "!", "P48 will be modified to 0.") Then
                        CbBxP48.SelectedIndex = 0
                    Else
                        ReturnValue = False
                    End If
                End If
            End If
            If Me.Text.Contains("(BCU565") Then
                If CbBxP48.SelectedIndex > 2 Then
                    If showMessageResult("P40 = " & CbbxP40.Text, "Error: P48 = " & CbBxP48.Text & "!", "P48 will be modified to 0.") Then
                        CbBxP48.SelectedIndex = 0
                    Else
                        ReturnValue = False
                    End If
                End If
            End If
            If Me.Text.Contains("(BCU580") Then
                ' On BCU580, P40 below 5 passes, P40 of 5 or above passes when P48 is not 3, and
                ' only the remaining case prompts.
                If CbbxP40.SelectedIndex < 5 Then
                    'ok
                ElseIf Not (CbBxP48.SelectedIndex = 3) Then
                ElseIf showMessageResult("P40 = " & CbbxP40.Text, "Error: P48 = " & CbBxP48.Text & "!", "P48 will be modified to 0.") Then
                    CbBxP48.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If

            End If
        End If

        ' P49 may be non-zero only when P40 is above 0 and P48 is 0. P48 has already been
        ' corrected here, so an accepted reset of P48 to 0 leaves P49 free.
        If (CbbxP40.SelectedIndex = 0) Then
            If CbbxP49.SelectedIndex = 0 Then
            Else
                If showMessageResult("P40 = " & CbbxP40.Text, "Error: P49 = " & CbbxP49.Text & "!", "P49 will be modified to 0.") Then
                    CbbxP49.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If Not (CbBxP48.SelectedIndex = 0) Then
            If CbbxP49.SelectedIndex = 0 Then
            Else
                If showMessageResult("P48 = " & CbBxP48.Text, "Error: P49 = " & CbbxP49.Text & "!", "P49 will be modified to 0.") Then
                    CbbxP49.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' P50 must be 0 while P40 is 0.
        If (CbbxP40.SelectedIndex = 0) Then
            If CbbxP50.SelectedIndex = 0 Then
            Else
                If showMessageResult("P40 = " & CbbxP40.Text, "Error: P50 = " & CbbxP50.Text & "!", "P50 will be modified to 0.") Then
                    CbbxP50.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' A caption containing "C0" needs P51 and P52 at index 0. The context ends with a line
        ' break before the error text.
        If Me.Text.Contains("C0") Then
            If CbbxP51.SelectedIndex = 0 Then
            Else
                If showMessageResult("C0-Variant" & vbNewLine, "Error: P51 = " & CbbxP51.Text & "!", "P51 will be modified to 0.") Then
                    CbbxP51.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If Me.Text.Contains("C0") Then
            If CbbxP52.SelectedIndex = 0 Then
            Else
                If showMessageResult("C0-Variant" & vbNewLine, "Error: P52 = " & CbbxP52.Text & "!", "P52 will be modified to 2.") Then
                    CbbxP52.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If Not (Me.check_textBox(TxtBxP56)) Then Return False
        ' P56 must read "3600" unless P51 is at index 1 to 3. Once the C0 reset of P51 is
        ' accepted, P56 can only be 3600.
        If Not (TxtBxP56.Text = "3600") Then
            If (CbbxP51.SelectedIndex > 0) And (CbbxP51.SelectedIndex < 4) Then
            Else
                If showMessageResult("P51 = " & CbbxP51.Text, "Error: P56 = " & TxtBxP56.Text & "!", "P56 will be modified to 3600.") Then
                    TxtBxP56.Text = "3600"
                Else
                    ReturnValue = False
                End If
            End If
        End If

        If Not (Me.check_textBox(TxtBxP59)) Then Return False
        ' P59 follows the same P51 condition as P56, with the fixed value "2".
        If Not (TxtBxP59.Text = "2") Then
            If (CbbxP51.SelectedIndex > 0) And (CbbxP51.SelectedIndex < 4) Then
            Else
                If showMessageResult("P51 = " & CbbxP51.Text, "Error: P59 = " & TxtBxP59.Text & "!", "P59 will be modified to 2.") Then
                    TxtBxP59.Text = "2"
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' P61 and P62 only pass through check_textBox and take part in no rule with other
        ' parameters.
        If Not (Me.check_textBox(TxtBxP61)) Then Return False
        If Not (Me.check_textBox(TxtBxP62)) Then Return False
        ' P64 must be index 1, except on BCU565 with P06 at index 5, where any value is taken.
        If Me.Text.Contains("(BCU565") Then
            If (CbbxP06.SelectedIndex = 5) Then
            ElseIf (CbBxP64.SelectedIndex = 1) Then
            Else
                If showMessageResult("No BCU 565", "Error: P64 = " & CbBxP64.Text & "!", "P64 will be modified to 1.") Then
                    CbBxP64.SelectedIndex = 1
                Else
                    ReturnValue = False
                End If
            End If
        ElseIf (CbBxP64.SelectedIndex = 1) Then
        Else
            If showMessageResult("No BCU 565", "Error: P64 = " & CbBxP64.Text & "!", "P64 will be modified to 1.") Then
                CbBxP64.SelectedIndex = 1
            Else
                ReturnValue = False
            End If
        End If

        ' P68 is compared in index space through clc_index_ParaKlemmeXy. With P40 = 0 it must
        ' match the index for 0; with any other P40 it must not, and the proposal is the index for
        ' 23.
        If (CbbxP40.SelectedIndex = 0) Then
            If (CbBxP68.SelectedIndex = clc_index_ParaKlemmeXy(0)) Then
            Else
                If showMessageResult("P40 = " & CbbxP40.Text, "Error: P68 = " & CbBxP68.Text & "!", "P68 will be modified to 0.") Then
                    CbBxP68.SelectedIndex = clc_index_ParaKlemmeXy(0)
                Else
                    ReturnValue = False
                End If
            End If
        Else
            If (CbBxP68.SelectedIndex <> clc_index_ParaKlemmeXy(0)) Then
            ElseIf showMessageResult("P40 = " & CbbxP40.Text, "Error: P68 = " & CbBxP68.Text & "!", "P68 will be modified to 23.") Then
                CbBxP68.SelectedIndex = clc_index_ParaKlemmeXy(23)
            Else
                ReturnValue = False
            End If
        End If
        ' With P40 at 2 or 3, P69 is pinned to the index for 13. This comes before the
        ' CheckKlemmeXY call for P69, so the helper sees the corrected value.
        If (CbbxP40.SelectedIndex = 2 Or CbbxP40.SelectedIndex = 3) Then
            If (CbbxP69.SelectedIndex = clc_index_ParaKlemmeXy(13)) Then
            Else
                If showMessageResult("P40 = " & CbbxP40.Text, "Error: P69 = " & CbbxP69.Text & "!", "P69 will be modified to 13.") Then
                    CbbxP69.SelectedIndex = clc_index_ParaKlemmeXy(13)
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' CheckKlemmeXY runs for P69 to P73 in turn, each time with the control, its parameter
        ' name and ReturnValue. The P72 and P73 rules below read the values as they are after
        ' these calls.
        Me.CheckKlemmeXY(CbbxP69, "P69", ReturnValue)
        Me.CheckKlemmeXY(CbbxP70, "P70", ReturnValue)
        Me.CheckKlemmeXY(CbbxP71, "P71", ReturnValue)
        Me.CheckKlemmeXY(CbbxP72, "P72", ReturnValue)
        ' The value 21 for P72 is kept for BCU560, so BCU565 and BCU580 are proposed 0 instead.
        If Me.Text.Contains("(BCU565") Or Me.Text.Contains("(BCU580") Then
            If (CbbxP72.SelectedIndex <> clc_index_ParaKlemmeXy(21)) Then
            Else
                If showMessageResult("No BCU 560", "Error: P72 = " & CbbxP72.Text & "!", "P72 will be modified to 0.") Then
                    CbbxP72.SelectedIndex = clc_index_ParaKlemmeXy(0)
                Else
                    ReturnValue = False
                End If
            End If

        End If
        Me.CheckKlemmeXY(CbbxP73, "P73", ReturnValue)
        ' Likewise, the value 22 for P73 is kept for BCU560.
        If Me.Text.Contains("(BCU565") Or Me.Text.Contains("(BCU580") Then
            If (CbbxP73.SelectedIndex <> clc_index_ParaKlemmeXy(22)) Then
            Else
                If showMessageResult("No BCU 560", "Error: P73 = " & CbbxP73.Text & "!", "P73 will be modified to 0.") Then
                    CbbxP73.SelectedIndex = clc_index_ParaKlemmeXy(0)
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' P72 = 21 and P73 = 22 must appear together. Example: on BCU560 with P72 = 21 and P73 =
        ' 0, the second check proposes 22. On BCU565, once both resets to 0 above are accepted,
        ' neither pair check fires.
        If (CbbxP73.SelectedIndex = clc_index_ParaKlemmeXy(22)) And (CbbxP72.SelectedIndex <> clc_index_ParaKlemmeXy(21)) Then
            If showMessageResult("P72/P73", "Error: P72 = " & CbbxP72.Text & "!", "P72 will be modified to 21.") Then
                CbbxP72.SelectedIndex = clc_index_ParaKlemmeXy(21)
            Else
                ReturnValue = False
            End If
        End If
        If (CbbxP73.SelectedIndex <> clc_index_ParaKlemmeXy(22)) And (CbbxP72.SelectedIndex = clc_index_ParaKlemmeXy(21)) Then
            If showMessageResult("P72/P73", "Error: P73 = " & CbbxP73.Text & "!", "P73 will be modified to 22.") Then
                CbbxP73.SelectedIndex = clc_index_ParaKlemmeXy(22)
            Else
                ReturnValue = False
            End If
        End If
        ' P75 must be 0 for P40 at 0, 2, 4 or 5, and 0 or 1 for P40 at 3. P40 at 1 leaves P75 free
        ' here.
        If (CbbxP40.SelectedIndex = 0 Or CbbxP40.SelectedIndex = 2 Or CbbxP40.SelectedIndex = 4 Or CbbxP40.SelectedIndex = 5) Then
            If (CbbxP75.SelectedIndex = 0) Then
            Else
                If showMessageResult("P40 = " & CbbxP40.Text, "Error: P75 = " & CbbxP75.Text & "!", "P75 will be modified to 0.") Then
                    CbbxP75.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        If (CbbxP40.SelectedIndex = 3) Then
            If (CbbxP75.SelectedIndex < 2) Then
            Else
                If showMessageResult("P40 = " & CbbxP40.Text, "Error: P75 = " & CbbxP75.Text & "!", "P75 will be modified to 0.") Then
                    CbbxP75.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' P80 at index 0 also requires P75 to be 0.
        If (CbbxP80.SelectedIndex = 0) Then
            If (CbbxP75.SelectedIndex = 0) Then
            Else
                If showMessageResult("P80 = " & CbbxP80.Text, "Error: P75 = " & CbbxP75.Text & "!", "P75 will be modified to 0.") Then
                    CbbxP75.SelectedIndex = 0
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' This fires only when P75 is still non-zero with P80 at 0, which means the user declined
        ' the reset just above. It then offers to set P80 to 1 instead, and a second refusal
        ' clears ReturnValue again.
        If (CbbxP80.SelectedIndex = 0) Then
            If (CbbxP75.SelectedIndex = 0) Then
            Else
                If showMessageResult("P75 = " & CbbxP75.Text, "Error: P80 = " & CbbxP80.Text & "!", "P80 will be modified to 1.") Then
                    CbbxP80.SelectedIndex = 1
                Else
                    ReturnValue = False
                End If
            End If
        End If
        ' The verdict covers all rules checked. Corrections the user accepted are already written
        ' to the controls.
        Return ReturnValue
    End Function
End Class
