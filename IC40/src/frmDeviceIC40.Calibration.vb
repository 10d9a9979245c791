' Lays out two tab pages, the limits page and the process-values page, whenever they resize, and
' sends calibration, positioning and reset commands from button handlers to the device through
' myDevice.myDataInterface. Every command handler first calls RequestMode with 5. It then calls
' ServiceK8EnhancedRequest with the same leading arguments and a command code in the eighth
' position after myDevice. Stop, set-null-position and reset then call RequestMode with 0; the
' other handlers leave the mode as it is. Button Tag values flip between 0 and 1 before
' manageButton is called. Four step buttons change the filter and hysteresis values in place in
' their text boxes.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmDeviceIC40
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

#Region "Private Constants"
    ''' <summary>
    ''' Each of these constants is used in two ways: StreamMaxValue is always the second argument of
    ''' ServiceK8EnhancedRequest, and all three also appear as command codes. The fast-increase
    ''' button sends 10, the fast-decrease button sends 11 and the null-position button sends 12.
    ''' </summary>
    Private Const StreamMaxValue As Integer = 10
    Private Const StreamTimeCnt As Integer = 11
    Private Const RWWarnReset As Integer = 12
#End Region

#Region "Private Variables"
    ''' <summary>
    ''' HBCounter and HBMasterAdr are passed unchanged into every ServiceK8EnhancedRequest call in
    ''' this file; nothing here assigns them.
    ''' </summary>
    Private HBCounter As Byte
    Private HBMasterAdr As Byte
    ''' <summary>
    ''' Read only by TbPgLimits_Resize: a value above 20 moves grpBxCurve1 to the bottom-right
    ''' corner, and 25 or 26 also places grpBxCurve2.
    ''' </summary>
    Private id_BA As UInt16
#End Region

#Region "Controls"
#End Region

#Region "Private Methodes"
    ''' <summary>
    ''' Makes the supported controls on the limits page visible and enabled. Only direct children of
    ''' type GroupBox, TextBox, Label, CheckBox and ComboBox are changed; other control types keep
    ''' their current state.
    ''' </summary>
    Private Sub setFormElementActive()
        Dim cont As Int32
        For cont = TbPgLimits.Controls.Count - 1 To 0 Step -1
            If TypeOf (TbPgLimits.Controls(cont)) Is System.Windows.Forms.GroupBox Then
                TbPgLimits.Controls(cont).Enabled = True
                TbPgLimits.Controls(cont).Visible = True
                ' Only the group box's own direct children are switched on; controls nested one
                ' level deeper are not reached.
                For Each ch As Control In TbPgLimits.Controls(cont).Controls
                    ch.Visible = True
                    ch.Enabled = True
                Next
            End If
            If TypeOf (TbPgLimits.Controls(cont)) Is System.Windows.Forms.TextBox Then
                TbPgLimits.Controls(cont).Visible = True
                TbPgLimits.Controls(cont).Enabled = True
            End If
            If TypeOf (TbPgLimits.Controls(cont)) Is System.Windows.Forms.Label Then
                TbPgLimits.Controls(cont).Visible = True
                TbPgLimits.Controls(cont).Enabled = True
            End If
            If TypeOf (TbPgLimits.Controls(cont)) Is System.Windows.Forms.CheckBox Then
                TbPgLimits.Controls(cont).Visible = True
                TbPgLimits.Controls(cont).Enabled = True
            End If
            If TypeOf (TbPgLimits.Controls(cont)) Is System.Windows.Forms.ComboBox Then
                TbPgLimits.Controls(cont).Visible = True
                TbPgLimits.Controls(cont).Enabled = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Disables up to five text boxes in one call. Any argument left as Nothing is skipped, so
    ''' callers can pass just one box.
    ''' </summary>
    Private Sub disableTxtBx(ByRef tb1 As System.Windows.Forms.TextBox, Optional ByRef tb2 As System.Windows.Forms.TextBox = Nothing,
                             Optional ByRef tb3 As System.Windows.Forms.TextBox = Nothing, Optional ByRef tb4 As System.Windows.Forms.TextBox = Nothing,
                             Optional ByRef tb5 As System.Windows.Forms.TextBox = Nothing)
        If Not IsNothing(tb1) Then
            tb1.Enabled = False
        End If
        If Not IsNothing(tb2) Then
            tb2.Enabled = False
        End If
        If Not IsNothing(tb3) Then
            tb3.Enabled = False
        End If
        If Not IsNothing(tb4) Then
            tb4.Enabled = False
        End If
        If Not IsNothing(tb5) Then
            tb5.Enabled = False
        End If
    End Sub
