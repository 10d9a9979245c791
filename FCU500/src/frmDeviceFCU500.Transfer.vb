' Polls the device's data transfers on a timer and copies finished results into the form's
' controls. TimerK5_Tick walks the DataRW slots. For each active slot it reads that channel's
' state on myDevice and refreshes the matching view. When the state reaches ReadingReady,
' WritingReady or Abort, it resets the state to None and clears the slot. The Show helpers rebuild
' 32-bit counters from a 16-bit low word plus an item's Userdata as the high word. Ethernet
' requests pause the timer and ask the user to confirm programming mode and enter the device's
' coding switch address in a password dialog that changePWD reshapes.
#Region "Imports"
#End Region

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

#Region "Fields"

#End Region

#Region "Methods"

#Region "Private Methods"
    ''' <summary>
    ''' Pushes rebuilt statistics counters into RalravioCounterEdit. Only valid items whose info
    ''' number is in the listed set count. Each value takes the low word stored one info number
    ''' below the item and the item's Userdata as the high word. The result is keyed at that lower
    ''' number, so the edit holds one entry per counter, not one per word.
    ''' </summary>
    Private Sub ShowStatCounter()
        Dim k As Integer
        For k = 0 To myDevice.K5StatCounter.ViewItemInfonumber.Length - 1
            If (myDevice.K5StatCounter.ViewItemInfonumber(k).DataValid) Then
                Dim Inf As UInt16 = myDevice.K5StatCounter.ViewItemInfonumber(k).InfoNumber
                Select Case Inf
                    ' Info numbers outside this list are ignored. The list names 3467 twice, but a
                    ' second match has no further effect.
                    Case 3459, 3463, 3471, 3473, 3481, 3493, 3457, 3461, 3477, 3467, 3495, 3467, 3469, 3497, 3483, 3475, 3831, 3835, 3839, 3843, 3847, 3851, 3855, 3859, 3863, 3499, 3867, 4252, 3465, 4258, 4351, 4347, 3479
                        ' Worked example: Userdata 2 with a low word of 100 at Inf - 1 gives 2 *
                        ' &H10000 + 100 = 131172.
                        myDevice.RalravioCounterEdit.SetEdit(CUShort(Inf - 1), myDevice.K5StatCounter.GetValue(CUShort(Inf - 1)) + &H10000 * myDevice.K5StatCounter.ViewItemInfonumber(k).Userdata)
                    Case Else
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the ten error and hour text boxes by stream position, with entry 0 going to box 1
    ''' through entry 9 going to box 10. Entries past index 9 are ignored. Boxes whose entry is
    ''' invalid or has error code 0 keep their previous text.
    ''' </summary>
    Private Sub Show_Detailed_History()
        For i As UInt16 = 0 To myDevice.K9_Hist_Stream.Length - 1
            ' And evaluates both sides. An entry must be both marked valid and carry a nonzero
            ' error code before it is shown.
            If (myDevice.K9_Hist_Stream(i).valid And (myDevice.K9_Hist_Stream(i).ECode_s > 0)) Then
                Select Case i
                    Case 0
                        Me.TxtBxError1.Text = FCodeToerror(myDevice.K9_Hist_Stream(i).ECode_s)
                        Me.TxtBxErrorHour1.Text = myDevice.K9_Hist_Stream(i).Std.ToString
                    Case &H1
                        Me.TxtBxError2.Text = FCodeToerror(myDevice.K9_Hist_Stream(i).ECode_s)
                        Me.TxtBxErrorHour2.Text = myDevice.K9_Hist_Stream(i).Std.ToString
                    Case 2
                        Me.TxtBxError3.Text = FCodeToerror(myDevice.K9_Hist_Stream(i).ECode_s)
                        Me.TxtBxErrorHour3.Text = myDevice.K9_Hist_Stream(i).Std.ToString
                    Case 3
                        Me.TxtBxError4.Text = FCodeToerror(myDevice.K9_Hist_Stream(i).ECode_s)
                        Me.TxtBxErrorHour4.Text = myDevice.K9_Hist_Stream(i).Std.ToString
                    Case 4
                        Me.TxtBxError5.Text = FCodeToerror(myDevice.K9_Hist_Stream(i).ECode_s)
                        Me.TxtBxErrorHour5.Text = myDevice.K9_Hist_Stream(i).Std.ToString
                    Case 5
                        Me.TxtBxError6.Text = FCodeToerror(myDevice.K9_Hist_Stream(i).ECode_s)
                        Me.TxtBxErrorHour6.Text = myDevice.K9_Hist_Stream(i).Std.ToString
                    Case 6
                        Me.TxtBxError7.Text = FCodeToerror(myDevice.K9_Hist_Stream(i).ECode_s)
                        Me.TxtBxErrorHour7.Text = myDevice.K9_Hist_Stream(i).Std.ToString
                    Case 7
                        Me.TxtBxError8.Text = FCodeToerror(myDevice.K9_Hist_Stream(i).ECode_s)
                        Me.TxtBxErrorHour8.Text = myDevice.K9_Hist_Stream(i).Std.ToString
                    Case 8
                        Me.TxtBxError9.Text = FCodeToerror(myDevice.K9_Hist_Stream(i).ECode_s)
                        Me.TxtBxErrorHour9.Text = myDevice.K9_Hist_Stream(i).Std.ToString
                    Case 9
                        Me.TxtBxError10.Text = FCodeToerror(myDevice.K9_Hist_Stream(i).ECode_s)
                        Me.TxtBxErrorHour10.Text = myDevice.K9_Hist_Stream(i).Std.ToString

                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the error history. When iFW is 3 or more, the detailed stream is written first. Any
    ''' valid K5History item then overwrites the same boxes, because it runs afterwards.
    ''' </summary>
    Private Sub ShowHistory()
        Dim Inf As UInt16

        If iFW >= 3 Then Show_Detailed_History()
        For k As Integer = 0 To myDevice.K5History.ViewItemInfonumber.Length - 1
            If (myDevice.K5History.ViewItemInfonumber(k).DataValid) Then
                Inf = myDevice.K5History.ViewItemInfonumber(k).InfoNumber
                ' A bus value of 65535 forces Userdata to 0, so that item adds no high word to the
                ' hour values built below.
                If myDevice.K5History.ViewItemInfonumber(k).Busdata = 65535 Then
                    myDevice.K5History.ViewItemInfonumber(k).Userdata = 0
                End If
                ' Error codes come from the odd info numbers 555 to 573, one per box. The hour
                ' boxes come from 3945 to 3954, each paired with the even number 556 to 574 that
                ' holds its low word.
                Select Case Inf
                    Case 555
                        Me.TxtBxError1.Text = FCodeToerror(CType(myDevice.K5History.GetValue(555), UInt16))
                    Case 557
                        Me.TxtBxError2.Text = FCodeToerror(CType(myDevice.K5History.GetValue(557), UInt16))
                    Case 559
                        Me.TxtBxError3.Text = FCodeToerror(CType(myDevice.K5History.GetValue(559), UInt16))
                    Case 561
                        Me.TxtBxError4.Text = FCodeToerror(CType(myDevice.K5History.GetValue(561), UInt16))
                    Case 563
                        Me.TxtBxError5.Text = FCodeToerror(CType(myDevice.K5History.GetValue(563), UInt16))
                    Case 565
                        Me.TxtBxError6.Text = FCodeToerror(CType(myDevice.K5History.GetValue(565), UInt16))
                    Case 567
                        Me.TxtBxError7.Text = FCodeToerror(CType(myDevice.K5History.GetValue(567), UInt16))
                    Case 569
                        Me.TxtBxError8.Text = FCodeToerror(CType(myDevice.K5History.GetValue(569), UInt16))
                    Case 571
                        Me.TxtBxError9.Text = FCodeToerror(CType(myDevice.K5History.GetValue(571), UInt16))
                    Case 573
                        Me.TxtBxError10.Text = FCodeToerror(CType(myDevice.K5History.GetValue(573), UInt16))
                    Case 3459
                        ' The high word comes from the 3459 item's own Userdata. The low word is
                        ' read from info number 3458.
                        Me.TxtBxHistAktBetriebstd.Text = (myDevice.K5History.GetValue(3458) + &H10000 * myDevice.K5History.ViewItemInfonumber(k).Userdata).ToString
                    Case 3945
                        ' Example: item 3947 takes its low word from 560 and fills hour box 3. Its
                        ' Userdata of 1 plus a low word of 20 shows 65556.
                        TxtBxErrorHour1.Text = (myDevice.K5History.GetValue(CUShort(556)) + &H10000 * myDevice.K5History.ViewItemInfonumber(k).Userdata).ToString
                    Case 3946
                        TxtBxErrorHour2.Text = (myDevice.K5History.GetValue(CUShort(558)) + &H10000 * myDevice.K5History.ViewItemInfonumber(k).Userdata).ToString
                    Case 3947
                        TxtBxErrorHour3.Text = (myDevice.K5History.GetValue(CUShort(560)) + &H10000 * myDevice.K5History.ViewItemInfonumber(k).Userdata).ToString
                    Case 3948
                        Me.TxtBxErrorHour4.Text = (myDevice.K5History.GetValue(CUShort(562)) + &H10000 * myDevice.K5History.ViewItemInfonumber(k).Userdata).ToString
                    Case 3949
                        Me.TxtBxErrorHour5.Text = (myDevice.K5History.GetValue(CUShort(564)) + &H10000 * myDevice.K5History.ViewItemInfonumber(k).Userdata).ToString
                    Case 3950
                        Me.TxtBxErrorHour6.Text = (myDevice.K5History.GetValue(CUShort(566)) + &H10000 * myDevice.K5History.ViewItemInfonumber(k).Userdata).ToString
                    Case 3951
                        Me.TxtBxErrorHour7.Text = (myDevice.K5History.GetValue(CUShort(568)) + &H10000 * myDevice.K5History.ViewItemInfonumber(k).Userdata).ToString
                    Case 3952
                        Me.TxtBxErrorHour8.Text = (myDevice.K5History.GetValue(CUShort(570)) + &H10000 * myDevice.K5History.ViewItemInfonumber(k).Userdata).ToString
                    Case 3953
                        Me.TxtBxErrorHour9.Text = (myDevice.K5History.GetValue(CUShort(572)) + &H10000 * myDevice.K5History.ViewItemInfonumber(k).Userdata).ToString
                    Case 3954
                        Me.TxtBxErrorHour10.Text = (myDevice.K5History.GetValue(CUShort(574)) + &H10000 * myDevice.K5History.ViewItemInfonumber(k).Userdata).ToString
                    Case Else
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds power module counters with the same low word and high word scheme as
    ''' ShowStatCounter. It takes every valid item except info number 0, not a fixed list.
    ''' </summary>
    Private Sub ShowPowerModulStat()
        Dim Inf As UInt16
        For k As Integer = 0 To myDevice.K5PowerModulStat.ViewItemInfonumber.Length - 1
            If (myDevice.K5PowerModulStat.ViewItemInfonumber(k).DataValid) Then
                Inf = myDevice.K5PowerModulStat.ViewItemInfonumber(k).InfoNumber
                ' Info number 0 is skipped because Inf - 1 would be -1, which does not fit the
                ' unsigned key passed to SetEdit and GetValue.
                If Not (Inf = 0) Then
                    myDevice.PowerModulCounterEdit.SetEdit(CUShort(Inf - 1), myDevice.K5PowerModulStat.GetValue(CUShort(Inf - 1)) + &H10000 * myDevice.K5PowerModulStat.ViewItemInfonumber(k).Userdata)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each tick services every active DataRW slot. Slot 0 is parameters, 7 is hardware parameters,
    ''' 1 is the customer name and 6 is the PIN. Slot 2 is user statistics, 3 is statistics, 4 is
    ''' history and 5 is power module statistics. Slots 8 and 9 are the statistics and user counter
    ''' streams. The timer keeps running only while some slot is still set.
    ''' </summary>
    Private Sub TimerK5_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerK5.Tick
        Dim i As Integer
        ' A wrong PIN cancels every pending transfer. The timer is stopped before the modal
        ' message box so that no tick runs while the message is open. The flag is reset so the
        ' message appears only once.
        If (myDevice.bWrongPin = True) Then
            Disable_enable_buttons()
            TimerK5.Enabled = False
            myDevice.bWrongPin = False
            For i = 0 To DataRW.Length - 1
                DataRW(i) = False
            Next
            MessageBox.Show(msg("WrongPin"))
            Disable_enable_buttons()
            Exit Sub
        End If
        If (DataRW(0)) Then     'ParaRW
            ' The parameter view refreshes on every tick while reading runs. It refreshes once
            ' more with True after the read completes.
            ShowParas(myDevice.K5Paras, False)
            If (myDevice.StateParaRW = clsDeviceFCU500.eStatePara.ReadingReady) Then
                myDevice.StateParaRW = clsDeviceFCU500.eStatePara.None
                DataRW(0) = False   'ParaRW
                ShowParas(myDevice.K5Paras, True)
                Me.CbbxP71.Tag = 0      'My added
                check_Paras()          'My added
                SetParaContent()        'My added
            End If

            ' After a successful parameter write, TimerServices is switched back on and the user
            ' is told the transfer ended.
            If (myDevice.StateParaRW = clsDeviceFCU500.eStatePara.WritingReady) Then
                myDevice.StateParaRW = clsDeviceFCU500.eStatePara.None
                DataRW(0) = False   'ParaRW
                SetParaContent()
                Me.TimerServices.Enabled = True
                System.Windows.Forms.MessageBox.Show("Data transfer finished")
            End If

            ' This check runs before the Ethernet request below. An Abort set there is therefore
            ' reported on the next tick.
            If (myDevice.StateParaRW = clsDeviceFCU500.eStatePara.Abort) Then
                myDevice.StateParaRW = clsDeviceFCU500.eStatePara.None
                DataRW(0) = False
                System.Windows.Forms.MessageBox.Show(myDevice.MessageStateParaRW)
            End If

            ' TimerK5 is held off while the confirmation and password dialogs are modal, so ticks
            ' cannot re-enter this branch.
            If (myDevice.StateParaRW = clsDeviceFCU500.eStatePara.EthernetRequest) Then
                TimerK5.Enabled = False
                Dim Failed As Boolean = False

                If (MessageBox.Show("Selected Device is in Progmode?", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                    Dim frmdlg As New frmPasswordDlg
                    changePWD(frmdlg)
                    frmdlg.bDevice_ID = True

                    ' Masking is turned off so the typed coding switch address is visible. It is
                    ' restored after the dialog closes because the same dialog type is used for
                    ' real passwords.
                    frmdlg.tbPassword.PasswordChar = ""
                    frmdlg.tbPassword.UseSystemPasswordChar = False
                    frmdlg.ShowDialog()

                    frmdlg.bDevice_ID = False
                    frmdlg.tbPassword.UseSystemPasswordChar = True
                    frmdlg.tbPassword.PasswordChar = "*"
                    ' Programming goes ahead only if the dialog reports a match and the entered
                    ' number equals the device's coding switch address. Every other path falls
                    ' into Failed.
                    If (frmdlg.Match > 0) Then
                        If (myDevice.Identification.CodierschalterAdr = CUShort(frmdlg.Password)) Then  'PIN as intoduced
                            myDevice.StateParaRW = clsDeviceFCU500.eStatePara.Ethernet_OK
                            myDevice.SetProgrammingModeResult(1, &H81)
                        Else
                            Failed = True
                        End If
                    Else
                        Failed = True
                    End If
                    frmdlg.Dispose()
                Else
                    Failed = True
                End If
                ' On failure the device leaves programming mode and the channel is set to Abort
                ' with the message "Abort!". The Abort branch shows that message on a later tick.
                If (Failed) Then
                    myDevice.myDataInterface.SetProgrammingMode(myDevice, False)
                    myDevice.StateParaRW = clsDeviceFCU500.eStatePara.Abort
                    myDevice.MessageStateParaRW = "Abort!"
                End If
                TimerK5.Enabled = True
            End If
        End If

        ' The hardware parameter view refreshes on each tick. On ReadingReady it is shown one last
        ' time and the parameter progress bar is hidden.
        If (DataRW(7)) Then     'HWParaRW
            ShowHWParas()

            If (myDevice.StateHWParaRW = clsDeviceFCU500.eStatePara.ReadingReady) Then
                myDevice.StateHWParaRW = clsDeviceFCU500.eStatePara.None
                DataRW(7) = False   'HWParaRW
                ShowHWParas()
                ProgBarParas.Visible = False
            End If

            If (myDevice.StateHWParaRW = clsDeviceFCU500.eStatePara.Abort) Then
                myDevice.StateHWParaRW = clsDeviceFCU500.eStatePara.None
                DataRW(7) = False
                System.Windows.Forms.MessageBox.Show(myDevice.MessageStateHWParaRW)
            End If
        End If

        ' The customer name is shown on both read and write completion. SetFrmText refreshes the
        ' form caption from it.
        If (DataRW(1)) Then     'KdNameRW
            If (myDevice.StateKdNameRW = clsDeviceFCU500.eStatePara.ReadingReady) Then  'KdNameRW
                myDevice.StateKdNameRW = clsDeviceFCU500.eStatePara.None
                Me.TxtBxKundenName.Text = myDevice.GetKdName
                SetFrmText()
                DataRW(1) = False   'KdNameRW
                ProgBarParas.Visible = False
            End If
            If (myDevice.StateKdNameRW = clsDeviceFCU500.eStatePara.WritingReady) Then  'KdNameRW
                myDevice.StateKdNameRW = clsDeviceFCU500.eStatePara.None
                TxtBxKundenName.Text = myDevice.GetKdName
                SetFrmText()
                DataRW(1) = False   'KdNameRW
            End If
            If (myDevice.StateKdNameRW = clsDeviceFCU500.eStatePara.Abort) Then
                myDevice.StateKdNameRW = clsDeviceFCU500.eStatePara.None
                DataRW(1) = False   'KdNameRW
                System.Windows.Forms.MessageBox.Show(myDevice.MessageStateKdNameRW)
            End If
        End If

        ' Both new PIN boxes are cleared after a completed write and after an abort, so a rejected
        ' PIN never stays on screen.
        If (DataRW(6)) Then     'PINRW
            If (myDevice.StatePINRW = clsDeviceFCU500.eStatePara.WritingReady) Then
                myDevice.StatePINRW = clsDeviceFCU500.eStatePara.None
                TxtBxNewPIN.Text = ""
                TxtBxNewPIN2.Text = ""
                DataRW(6) = False    'PINRW
            End If
            If (myDevice.StatePINRW = clsDeviceFCU500.eStatePara.Abort) Then
                myDevice.StatePINRW = clsDeviceFCU500.eStatePara.None
                DataRW(6) = False
                TxtBxNewPIN.Text = ""
                TxtBxNewPIN2.Text = ""
                System.Windows.Forms.MessageBox.Show(myDevice.MessageStatePINRW)
            End If

            ' Mirrors the parameter channel's Ethernet check but drives StatePINRW and
            ' MessageStatePINRW.
            If (myDevice.StatePINRW = clsDeviceFCU500.eStatePara.EthernetRequest) Then
                TimerK5.Enabled = False
                Dim Failed As Boolean = False

                If (MessageBox.Show("Selected Device is in Progmode?", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                    Dim frmdlg As New frmPasswordDlg
                    changePWD(frmdlg)
                    frmdlg.bDevice_ID = True

                    frmdlg.tbPassword.PasswordChar = ""
                    frmdlg.tbPassword.UseSystemPasswordChar = False
                    frmdlg.ShowDialog()

                    frmdlg.bDevice_ID = False
                    frmdlg.tbPassword.UseSystemPasswordChar = True
                    frmdlg.tbPassword.PasswordChar = "*"
                    If (frmdlg.Match > 0) Then
                        If (myDevice.Identification.CodierschalterAdr = CUShort(frmdlg.Password)) Then  'PIN as intoduced
                            myDevice.StatePINRW = clsDeviceFCU500.eStatePara.Ethernet_OK
                            myDevice.SetProgrammingModeResult(1, &H81)
                        Else
                            Failed = True
                        End If
                    Else
                        Failed = True
                    End If
                    frmdlg.Dispose()
                Else
                    Failed = True
                End If
                If (Failed) Then
                    myDevice.myDataInterface.SetProgrammingMode(myDevice, False)
                    myDevice.StatePINRW = clsDeviceFCU500.eStatePara.Abort
                    myDevice.MessageStatePINRW = "Abort!"
                End If
                TimerK5.Enabled = True
            End If


        End If


        If (DataRW(2)) Then     'StatRW
            Dim bReady As Boolean
            ' Readiness normally follows K5UserStat. When that set has no items, it follows
            ' K5UserCounter instead, and it is held false while CustomStat_stream is set.
            bReady = myDevice.TransferReady(myDevice.K5UserStat, False) 'Writing ready
            If (myDevice.K5UserStat.getanz = 0) Then
                bReady = myDevice.TransferReady(myDevice.K5UserCounter, False) 'Writing ready
                If (myDevice.CustomStat_stream = True) Then bReady = False
            End If
            ShowUserStat()
            ShowUserCounter()
            ' The bar is updated only while slot 9 is idle. It shows counter progress until the
            ' counter transfer is ready, then statistics progress.
            If (Not DataRW(9)) Then 'If user_stat = ready: with User_counter() it does not work completly
                If Not (myDevice.TransferReady(myDevice.K5UserCounter, False) = True) Then
                    ProgressBarUserStat.Value = myDevice.K5UserCounter.GetProgressStatus
                Else
                    ProgressBarUserStat.Value = myDevice.K5UserStat.GetProgressStatus
                End If
            End If
            ProgressBarUserStat.Visible = Not bReady
            ' Slot 9 follows slot 2. An unfinished user statistics transfer therefore also starts
            ' the user counter stream polling below.
            DataRW(2) = Not bReady  'StatRW
            DataRW(9) = Not bReady
            If (bReady) Then SetStatContent()
            ' A write still in progress keeps slot 2 set even when the readiness check above
            ' reported done.
            If (myDevice.StateUserStatRW = clsDeviceFCU500.eStatePara.Writing) Then DataRW(2) = True    'StatRW
            ' After a completed write the user statistics are cleared to "0". The device values
            ' are taken as reset.
            If (myDevice.StateUserStatRW = clsDeviceFCU500.eStatePara.WritingReady) Then
                myDevice.StateUserStatRW = clsDeviceFCU500.eStatePara.None
                DataRW(2) = False        'StatRW
                ClearUserStat("0")
                SetStatContent()
            End If
            If (myDevice.StateUserStatRW = clsDeviceFCU500.eStatePara.Abort) Then
                myDevice.StateUserStatRW = clsDeviceFCU500.eStatePara.None
                DataRW(2) = False    'StatRW
                System.Windows.Forms.MessageBox.Show(myDevice.MessageStateUserStaRW)
            End If
        End If

        ' Same readiness rule as slot 2, using K5Stat, K5StatCounter and Stat_stream. This slot
        ' leaves slot 8 untouched.
        If (DataRW(3)) Then     'StatRW
            ShowStat()
            ShowStatCounter()
            Dim bReady As Boolean = myDevice.TransferReady(myDevice.K5Stat, False) 'Writing ready
            If (myDevice.K5Stat.getanz = 0) Then
                bReady = myDevice.TransferReady(myDevice.K5StatCounter, False) 'Writing ready
                If (myDevice.Stat_stream = True) Then bReady = False
            End If
            If (Not DataRW(8)) Then 'If user_stat = ready: with User_counter() it does not work completly
                If Not (myDevice.TransferReady(myDevice.K5StatCounter, False) = True) Then
                    ProgressBarStat.Value = myDevice.K5StatCounter.GetProgressStatus
                Else
                    ProgressBarStat.Value = myDevice.K5Stat.GetProgressStatus
                End If
            End If
            ProgressBarStat.Visible = Not bReady
            ' The bar is reset to 0 once the transfer is done, ready for the next transfer.
            If (bReady) Then ProgressBarStat.Value = 0
            DataRW(3) = Not bReady  'StatRW

            If (bReady) Then SetStatContent()
        End If

        ' History is redrawn on each tick while the transfer runs. After a completed write the
        ' history boxes are cleared instead of being reread.
        If (DataRW(4)) Then     'HistRW
            ShowHistory()    'My added

            If (myDevice.StateHistRW = clsDeviceFCU500.eStatePara.ReadingReady) Then
                myDevice.StateHistRW = clsDeviceFCU500.eStatePara.None
                DataRW(4) = False   'HistRW
                ShowHistory()       'My added
                SetStatContent()    'My added
            End If

            If (myDevice.StateHistRW = clsDeviceFCU500.eStatePara.WritingReady) Then
                myDevice.StateHistRW = clsDeviceFCU500.eStatePara.None
                DataRW(4) = False   'HistRW
                ClearHistory()      'My added
                SetStatContent()    'My added
            End If

            If (myDevice.StateHistRW = clsDeviceFCU500.eStatePara.Abort) Then
                myDevice.StateHistRW = clsDeviceFCU500.eStatePara.None
                DataRW(4) = False
                System.Windows.Forms.MessageBox.Show(myDevice.MessageStateHistRW)
            End If
        End If

        ' The stream status only says done or not done. The progress bar therefore advances by a
        ' fixed 10 per tick, capped at Maximum. With a Maximum of 100 it fills after ten ticks.
        If (DataRW(8)) Then     'K5StatCounter RW
            Dim bReady As Boolean = myDevice.GetK9_Counter_Stream_Status(Csv_Records.Mimetor_Stat_Counter)
            DataRW(8) = Not bReady
            ProgressBarStat.Visible = Not bReady
            If (ProgressBarStat.Value < ProgressBarStat.Maximum) Then
                ProgressBarStat.Value = Math.Min(ProgressBarStat.Value + 10, ProgressBarStat.Maximum)
            End If

            ' Stopping the timer here is provisional. The loop at the end of the tick turns it
            ' back on if any slot is still set.
            If (bReady) Then    ' Writing ready 'My added
                TimerK5.Enabled = False
                ProgressBarStat.Value = 0
                Dim AnzC As Integer = myDevice.K5StatCounter.getanz
                ' Edit fields are added only when the edit holds fewer entries than there are
                ' counters. ItemAvail skips info numbers already present, so repeated completions
                ' add no duplicates.
                If (myDevice.RalravioCounterEdit.GetAnz < AnzC) Then

                    Dim Inf As UInt16
                    For i = 0 To AnzC - 1
                        Inf = myDevice.K5StatCounter.ViewItemInfonumber(CUShort(i)).InfoNumber
                        If Not (myDevice.RalravioCounterEdit.ItemAvail(Inf)) Then
                            Dim s As String = GetCounterText(Inf) 'Counternumber ,Name
                            myDevice.RalravioCounterEdit.AddItem(myDevice.K5StatCounter.ViewItemInfonumber(i).InfoNumber, GetCounterText(myDevice.K5StatCounter.ViewItemInfonumber(i).InfoNumber))   'My added
                        End If
                    Next
                    ' Lays out the counter edits again inside GrpBxCounter1 so the new entries
                    ' become visible.
                    Me.ArrangeEdits(myDevice.RalravioCounterEdit, Me.GrpBxCounter1)
                End If
            End If

        End If

        ' Same fixed-step progress and edit building as slot 8, for the user counters. The
        ' statistics tab control is also re-enabled once the stream ends.
        If (DataRW(9)) Then     'K5UserCounter RW
            Dim bReady As Boolean = myDevice.GetK9_Counter_Stream_Status(Csv_Records.User_defin_reporting)
            DataRW(9) = Not bReady
            ProgressBarUserStat.Visible = Not bReady
            If (ProgressBarUserStat.Value < ProgressBarUserStat.Maximum) Then
                ProgressBarUserStat.Value = Math.Min(ProgressBarUserStat.Value + 10, ProgressBarUserStat.Maximum)
            End If
            If (bReady) Then
                TCStat.Enabled = True

                TimerK5.Enabled = False
                ProgressBarUserStat.Value = 0
                Dim AnzC As Integer = myDevice.K5UserCounter.getanz
                If (myDevice.UserCounterEdit.GetAnz < AnzC) Then

                    Dim Inf As UInt16
                    For i = 0 To AnzC - 1
                        Inf = myDevice.K5UserCounter.ViewItemInfonumber(CUShort(i)).InfoNumber
                        If Not (myDevice.UserCounterEdit.ItemAvail(Inf)) Then
                            Dim s As String = GetCounterText(Inf)  'Counternumber ,Name
                            myDevice.UserCounterEdit.AddItem(myDevice.K5UserCounter.ViewItemInfonumber(i).InfoNumber, GetCounterText(myDevice.K5UserCounter.ViewItemInfonumber(i).InfoNumber))  'My added
                        End If
                    Next
                    ' Lays out the user counter edits again inside GrpBxUserCounter1.
                    Me.ArrangeEdits(myDevice.UserCounterEdit, Me.GrpBxUserCounter1)
                End If
            End If
        End If

        ' Power module values are refreshed on each tick until the transfer reports ready.
        If (DataRW(5)) Then     'PowerModulStat
            ShowPowerModulStat()    'My added
            Dim bReady As Boolean = myDevice.TransferReady(myDevice.K5PowerModulStat, False)
            DataRW(5) = Not bReady
            If (bReady) Then SetStatContent()
        End If
        ' Button states are refreshed on every tick so they follow whichever slots are still
        ' active.
        Disable_enable_buttons()
        ' The timer is switched off first and then switched on again only if any slot is still
        ' set. Polling stops by itself once every transfer has ended.
        TimerK5.Enabled = False

        For i = 0 To DataRW.Length - 1
            If (DataRW(i)) Then
                TimerK5.Enabled = True
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Enlarges the password dialog to fit the pcBxrotary picture and shows it. The two buttons
    ''' move below the old bottom edge. The picture is centred horizontally at one fifth of the new
    ''' height. Example: a 300 x 200 dialog and a 100 x 80 picture give Exit at (15, 215), Login at
    ''' (165, 215), a height of 280 and the picture at (100, 56).
    ''' </summary>
    Private Sub changePWD(ByRef frmdlg As frmPasswordDlg)
        Dim space As Integer = 15
        frmdlg.cmdExit.Location = New Point(space, frmdlg.Height + space)
        frmdlg.cmdLogin.Location = New Point(CInt(space + frmdlg.Width / 2), frmdlg.Height + space)
        ' The buttons are placed before the height grows, so they land in the strip that this line
        ' adds.
        frmdlg.Height += frmdlg.pcBxrotary.Height
        frmdlg.pcBxrotary.Location = New Point(CInt(frmdlg.Width / 2 - frmdlg.pcBxrotary.Width / 2), CInt(frmdlg.Height / 5))
        frmdlg.pcBxrotary.Visible = True

    End Sub

#End Region


#End Region

#Region "Properties"

#End Region

#Region "Destructor"

#End Region

End Class
