' Refreshes the device form from process data that is polled on a timer, and sends the
' heat-balance commands. Each tick shows the latest data set only while it is flagged valid. It
' then clears the flag and requests the next set, so a set is never shown twice. A tick counter
' forces a new request when no data arrives in time. The combo-box helpers turn raw device numbers
' into list text and set the selection as they go; the release logic later in the tick reads those
' selections. A separate routine enables or disables parameter controls by the type code in the
' window title.
Option Strict Off
Option Explicit On

Imports TalriZo.Constants
Imports TalriZo.Types
Imports System.Drawing.Drawing2D

Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage


    'Heatbalance support

    ''' <summary>
    ''' Each tick refreshes the display if a valid data set is waiting and requests the next one. It
    ''' also drives the heat-balance commands. After more than 2000 ms without data it resets the
    ''' values and asks again. Once the device is offline the values are cleared and the timer stops:
    ''' the line may carry another device.
    ''' </summary>
    Private Sub TimerProzesswerte_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProzesswerte.Tick

        ' Two-byte payload for the data-exchange request. It is filled the same way in both places
        ' that ask for a new data set.
        Dim sdata(1) As Byte
        Dim bmOrig As Bitmap
        Dim grfxOrig As Graphics
        Dim gu As GraphicsUnit
        Dim ImageBound As Rectangle
        Dim RestlaufzeitTC As UInt16
        Dim RestlaufzeitTCStr As String
        Dim SimuInputs As Byte
        Dim ItCbBx() As TalriZo.Types.clsInfoNumberContent
        Dim TmpCbBx As ComboBox
        Dim RestLaufZeitTC_s As Int32
        Dim RestLaufZeitTC_ms As Int32

        ' The timer turns itself off here, so some other code must set Enabled again once the
        ' device is back online.
        If Not myDevice.Identification.BeOnline Then ResetProcessvalues() : TimerProzesswerte.Enabled = False : Exit Sub
        ' Counts ticks since the last request. It returns to 0 only when a request is sent, so it
        ' measures how long no valid data has arrived.
        iCountTimeout += 1
        If myDevice.K1Data.DataValid = True Then
            'RTBxAnzeige editieren
            RTBxAnzeige.Text = ChrW(myDevice.K1Data.Anzeige(0)) & ChrW(myDevice.K1Data.Anzeige(1))
            ' The status picture is redrawn only while the form is visible. The check boxes and
            ' text fields below are still updated when the form is minimized.
            If Me.WindowState <> FormWindowState.Minimized Then
                ' Bounds of the picture in PictureBox1, rounded up to whole pixels. The new bitmap
                ' is sized to the control, and DrawToBitmap copies PictureBox1 into that area as
                ' the background for the indicator dots.
                ImageBound = Rectangle.Ceiling(PictureBox1.Image.GetBounds(gu))
                bmOrig = New Bitmap(PictureBox1.Width, PictureBox1.Height)
                PictureBox1.DrawToBitmap(bmOrig, ImageBound)
                grfxOrig = Graphics.FromImage(bmOrig)
                ' GetColor, GetLeftPos and GetTopPos are each keyed by the same data name, so the
                ' colour and position of every dot come from a single lookup per signal.
                grfxOrig.FillEllipse(GetColor("K1Data.EingangStart"), GetLeftPos("K1Data.EingangStart"), GetTopPos("K1Data.EingangStart"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangVentilieren"), GetLeftPos("K1Data.EingangVentilieren"), GetTopPos("K1Data.EingangVentilieren"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangReset"), GetLeftPos("K1Data.EingangReset"), GetTopPos("K1Data.EingangReset"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangStart_HB"), GetLeftPos("K1Data.EingangStart_HB"), GetTopPos("K1Data.EingangStart_HB"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangMenox"), GetLeftPos("K1Data.EingangMenox"), GetTopPos("K1Data.EingangMenox"), 14.5F, 14.5F)
                ' Each bus dot sits 27 pixels to the right of the matching input dot. Start and
                ' Start_HB are also raised by 0.8 pixels.
                grfxOrig.FillEllipse(GetColor("K1Data.BusStart"), GetLeftPos("K1Data.EingangStart") + 27, GetTopPos("K1Data.EingangStart") - 0.8F, 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.BusVentilieren"), GetLeftPos("K1Data.EingangVentilieren") + 27, GetTopPos("K1Data.EingangVentilieren"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.BusReset"), GetLeftPos("K1Data.EingangReset") + 27, GetTopPos("K1Data.EingangReset"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.BusStart_HB"), GetLeftPos("K1Data.EingangStart_HB") + 27, GetTopPos("K1Data.EingangStart_HB") - 0.8F, 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.BusMenox"), GetLeftPos("K1Data.EingangMenox") + 27, GetTopPos("K1Data.EingangMenox"), 14.5F, 14.5F)
                ' The two flap bus dots take their x position from the Start input and their y
                ' position from the Reset input. They sit 76.8 and 97.8 pixels below Reset, so
                ' they have no position entries of their own.
                grfxOrig.FillEllipse(GetColor("K1Data.BusKlappeAUF"), GetLeftPos("K1Data.EingangStart") + 27, GetTopPos("K1Data.EingangReset") + 76.8F, 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.BusKlappeZU"), GetLeftPos("K1Data.EingangStart") + 27, GetTopPos("K1Data.EingangReset") + 97.8F, 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangTC_POC"), GetLeftPos("K1Data.EingangTC_POC"), GetTopPos("K1Data.EingangTC_POC"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangSK"), GetLeftPos("K1Data.EingangSK"), GetTopPos("K1Data.EingangSK"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangDW_Luft"), GetLeftPos("K1Data.EingangDW_Luft"), GetTopPos("K1Data.EingangDW_Luft"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangDW_Purge"), GetLeftPos("K1Data.EingangDW_Purge"), GetTopPos("K1Data.EingangDW_Purge"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangDI_HT"), GetLeftPos("K1Data.EingangDI_HT"), GetTopPos("K1Data.EingangDI_HT"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangPurge"), GetLeftPos("K1Data.EingangPurge"), GetTopPos("K1Data.EingangPurge"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangRMKlappe"), GetLeftPos("K1Data.EingangRMKlappe"), GetTopPos("K1Data.EingangRMKlappe"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangKlemme51"), GetLeftPos("K1Data.EingangKlemme51"), GetTopPos("K1Data.EingangKlemme51"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangKlemme65"), GetLeftPos("K1Data.EingangKlemme65"), GetTopPos("K1Data.EingangKlemme65"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangKlemme66"), GetLeftPos("K1Data.EingangKlemme66"), GetTopPos("K1Data.EingangKlemme66"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangKlemme67"), GetLeftPos("K1Data.EingangKlemme67"), GetTopPos("K1Data.EingangKlemme67"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.EingangKlemme68"), GetLeftPos("K1Data.EingangKlemme68"), GetTopPos("K1Data.EingangKlemme68"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.Flammenbit1"), GetLeftPos("K1Data.Flammenbit1"), GetTopPos("K1Data.Flammenbit1"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.Flammenbit2"), GetLeftPos("K1Data.Flammenbit2"), GetTopPos("K1Data.Flammenbit2"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangBetrieb1"), GetLeftPos("K1Data.AusgangBetrieb1"), GetTopPos("K1Data.AusgangBetrieb1"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangBetrieb2"), GetLeftPos("K1Data.AusgangBetrieb2"), GetTopPos("K1Data.AusgangBetrieb2"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangBetriebsmeldung"), GetLeftPos("K1Data.AusgangBetriebsmeldung"), GetTopPos("K1Data.AusgangBetriebsmeldung"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangStoerung"), GetLeftPos("K1Data.AusgangStoerung"), GetTopPos("K1Data.AusgangStoerung"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangBereit_NichtStoerung"), GetLeftPos("K1Data.AusgangBereit_NichtStoerung"), GetTopPos("K1Data.AusgangBereit_NichtStoerung"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangZuendung"), GetLeftPos("K1Data.AusgangZuendung"), GetTopPos("K1Data.AusgangZuendung"), 14.5F, 14.5F)
                ' AusgangLV is drawn at 16 pixels, slightly larger than the 14.5-pixel dots used
                ' for every other signal.
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangLV"), GetLeftPos("K1Data.AusgangLV"), GetTopPos("K1Data.AusgangLV"), 16, 16)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangV1"), GetLeftPos("K1Data.AusgangV1"), GetTopPos("K1Data.AusgangV1"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangV2"), GetLeftPos("K1Data.AusgangV2"), GetTopPos("K1Data.AusgangV2"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangV3"), GetLeftPos("K1Data.AusgangV3"), GetTopPos("K1Data.AusgangV3"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangV4"), GetLeftPos("K1Data.AusgangV4"), GetTopPos("K1Data.AusgangV4"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangGeblaese"), GetLeftPos("K1Data.AusgangGeblaese"), GetTopPos("K1Data.AusgangGeblaese"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangReglerfreigabe"), GetLeftPos("K1Data.AusgangReglerfreigabe"), GetTopPos("K1Data.AusgangReglerfreigabe"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangKlappeZuend"), GetLeftPos("K1Data.AusgangKlappeZuend"), GetTopPos("K1Data.AusgangKlappeZuend"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangKlappeZu"), GetLeftPos("K1Data.AusgangKlappeZu"), GetTopPos("K1Data.AusgangKlappeZu"), 14.5F, 14.5F)
                grfxOrig.FillEllipse(GetColor("K1Data.AusgangKlappeAuf"), GetLeftPos("K1Data.AusgangKlappeAuf"), GetTopPos("K1Data.AusgangKlappeAuf"), 14.5F, 14.5F)
                ' The Graphics object is released before the bitmap is handed over, so all drawing
                ' is finished by then.
                grfxOrig.Dispose()
                Dim oldImage As Image = PictureBox2.Image
                PictureBox2.Image = bmOrig
                ' The previous overlay is disposed after the swap so the bitmaps do not pile up
                ' from tick to tick. It is skipped when the old image is PictureBox1's own
                ' picture, because that image is still in use there.
                If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBox1.Image Then oldImage.Dispose()
            End If
            ChckBxStart.Checked = myDevice.K1Data.EingangStart
            ChckBxVentilation.Checked = myDevice.K1Data.EingangVentilieren
            ChckBxReset.Checked = myDevice.K1Data.EingangReset
            ChkBxStart2.Checked = myDevice.K1Data.EingangStart_HB
            ChkBxMenox.Checked = myDevice.K1Data.EingangMenox
            ChckBxTC_POC.Checked = myDevice.K1Data.EingangTC_POC
            ChckBxSK.Checked = myDevice.K1Data.EingangSK
            ChckBxDWLuft.Checked = myDevice.K1Data.EingangDW_Luft
            ChckBxDWPurge.Checked = myDevice.K1Data.EingangDW_Purge
            ChckBxDI_HT.Checked = myDevice.K1Data.EingangDI_HT
            ChckBxPurge.Checked = myDevice.K1Data.EingangPurge
            chckBxOpt5.Checked = myDevice.K1Data.EingangOpt5
            chckbxRMKlappe.Checked = myDevice.K1Data.EingangRM_Klappe
            ChckBxOpt1.Checked = myDevice.K1Data.EingangOpt1
            ChckBxOpt2.Checked = myDevice.K1Data.EingangOpt2
            ChckBxOpt3.Checked = myDevice.K1Data.EingangOpt3
            ChckBxOpt4.Checked = myDevice.K1Data.EingangOpt4
            ChckBxFremdlicht.Checked = myDevice.K1Data.EingangFremdlicht1
            ChckBxFremdlicht2.Checked = myDevice.K1Data.EingangFremdlicht2
            ChckBxNetz.Checked = myDevice.K1Data.eNetz_AC_bit
            ChckBxTA_ON_OFF.Checked = myDevice.K1Data.eTA_on_off_taster
            ChckBxTA_Info.Checked = myDevice.K1Data.eTA_infotaste_bit
            ChckBxNFS_R_UA.Checked = myDevice.K1Data.eNFS_R_UA_bit
            ChckBxNFS_R_Regfrei.Checked = myDevice.K1Data.eNFS_R_regfrei_bit
            ChckBxFS_R_V3.Checked = myDevice.K1Data.eFS_R_V3_bit
            ChckBxFS_R_V4.Checked = myDevice.K1Data.eFS_R_V4_bit

            ChckBxFlamme.Checked = myDevice.K1Data.Flammenbit1
            ChckBxFlamme2.Checked = myDevice.K1Data.Flammenbit2
            ChckBxZuendung.Checked = myDevice.K1Data.AusgangZuendung
            ChkBxLuftHL.Checked = myDevice.K1Data.AusgangLuft
            ChckBxV1.Checked = myDevice.K1Data.AusgangV1
            chckbxv2.Checked = myDevice.K1Data.AusgangV2
            ChckBxV3.Checked = myDevice.K1Data.AusgangV3
            ChckBxBetriebsmeldung.Checked = myDevice.K1Data.AusgangBetriebsmeldung
            ChkBxBetr_Stoer.Checked = myDevice.K1Data.AusgangBereit_NichtStoerung
            ChckBxStoermeldung.Checked = myDevice.K1Data.AusgangStoermeldung
            ChkBxBetrieb1.Checked = myDevice.K1Data.AusgangBetrieb1
            ChkBxBetrieb2.Checked = myDevice.K1Data.AusgangBetrieb2
            ChckBxKlappeAUF.Checked = myDevice.K1Data.AusgangKlappeAuf
            ChckBxKlappeZU.Checked = myDevice.K1Data.AusgangKlappeZu
            ChckBxKlappeZUEND.Checked = myDevice.K1Data.AusgangKlappeZuend
            ChckBxReglerfreigabe.Checked = myDevice.K1Data.AusgangRegfrei
            ChckBxV4.Checked = myDevice.K1Data.AusgangV4
            ChckBxFS_UA_Relais.Checked = myDevice.K1Data.AusgangFS_UA_REL
            ChckBxFS_ZuendRelais.Checked = myDevice.K1Data.aFS_Zuend
            ChckBxNFS_Check.Checked = myDevice.K1Data.aNFS_Check
            ' SetEdit gets a slot number from 1 to 9 and a raw value. The slot numbers must stay
            ' in step with however ProcessEdit maps them to its fields.
            myDevice.ProcessEdit.SetEdit(1, myDevice.K1Data.Netzspannung)
            myDevice.ProcessEdit.SetEdit(2, myDevice.K1Data.Restlaufzeit_TC)
            ' GetCbbxText also sets the selection of CbBxHBStep here and of cbBxBetriebsStatus
            ' below. The release logic further down reads those SelectedIndex values, so these
            ' calls must run before it.
            TxtBxHBStep.Text = GetCbbxText(CbBxHBStep, myDevice.K1Data.StepHB)
            TxtBxHBModus.Text = GetCbbxText(CbBxHBModus, myDevice.K1Data.ModusHB)
            myDevice.ProcessEdit.SetEdit(3, myDevice.K1Data.Restlaufzeit)
            ' SetIndex only changes the selection; unlike GetCbbxText it returns no text.
            SetIndex(CbBxCOMAccess, myDevice.K1Data.StatusCom)
            myDevice.ProcessEdit.SetEdit(4, myDevice.K1Data.StatusCom)
            myDevice.ProcessEdit.SetEdit(5, myDevice.K1Data.Flammenstrom)
            TxtBxFlammenstrom.Text = myDevice.K1Data.Flammenstrom.ToString
            myDevice.ProcessEdit.SetEdit(6, myDevice.K1Data.Flammenstrom2)
            TxtBxFlammenstrom2.Text = myDevice.K1Data.Flammenstrom2.ToString
            myDevice.ProcessEdit.SetEdit(7, myDevice.K1Data.Bus_Ausgang_0)
            myDevice.ProcessEdit.SetEdit(8, myDevice.K1Data.Bus_Ausgang_1)
            myDevice.ProcessEdit.SetEdit(9, myDevice.K1Data.Bus_Eingang_0)
            ' ECodeToerror turns the warning and fault codes into display text.
            TxtBxWCode.Text = ECodeToerror(myDevice.K1Data.WCode)
            TxtBxFCode.Text = ECodeToerror(myDevice.K1Data.FCode)
            TxtBxGeraeteStatus.Text = GetCbbxText(CbbxGeraeteStatus, myDevice.K1Data.StatusGeraet)
            TxtBxBetriebsStatus.Text = GetCbbxText(cbBxBetriebsStatus, myDevice.K1Data.StatusBrenner)

            ' Works like a latch. Once the release is on, it stays on over a wider set of states:
            ' status 5, 11 or 15, step 17, 18, 20 or 21, or the flap adjustment case. To switch it
            ' on, it needs status 11 or the flap case. For example, status 5 keeps an active
            ' release but cannot start one.
            If bRegfreigabe Then
                ' Under Option Strict Off, BtnHBBack.Tag = 1 is compared late-bound with the
                ' number 1.
                bRegfreigabe = ((cbBxBetriebsStatus.SelectedIndex = 11 Or cbBxBetriebsStatus.SelectedIndex = 5 Or cbBxBetriebsStatus.SelectedIndex = 15 Or CbBxHBStep.SelectedIndex = 17 Or CbBxHBStep.SelectedIndex = 18 Or CbBxHBStep.SelectedIndex = 20 Or CbBxHBStep.SelectedIndex = 21) Or (CbBxKlappeJust.SelectedIndex = 3 And BtnHBBack.Tag = 1))
            Else
                bRegfreigabe = (cbBxBetriebsStatus.SelectedIndex = 11 Or (CbBxKlappeJust.SelectedIndex = 3 And BtnHBBack.Tag = 1))
            End If
            ' Worked out again on every valid tick with no memory of the last value: on for status
            ' index 11, 5, 15, 17 or 18, and off for anything else.
            bRegfreigabeButtons = (cbBxBetriebsStatus.SelectedIndex = 11 Or cbBxBetriebsStatus.SelectedIndex = 5 Or cbBxBetriebsStatus.SelectedIndex = 15 Or cbBxBetriebsStatus.SelectedIndex = 17 Or cbBxBetriebsStatus.SelectedIndex = 18)
            ChkBxFreigabeButtons.Checked = bRegfreigabeButtons
            ' Restlaufzeit, not Restlaufzeit_TC, feeds this text field. Restlaufzeit_TC goes only
            ' to edit slot 2.
            RestlaufzeitTC = myDevice.K1Data.Restlaufzeit

            ' The raw value is treated as tenths: integer division by 10 gives the whole part and
            ' Mod 10 gives the single digit after the point. For example, 123 shows as 12.3 and 7
            ' shows as 0.7.
            RestLaufZeitTC_s = RestlaufzeitTC \ 10
            RestLaufZeitTC_ms = RestlaufzeitTC Mod 10
            RestlaufzeitTCStr = RestLaufZeitTC_s.ToString & "." & RestLaufZeitTC_ms.ToString
            TxtBxRestlaufzeit.Text = RestlaufzeitTCStr
            ' These pass a combo's own SelectedIndex back in, so they only read the current item
            ' text. With no selection (-1) the result is an empty string.
            TxtBxProcessP69.Text = GetCbbxText(CbbxP69, CbbxP69.SelectedIndex)
            TxtBxProcessP70.Text = GetCbbxText(CbbxP70, CbbxP70.SelectedIndex)
            TxtBxProcessP71.Text = GetCbbxText(CbbxP71, CbbxP71.SelectedIndex)
            TxtBxProcessP72.Text = GetCbbxText(CbbxP72, CbbxP72.SelectedIndex)
            TxtBxProcessP73.Text = GetCbbxText(CbbxP73, CbbxP73.SelectedIndex)

            ReDim sdata(1)
            sdata(0) = 5
            sdata(1) = 1

            ' The flag is cleared before the request goes out. Only a new reply can set it again,
            ' which stops the same set from being shown on the next tick.
            myDevice.K1Data.DataValid = False
            myDevice.myDataInterface.DataExchangeRequest(myDevice, 1, sdata)
            ' A request has just gone out, so the timeout count starts again from zero.
            iCountTimeout = 0

            'Heatbalance
            VisuHBStatus()
            ' HBCounter goes back to 0 at 255 before IncHBCnt runs, which keeps it inside a byte.
            ' The Mod 8 and Mod 16 tests below use the value after that call.
            If (HBCounter = 255) Then
                HBCounter = 0
            End If
            IncHBCnt()
            'Read Back of SimuInputs?
            If (((HBCounter Mod 8) = 0) Or CbBxHBStep.SelectedIndex = 4) Then 'K8-Aufruf
                ' Commands are sent only in mode index 3 or 4. In any other mode the counter still
                ' advances but nothing is sent.
                If (CbBxHBModus.SelectedIndex = 3 Or CbBxHBModus.SelectedIndex = 4) Then 'Aktiv
                    If CbBxHBStep.SelectedIndex = 4 Then
                        ' getSimuInputs fills SimuInputs through its argument. The result is sent
                        ' with command 13 in place of CurrentHBCmd.
                        Call getSimuInputs(SimuInputs)
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, 32770, 5, 1, HBMasterAdr, HBCounter, 13, SimuInputs, 0, 0, 0, 0, 0)
                    Else
                        ' Outside step 4 the command is CurrentHBCmd, and the simulated input byte
                        ' is sent as 0.
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, 32770, 5, 1, HBMasterAdr, HBCounter, CurrentHBCmd, 0, 0, 0, 0, 0, 0)
                    End If
                End If
            End If

            ' One info-number read goes out on every sixteenth counter value. It asks for number
            ' 3810, with Content already set to 32768 and Result set to 0 before the request is
            ' sent.
            If (HBCounter Mod 16 = 0) Then 'Alle 1s
                ReDim ItCbBx(0)
                ItCbBx(0) = New TalriZo.Types.clsInfoNumberContent
                ItCbBx(0).Content = 32768
                ItCbBx(0).Result = 0
                ItCbBx(0).InfoNumber = 3810
                myDevice.myDataInterface.ReadInfoNumbers_ID(myDevice, 50, ItCbBx)            'Check Fault Ack is off, when F1 ist on
            End If
        End If

        ' Elapsed time is worked out as ticks times the timer interval. With a 100 ms interval the
        ' values are reset on the 21st tick without a reply (21 × 100 = 2100 > 2000). A longer
        ' interval reaches the limit in fewer ticks.
        If iCountTimeout * TimerProzesswerte.Interval > 2000 Then
            'Waehrend Timeoutzeit keine Prozessdaten gelesen
            'alle Prozesswerte auf ungueltig setzen
            ResetProcessvalues()

            'neu Abfragen
            ReDim sdata(1)
            sdata(0) = 5
            sdata(1) = 1

            ' Same order as the normal path: clear the flag, send the request, reset the count. A
            ' late reply from the old request can still set DataValid.
            myDevice.K1Data.DataValid = False
            myDevice.myDataInterface.DataExchangeRequest(myDevice, 1, sdata)
            iCountTimeout = 0


        End If

    End Sub

    ''' <summary>
    ''' Sets which parameter controls can be used, based on type codes found in the form title after
    ''' the first "(".
    ''' </summary>
    Private Sub DisableParas()

        Dim TypH() As String

        ' Splits at the first "(" only, into at most two parts. The code after it reads element 1,
        ' so it expects the title to contain "(".
        TypH = Split(Me.Text, "(", 2)
        ' Parametrierung der Steuergeraete GS61.6x
        If TypH(1).IndexOf("C1") > 0 Then 'C1 nur BCU560
            CbbxP51.Enabled = True
            CbbxP52.Enabled = True
            TxtBxP56.Enabled = True
            TxtBxP59.Enabled = True
        End If

        'Neue Visu für 3.Rev
        If TypH(1).IndexOf("D0") > 0 Then 'D0 für G27
            ' If the title holds both D0 and D1 or D2, the later test wins and the control ends up
            ' enabled.
            CbbxP06_dyn.Enabled = False
        End If
        If TypH(1).IndexOf("D1") > 0 Or TypH(1).IndexOf("D2") > 0 Then 'D1 für G25
            CbbxP06_dyn.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Selects the list entry for a raw value, or clears the selection when the value has no entry.
    ''' </summary>
    Private Sub SetIndex(ByRef cbbx As ComboBox, ByVal value As UInt16)

        ' Count - 1 is -1 for an empty list, so any UInt16 value clears the selection there. In a
        ' 12-item list, 11 is the highest value that selects an entry.
        If value > cbbx.Items.Count - 1 Then
            cbbx.SelectedIndex = -1
        Else
            ' The assignment is skipped when the entry is already selected.
            If cbbx.SelectedIndex <> value Then
                cbbx.SelectedIndex = value
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the display text for a raw value and selects the matching entry as a side effect,
    ''' which the timer's release logic then reads.
    ''' </summary>
    Private Function GetCbbxText(ByRef cbbx As ComboBox, ByVal value As Int16) As String

        ' A negative value clears the selection and gives an empty string, which is also what
        ' callers get when they pass SelectedIndex while nothing is selected.
        If value < 0 Then
            cbbx.SelectedIndex = -1
            Return ""
        ElseIf value > cbbx.Items.Count - 1 Then
            ' An out-of-range value clears the selection but still shows the raw number. For
            ' example, 15 in a 12-item list displays "15".
            cbbx.SelectedIndex = -1
            Return value.ToString
        Else
            cbbx.SelectedIndex = value
            ' Selecting first and then reading SelectedItem makes the returned text match the
            ' entry now shown in the combo box.
            Return cbbx.SelectedItem.ToString
        End If

    End Function


End Class
