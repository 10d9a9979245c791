' Puts data read from or written to the device into the form's controls, with the TimerK5 tick
' handler as the driver. Each tick, the handler polls one pending-transfer flag per area in the
' shared DataRW array and checks that area's state value on myDevice. When a transfer completes,
' it resets the state to None, clears the flag and refreshes the screen; when one aborts, it shows
' the stored message. The Show helpers copy valid entries from the myDevice item lists into edit
' collections or text boxes. For counters, they combine a stored low part with the entry's
' Userdata as a high part scaled by 65536. The timer keeps running only while at least one DataRW
' flag is still set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports TalriZo
Imports TalriZo.Types

Partial Public Class frmDeviceBCU560
	Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage


    ''' <summary>
    ''' For each valid K5UserCounter entry whose info number is in the fixed list, writes a combined
    ''' value into UserCounterEdit at slot K5Code - 1. The value stored under K5Code - 1 is the low
    ''' part and this entry's Userdata is the high part. Example: stored 100 and Userdata 2 give 100
    ''' + 2 * 65536 = 131172. Entries with other codes, or with DataValid False, are left out.
    ''' </summary>
    Private Sub ShowUserCounter()
        Dim Anz As Integer
        Dim icnt As Integer
        Dim K5Code As UShort
        ' Anz is the last index, so the loop covers the whole array; an empty array gives -1 and
        ' the loop body never runs.
        Anz = myDevice.K5UserCounter.ViewItemInfonumber.Length - 1
        For icnt = 0 To Anz

            If myDevice.K5UserCounter.ViewItemInfonumber(icnt).DataValid Then

                K5Code = myDevice.K5UserCounter.ViewItemInfonumber(icnt).InfoNumber
                Select Case K5Code
                    Case 3759, 3763, 3771, 3773, 3781, 3757, 3761, 3775, 3777, 3779, 3783, 3787, 3769, 3789, 4254, _
                         3765, 3767, 4353, 3837, 3845, 3849, 3853, 3857, 3865, 3791, 4345, 4260, 3869, 3897, 3899, _
                         3901, 4256, 3909, 3913, 3915, 3917, 3919, 3925, 4349, 3927
                        ' Both the read and the write use K5Code - 1, so the displayed counter
                        ' sits at the slot of the lower code, not at the code of this entry.
                        myDevice.UserCounterEdit.SetEdit(K5Code - 1, myDevice.K5UserCounter.GetValue(K5Code - 1) + 65536 * myDevice.K5UserCounter.ViewItemInfonumber(icnt).Userdata)
                    Case Else
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies every valid K5Stat entry into RalravioStatEdit. The first time a code is seen, its
    ''' edit is created with the text from GetFcodeText, so the collection grows to match the codes
    ''' the device sends.
    ''' </summary>
    Private Sub ShowStat()
        Dim Anz As Integer
        Dim icnt As Integer
        Dim K5Code As UShort
        Anz = myDevice.K5Stat.ViewItemInfonumber.Length - 1
        For icnt = 0 To Anz

            If myDevice.K5Stat.ViewItemInfonumber(icnt).DataValid Then
                K5Code = myDevice.K5Stat.ViewItemInfonumber(icnt).InfoNumber

                ' ItemAvail guards AddItem, so a code already present is only updated, not added a
                ' second time.
                If myDevice.RalravioStatEdit.ItemAvail(K5Code) Then
                    myDevice.RalravioStatEdit.SetEdit(K5Code, myDevice.K5Stat.ViewItemInfonumber(icnt).Userdata)
                Else
                    myDevice.RalravioStatEdit.AddItem(K5Code, GetFcodeText(K5Code))
                    myDevice.RalravioStatEdit.SetEdit(K5Code, myDevice.K5Stat.ViewItemInfonumber(icnt).Userdata)
                End If

                ' The layout in PanelErrors1 is redone once per pass, after the last entry;
                ' because this check sits inside the DataValid branch, it runs only when that last
                ' entry is itself valid.
                If icnt = myDevice.K5Stat.ViewItemInfonumber.Length - 1 Then
                    ArrangeEdits(myDevice.RalravioStatEdit, PanelErrors1)
                End If
            Else
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same scheme as ShowUserCounter, but it reads K5StatCounter and writes RalravioCounterEdit:
    ''' listed codes get the value stored under K5Code - 1 plus 65536 times this entry's Userdata.
    ''' </summary>
    Private Sub ShowStatCounter()
        Dim Anz As Integer
        Dim icnt As Integer
        Dim K5Code As UShort

        Anz = myDevice.K5StatCounter.ViewItemInfonumber.Length - 1
        For icnt = 0 To Anz

            If myDevice.K5StatCounter.ViewItemInfonumber(icnt).DataValid Then
                K5Code = myDevice.K5StatCounter.ViewItemInfonumber(icnt).InfoNumber

                Select Case K5Code
                    Case 3459, 3463, 3471, 3473, 3481, 3493, 3457, 3461, 3477, 3467, 3495, 3467, 3469, 3497, 3483, _
                         3475, 3831, 3835, 3839, 3843, 3847, 3851, 3855, 3859, 3863, 3499, 3867, 4252, 3465, 4258, _
                         4351, 4347, 3479
                        myDevice.RalravioCounterEdit.SetEdit(K5Code - 1, myDevice.K5StatCounter.GetValue(K5Code - 1) + 65536 * myDevice.K5StatCounter.ViewItemInfonumber(icnt).Userdata)
                    ' Codes not in the list fall through here and change nothing.
                    Case Else
                End Select
            Else
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the ten pairs of error and hour text boxes from K9_Hist_Stream, slot by slot: entry 0
    ''' goes to TxtBxError1/TxtBxErrorHour1 and entry 9 to TxtBxError10/TxtBxErrorHour10. Entries
    ''' past index 9 have no case and are not shown.
    ''' </summary>
    Private Sub Show_Detailed_History()
        Dim icnt, Anz As UShort
        Anz = myDevice.K9_Hist_Stream.Length - 1

        For icnt = 0 To Anz
            ' Only entries that are valid and carry a nonzero ECode_s are written; for the rest,
            ' the boxes keep whatever they showed before, since nothing clears them here. Both
            ' operands of And are always evaluated.
            If myDevice.K9_Hist_Stream(icnt).valid And myDevice.K9_Hist_Stream(icnt).ECode_s > 0 Then
                Select Case icnt
                    Case 0
                        ' ECodeToerror turns the code into display text, while Std is shown as its
                        ' plain string form.
                        TxtBxError1.Text = ECodeToerror(myDevice.K9_Hist_Stream(icnt).ECode_s)
                        TxtBxErrorHour1.Text = myDevice.K9_Hist_Stream(icnt).Std.ToString
                    Case 1
                        TxtBxError2.Text = ECodeToerror(myDevice.K9_Hist_Stream(icnt).ECode_s)
                        TxtBxErrorHour2.Text = myDevice.K9_Hist_Stream(icnt).Std.ToString
                    Case 2
                        TxtBxError3.Text = ECodeToerror(myDevice.K9_Hist_Stream(icnt).ECode_s)
                        TxtBxErrorHour3.Text = myDevice.K9_Hist_Stream(icnt).Std.ToString
                    Case 3
                        TxtBxError4.Text = ECodeToerror(myDevice.K9_Hist_Stream(icnt).ECode_s)
                        TxtBxErrorHour4.Text = myDevice.K9_Hist_Stream(icnt).Std.ToString
                    Case 4
                        TxtBxError5.Text = ECodeToerror(myDevice.K9_Hist_Stream(icnt).ECode_s)
                        TxtBxErrorHour5.Text = myDevice.K9_Hist_Stream(icnt).Std.ToString
                    Case 5
                        TxtBxError6.Text = ECodeToerror(myDevice.K9_Hist_Stream(icnt).ECode_s)
                        TxtBxErrorHour6.Text = myDevice.K9_Hist_Stream(icnt).Std.ToString
                    Case 6
                        TxtBxError7.Text = ECodeToerror(myDevice.K9_Hist_Stream(icnt).ECode_s)
                        TxtBxErrorHour7.Text = myDevice.K9_Hist_Stream(icnt).Std.ToString
                    Case 7
                        TxtBxError8.Text = ECodeToerror(myDevice.K9_Hist_Stream(icnt).ECode_s)
                        TxtBxErrorHour8.Text = myDevice.K9_Hist_Stream(icnt).Std.ToString
                    Case 8
                        TxtBxError9.Text = ECodeToerror(myDevice.K9_Hist_Stream(icnt).ECode_s)
                        TxtBxErrorHour9.Text = myDevice.K9_Hist_Stream(icnt).Std.ToString
                    Case 9
                        TxtBxError10.Text = ECodeToerror(myDevice.K9_Hist_Stream(icnt).ECode_s)
                        TxtBxErrorHour10.Text = myDevice.K9_Hist_Stream(icnt).Std.ToString
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Refreshes the detailed error list first. Then it scans K5History for the entry with info
    ''' number 3459 and shows that entry's combined value in TxtBxHistAktBetriebstd.
    ''' </summary>
    Private Sub ShowHistory()
        Show_Detailed_History()


        Dim Anz As Integer
        Dim icnt As Integer
        Dim K5Code As UShort
        Anz = myDevice.K5History.ViewItemInfonumber.Length - 1
        For icnt = 0 To Anz
            If myDevice.K5History.ViewItemInfonumber(icnt).DataValid Then

                K5Code = myDevice.K5History.ViewItemInfonumber(icnt).InfoNumber
                ' A Busdata of &HFFFF sets the entry's Userdata to 0; the change is written back
                ' into the item, so it also holds for later reads of that entry.
                If myDevice.K5History.ViewItemInfonumber(icnt).Busdata = &HFFFF Then
                    myDevice.K5History.ViewItemInfonumber(icnt).Userdata = 0
                End If
                Select Case K5Code
                    Case 3459
                        ' The low part comes from the fixed code 3458 and the high part from this
                        ' entry, the same K5Code - 1 pairing the counter helpers use; with stored
                        ' 500 and Userdata 0, the box shows 500.
                        TxtBxHistAktBetriebstd.Text = (myDevice.K5History.GetValue(3458) + 65536 * myDevice.K5History.ViewItemInfonumber(icnt).Userdata).ToString
                    Case Else
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes each valid K5PowerModulStat entry into PowerModulCounterEdit at slot K5Code - 1,
    ''' using the same low-plus-65536-times-high combination but without a code list.
    ''' </summary>
    Private Sub ShowPowerModulStat()
        Dim Anz As Integer
        Dim icnt As Integer
        Dim K5Code As UShort
        Anz = myDevice.K5PowerModulStat.ViewItemInfonumber.Length - 1
        For icnt = 0 To Anz
            If myDevice.K5PowerModulStat.ViewItemInfonumber(icnt).DataValid Then
                K5Code = myDevice.K5PowerModulStat.ViewItemInfonumber(icnt).InfoNumber
                ' Code 0 is skipped so that K5Code - 1 never drops below zero.
                If K5Code <> 0 Then
                    myDevice.PowerModulCounterEdit.SetEdit(K5Code - 1, myDevice.K5PowerModulStat.GetValue(K5Code - 1) + 65536 * myDevice.K5PowerModulStat.ViewItemInfonumber(icnt).Userdata)
                End If
            Else
            End If
        Next
    End Sub

    ''' <summary>
    ''' Polls all pending transfers on each tick. Each DataRW index flags one area: 0 K5Paras, 7 HW
    ''' parameters, 1 TxtBxKundenName, 6 PIN, 2 and 9 user statistics and user counters, 3 and 8
    ''' statistics and counters, 4 history, 5 K5PowerModulStat. A set flag means that area's state
    ''' on myDevice must still be checked.
    ''' </summary>
    Private Sub TimerK5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerK5.Tick
        Dim wrongpin As Boolean
        Dim i As Integer
        Dim nochmal As Boolean

        ' A wrong PIN cancels everything: the timer stops, every DataRW flag is cleared and the
        ' handler returns before any state is polled. bWrongPin is reset first so the next tick
        ' does not report it again.
        wrongpin = myDevice.bWrongPin
        If wrongpin Then
            Disable_enable_buttons()
            TimerK5.Enabled = False
            myDevice.bWrongPin = False
            For i = 0 To DataRW.Length - 1
                DataRW(i) = False
            Next
            MessageBox.Show(msg("WrongPin"))
            ' Called a second time because the first call ran while the flags were still set.
            Disable_enable_buttons()
            Exit Sub
        End If

        Dim ReadCountFinished As Boolean
        Dim ReadStatFinished As Boolean
        Dim RalravioWert As String

        Dim K9_Count_Name As UShort
        Dim Anz As Integer
        Dim icnt As Integer
        If DataRW(0) Then ' einstellungen
            ' While the read is pending, ShowParas is called with False on every tick. Once
            ' ReadingReady is seen, it is called again with True, followed by the dependent
            ' arrangements and checks.
            ShowParas(myDevice.K5Paras, False)
            If myDevice.StateParaRW = clsDeviceBCU560.eStatePara.ReadingReady Then
                myDevice.StateParaRW = clsDeviceBCU560.eStatePara.None
                DataRW(0) = False

                ShowParas(myDevice.K5Paras, True)

            ArrangeP78()
            ArrangeP04()
            ArrangeP06()
            ArrangeP09()
                ' CbbxP40 is enabled only when HWParasStr contains F1, and CbBxP68 is disabled
                ' when it contains F0.
                CbbxP40.Enabled = HWParasStr.Contains("F1")
            CbBxP68.Enabled = Not HWParasStr.Contains("F0")
            check_paras()

            SetParaContent()

            End If
            ' After a write, TimerServices is restarted before the completion message is shown.
            If myDevice.StateParaRW = clsDeviceBCU560.eStatePara.WritingReady Then
                myDevice.StateParaRW = clsDeviceBCU560.eStatePara.None
                DataRW(0) = False
                SetParaContent()

                TimerServices.Enabled = True
                MessageBox.Show("Data transfer finished")
            End If
            ' This Abort check runs before the EthernetRequest branch below. An Abort set there is
            ' therefore reported on the next tick, which shows MessageStateParaRW and clears
            ' DataRW(0).
            If myDevice.StateParaRW = clsDeviceBCU560.eStatePara.Abort Then
                myDevice.StateParaRW = clsDeviceBCU560.eStatePara.None
                DataRW(0) = False
                MessageBox.Show(myDevice.MessageStateParaRW)
            End If
            If myDevice.StateParaRW = clsDeviceBCU560.eStatePara.EthernetRequest Then
                ' The timer is stopped while the modal dialogs are open, so further ticks cannot
                ' enter this branch again; it is restarted at the end of the branch.
                TimerK5.Enabled = False
                nochmal = False
                ' nochmal ends up True on every path except one: a Yes answer, then a dialog Match
                ' above 0, then a password equal to CodierschalterAdr.
                If MessageBox.Show("Selected Device is in Progmode?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Dim a As New frmPasswordDlg
                    ' Formular initialisieren

                    Call changePWD(a)
                    a.bDevice_ID = True
                    ' Masking is turned off while the dialog asks for the device value and
                    ' restored right after it closes; bDevice_ID is True only for that time.
                    a.tbPassword.PasswordChar = ""
                    a.tbPassword.UseSystemPasswordChar = False
                    a.ShowDialog()
                    a.bDevice_ID = False
                    a.tbPassword.UseSystemPasswordChar = True
                    a.tbPassword.PasswordChar = "*"
                    If a.Match > 0 Then '(1=richtig ,2=falsch)

                        ' The entered text is converted with CUShort and compared with
                        ' CodierschalterAdr. On a match, the state becomes Ethernet_OK and
                        ' SetProgrammingModeResult is called with no error and &H81.
                        If myDevice.Identification.CodierschalterAdr = CUShort(a.Password) Then
                            myDevice.StateParaRW = clsDeviceBCU560.eStatePara.Ethernet_OK
                            myDevice.SetProgrammingModeResult(e_ErrorType.et_NoErrorOccured, &H81)
                        Else
                            nochmal = True
                        End If
                    Else
                        nochmal = True
                    End If
                    a.Dispose()
                Else
                    nochmal = True
                End If
                ' Any failed path switches programming mode off and sets Abort with the text
                ' "Abort!", which the Abort branch above shows on a later tick.
                If nochmal Then
                    myDevice.myDataInterface.SetProgrammingMode(myDevice, False)
                    myDevice.StateParaRW = clsDeviceBCU560.eStatePara.Abort
                    myDevice.MessageStateParaRW = "Abort!"
                End If
                TimerK5.Enabled = True
            End If
        End If

        If DataRW(7) Then ' einstellungen
            ' ShowHWParas runs on each tick while the HW read is pending, and once more after
            ' ReadingReady.
            ShowHWParas()
            If myDevice.StateHWParaRW = clsDeviceBCU560.eStatePara.ReadingReady Then
                myDevice.StateHWParaRW = clsDeviceBCU560.eStatePara.None
                DataRW(7) = False
                ShowHWParas()
                ProgBarParas.Visible = False
                DisplayVariantParameters()
            End If
            If myDevice.StateHWParaRW = clsDeviceBCU560.eStatePara.Abort Then
                myDevice.StateHWParaRW = clsDeviceBCU560.eStatePara.None
                DataRW(7) = False
                MessageBox.Show(myDevice.MessageStateHWParaRW)
            End If
        End If

        If DataRW(1) Then ' Kundenname
            ' Read and write completion both put GetKdName into TxtBxKundenName and refresh the
            ' form title through SetFrmText; only a completed read also hides ProgBarParas.
            If myDevice.StateKdNameRW = clsDeviceBCU560.eStatePara.ReadingReady Then
                myDevice.StateKdNameRW = clsDeviceBCU560.eStatePara.None

                TxtBxKundenName.Text = myDevice.GetKdName
                Call SetFrmText()
                DataRW(1) = False

                ProgBarParas.Visible = False
            End If
            If myDevice.StateKdNameRW = clsDeviceBCU560.eStatePara.WritingReady Then
                myDevice.StateKdNameRW = clsDeviceBCU560.eStatePara.None
                TxtBxKundenName.Text = myDevice.GetKdName
                Call SetFrmText()
                DataRW(1) = False
            End If
            If myDevice.StateKdNameRW = clsDeviceBCU560.eStatePara.Abort Then
                myDevice.StateKdNameRW = clsDeviceBCU560.eStatePara.None
                DataRW(1) = False
                MessageBox.Show(myDevice.MessageStateKdNameRW)
            End If
        End If

        If DataRW(6) Then
            ' Both new-PIN boxes are emptied on write completion and on abort, so the typed PIN
            ' does not remain on screen.
            If myDevice.StatePINRW = clsDeviceBCU560.eStatePara.WritingReady Then
                myDevice.StatePINRW = clsDeviceBCU560.eStatePara.None
                TxtBxNewPIN.Text = ""
                TxtBxNewPIN2.Text = ""
                DataRW(6) = False
            End If
            If myDevice.StatePINRW = clsDeviceBCU560.eStatePara.Abort Then
                myDevice.StatePINRW = clsDeviceBCU560.eStatePara.None
                TxtBxNewPIN.Text = ""
                TxtBxNewPIN2.Text = ""
                DataRW(6) = False
                MessageBox.Show(myDevice.MessageStatePINRW)
            End If
            ' Same confirmation flow as for the parameters, but it drives StatePINRW and
            ' MessageStatePINRW; its Abort is also reported on a later tick, because the Abort
            ' check comes first.
            If myDevice.StatePINRW = clsDeviceBCU560.eStatePara.EthernetRequest Then
                TimerK5.Enabled = False
                nochmal = False
                If MessageBox.Show("Selected Device is in Progmode?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then

                    Dim a As New frmPasswordDlg
                    ' Formular initialisieren

                    Call changePWD(a)
                    a.bDevice_ID = True
                    a.tbPassword.PasswordChar = ""
                    a.tbPassword.UseSystemPasswordChar = False
                    a.ShowDialog()
                    a.bDevice_ID = False
                    a.tbPassword.UseSystemPasswordChar = True
                    a.tbPassword.PasswordChar = "*"
                    If a.Match > 0 Then '(1=richtig ,2=falsch)

                        If myDevice.Identification.CodierschalterAdr = CUShort(a.Password) Then
                            myDevice.StatePINRW = clsDeviceBCU560.eStatePara.Ethernet_OK
                            myDevice.SetProgrammingModeResult(e_ErrorType.et_NoErrorOccured, &H81)
                        Else
                            nochmal = True
                        End If
                    Else
                        nochmal = True
                    End If
                    a.Dispose()
                Else
                    nochmal = True
                End If
                If nochmal Then
                    myDevice.myDataInterface.SetProgrammingMode(myDevice, False)
                    myDevice.StatePINRW = clsDeviceBCU560.eStatePara.Abort
                    myDevice.MessageStatePINRW = "Abort!"
                End If
                TimerK5.Enabled = True
            End If
        End If

        'Verbrauchserfassung Count
        If DataRW(2) Then
            ' Completion of the user statistics read normally follows K5UserStat. When that list
            ' has no entries, K5UserCounter decides instead, and the read counts as unfinished for
            ' as long as CustomStat_stream is True.
            ReadCountFinished = myDevice.TransferReady(myDevice.K5UserStat, False)
            If myDevice.K5UserStat.getanz = 0 Then ' Wenn es keine USData gibt, gibt es trotzdem noch UserCount
                ReadCountFinished = myDevice.TransferReady(myDevice.K5UserCounter, False)
                If myDevice.CustomStat_stream = True Then
                    ReadCountFinished = False
                End If
            End If


            ' Both lists are redrawn on every tick, so values appear as they arrive.
            Call ShowUserStat()
            Call ShowUserCounter()
            ' The bar takes GetProgressStatus from K5UserCounter until that list is ready, then
            ' from K5UserStat; while DataRW(9) is set, the DataRW(9) block below advances it
            ' instead.
            If Not DataRW(9) Then
                If Not myDevice.TransferReady(myDevice.K5UserCounter, False) Then
                    Me.ProgressBarUserStat.Value = myDevice.K5UserCounter.GetProgressStatus
                Else
                    Me.ProgressBarUserStat.Value = myDevice.K5UserStat.GetProgressStatus
                End If
            End If
            Me.ProgressBarUserStat.Visible = Not ReadCountFinished
            DataRW(2) = Not ReadCountFinished
            ' An unfinished read also sets DataRW(9). The counter stream block further down then
            ' runs in this same tick, and on the next tick the GetProgressStatus update above is
            ' skipped.
            DataRW(9) = Not ReadCountFinished
            If ReadCountFinished Then SetStatContent()

            ' While a write is in progress, the flag stays set even if the read part reports
            ' finished, so polling continues until WritingReady or Abort.
            If myDevice.StateUserStatRW = clsDeviceBCU560.eStatePara.Writing Then DataRW(2) = True

            ' A completed write clears the shown user statistics and then refreshes the page
            ' through SetStatContent.
            If myDevice.StateUserStatRW = clsDeviceBCU560.eStatePara.WritingReady Then
                myDevice.StateUserStatRW = clsDeviceBCU560.eStatePara.None
                DataRW(2) = False
                ClearUserStat("0")
                SetStatContent()
            End If
            If myDevice.StateUserStatRW = clsDeviceBCU560.eStatePara.Abort Then
                myDevice.StateUserStatRW = clsDeviceBCU560.eStatePara.None
                DataRW(2) = False
                MessageBox.Show(myDevice.MessageStateUserStaRW)
            End If


        End If

        If DataRW(3) Then
            Call ShowStat()
            Call ShowStatCounter()
            ' Same completion rule as for the user statistics: K5Stat decides, or K5StatCounter
            ' when K5Stat is empty, and the read is held unfinished while Stat_stream is True.
            ReadStatFinished = myDevice.TransferReady(myDevice.K5Stat, False)
            If myDevice.K5Stat.getanz = 0 Then '' Wenn es keine USData gibt, gibt es trotzdem noch UserCount
                ReadStatFinished = myDevice.TransferReady(myDevice.K5StatCounter, False)
                If myDevice.Stat_stream Then ReadStatFinished = False
            End If

            If Not DataRW(8) Then
                If Not myDevice.TransferReady(myDevice.K5StatCounter, False) Then
                    Me.ProgressBarStat.Value = myDevice.K5StatCounter.GetProgressStatus
                Else
                    Me.ProgressBarStat.Value = myDevice.K5Stat.GetProgressStatus
                End If
            End If

            Me.ProgressBarStat.Visible = Not ReadStatFinished
            ' On completion, the bar is reset to 0 so it starts empty next time.
            If ReadStatFinished Then Me.ProgressBarStat.Value = 0
            DataRW(3) = Not ReadStatFinished
            If ReadStatFinished Then SetStatContent()
        End If
        If DataRW(4) Then ' abfrage
            ShowHistory()

            ' ShowHistory has already run in this tick and runs once more after ReadingReady,
            ' before SetStatContent refreshes the page.
            If myDevice.StateHistRW = clsDeviceBCU560.eStatePara.ReadingReady Then
                myDevice.StateHistRW = clsDeviceBCU560.eStatePara.None
                DataRW(4) = False
                ShowHistory()
                SetStatContent()
            End If
            If myDevice.StateHistRW = clsDeviceBCU560.eStatePara.WritingReady Then
                myDevice.StateHistRW = clsDeviceBCU560.eStatePara.None
                DataRW(4) = False
                ClearHistory()
                SetStatContent()
            End If
            If myDevice.StateHistRW = clsDeviceBCU560.eStatePara.Abort Then
                myDevice.StateHistRW = clsDeviceBCU560.eStatePara.None
                DataRW(4) = False
                MessageBox.Show(myDevice.MessageStateHistRW)
            End If
        End If

        If DataRW(8) Then
            ' GetK9_Counter_Stream_Status(12) reports whether that stream is finished. Until then,
            ' the bar grows by 10 per tick and stops at Maximum; for example, Value 95 with
            ' Maximum 100 becomes 100, not 105.
            ReadStatFinished = myDevice.GetK9_Counter_Stream_Status(12)

            DataRW(8) = Not ReadStatFinished
            If Me.ProgressBarStat.Value < Me.ProgressBarStat.Maximum Then Me.ProgressBarStat.Value = Math.Min(Me.ProgressBarStat.Value + 10, Me.ProgressBarStat.Maximum)
            If ReadStatFinished Then
                ' This assignment is overridden by the final loop, which turns the timer back on
                ' if any flag is still set.
                TimerK5.Enabled = False
                Me.ProgressBarStat.Value = 0
                Anz = myDevice.K5StatCounter.getanz
                ' Missing counter edits are created only when RalravioCounterEdit holds fewer
                ' items than K5StatCounter.getanz. Each code is named through GetCounterText and
                ' added once, guarded by ItemAvail, and GrpBxCounter1 is laid out again
                ' afterwards.
                If myDevice.RalravioCounterEdit.GetAnz < Anz Then
                    For icnt = 0 To Anz - 1
                        K9_Count_Name = myDevice.K5StatCounter.ViewItemInfonumber(icnt).InfoNumber
                        If Not myDevice.RalravioCounterEdit.ItemAvail(K9_Count_Name) Then
                            RalravioWert = GetCounterText(K9_Count_Name)
                            myDevice.RalravioCounterEdit.AddItem(myDevice.K5StatCounter.ViewItemInfonumber(icnt).InfoNumber, GetCounterText(myDevice.K5StatCounter.ViewItemInfonumber(icnt).InfoNumber))

                        End If
                    Next
                    ArrangeEdits(myDevice.RalravioCounterEdit, GrpBxCounter1)
                End If
            End If
        End If

        If DataRW(9) Then
            ' Works like the DataRW(8) block but for the user counters, using 13, UserCounterEdit
            ' and GrpBxUserCounter1; completion also enables TCStat.
            ReadStatFinished = myDevice.GetK9_Counter_Stream_Status(13)

            DataRW(9) = Not ReadStatFinished
            If Me.ProgressBarUserStat.Value < Me.ProgressBarUserStat.Maximum Then Me.ProgressBarUserStat.Value = Math.Min(Me.ProgressBarUserStat.Value + 10, Me.ProgressBarUserStat.Maximum)
            If ReadStatFinished Then
                TCStat.Enabled = True
                TimerK5.Enabled = False
                Me.ProgressBarUserStat.Value = 0
                Anz = myDevice.K5UserCounter.getanz
                If myDevice.UserCounterEdit.GetAnz < Anz Then
                    For icnt = 0 To Anz - 1
                        K9_Count_Name = myDevice.K5UserCounter.ViewItemInfonumber(icnt).InfoNumber
                        If Not myDevice.UserCounterEdit.ItemAvail(K9_Count_Name) Then
                            RalravioWert = GetCounterText(K9_Count_Name)
                            myDevice.UserCounterEdit.AddItem(myDevice.K5UserCounter.ViewItemInfonumber(icnt).InfoNumber, GetCounterText(myDevice.K5UserCounter.ViewItemInfonumber(icnt).InfoNumber))

                        End If
                    Next
                    ArrangeEdits(myDevice.UserCounterEdit, GrpBxUserCounter1)
                End If
            End If
        End If

        If DataRW(5) Then
            Call ShowPowerModulStat()
            ' DataRW(5) stays set until K5PowerModulStat reports TransferReady, and the values are
            ' redrawn on every tick before that check.
            ReadStatFinished = myDevice.TransferReady(myDevice.K5PowerModulStat, False)
            DataRW(5) = Not ReadStatFinished
            If ReadStatFinished Then SetStatContent()
        End If
        Disable_enable_buttons()

        ' The timer is switched off, then back on only if some DataRW flag is still set, so the
        ' handler stops by itself once all transfers are done. Example: with only DataRW(5) still
        ' True, the timer keeps running; with all flags False, it stays off.
        TimerK5.Enabled = False
        For i = 0 To DataRW.Length - 1
            If DataRW(i) Then TimerK5.Enabled = True : Exit Sub
        Next

    End Sub

End Class
