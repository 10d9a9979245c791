' Keeps the device parameter controls of the form consistent with each other: each
' SelectedIndexChanged handler calls a matching P.._changed or Check_.. routine that enables,
' disables or resets dependent controls and shows a MessageBox before it overrides an invalid
' value. The window title (Text) and HWParasStr select the device variant and hardware rules.
' Setting SelectedIndex in code raises the target control's SelectedIndexChanged again, so one
' change can cascade through several of these routines. The tab-change handlers read data from the
' device once per tab, using the aDataRead flags, and the default-parameters button reruns the
' main checks.
Imports System.IO
Imports System.IO.Ports

Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    ''' <summary>
    ''' Runs check_P15 on the five terminal combos P69–P73 first, then makes P16 and its labels
    ''' depend on P15. When P15 is at index 0, P16 is disabled and forced to index 1, not 0; for
    ''' example, P15 = 0 leaves P16 showing its second entry.
    ''' </summary>
    Private Sub P15_changed()
        check_P15(CbbxP69, "P69")
        check_P15(CbbxP70, "P70")
        check_P15(CbbxP71, "P71")
        check_P15(CbbxP72, "P72")
        check_P15(CbbxP73, "P73")
        CbbxP16.Enabled = (CbbxP15.SelectedIndex <> 0)
        LblP16.Enabled = (CbbxP15.SelectedIndex <> 0)
        Lbl16.Enabled = (CbbxP15.SelectedIndex <> 0)
        If (CbbxP16.Enabled = False) Then
            CbbxP16.SelectedIndex = 1
        End If
    End Sub

    Private Sub CbbxP15_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP15.SelectedIndexChanged
        P15_changed()
    End Sub

    Private Sub TxtBxP34_TextChanged(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles TxtBxP34.TextChanged
    End Sub

    ''' <summary>
    ''' Returns False only when the user declines the correction in showMessageResult. Every other
    ''' path returns True, including the case where the entry was reset to 0. The callers in this
    ''' document ignore the result.
    ''' </summary>
    Private Function check_P35(ByRef aCbbx As ComboBox, ByVal ParaName As String) As Boolean
        Dim Meldung As String

        ' While P35 (air flow in pre-purge) is at index 0, the given input may not hold the entry
        ' at clc_index_ParaKlemmeXy(10) (AND with air flow). Such an entry is reset to index 0 if
        ' the user confirms.
        If (CbbxP35.SelectedIndex <> 0) Then
            'Valid
        Else
            '部分主要是扩展柜BCU565的参数检查

            If (aCbbx.SelectedIndex = clc_index_ParaKlemmeXy(10)) Then 'Kemmenart = 10
                Meldung = ""
                ' Only the first line of the message depends on the variant: a title containing
                ' "(BCU565" shows the current P35 text, and any other title shows a fixed notice.
                If (Me.Text.Contains("(BCU565") = True) Then
                    Meldung = "P35 = " + CbbxP35.Text
                Else
                    Meldung = "No BCU565!"
                End If

                If (showMessageResult(Meldung, "Error: " + ParaName _
                                     + " = " + aCbbx.Text + "!", _
                                      ParaName + " will be modified to 0.") = True) Then
                    aCbbx.SelectedIndex = 0
                    Return True
                Else
                    Return False
                End If
            Else
                'Valid
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Applies the P35 rule to each of the terminal combos P69–P73 in turn, so a single change of
    ''' P35 can raise up to five confirmation prompts.
    ''' </summary>
    Private Sub P35_changed()

        check_P35(CbbxP69, "P69")
        check_P35(CbbxP70, "P70")
        check_P35(CbbxP71, "P71")
        check_P35(CbbxP72, "P72")
        check_P35(CbbxP73, "P73")

    End Sub

    Private Sub CbbxP35_SelectedIndexChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles CbbxP35.SelectedIndexChanged
        P35_changed()
    End Sub


    ''' <summary>
    ''' Central dependency check for P40. It first lets the hardware variant correct P40 itself,
    ''' then checks P75, P69 and P68 against P40. It then enables or zeroes every parameter that
    ''' only has meaning when P40 is not 0. Changing CbbxP40 inside P40_F1 or P40_F2 re-enters this
    ''' routine through its handler before the outer call goes on.
    ''' </summary>
    Private Sub P40_changed()
        Dim Meldung As String

        ' No selection (-1) happens while the list is being filled, and every comparison below
        ' would treat it as a real value.
        If (CbbxP40.SelectedIndex < 0) Then
            Exit Sub

        End If

        ' IndexOf(...) > 0 only counts a match after the first character of HWParasStr. More than
        ' one variant block can run if the string contains several of the markers.
        If (HWParasStr.IndexOf("F1") > 0) Then
            P40_F1()
        End If

        If (HWParasStr.IndexOf("F2") > 0) Then
            ' The F2 variant pins P40 to index 3 and F3 pins it to index 5. The BCU560 exception
            ' for index 0 is handled in P40_F2.
            P40_F2("F2 Variant", 3)
        End If

        If (HWParasStr.IndexOf("F3") > 0) Then
            P40_F2("F3 Variant", 5)
        End If

        Check_P75()

        ' The reverse of the rule in P69_changed: terminal function 13 on P69 is only allowed
        ' while P40 is at index 2 or 3. Otherwise P69 is reset to 0 without asking the user.
        If (CbbxP69.SelectedIndex <> clc_index_ParaKlemmeXy(13)) Then
            'OK
        Else
            If (CbbxP40.SelectedIndex = 2 Or CbbxP40.SelectedIndex = 3) Then
                'OK
            Else
                Meldung = "P40 = " + CbbxP40.Text + vbCrLf
                Meldung = Meldung + "Error: P69 = " + CbbxP69.Text + "!" + vbCrLf
                Meldung = Meldung + "P69 will be modified to 0"
                MessageBox.Show(Meldung)
                CbbxP69.SelectedIndex = 0
            End If
        End If


        ' If P68 is anything other than entry clc_index_ParaKlemmeXy(0), P40 must not be 0;
        ' otherwise P68 is put back to index 0.
        If (CBbxP68.SelectedIndex = clc_index_ParaKlemmeXy(0)) Then
            'OK
        Else
            'Error Case0.
            If (CbbxP40.SelectedIndex <> 0) Then
                'OK
            Else
                Meldung = "P40 = " + CbbxP40.Text + vbCrLf
                Meldung = Meldung + "Error: P68 = " + CBbxP68.Text + "!" + vbCrLf
                Meldung = Meldung + "P68 will be modified to 0"
                MessageBox.Show(Meldung)
                CBbxP68.SelectedIndex = 0
            End If
        End If

        ' The blocks from here on follow one pattern: the field and both its labels are enabled
        ' only when P40 is not 0, and a disabled field is reset to "0" or index 0 so that no stale
        ' value stays in it.
        TxtBxP34.Enabled = (CbbxP40.SelectedIndex <> 0)
        LblP34.Enabled = TxtBxP34.Enabled
        Lbl34.Enabled = TxtBxP34.Enabled
        If (TxtBxP34.Enabled = False) Then
            TxtBxP34.Text = "0"
        End If

        CbbxP35.Enabled = (CbbxP40.SelectedIndex <> 0)
        LblP35.Enabled = CbbxP35.Enabled
        Lbl35.Enabled = CbbxP35.Enabled
        If (CbbxP35.Enabled = False) Then
            CbbxP35.SelectedIndex = 0
        End If


        TxtBxP36.Enabled = (CbbxP40.SelectedIndex <> 0)
        LblP36.Enabled = TxtBxP36.Enabled
        Lbl36.Enabled = TxtBxP36.Enabled
        If (TxtBxP36.Enabled = False) Then
            TxtBxP36.Text = "0"
        End If


        ' P39 must be settled before P43 below, because P43's enable state reads TxtBxP39.Text.
        ' With P40 = 0, P39 becomes "0" here.
        TxtBxP39.Enabled = (CbbxP40.SelectedIndex <> 0)
        LblP39.Enabled = TxtBxP39.Enabled
        Lbl39.Enabled = TxtBxP39.Enabled
        If (TxtBxP39.Enabled = False) Then
            TxtBxP39.Text = "0"
        End If

        'Check 40-P41
        CbbxP41.Enabled = (CbbxP40.SelectedIndex <> 0) And _
                          (CbbxP40.SelectedIndex <> 1) And _
                          (CbbxP40.SelectedIndex <> 4)
        LblP41.Enabled = CbbxP41.Enabled
        Lbl41.Enabled = CbbxP41.Enabled
        If (CbbxP41.Enabled = False) Then
            If (CbbxP41.SelectedIndex >= 0) Then
                CbbxP41.SelectedIndex = 0
            End If
        End If

        'Check 40-P42
        TxtBxP42.Enabled = (CbbxP40.SelectedIndex <> 0)
        LblP42.Enabled = TxtBxP42.Enabled
        Lbl42.Enabled = TxtBxP42.Enabled
        If (TxtBxP42.Enabled = False) Then
            TxtBxP42.Text = "0"
        End If
        ' With P40 at index 5, P42 may not be 0; a "0" is raised to "1". Any other text is left
        ' unchanged.
        If (CbbxP40.SelectedIndex = 5) Then
            If (TxtBxP42.Text = "0") Then
                TxtBxP42.Text = "1"
            End If
        End If
        'Check 40-P43
        CbbxP43.Enabled = (CbbxP40.SelectedIndex <> 0) And _
                          (TxtBxP39.Text = "0")
        LblP43.Enabled = CbbxP43.Enabled
        Lbl43.Enabled = CbbxP43.Enabled
        If (CbbxP43.Enabled = False) Then
            CbbxP43.SelectedIndex = 0
        End If

        'Check 40-P44
        If (CbbxP40.SelectedIndex = 0) Or (HWParasStr.IndexOf("F0") > 0) Then
            TxtBxP44.Enabled = False
        Else
            TxtBxP44.Enabled = (CbBxP48.SelectedIndex = 3)
        End If
        If (TxtBxP44.Enabled = False) Then
            TxtBxP44.Text = "0"
        End If

        'Check 40-P48
        CbBxP48.Enabled = (CbbxP40.SelectedIndex <> 0)
        LblP48.Enabled = CbBxP48.Enabled
        Lbl48.Enabled = CbBxP48.Enabled
        If (CbBxP48.Enabled = False) Then
            CbBxP48.SelectedIndex = 0
        End If

        'Check 40-P49
        CbbxP49.Enabled = (CbbxP40.SelectedIndex <> 0)
        LblP49.Enabled = CbbxP49.Enabled
        Lbl49.Enabled = CbbxP49.Enabled
        If (CbbxP49.Enabled = False) Then
            CbbxP49.SelectedIndex = 0
        End If

        'Check 40-P50
        CbbxP50.Enabled = (CbbxP40.SelectedIndex <> 0)
        LblP50.Enabled = CbbxP50.Enabled
        Lbl50.Enabled = CbbxP50.Enabled
        If (CbbxP50.Enabled = False) Then
            CbbxP50.SelectedIndex = 0
        End If
        'Check 40-P43
        If (CbbxP40.SelectedIndex = 0) And (CbbxP43.SelectedIndex > 0) Then
            Meldung = "P40 = " + CbbxP40.Text + vbCrLf
            Meldung = Meldung + "Error: P43 = " + CbbxP43.Text + "!" + vbCrLf
            Meldung = Meldung + "P43 will be modified to 0."
            MessageBox.Show(Meldung)
            CbbxP43.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Forces P40 to index Val for the F2/F3 hardware variants. On a BCU560 title, index 0 is also
    ''' accepted; on other titles any index other than Val is corrected. For example, F3 on a BCU580
    ''' with P40 = 0 shows the message and sets P40 to 5.
    ''' </summary>
    Private Sub P40_F2(ByVal myVariant As String, ByVal Val As Integer)
        Dim Meldung As String

        Meldung = ""
        Meldung = myVariant + vbCrLf
        Meldung = Meldung + "Error: P40 = " + CbbxP40.Text + "!" + vbCrLf
        Meldung = Meldung + "P40 will be modified to " + Val.ToString + "."
        ' IndexOf(...) > 0 requires the variant tag to come after the first character of the
        ' title, which holds when the title starts with other text.
        If (Text.IndexOf("(BCU560") > 0) Then
            If (CbbxP40.SelectedIndex <> 0) And (CbbxP40.SelectedIndex <> Val) Then
                MessageBox.Show(Meldung)
                CbbxP40.SelectedIndex = Val
            End If
        Else
            If (CbbxP40.SelectedIndex <> Val) Then
                MessageBox.Show(Meldung)
                CbbxP40.SelectedIndex = Val
            End If
        End If

    End Sub

    ''' <summary>
    ''' Limits P40 for the F1 hardware variant according to the device named in the title. On
    ''' BCU565, P06 index 5 requires P40 = 2, and otherwise P40 must be 1 or 2. On BCU560, P40 must
    ''' be at most 2, with 0 allowed. On BCU580, P40 must be 1 or 2. Each correction re-enters
    ''' P40_changed through the combo's event.
    ''' </summary>
    Private Sub P40_F1()
        Dim Meldung As String
        Meldung = ""
        If (Text.IndexOf("(BCU565") > 0) Then
            If (CbbxP06.SelectedIndex = 5) Then
                If (CbbxP40.SelectedIndex <> 2) Then
                    Meldung = "P06: " + CbbxP06.Text + vbCrLf
                    Meldung = Meldung + "Error: P40 = " + CbbxP40.Text + "!" + vbCrLf
                    Meldung = Meldung + "P40 will be modified to 2."
                    MessageBox.Show(Meldung)
                    CbbxP40.SelectedIndex = 2
                End If
            Else
                ' Example: on BCU565 with P06 not at 5, P40 = 3 or P40 = 0 is replaced by 1, while
                ' 1 and 2 pass.
                If (CbbxP40.SelectedIndex >= 3) Or (CbbxP40.SelectedIndex = 0) Then
                    Meldung = "P06: " + CbbxP06.Text + vbCrLf
                    Meldung = Meldung + "Error: P40 = " + CbbxP40.Text + "!" + vbCrLf
                    Meldung = Meldung + "P40 will be modified to 1."
                    MessageBox.Show(Meldung)
                    CbbxP40.SelectedIndex = 1
                End If
            End If
        End If

        If (Text.IndexOf("(BCU560") > 0) Then

            If (CbbxP40.SelectedIndex >= 3) Then
                Meldung = "F1 Variant" + vbCrLf
                Meldung = Meldung + "Error: P40 = " + CbbxP40.Text + "!" + vbCrLf
                Meldung = Meldung + "P40 will be modified to 1."
                MessageBox.Show(Meldung)
                CbbxP40.SelectedIndex = 1
            End If
        End If
        If (Text.IndexOf("(BCU580") > 0) Then
            If (CbbxP40.SelectedIndex >= 3) Or (CbbxP40.SelectedIndex = 0) Then
                Meldung = "F1 Variant" + vbCrLf
                Meldung = Meldung + "Error: P40 = " + CbbxP40.Text + "!" + vbCrLf
                Meldung = Meldung + "P40 will be modified to 1."
                MessageBox.Show(Meldung)
                CbbxP40.SelectedIndex = 1
            End If
        End If
    End Sub

    Private Sub CbbxP40_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP40.SelectedIndexChanged
        P40_changed()
    End Sub

    ''' <summary>
    ''' Enforces which P41 values fit the current P40: P40 = 5 requires P41 = 1, P40 at 0, 1 or 4
    ''' requires P41 = 0, and P40 = 2 allows P41 to be only 0 or 1. P40 = 3 accepts any P41.
    ''' </summary>
    Private Sub P41_changed()
        Dim Meldung As String

        Meldung = ""
        If (CbbxP41.SelectedIndex < 0) Or (CbbxP40.SelectedIndex < 0) Then
            Exit Sub
        End If

        ' P41 = 0 is valid for every P40 except 5, so the remaining checks can be skipped.
        If (CbbxP41.SelectedIndex = 0) And (CbbxP40.SelectedIndex <> 5) Then
            Exit Sub
        End If

        If (CbbxP41.SelectedIndex <> 1) And (CbbxP40.SelectedIndex = 5) Then
            Meldung = "Error: P40 = " + CbbxP40.Text + "!" + vbCrLf
            Meldung = Meldung + "P41 will be modified to 1."
            MessageBox.Show(Meldung)
            CbbxP41.SelectedIndex = 1
            ' Each correction leaves the routine at once. The assignment has already re-entered
            ' this routine through CbbxP41's handler with the new value, so the later checks must
            ' not run on the old reading.
            Exit Sub
        End If

        If ((CbbxP41.SelectedIndex > 0) And _
           ((CbbxP40.SelectedIndex <= 1) Or (CbbxP40.SelectedIndex = 4))) Then
            Meldung = "Error: P40 = " + CbbxP40.Text + "!" + vbCrLf
            Meldung = Meldung + "P41 will be modified to 0."
            MessageBox.Show(Meldung)
            CbbxP41.SelectedIndex = 0
            Exit Sub
        End If

        ' Example: P40 = 2 with P41 = 3 fails this test and P41 is set to 0; P41 = 1 passes.
        If ((CbbxP41.SelectedIndex > 1) And _
           (CbbxP40.SelectedIndex = 2)) Then
            Meldung = "Error: P40 = " + CbbxP40.Text + "!" + vbCrLf
            Meldung = Meldung + "P41 will be modified to 0."
            MessageBox.Show(Meldung)
            CbbxP41.SelectedIndex = 0
            Exit Sub
        End If

    End Sub

    Private Sub CbbxP41_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP41.SelectedIndexChanged
        P41_changed()
    End Sub

    Private Sub TxtBxP42_TextChanged(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles TxtBxP42.TextChanged
    End Sub

    ''' <summary>
    ''' P43 must be 0 whenever P39 is not the text "0" or P40 is at index 0. The comparison is
    ''' textual, so "00" counts as nonzero here.
    ''' </summary>
    Private Sub P43_changed()
        Dim Meldung As String

        '40-39
        If (TxtBxP39.Text <> "0") Then
            If (CbbxP43.SelectedIndex > 0) Then
                Meldung = "P39 = " + TxtBxP39.Text + vbCrLf
                Meldung = Meldung + "Error: P43 = " + CbbxP43.Text + "!" + vbCrLf
                Meldung = Meldung + "P43 will be modified to 0."
                MessageBox.Show(Meldung)
                CbbxP43.SelectedIndex = 0
            End If
        End If

        '40-00
        If (CbbxP40.SelectedIndex = 0) Then
            If (CbbxP43.SelectedIndex > 0) Then
                Meldung = "P40 = " + CbbxP40.Text + vbCrLf
                Meldung = Meldung + "Error: P43 = " + CbbxP43.Text + "!" + vbCrLf
                Meldung = Meldung + "P43 will be modified to 0."
                MessageBox.Show(Meldung)
                CbbxP43.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub CbbxP43_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP43.SelectedIndexChanged
        P43_changed()
    End Sub

    ''' <summary>
    ''' P51 at index 0 or 4 locks P56 to "3600" and P59 to "2" and disables both. Only indexes 1 to
    ''' 3 enable P52; otherwise P52 is reset to 0.
    ''' </summary>
    Private Sub P51_changed()
        'Check 50-56
        If (CbbxP51.SelectedIndex = 0) Or (CbbxP51.SelectedIndex = 4) Then
            TxtBxP56.Text = "3600"
            TxtBxP56.Enabled = False
            TxtBxP59.Text = "2"
            TxtBxP59.Enabled = False
        Else
            ' Re-enabling keeps the forced values 3600 and 2 until the user edits them.
            TxtBxP56.Enabled = True
            TxtBxP59.Enabled = True
        End If

        CbbxP52.Enabled = (CbbxP51.SelectedIndex > 0) And (CbbxP51.SelectedIndex < 4)
        If (CbbxP52.Enabled = False) Then
            CbbxP52.SelectedIndex = 0
        End If

    End Sub

    Private Sub CbbxP51_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP51.SelectedIndexChanged
        P51_changed()
    End Sub

    ''' <summary>
    ''' When P40 is 2 or 3, P69 must hold the entry clc_index_ParaKlemmeXy(13) and is set to it
    ''' without confirmation. For any other P40 the P15 and P35 terminal rules apply instead.
    ''' </summary>
    Private Sub P69_changed()
        Dim Meldung As String

        If (CbbxP69.SelectedIndex < 0) Then
            Exit Sub
        End If
        If (CbbxP40.SelectedIndex = 2) Or (CbbxP40.SelectedIndex = 3) Then
            'OK
            If (CbbxP69.SelectedIndex = clc_index_ParaKlemmeXy(13)) Then
                'OK
            Else
                Meldung = "P40 = " + CbbxP40.Text + vbCrLf
                Meldung = Meldung + "P41 = " + CbbxP41.Text + "!" + vbCrLf
                Meldung = Meldung + "Error: P69 = " + CbbxP69.Text + "!" + vbCrLf
                Meldung = Meldung + "P69 will be modified to 13."
                MessageBox.Show(Meldung)
                ' The CInt conversion suggests clc_index_ParaKlemmeXy returns a value that is not
                ' typed as Integer.
                CbbxP69.SelectedIndex = CInt(clc_index_ParaKlemmeXy(13))
            End If
        Else
            check_P15(CbbxP69, "P69")
            check_P35(CbbxP69, "P69")
        End If
    End Sub

    Private Sub CbbxP69_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP69.SelectedIndexChanged
        P69_changed()
    End Sub

    Private Sub P70_changed()
        check_P15(CbbxP70, "P70")
        check_P35(CbbxP70, "P70")
    End Sub

    Private Sub CbbxP70_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP70.SelectedIndexChanged
        P70_changed()
    End Sub

    Private Sub P71_Changed()
        check_P15(CbbxP71, "P71")
        check_P35(CbbxP71, "P71")
    End Sub

    Private Sub CbbxP71_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP71.SelectedIndexChanged
        P71_Changed()
    End Sub

    ''' <summary>
    ''' Besides the shared P15/P35 checks, index 5 on P72 is only accepted on a BCU560 title and
    ''' only while P73 is also at index 5; otherwise P72 falls back to 0.
    ''' </summary>
    Private Sub P72_changed()
        'Check 50-04
        check_P15(Me.CbbxP72, "P72")
        check_P35(Me.CbbxP72, "P72")
        If (CbbxP72.SelectedIndex = 5) Then
            If (Text.Contains("(BCU560")) Then
                'OK
                If (CbbxP73.SelectedIndex = 5) Then
                    'OK
                Else
                    MessageBox.Show("P72 will set to 0")
                    CbbxP72.SelectedIndex = 0
                End If
            Else
                MessageBox.Show("No BCU560. P72 will set to 0")
                CbbxP72.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub CbbxP72_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP72.SelectedIndexChanged
        P72_changed()
    End Sub

    ''' <summary>
    ''' Mirror of P72_changed: index 5 on P73 needs a BCU560 title and P72 already at index 5.
    ''' </summary>
    Private Sub P73_changed()
        'Check 50-05
        check_P15(Me.CbbxP73, "P73")
        check_P35(Me.CbbxP73, "P73")
        If (CbbxP73.SelectedIndex = 5) Then
            If (Text.Contains("(BCU560")) Then
                'OK
                If (CbbxP72.SelectedIndex = 5) Then
                    'OK
                Else
                    MessageBox.Show("P73 will set to 0")
                    CbbxP73.SelectedIndex = 0
                End If
            Else
                MessageBox.Show("No BCU560. P73 will set to 0")
                CbbxP73.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub CbbxP73_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP73.SelectedIndexChanged
        P73_changed()
    End Sub


    ''' <summary>
    ''' Called when P75 or P80 changes and from P40_changed. P40 at 0, 2, 4 or 5 allows only P75 =
    ''' 0, P40 = 3 allows P75 = 0 or 1, and P40 = 1 allows any P75. Example: P40 = 3 with P75 = 2
    ''' shows the message and resets P75 to 0.
    ''' </summary>
    Private Sub Check_P75()
        Dim OK As Boolean
        Dim Meldung As String
        OK = True
        If (CbbxP75.SelectedIndex < 0) Then
            Exit Sub
        End If
        If (CbbxP40.SelectedIndex = 0) Or _
            (CbbxP40.SelectedIndex = 2) Or _
            (CbbxP40.SelectedIndex = 4) Or _
            (CbbxP40.SelectedIndex = 5) Then
            If (CbbxP75.SelectedIndex = 0) Then
                OK = True
            Else
                OK = False
            End If
        End If

        If CbbxP40.SelectedIndex = 3 Then
            If (CbbxP75.SelectedIndex < 2) Then
                OK = True
            Else
                OK = False
            End If
        End If

        If (OK = False) Then
            Meldung = "P40 = " + CbbxP40.Text + vbCrLf
            Meldung = Meldung + "Error: P75 = " + CbbxP75.Text + "!" + vbCrLf
            Meldung = Meldung + "75 will be modified to 0."
            MessageBox.Show(Meldung)
            CbbxP75.SelectedIndex = 0
        End If

        ' P75 is editable only for P40 at 1 or 3 and P80 above 0. Whenever P80 is at index 0, P75
        ' is forced to 0 regardless of P40.
        CbbxP75.Enabled = (((CbbxP40.SelectedIndex = 1) Or (CbbxP40.SelectedIndex = 3)) And ((CbbxP80.SelectedIndex > 0)))
        LblP75.Enabled = CbbxP75.Enabled
        If (CbbxP80.SelectedIndex = 0) Then
            CbbxP75.SelectedIndex = 0
        End If

    End Sub

    Private Sub CbbxP75_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP75.SelectedIndexChanged
        Check_P75()
    End Sub

    Private Sub CbbxP80_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles CbbxP80.SelectedIndexChanged
        Check_P75()
    End Sub

    ''' <summary>
    ''' Rebuilds the reduced list cbbxP78_dyn from entries of the full list cbbxP78, based on the
    ''' three digits that follow "(BCU" in the title. It then calls the cbbxP78 handler so the
    ''' reduced list selects the entry matching the current full-list choice.
    ''' </summary>
    Private Sub ArrangeP78()
        Dim adum As Integer
        Dim myDevID As String

        'Arrange cbbxP78_dyn
        myDevID = Text
        ' Example: a title "Device (BCU565 x)" gives an index at the "(", Remove(0, adum + 4)
        ' leaves "565 x)", and Remove(3) leaves "565".
        adum = myDevID.IndexOf("(BCU")
        myDevID = myDevID.Remove(0, adum + 4)
        myDevID = myDevID.Remove(3)
        cbbxP78_dyn.Items.Clear()
        Select Case myDevID
            Case "560"
                cbbxP78_dyn.Items.Add(cbbxP78.Items.Item(0).ToString)
                cbbxP78_dyn.Items.Add(cbbxP78.Items.Item(1).ToString)
                cbbxP78_dyn.Items.Add(cbbxP78.Items.Item(4).ToString)
            Case "580"
                For adum = 0 To 5
                    cbbxP78_dyn.Items.Add(cbbxP78.Items.Item(adum).ToString)
                Next
            ' On BCU565, P06 at index 5 offers entries 11 to 14 of the full list; any other P06
            ' offers the same entries 0, 1 and 4 as BCU560.
            Case "565"
                If (CbbxP06.SelectedIndex = 5) Then
                    For adum = 11 To 14
                        cbbxP78_dyn.Items.Add(cbbxP78.Items.Item(adum).ToString)
                    Next
                Else
                    cbbxP78_dyn.Items.Add(cbbxP78.Items.Item(0).ToString)
                    cbbxP78_dyn.Items.Add(cbbxP78.Items.Item(1).ToString)
                    cbbxP78_dyn.Items.Add(cbbxP78.Items.Item(4).ToString)
                End If
            Case Else
                MessageBox.Show("Unknown variant: " + myDevID)
        End Select
        cbbxP78_SelectedIndexChanged_1(Me, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Applies the P78 dependencies: P79 is enabled only above index 1, P02 only at 2, 3 or 5, and
    ''' P96, P97 and P08 above index 1 or when nothing is selected. For P78 = 1, P95 must be greater
    ''' than 0; for P78 = 3, P97 must be greater than 0.
    ''' </summary>
    Private Sub P78_changed()
        Dim myMeldung As String
        Dim adum As Integer
        'Check P79
        CbbxP79.Enabled = (cbbxP78.SelectedIndex > 1)
        LblP79.Enabled = CbbxP79.Enabled
        If (CbbxP79.Enabled = False) Then
            CbbxP79.SelectedIndex = 0
        End If

        'Check 78-02
        TxtBxP02.Enabled = (cbbxP78.SelectedIndex = 2) Or _
                           (cbbxP78.SelectedIndex = 3) Or _
                           (cbbxP78.SelectedIndex = 5)
        LblP02.Enabled = TxtBxP02.Enabled

        TxtBxP96.Enabled = (cbbxP78.SelectedIndex > 1) Or _
                           (cbbxP78.SelectedIndex < 0)
        cbbxP96.Enabled = TxtBxP96.Enabled
        LblP96.Enabled = TxtBxP96.Enabled

        TxtBxP97.Enabled = (cbbxP78.SelectedIndex > 1) Or _
                           (cbbxP78.SelectedIndex < 0)
        LblP97.Enabled = TxtBxP97.Enabled

        CbBxP08.Enabled = (cbbxP78.SelectedIndex > 1) Or _
                           (cbbxP78.SelectedIndex < 0)
        LblP08.Enabled = CbBxP08.Enabled

        ' The tooltip ranges mirror the checks below: the lower limit is 1 for P95 when P78 = 1
        ' and for P97 when P78 = 3, and 0 otherwise.
        If (cbbxP78.SelectedIndex = 1) Then
            Me.ToolTipFCU.SetToolTip(Me.TxtBxP95, "1 - 20")
        Else
            Me.ToolTipFCU.SetToolTip(Me.TxtBxP95, "0 - 20")
        End If
        If cbbxP78.SelectedIndex = 3 Then
            Me.ToolTipFCU.SetToolTip(Me.TxtBxP97, "1 - 20")
        Else
            Me.ToolTipFCU.SetToolTip(Me.TxtBxP97, "0 - 20")
        End If

        If (cbbxP78.SelectedIndex = 1) Then
            ' Check_textBox must pass before CInt, which would throw on non-numeric text. A
            ' failure here also skips the P97 check below.
            If (Check_textBox(TxtBxP95) = False) Then
                Exit Sub
            End If
            adum = CInt(TxtBxP95.Text)
            ' Example: P78 = 1 and P95 = "0" asks the user, and on confirmation sets P95 to "2". A
            ' negative value goes through the same prompt.
            If (adum > 0) Then

            Else
                myMeldung = "P78 = " + cbbxP78.Text
                If (showMessageResult(myMeldung, _
                                     "Error: P95 = " + TxtBxP95.Text _
                                       + "!", _
                                      "P95 will be modified to 2.") = True) Then
                    TxtBxP95.Text = "2"
                End If
            End If
        End If

        If (cbbxP78.SelectedIndex = 3) Then
            If (Check_textBox(TxtBxP97) = False) Then
                Exit Sub
            End If
            adum = CInt(TxtBxP97.Text)
            If (adum > 0) Then

            Else
                myMeldung = "P78 = " + cbbxP78.Text
                If (showMessageResult(myMeldung, _
                                     "Error: P97 = " + TxtBxP97.Text _
                                       + "!", _
                                      "P97 will be modified to 2.") = True) Then
                    TxtBxP97.Text = "2"
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps a choice in the reduced list back to the same text in the full list cbbxP78. Selecting
    ''' there raises cbbxP78_SelectedIndexChanged_1, which in turn selects in the reduced list. The
    ''' early exit when both lists already show the same text stops this back-and-forth. After the
    ''' mapping it runs P78_changed, then ArrangeP09 and ArrangeP04.
    ''' </summary>
    Private Sub cbbxP78_SelectedIndexChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
                                             Handles cbbxP78_dyn.SelectedIndexChanged

        Dim adwg As String
        Dim adum As Integer
        If (cbbxP78_dyn.SelectedIndex = -1) Then
            Exit Sub
        End If
        ' CBbxP78 and cbbxP78 are the same control, since Visual Basic names are case-insensitive.
        ' AndAlso keeps SelectedItem from being read while nothing is selected.
        If (CBbxP78.SelectedIndex <> -1) AndAlso (CBbxP78.SelectedItem.ToString = cbbxP78_dyn.SelectedItem.ToString) Then
            Exit Sub
        End If
        adwg = cbbxP78_dyn.SelectedItem.ToString
        For adum = 0 To cbbxP78.Items.Count - 1
            If (cbbxP78.Items.Item(adum).ToString = adwg) Then
                cbbxP78.SelectedIndex = adum
                Exit For
            End If
        Next
        P78_changed()
        ArrangeP09()
        ArrangeP04()
    End Sub

    ''' <summary>
    ''' Mirrors a full-list selection into cbbxP78_dyn by text. If the text is not in the reduced
    ''' list, the reduced list keeps its previous selection. Clearing the full list clears the
    ''' reduced one as well.
    ''' </summary>
    Private Sub cbbxP78_SelectedIndexChanged_1(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) _
                                               Handles cbbxP78.SelectedIndexChanged
        Dim adwg As String
        Dim adum As Integer
        If (CBbxP78.SelectedIndex = -1) Then
            cbbxP78_dyn.SelectedIndex = -1
            Exit Sub
        End If
        adwg = cbbxP78.SelectedItem.ToString
        For adum = 0 To cbbxP78_dyn.Items.Count - 1
            If (cbbxP78_dyn.Items.Item(adum).ToString = adwg) Then
                cbbxP78_dyn.SelectedIndex = adum
                Exit For
            End If
        Next

        P78_changed()
    End Sub

    Private Sub TxtBxP94_TextChanged(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles TxtBxP94.TextChanged
    End Sub

    ''' <summary>
    ''' Reads device data lazily: tabs 0–4 share flag aDataRead(0) and trigger one parameter read,
    ''' and tab 5 reads once through BtnReadKdName_Click. A flag is set after the call whatever its
    ''' outcome, so the read is not repeated automatically.
    ''' </summary>
    Private Sub TCParameter_SelectedIndexChanged(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) _
                                                 Handles TCParameter.SelectedIndexChanged
        Dim blVisibleGrpBoxBetr As Boolean

        If (TCParameter.SelectedIndex < 5) Then
            If (aDataRead(0) = False) Then
                Me.BtnParasRead_Click(Me, e)
                aDataRead(0) = True
            End If
        End If

        If (TCParameter.SelectedIndex = 5) Then  ' Extra
            If (aDataRead(1) = False) Then
                Me.BtnReadKdName_Click(Me, e)
                aDataRead(1) = True
            End If
        End If
        blVisibleGrpBoxBetr = False
        ' SelectedTab is Nothing when the control has no tabs. The three parameter group boxes are
        ' shown on every other tab except Extras and Busmodul.
        If (IsNothing(TCParameter.SelectedTab) = False) Then
            blVisibleGrpBoxBetr = _
                (TCParameter.SelectedTab.Name <> Me.TbPgExtras.Name) And _
                (TCParameter.SelectedTab.Name <> Me.TbPgBusmodul.Name)
        End If
        GrpBxParasDev.Visible = blVisibleGrpBoxBetr
        GrpBxParaTool.Visible = blVisibleGrpBoxBetr
        GrpBxParasFile.Visible = blVisibleGrpBoxBetr
    End Sub

    ''' <summary>
    ''' Works only while the device is online and loads each statistics tab once, tracked in
    ''' aDataRead(3) to aDataRead(6).
    ''' </summary>
    Private Sub TCStat_SelectedIndexChanged(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles TCStat.SelectedIndexChanged
        If (myDevice.Identification.BeOnline = True) Then
            If (TCStat.SelectedIndex = 0) Then
                If (aDataRead(3) = False) Then
                    'Check if Stream 13 is running or not:
                    If (myDevice.GetK9_Counter_Stream_Status(13) = False) Then
                        Exit Sub
                    End If
                    Me.BtnReadUserStat_Click(Me, e)
                    aDataRead(3) = True
                End If
            ElseIf (TCStat.SelectedIndex = 1) Then
                If (aDataRead(4) = False) Then
                    ' Tab 1 needs two visits: the first starts counter stream 12, sets DataRW(8)
                    ' and aDataRead(7), and enables TimerK5. A later visit reads the statistics
                    ' once stream 12 reports its status as True.
                    If (aDataRead(7) = False) Then
                        myDevice.StartStreamCounter(12)
                        DataRW(8) = True
                        aDataRead(7) = True
                        TimerK5.Enabled = True
                    Else
                        If (myDevice.GetK9_Counter_Stream_Status(12) = False) Then
                            Exit Sub
                        End If
                        Me.BtnReadStat_Click(Me, e)
                        aDataRead(4) = True
                    End If

                End If

            ElseIf (TCStat.SelectedIndex = 2) Then
                If (aDataRead(5) = False) Then
                    Me.BtnReadHistorie_Click(Me, e)
                    aDataRead(5) = True
                End If
            ElseIf (TCStat.SelectedIndex = 3) Then
                If (aDataRead(6) = False) Then
                    BtnReadPowerStat_Click(Me, e)
                    aDataRead(6) = True
                End If
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' After set_default_Paras, the dependency checks run again so that enable states and forced
    ''' values match the defaults. P40_changed runs after P15 and P35, so its resets of P35 and the
    ''' other fields come last.
    ''' </summary>
    Private Sub BtnSetDefaultParas_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) _
                                         Handles BtnSetDefaultParas.Click

        set_default_Paras()
        P15_changed()
        P35_changed()
        P40_changed()
        P51_changed()
        P69_changed()
        P70_changed()
    End Sub

End Class
