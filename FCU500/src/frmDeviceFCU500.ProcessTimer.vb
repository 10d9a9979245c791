' Drives the form's periodic process-value display: each timer tick renders text fields and a lamp
' image from the last valid K1 reply, then sends the next K1 data exchange request. On chosen
' values of HBCounter it also sends an enhanced K8 request and reads an info number. iCountTimeout
' is shared across ticks and is reset whenever a request goes out, so it only grows while no valid
' reply arrives. DisableParas enables, disables and re-stacks parameter controls from variant
' codes in the window caption. GetCbbxText and SetIndex map numbers onto combo box indices, so
' combo boxes also serve as lookup tables for status names.
Imports TalriZo
Imports TalriZo.Types.e_InfoNumber
Imports TalriZo.Types.e_Region
Imports TalriZo.Types.e_PackageSrc
Imports TalriZo.Types
Imports TalriZo.Constants
Imports TalriZo.Types.e_IDNumber

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form

#Region "non status Parameters visualization"

    ''' <summary>
    ''' Each tick redraws the display and lamps from the last valid reply, then sends the next
    ''' request. After more than 2000 ms without valid data, it clears the process values and
    ''' requests again. Once the device is offline the values are cleared and the timer stops: the
    ''' line may carry another device.
    ''' </summary>
    Private Sub TimerProzesswerte_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerProzesswerte.Tick

        Dim aParams(1) As Byte
        If Not myDevice.Identification.BeOnline Then ResetProcessvalues() : TimerProzesswerte.Enabled = False : Exit Sub

        ' Counts ticks since the last request. With Interval 500, four ticks without data give 4 *
        ' 500 = 2000, which is not above 2000; the fifth tick gives 2500 and triggers the reset
        ' below.
        iCountTimeout += 1

        ' This method clears DataValid just before each request, so this block runs at most once
        ' for each reply that sets the flag again.
        If myDevice.K1Data.DataValid Then
            ' The first two elements of Anzeige are turned into two characters, each taken as a
            ' UTF-16 code unit.
            RTBxAnzeige.Text = ChrW(myDevice.K1Data.Anzeige(0)) + ChrW(myDevice.K1Data.Anzeige(1))
            ' The value &HFFFF is shown as dashes instead of a number.
            If myDevice.K1Data.Ofentemp = &HFFFF Then
                RTBxTemp.Text = "----"
            Else
                RTBxTemp.Text = myDevice.K1Data.Ofentemp.ToString()
            End If

            ' The lamp image is only rebuilt while the form is visible. The text fields below are
            ' still updated when the form is minimized.
            If Not WindowState = FormWindowState.Minimized Then
                ' Each tick starts from a fresh copy of PictureBox1's rendering, sized to the
                ' control. Lamps are painted over that copy, so colours from earlier ticks never
                ' build up.
                Dim Rect As Rectangle = Rectangle.Ceiling(PictureBox1.Image.GetBounds(GraphicsUnit.World))
                Dim bm As New Bitmap(PictureBox1.Width, PictureBox1.Height)
                PictureBox1.DrawToBitmap(bm, Rect)

                Dim GR As Graphics = Graphics.FromImage(bm)

                ' Each lamp is a 14.5-unit circle. Its brush and position are looked up under the
                ' same key string, so a lamp is moved or recoloured through those helpers, not
                ' here.
                GR.FillEllipse(GetColor("K1Data.EingangStart"), GetLeftPos("K1Data.EingangStart"), GetTopPos("K1Data.EingangStart"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangVentilieren"), GetLeftPos("K1Data.EingangVentilieren"), GetTopPos("K1Data.EingangVentilieren"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangReset"), GetLeftPos("K1Data.EingangReset"), GetTopPos("K1Data.EingangReset"), 14.5F, 14.5F)

                ' Bus lamps have no position key of their own. Each sits 28 units right of the
                ' matching Eingang lamp on the same row, so a Start input at left 100 puts
                ' BusStart at 128.
                GR.FillEllipse(GetColor("K1Data.BusStart"), GetLeftPos("K1Data.EingangStart") + 28, GetTopPos("K1Data.EingangStart"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.BusVentilieren"), GetLeftPos("K1Data.EingangVentilieren") + 28, GetTopPos("K1Data.EingangVentilieren"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.BusReset"), GetLeftPos("K1Data.EingangReset") + 28, GetTopPos("K1Data.EingangReset"), 14.5F, 14.5F)
                ' Only when iFW is at least 3 are three more bus lamps drawn in the same column:
                ' two at 22 and 43 units below the Reset row, and BusSPS on the flame-signal row.
                If iFW >= 3 Then
                    GR.FillEllipse(GetColor("K1Data.BusKlappeAUF"), GetLeftPos("K1Data.EingangStart") + 28, GetTopPos("K1Data.EingangReset") + 22, 14.5F, 14.5F)
                    GR.FillEllipse(GetColor("K1Data.BusKlappeZU"), GetLeftPos("K1Data.EingangStart") + 28, GetTopPos("K1Data.EingangReset") + 43, 14.5F, 14.5F)
                    GR.FillEllipse(GetColor("K1Data.BusSPS"), GetLeftPos("K1Data.EingangStart") + 28, GetTopPos("K1Data.EingangRMFlammensignal"), 14.5F, 14.5F)
                End If
                GR.FillEllipse(GetColor("K1Data.EingangRMFlammensignal"), GetLeftPos("K1Data.EingangRMFlammensignal"), GetTopPos("K1Data.EingangRMFlammensignal"), 14.5F, 14.5F)

                GR.FillEllipse(GetColor("K1Data.EingangRMGeblaese"), GetLeftPos("K1Data.EingangRMGeblaese"), GetTopPos("K1Data.EingangRMGeblaese"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangTC"), GetLeftPos("K1Data.EingangTC"), GetTopPos("K1Data.EingangTC"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangNothalt"), GetLeftPos("K1Data.EingangNothalt"), GetTopPos("K1Data.EingangNothalt"), 14.5F, 14.5F)

                GR.FillEllipse(GetColor("K1Data.EingangGasMin"), GetLeftPos("K1Data.EingangGasMin"), GetTopPos("K1Data.EingangGasMin"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangGasMax"), GetLeftPos("K1Data.EingangGasMax"), GetTopPos("K1Data.EingangGasMax"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangLuftMin"), GetLeftPos("K1Data.EingangLuftMin"), GetTopPos("K1Data.EingangLuftMin"), 14.5F, 14.5F)

                GR.FillEllipse(GetColor("K1Data.EingangPurge"), GetLeftPos("K1Data.EingangPurge"), GetTopPos("K1Data.EingangPurge"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangRMKlappe"), GetLeftPos("K1Data.EingangRMKlappe"), GetTopPos("K1Data.EingangRMKlappe"), 14.5F, 14.5F)

                GR.FillEllipse(GetColor("K1Data.EingangKlemme51"), GetLeftPos("K1Data.EingangKlemme51"), GetTopPos("K1Data.EingangKlemme51"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangKlemme65"), GetLeftPos("K1Data.EingangKlemme65"), GetTopPos("K1Data.EingangKlemme65"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangKlemme66"), GetLeftPos("K1Data.EingangKlemme66"), GetTopPos("K1Data.EingangKlemme66"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangBetriebsbereit"), GetLeftPos("K1Data.EingangBetriebsbereit"), GetTopPos("K1Data.EingangBetriebsbereit"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangKlemme68"), GetLeftPos("K1Data.EingangKlemme68"), GetTopPos("K1Data.EingangKlemme68"), 14.5F, 14.5F)

                GR.FillEllipse(GetColor("K1Data.EingangSTB"), GetLeftPos("K1Data.EingangSTB"), GetTopPos("K1Data.EingangSTB"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.EingangSTW"), GetLeftPos("K1Data.EingangSTW"), GetTopPos("K1Data.EingangSTW"), 14.5F, 14.5F)

                GR.FillEllipse(GetColor("K1Data.AusgangBetrieb"), GetLeftPos("K1Data.AusgangBetrieb"), GetTopPos("K1Data.AusgangBetrieb"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.AusgangStoerung"), GetLeftPos("K1Data.AusgangStoerung"), GetTopPos("K1Data.AusgangStoerung"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.AusgangPurge"), GetLeftPos("K1Data.AusgangPurge"), GetTopPos("K1Data.AusgangPurge"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.AusgangSicherheitskette"), GetLeftPos("K1Data.AusgangSicherheitskette"), GetTopPos("K1Data.AusgangSicherheitskette"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.AusgangHTBetrieb"), GetLeftPos("K1Data.AusgangHTBetrieb"), GetTopPos("K1Data.AusgangHTBetrieb"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.AusgangLDS"), GetLeftPos("K1Data.AusgangLDS"), GetTopPos("K1Data.AusgangLDS"), 14.5F, 14.5F)


                GR.FillEllipse(GetColor("K1Data.AusgangV1"), GetLeftPos("K1Data.AusgangV1"), GetTopPos("K1Data.AusgangV1"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.AusgangV2"), GetLeftPos("K1Data.AusgangV2"), GetTopPos("K1Data.AusgangV2"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.AusgangV3"), GetLeftPos("K1Data.AusgangV3"), GetTopPos("K1Data.AusgangV3"), 14.5F, 14.5F)

                GR.FillEllipse(GetColor("K1Data.AusgangReglerfreigabe"), GetLeftPos("K1Data.AusgangReglerfreigabe"), GetTopPos("K1Data.AusgangReglerfreigabe"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.AusgangKlappeAuf"), GetLeftPos("K1Data.AusgangKlappeAuf"), GetTopPos("K1Data.AusgangKlappeAuf"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.AusgangKlappeZu"), GetLeftPos("K1Data.AusgangKlappeZu"), GetTopPos("K1Data.AusgangKlappeZu"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.AusgangKlappeZuend"), GetLeftPos("K1Data.AusgangKlappeZuend"), GetTopPos("K1Data.AusgangKlappeZuend"), 14.5F, 14.5F)
                GR.FillEllipse(GetColor("K1Data.AusgangGeblaese"), GetLeftPos("K1Data.AusgangGeblaese"), GetTopPos("K1Data.AusgangGeblaese"), 14.5F, 14.5F)

                ' The previous frame is released after the swap, but never when it is
                ' PictureBox1's image, because that image is the base every frame is copied from.
                GR.Dispose()
                Dim oldImage As Image = PictureBox2.Image
                PictureBox2.Image = bm
                If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox1.Image Then oldImage.Dispose()
            End If

            TxtBxWCode.Text = FCodeToerror(myDevice.K1Data.WCode)
            TxtBxFCode.Text = FCodeToerror(myDevice.K1Data.FCode)
            ' GetCbbxText also selects the matching item, so the status combo boxes follow the
            ' device values.
            TxtBxGeraeteStatus.Text = GetCbbxText(CbbxGeraeteStatus, myDevice.K1Data.StatusGeraet)
            TxtBxBetriebsStatus.Text = GetCbbxText(cbBxBetriebsStatus, myDevice.K1Data.StatusBetrieb)
            ' Restlaufzeit is in tenths and "/" divides as floating point. So 120 becomes "12"
            ' plus ".0", giving "12.0", while 125 becomes "12.5".
            If myDevice.K1Data.Restlaufzeit Mod 10 = 0 Then
                TxtBxRestlaufzeit.Text = (myDevice.K1Data.Restlaufzeit / 10).ToString() + ".0"
            Else
                TxtBxRestlaufzeit.Text = (myDevice.K1Data.Restlaufzeit / 10).ToString()
            End If
            Dim StepText As String
            ' The returned text is not kept. These calls still set the SelectedIndex of CbBxHBStep
            ' and CbBxHBModus, which the HB command logic below tests.
            StepText = GetCbbxText(CbBxHBStep, myDevice.K1Data.StepHB)
            StepText = GetCbbxText(CbBxHBModus, myDevice.K1Data.ModusHB)

            ' Each text box mirrors its combo box's current selection; no selection (-1) gives an
            ' empty string.
            TxtBxProcessP69.Text = GetCbbxText(CbbxP69, CbbxP69.SelectedIndex)
            TxtBxProcessP70.Text = GetCbbxText(CbbxP70, CbbxP70.SelectedIndex)
            TxtBxProcessP71.Text = GetCbbxText(CbbxP71, CbbxP71.SelectedIndex)
            TxtBxProcessP72.Text = GetCbbxText(CbbxP72, CbbxP72.SelectedIndex)
            TxtBxProcessP73.Text = GetCbbxText(CbbxP73, CbbxP73.SelectedIndex)

            'Request New Values...
            aParams = New Byte() {3, myDevice.GetK1RequestSubIndex}
            ' The flag is cleared before the request, so the next tick renders only if a new reply
            ' sets it again.
            myDevice.K1Data.DataValid = False
            myDevice.myDataInterface.DataExchangeRequest(myDevice, 1, aParams)
            iCountTimeout = 0

            ' Manual Up/Down may only drive the burner while the device gives Reglerfreigabe.
            bRegfreigabe = myDevice.K1Data.AusgangReglerfreigabe
            bRegfreigabeButtons = bRegfreigabe
            VisuHBStatus()

            If HBCounter = 255 Then
                HBCounter = 0
            End If
            IncHBCnt()
            Dim CMD As Byte
            ' A K8 request goes out when HBCounter is a multiple of 8, or on every valid tick
            ' while step index 4 is selected. In either case it is sent only while mode index 3 or
            ' 4 is selected.
            If HBCounter Mod 8 = 0 Or CbBxHBStep.SelectedIndex = 4 Then
                If CbBxHBModus.SelectedIndex = 3 Or CbBxHBModus.SelectedIndex = 4 Then

                    ' With step index 4, &HD is sent followed by CMD after CMD is passed to
                    ' getSimuInputs. Otherwise CurrentHBCmd is sent in that position with a zero
                    ' after it. HBCounter rides along in both frames.
                    If CbBxHBStep.SelectedIndex = 4 Then
                        Call getSimuInputs(CMD)
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, _
                                                10, _
                                                &H8002, _
                                                &H3, &H1, HBMasterAdr, HBCounter, &HD, CMD, &H0, &H0, &H0, &H0, &H0)
                    Else

                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, _
                                                10, _
                                                &H8002, _
                                                &H3, &H1, HBMasterAdr, HBCounter, CurrentHBCmd, &H0, &H0, &H0, &H0, &H0, &H0)
                    End If
                End If
            End If


            ' Every 16th counter value, info number 3810 is read through a one-element array
            ' prefilled with Content &H8000 and Result None.
            If HBCounter Mod 16 = 0 Then
                'Request  Interval  max. DCO-Zahl
                Dim infoNumbers(0) As clsInfoNumberContent
                infoNumbers(0) = New clsInfoNumberContent
                infoNumbers(0).Content = &H8000
                infoNumbers(0).Result = e_ErrorType.None
                infoNumbers(0).InfoNumber = 3810
                myDevice.myDataInterface.ReadInfoNumbers_ID(myDevice, 50, infoNumbers)
            End If


        End If

        ' This check runs whether or not data arrived. If a request was just sent above,
        ' iCountTimeout is already 0, so the timeout cannot also fire on that tick.
        If iCountTimeout * TimerProzesswerte.Interval > 2000 Then
            ResetProcessvalues()
            aParams = New Byte() {3, myDevice.GetK1RequestSubIndex}
            myDevice.K1Data.DataValid = False
            myDevice.myDataInterface.DataExchangeRequest(myDevice, 1, aParams)
            iCountTimeout = 0
        End If
    End Sub

    ''' <summary>
    ''' Enables, disables and reorders parameter controls from the variant codes found in the
    ''' caption text. Codes that are absent leave the controls' current state untouched.
    ''' </summary>
    Private Sub DisableParas()
        Dim StringParts() As String
        ' Variant codes are matched as substrings anywhere after the first "(" (an empty part
        ' while the caption has none).
        StringParts = Split(Text & "(", "(", 2)

        If StringParts(1).IndexOf("C1") > -1 Then
            CbbxP51.Enabled = True
            CbbxP53.Enabled = True
            CbbxP54.Enabled = True
            TxtBxP55.Enabled = True
            TxtBxP56.Enabled = True
            TxtBxP57.Enabled = True
            TxtBxP59.Enabled = True
        End If

        ' For F1 or F2, GroupBox9 is shown, GroupBox11 is stacked 5 units below it and GroupBox10
        ' 5 units below that, and their TabIndex values are swapped through i. With GroupBox9 at
        ' top 100 and height 50, GroupBox11 goes to 155.
        If StringParts(1).IndexOf("F1") > -1 Or StringParts(1).IndexOf("F2") > -1 Then
            Dim i As Integer
            GroupBox9.Visible = True
            GroupBox11.Top = GroupBox9.Top + GroupBox9.Height + 5
            i = GroupBox11.TabIndex
            GroupBox11.TabIndex = GroupBox10.TabIndex
            GroupBox10.Top = GroupBox11.Top + GroupBox11.Height + 5
            GroupBox10.TabIndex = i

        End If
        ' Because this runs after the F1/F2 block, a caption holding both F0 and F1 ends with
        ' GroupBox9 hidden and GroupBox10 in its place.
        If StringParts(1).IndexOf("F0") > -1 Then
            GroupBox9.Visible = False
            GroupBox10.Location = GroupBox9.Location
            GroupBox11.Top = GroupBox10.Top + GroupBox10.Height + 5
        End If

        ' F0 disables the larger parameter set and is tested first, so F1's smaller set applies
        ' only when F0 is absent.
        If StringParts(1).IndexOf("F0") > -1 Then
            CbbxP40.Enabled = False
            CbbxP41.Enabled = False
            TxtBxP42.Enabled = False
            TxtBxP44.Enabled = False
            TxtBxP45.Enabled = False
            CbbxP46.Enabled = False
            TxtBxP47.Enabled = False
        Else
            If StringParts(1).IndexOf("F1") > -1 Then
                CbbxP41.Enabled = False
                TxtBxP42.Enabled = False
            Else

            End If
        End If
        If StringParts(1).IndexOf("H1") > -1 Then
            CbbxP20.Enabled = True
            CbbxP27.Enabled = True
        End If
        If StringParts(1).IndexOf("505") > -1 Then
            CbBxP10.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' A value past the last item clears the selection. Otherwise the index is only assigned when
    ''' it differs from the current one.
    ''' </summary>
    Private Sub SetIndex(ByRef cbbx As ComboBox, ByVal value As Short)
        If value > cbbx.Items.Count - 1 Then
            cbbx.SelectedIndex = -1
        Else
            If cbbx.SelectedIndex <> value Then
                cbbx.SelectedIndex = value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string for negative values, and the number as text when it is past the last
    ''' item; with three items, 5 gives "5". In both cases the selection is cleared. Any value in
    ''' range selects that item and returns its text.
    ''' </summary>
    Private Function GetCbbxText(ByRef cbbx As ComboBox, ByVal value As Short) As String
        If value < 0 Then
            cbbx.SelectedIndex = -1
            Return ""
        End If
        If value > cbbx.Items.Count - 1 Then
            cbbx.SelectedIndex = -1
            Return value.ToString
        Else
            cbbx.SelectedIndex = value
            Return cbbx.SelectedItem.ToString
        End If
    End Function

#End Region

End Class
