' Checks, fills with defaults and re-normalizes the parameter controls spread over the tab pages
' of this device form. validate_Paras walks the pages in a fixed order and stops at the first
' rejected value, passing each control its page index so the failure can be reported against that
' page. set_default_Paras first runs the Arrange helpers, then sets factory selections, derives
' the air-control group from the hardware string HWParasStr, and finishes with
' Set_Default_Disabled_Paras. That last step overrides every disabled control, so defaults for
' locked fields win over anything set before. The form caption, HWParasStr and myDevice.K5Paras
' are the shared state read along the way.
Imports TalriZo


Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage

    ''' <summary>
    ''' Returns True only when every listed parameter passes, and the checks run in a fixed order.
    ''' The first failure returns False at once, so later parameters are not checked and only one
    ''' control is marked per call. The number passed with each control is the parameter identifier
    ''' handed to the validator.
    ''' </summary>
    Private Function validate_Paras() As Boolean
        Dim ind As Integer
        Dim ok As Boolean

        validate_Paras = True


        ' ind holds the position of the tab page that owns the following controls. It is
        ' reassigned before each group so a failure is reported against the page the control sits
        ' on.
        ind = TCParameter.TabPages.IndexOf(TbPgBrenner)
        If ValidateCbBx(4249, cbbxP78, ind) = False Then ' DI |P78| Brenner Steuerungsart
            Return False
        End If

        If ValidateCbBx(3122, CbbxP79, ind) = False Then ' DI | P79| Funktion der Erfassung Flamme/Schornstein
            Return False
        End If

        If ValidateCbBx(4246, CbbxP04, ind) = False Then ' DI |P4 | Flammenbildung bei Inbetriebnahme
            Return False
        End If

        If ValidateTxtBx(3110, TxtBxP01, ind) = False Then ' AI  |P1 | Stabilisierungszeit der Flamme
            Return False
        End If

        If ValidateTxtBx(3111, TxtBxP02, ind) = False Then ' AI |P02|  Max. Anzahl Sicherheitszeitüberschreitungen
            Return False
        End If

        If ValidateCbBx(3116, CbbxP07, ind) = False Then ' DI |P7 | Stillstandzeitunterdrückung
            Return False
        End If

        If ValidateCbBx(3117, CbBxP08, ind) = False Then ' DI |P8 | Stillstandszeitunterdrückung: Wechsel
            Return False
        End If

        ' For P94, the chosen list entry is copied into TxtBxP94 first, and the numeric value of
        ' that text is what gets validated. After a successful check the text box therefore
        ' mirrors the combo, while a failure colors the combo rather than the text box. An empty
        ' selection (index -1) fails without calling the validator.
        ok = CbbxP94.SelectedIndex >= 0
        If ok = True Then
            TxtBxP94.Text = CbbxP94.SelectedItem
            ok = myDevice.K5Paras.ValidateUserData(3128, CDbl(TxtBxP94.Text))
        End If
        If ok = False Then
            ColorInvalidCbbx(CbbxP94, ind)
            Return ok   'False
        End If

        If ValidateTxtBx(3129, TxtBxP95, ind) = False Then ' AI |P95|  Vorfilter Zykluszeit (Brenner An)
            Return False
        End If

        ' Follows the same combo-to-text-box copy as P94: for example, selecting the entry "3"
        ' writes "3" into TxtBxP96 and validates 3.0 under identifier 3130.
        ok = cbbxP96.SelectedIndex >= 0
        If ok = True Then
            TxtBxP96.Text = cbbxP96.SelectedItem
            ok = myDevice.K5Paras.ValidateUserData(3130, CDbl(TxtBxP96.Text))
        End If
        If ok = False Then
            ColorInvalidCbbx(cbbxP96, ind)
            Return ok   'False
        End If

        If ValidateTxtBx(3131, TxtBxP97, ind) = False Then ' AI |P97|  Anzahl Wiederholungen Vorbelüftung
            Return False
        End If

        ' For P06, the list position itself, not the item text, is the value validated, so index 2
        ' is checked as 2.
        ok = CbbxP06.SelectedIndex >= 0
        If ok = True Then
            ok = myDevice.K5Paras.ValidateUserData(3139, CbbxP06.SelectedIndex)
        End If
        If ok = False Then
            ColorInvalidCbbx(CbbxP06_dyn, ind)
            Return ok   'False
        End If

        If ValidateCbBx(3118, cbbxP09, ind) = False Then ' DI |P9 | Expertenebene Kesselsteuerung
            Return False
        End If


        If ValidateCbBx(3802, CbbxP19, ind) = False Then ' DI |P19 | Grunddrehzahl
            Return False
        End If

        ' The checks from here on belong to the limits page; the following groups switch ind to
        ' the air, TC and common pages in that order.
        ind = TCParameter.TabPages.IndexOf(TbPgLimits)
        If ValidateCbBx(3800, CbbxP15, ind) = False Then ' DI |P15 | Split-Range Verstellbar
            Return False
        End If

        If ValidateCbBx(3114, CbbxP16, ind) = False Then ' DI |P16 | Power Boost
            Return False
        End If


        ind = TCParameter.TabPages.IndexOf(TbPgAir)
        If ValidateTxtBx(4327, TxtBxP28, ind) = False Then ' AI |P28 | Rev-Limit: Gebläse
            Return False
        End If

        If ValidateTxtBx(3807, TxtBxP34, ind) = False Then ' AI |P34 | O2 Start-Wert bei Inbetriebnahme
            Return False
        End If

        If ValidateCbBx(3808, CbbxP35, ind) = False Then ' DI |P35 | Steuerung Sollwert-Arbeitsbereich
            Return False
        End If

        If ValidateTxtBx(3143, TxtBxP36, ind) = False Then ' AI |P36 | O2-Sollwert- Minimum
            Return False
        End If

        If ValidateTxtBx(3144, TxtBxP39, ind) = False Then
            Return False
        End If

        If ValidateCbBx(3810, CbbxP40, ind) = False Then ' DI |P40 | Saugzugregelung
            Return False
        End If

        If ValidateCbBx(3811, CbbxP41, ind) = False Then ' DI |P41 | ND-Saugzugreglung
            Return False
        End If

        If ValidateTxtBx(3812, TxtBxP42, ind) = False Then '|P42 | Sollwert ND-Regelung
            Return False
        End If

        If ValidateCbBx(3142, CbbxP43, ind) = False Then ' DI |P43 | Luftregelung
            Return False
        End If

        If ValidateTxtBx(3813, TxtBxP44, ind) = False Then ' |P44 | Luftregelung O2-Sollwert
            Return False
        End If

        If ValidateCbBx(3136, CbBxP48, ind) = False Then ' DI |P48 | CO-Begrenzung
            Return False
        End If

        If ValidateCbBx(3137, CbbxP49, ind) = False Then ' DI |P49 | CO-Regelmodus
            Return False
        End If

        If ValidateCbBx(4354, CbbxP50, ind) = False Then ' DI |P50 | Drehzahlvariable NOx-Regelung
            Return False
        End If


        ind = TCParameter.TabPages.IndexOf(TbPgTC)
        If ValidateCbBx(3816, CbbxP51, ind) = False Then ' DI |P51 | Modulationsmodus
            Return False
        End If

        If ValidateCbBx(4248, CbbxP52, ind) = False Then ' DI |P52 | CA Steuerung
            Return False
        End If

        If ValidateTxtBx(3820, TxtBxP56, ind) = False Then ' AI |P56 | TC: Verstärkungszeit
            Return False
        End If

        If ValidateTxtBx(3822, TxtBxP59, ind) = False Then ' AI |P59 | Max TC-Abweichung
            Return False
        End If


        ind = TCParameter.TabPages.IndexOf(TbPgCommon)
        If ValidateTxtBx(3126, TxtBxP61, ind) = False Then ' AI |P61 | Überwachung der Gaskette um ¼ P 56
            Return False
        End If

        If ValidateTxtBx(3127, TxtBxP62, ind) = False Then ' AI |P62 | Nullpunkt
            Return False
        End If

        If ValidateCbBx(4328, CbBxP64, ind) = False Then ' DI |P64 | Alarmhupe bei Überschreitung von P76
            Return False
        End If

        If ValidateCbBx(3140, CbbxP67, ind) = False Then ' |P67 | maximaler Gasdruck
            Return False
        End If

        If ValidateCbBx(2665, CbBxP68, ind) = False Then ' P68 | Klemme X6 Ub4
            Return False
        End If

        If ValidateCbBx(2660, CbbxP69, ind) = False Then ' P69 | Klemme X6 U21
            Return False
        End If

        If ValidateCbBx(2661, CbbxP70, ind) = False Then ' P70 | Klemme X6 U11
            Return False
        End If

        If ValidateCbBx(2662, CbbxP71, ind) = False Then ' P71 | Klemme X6 U9
            Return False
        End If

        If ValidateCbBx(2663, CbbxP72, ind) = False Then ' P72 | Klemme X6 U7
            Return False
        End If

        If ValidateCbBx(2664, CbbxP73, ind) = False Then ' P73 | Klemme X6 U5
            Return False
        End If

        If ValidateCbBx(4250, CbbxP80, ind) = False Then ' DI |P80 | PL21/PL22
            Return False
        End If

        If ValidateCbBx(3825, CbbxP75, ind) = False Then ' |P75 | Blockierbarer Eingang
            Return False
        End If

        ' Reached only when no earlier check returned False.
        Return True

    End Function

    ''' <summary>
    ''' Puts every parameter control back to its factory selection and ends by re-applying the rules
    ''' for disabled controls.
    ''' </summary>
    Private Sub set_default_Paras()

        ' The Arrange calls run before any SelectedIndex is assigned, so the fixed indices below
        ' refer to the lists as those calls leave them.
        ArrangeP78()
        ArrangeP04()
        ArrangeP06()
        ArrangeP09()

        cbbxP78.SelectedIndex = 0
        cbbxP78_dyn.SelectedIndex = 0
        CbbxP79.SelectedIndex = 0


        CbbxP04.SelectedIndex = 0
        CbbxP04_dyn.SelectedIndex = 0


        TxtBxP01.Text = "5"
        TxtBxP02.Text = "5"


        CbbxP07.SelectedIndex = 0
        CbBxP08.SelectedIndex = 0

        TxtBxP94.Text = "5"
        ' Both the text box and the combo are set for P94 and P96 so they agree: index 2 of
        ' CbbxP94 pairs with "5", and index 1 of cbbxP96 pairs with "3".
        CbbxP94.SelectedIndex = 2

        TxtBxP95.Text = "2"
        TxtBxP96.Text = "3"
        cbbxP96.SelectedIndex = 1
        TxtBxP97.Text = "2"

        CbbxP06.SelectedIndex = 0
        CbbxP06_dyn.SelectedIndex = 0

        cbbxP09_dyn.SelectedIndex = 0
        cbbxP09.SelectedIndex = 0

        CbbxP19.SelectedIndex = 0

        ' The form caption decides the P15 default: a caption containing "(BCU565" selects index
        ' 2, any other caption selects 0. P16 gets 1 in both cases.
        If Me.Text.Contains("(BCU565") Then
            CbbxP15.SelectedIndex = 2
            CbbxP16.SelectedIndex = 1
        Else
            CbbxP15.SelectedIndex = 0
            CbbxP16.SelectedIndex = 1
        End If


        TxtBxP28.Text = "0"
        TxtBxP34.Text = "0"
        CbbxP35.SelectedIndex = 0
        TxtBxP36.Text = "0"

        TxtBxP39.Text = "0"

        ' Each code found at a position greater than 0 in HWParasStr sets P40. The tests run F0 to
        ' F3, so the last one found wins: a string holding both F1 and F3 ends at index 5. If no
        ' code is found, P40 keeps its current selection.
        If HWParasStr.IndexOf("F0") > 0 Then
            CbbxP40.SelectedIndex = 0
        End If

        If HWParasStr.IndexOf("F1") > 0 Then
            CbbxP40.SelectedIndex = 1
        End If

        If HWParasStr.IndexOf("F2") > 0 Then
            CbbxP40.SelectedIndex = 3
        End If

        If HWParasStr.IndexOf("F3") > 0 Then
            CbbxP40.SelectedIndex = 5
        End If


        ' P41 and P42 follow P40. Index 5 gives P41 = 1 and P42 = "1". Index 0 gives P41 = 0 and
        ' P42 = "0". Any other index, for example 3 from F2, gives P41 = 0 and P42 = "250".
        If CbbxP40.SelectedIndex = 5 Then
            CbbxP41.SelectedIndex = 1
        Else
            CbbxP41.SelectedIndex = 0
        End If

        If CbbxP40.SelectedIndex = 0 Then
            TxtBxP42.Text = "0"
        ElseIf CbbxP40.SelectedIndex = 5 Then
            TxtBxP42.Text = "1"
        Else
            TxtBxP42.Text = "250"
        End If

        CbbxP43.SelectedIndex = 0
        TxtBxP44.Text = "0"

        CbBxP48.SelectedIndex = 0
        CbbxP49.SelectedIndex = 0
        CbbxP50.SelectedIndex = 0

        CbbxP51.SelectedIndex = 0
        CbbxP52.SelectedIndex = 1
        TxtBxP56.Text = "3600"
        TxtBxP59.Text = "2"

        TxtBxP61.Text = "0"
        TxtBxP62.Text = "0"

        CbBxP64.SelectedIndex = 1
        CbbxP67.SelectedIndex = 1

        ' P68 and P69 also depend on P40, so they must be set after it. With F2 found, P40 = 3,
        ' and both P68 and P69 take positions computed by clc_index_ParaKlemmeXy, from 24 and 13
        ' respectively.
        If CbbxP40.SelectedIndex = 0 Then
            CbBxP68.SelectedIndex = 0
        Else
            CbBxP68.SelectedIndex = clc_index_ParaKlemmeXy(24)
        End If

        If CbbxP40.SelectedIndex = 3 Or CbbxP40.SelectedIndex = 2 Then
            CbbxP69.SelectedIndex = clc_index_ParaKlemmeXy(13) '! for Expert = 2 !!!
        Else
            CbbxP69.SelectedIndex = 0
        End If


        CbbxP70.SelectedIndex = 0
        CbbxP71.SelectedIndex = 0
        CbbxP72.SelectedIndex = 0
        CbbxP73.SelectedIndex = 0

        CbbxP75.SelectedIndex = 0
        CbbxP80.SelectedIndex = 1



        ' Runs last so that disabled controls end up with their own defaults, whatever was
        ' assigned above.
        Set_Default_Disabled_Paras()
    End Sub

    ' disabled parameters take default values
    Private Sub Set_Default_Disabled_Paras()


        ' Besides disabled controls, P40, P43, P69 and P70 are also reset to index 0 when their
        ' shown text is "--", even while enabled.
        If cbbxP78.Enabled = False Then
            cbbxP78.SelectedIndex = 0
        End If
        If CbbxP79.Enabled = False Then
            CbbxP79.SelectedIndex = 0
        End If
        If CbbxP04.Enabled = False Then
            CbbxP04.SelectedIndex = 0
        End If
        If TxtBxP01.Enabled = False Then
            TxtBxP01.Text = "5"
        End If


        If TxtBxP02.Enabled = False Then
            TxtBxP02.Text = "5"
        End If
        If CbbxP07.Enabled = False Then
            CbbxP07.SelectedIndex = 0
        End If
        If CbBxP08.Enabled = False Then
            CbBxP08.SelectedIndex = 0
        End If

        ' Enabled state is read from the text box for P94 and P96, and both the text box and its
        ' paired combo are reset together.
        If TxtBxP94.Enabled = False Then
            TxtBxP94.Text = "5"
            CbbxP94.SelectedIndex = 2
        End If

        If TxtBxP95.Enabled = False Then
            TxtBxP95.Text = "2"
        End If

        If TxtBxP96.Enabled = False Then
            TxtBxP96.Text = "3"
            cbbxP96.SelectedIndex = 1
        End If

        If TxtBxP97.Enabled = False Then
            TxtBxP97.Text = "2"
        End If

        If CbbxP06.Enabled = False Then
            CbbxP06.SelectedIndex = 0
        End If

        If cbbxP09.Enabled = False Then
            cbbxP09.SelectedIndex = 0
        End If
        If CbbxP19.Enabled = False Then
            CbbxP19.SelectedIndex = 1
        End If

        If Me.Text.Contains("(BCU565") Then
            If CbbxP15.Enabled = False Then
                CbbxP15.SelectedIndex = 2
            End If
            If CbbxP16.Enabled = False Then
                CbbxP16.SelectedIndex = 1
            End If
        Else
            If CbbxP15.Enabled = False Then
                CbbxP15.SelectedIndex = 0
            End If
            If CbbxP16.Enabled = False Then
                CbbxP16.SelectedIndex = 1
            End If

        End If

        If TxtBxP28.Enabled = False Then
            TxtBxP28.Text = "0"
        End If
        If TxtBxP34.Enabled = False Then
            TxtBxP34.Text = "0"
        End If
        If CbbxP35.Enabled = False Then
            CbbxP35.SelectedIndex = 0
        End If
        If TxtBxP36.Enabled = False Then
            TxtBxP36.Text = "0"
        End If
        If TxtBxP39.Enabled = False Then
            TxtBxP39.Text = "0"
        End If

        ' P40 is normalized before P68 and P69 are handled below, because both read its final
        ' index.
        If CbbxP40.Enabled = False Then
            CbbxP40.SelectedIndex = 0
        End If
        If CbbxP40.Text = "--" Then
            CbbxP40.SelectedIndex = 0
        End If
        If CbbxP41.Enabled = False Then
            CbbxP41.SelectedIndex = 0
        End If
        If TxtBxP42.Enabled = False Then
            TxtBxP42.Text = "0"
        End If
        If CbbxP43.Enabled = False Then
            CbbxP43.SelectedIndex = 0
        End If
        If CbbxP43.Text = "--" Then
            CbbxP43.SelectedIndex = 0
        End If
        If TxtBxP44.Enabled = False Then
            TxtBxP44.Text = "0"
        End If

        If CbBxP48.Enabled = False Then
            CbBxP48.SelectedIndex = 0
        End If
        If CbbxP49.Enabled = False Then
            CbbxP49.SelectedIndex = 0
        End If
        If CbbxP50.Enabled = False Then
            CbbxP50.SelectedIndex = 0
        End If

        If CbbxP51.Enabled = False Then
            CbbxP51.SelectedIndex = 0
        End If
        If CbbxP52.Enabled = False Then
            CbbxP52.SelectedIndex = 1
        End If
        If TxtBxP56.Enabled = False Then
            TxtBxP56.Text = "3600"
        End If
        If TxtBxP59.Enabled = False Then
            TxtBxP59.Text = "2"
        End If
        If TxtBxP61.Enabled = False Then
            TxtBxP61.Text = "0"
        End If
        If TxtBxP62.Enabled = False Then
            TxtBxP62.Text = "0"
        End If


        If CbBxP64.Enabled = False Then
            CbBxP64.SelectedIndex = 1
        End If
        If CbbxP67.Enabled = False Then
            CbbxP67.SelectedIndex = 1
        End If
        ' A disabled P68 is recomputed from P40 with the same rule as in set_default_Paras: index
        ' 0 gives 0, anything else gives the position derived from 24.
        If CbBxP68.Enabled = False Then
            If CbbxP40.SelectedIndex = 0 Then
                CbBxP68.SelectedIndex = 0
            Else
                CbBxP68.SelectedIndex = clc_index_ParaKlemmeXy(24)
            End If
        End If
        If CbbxP69.Enabled = False Then
            CbbxP69.SelectedIndex = 0
        End If
        If CbbxP69.Text = "--" Then
            CbbxP69.SelectedIndex = 0
        End If

        ' This runs after the disabled and "--" resets of P69 and overrides them whenever P40 is 2
        ' or 3, whether P69 is enabled or not.
        If CbbxP40.SelectedIndex = 3 Or CbbxP40.SelectedIndex = 2 Then
            CbbxP69.SelectedIndex = clc_index_ParaKlemmeXy(13)
        End If

        If CbbxP70.Enabled = False Then
            CbbxP70.SelectedIndex = 0
        End If
        If CbbxP70.Text = "--" Then
            CbbxP70.SelectedIndex = 0
        End If
        If CbbxP71.Enabled = False Then
            CbbxP71.SelectedIndex = 0
        End If
        If CbbxP72.Enabled = False Then
            CbbxP72.SelectedIndex = 2
        End If
        If CbbxP73.Enabled = False Then
            CbbxP73.SelectedIndex = 0
        End If

        If CbbxP75.Enabled = False Then
            CbbxP75.SelectedIndex = 0
        End If
        If CbbxP80.Enabled = False Then
            CbbxP80.SelectedIndex = 1
        End If


    End Sub

    ''' <summary>
    ''' Returns False for an empty box without any message. A non-empty box is converted to Integer,
    ''' and a negative result shows a message, moves focus to the box and returns False.
    ''' </summary>
    Private Function Check_textBox(ByRef aBox As System.Windows.Forms.TextBox) As Boolean
        Dim my_val As Integer
        Check_textBox = False
        If aBox.Text <> "" Then
            Check_textBox = True
            ' The implicit conversion rounds to the nearest whole number, so "-0.4" becomes 0 and
            ' passes, while "-3" becomes -3 and is rejected.
            my_val = aBox.Text
            If my_val < 0 Then
                MessageBox.Show("Parametervalue is missing")
                aBox.Focus()
                Check_textBox = False
            End If

        End If
    End Function

    ''' <summary>
    ''' Shows the three texts on separate lines in a Yes/No box and returns True only when the user
    ''' picks Yes. Closing the box any other way counts as No.
    ''' </summary>
    Private Function showMessageResult(ByVal Text1 As String, ByVal text2 As String, ByVal text3 As String) As Boolean

        Dim cont As String

        ' Chr(13) + Chr(10) is a carriage return plus line feed, which puts each text on its own
        ' line in the message box.
        cont = Text1 + Chr(13) + Chr(10)
        cont = cont + text2 + Chr(13) + Chr(10)
        cont = cont + text3
        showMessageResult = MessageBox.Show(cont, "Wrong parameter settings", MessageBoxButtons.YesNo) = DialogResult.Yes

    End Function


End Class
