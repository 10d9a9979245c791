' Drives a device form's service-mode controls. Buttons start and stop a heartbeat session, step a
' flap through numbered commands, show stored diagnostic history, and adapt parameter controls to
' the device variant named in the form title. Each heartbeat command goes out through
' myDevice.myDataInterface.ServiceK8EnhancedRequest with the same leading arguments and the
' rolling HBCounter, which IncHBCnt advances at the start of every sending handler. Several pieces
' of state are shared between handlers. GrpBxHBModeSoll.Enabled serves as the set-point-active
' flag. The Tag values on BtnHBBack, BtnHBUp and BtnHBDown record which adjustment sub-mode is
' running. BtnHBUp_down and BtnHBDown_down latch whether the next click starts or stops a motion.
' BtnActivateHB_Click must run before BtnHBOK_Click can take its set-point branch, and
' BtnDeactivateHB_Click undoes that state.
Imports TalriZo
Imports TalriZo.Types

Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage

#Region "Service Kamin 8, Enhanced Service request (CP4105)"

    ''' <summary>
    ''' Starts a session in a fixed order: the monitoring mode request, then heartbeat command 2,
    ''' then UI setup, then a ReadInfoNumbers_ID call carrying info number 3810 with content
    ''' &amp;H8000. Enabling GrpBxHBModeSoll here is what later lets BtnHBOK_Click send the command
    ''' for whichever option button is selected.
    ''' </summary>
    Private Sub BtnActivateHB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnActivateHB.Click
        IncHBCnt()

        ' Activate monitoring mode
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, &HAA55)

        ' Start Heartbeat
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 2, 0, 0, 0, 0, 0, 0)

        ' Handlers store some command codes (5, 6, 13) here and put it back to 0 after most other
        ' sends.
        CurrentHBCmd = 0

        ' Activate SollModus
        GrpBxHBModeSoll.Enabled = True
        ' Select AnlaufAnsteuern as default
        RBtnAnlaufAnsteuern.Checked = True

        ' Allow service mode
        myDevice.myDataInterface.ReadInfoNumbers_ID(myDevice, 50, New clsInfoNumberContent() {New clsInfoNumberContent With {.Content = &H8000, .Result = Types.e_ErrorType.OK, .InfoNumber = 3810}})

    End Sub

    ''' <summary>
    ''' Ends a session with two heartbeat commands, 3 and then 1, before leaving monitoring mode and
    ''' clearing the UI state that the OK, Back, Up and Down handlers read.
    ''' </summary>
    Private Sub BtnDeactivateHB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeactivateHB.Click
        IncHBCnt()
        ' Stop Heartbeat
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 3, 0, 0, 0, 0, 0, 0)

        ' A second counter step, so the two back-to-back requests carry different HBCounter
        ' values.
        IncHBCnt()
        ' Stop Heartbeat Ansteuerung
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 1, 0, 0, 0, 0, 0, 0)

        CurrentHBCmd = 0

        ' Deactivate monitoring mode
        myDevice.myDataInterface.RequestMode(myDevice, 0, 0, 0)

        ' Deactivate SollModus
        GrpBxHBModeSoll.Enabled = False

        ' Disable Buttons
        BtnHBBack.Tag = 0
        ' With all three Tags at 0, BtnHBBack_Click takes its default branch and no adjustment
        ' item counts as running.
        BtnHBDown.Tag = 0
        BtnHBUp.Tag = 0

        ChckBxStartHB.Checked = False
        ChckBxStart2HB.Checked = False
        ChckBxVentilationHB.Checked = False
        ChckBxBusCloseHB.Checked = False
        ChckBxBusOpenHB.Checked = False
        ChckBxMenoxHB.Checked = False
        ChckBxPurgeHB.Checked = False
        ChckBxResetHB.Checked = False

    End Sub

    ''' <summary>
    ''' Works in two stages within one click. First it sends the command for the selected option
    ''' button: 4, 9 or 13 when set-point mode is active, or only 4 when it is not. Second, if the
    ''' adjustment option is selected and the item combo box is still enabled, it locks that combo
    ''' box and sends the selected item's command. Both stages can therefore send a request in the
    ''' same click.
    ''' </summary>
    Private Sub BtnHBOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHBOK.Click
        IncHBCnt()
        ' The enabled state of the set-point group is the only indicator this handler uses to know
        ' that activation has happened.
        If GrpBxHBModeSoll.Enabled Then
            BtnHBBack.Tag = 0
            If RBtnAnlaufAnsteuern.Checked Then
                ' Klappe oeffnen aufrufen
                myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 4, 0, 0, 0, 0, 0, 0)
            ElseIf RBtnKlappeJustieren.Checked Then
                myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 9, 0, 0, 0, 0, 0, 0)
            Else
                ' HB Stored = Heartbeat beenden
                myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 13, 0, 0, 0, 0, 0, 0)
                CurrentHBCmd = 13
            End If
            ' Back becomes usable only after a set-point command was sent, giving the user a way
            ' out of the chosen sub-mode.
            BtnHBBack.Enabled = True

        Else
            ' Es muss zuerst in den Sollbetrieb gewechselt werden. Wenn der brenner z.B. bis Zu"ende ist, will er nicht in den Sollbetrieb auf "AnlaufAnsteuern"
            If RBtnAnlaufAnsteuern.Checked Then
                ' Klappe oeffnen aufrufen
                myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 4, 0, 0, 0, 0, 0, 0)
            End If
        End If

        ' CbBxKlappeJust being enabled means no adjustment item is running yet. It is disabled
        ' here and re-enabled only by BtnHBBack_Click when Tag is 1, so a repeated OK click skips
        ' this block.
        If RBtnKlappeJustieren.Checked And CbBxKlappeJust.Enabled Then
            BtnHBBack.Tag = 1
            CbBxKlappeJust.Enabled = False

            ' KlappeSollModus war OK und kann deaktiviert werden
            BtnHBDown.Tag = 0
            BtnHBUp.Tag = 0
            ' Falls back to the first item when nothing is selected, so index -1 never reaches the
            ' Select Case below.
            If CbBxKlappeJust.SelectedIndex < 0 Then
                CbBxKlappeJust.SelectedIndex = 0
            End If

            ' Item index maps to command code as 0 to 10, 1 to 12, 2 to 11 and 3 to 9. For
            ' example, choosing the third entry (index 2) sends 11.
            Select Case CbBxKlappeJust.SelectedIndex
                Case 0
                    ' Klappe bis Zuende Zu
                    myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 10, 0, 0, 0, 0, 0, 0)
                Case 1
                    ' Klappe bis Anschlag links drehen
                    myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 12, 0, 0, 0, 0, 0, 0)
                Case 2
                    ' Klappe bis Anschlag rechts drehen
                    myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 11, 0, 0, 0, 0, 0, 0)
                ' Only this item sets the up and down Tags to 1; the other items leave them at 0,
                ' as set just above.
                Case 3
                    ' SollKlappe Routine starten
                    BtnHBDown.Tag = 1
                    BtnHBUp.Tag = 1
                    myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 9, 0, 0, 0, 0, 0, 0)
            End Select

        End If
        ' Whichever branch ran, CurrentHBCmd is 0 when this handler returns.
        CurrentHBCmd = 0
    End Sub

    ''' <summary>
    ''' Sends command 8 or 3, then steps back one level, clears both motion latches and disables Up
    ''' and Down.
    ''' </summary>
    Private Sub BtnHBBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHBBack.Click
        IncHBCnt()
        ' Example: with the adjustment option selected, Tag set to 1 by BtnHBOK_Click and the
        ' set-point group disabled, command 8 is sent. Any other combination sends 3.
        If RBtnKlappeJustieren.Checked And BtnHBBack.Tag = 1 And GrpBxHBModeSoll.Enabled = False Then
            ' Klappe Idle
            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 8, 0, 0, 0, 0, 0, 0)
        Else
            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 3, 0, 0, 0, 0, 0, 0)
        End If
        CurrentHBCmd = 0

        ' Tag 1 steps back only out of the running adjustment item and returns control to the item
        ' combo box. Tag 0 leaves the sub-mode, re-enabling the set-point options and disabling
        ' Back itself.
        If BtnHBBack.Tag = 1 Then
            BtnHBBack.Tag = 0
            CbBxKlappeJust.Enabled = True
        Else
            GrpBxHBModeSoll.Enabled = True
            BtnHBBack.Enabled = False
        End If

        BtnHBUp.Tag = 0
        BtnHBDown.Tag = 0

        ' Clearing the latches makes the next Up or Down click start a motion instead of sending a
        ' stop.
        BtnHBDown_down = False
        BtnHBUp_down = False

        BtnHBDown.Enabled = False
        BtnHBUp.Enabled = False
    End Sub

    ''' <summary>
    ''' Each click alternates between the motion command 5 and the stop command 8, based on
    ''' BtnHBUp_down. The latch flips at the end of every non-simulated click, even when the
    ''' conditions below send nothing.
    ''' </summary>
    Private Sub BtnHBUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHBUp.Click
        ' Dient zum ON / OFF-Schalten
        IncHBCnt()
        ' With the simulate-inputs option selected, the click only advances the counter: no
        ' command is sent and the latch does not flip.
        If RBtnEingaengeSimulieren.Checked Then

        Else
            If RBtnAnlaufAnsteuern.Checked Then
                'Klappe kann nur hochgesteuert werden, wenn Klappe Freigabe
                If bRegfreigabeButtons And myDevice.P40_Klappe Then
                    If BtnHBUp_down Then
                        ' Stopp past
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 8, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 0
                    Else
                        ' Klappe auf fahren ( to end) (Stopp by sw)
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 5, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 5
                    End If
                End If
            End If

            ' For KA3 and KA4 only ----------------------------------------------------------------
            If RBtnKlappeJustieren.Checked Then
                ' Klappe nur bewegen, wenn Akt.Sollklappe = Hand und Wendelstufen
                If CbBxKlappeJust.SelectedIndex = 3 Then
                    ' SollKlappe Routine stoppen
                    '****************************
                    If BtnHBUp_down Then
                        ' Stopp past
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 8, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 0
                    Else
                        ' Klappe auf fahren ( to end) (Stopp by sw)
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 5, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 5
                    End If
                End If

                ' Only for the first adjustment item while CbBxHBStep is at index 20, and only
                ' when the latch is set. It sends stop 8 and then restarts with command 10 on a
                ' fresh counter value. With the latch clear this block sends nothing.
                If CbBxKlappeJust.SelectedIndex = 0 Then
                    ' Klappe bis Zuende Zu
                    '*********************

                    If CbBxHBStep.SelectedIndex = 20 Then
                        If BtnHBUp_down Then
                            ' Stopp past
                            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 8, 0, 0, 0, 0, 0, 0)
                            CurrentHBCmd = 0
                            ' Zu Ende Zu nach Stopp dann wieder starten
                            IncHBCnt()
                            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 10, 0, 0, 0, 0, 0, 0)
                            CurrentHBCmd = 0
                        End If
                    End If
                End If
            End If

            ' Flipping after all branches makes the next click send the opposite command.
            ' ChkBxUpDown displays the latch state.
            BtnHBUp_down = Not BtnHBUp_down
            ChkBxUpDown.Checked = BtnHBUp_down
        End If
    End Sub

    ''' <summary>
    ''' Mirrors BtnHBUp_Click with command 6 as the motion command and 8 as the stop. Its restart
    ''' case uses adjustment item 2 with CbBxHBStep at index 21 or 22 and restarts with command 11.
    ''' </summary>
    Private Sub BtnHBDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHBDown.Click
        IncHBCnt()
        If RBtnEingaengeSimulieren.Checked Then

        Else
            If RBtnAnlaufAnsteuern.Checked Then
                'Klappe kann nur runtergesteuert werden, wenn Klappe Freigabe
                If bRegfreigabeButtons And myDevice.P40_Klappe Then
                    If BtnHBDown_down Then
                        ' Stopp past
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 8, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 0
                    Else
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 6, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 6
                    End If
                End If
            End If

            ' KA3 and KA4 only -------------------------------------------------------------------------
            If RBtnKlappeJustieren.Checked Then
                ' Klappe nur bewegen, wenn Akt.Sollklappe = Hand und Wendelstufen
                If CbBxKlappeJust.SelectedIndex = 3 Then
                    ' SollKlappe Routine stoppen
                    If BtnHBDown_down Then
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 8, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 0
                    Else
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 6, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 6
                    End If
                End If

                ' Example: item index 2, step index 22 and latch set send 8, then command 11 under
                ' a new counter value. With step index 20 nothing is sent here.
                If CbBxKlappeJust.SelectedIndex = 2 Then
                    ' Klappe bis Anschlag rechts Drehen
                    '**************************************

                    If CbBxHBStep.SelectedIndex = 21 Or CbBxHBStep.SelectedIndex = 22 Then
                        If BtnHBDown_down Then
                            ' Stopp past
                            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 8, 0, 0, 0, 0, 0, 0)
                            CurrentHBCmd = 0
                            ' Klappe bis Anschlag rechts Drehen nach Stopp dann wieder starten
                            IncHBCnt()
                            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 11, 0, 0, 0, 0, 0, 0)
                            CurrentHBCmd = 0
                        End If
                    End If
                End If
            End If

            ' Button umschalten
            BtnHBDown_down = Not BtnHBDown_down
            ' ChkBxDownDown shows the down latch after the flip, the same way ChkBxUpDown does for
            ' Up.
            ChkBxDownDown.Checked = BtnHBDown_down
        End If
    End Sub

    ''' <summary>
    ''' Sends command 14 whatever the option buttons, Tags or set-point state are.
    ''' </summary>
    Private Sub BtnHBReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHBReset.Click
        IncHBCnt()
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 14, 0, 0, 0, 0, 0, 0)
        CurrentHBCmd = 0
    End Sub

    ''' <summary>
    ''' This helper and the two below advance the counter even when the first option is not selected
    ''' and nothing is sent. They send 5, 6 or 8 respectively, and none of them touches CurrentHBCmd
    ''' or the motion latches.
    ''' </summary>
    Private Sub SendKlappeAuf()
        IncHBCnt()
        If RBtnAnlaufAnsteuern.Checked Then
            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 5, 0, 0, 0, 0, 0, 0)
        End If
    End Sub

    Private Sub SendKlappeZu()
        IncHBCnt()
        If RBtnAnlaufAnsteuern.Checked Then
            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 6, 0, 0, 0, 0, 0, 0)
        End If
    End Sub

    Private Sub SendKlappeAnhalten()
        IncHBCnt()
        If RBtnAnlaufAnsteuern.Checked Then
            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, &H5, 1, HBMasterAdr, HBCounter, 8, 0, 0, 0, 0, 0, 0)
        End If
    End Sub

    ' --- HBUP ---
    Private Sub BtnHBUp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnHBUp.KeyDown

    End Sub
    Private Sub BtnHBUp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnHBUp.MouseDown

    End Sub
    Private Sub BtnHBUp_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnHBUp.KeyUp

    End Sub
    Private Sub BtnHBUp_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnHBUp.MouseUp

    End Sub

    ' --- HBDOWN ---
    Private Sub BtnHBDown_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnHBDown.KeyDown

    End Sub
    Private Sub BtnHBDown_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnHBDown.KeyUp

    End Sub
    Private Sub BtnHBDown_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnHBDown.MouseDown

    End Sub
    Private Sub BtnHBDown_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnHBDown.MouseUp

    End Sub

