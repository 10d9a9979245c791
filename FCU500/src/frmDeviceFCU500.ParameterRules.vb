' Validates the parameter controls of the device form against each other, against variant codes
' taken from the form title (H0, F0, F1, F2, C0) and against the device model and firmware level
' before the values are accepted. Each rule that fails asks the user, through showMessageResult,
' whether the offending control may be corrected. Accepting writes the proposed value into the
' control, and declining only marks the whole check as failed. Rules run in a fixed order and
' later rules read values that earlier corrections wrote, so one pass can cascade several fixes.
' CheckTempLimit is a separate range test that converts a parameter's stored min/max limits
' through the device's temperature conversion before comparing.
Imports TalriZo

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage

    ''' <summary>
    ''' Returns True only if no correction prompt was declined. It returns False at once when a text
    ''' box fails Check_textBox or when P24 exceeds P25 in P20 mode 3. Every other failure is
    ''' collected in bCheck so the user sees all remaining prompts in one run.
    ''' </summary>
    Private Function check_Paras() As Boolean
        ' Holds a raw two-byte temperature word for the H0 defaults, and is later reused for the
        ' integer value of P24.
        Dim temp As Integer
        Dim bCheck As Boolean
        ' Title prefix for the P41–P47 prompts, built to show whether the F0/F2 variant or the
        ' current P40 value caused the rule.
        Dim sHText As String = ""

        ' Starts as True and is only ever cleared; no later step sets it back, so one declined
        ' prompt makes the result False.
        bCheck = True

        ' Split with a limit of 2 keeps everything after the first "(" in HVariant(1). The variant
        ' codes H0, F0, F1, F2 and C0 are searched only there.
        Dim HVariant As String() = Split(Me.Text & "(", "(", 2)

        ' The same helper runs on each of P69–P73 and every result is evaluated (no early exit),
        ' so every failing combo box gets its own message. The P10, P12, P13, P15 and P35 groups
        ' follow the same pattern.
        If check_P10(Me.CbbxP69, "P69") = False Then
            bCheck = False
        End If
        If check_P10(Me.CbbxP70, "P70") = False Then
            bCheck = False
        End If
        If check_P10(Me.CbbxP71, "P71") = False Then
            bCheck = False
        End If
        If check_P10(Me.CbbxP72, "P72") = False Then
            bCheck = False
        End If
        If check_P10(Me.CbbxP73, "P73") = False Then
            bCheck = False
        End If

        If check_P12(Me.CbbxP69, "P69") = False Then
            bCheck = False
        End If
        If check_P12(Me.CbbxP70, "P70") = False Then
            bCheck = False
        End If
        If check_P12(Me.CbbxP71, "P71") = False Then
            bCheck = False
        End If
        If check_P12(Me.CbbxP72, "P72") = False Then
            bCheck = False
        End If
        If check_P12(Me.CbbxP73, "P73") = False Then
            bCheck = False
        End If

        If check_P13(Me.CbbxP69, "P69") = False Then
            bCheck = False
        End If
        If check_P13(Me.CbbxP70, "P70") = False Then
            bCheck = False
        End If
        If check_P13(Me.CbbxP71, "P71") = False Then
            bCheck = False
        End If
        If check_P13(Me.CbbxP72, "P72") = False Then
            bCheck = False
        End If
        If check_P13(Me.CbbxP73, "P73") = False Then
            bCheck = False
        End If

        If check_P15(Me.CbbxP69, "P69") = False Then
            bCheck = False
        End If
        If check_P15(Me.CbbxP70, "P70") = False Then
            bCheck = False
        End If
        If check_P15(Me.CbbxP71, "P71") = False Then
            bCheck = False
        End If
        If check_P15(Me.CbbxP72, "P72") = False Then
            bCheck = False
        End If
        If check_P15(Me.CbbxP73, "P73") = False Then
            bCheck = False
        End If

        ' HVariant(1) always exists because a "(" is appended to the title before splitting. A
        ' title without "(" leaves an empty second element, so no variant rule fires. For example,
        ' "FCU500 (H0F1)" gives "H0F1)(", which matches both H0 and F1.
        If HVariant(1).IndexOf("H0") > -1 Then
            If Me.CbbxP20.SelectedIndex = 0 Then

            Else
                ' showMessageResult returning True is taken as consent to apply the proposed
                ' value. False leaves the control as entered and only records the failure.
                If Me.showMessageResult("H0-Variant", "Error: P20 = " & Me.CbbxP20.SelectedIndex.ToString() & "!", "P20 will be modified to 0.") Then
                    Me.CbbxP20.SelectedIndex = 0
                Else
                    bCheck = False
                End If
            End If
        End If
        If HVariant(1).IndexOf("H0") > -1 Then
            If Me.CbbxP22.SelectedIndex = 0 Then

            Else
                If Me.showMessageResult("H0-Variant", "Error: P22 = " & Me.CbbxP22.SelectedIndex.ToString() & "!", "P22 will be modified to type K") Then
                    Me.CbbxP22.SelectedIndex = 0
                Else
                    bCheck = False
                End If
            End If
        End If

        ' A failed text box ends the whole check immediately, unlike a declined prompt, so no
        ' later rule runs on possibly unparsable text.
        If Me.Check_textBox(Me.TxtBxP24) = False Then
            Return False
        End If
        If HVariant(1).IndexOf("H0") > -1 Then
            temp = &H27F8

            ' Acceptance is an exact string match per unit: "750" for Unit 1, "1023" for Unit 0,
            ' "1382" for Unit 2. Any other spelling, such as "750.0", triggers the prompt.
            If (Me.TxtBxP24.Text = "750" And myDevice.TempAnz.Unit = 1) Or (Me.TxtBxP24.Text = "1023" And myDevice.TempAnz.Unit = 0) Or (Me.TxtBxP24.Text = "1382" And myDevice.TempAnz.Unit = 2) Then

            Else
                If Me.showMessageResult("H0-Variant", "Error: P24 = " & Me.TxtBxP24.Text & "!", "P24 will be modified to 750°C/1023K") Then
                    ' The raw word is split into high and low byte for clc_temp: &H27F8 = 10232
                    ' gives 10232 \ 256 = 39 and 10232 Mod 256 = 248. The converted result
                    ' replaces the box text.
                    Me.TxtBxP24.Text = Me.myDevice.clc_temp(temp \ 256, temp Mod 256, False).ToString()
                Else
                    bCheck = False
                End If
            End If
        End If

        If Me.Check_textBox(Me.TxtBxP25) = False Then
            Return False
        End If
        If HVariant(1).IndexOf("H0") > -1 Then
            temp = &H1858

            ' Same exact-text test as for P24, with "350", "623" or "662" accepted depending on
            ' Unit 1, 0 or 2.
            If (Me.TxtBxP25.Text = "350" And myDevice.TempAnz.Unit = 1) Or (Me.TxtBxP25.Text = "623" And myDevice.TempAnz.Unit = 0) Or (Me.TxtBxP25.Text = "662" And myDevice.TempAnz.Unit = 2) Then

            Else
                If Me.showMessageResult("H0-Variant", "Error: P25 = " & Me.TxtBxP25.Text & "!", "P25 will be modified to 350°C/623K") Then
                    ' &H1858 = 6232 splits into high byte 24 and low byte 88 before conversion.
                    Me.TxtBxP25.Text = Me.myDevice.clc_temp(temp \ 256, temp Mod 256, False).ToString()
                Else
                    bCheck = False
                End If
            End If
        End If

        'P20..Grenzen
        If Me.CbbxP20.SelectedIndex = 3 Then
            ' Only in P20 mode 3 must the first limit not exceed the second. For example, P24 =
            ' 400 and P25 = 350 shows the message, focuses P25 and returns False, skipping every
            ' later rule. Both boxes already passed Check_textBox above.
            temp = CType(Me.TxtBxP24.Text, Integer)
            If temp > CType(Me.TxtBxP25.Text, Double) Then
                MessageBox.Show("P24 > P25!")
                Me.TxtBxP25.Focus()
                Return False
            End If
        End If

        ' For H0 titles, P27 is forced to index 1 unless P71 is at index 2.
        If HVariant(1).IndexOf("H0") > -1 And Not Me.CbbxP71.SelectedIndex = 2 Then
            If Me.CbbxP27.SelectedIndex = 1 Then

            Else
                If Me.showMessageResult("H0-Variant; P71 = ", "Error: P27 = " + Me.CbbxP27.Text + "!", "P27 will be modified to 1.") Then
                    Me.CbbxP27.SelectedIndex = 1
                Else
                    bCheck = False

                End If
            End If
        End If
        ' For F0 titles, P32 may only be index 0 or 1; a higher index is corrected to 1.
        If HVariant(1).IndexOf("F0") > -1 Then
            If Me.CbbxP32.SelectedIndex < 2 Then

            Else
                If Me.showMessageResult("F0-Variant", "Error: P32 = " & Me.CbbxP32.Text & "!", "P32 will be modified to 1.") Then
                    Me.CbbxP32.SelectedIndex = 1
                Else
                    bCheck = False
                End If
            End If
        End If
        If Me.Check_textBox(Me.TxtBxP34) = False Then
            Return False
        End If
        ' P71 is read here as currently selected; the model rule near the end may still change P71
        ' afterwards.
        If Me.CbbxP71.SelectedIndex = 1 Then
            If Me.TxtBxP34.Text = "0" Then

            Else
                If Me.showMessageResult("P71 = 1", "Error: P34 = " & Me.TxtBxP34.Text & "!", "P34 will be modified to 0.") Then
                    Me.TxtBxP34.Text = "0"
                Else
                    bCheck = False
                End If

            End If
        End If
        ' This uses the whole title, not the variant part, so it applies to both "FCU500" and "FCU
        ' 500" spellings. P34 may have just been set to "0" by the rule above, which then brings
        ' P35 into this check.
        If Me.TxtBxP34.Text = "0" And (Me.Text.IndexOf("FCU500") > -1 Or Me.Text.IndexOf("FCU 500") > -1) Then
            If Me.CbbxP35.SelectedIndex = 0 Then

            Else
                If Me.showMessageResult("P34 = 0", "Error: P35 = " & Me.CbbxP35.SelectedIndex.ToString() & "!", "P35 will be modified to 0.") Then
                    Me.CbbxP35.SelectedIndex = 0
                Else
                    bCheck = False
                End If
            End If
        End If

        If check_P35(Me.CbbxP69, "P69") = False Then
            bCheck = False
        End If
        If check_P35(Me.CbbxP70, "P70") = False Then
            bCheck = False
        End If
        If check_P35(Me.CbbxP71, "P71") = False Then
            bCheck = False
        End If
        If check_P35(Me.CbbxP72, "P72") = False Then
            bCheck = False
        End If
        If check_P35(Me.CbbxP73, "P73") = False Then
            bCheck = False
        End If

        If Me.Check_textBox(Me.TxtBxP37) = False Then
            Return False
        End If
        If Me.CbbxP71.SelectedIndex = 1 Then
            If Me.TxtBxP37.Text = "0" Then

            Else
                If Me.showMessageResult("P71 = 1", "Error: P37 = " & Me.TxtBxP37.Text & "!", "P37 will be modified to 0.") Then
                    Me.TxtBxP37.Text = "0"
                Else
                    bCheck = False
                End If
            End If
        End If
        ' This rule and the P40 rule below can both apply. When P15, P35 and P40 are all index 0,
        ' P38 must be exactly 1, and the correction to 1 satisfies both.
        If Me.CbbxP15.SelectedIndex = 0 And Me.CbbxP35.SelectedIndex = 0 Then
            If Me.CbbxP38.SelectedIndex > 0 Then

            Else
                If Me.showMessageResult("P15 = 0; P35 = 0", "Error: P38 = " + Me.CbbxP38.SelectedIndex.ToString + "!", "P38 will be modified to 1.") Then
                    Me.CbbxP38.SelectedIndex = 1
                Else
                    bCheck = False
                End If
            End If
        End If
        If Me.CbbxP40.SelectedIndex = 0 Then
            If Me.CbbxP38.SelectedIndex <= 1 Then

            Else
                If Me.showMessageResult("P40 = 0", "Error: P38 = " + Me.CbbxP38.SelectedIndex.ToString + "!", "P38 will be modified to 1.") Then
                    Me.CbbxP38.SelectedIndex = 1
                Else
                    bCheck = False
                End If
            End If
        End If
        ' The three F-variant rules constrain P40 in turn. F0 forces 0. F1 allows 0–2 and corrects
        ' higher values to 1. F2 allows 0 or above 2 and corrects 1–2 to 3. For example, F2 with
        ' P40 = 1 is changed to 3 on acceptance.
        If HVariant(1).IndexOf("F0") > -1 Then
            If Me.CbbxP40.SelectedIndex = 0 Then

            Else
                If Me.showMessageResult("F0-Variant", "Error: P40 = " & Me.CbbxP40.Text & "!", "P40 will be modified to 0.") Then
                    Me.CbbxP40.SelectedIndex = 0
                Else
                    bCheck = False
                End If
            End If
        End If
        If HVariant(1).IndexOf("F1") > -1 Then
            If Me.CbbxP40.SelectedIndex <= 2 Then

            Else
                If Me.showMessageResult("F1-Variant", "Error: P40 = " & Me.CbbxP40.Text & "!", "P40 will be modified to 1.") Then
                    Me.CbbxP40.SelectedIndex = 1
                Else
                    bCheck = False
                End If
            End If
        End If
        If HVariant(1).IndexOf("F2") > -1 Then
            If Me.CbbxP40.SelectedIndex = 0 Or Me.CbbxP40.SelectedIndex > 2 Then

            Else
                If Me.showMessageResult("F2-Variant", "Error: P40 = " & Me.CbbxP40.Text & "!", "P40 will be modified to 3.") Then
                    Me.CbbxP40.SelectedIndex = 3
                Else
                    bCheck = False
                End If
            End If
        End If
        ' A non-zero P41 is allowed only for an F2 title with P40 at index 3. The prompt title
        ' says whether the variant or P40 is the reason.
        If Me.CbbxP41.SelectedIndex > 0 Then
            If Me.CbbxP40.SelectedIndex = 3 And HVariant(1).IndexOf("F2") > -1 Then

            Else
                If HVariant(1).IndexOf("F2") > -1 Then
                    sHText = "P40 = " + Me.CbbxP40.SelectedIndex.ToString
                Else
                    sHText = "No F2-Variant;P40 = " + Me.CbbxP40.SelectedIndex.ToString
                End If
                If Me.showMessageResult(sHText, "Error: P41 = " + Me.CbbxP41.Text + "!", "P41 will be modified to 0.") Then
                    Me.CbbxP41.SelectedIndex = 0
                Else
                    bCheck = False
                End If
            End If
        End If
        If Me.Check_textBox(Me.TxtBxP42) = False Then
            Return False
        End If
        ' A P42 other than "30" is allowed under the same F2 / P40 = 3 condition as P41.
        If Me.TxtBxP42.Text <> "30" Then
            If Me.CbbxP40.SelectedIndex = 3 And HVariant(1).IndexOf("F2") > -1 Then

            Else
                If HVariant(1).IndexOf("F2") > -1 Then
                    sHText = "P40 = " + Me.CbbxP40.SelectedIndex.ToString
                Else
                    sHText = "No F2-Variant; P40 = " + Me.CbbxP40.SelectedIndex.ToString
                End If
                If Me.showMessageResult(sHText, "Error: P42 = " + Me.TxtBxP42.Text + "!", "P42 will be modified to 30.") Then
                    Me.TxtBxP42.Text = "30"
                Else
                    bCheck = False
                End If
            End If
        End If

        If Me.Check_textBox(Me.TxtBxP44) = False Then
            Return False
        End If
        ' The F0 test is separate from P40 = 0 so that this rule still applies when the earlier F0
        ' correction of P40 was declined. The same condition governs P45, P46 and P47 below.
        If Me.CbbxP40.SelectedIndex = 0 Or HVariant(1).IndexOf("F0") > -1 Then
            If Me.TxtBxP44.Text = "0" Then

            Else
                If HVariant(1).IndexOf("F0") = -1 Then
                    sHText = "P40 = " + Me.CbbxP40.Text
                Else
                    sHText = "F0-Variant; P40 = " + Me.CbbxP40.Text
                End If
                If Me.showMessageResult(sHText, "Error: P44 = " + Me.TxtBxP44.Text + "!", "P44 will be modified to 0.") Then
                    Me.TxtBxP44.Text = "0"
                Else
                    bCheck = False
                End If
            End If
        End If
        If Me.Check_textBox(Me.TxtBxP45) = False Then
            Return False
        End If
        If Me.CbbxP40.SelectedIndex = 0 Or HVariant(1).IndexOf("F0") > -1 Then
            If Me.TxtBxP45.Text = "0" Then

            Else
                If HVariant(1).IndexOf("F0") = -1 Then
                    sHText = "P40 = " + Me.CbbxP40.SelectedIndex.ToString
                Else
                    sHText = "F0-Variant; P40 = " + Me.CbbxP40.SelectedIndex.ToString
                End If
                If Me.showMessageResult(sHText, "Error: P45 = " + Me.TxtBxP45.Text + "!", "P45 will be modified to 0.") Then
                    Me.TxtBxP45.Text = "0"
                Else
                    bCheck = False
                End If
            End If
        End If
        If Me.CbbxP40.SelectedIndex = 0 Or HVariant(1).IndexOf("F0") > -1 Then
            If Me.CbbxP46.SelectedIndex = 0 Then

            Else
                If HVariant(1).IndexOf("F0") = -1 Then
                    sHText = "P40 = " + Me.CbbxP40.SelectedIndex.ToString
                Else
                    sHText = "F0-Variant; P40 = " + Me.CbbxP40.SelectedIndex.ToString
                End If
                If Me.showMessageResult(sHText, "Error: P46 = " + Me.CbbxP46.SelectedIndex.ToString + "!", "P46 will be modified to 0.") Then
                    Me.CbbxP46.SelectedIndex = 0
                Else
                    bCheck = False
                End If
            End If
        End If
        If Me.Check_textBox(Me.TxtBxP47) = False Then
            Return False
        End If
        ' Under P40 = 0 or F0, P47 must read exactly "60".
        If Me.CbbxP40.SelectedIndex = 0 Or HVariant(1).IndexOf("F0") > -1 Then
            If Me.TxtBxP47.Text = "60" Then

            Else
                If HVariant(1).IndexOf("F0") = -1 Then
                    sHText = "P40 = " + Me.CbbxP40.SelectedIndex.ToString
                Else
                    sHText = "F0-Variant; P40 = " + Me.CbbxP40.SelectedIndex.ToString
                End If
                If Me.showMessageResult(sHText, "Error: P47 = " + Me.TxtBxP47.Text + "!", "P47 will be modified to 60.") Then
                    Me.TxtBxP47.Text = "60"
                Else
                    bCheck = False
                End If
            End If
        End If

        ' For C0 titles, P51 must be index 0. This feeds the P53/P54/P55 chain below.
        If HVariant(1).IndexOf("C0") > -1 Then
            If Me.CbbxP51.SelectedIndex = 0 Then

            Else
                If Me.showMessageResult("C0-Variant" + ControlChars.NewLine, "Error: P51 = " + Me.CbbxP51.Text + "!", "P51 will be modified to 0.") Then
                    Me.CbbxP51.SelectedIndex = 0
                Else
                    bCheck = False
                End If
            End If
        End If
        ' A non-zero P53 needs P51 in 1–3; on acceptance P53 is reset to index 0. Running after
        ' the C0 rule means a C0 correction of P51 immediately invalidates a set P53.
        If Me.CbbxP53.SelectedIndex > 0 Then
            If Me.CbbxP51.SelectedIndex > 0 And Me.CbbxP51.SelectedIndex < 4 Then

            Else
                If Me.showMessageResult("P51 = " + Me.CbbxP51.SelectedIndex.ToString, "Error: P53 = " + Me.CbbxP53.SelectedIndex.ToString + "!", "P53 will be modified to 1.") Then
                    Me.CbbxP53.SelectedIndex = 0
                Else
                    bCheck = False
                End If
            End If
        End If
        ' The chain continues: P54 may be non-zero only with P53 = 2, and P55 below may be
        ' non-zero only with P54 = 1. For example, C0 with P51 = 2, P53 = 2, P54 = 1 and P55 = 5
        ' is reset step by step in a single pass if every prompt is accepted.
        If Me.CbbxP54.SelectedIndex > 0 Then
            If Me.CbbxP53.SelectedIndex = 2 Then

            Else
                If Me.showMessageResult("P53 = " + Me.CbbxP53.SelectedIndex.ToString, "Error: P54 = " + Me.CbbxP54.SelectedIndex.ToString + "!", "P54 will be modified to 0.") Then
                    Me.CbbxP54.SelectedIndex = 0
                Else
                    bCheck = False


                End If
            End If
        End If
        If Me.Check_textBox(Me.TxtBxP55) = False Then
            Return False
        End If
        If Me.TxtBxP55.Text <> "0" Then
            If Me.CbbxP54.SelectedIndex = 1 Then
            Else
                If Me.showMessageResult("P54 = " + Me.CbbxP54.SelectedIndex.ToString, "Error: P55 = " + Me.TxtBxP55.Text + "!", "P55 will be modified to 0.") Then
                    Me.TxtBxP55.Text = "0"
                Else
                    bCheck = False
                End If
            End If
        End If
        If Me.Check_textBox(Me.TxtBxP56) = False Then
            Return False
        End If
        ' P56, P59 and P60 may differ from their fixed values ("10", "2", "2") only while P51 is
        ' in 1–3. P57 may differ from "10" only with P53 = 2.
        If Me.TxtBxP56.Text <> "10" Then
            If Me.CbbxP51.SelectedIndex > 0 And Me.CbbxP51.SelectedIndex < 4 Then

            Else
                If Me.showMessageResult("P51 = " + Me.CbbxP51.Text, "Error: P56 = " + Me.TxtBxP56.Text + "!", "P56 will be modified to 10.") Then
                    Me.TxtBxP56.Text = "10"
                Else
                    bCheck = False
                End If
            End If
        End If
        If Me.Check_textBox(Me.TxtBxP57) = False Then
            Return False
        End If
        If Me.TxtBxP57.Text <> "10" Then
            If Me.CbbxP53.SelectedIndex = 2 Then

            Else
                If Me.showMessageResult("P53 = " + Me.CbbxP53.SelectedIndex.ToString, "Error: P57 = " + Me.TxtBxP57.Text + "!", "P57 will be modified to 10.") Then
                    Me.TxtBxP57.Text = "10"
                Else
                    bCheck = False
                End If
            End If
        End If
        If Me.Check_textBox(Me.TxtBxP59) = False Then
            Return False
        End If
        If Me.TxtBxP59.Text <> "2" Then
            If Me.CbbxP51.SelectedIndex > 0 And Me.CbbxP51.SelectedIndex < 4 Then

            Else
                If Me.showMessageResult("P51 = " + Me.CbbxP51.Text, "Error: P59 = " + Me.TxtBxP59.Text + "!", "P59 will be modified to 2.") Then
                    Me.TxtBxP59.Text = "2"
                Else
                    bCheck = False
                End If
            End If
        End If
        ' With firmware level below 3, P60 is neither validated nor checked, so its box text is
        ' ignored here.
        If Me.iFW >= 3 Then
            If Me.Check_textBox(Me.TxtBxP60) = False Then
                Return False
            End If
            If Me.TxtBxP60.Text <> "2" Then
                If Me.CbbxP51.SelectedIndex > 0 And Me.CbbxP51.SelectedIndex < 4 Then

                Else
                    If Me.showMessageResult("P51 = " + Me.CbbxP51.SelectedIndex.ToString, "Error: P60 = " + Me.TxtBxP60.Text + "!", "P60 will be modified to 2.") Then
                        Me.TxtBxP60.Text = "2"
                    Else
                        bCheck = False
                    End If
                End If
            End If
        End If

        ' P40 at index 2 or 3 forces P69 to 1. This happens after the P69 helper checks above have
        ' already run on the earlier value.
        If Me.CbbxP40.SelectedIndex = 2 Or Me.CbbxP40.SelectedIndex = 3 Then
            If Me.CbbxP69.SelectedIndex = 1 Then

            Else
                If Me.showMessageResult("P40 = " + Me.CbbxP40.Text, "Error: P69 = " + Me.CbbxP69.Text + "!", "P69 will be modified to 1.") Then
                    Me.CbbxP69.SelectedIndex = 1
                Else
                    bCheck = False
                End If
            End If
        End If

        ' P70 = 1 requires P51 in 1–3, otherwise it is reset to 0.
        If Me.CbbxP70.SelectedIndex = 1 Then
            If Me.CbbxP51.SelectedIndex > 0 And Me.CbbxP51.SelectedIndex < 4 Then

            Else
                If Me.showMessageResult("P51 = " + Me.CbbxP51.Text, "Error: P70 = " + Me.CbbxP70.Text + "!", "P70 will be modified to 0.") Then
                    Me.CbbxP70.SelectedIndex = 0
                Else
                    bCheck = False
                End If
            End If
        End If

        ' The model is taken from the title. FCU505 (with or without a space) requires P71 = 1,
        ' and any other title forbids P71 = 1 and corrects it to 0.
        If Me.Text.IndexOf("FCU505") > -1 Or Me.Text.IndexOf("FCU 505") > -1 Then
            If Me.CbbxP71.SelectedIndex = 1 Then
            Else
                If Me.showMessageResult("505 Variant", "Error: P71 = " + Me.CbbxP71.Text + "!", "P71 will be modified to 1.") Then
                    Me.CbbxP71.SelectedIndex = 1
                Else
                    bCheck = False
                End If
            End If
        Else
            If Not Me.CbbxP71.SelectedIndex = 1 Then
            Else
                If Me.showMessageResult("500 Variant", "Error: P71 = " + Me.CbbxP71.Text + "!", "P71 will be modified to 0.") Then
                    Me.CbbxP71.SelectedIndex = 0
                Else
                    bCheck = False
                End If
            End If
        End If

        ' A non-zero P75 is allowed with P40 = 1 for any value, or with P40 = 3 only for P75 = 1.
        ' For example, P40 = 3 and P75 = 2 is reset to 0.
        If Me.CbbxP75.SelectedIndex > 0 Then
            If Me.CbbxP40.SelectedIndex = 1 Or (Me.CbbxP40.SelectedIndex = 3 And Me.CbbxP75.SelectedIndex < 2) Then
            Else
                If Me.showMessageResult("P40 = " + Me.CbbxP40.Text, "Error: P75 = " + Me.CbbxP75.Text + "!", "P75 will be modified to 0.") Then
                    Me.CbbxP75.SelectedIndex = 0
                Else
                    bCheck = False
                End If
            End If
        End If

        ' This runs after the P75 rule, so a P75 just reset to 0 no longer forces P80. Otherwise,
        ' from firmware level 3 on, a non-zero P75 requires P80 to be at least 1.
        If Me.iFW >= 3 Then
            If Me.CbbxP80.SelectedIndex = 0 Then
                If Me.CbbxP75.SelectedIndex = 0 Then
                Else
                    If Me.showMessageResult("P75 = " + Me.CbbxP75.Text, "Error: P80 = " + Me.CbbxP80.Text + "!", "P80 will be modified to 1.") Then
                        Me.CbbxP80.SelectedIndex = 1
                    Else
                        bCheck = False
                    End If
                End If
            End If
        End If

        ' Reached only when no early return fired. The result is False if any prompt was declined,
        ' even though accepted corrections were already written to the controls.
        Return bCheck

    End Function

    ''' <summary>
    ''' Returns True when value lies within the parameter's limits after conversion, with both
    ''' bounds inclusive. bDelta is passed through to clc_temp for both limits. On failure it shows
    ''' a generic message.
    ''' </summary>
    Private Function CheckTempLimit(ByVal iNr As Short, ByVal value As Double, ByVal bDelta As Boolean) As Boolean

        Dim ind As UShort
        Dim maxTemp, minTemp, MaxLimit As Double

        ' Maps the parameter number to its entry in K5Paras; the min/max limits are read from that
        ' entry.
        ind = Me.myDevice.K5Paras.GetIndex(iNr)
        MaxLimit = 0
        ' Limits are scaled by 10 before being split into the two-byte form clc_temp takes. For
        ' example, Minlimit 100 becomes 1000, giving 1000 \ 256 = 3 and 1000 Mod 256 = 232.
        minTemp = Me.myDevice.K5Paras.ViewItemInfonumber(ind).Minlimit * 10
        maxTemp = Me.myDevice.K5Paras.ViewItemInfonumber(ind).Maxlimit * 10
        ' \ on a Double rounds to a whole number before dividing, while Mod keeps any fractional
        ' remainder. For whole-number limits, the split is exact.
        minTemp = Me.myDevice.clc_temp(minTemp \ 256, minTemp Mod 256, bDelta)
        maxTemp = Me.myDevice.clc_temp(maxTemp \ 256, maxTemp Mod 256, bDelta)

        ' The test is strict on both sides, so a value equal to either converted limit is
        ' accepted.
        If value < minTemp Or value > maxTemp Then
            MessageBox.Show("Parameter not OK!")
            Return False
        End If
        Return True

    End Function

End Class
