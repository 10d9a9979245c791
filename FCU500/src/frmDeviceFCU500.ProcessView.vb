' Shows and drives the device's process view on this form. It clears the process-value fields and
' redraws every LED marker in white, and it starts or stops polling of device data when the tab
' changes. It also enables and shows the manual-operation (HB) controls according to the selected
' mode and step, and packs the simulation checkboxes into one input byte. ResetProcessvalues runs
' before the data request when the process tab is chosen, and TimerProzesswerte then collects the
' reply. iFW >= 3 gates the three extra bus markers and bus checkboxes in the drawing, the
' visibility logic and the byte packing alike.
Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

#Region "Deklarationen"
    'Associated device


#End Region

    ''' <summary>
    ''' Clears the text fields and sets both code boxes to the FCodeToerror(0) text. It then copies
    ''' PictureBox1 into a new bitmap, paints every LED position white and shows the result in
    ''' PictureBox2. While the form is minimized no bitmap is built and PictureBox2 keeps its
    ''' previous image.
    ''' </summary>
    Private Sub ResetProcessvalues()
        RTBxAnzeige.Text = ""
        RTBxTemp.Text = ""
        TxtBxWCode.Text = FCodeToerror(0)
        TxtBxFCode.Text = FCodeToerror(0)
        TxtBxGeraeteStatus.Text = ""
        TxtBxBetriebsStatus.Text = ""
        TxtBxRestlaufzeit.Text = ""

        ' These 16-pixel sizes match the literal 16 used by the other markers.
        Dim xSize As Integer = 16
        Dim ySize As Integer = 16
        ' Left unassigned on purpose, because Image.GetBounds fills it through its ByRef
        ' parameter.
        Dim gUnit As GraphicsUnit

        If Me.WindowState <> FormWindowState.Minimized Then
            'The LEDs should be redrawn if the canvas is redrawn.
            Dim rect As Rectangle = Rectangle.Ceiling(PictureBox1.Image.GetBounds(gUnit))
            Dim bit As New Bitmap(PictureBox1.Width, PictureBox1.Height)
            PictureBox1.DrawToBitmap(bit, rect)
            Dim g As Graphics = Graphics.FromImage(bit)
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangStart"), GetTopPos("K1Data.EingangStart"), 16, 16) 'HB14
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangVentilieren"), GetTopPos("K1Data.EingangVentilieren"), 16, 16)

            ' The +28 offset draws a second column of markers right of the named input, at the
            ' same height.
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangStart") + 28, GetTopPos("K1Data.EingangStart"), xSize, ySize) 'GBC 11
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangVentilieren") + 28, GetTopPos("K1Data.EingangVentilieren"), xSize, ySize) 'GBC 10
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangReset") + 28, GetTopPos("K1Data.EingangReset"), xSize, ySize) 'GBC 12
            ' With iFW at least 3, three extra markers are drawn 22 and 43 pixels below the reset
            ' row and level with the flame-signal row. This matches the bus checkboxes that only
            ' exist for those versions.
            If iFW >= 3 Then
                g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangStart") + 28, GetTopPos("K1Data.EingangReset") + 22, xSize, ySize) 'GBC 7 Bus geschlossen
                g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangStart") + 28, GetTopPos("K1Data.EingangReset") + 43, xSize, ySize) 'GBC 8 Bus geöffnet
                g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangStart") + 28, GetTopPos("K1Data.EingangRMFlammensignal"), xSize, ySize) 'GBC 9 Bus SLN
            End If

            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangReset"), GetTopPos("K1Data.EingangReset"), 16, 16) 'Geräte Reset
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangNothalt"), GetTopPos("K1Data.EingangNothalt"), 16, 16) 'Not-Aus
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangGasMin"), GetTopPos("K1Data.EingangGasMin"), 16, 16) '"Gasdruck min."
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangGasMax"), GetTopPos("K1Data.EingangGasMax"), 16, 16) '"Gasdruck max."
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangLuftMin"), GetTopPos("K1Data.EingangLuftMin"), 16, 16) '"Lufdruckwächter"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangPurge"), GetTopPos("K1Data.EingangPurge"), 16, 16) '"Purge"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangRMFlammensignal"), GetTopPos("K1Data.EingangRMFlammensignal"), 16, 16)  '"BE RM-Flammensignal"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangBetriebsbereit"), GetTopPos("K1Data.EingangBetriebsbereit"), 16, 16) '"BE RM-Betriebsbereit"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangRMGeblaese"), GetTopPos("K1Data.EingangRMGeblaese"), 16, 16)
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangRMKlappe"), GetTopPos("K1Data.EingangRMKlappe"), 16, 16)
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangTC"), GetTopPos("K1Data.EingangTC"), 16, 16) '"BE TC"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangKlemme51"), GetTopPos("K1Data.EingangKlemme51"), 16, 16) '"K51" 
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangKlemme65"), GetTopPos("K1Data.EingangKlemme65"), 16, 16) '"K65"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangKlemme66"), GetTopPos("K1Data.EingangKlemme66"), 16, 16) '"K66"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangKlemme68"), GetTopPos("K1Data.EingangKlemme68"), 16, 16) '"K68"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangSTB"), GetTopPos("K1Data.EingangSTB"), 16, 16) '"Sicherheitsthermostat"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.EingangSTW"), GetTopPos("K1Data.EingangSTW"), 16, 16) '"Sicherheitstemperaturwächter"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangBetrieb"), GetTopPos("K1Data.AusgangBetrieb"), 16, 16)
            ' This marker is drawn at 14.5 pixels instead of 16, so it covers a slightly smaller
            ' circle than its neighbours.
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangStoerung"), GetTopPos("K1Data.AusgangStoerung"), 14.5F, 14.5F)
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangPurge"), GetTopPos("K1Data.AusgangPurge"), 16, 16) '"PURGE"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangSicherheitskette"), GetTopPos("K1Data.AusgangSicherheitskette"), 16, 16)
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangHTBetrieb"), GetTopPos("K1Data.AusgangHTBetrieb"), 16, 16) '"HT Betrieb/Heizwirkung ein"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangLDS"), GetTopPos("K1Data.AusgangLDS"), 16, 16) '"Lufteinderdüsung ein"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangV1"), GetTopPos("K1Data.AusgangV1"), 16, 16)
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangV2"), GetTopPos("K1Data.AusgangV2"), 16, 16) '"BV1 (Verbraucher 1)"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangV3"), GetTopPos("K1Data.AusgangV3"), 16, 16) '"BV2 (Verbraucher 2)"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangReglerfreigabe"), GetTopPos("K1Data.AusgangReglerfreigabe"), 16, 16) '"R1 (Reglerfreigabe)"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangKlappeAuf"), GetTopPos("K1Data.AusgangKlappeAuf"), 16, 16) '"Klappe auf"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangKlappeZu"), GetTopPos("K1Data.AusgangKlappeZu"), 16, 16) '"Klappe zu"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangKlappeZuend"), GetTopPos("K1Data.AusgangKlappeZuend"), 16, 16) '"KZE"
            g.FillEllipse(Brushes.White, GetLeftPos("K1Data.AusgangGeblaese"), GetTopPos("K1Data.AusgangGeblaese"), 16, 16) '"Gebläse EIN"

            ' The Graphics is released before the bitmap is handed to PictureBox2.
            g.Dispose()
            Dim oldImage As Image = PictureBox2.Image
            PictureBox2.Image = bit
            ' The replaced image is disposed only when it is not also PictureBox1's image, so the
            ' source picture stays usable for the next redraw.
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox1.Image Then oldImage.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' A change of P72 re-runs the dependency checks for P10, P12, P13, P15 and P35, in that order,
    ''' each given the P72 combo box and its name.
    ''' </summary>
    Private Sub P72_changed()


        check_P10(CbbxP72, "P72")
        check_P12(CbbxP72, "P72")
        check_P13(CbbxP72, "P72")
        check_P15(CbbxP72, "P72")
        check_P35(CbbxP72, "P72")




    End Sub

    Private Sub CbbxP72_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbbxP72.SelectedIndexChanged
        P72_changed()
    End Sub


    Private Sub TC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TC.SelectedIndexChanged
        Dim IndexArray(1) As Byte
        Dim reply As Integer

        ' While the device is offline, switching tabs changes nothing, not even the timers.
        If myDevice.Identification.BeOnline = False Then Exit Sub

        ' Index 0 is the process tab, and index 1 forwards to the parameter-tab handler. Index 2
        ' may start reading before forwarding to the statistics handler.
        reply = TC.SelectedIndex
        If reply = 0 Then
            'Process values
            ResetProcessvalues()
            Disable_enable_buttons()

            'K3 abfragen
            IndexArray = New Byte() {3, myDevice.GetK1RequestSubIndex()}
            ' DataValid is cleared before the request, so the polling timer does not treat old K1
            ' data as the reply.
            myDevice.K1Data.DataValid = False
            myDevice.myDataInterface.DataExchangeRequest(myDevice, 1, IndexArray)

            'Start timer to retrieve Data
            TimerProzesswerte.Enabled = True
            'Start timer for response timeout
            iCountTimeout = 0
        Else
            ' Leaving the process tab stops polling and resets the timeout count, so a later
            ' return starts counting from zero.
            TimerProzesswerte.Enabled = False
            iCountTimeout = 0
            Disable_enable_buttons()
            If TC.SelectedIndex = 1 Then
                TCParameter_SelectedIndexChanged(Me, e)
            End If
            If TC.SelectedIndex = 2 Then
                ' The stream counter starts with 13 only when neither entry 3 nor entry 8 of
                ' aDataRead has been read yet. TCStat is then locked until the reading is done.
                If (aDataRead(3) = False And aDataRead(8) = False) Then
                    myDevice.StartStreamCounter(13)
                    DataRW(9) = True
                    TCStat.Enabled = False
                End If

                ' If entry 3 or 4 is still unread, TimerK5 takes over; otherwise the statistics
                ' handler runs at once.
                If aDataRead(3) = False Or aDataRead(4) = False Then
                    TimerK5.Enabled = True
                Else
                    TCStat_SelectedIndexChanged(Me, e)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Sets the enabled and visible state of the HB controls from CbBxHBModus, CbBxHBStep, iFW,
    ''' bRegfreigabe, myDevice.P40_Klappe and the held state of the up and down buttons. It is meant
    ''' to be called again whenever any of these change.
    ''' </summary>
    Private Sub VisuHBStatus()
        ' Index 0 or below, including -1 for no selection, counts as HB off, and only the activate
        ' button can be enabled.
        If CbBxHBModus.SelectedIndex <= 0 Then
            'HB not activated
            GrpBxHB.Enabled = True
            BtnDeactivateHB.Enabled = False
            ' Activation is offered only when the device's InterfaceTyp is 2.
            BtnActivateHB.Enabled = (myDevice.InterfaceTyp = 2)
            BtnDeactivateHB.Visible = False
            BtnHBOK.Visible = False
            BtnHBBack.Visible = False
            BtnHBReset.Visible = False
            BtnHBUp.Visible = False
            BtnHBDown.Visible = False
            GrpBxHBModeSoll.Visible = False
        Else
            ' Modes 1 and 2 lock the whole group, and modes 3 and up unlock it with every step
            ' button visible.
            If CbBxHBModus.SelectedIndex <= 2 Then
                'Only reset or stop possible! Because corresponding start-inputs are not activated
                GrpBxHB.Enabled = False
                BtnDeactivateHB.Enabled = False
                BtnActivateHB.Enabled = False
            Else
                GrpBxHB.Enabled = True
                BtnDeactivateHB.Enabled = True
                BtnActivateHB.Enabled = False

                GrpBxHBModeSoll.Visible = True
                BtnDeactivateHB.Visible = True
                BtnHBOK.Visible = True
                BtnHBBack.Visible = True
                BtnHBReset.Visible = True
                BtnHBUp.Visible = True
                BtnHBDown.Visible = True
            End If
        End If

        ' OK, Back and Reset follow the deactivate button, so they are usable exactly when an
        ' active mode of 3 or higher is chosen.
        BtnHBOK.Enabled = BtnDeactivateHB.Enabled
        BtnHBBack.Enabled = BtnDeactivateHB.Enabled
        BtnHBReset.Enabled = BtnDeactivateHB.Enabled
        If BtnDeactivateHB.Enabled = True Then
            ' The target-mode group can be changed only while no step is selected, that is, step
            ' index 0 or below.
            GrpBxHBModeSoll.Enabled = (CbBxHBStep.SelectedIndex <= 0)
        Else
            GrpBxHBModeSoll.Enabled = False
        End If

        If GrpBxHBModeSoll.Enabled = True Then
            ' Without P40_Klappe the flap-adjust option is disabled, and a checked flap-adjust is
            ' moved to RBtnAnlaufAnsteuern so that no disabled choice stays selected.
            GrpBxHBModeSoll.Controls("RBtnKlappeJustieren").Enabled = myDevice.P40_Klappe
            If GrpBxHBModeSoll.Controls("RBtnKlappeJustieren").Enabled = False Then
                If RBtnKlappeJustieren.Checked = True Then
                    RBtnAnlaufAnsteuern.Checked = True
                End If
            End If
        End If

        ' The simulation checkboxes appear only in mode 3 or 4 at step 4, for example mode 4 with
        ' step 4 shows them and mode 4 with step 5 hides them.
        ChkBxHBStart.Visible = (CbBxHBModus.SelectedIndex = 3 Or CbBxHBModus.SelectedIndex = 4) And ((CbBxHBStep.SelectedIndex = 4))
        ChkBxHBVentilation.Visible = (CbBxHBModus.SelectedIndex = 3 Or CbBxHBModus.SelectedIndex = 4) And (CbBxHBStep.SelectedIndex = 4)
        ChkBxHBReset.Visible = (CbBxHBModus.SelectedIndex = 3 Or CbBxHBModus.SelectedIndex = 4) And (CbBxHBStep.SelectedIndex = 4)
        If iFW >= 3 Then
            ChkBxBusOpen.Visible = (CbBxHBModus.SelectedIndex = 3 Or CbBxHBModus.SelectedIndex = 4) And (CbBxHBStep.SelectedIndex = 4)
            ChkBxBusClose.Visible = (CbBxHBModus.SelectedIndex = 3 Or CbBxHBModus.SelectedIndex = 4) And (CbBxHBStep.SelectedIndex = 4)
            ChkBxBusSPS.Visible = (CbBxHBModus.SelectedIndex = 3 Or CbBxHBModus.SelectedIndex = 4) And (CbBxHBStep.SelectedIndex = 4)
        End If

        ' The flap list shows for steps 10 to 23 in mode 3 or 4. It is editable only at step 10
        ' while the target group is locked and BtnHBBack.Tag is 0.
        CbBxKlappeJust.Visible = (CbBxHBStep.SelectedIndex >= 10 And CbBxHBStep.SelectedIndex <= 23) And (CbBxHBModus.SelectedIndex = 3 Or CbBxHBModus.SelectedIndex = 4)
        CbBxKlappeJust.Enabled = CbBxHBStep.SelectedIndex = 10 And GrpBxHBModeSoll.Enabled = False And BtnHBBack.Tag = 0 'erster Schritt

        ' Without bRegfreigabe or P40_Klappe, each up or down button stays enabled only while it
        ' is held. The two False assignments are overwritten at once by the held state.
        If bRegfreigabe = False Or myDevice.P40_Klappe = False Then
            BtnHBDown.Enabled = False
            BtnHBUp.Enabled = False
            BtnHBDown.Enabled = BtnHBDown_down
            BtnHBUp.Enabled = BtnHBUp_down
            If BtnHBDown.Enabled = True And BtnHBDown_down = True Then
                'Brenner fährt zu, button "down" gedrückt
                Me.ActiveControl = BtnHBDown
            End If
            If BtnHBUp.Enabled = True And BtnHBUp_down = True Then
                'Brenner fährt auf, button "up" gedrückt
                Me.ActiveControl = BtnHBUp
            End If
            ' With P40_Klappe set and either button Tag equal to 1, both buttons become mutually
            ' exclusive, as in the branch below.
            If myDevice.P40_Klappe = True And (BtnHBDown.Tag = 1 Or BtnHBUp.Tag = 1) Then
                BtnHBDown.Enabled = True
                BtnHBUp.Enabled = True
                BtnHBDown.Enabled = Not BtnHBUp_down
                BtnHBUp.Enabled = Not BtnHBDown_down
                If BtnHBDown.Enabled = True And BtnHBDown_down = True Then
                    'Brenner fährt zu, button "down" gedrückt
                    Me.ActiveControl = BtnHBDown
                End If
                If BtnHBUp.Enabled = True And BtnHBUp_down = True Then
                    'Brenner fährt auf, button "up" gedrückt
                    Me.ActiveControl = BtnHBUp
                End If
            End If

        Else
            ' Each button is enabled unless the other is held. For example, holding Up disables
            ' Down, keeps Up enabled and gives it focus.
            BtnHBDown.Enabled = Not BtnHBUp_down
            BtnHBUp.Enabled = Not BtnHBDown_down
            If BtnHBDown.Enabled = True And BtnHBDown_down = True Then
                'Brenner fährt zu, button "down" gedrückt
                Me.ActiveControl = BtnHBDown
            End If
            If BtnHBUp.Enabled = True And BtnHBUp_down = True Then
                'Brenner fährt auf, button "up" gedrückt
                Me.ActiveControl = BtnHBUp
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the simulated input byte from the checkboxes: Start is 1, Ventilation 2, Reset 4, and
    ''' for iFW of 3 or more SPS is 8, Open 64 and Close 128. For example, Start and Reset checked
    ''' give 1 Or 4 = 5. Bits 16 and 32 are never set here.
    ''' </summary>
    Private Sub getSimuInputs(ByRef aByte As Byte)
        aByte = 0
        If ChkBxHBStart.Checked = True Then aByte = aByte Or 1
        If ChkBxHBVentilation.Checked = True Then aByte = aByte Or 2
        If ChkBxHBReset.Checked = True Then aByte = aByte Or 4
        If iFW >= 3 Then
            If ChkBxBusSPS.Checked = True Then aByte = aByte Or 8
            If ChkBxBusOpen.Checked = True Then aByte = aByte Or 64
            If ChkBxBusClose.Checked = True Then aByte = aByte Or 128
        End If
    End Sub

End Class
