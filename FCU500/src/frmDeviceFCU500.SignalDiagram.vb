' Partial form code that handles repainting, shows the window size, switches the display language
' and maps device signal names to the colour and horizontal position used to draw them. The paint
' handler refreshes button states and the form title on every redraw. SetLanguage translates the
' form, rebuilds the item texts of five edit lists on myDevice from their info numbers, clears the
' diagnosis fields and then refreshes title, parameter and statistics content. GetColor and
' GetLeftPos both key on the same "K1Data.xxx" strings, so a signal needs a matching entry in
' each. GetColor reads live state from myDevice.K1Data, several checkboxes and the form's Text; a
' name missing from either lookup gets White or 0.
Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

#Region "paint"
    ''' <summary>
    ''' frm überzeichnen 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmDeviceBCU500_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' These calls run on every repaint, not only once, so PanelOnline is hidden again whenever
        ' the form redraws, undoing anything that made it visible since the last paint.
        Disable_enable_buttons()
        PanelOnline.Visible = False
        SetFrmText()

    End Sub

    Private Sub frmBCU500_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Width and Height are integers converted implicitly to text, so a form 800 pixels wide
        ' shows "800" in Label4.
        Label4.Text = Me.Width
        Label5.Text = Me.Height
    End Sub


#End Region

#Region "iSetLanguage"
    Public Sub SetLanguage(Optional ByVal lang As TalriZo.clsDLLMLSupport.eLanguage = 0) Implements TalriZo.iSetLanguage.SetLanguage

        If lang = 0 Then
            lang = 0
        End If


        ' CurrentLanguage is set before Trans.SetLanguage walks the form. Dim par(-1) creates an
        ' array with no elements, so no extra parameters are passed.
        Trans.CurrentLanguage = lang
        Dim par(-1) As Object
        Trans.SetLanguage(Me, par, lang)

        Dim Infotext As String = ""
        ' Each of the five lists below is handled the same way. A list that is Nothing is skipped,
        ' and indexes 0 to GetAnz - 1 are visited, so a count of 0 runs no iteration. Empty slots
        ' are skipped, and each item's text is rebuilt from its Infonumber in the new language.
        ' The two status lists use GetFcodeText.
        If Not IsNothing(myDevice.RalravioStatEdit) Then
            For i = 0 To myDevice.RalravioStatEdit.GetAnz - 1
                If Not IsNothing(myDevice.RalravioStatEdit.EditVisuItems(i)) Then
                    Infotext = GetFcodeText(myDevice.RalravioStatEdit.EditVisuItems(i).Infonumber)
                    myDevice.RalravioStatEdit.SetIndexText(i, Infotext)
                End If
            Next
        End If

        If Not IsNothing(myDevice.UserStatEdit) Then
            For i = 0 To myDevice.UserStatEdit.GetAnz - 1
                If Not IsNothing(myDevice.UserStatEdit.EditVisuItems(i)) Then
                    Infotext = GetFcodeText(myDevice.UserStatEdit.EditVisuItems(i).Infonumber)
                    myDevice.UserStatEdit.SetIndexText(i, Infotext)
                End If
            Next
        End If

        ' The three counter lists look up their texts with GetCounterText instead of GetFcodeText.
        If Not IsNothing(myDevice.UserCounterEdit) Then
            For i = 0 To myDevice.UserCounterEdit.GetAnz - 1
                If Not IsNothing(myDevice.UserCounterEdit.EditVisuItems(i)) Then
                    Infotext = GetCounterText(myDevice.UserCounterEdit.EditVisuItems(i).Infonumber)
                    myDevice.UserCounterEdit.SetIndexText(i, Infotext)
                End If
            Next
        End If
        If Not IsNothing(myDevice.RalravioCounterEdit) Then
            For i = 0 To myDevice.RalravioCounterEdit.GetAnz - 1
                If Not IsNothing(myDevice.RalravioCounterEdit.EditVisuItems(i)) Then
                    Infotext = GetCounterText(myDevice.RalravioCounterEdit.EditVisuItems(i).Infonumber)
                    myDevice.RalravioCounterEdit.SetIndexText(i, Infotext)
                End If
            Next
        End If
        If Not IsNothing(myDevice.PowerModulCounterEdit) Then
            For i = 0 To myDevice.PowerModulCounterEdit.GetAnz - 1
                If Not IsNothing(myDevice.PowerModulCounterEdit.EditVisuItems(i)) Then
                    Infotext = GetCounterText(myDevice.PowerModulCounterEdit.EditVisuItems(i).Infonumber)
                    myDevice.PowerModulCounterEdit.SetIndexText(i, Infotext)
                End If
            Next
        End If

        ' The error input lists and the diagnosis text boxes are emptied rather than retranslated,
        ' so they show nothing until they are filled again.
        Show_Detailed_History()
        LstBxErrorInputs1.Items.Clear()
        LstBxErrorInputs2.Items.Clear()
        TxtBxDiagErrorcode1.Text = ""
        TxtBxDiagErrorcode2.Text = ""
        TxtBxDiagStep.Text = ""

        ' Title, parameter and statistics content are rebuilt last, after Trans has switched the
        ' language and the list texts have been replaced.
        SetFrmText()
        SetParaContent()
        SetStatContent()

    End Sub
