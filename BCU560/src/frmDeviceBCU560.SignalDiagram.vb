' Translates this form's texts into a chosen language and maps signal-diagram names to brushes and
' x positions. SetLanguage sets the language on the shared translator, relabels each status and
' counter edit list from its items' Infonumber, clears the diagnostic fields and then refreshes
' the form, parameter and status content. GetColor and GetLeftPos both key on the same "K1Data.*"
' name strings. GetColor reads live flags from myDevice.K1Data and the hold checkboxes, and the
' form's own title text picks which output variant (F1/F2 or F3) is coloured.
Imports BCU560.modBCU500
Imports TalriZo
Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    ''' <summary>
    ''' Shows the current outer width and height in Label4 and Label5 on every resize; the Integer
    ''' values are converted to text implicitly.
    ''' </summary>
    Private Sub frmBCU500_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        Label4.Text = Me.Width
        Label5.Text = Me.Height
    End Sub

    Public Sub SetLanguage(Optional ByVal lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.none) Implements iSetLanguage.SetLanguage
        ' The assignment leaves lang unchanged, so the optional default "none" is passed through
        ' as is to the translator.
        If lang = clsDLLMLSupport.eLanguage.none Then lang = clsDLLMLSupport.eLanguage.none

        ' The language is stored on the shared translator before the form translation and the text
        ' lookups below run.
        modBCU500.Trans.CurrentLanguage = lang

        ' An empty parameter array is passed, so the translator gets no extra values for this
        ' form.
        Dim P() As Object = {}
        modBCU500.Trans.SetLanguage(Me, P, lang)

        Dim FC As String = ""
        ' Each edit list is optional and skipped when Nothing. Indices run from 0 to GetAnz - 1,
        ' so a count of 0 runs no pass. Empty slots are skipped, and every other slot's text is
        ' replaced by the lookup for its Infonumber.
        If Not IsNothing(myDevice.RalravioStatEdit) Then
            For i = 0 To myDevice.RalravioStatEdit.GetAnz - 1
                If Not IsNothing(myDevice.RalravioStatEdit.EditVisuItems(i)) Then
                    FC = GetFcodeText(myDevice.RalravioStatEdit.EditVisuItems(i).Infonumber)
                    myDevice.RalravioStatEdit.SetIndexText(i, FC)
                End If
            Next
        End If

        If Not IsNothing(myDevice.UserStatEdit) Then
            For i = 0 To myDevice.UserStatEdit.GetAnz - 1
                If Not IsNothing(myDevice.UserStatEdit.EditVisuItems(i)) Then
                    FC = GetFcodeText(myDevice.UserStatEdit.EditVisuItems(i).Infonumber)
                    myDevice.UserStatEdit.SetIndexText(i, FC)
                End If
            Next
        End If
        ' Counter lists take their texts from GetCounterText, while the two status lists above use
        ' GetFcodeText.
        If Not IsNothing(myDevice.UserCounterEdit) Then
            For i = 0 To myDevice.UserCounterEdit.GetAnz - 1
                If Not IsNothing(myDevice.UserCounterEdit.EditVisuItems(i)) Then
                    FC = GetCounterText(myDevice.UserCounterEdit.EditVisuItems(i).Infonumber)
                    myDevice.UserCounterEdit.SetIndexText(i, FC)
                End If
            Next
        End If
        If Not IsNothing(myDevice.RalravioCounterEdit) Then
            For i = 0 To myDevice.RalravioCounterEdit.GetAnz - 1
                If Not IsNothing(myDevice.RalravioCounterEdit.EditVisuItems(i)) Then
                    FC = GetCounterText(myDevice.RalravioCounterEdit.EditVisuItems(i).Infonumber)
                    myDevice.RalravioCounterEdit.SetIndexText(i, FC)
                End If
            Next
        End If
        If Not IsNothing(myDevice.PowerModulCounterEdit) Then
            For i = 0 To myDevice.PowerModulCounterEdit.GetAnz - 1
                If Not IsNothing(myDevice.PowerModulCounterEdit.EditVisuItems(i)) Then
                    FC = GetCounterText(myDevice.PowerModulCounterEdit.EditVisuItems(i).Infonumber)
                    myDevice.PowerModulCounterEdit.SetIndexText(i, FC)
                End If
            Next
        End If

        ' Called only after all five lists carry texts in the new language.
        Show_Detailed_History()

        ' The diagnostic list boxes and text boxes are emptied rather than translated, so they
        ' stay blank after a language change until they are filled again.
        LstBxErrorInputs1.Items.Clear()
        LstBxErrorInputs2.Items.Clear()
        TxtBxDiagErrorcode1.Text = ""
        TxtBxDiagErrorcode2.Text = ""
        TxtBxDiagStep.Text = ""

        ' These three refreshes run last, after the translator language and list texts are already
        ' updated.
        Call SetFrmText()
        Call SetParaContent()
        Call SetStatContent()

    End Sub


    ''' <summary>
    ''' Returns the brush for one named signal. A matching branch whose condition fails does not
    ''' return; it falls through to the title-based checks and finally to White. For inputs, a live
    ''' signal wins (Lime or LimeGreen), then a ticked hold checkbox (Aqua). For example,
    ''' "K1Data.BusStart" with Bus_Eingang_0 = 6 gives 6 And 2 = 2, so LimeGreen. With 4 it gives 0,
    ''' and the colour depends on ChckBxStartHB.
    ''' </summary>
    Private Function GetColor(ByVal aName As String) As Brush
        If aName = "K1Data.EingangStart" Then
            If myDevice.K1Data.EingangStart Then Return Brushes.Lime
            If ChckBxStartHB.Checked Then Return Brushes.Aqua
        ElseIf aName = "K1Data.BusStart" Then
            ' Bus_Eingang_0 is read as a bit mask. Reset is 1, Start 2, Ventilieren 4, Start_HB
            ' 16, Menox 32, KlappeAUF 64 and KlappeZU 128. No branch here reads bit 8.
            If (myDevice.K1Data.Bus_Eingang_0 And 2) = 2 Then Return Brushes.LimeGreen
            If ChckBxStartHB.Checked Then Return Brushes.Aqua
        ElseIf aName = "K1Data.EingangVentilieren" Then
            If myDevice.K1Data.EingangVentilieren Then Return Brushes.Lime
            If ChckBxVentilationHB.Checked Then Return Brushes.Aqua
        ElseIf aName = "K1Data.BusVentilieren" Then
            If (myDevice.K1Data.Bus_Eingang_0 And 4) = 4 Then Return Brushes.LimeGreen
            If ChckBxVentilationHB.Checked Then Return Brushes.Aqua
        ElseIf aName = "K1Data.EingangReset" Then
            If myDevice.K1Data.EingangReset Then Return Brushes.Lime
            If ChckBxResetHB.Checked Then Return Brushes.Aqua
        ElseIf aName = "K1Data.BusReset" Then
            If (myDevice.K1Data.Bus_Eingang_0 And 1) = 1 Then Return Brushes.LimeGreen
            If ChckBxResetHB.Checked Then Return Brushes.Aqua

            'HB2
        ElseIf aName = "K1Data.EingangStart_HB" Then
            If myDevice.K1Data.EingangStart_HB Then Return Brushes.Lime
            If ChckBxStart2HB.Checked Then Return Brushes.Aqua
        ElseIf aName = "K1Data.BusStart_HB" Then
            If (myDevice.K1Data.Bus_Eingang_0 And 16) = 16 Then Return Brushes.LimeGreen
            If ChckBxStart2HB.Checked Then Return Brushes.Aqua

        ElseIf aName = "K1Data.EingangMenox" Then
            If myDevice.K1Data.EingangMenox Then Return Brushes.Lime
            If ChckBxMenoxHB.Checked Then Return Brushes.Aqua
        ElseIf aName = "K1Data.BusMenox" Then
            If (myDevice.K1Data.Bus_Eingang_0 And 32) = 32 Then Return Brushes.Lime
            If ChckBxMenoxHB.Checked Then Return Brushes.Aqua

        ElseIf aName = "K1Data.BusKlappeAUF" Then
            If (myDevice.K1Data.Bus_Eingang_0 And 64) = 64 Then Return Brushes.LimeGreen
            If ChckBxBusOpenHB.Checked Then Return Brushes.Aqua
        ElseIf aName = "K1Data.BusKlappeZU" Then
            If (myDevice.K1Data.Bus_Eingang_0 And 128) = 128 Then Return Brushes.LimeGreen
            If ChckBxBusCloseHB.Checked Then Return Brushes.Aqua

        ElseIf aName = "K1Data.EingangTC_POC" Then
            If myDevice.K1Data.EingangTC_POC Then Return Brushes.Yellow
        ElseIf aName = "K1Data.EingangSK" Then
            If myDevice.K1Data.EingangSK Then Return Brushes.Yellow
        ElseIf aName = "K1Data.EingangDW_Luft" Then
            If myDevice.K1Data.EingangDW_Luft Then Return Brushes.Yellow
        ElseIf aName = "K1Data.EingangDW_Purge" Then
            If myDevice.K1Data.EingangDW_Purge Then Return Brushes.Yellow
        ElseIf aName = "K1Data.EingangDI_HT" Then
            If myDevice.K1Data.EingangDI_HT Then Return Brushes.Yellow

        ElseIf aName = "K1Data.EingangPurge" Then
            If myDevice.K1Data.EingangPurge Then Return Brushes.Yellow
            If ChckBxPurgeHB.Checked Then Return Brushes.Aqua

        ElseIf aName = "K1Data.EingangRMKlappe" Then
            If myDevice.K1Data.EingangRM_Klappe Then
                ' IndexOf > 0 matches only when "F1" or "F2" appears after the first character of
                ' the title. When the flag is set, the brush is Yellow for those titles and White
                ' otherwise.
                If Me.Text.IndexOf("F2") > 0 Or Me.Text.IndexOf("F1") > 0 Then
                    Return Brushes.Yellow
                Else
                    Return Brushes.White
                End If
            End If

        ElseIf aName = "K1Data.EingangKlemme51" Then
            ' Each Klemme name reads a differently numbered Opt flag: 51 maps to Opt5, and 65 to
            ' 68 map to Opt1 to Opt4.
            If myDevice.K1Data.EingangOpt5 Then Return Brushes.Yellow
        ElseIf aName = "K1Data.EingangKlemme65" Then
            If myDevice.K1Data.EingangOpt1 Then Return Brushes.Yellow
        ElseIf aName = "K1Data.EingangKlemme66" Then
            If myDevice.K1Data.EingangOpt2 Then Return Brushes.Yellow
        ElseIf aName = "K1Data.EingangKlemme67" Then
            If myDevice.K1Data.EingangOpt3 Then Return Brushes.Yellow
        ElseIf aName = "K1Data.EingangKlemme68" Then
            If myDevice.K1Data.EingangOpt4 Then Return Brushes.Yellow

        ElseIf aName = "K1Data.Flammenbit1" Then
            If myDevice.K1Data.Flammenbit1 Then Return Brushes.LightBlue
        ElseIf aName = "K1Data.Flammenbit2" Then
            If myDevice.K1Data.Flammenbit2 Then Return Brushes.LightBlue

        ElseIf aName = "K1Data.AusgangBetrieb1" Then
            If myDevice.K1Data.AusgangBetrieb1 Then Return Brushes.Lime
        ElseIf aName = "K1Data.AusgangBetrieb2" Then
            If myDevice.K1Data.AusgangBetrieb2 Then Return Brushes.Lime
        ElseIf aName = "K1Data.AusgangBetriebsmeldung" Then
            If myDevice.K1Data.AusgangBetriebsmeldung Then Return Brushes.Lime
        ElseIf aName = "K1Data.AusgangStoerung" Then
            If myDevice.K1Data.AusgangStoermeldung Then Return Brushes.Red
        ElseIf aName = "K1Data.AusgangBereit_NichtStoerung" Then
            If myDevice.K1Data.AusgangBereit_NichtStoerung Then Return Brushes.Lime
        ElseIf aName = "K1Data.AusgangZuendung" Then
            If myDevice.K1Data.AusgangZuendung Then Return Brushes.Yellow
        ElseIf aName = "K1Data.AusgangV1" Then
            If myDevice.K1Data.AusgangV1 Then Return Brushes.Yellow
        ElseIf aName = "K1Data.AusgangV2" Then
            If myDevice.K1Data.AusgangV2 Then Return Brushes.Yellow
        ElseIf aName = "K1Data.AusgangV3" Then
            If myDevice.K1Data.AusgangV3 Then Return Brushes.Yellow
        ElseIf aName = "K1Data.AusgangV4" Then
            If myDevice.K1Data.AusgangV4 Then Return Brushes.Yellow
        End If

        ' Output names such as AusgangGeblaese and the Klappe outputs are not in the chain above,
        ' so only these title checks colour them. A title holding both F1/F2 and F3 runs this
        ' block first.
        If Me.Text.IndexOf("F1") > 0 Or Me.Text.IndexOf("F2") > 0 Then
            If aName = "K1Data.AusgangGeblaese" Then
                If myDevice.K1Data.AusgangLuft Then Return Brushes.Lime
            End If
            ' An F2 title takes precedence over F1. Here AusgangKlappeAuf always comes back White.
            If Me.Text.IndexOf("F2") > 0 Then
                'kleine Anzeige sonst ist die Klappen Zu Zuendung der Regler zu fehlerhaft
                If aName = "K1Data.AusgangKlappeAuf" Then Return Brushes.White
                ' In F2 the remaining two outputs are derived from two flags, so at most one is
                ' Lime. If KlappeAuf is set, neither is. Otherwise, KlappeZu set lights
                ' Reglerfreigabe, and KlappeZu clear lights KlappeZuend. For example, KlappeAuf
                ' False and KlappeZu True give Reglerfreigabe Lime and KlappeZuend White.
                If myDevice.K1Data.AusgangKlappeAuf Then
                    If aName = "K1Data.AusgangKlappeAuf" Then Return Brushes.Lime
                Else
                    If myDevice.K1Data.AusgangKlappeZu Then
                        If aName = "K1Data.AusgangReglerfreigabe" Then Return Brushes.Lime
                    Else
                        If aName = "K1Data.AusgangKlappeZuend" Then Return Brushes.Lime
                    End If
                End If
            Else
                ' With F1 but no F2 in the title, each output shows its own flag directly.
                If aName = "K1Data.AusgangReglerfreigabe" Then
                    If myDevice.K1Data.AusgangRegfrei Then Return Brushes.Lime
                End If
                If aName = "K1Data.AusgangKlappeZuend" Then
                    If myDevice.K1Data.AusgangKlappeZuend Then Return Brushes.Lime
                End If
                If aName = "K1Data.AusgangKlappeZu" Then
                    If myDevice.K1Data.AusgangKlappeZu Then Return Brushes.Lime
                End If
                If aName = "K1Data.AusgangKlappeAuf" Then
                    If myDevice.K1Data.AusgangKlappeAuf Then Return Brushes.Lime
                End If
            End If
        End If

        ' For F3, AusgangLV shows the AusgangLuft flag, the same flag that drives AusgangGeblaese
        ' under F1/F2. KlappeAuf and Geblaese are forced White here.
        If Me.Text.IndexOf("F3") > 0 Then
            If aName = "K1Data.AusgangLV" Then
                If myDevice.K1Data.AusgangLuft Then Return Brushes.Lime
            End If
            If aName = "K1Data.AusgangKlappeAuf" Then Return Brushes.White
            If aName = "K1Data.AusgangGeblaese" Then Return Brushes.White
        End If

        ' Default for unknown names, for unset flags and for names whose title variant does not
        ' apply.
        Return Brushes.White
    End Function

    ''' <summary>
    ''' Returns the x coordinate for a signal name. Inputs use 229, the two flame bits use 355,
    ''' outputs use 604, and any other name gets 0. The Integer results are widened to Single on
    ''' return.
    ''' </summary>
    Private Function GetLeftPos(ByVal aName As String) As Single
        Dim LeftPointOld As Integer = 229
        Dim LeftPointNew As Integer = 604

        ' Both input groups return the same column. They are split only by name group, not by
        ' position.
        If aName = "K1Data.EingangStart" Or _
            aName = "K1Data.EingangVentilieren" Or _
            aName = "K1Data.EingangReset" Then
            Return LeftPointOld

        ElseIf aName = "K1Data.EingangStart_HB" Or _
            aName = "K1Data.EingangMenox" Or _
            aName = "K1Data.EingangSK" Or _
            aName = "K1Data.EingangDW_Luft" Or _
            aName = "K1Data.EingangDW_Purge" Or _
            aName = "K1Data.EingangDI_HT" Or _
            aName = "K1Data.EingangPurge" Or _
            aName = "K1Data.EingangRMKlappe" Or _
            aName = "K1Data.EingangTC_POC" Or _
            aName = "K1Data.EingangKlemme51" Or _
            aName = "K1Data.EingangKlemme65" Or _
            aName = "K1Data.EingangKlemme66" Or _
            aName = "K1Data.EingangKlemme67" Or _
            aName = "K1Data.EingangKlemme68" Then
            Return LeftPointOld

        ElseIf aName = "K1Data.Flammenbit1" Or _
            aName = "K1Data.Flammenbit2" Then
            Return 355

        ElseIf aName = "K1Data.AusgangBetrieb1" Or _
            aName = "K1Data.AusgangBetrieb2" Or _
            aName = "K1Data.AusgangBetriebsmeldung" Or _
            aName = "K1Data.AusgangStoerung" Or _
            aName = "K1Data.AusgangBereit_NichtStoerung" Or _
            aName = "K1Data.AusgangZuendung" Or _
            aName = "K1Data.AusgangV1" Or _
            aName = "K1Data.AusgangV2" Or _
            aName = "K1Data.AusgangV3" Or _
            aName = "K1Data.AusgangV4" Or _
            aName = "K1Data.AusgangReglerfreigabe" Or _
            aName = "K1Data.AusgangKlappeAuf" Or _
            aName = "K1Data.AusgangKlappeZu" Or _
            aName = "K1Data.AusgangKlappeZuend" Or _
            aName = "K1Data.AusgangLV" Or _
            aName = "K1Data.AusgangGeblaese" Then
            Return LeftPointNew

        Else
            ' Names not listed fall here, including every Bus* name that GetColor handles. For
            ' example, "K1Data.BusReset" returns 0.
            Return 0
        End If
    End Function
End Class