#End Region

#Region "Controll Methods"
    ''' <summary>
    ''' Sets absolute positions for the limits page; there is no anchoring, so this handler alone
    ''' decides where the page's controls end up after a resize.
    ''' </summary>
    Private Sub TbPgLimits_Resize(sender As Object, e As System.EventArgs) Handles TbPgLimits.Resize
        Dim distance As UInt16 = 15

        ' grpBxPriority and grpBxRuntime are right-aligned by grpBxCurve1's width, not their own.
        ' Each box's left edge is TbPgLimits.Width - grpBxCurve1.Width - 30.
        grpBxPriority.Location = New Point(TbPgLimits.Width - grpBxCurve1.Width - 2 * distance, 2 * distance + cbBxOpBehave.Height)
        grpBxRuntime.Location = New Point(TbPgLimits.Width - grpBxCurve1.Width - 2 * distance, 2 * distance + cbBxOpBehave.Height + grpBxRuntime.Height + distance)

        ' The combo box and picture box must be placed before the text boxes and labels below,
        ' which read pcBxOpBehave's new location. With distance 15 and a 21-pixel combo box,
        ' pcBxOpBehave lands at (15, 51).
        cbBxOpBehave.Location = New Point(distance, distance)
        pcBxOpBehave.Location = New Point(distance, 2 * distance + cbBxOpBehave.Height)
        ' The curve view is made to cover the picture box exactly, at the same position and size.
        BVCurve1.Location = pcBxOpBehave.Location
        BVCurve1.Height = pcBxOpBehave.Height
        BVCurve1.Width = pcBxOpBehave.Width
        ' This default spot below grpBxRuntime is replaced further down when id_BA is above 20.
        grpBxCurve1.Location = New Point(TbPgLimits.Width - grpBxCurve1.Width - 2 * distance, grpBxRuntime.Location.Y + grpBxRuntime.Height + distance)

        txtBxHigh.Location = New Point(distance, pcBxOpBehave.Location.Y + pcBxOpBehave.Height + distance)
        ' The High, Mid and Low boxes stack 3 pixels apart under the picture box, and each label
        ' sits distance pixels to the right of its box.
        txtBxMid.Location = New Point(distance, txtBxHigh.Location.Y + txtBxHigh.Height + 3)
        txtBxLow.Location = New Point(distance, txtBxMid.Location.Y + txtBxMid.Height + 3)
        lblHighPos.Location = New Point(txtBxHigh.Location.X + txtBxHigh.Width + distance, pcBxOpBehave.Location.Y + pcBxOpBehave.Height + distance)
        lblMidPos.Location = New Point(txtBxMid.Location.X + txtBxMid.Width + distance, txtBxHigh.Location.Y + txtBxHigh.Height + 3)
        lblLowPos.Location = New Point(txtBxLow.Location.X + txtBxLow.Width + distance, txtBxMid.Location.Y + txtBxMid.Height + 3)

        ' The parameter-set combo box is pinned to the bottom of the page, so its Y position
        ' follows TbPgLimits.Height.
        cbBxParaSet.Location = New Point(distance, TbPgLimits.Height - cbBxParaSet.Height - distance)
        lblParaSet.Location = New Point(distance + cbBxParaSet.Width + distance, cbBxParaSet.Location.Y)
        ckBxShowCurve.Location = New Point(pcBxOpBehave.Location.X + pcBxOpBehave.Width - ckBxShowCurve.Width, pcBxOpBehave.Location.Y + pcBxOpBehave.Height + distance)

        ' The six t boxes form a column right of the picture box. Each one moves down by the combo
        ' box's height plus 3, not by its own height.
        txtBx_t1.Location = New Point(pcBxOpBehave.Location.X + pcBxOpBehave.Width + distance, 2 * distance + cbBxOpBehave.Height)
        txtBx_t2.Location = New Point(pcBxOpBehave.Location.X + pcBxOpBehave.Width + distance, txtBx_t1.Location.Y + cbBxOpBehave.Height + 3)
        txtBx_t3.Location = New Point(pcBxOpBehave.Location.X + pcBxOpBehave.Width + distance, txtBx_t2.Location.Y + cbBxOpBehave.Height + 3)
        txtBx_t4.Location = New Point(pcBxOpBehave.Location.X + pcBxOpBehave.Width + distance, txtBx_t3.Location.Y + cbBxOpBehave.Height + 3)
        txtBx_t5.Location = New Point(pcBxOpBehave.Location.X + pcBxOpBehave.Width + distance, txtBx_t4.Location.Y + cbBxOpBehave.Height + 3)
        txtBx_t6.Location = New Point(pcBxOpBehave.Location.X + pcBxOpBehave.Width + distance, txtBx_t5.Location.Y + cbBxOpBehave.Height + 3)
        ' A zero id_BA skips the special placement, and values from 1 to 20 change nothing.
        If (id_BA <> 0) Then
            If id_BA > 20 Then
                grpBxCurve1.Location = New Point(TbPgLimits.Width - grpBxCurve1.Width - distance, TbPgLimits.Height - grpBxCurve1.Height - distance)
                If (id_BA = 25) Or (id_BA = 26) Then
                    ' grpBxCurve2 is bottom-aligned with no lower margin, while grpBxCurve1 keeps
                    ' a distance gap.
                    grpBxCurve2.Location = New Point(TbPgLimits.Width - grpBxCurve2.Width - distance, TbPgLimits.Height - grpBxCurve2.Height)
                End If
            Else
            End If
        End If
    End Sub