#End Region

#Region "Online"

    ''' <summary>
    ''' Tests run top to bottom, and the first matching Return decides. A name that matches a block
    ''' whose condition is false falls through to the final White. Direct inputs use Lime when
    ''' active. Some of them use Aqua when inactive while their checkbox is ticked. Bus bits use
    ''' LimeGreen, monitored inputs use Yellow, and only AusgangStoerung uses Red.
    ''' </summary>
    Private Function GetColor(ByVal aName As String) As Brush


        ' Example: EingangStart false with ChkBxHBStart ticked gives Aqua. With both false, no
        ' later block matches this name, so the result is White.
        If aName = "K1Data.EingangStart" Then
            If myDevice.K1Data.EingangStart Then
                Return Brushes.Lime
            ElseIf ChkBxHBStart.Checked Then
                Return Brushes.Aqua
            End If
        End If
        If aName = "K1Data.EingangVentilieren" Then
            If myDevice.K1Data.EingangVentilieren Then
                Return Brushes.Lime
            ElseIf ChkBxHBVentilation.Checked Then
                Return Brushes.Aqua
            End If
        End If
        If aName = "K1Data.EingangReset" Then
            If myDevice.K1Data.EingangReset Then
                Return Brushes.Lime
            ElseIf ChkBxHBReset.Checked Then
                Return Brushes.Aqua
            End If
        End If

        If aName = "K1Data.BusVentilieren" Then
            ' Bus signals are single bits of Bus_Eingang_neu: &H1 Reset, &H2 Start, &H4
            ' Ventilieren, &H8 SPS, &H40 KlappeAUF and &H80 KlappeZU. Example: a value of &H42
            ' colours BusStart and BusKlappeAUF LimeGreen and leaves the rest White, unless a
            ' checkbox gives Aqua. Bits &H10 and &H20 are not read here.
            If (myDevice.K1Data.Bus_Eingang_neu And &H4) = &H4 Then
                Return Brushes.LimeGreen
            End If
        End If
        If aName = "K1Data.BusStart" Then
            If (myDevice.K1Data.Bus_Eingang_neu And &H2) = &H2 Then
                Return Brushes.LimeGreen
            End If
        End If
        If aName = "K1Data.BusReset" Then
            If (myDevice.K1Data.Bus_Eingang_neu And &H1) = &H1 Then
                Return Brushes.LimeGreen
            End If
        End If
        If aName = "K1Data.BusKlappeAUF" Then
            If (myDevice.K1Data.Bus_Eingang_neu And &H40) = &H40 Then
                Return Brushes.LimeGreen
            ElseIf ChkBxBusOpen.Checked Then
                Return Brushes.Aqua
            End If
        End If
        If aName = "K1Data.BusKlappeZU" Then
            If (myDevice.K1Data.Bus_Eingang_neu And &H80) = &H80 Then
                Return Brushes.LimeGreen
            ElseIf ChkBxBusClose.Checked Then
                Return Brushes.Aqua
            End If
        End If
        If aName = "K1Data.BusSPS" Then
            If (myDevice.K1Data.Bus_Eingang_neu And &H8) = &H8 Then
                Return Brushes.LimeGreen
            ElseIf ChkBxBusSPS.Checked Then
                Return Brushes.Aqua
            End If
        End If

        ' From here each input or output is Yellow (Lime for a few) while its K1Data flag is set
        ' and otherwise falls through to White. None of these blocks has a checkbox alternative.
        If aName = "K1Data.EingangNothalt" Then
            If myDevice.K1Data.EingangNothalt Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.EingangLuftMin" Then
            If myDevice.K1Data.EingangLuftMin Then
                Return Brushes.Yellow
            End If
        End If

        If aName = "K1Data.EingangPurge" Then
            If myDevice.K1Data.EingangPurge Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.EingangGasMin" Then
            If myDevice.K1Data.EingangGasMin Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.EingangGasMax" Then
            If myDevice.K1Data.EingangGasMax Then
                Return Brushes.Yellow
            End If
        End If

        If aName = "K1Data.EingangRMFlammensignal" Then
            If myDevice.K1Data.EingangRMFlammensignal Then
                Return Brushes.Lime
            End If
        End If
        If aName = "K1Data.EingangBetriebsbereit" Then
            If myDevice.K1Data.EingangBetriebsbereit Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.EingangRMGeblaese" Then
            If myDevice.K1Data.EingangRMGeblaese Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.EingangRMKlappe" Then
            If myDevice.K1Data.EingangRMKlappe Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.EingangTC" Then
            If myDevice.K1Data.EingangTC Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.EingangKlemme51" Then
            If myDevice.K1Data.EingangKlemme51 Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.EingangKlemme65" Then
            If myDevice.K1Data.EingangKlemme65 Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.EingangKlemme66" Then
            If myDevice.K1Data.EingangKlemme66 Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.EingangKlemme68" Then
            If myDevice.K1Data.EingangKlemme68 Then
                Return Brushes.Yellow
            End If
        End If

        If aName = "K1Data.EingangSTB" Then
            If myDevice.K1Data.EingangSTB Then
                Return Brushes.Lime
            End If
        End If
        If aName = "K1Data.EingangSTW" Then
            If myDevice.K1Data.EingangSTW Then
                Return Brushes.Lime
            End If
        End If

        If aName = "K1Data.AusgangBetrieb" Then
            If myDevice.K1Data.AusgangBetrieb Then
                Return Brushes.Lime
            End If
        End If
        ' AusgangStoerung is the only signal drawn in Red.
        If aName = "K1Data.AusgangStoerung" Then
            If myDevice.K1Data.AusgangStoerung Then
                Return Brushes.Red
            End If
        End If

        If aName = "K1Data.AusgangPurge" Then
            If myDevice.K1Data.AusgangPurge Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.AusgangSicherheitskette" Then
            If myDevice.K1Data.AusgangSicherheitskette Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.AusgangHTBetrieb" Then
            If myDevice.K1Data.AusgangHTBetrieb Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.AusgangLDS" Then
            If myDevice.K1Data.AusgangLDS Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.AusgangV1" Then
            If myDevice.K1Data.AusgangV1 Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.AusgangV2" Then
            If myDevice.K1Data.AusgangV2 Then
                Return Brushes.Yellow
            End If
        End If
        If aName = "K1Data.AusgangV3" Then
            If myDevice.K1Data.AusgangV3 Then
                Return Brushes.Yellow
            End If
        End If

        If aName = "K1Data.AusgangGeblaese" Then
            If myDevice.K1Data.AusgangGeblaese Then
                Return Brushes.Lime
            End If
        End If

        'f2
        If Text.IndexOf("F2") > -1 Then
            ' This branch runs when the form's Text contains "F2". Here the flap outputs are shown
            ' as one state derived from KlappeAuf and KlappeZu rather than from each output's own
            ' flag. The name AusgangKlappeAuf returns White at this point, before the flags are
            ' checked.
            If aName = "K1Data.AusgangKlappeAuf" Then
                Return Brushes.White
            End If

            ' Worked cases: KlappeAuf false and KlappeZu true lights AusgangReglerfreigabe. With
            ' both false, AusgangKlappeZuend is lit. The AusgangReglerfreigabe and
            ' AusgangKlappeZuend flags themselves are not read in this branch.
            If myDevice.K1Data.AusgangKlappeAuf Then
                If aName = "K1Data.AusgangKlappeAuf" Then
                    Return Brushes.Lime
                End If
            ElseIf myDevice.K1Data.AusgangKlappeZu Then
                If aName = "K1Data.AusgangReglerfreigabe" Then
                    Return Brushes.Lime
                End If
            Else
                If aName = "K1Data.AusgangKlappeZuend" Then
                    Return Brushes.Lime
                End If
            End If

        Else
            ' Without "F2" in the title, each of the four flap and controller outputs follows its
            ' own K1Data flag.
            If aName = "K1Data.AusgangReglerfreigabe" Then
                If myDevice.K1Data.AusgangReglerfreigabe Then
                    Return Brushes.Lime
                End If
            End If
            If aName = "K1Data.AusgangKlappeZuend" Then
                If myDevice.K1Data.AusgangKlappeZuend Then
                    Return Brushes.Lime
                End If
            End If
            If aName = "K1Data.AusgangKlappeZu" Then
                If myDevice.K1Data.AusgangKlappeZu Then
                    Return Brushes.Lime
                End If
            End If
            If aName = "K1Data.AusgangKlappeAuf" Then
                If myDevice.K1Data.AusgangKlappeAuf Then
                    Return Brushes.Lime
                End If
            End If
        End If

        ' Default for unknown names and for known signals whose condition did not hold.
        Return Brushes.White
    End Function

    ''' <summary>
    ''' Returns the x coordinate of a signal's column. All listed inputs are at 229, EingangSTB at
    ''' 355, EingangSTW at 440.5 and every listed output at 605. The bus names that GetColor handles
    ''' are not listed here and so get 0.
    ''' </summary>
    Private Function GetLeftPos(ByVal aName As String) As Single


        If aName = "K1Data.EingangStart" Or aName = "K1Data.EingangVentilieren" Or aName = "K1Data.EingangReset" Then
            Return 229
        End If

        If aName = "K1Data.EingangNothalt" Or aName = "K1Data.EingangNothalt" Or aName = "K1Data.EingangLuftMin" Or aName = "K1Data.EingangPurge" Or aName = "K1Data.EingangGasMin" Or aName = "K1Data.EingangGasMax" Or aName = "K1Data.EingangRMFlammensignal" Or aName = "K1Data.EingangBetriebsbereit" Or aName = "K1Data.EingangRMGeblaese" Or aName = "K1Data.EingangRMKlappe" Or aName = "K1Data.EingangTC" Or aName = "K1Data.EingangKlemme51" Or aName = "K1Data.EingangKlemme65" Or aName = "K1Data.EingangKlemme66" Or aName = "K1Data.EingangKlemme68" Then
            Return 229
        End If

        If aName = "K1Data.EingangSTB" Then
            Return 355
        End If
        If aName = "K1Data.EingangSTW" Then
            Return 440.5
        End If

        ' Lists the same output names that GetColor checks, including the four flap and controller
        ' outputs, so all of them share the 605 column.
        Select Case aName
            Case "K1Data.AusgangBetrieb", "K1Data.AusgangStoerung", "K1Data.AusgangPurge", "K1Data.AusgangSicherheitskette", "K1Data.AusgangHTBetrieb", "K1Data.AusgangLDS", "K1Data.AusgangV1", "K1Data.AusgangV2", "K1Data.AusgangV3", "K1Data.AusgangReglerfreigabe", "K1Data.AusgangKlappeAuf", "K1Data.AusgangKlappeZu", "K1Data.AusgangKlappeZuend", "K1Data.AusgangGeblaese"
                Return 605
        End Select

        ' Any name not listed above returns 0, which a caller cannot tell apart from a real
        ' position at 0.
        Return 0

    End Function

#End Region


End Class
