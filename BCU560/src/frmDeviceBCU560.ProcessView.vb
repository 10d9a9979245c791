' Drives the device form's process view: it clears the displayed process values, redraws the
' status-lamp image, starts or stops process-value polling when the tab changes, and sets which
' manual-mode controls can be seen and used. ResetProcessvalues copies PictureBox1's image, paints
' circles over the input and output lamp positions looked up by signal name, and shows the copy in
' PictureBox2. TC_SelectedIndexChanged calls it for tab 0 before sending a data exchange request
' and enabling TimerProzesswerte; any other tab stops that timer and hands off to that tab's
' handler. VisuHBStatus sets enabled and visible states from the selected indexes of CbBxHBModus
' and CbBxHBStep, and getSimuInputs packs the simulation check boxes into one bit mask byte.
Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage


    ''' <summary>
    ''' Gets the text for a fault code from GetFcodeText and turns each ";" separator into ": ", so
    ''' a returned text of the form "x;y" is shown as "x: y"; code 0 yields an empty string because
    ''' its "unknown 0" text is suppressed.
    ''' </summary>
    Private Function ECodeToerror(ByVal FCode As UInt16) As String
        Dim aMsg As String = GetFcodeText(FCode)

        If aMsg.Contains(";") Then
            aMsg = aMsg.Replace(";", ": ")
        End If

        'anstelle der automatischen '... unknown ... Meldung wird nichts ausgegeben
        If aMsg = "unknown 0" Then
            aMsg = ""
        End If

        Return aMsg

    End Function

    'Rücksetzen aller Visualisierungselemente Prozessisikontext
    Private Sub ResetProcessvalues()
        RTBxAnzeige.Text = ""              'Anzeige Meldungstext

        'ungültige Fehlercodes ergeben leere Strings
        TxtBxWCode.Text = ECodeToerror(0)       'Warnung
        TxtBxFCode.Text = ECodeToerror(0)       'Fehlercode
        TxtBxGeraeteStatus.Text = ""       'Gerätestatus
        TxtBxBetriebsStatus.Text = ""      'Betriebsstatus

        TxtBxFlammenstrom.Text = ""        'Flammenstrom1
        TxtBxFlammenstrom2.Text = ""       'Flammenstrom2

        TxtBxRestlaufzeit.Text = ""


        ' The lamp image is rebuilt only while the form is not minimized; a call made while
        ' minimized leaves PictureBox2 with its previous image.
        If Me.WindowState <> FormWindowState.Minimized Then
            With PictureBox1
                ' imgBounds is the image's pixel size rounded up to whole pixels; DrawToBitmap
                ' renders PictureBox1 into that rectangle of a bitmap sized to the control, so
                ' image parts outside the control's size are clipped.
                Dim imgBounds As Rectangle = Rectangle.Ceiling(.Image.GetBounds(GraphicsUnit.Pixel))
                Dim tempImage As New Bitmap(.Width, .Height)
                .DrawToBitmap(tempImage, imgBounds)

                ' The Graphics object draws straight onto tempImage; every lamp is a 16 by 16
                ' pixel circle whose top-left corner comes from GetLeftPos and GetTopPos for the
                ' named signal.
                With System.Drawing.Graphics.FromImage(tempImage)
                    'schwarze Rahmen einfärben
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangStart"), Me.GetTopPos("K1Data.EingangStart"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangVentilieren"), Me.GetTopPos("K1Data.EingangVentilieren"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangReset"), Me.GetTopPos("K1Data.EingangReset"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangStart_HB"), Me.GetTopPos("K1Data.EingangStart_HB"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangMenox"), Me.GetTopPos("K1Data.EingangMenox"), 16, 16)

                    ' Bus-command lamps sit 27 pixels right of the matching input lamp and are
                    ' filled with GetColor for the bus signal instead of white; the Start and
                    ' Start_HB lamps are also raised by 0.8 pixels. Example: an input lamp at left
                    ' 100 puts its bus lamp at 127.
                    .FillEllipse(Me.GetColor("K1Data.BusStart"), Me.GetLeftPos("K1Data.EingangStart") + 27, Me.GetTopPos("K1Data.EingangStart") - 0.8F, 16, 16)
                    .FillEllipse(Me.GetColor("K1Data.BusVentilieren"), Me.GetLeftPos("K1Data.EingangVentilieren") + 27, Me.GetTopPos("K1Data.EingangVentilieren"), 16, 16)
                    .FillEllipse(Me.GetColor("K1Data.BusReset"), Me.GetLeftPos("K1Data.EingangReset") + 27, Me.GetTopPos("K1Data.EingangReset"), 16, 16)
                    .FillEllipse(Me.GetColor("K1Data.BusStart_HB"), Me.GetLeftPos("K1Data.EingangStart_HB") + 27, Me.GetTopPos("K1Data.EingangStart_HB") - 0.8F, 16, 16)
                    .FillEllipse(Me.GetColor("K1Data.BusMenox"), Me.GetLeftPos("K1Data.EingangMenox") + 27, Me.GetTopPos("K1Data.EingangMenox"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangTC_POC"), Me.GetTopPos("K1Data.EingangTC_POC"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangSK"), Me.GetTopPos("K1Data.EingangSK"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangDW_Luft"), Me.GetTopPos("K1Data.EingangDW_Luft"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangDW_Purge"), Me.GetTopPos("K1Data.EingangDW_Purge"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangDI_HT"), Me.GetTopPos("K1Data.EingangDI_HT"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangPurge"), Me.GetTopPos("K1Data.EingangPurge"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangRMKlappe"), Me.GetTopPos("K1Data.EingangRMKlappe"), 16, 16)

                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangKlemme51"), Me.GetTopPos("K1Data.EingangKlemme51"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangKlemme65"), Me.GetTopPos("K1Data.EingangKlemme65"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangKlemme66"), Me.GetTopPos("K1Data.EingangKlemme66"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangKlemme67"), Me.GetTopPos("K1Data.EingangKlemme67"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.EingangKlemme68"), Me.GetTopPos("K1Data.EingangKlemme68"), 16, 16)

                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.Flammenbit1"), Me.GetTopPos("K1Data.Flammenbit1"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.Flammenbit2"), Me.GetTopPos("K1Data.Flammenbit2"), 16, 16)

                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangBetrieb1"), Me.GetTopPos("K1Data.AusgangBetrieb1"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangBetrieb2"), Me.GetTopPos("K1Data.AusgangBetrieb2"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangBetriebsmeldung"), Me.GetTopPos("K1Data.AusgangBetriebsmeldung"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangStoerung"), Me.GetTopPos("K1Data.AusgangStoerung"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangBereit_NichtStoerung"), Me.GetTopPos("K1Data.AusgangBereit_NichtStoerung"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangZuendung"), Me.GetTopPos("K1Data.AusgangZuendung"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangLV"), Me.GetTopPos("K1Data.AusgangLV"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangV1"), Me.GetTopPos("K1Data.AusgangV1"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangV2"), Me.GetTopPos("K1Data.AusgangV2"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangV3"), Me.GetTopPos("K1Data.AusgangV3"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangV4"), Me.GetTopPos("K1Data.AusgangV4"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangGeblaese"), Me.GetTopPos("K1Data.AusgangGeblaese"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangReglerfreigabe"), Me.GetTopPos("K1Data.AusgangReglerfreigabe"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangKlappeAuf"), Me.GetTopPos("K1Data.AusgangKlappeAuf"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangKlappeZu"), Me.GetTopPos("K1Data.AusgangKlappeZu"), 16, 16)
                    .FillEllipse(Brushes.White, Me.GetLeftPos("K1Data.AusgangKlappeZuend"), Me.GetTopPos("K1Data.AusgangKlappeZuend"), 16, 16)

                    ' Only the copy is shown, so PictureBox1's image stays unchanged and serves as
                    ' the unpainted template on the next reset.
                    PictureBox2.Image = tempImage
                    .Dispose()
                End With
            End With
        End If
    End Sub

    ''' <summary>
    ''' Acts only while the device is online. Tab 0 starts polling for process values; any other tab
    ''' stops it, resets the timeout counter, refreshes the buttons and then runs the handling for
    ''' tab 1 or tab 2.
    ''' </summary>
    Private Sub TC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TC.SelectedIndexChanged
        Dim adData(1) As Byte
        Dim TabIdx As Integer

        If myDevice.Identification.BeOnline Then

            TabIdx = TC.SelectedIndex
            If TabIdx = 0 Then
                ResetProcessvalues()

                'timer einschalten (Telegrammgesteuert)
                adData = {5, 1}     'Paar 1

                ' DataValid is cleared before the request is sent, so it is false while the new
                ' exchange is pending; the request passes the device as its callback target
                ' together with 1 and the bytes {5, 1}.
                myDevice.K1Data.DataValid = False
                myDevice.myDataInterface.DataExchangeRequest(CType(myDevice, TalriZo.iCallbackDataInterface), 1, adData)

                TimerProzesswerte.Enabled = True
                ' iCountTimeout is reset both when the timer starts and when it stops, so each
                ' polling period counts from zero.
                iCountTimeout = 0

            Else
                TimerProzesswerte.Enabled = False
                iCountTimeout = 0

                Disable_enable_buttons()

                ' Tab 1 reloads the parameter view by calling TCParameter_SelectedIndexChanged
                ' directly.
                If TC.SelectedIndex = 1 Then
                    TCParameter_SelectedIndexChanged(Me, e)
                End If

                If TC.SelectedIndex = 2 Then
                    ' Tab 2: when neither aDataRead(3) nor aDataRead(8) is set, stream counter 13
                    ' starts, DataRW(9) is flagged and TCStat is disabled. If aDataRead(3) or
                    ' aDataRead(4) is still unset, TimerK5 is enabled; only when both are set does
                    ' the statistics handler run at once.
                    If Not aDataRead(3) And Not aDataRead(8) Then
                        myDevice.StartStreamCounter(13)
                        DataRW(9) = True
                        TCStat.Enabled = False
                    End If

                    If Not aDataRead(3) Or Not aDataRead(4) Then
                        TimerK5.Enabled = True  'Timer einschalten
                    Else
                        TCStat_SelectedIndexChanged(Me, e)
                    End If
                End If
            End If


        End If

    End Sub


    ''' <summary>
    ''' Mode index 0 or less: the group is usable, only the activate button can be enabled (when
    ''' InterfaceTyp is 2), and the step controls are hidden. Index 3 and above: the deactivate and
    ''' step controls are shown and enabled.
    ''' </summary>
    Private Sub VisuHBStatus()
        Dim b As Boolean


        If Me.CbBxHBModus.SelectedIndex <= 0 Then    'into operation
            Me.GrpBxHB.Enabled = True
            Me.BtnDeactivateHB.Enabled = False
            Me.BtnActivateHB.Enabled = (myDevice.InterfaceTyp = 2)

            Me.BtnDeactivateHB.Visible = False  'Anlagenbetrieb
            Me.BtnHBOK.Visible = False
            Me.BtnHBBack.Visible = False
            Me.BtnHBReset.Visible = False
            Me.BtnHBUp.Visible = False
            Me.BtnHBDown.Visible = False
            Me.GrpBxHBModeSoll.Visible = False
        Else
            ' Indexes 1 and 2 disable the whole group but leave button visibility as the previous
            ' call set it.
            If Me.CbBxHBModus.SelectedIndex <= 2 Then
                Me.GrpBxHB.Enabled = False
                Me.BtnDeactivateHB.Enabled = False
                Me.BtnActivateHB.Enabled = False
            Else
                Me.GrpBxHB.Enabled = True
                Me.BtnDeactivateHB.Enabled = True
                Me.BtnActivateHB.Enabled = False

                Me.GrpBxHBModeSoll.Visible = True  'Anlagenbetrieb
                Me.BtnDeactivateHB.Visible = True  'Anlagenbetrieb
                Me.BtnHBOK.Visible = True
                Me.BtnHBBack.Visible = True
                Me.BtnHBReset.Visible = True
                Me.BtnHBUp.Visible = True
                Me.BtnHBDown.Visible = True
            End If
        End If

        ' OK, Back and Reset follow BtnDeactivateHB, so they are usable only at mode index 3 or
        ' higher.
        Me.BtnHBOK.Enabled = Me.BtnDeactivateHB.Enabled
        Me.BtnHBBack.Enabled = Me.BtnDeactivateHB.Enabled
        Me.BtnHBReset.Enabled = Me.BtnDeactivateHB.Enabled

        If Me.BtnDeactivateHB.Enabled Then
            ' The setpoint group is enabled only when the deactivate button is enabled and
            ' CbBxHBStep is at index 0 or less.
            Me.GrpBxHBModeSoll.Enabled = (Me.CbBxHBStep.SelectedIndex <= 0)
        Else
            Me.GrpBxHBModeSoll.Enabled = False
        End If

        If Me.GrpBxHBModeSoll.Enabled Then
            ' The flap-adjust option follows P40_Klappe; if it becomes disabled while checked, the
            ' selection moves to RBtnAnlaufAnsteuern so a disabled option is not left selected.
            Me.GrpBxHBModeSoll.Controls.Item("RBtnKlappeJustieren").Enabled = myDevice.P40_Klappe  'Enabled

            If Not Me.GrpBxHBModeSoll.Controls.Item("RBtnKlappeJustieren").Enabled Then
                If Me.RBtnKlappeJustieren.Checked Then
                    Me.RBtnAnlaufAnsteuern.Checked = True
                End If
            End If
        End If


        'Simulationseingänge können aktiv sein, wenn beim letzen Simulationsmodus die
        'Werte eingegeben wurden, aber jetzt ein neuer Modus eingestellt wurde.


        b = (((Me.CbBxHBModus.SelectedIndex = 3) Or (Me.CbBxHBModus.SelectedIndex = 4)) And (Me.CbBxHBStep.SelectedIndex = 4))
        ' Simulation check boxes are shown only at mode index 3 or 4 together with step index 4.
        Me.ChckBxStartHB.Visible = b

        Me.ChckBxVentilationHB.Visible = b

        Me.ChckBxResetHB.Visible = b

        ' The Start2, Menox and bus open/close boxes also depend on the window title containing
        ' the given model or firmware text.
        Me.ChckBxStart2HB.Visible = b And Me.Text.Contains("(BCU580")  'BCU580 only
        Me.ChckBxMenoxHB.Visible = b And Me.Text.Contains("(BCU565")  'BCU565 only
        Me.ChckBxBusOpenHB.Visible = b And (Me.Text.Contains("F1") Or Me.Text.Contains("F2"))    'den Befehl gibt es erst ab FW F1.xx
        Me.ChckBxBusCloseHB.Visible = b And (Me.Text.Contains("F1") Or Me.Text.Contains("F2"))    'den Befehl gibt es erst ab FW F1.xx
        Me.ChckBxPurgeHB.Visible = b


        ' The flap-adjust combo is visible for step indexes 10 to 23 in mode 3 or 4. It is enabled
        ' only at step 10, while the setpoint group is disabled and BtnHBBack.Tag equals 0.
        Me.CbBxKlappeJust.Visible = (Me.CbBxHBStep.SelectedIndex >= 10) And (Me.CbBxHBStep.SelectedIndex <= 23) And ((Me.CbBxHBModus.SelectedIndex = 3) Or (Me.CbBxHBModus.SelectedIndex = 4))
        Me.CbBxKlappeJust.Enabled = ((CbBxHBStep.SelectedIndex = 10) And Not Me.GrpBxHBModeSoll.Enabled And (Me.BtnHBBack.Tag = 0))


        ' Without bRegfreigabe or without a flap, each of Up and Down is enabled only while its
        ' own _down flag is set, so a held button stays usable. With a flap and either Tag at 1,
        ' or in the Else branch, each button is disabled while the opposite one is held. Example:
        ' Up held and Down not held gives Down disabled, Up enabled and focused.
        If Not bRegfreigabe Or Not myDevice.P40_Klappe Then
            Me.BtnHBDown.Enabled = False
            Me.BtnHBUp.Enabled = False
            Me.BtnHBDown.Enabled = Me.BtnHBDown_down
            Me.BtnHBUp.Enabled = Me.BtnHBUp_down

            If Me.BtnHBDown.Enabled And Me.BtnHBDown_down Then
                Me.ActiveControl = Me.BtnHBDown
            End If

            If Me.BtnHBUp.Enabled And Me.BtnHBUp_down Then
                Me.ActiveControl = Me.BtnHBUp
            End If

            If myDevice.P40_Klappe And ((Me.BtnHBDown.Tag = 1) Or (Me.BtnHBUp.Tag = 1)) Then
                Me.BtnHBDown.Enabled = True
                Me.BtnHBUp.Enabled = True
                Me.BtnHBDown.Enabled = Not Me.BtnHBUp_down
                Me.BtnHBUp.Enabled = Not Me.BtnHBDown_down

                If Me.BtnHBDown.Enabled And Me.BtnHBDown_down Then
                    Me.ActiveControl = Me.BtnHBDown
                End If

                If Me.BtnHBUp.Enabled And Me.BtnHBUp_down Then
                    Me.ActiveControl = Me.BtnHBUp
                End If
            End If
        Else
            Me.BtnHBDown.Enabled = Not Me.BtnHBUp_down
            Me.BtnHBUp.Enabled = Not Me.BtnHBDown_down

            If Me.BtnHBDown.Enabled And Me.BtnHBDown_down Then
                Me.ActiveControl = Me.BtnHBDown
            End If

            If Me.BtnHBUp.Enabled And Me.BtnHBUp_down Then
                Me.ActiveControl = Me.BtnHBUp
            End If
        End If
    End Sub

    ''' <summary>
    ''' Packs the simulation inputs into one byte, one bit per checked box: Reset &amp;H1, Start
    ''' &amp;H2, Ventilation &amp;H4, Purge &amp;H8, Start2 &amp;H10, Menox &amp;H20, bus open
    ''' &amp;H40, bus close &amp;H80. Example: Start and Reset checked give &amp;H3. Checked state
    ''' is read even when a box is hidden.
    ''' </summary>
    Private Sub getSimuInputs(ByRef aByte As Byte)
        ' The ByRef byte is cleared first so no bits from the caller's earlier value carry over.
        aByte = 0
        If Me.ChckBxStartHB.Checked Then
            aByte = aByte Or &H2
        End If
        If Me.ChckBxVentilationHB.Checked Then
            aByte = aByte Or &H4
        End If
        If Me.ChckBxResetHB.Checked Then
            aByte = aByte Or &H1
        End If
        If Me.ChckBxPurgeHB.Checked Then   'BCU500
            aByte = aByte Or &H8
        End If
        If Me.ChckBxStart2HB.Checked Then   'BCU580
            aByte = aByte Or &H10
        End If
        If Me.ChckBxMenoxHB.Checked Then   'BCU565
            aByte = aByte Or &H20
        End If
        If Me.ChckBxBusOpenHB.Checked Then   'BCU560
            aByte = aByte Or &H40
        End If
        If Me.ChckBxBusCloseHB.Checked Then   'BCU560
            aByte = aByte Or &H80
        End If
    End Sub
End Class