#End Region

#Region "Process Values"
    ''' <summary>
    ''' Shows or hides the analog-input controls according to the device's I/O type, then lays out
    ''' the process-values page.
    ''' </summary>
    Private Sub ProcessValues_Resize(sender As Object, e As System.EventArgs) Handles ProcessValues.Resize
        Dim distance As UInt16 = 15
        ' When no device or parameter set is present, visibility is left as it was and only the
        ' layout below runs.
        If Not IsNothing(myDevice) Then
            If Not IsNothing(myDevice.K5HWParas) Then
                Dim iotype As Double
                iotype = myDevice.K5HWParas.GetValue(4449)
                ' Parameter 4449 decides visibility: 3 shows all analog-input controls, 32768
                ' leaves them unchanged, and any other value hides them.
                Select Case iotype
                    Case 32768
                    Case 3 'ana in
                        txtBxAnaIN.Visible = True
                        txtBxManSimIn.Visible = True
                        btnMan_plus008.Visible = True
                        btnMan_plus033.Visible = True
                        btnMan_minus008.Visible = True
                        btnMan_minus033.Visible = True
                        lblProcPrio.Visible = True
                        lblAnaIN.Visible = True
                        grpBxCalibAI.Visible = True
                    Case Else
                        txtBxAnaIN.Visible = False
                        txtBxManSimIn.Visible = False
                        btnMan_plus008.Visible = False
                        btnMan_plus033.Visible = False
                        btnMan_minus008.Visible = False
                        btnMan_minus033.Visible = False
                        lblProcPrio.Visible = False
                        lblAnaIN.Visible = False
                        grpBxCalibAI.Visible = False
                End Select
            End If
        End If
        grpBxStatus.Location = New Point(distance, distance)
        ' This width is temporary: it is replaced below once grpBxCommissioning and grpBxCalBVA
        ' have been sized.
        grpBxCalibNull.Width = grpBxStatus.Width - distance
        ' This height must be set before grpBxCommissioning.Height and grpBxCalBVA.Height, which
        ' both read it.
        grpBxCalibNull.Height = grpBxCalDrive.Height + cbBxCalibStatusTmp.Height + 3 * distance
        cbBxCalibStatusTmp.Location = New Point(grpBxCalDrive.Location.X, grpBxCalDrive.Height + cbBxCalibStatusTmp.Height + distance)
        ' The result is a Double, rounded when stored in the integer Width. For an 800-pixel page
        ' this gives 400 - 22.5 = 377.5, which is stored as 378.
        grpBxIn.Width = ProcessValues.Width / 2 - 1.5 * distance
        grpBxOut.Width = grpBxIn.Width
        grpBxOut.Height = grpBxIn.Height
        grpBxManInSim.Width = grpBxIn.Width
        grpBxPositon.Width = grpBxIn.Width
        grpBxManPos.Width = grpBxIn.Width
        grpBxIn.Location = New Point(grpBxStatus.Location.X, grpBxStatus.Location.Y + grpBxStatus.Height + distance)
        ' The manual-simulation box is put on the same spot as grpBxIn, and grpBxManPos on the
        ' same spot as grpBxPositon, so each pair shares one place on the page.
        grpBxManInSim.Location = New Point(grpBxIn.Location.X, grpBxIn.Location.Y)
        grpBxOut.Location = New Point(grpBxIn.Location.X + grpBxIn.Width + distance, grpBxIn.Location.Y)
        grpBxPositon.Location = New Point(grpBxIn.Location.X, grpBxIn.Location.Y + grpBxIn.Height + distance)
        grpBxManPos.Location = New Point(grpBxPositon.Location.X, grpBxPositon.Location.Y)

        ' The commissioning box spans from the page's left margin to the right edge of grpBxOut.
        ' It is placed at grpBxIn's location, so it overlaps the input group.
        grpBxCommissioning.Width = grpBxOut.Location.X + grpBxOut.Width
        grpBxCommissioning.Height = grpBxCalibNull.Height + grpBxCalibAI.Height + 2 * distance
        ' The width fits eight buttons of btnCalPosFastDec's width plus three margins. The
        ' null-calibration box then takes the rest of the commissioning width.
        grpBxCalBVA.Width = 8 * btnCalPosFastDec.Width + 3 * distance
        grpBxCalBVA.Height = grpBxCalibNull.Height
        grpBxCalibNull.Width = grpBxCommissioning.Width - grpBxCalBVA.Width - 3 * distance
        grpBxCalibAI.Width = grpBxCalibNull.Width
        grpBxCommissioning.Location = New Point(grpBxIn.Location.X, grpBxIn.Location.Y)

        ' These positions are relative to grpBxCommissioning, which suggests its child controls
        ' are laid out inside that box.
        grpBxCalibNull.Location = New Point(grpBxCommissioning.Location.X, distance)
        grpBxCalBVA.Location = New Point(grpBxCalibNull.Location.X + grpBxCalibNull.Width + distance, distance)
        grpBxCalibAI.Location = New Point(distance, grpBxCalibNull.Height + distance)
        btnManRestart.Location = New Point(distance, grpBxPositon.Location.Y + grpBxPositon.Height + distance)
        ' The set and deactivate buttons sit in the right-hand corners of their group boxes: set
        ' at the bottom, deactivate at the top.
        btnManSimIN.Location = New Point(grpBxManInSim.Width - btnManSimIN.Width - distance, grpBxManInSim.Height - btnManSimIN.Height - distance)
        btnManPos.Location = New Point(grpBxPositon.Width - btnManPos.Width - distance, grpBxPositon.Height - btnManPos.Height - distance)

        btnManDeaktSimIN.Location = New Point(grpBxManInSim.Width - btnManSimIN.Width - distance, distance)
        btnManPosDeak.Location = New Point(grpBxPositon.Width - btnManPos.Width - distance, distance)


        lblProcPrio.Location = New Point(grpBxManInSim.Width - btnManSimIN.Width - distance, lblDigIN1.Location.Y)
        ' btnReset is placed 6 pixels below the bottom of TabMain.
        btnReset.Location = New Point(3, TabMain.Height + 6)

    End Sub

    ''' <summary>
    ''' Starts calibration. The ninth argument after myDevice is 2 when rbBVH is checked, otherwise
    ''' 3.
    ''' </summary>
    Private Sub btnCalStart_Click(sender As System.Object, e As System.EventArgs) Handles btnCalStart.Click
        Dim rbVal As UInt16
        ' Tag flips between 0 and 1 on each click; manageButton then uses the new value.
        If btnCalStart.Tag = 0 Then
            btnCalStart.Tag = 1
        Else
            btnCalStart.Tag = 0
        End If
        manageButton()
        If rbBVH.Checked Then
            rbVal = 2
        Else
            rbVal = 3
        End If
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, rbVal, 0, 0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Sends command 1 and then switches the mode back with RequestMode 0.
    ''' </summary>
    Private Sub btnCalStop_Click(sender As System.Object, e As System.EventArgs) Handles btnCalStop.Click
        If btnCalStop.Tag = 0 Then
            btnCalStop.Tag = 1
        Else
            btnCalStop.Tag = 0
        End If
        manageButton()
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, 1, 0, 0, 0, 0, 0)
        myDevice.myDataInterface.RequestMode(myDevice, 0, 0, 43605)
    End Sub

    ''' <summary>
    ''' Nothing is sent if the user cancels the prompt. On OK the Tag is set to 1 but never reset
    ''' here, and command 4 is sent without calling manageButton.
    ''' </summary>
    Private Sub btnCal4mA_Click(sender As System.Object, e As System.EventArgs) Handles btnCal4mA.Click
        Dim Nachricht As String = "Bitte 4mA anlegen"
        Dim Titel As String = "4mA Kalibration"
        If MessageBox.Show(Nachricht, Titel, MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            If btnCal4mA.Tag = 0 Then
                btnCal4mA.Tag = 1
            End If
            myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, 4, 0, 0, 0, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Works like the 4 mA handler, but sends command 5 after the 20 mA prompt.
    ''' </summary>
    Private Sub btnCal20mA_Click(sender As System.Object, e As System.EventArgs) Handles btnCal20mA.Click
        Dim Nachricht As String = "Bitte 20mA anlegen"
        Dim Titel As String = "20mA Kalibration"
        If MessageBox.Show(Nachricht, Titel, MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            If btnCal20mA.Tag = 0 Then
                btnCal20mA.Tag = 1
            End If
            myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, 5, 0, 0, 0, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Sends RWWarnReset, which is 12, as the command code, then returns to mode 0 like the stop
    ''' handler.
    ''' </summary>
    Private Sub btnCalSetNullPos_Click(sender As System.Object, e As System.EventArgs) Handles btnCalSetNullPos.Click
        If btnCalSetNullPos.Tag = 0 Then
            btnCalSetNullPos.Tag = 1
        Else
            btnCalSetNullPos.Tag = 0
        End If
        manageButton()
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, RWWarnReset, 0, 0, 0, 0, 0)
        myDevice.myDataInterface.RequestMode(myDevice, 0, 0, 43605)
    End Sub
    ''' <summary>
    ''' Both radio buttons route here, so their Tags and checked states stay opposite, and
    ''' manageButton sees the new choice.
    ''' </summary>
    Private Sub rbBVH_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbBVH.CheckedChanged
        changeRBState()
        manageButton()
    End Sub

    ''' <summary>
    ''' The checked button gets Tag 0 and the other gets Tag 1. Unchecking the other button can
    ''' raise its CheckedChanged and re-enter here, but the second pass changes nothing, so the
    ''' recursion ends.
    ''' </summary>
    Private Sub changeRBState()
        If rbBVH.Checked Then
            rbBVA.Tag = 1
            rbBVH.Tag = 0
            rbBVA.Checked = False
        Else
            rbBVA.Tag = 0
            rbBVH.Tag = 1
            rbBVH.Checked = False
        End If
    End Sub
    Private Sub rbBVA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbBVA.CheckedChanged
        rbBVH_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The six positioning buttons send commands in three speeds each way: decrease 11, 9 and 7 for
    ''' fast, medium and slow; increase 10, 8 and 6. The mode is not reset afterwards.
    ''' </summary>
    Private Sub btnCalPosFastDec_Click(sender As System.Object, e As System.EventArgs) Handles btnCalPosFastDec.Click
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, StreamTimeCnt, 0, 0, 0, 0, 0)
    End Sub
    Private Sub btnCalPosMedDec_Click(sender As System.Object, e As System.EventArgs) Handles btnCalPosMedDec.Click
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, 9, 0, 0, 0, 0, 0)
    End Sub
    Private Sub btnCalPosSlowDec_Click(sender As System.Object, e As System.EventArgs) Handles btnCalPosSlowDec.Click
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, 7, 0, 0, 0, 0, 0)
    End Sub
    Private Sub btnCalPosFastInc_Click(sender As System.Object, e As System.EventArgs) Handles btnCalPosFastInc.Click
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, StreamMaxValue, 0, 0, 0, 0, 0)
    End Sub
    Private Sub btnCalPosMedInc_Click(sender As System.Object, e As System.EventArgs) Handles btnCalPosMedInc.Click
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, 8, 0, 0, 0, 0, 0)
    End Sub
    Private Sub btnCalPosSlowInc_Click(sender As System.Object, e As System.EventArgs) Handles btnCalPosSlowInc.Click
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, 6, 0, 0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Unlike the other commands, reset sends 0 in the command slot and 1 in the slot after it,
    ''' then returns to mode 0.
    ''' </summary>
    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, 43605)
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, 32770, 8, 1, HBMasterAdr, HBCounter, 0, 0, 1, 0, 0, 0, 0)
        myDevice.myDataInterface.RequestMode(myDevice, 0, 0, 43605)
    End Sub

    ''' <summary>
    ''' The number is taken from the text before the "s" suffix. If that text is not numeric, CDbl
    ''' throws. The value only grows while it is below 1, so 0.5 becomes 0.6.
    ''' </summary>
    Private Sub btnIOFilterUp_Click(sender As System.Object, e As System.EventArgs) Handles btnIOFilterUp.Click
        Dim tmpString As String() = Split(txtBxIOFilter.Text, "s")
        Dim wert As Double
        wert = CDbl(tmpString(0))
        If wert < 1 Then
            wert += 0.1
            txtBxIOFilter.Text = wert.ToString & "s"
        End If
    End Sub

    ''' <summary>
    ''' Lowers by 0.1 only while the value is above 0.1; 0.3 becomes 0.2.
    ''' </summary>
    Private Sub btnIOFilterDown_Click(sender As System.Object, e As System.EventArgs) Handles btnIOFilterDown.Click
        Dim tmpString As String() = Split(txtBxIOFilter.Text, "s")
        Dim wert As Double
        wert = CDbl(tmpString(0))
        If wert > 0.1 Then
            wert -= 0.1
            txtBxIOFilter.Text = wert.ToString & "s"
        End If
    End Sub

    ''' <summary>
    ''' Works like the filter buttons, with an "mA" suffix and steps of 0.02 while below 0.2; 0.1
    ''' becomes 0.12.
    ''' </summary>
    Private Sub btnIOHystereseUp_Click(sender As System.Object, e As System.EventArgs) Handles btnIOHystereseUp.Click
        Dim tmpString As String() = Split(txtBxIOHysterese.Text, "mA")
        Dim wert As Double
        wert = CDbl(tmpString(0))
        If wert < 0.2 Then
            wert += 0.02
            txtBxIOHysterese.Text = wert.ToString & "mA"
        End If
    End Sub

    ''' <summary>
    ''' Lowers by 0.02 only while the value is above 0.02; 0.1 becomes 0.08.
    ''' </summary>
    Private Sub btnIOHystereseDown_Click(sender As System.Object, e As System.EventArgs) Handles btnIOHystereseDown.Click
        Dim tmpString As String() = Split(txtBxIOHysterese.Text, "mA")
        Dim wert As Double
        wert = CDbl(tmpString(0))
        If wert > 0.02 Then
            wert -= 0.02
            txtBxIOHysterese.Text = wert.ToString & "mA"
        End If
    End Sub


#End Region

End Class