#End Region

    ''' <summary>
    ''' validate_Paras runs first and ends the check on failure. By the time check_paras runs, res
    ''' is True, so check_paras alone selects which message appears.
    ''' </summary>
    Private Sub BtnValidateParas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnValidateParas.Click
        ' Validate Check-Box-ParametaerList
        Dim res As Boolean = True
        res = validate_Paras()
        If res = False Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If

        ' Validate Parameter (for special cases)
        If check_paras() And res Then
            MessageBox.Show("Parameter OK!")
        Else
            MessageBox.Show("Parameter not OK!")
        End If
    End Sub

    ''' <summary>
    ''' Keeps HBCounter within 0 to 255 by wrapping from 255 back to 0; for example 254 becomes 255,
    ''' and 255 becomes 0.
    ''' </summary>
    Private Sub IncHBCnt()
        If HBCounter < 255 Then
            HBCounter = HBCounter + 1
        Else
            HBCounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the diagnostic group according to checked. When checked is False it only
    ''' hides the group. Otherwise it clears every field first, so an invalid history entry leaves
    ''' the fields empty rather than showing the previous entry.
    ''' </summary>
    Private Sub ShowDiag(ByVal ndx As UInt16, ByVal checked As Boolean)
        GrpBxDiagHist.Visible = checked

        If Not checked Then
            Exit Sub
        End If

        LstBxErrorInputs1.Items.Clear()
        LstBxErrorInputs2.Items.Clear()
        TxtBxDiagErrorcode1.Text = ""
        TxtBxDiagErrorcode2.Text = ""
        TxtBxDiagStep.Text = ""

        LstBxErrorInputs1.ScrollAlwaysVisible = False
        LstBxErrorInputs2.ScrollAlwaysVisible = False

        If myDevice.K9_Hist_Stream(ndx).valid Then
            Dim u As UInt16
            Dim hex As String

            TxtBxDiagErrorcode1.Text = myDevice.K9_Hist_Stream(ndx).ECode_s.ToString

            u = myDevice.K9_Hist_Stream(ndx).ECode_L
            ' Splits ECode_L into its high and low bytes. For example, 4660 shows as "M: 18 FC:
            ' 52", because 4660 \ 256 = 18 and 4660 Mod 256 = 52.
            TxtBxDiagErrorcode2.Text = "M: " & (u \ 256).ToString & " FC: " & (u Mod 256).ToString

            TxtBxDiagStep.Text = myDevice.K9_Hist_Stream(ndx).uStep.ToString

            u = 0
            Do
                ' Checks each of the 32 bit positions of uError. For a set bit, the caption comes
                ' from CbBxInputCaptions at the same index, so that list needs an item for every
                ' bit position that can be set. Example: bit 3 set in uError, clear in Input and
                ' set in Diag adds "<caption 3> OFF" to LstBxErrorInputs1.
                If (myDevice.K9_Hist_Stream(ndx).uError And (&H1 << u)) > 0 Then
                    hex = CbBxInputCaptions.Items(u).ToString

                    If (myDevice.K9_Hist_Stream(ndx).Input And (&H1 << u)) > 0 Then
                        hex &= " ON"
                    Else
                        hex &= " OFF"
                    End If

                    ' Diag = enable Activation = disable
                    If (myDevice.K9_Hist_Stream(ndx).Diag And (&H1 << u)) > 0 Then
                        LstBxErrorInputs1.Items.Add(hex)
                    Else
                        LstBxErrorInputs2.Items.Add(hex)
                    End If
                End If

                u += 1
            Loop Until u > 31

            ' Scroll bars are forced on only when a list holds more than two entries.
            If LstBxErrorInputs2.Items.Count > 2 Then
                LstBxErrorInputs2.ScrollAlwaysVisible = True
            End If
            If LstBxErrorInputs1.Items.Count > 2 Then
                LstBxErrorInputs1.ScrollAlwaysVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each BtnDiagN shows history entry N - 1, so the ten buttons cover entries 0 through 9, then
    ''' moves focus to the matching TxtBxErrorN.
    ''' </summary>
    Private Sub BtnDiag1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag1.Click
        ShowDiag(0, True)
        TxtBxError1.Select()
    End Sub

    Private Sub BtnDiag2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag2.Click
        ShowDiag(1, True)
        TxtBxError2.Select()
    End Sub

    Private Sub BtnDiag3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag3.Click
        ShowDiag(2, True)
        TxtBxError3.Select()
    End Sub

    Private Sub BtnDiag4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag4.Click
        ShowDiag(3, True)
        TxtBxError4.Select()
    End Sub

    Private Sub BtnDiag5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag5.Click
        ShowDiag(4, True)
        TxtBxError5.Select()
    End Sub

    Private Sub BtnDiag6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag6.Click
        ShowDiag(5, True)
        TxtBxError6.Select()
    End Sub

    Private Sub BtnDiag7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag7.Click
        ShowDiag(6, True)
        TxtBxError7.Select()
    End Sub

    Private Sub BtnDiag8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag8.Click
        ShowDiag(7, True)
        TxtBxError8.Select()
    End Sub

    Private Sub BtnDiag9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag9.Click
        ShowDiag(8, True)
        TxtBxError9.Select()
    End Sub

    Private Sub BtnDiag10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag10.Click
        ShowDiag(9, True)
        TxtBxError10.Select()
    End Sub
    ''' <summary>
    ''' Runs three independent checks on substrings of the form title. The first variant hides five
    ''' parameter rows, the limits tab, the P28 and P3x groups and the P64 row, and moves the P4x
    ''' group. The second hides only the five rows, and the third only the tab, the groups and P64.
    ''' None of these blocks sets Visible back to True. After that, the power-module counter items
    ''' are shown or hidden according to the hardware parameter string.
    ''' </summary>
    Private Sub DisplayVariantParameters()
        If Me.Text.Contains("(BCU560") Then
            ' Luftzahl
            Lbl79.Visible = False
            CbbxP79.Visible = False
            LblP79.Visible = False

            ' Vorspülzeit
            Lbl02.Visible = False
            TxtBxP02.Visible = False
            LblP02.Visible = False

            ' Steinsicherung
            Lbl08.Visible = False
            CbBxP08.Visible = False
            LblP08.Visible = False

            ' Wendel in Bewegung
            Lbl96.Visible = False
            cbbxP96.Visible = False
            LblP96.Visible = False

            ' Tmin für Wendel Aufmach Signal
            Lbl97.Visible = False
            TxtBxP97.Visible = False
            LblP97.Visible = False

            ' IndexOf returns -1 once the page is gone, so a repeated call skips the removal.
            If TCParameter.TabPages.IndexOf(TbPgLimits) > -1 Then
                TCParameter.TabPages.Remove(TCParameter.TabPages(TCParameter.TabPages.IndexOf(TbPgLimits)))
            End If

            GrpBxP28.Visible = False
            GrpBxP3x.Visible = False

            ' Puts the P4x group at (3, 6) in its container after P28 and P3x are hidden.
            GrpBxP4x.Location = New Point(3, 6)

            Lbl64.Visible = False
            CbBxP64.Visible = False
            LblP64.Visible = False
        End If

        If Me.Text.Contains("(BCU565") Then
            ' Luftzahl
            Lbl79.Visible = False
            CbbxP79.Visible = False
            LblP79.Visible = False

            ' Vorspülzeit
            Lbl02.Visible = False
            TxtBxP02.Visible = False
            LblP02.Visible = False

            ' Steinsicherung
            Lbl08.Visible = False
            CbBxP08.Visible = False
            LblP08.Visible = False

            ' Wendel in Bewegung
            Lbl96.Visible = False
            cbbxP96.Visible = False
            LblP96.Visible = False

            ' Tmin für Wendel Aufmach Signal
            Lbl97.Visible = False
            TxtBxP97.Visible = False
            LblP97.Visible = False
        End If

        If Me.Text.Contains("(BCU580") Then
            If TCParameter.TabPages.IndexOf(TbPgLimits) > -1 Then
                TCParameter.TabPages.Remove(TCParameter.TabPages(TCParameter.TabPages.IndexOf(TbPgLimits)))
            End If

            GrpBxP28.Visible = False
            GrpBxP3x.Visible = False

            GrpBxP4x.Location = New Point(3, 6)

            Lbl64.Visible = False
            CbBxP64.Visible = False
            LblP64.Visible = False
        End If

        ' Items 3908, 3914, 3916 and 3918 are changed only when GetItemNdx finds them (index 0 or
        ' more). Each becomes visible when HWParasStr contains "F1" or "F2"; for example, a string
        ' containing "F2" shows them and one containing neither hides them.
        If Not IsNothing(Me.myDevice.PowerModulCounterEdit) Then
            If (Me.myDevice.PowerModulCounterEdit.GetItemNdx(3908) >= 0) Then
                Me.myDevice.PowerModulCounterEdit.VisibleItem(Me.myDevice.PowerModulCounterEdit.GetItemNdx(3908), (HWParasStr.Contains("F1") Or HWParasStr.Contains("F2")))
            End If
            If (Me.myDevice.PowerModulCounterEdit.GetItemNdx(3914) >= 0) Then
                Me.myDevice.PowerModulCounterEdit.VisibleItem(Me.myDevice.PowerModulCounterEdit.GetItemNdx(3914), (HWParasStr.Contains("F1") Or HWParasStr.Contains("F2")))
            End If
            If (Me.myDevice.PowerModulCounterEdit.GetItemNdx(3916) >= 0) Then
                Me.myDevice.PowerModulCounterEdit.VisibleItem(Me.myDevice.PowerModulCounterEdit.GetItemNdx(3916), (HWParasStr.Contains("F1") Or HWParasStr.Contains("F2")))
            End If
            If (Me.myDevice.PowerModulCounterEdit.GetItemNdx(3918) >= 0) Then
                Me.myDevice.PowerModulCounterEdit.VisibleItem(Me.myDevice.PowerModulCounterEdit.GetItemNdx(3918), (HWParasStr.Contains("F1") Or HWParasStr.Contains("F2")))
            End If
        Else
            MessageBox.Show("Me.myDevice.PowerModulCounterEdit is nothing")
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen entry's text into TxtBxP94. Index -1 gives an empty box, so SelectedItem
    ''' is never read when nothing is selected.
    ''' </summary>
    Private Sub CbbxP94_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP94.SelectedIndexChanged
        Dim strText As String
        If CbbxP94.SelectedIndex <> -1 Then
            strText = CbbxP94.SelectedItem.ToString
        Else
            strText = ""
        End If
        TxtBxP94.Text = strText
    End Sub

    Private Sub cbbxP96_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbxP96.SelectedIndexChanged
        Dim strText As String
        If cbbxP96.SelectedIndex <> -1 Then
            strText = cbbxP96.SelectedItem.ToString
        Else
            strText = ""
        End If
        TxtBxP96.Text = strText
    End Sub
    ''' <summary>
    ''' Rebuilds cbbxP78_dyn from a subset of cbbxP78's items chosen by the title variant. The first
    ''' variant gets items 0, 1 and 4. The second gets those three plus 11 through 14, which needs
    ''' at least 15 source items. The third gets 0 through 5. Positions in the dynamic list differ
    ''' from the source: in the first variant, dynamic index 2 is source item 4. A title matching
    ''' none of the checks leaves the list empty.
    ''' </summary>
    Private Sub InitP78()
        Dim I As Integer
        Me.cbbxP78_dyn.Items.Clear()
        If Me.Text.Contains("(BCU560") Then
            cbbxP78_dyn.Items.AddRange(New Object() {cbbxP78.Items(0), cbbxP78.Items(1), cbbxP78.Items(4)})
            cbbxP78_dyn.Refresh()
        End If
        If Me.Text.Contains("(BCU565") Then
            cbbxP78_dyn.Items.Add(cbbxP78.Items(0))
            cbbxP78_dyn.Items.Add(cbbxP78.Items(1))
            cbbxP78_dyn.Items.Add(cbbxP78.Items(4))
            For I = 11 To 14
                cbbxP78_dyn.Items.Add(cbbxP78.Items(I))
            Next
        End If

        If Me.Text.Contains("(BCU580") Then
            For I = 0 To 5
                cbbxP78_dyn.Items.Add(cbbxP78.Items(I))
            Next
        End If
    End Sub

    ''' <summary>
    ''' P43 is enabled only when the P39 text is exactly "0". Text such as "00" or an empty box
    ''' disables P43, its two labels follow it, and its selection is forced to index 0.
    ''' </summary>
    Private Sub TxtBxP39_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBxP39.TextChanged
        CbbxP43.Enabled = TxtBxP39.Text = "0"
        LblP43.Enabled = CbbxP43.Enabled
        Lbl43.Enabled = CbbxP43.Enabled

        If Not CbbxP43.Enabled Then
            CbbxP43.SelectedIndex = 0
        End If
    End Sub


    ''' <summary>
    ''' Applies per-variant limits to P48. The first variant rejects any index above 3, and rejects
    ''' 3 when P40 is at index 5. The second rejects any index above 2, otherwise runs CheckP16_P48,
    ''' and enables P36 when P48 or P49 is at index 1. The third rejects 3 only when P40 is at index
    ''' 5 or higher. A rejection resets P48 only if showMessageResult returns True. Setting
    ''' SelectedIndex to 0 raises this event again, and index 0 passes every check.
    ''' </summary>
    Private Sub CbBxP48_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbBxP48.SelectedIndexChanged
        If Me.Text.Contains("(BCU560") Then
            'NEUE PARAMETER
            If CbBxP48.SelectedIndex <= 3 Then
                If CbBxP48.SelectedIndex = 3 And CbbxP40.SelectedIndex = 5 Then
                    If showMessageResult("P40 = " & CbbxP40.Text, "Error: P48 = " & CbBxP48.Text & "!", "P48 will be modified to 0.") Then
                        CbBxP48.SelectedIndex = 0
                    End If
                End If
            Else
                If showMessageResult("P40 = " & CbbxP40.Text, "Error: P48 = " & CbBxP48.Text & "!", "P48 will be modified to 0.") Then
                    CbBxP48.SelectedIndex = 0
                End If
            End If


        End If

        If Me.Text.Contains("(BCU565") Then
            'NEUE PARAMETER
            If CbBxP48.SelectedIndex <= 2 Then
                CheckP16_P48()
            Else
                If showMessageResult("P40 = " & CbbxP40.Text, "Error: P48 = " & CbBxP48.Text & "!", "P48 will be modified to 0.") Then
                    CbBxP48.SelectedIndex = 0
                End If
            End If

            ' 36 is used for Atex/CSA Hardware variants (BCU56x-XXXX/XPLU) !
            TxtBxP36.Enabled = (CbBxP48.SelectedIndex = 1) Or (CbbxP49.SelectedIndex = 1)
        End If

        If Me.Text.Contains("(BCU580") Then
            'NEUE PARAMETER
            If CbbxP40.SelectedIndex < 5 Then
                ' just one brenner stage is possible -> P48 has no effect
                '-> no check needed
            Else
                If CbBxP48.SelectedIndex <> 3 Then
                    '-> no check needed
                Else
                    If showMessageResult("P40 = " & CbbxP40.Text, "Error: P48 = " & CbBxP48.Text & "!", "P48 will be modified to 0.") Then
                        CbBxP48.SelectedIndex = 0
                    End If
                End If
            End If
        End If

        ' Evaluated after the variant checks, so it sees P48's index after any reset. For example,
        ' an accepted index 3 leaves P44 editable, while a reset to 0 disables P44 and sets its
        ' text to "0".
        TxtBxP44.Enabled = (CbBxP48.SelectedIndex = 3)
        If Not TxtBxP44.Enabled Then
            TxtBxP44.Text = "0"
        End If

    End Sub
    ''' <summary>
    ''' Runs on every repaint, so the button states, PanelOnline's hidden state and SetFrmText are
    ''' reapplied each time the form is drawn.
    ''' </summary>
    Private Sub frmDeviceBCU560_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Disable_enable_buttons()
        PanelOnline.Visible = False
        SetFrmText()
    End Sub


End Class
