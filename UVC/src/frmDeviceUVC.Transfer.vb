' Drives the form's side of device data transfers: a timer tick reads the device object's
' per-transfer state fields and the form's DataRW flag array. When a read or write reports ready
' or aborted, the tick resets that state to None, clears the flag and refreshes the matching view.
' Each DataRW index stands for one kind of transfer, and the timer stays on only while at least
' one flag is still set. Helper routines render the error history, the operating-hours value, the
' output histogram chart and two hysteresis marker images from data the device object already
' holds. Some completions start the next transfer by setting another flag, so user max values lead
' on to user time counters and then to user statistics.
Partial Public Class frmDeviceUVC
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage


    ''' <summary>
    ''' Fills up to ten error and hour text box pairs from the K9 history stream, one pair per
    ''' stream index; entries past index 9 have no boxes and fall through the Select. An entry is
    ''' shown only when it is marked valid and has a nonzero error code; otherwise its boxes keep
    ''' whatever text they held before. The hour value is Std divided by 3600 and rounded with
    ''' Math.Round's default banker's rounding, so 5400 gives 1.5 and shows 2, and 9000 gives 2.5
    ''' and also shows 2.
    ''' </summary>
    Private Sub Show_Detailed_History()
        Dim item As UShort
        For item = 0 To Me.myDevice.K9_Hist_Stream.Length - 1
            If Me.myDevice.K9_Hist_Stream(item).valid = True And Me.myDevice.K9_Hist_Stream(item).ECode_s > 0 Then
                Select Case item
                    Case Is = 0
                        Me.TxtBxError1.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour1.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 1
                        Me.TxtBxError2.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour2.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 2
                        Me.TxtBxError3.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour3.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 3
                        Me.TxtBxError4.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour4.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 4
                        Me.TxtBxError5.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour5.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 5
                        Me.TxtBxError6.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour6.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 6
                        Me.TxtBxError7.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour7.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 7
                        Me.TxtBxError8.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour8.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 8
                        Me.TxtBxError9.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour9.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                    Case Is = 9
                        Me.TxtBxError10.Text = ECodeToerror(Me.myDevice.K9_Hist_Stream(item).ECode_s)
                        Me.TxtBxErrorHour10.Text = Math.Round((Me.myDevice.K9_Hist_Stream(item).Std) / 3600).ToString
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Refreshes the detailed error list first, then walks the K5 history items and reacts only to
    ''' those flagged DataValid. Only info number 4371 is turned into a display value; every other
    ''' number falls through the empty Case Else.
    ''' </summary>
    Private Sub ShowHistory()
        Dim value As Double
        Dim Checked As Boolean
        Dim Info As UShort
        Dim i As Integer
        Show_Detailed_History()
        For i = 0 To Me.myDevice.K5History.ViewItemInfonumber.Length - 1
            Checked = Me.myDevice.K5History.ViewItemInfonumber(i).DataValid
            If Checked = True Then
                Info = Me.myDevice.K5History.ViewItemInfonumber(i).InfoNumber
                ' A bus word of 65535 sets the stored Userdata to 0, which is then used as the
                ' high 16 bits below. The change is written back into the item, so it also holds
                ' for later calls.
                If Me.myDevice.K5History.ViewItemInfonumber(i).Busdata = 65535 Then Me.myDevice.K5History.ViewItemInfonumber(i).Userdata = 0
                Select Case Info
                    Case Is = 4371
                        ' Builds one count from the value stored under Info - 1 as the low part
                        ' and Userdata shifted left 16 bits as the high part, then divides by 3600
                        ' and rounds. For example, Userdata 1 with a low value of 0 gives 65536,
                        ' which is 18.2 and shows 18. CLng makes the shift work on a 64-bit value.
                        value = Math.Round(CDbl(Me.myDevice.K5History.GetValue(Info - 1) + (CLng(Me.myDevice.K5History.ViewItemInfonumber(i).Userdata) << 16)) / 3600)
                        Me.TxtBxHistAktBetriebstd.Text = value.ToString
                    Case Else

                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Called when an event read completes. It has no body, so that completion only resets the
    ''' state and refreshes the content through SetStatContent.
    ''' </summary>
    Private Sub ShowEvents()
    End Sub


    ''' <summary>
    ''' Rebuilds the output histogram with one chart point per stream element, using the element's
    ''' index as X and its value as Y.
    ''' </summary>
    Private Sub ShowOutputHistory()
        Dim i As Byte

        ' Clearing first keeps a repeated read from appending a second set of points after the old
        ' ones.
        Me.Chart_FlameHist.Series("SerieOutpHist").Points.Clear()

        For i = 0 To Me.myDevice.K9_Output_Stream.Length - 1
            Me.Chart_FlameHist.Series("SerieOutpHist").Points.AddXY(i, Me.myDevice.K9_Output_Stream(i))
        Next i
        ' Labels points 0, StreamMaxValue and 20 through 70 with 0, 1, 10 and so on up to
        ' 1.000.000, written with dots as thousands separators. From 20 on, each further ten
        ' points is labelled as a tenfold step. Points(70) needs the stream to hold at least 71
        ' values, or the indexer throws.
        Me.Chart_FlameHist.Series("SerieOutpHist").Points(0).AxisLabel = "0"
        Me.Chart_FlameHist.Series("SerieOutpHist").Points(StreamMaxValue).AxisLabel = "1"
        Me.Chart_FlameHist.Series("SerieOutpHist").Points(20).AxisLabel = "10"
        Me.Chart_FlameHist.Series("SerieOutpHist").Points(30).AxisLabel = "100"
        Me.Chart_FlameHist.Series("SerieOutpHist").Points(40).AxisLabel = "1.000"
        Me.Chart_FlameHist.Series("SerieOutpHist").Points(50).AxisLabel = "10.000"
        Me.Chart_FlameHist.Series("SerieOutpHist").Points(60).AxisLabel = "100.000"
        Me.Chart_FlameHist.Series("SerieOutpHist").Points(70).AxisLabel = "1.000.000"
        ' Invalidate makes the chart repaint with the new points and labels.
        Me.Chart_FlameHist.Invalidate()

        ' Both axis titles come from the msg lookup, so they follow the current language.
        Me.Chart_FlameHist.ChartAreas(0).AxisX.Title = msg("Chart_FlameHistX")

        Me.Chart_FlameHist.ChartAreas(0).AxisY.Title = msg("Chart_FlameHistY")
    End Sub

    ''' <summary>
    ''' Produces two narrow marker images, a red line for box A and a green line for box B, each as
    ''' tall as the flame-intensity progress bar.
    ''' </summary>
    Private Sub drawHysteres()


        Dim pFSOL As New Pen(Color.Red, 4)
        Dim pFSCL As New Pen(Color.Green, 4)
        Dim FieldDimension As New Rectangle
        ' The width comes from the pen width of 4, so each box is just wide enough for one line.
        ' The height copies pgbFlameIntense, so the marker spans the same range as that bar.
        FieldDimension.Width = pFSOL.Width
        FieldDimension.Height = pgbFlameIntense.Height
        Me.PictureBoxDrawHystA.Width = FieldDimension.Width
        Me.PictureBoxDrawHystA.Height = FieldDimension.Height
        Me.PictureBoxDrawHystB.Width = FieldDimension.Width
        Me.PictureBoxDrawHystB.Height = FieldDimension.Height
        Dim eimg As New Bitmap(Me.PictureBoxDrawHystA.Width, Me.PictureBoxDrawHystA.Height)

        ' DrawToBitmap copies the box's current look into the new bitmap, and the line is then
        ' drawn on top of it.
        Me.PictureBoxDrawHystA.DrawToBitmap(eimg, FieldDimension)

        Dim gFSA As Graphics
        gFSA = Graphics.FromImage(eimg)

        ' Draws a vertical line at x = 0 from the top to the bottom of the box.
        gFSA.DrawLine(pFSOL, 0, 0, 0, Me.PictureBoxDrawHystA.Height)

        gFSA.Dispose()
        ' The old image is taken before the new one is assigned and disposed only afterwards, so
        ' the box never holds a disposed image and repeated calls don't keep old bitmaps alive.
        Dim oldA As Image = Me.PictureBoxDrawHystA.Image
        Me.PictureBoxDrawHystA.Image = eimg
        If oldA IsNot Nothing Then oldA.Dispose()

        Dim gFSB As Graphics
        Dim bimg As New Bitmap(Me.PictureBoxDrawHystB.Width, Me.PictureBoxDrawHystB.Height)

        Me.PictureBoxDrawHystB.DrawToBitmap(bimg, FieldDimension)
        gFSB = Graphics.FromImage(bimg)
        gFSB.DrawLine(pFSCL, 0, 0, 0, Me.PictureBoxDrawHystB.Height)
        gFSB.Dispose()
        Dim oldB As Image = Me.PictureBoxDrawHystB.Image
        Me.PictureBoxDrawHystB.Image = bimg
        If oldB IsNot Nothing Then oldB.Dispose()
        ' The pens are disposed last because both are needed until the final DrawLine.
        pFSOL.Dispose()
        pFSCL.Dispose()


    End Sub

    ''' <summary>
    ''' Polls every pending transfer once per tick. DataRW index 0 is parameters, 1 user statistics,
    ''' 2 the status register, 3 history, 4 the PIN, 5 hardware parameters, 6 status counters, 7
    ''' user counters, 8 user max values and 9 user time counters, plus the StreamMaxValue,
    ''' StreamTimeCnt, RWOutputStat and RWEventStat indices. Sections run in this fixed order, so a
    ''' flag set for an earlier section is seen only on the next tick, while a flag set for a later
    ''' section is handled in the same tick.
    ''' </summary>
    Private Sub TimerK5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerK5.Tick
        Dim Checked As Boolean
        Dim anzCount As Integer
        Dim i As Integer
        ' A wrong PIN cancels everything: all flags are cleared and the tick exits before any
        ' section runs, so no pending transfer is finished or shown.
        If Me.myDevice.bWrongPin = True Then
            Me.TimerK5.Enabled = False
            Me.myDevice.bWrongPin = False
            Dim index As Integer
            For index = 0 To Me.DataRW.Length - 1
                Me.DataRW(index) = False
            Next
            ' The buttons are refreshed here because Exit Sub skips the refresh at the end of the
            ' tick.
            Disable_enable_buttons()
            MessageBox.Show("Wrong Pin!")
            Exit Sub
        End If

        If Me.DataRW(0) = True Then
            'UVC initial Parameter
            Me.ShowParas(Me.myDevice.K5Paras, False)
            If Me.myDevice.StateParaRW = clsDeviceUVC.eStatePara.ReadingReady Then
                Me.myDevice.StateParaRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(0) = False
                Me.ShowParas(Me.myDevice.K5Paras, True)
                check_Paras()
                SetParaContent()

            End If
            If Me.myDevice.StateParaRW = clsDeviceUVC.eStatePara.WritingReady Then
                Me.myDevice.StateParaRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(0) = False
                SetParaContent()
                ' When a parameter write completes, the services timer is enabled and a completion
                ' message is shown.
                Me.TimerServices.Enabled = True
                MessageBox.Show("Data transfer finished")
            End If
            ' On abort, the device's message text is shown. The flag is cleared in every outcome,
            ' so this section stops polling.
            If Me.myDevice.StateParaRW = clsDeviceUVC.eStatePara.Abort Then
                Me.myDevice.StateParaRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(0) = False
                MessageBox.Show(Me.myDevice.MessageStateParaRW)
            End If

        End If


        If Me.DataRW(5) = True Then
            'UVC hardware parameter
            Me.ShowHWParas()
            If Me.myDevice.StateHWParaRW = clsDeviceUVC.eStatePara.ReadingReady Then
                Me.myDevice.StateHWParaRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(5) = False
                Me.ShowHWParas()
                Me.ProgBarParas.Visible = False
            End If
            If Me.myDevice.StateHWParaRW = clsDeviceUVC.eStatePara.Abort Then
                Me.myDevice.StateHWParaRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(5) = False
                MessageBox.Show(Me.myDevice.MessageStateHWParaRW)
            End If
        End If
        If Me.DataRW(4) = True Then
            ' The PIN write has no progress display. On completion or abort, both PIN entry boxes
            ' are emptied so the typed PIN does not stay on screen.
            If Me.myDevice.StatePINRW = clsDeviceUVC.eStatePara.WritingReady Then
                Me.myDevice.StatePINRW = clsDeviceUVC.eStatePara.None
                Me.TxtBxNewPIN.Text = ""
                Me.TxtBxNewPIN2.Text = ""
                Me.DataRW(4) = False
            End If
            If Me.myDevice.StatePINRW = clsDeviceUVC.eStatePara.Abort Then
                Me.myDevice.StatePINRW = clsDeviceUVC.eStatePara.None
                Me.TxtBxNewPIN.Text = ""
                Me.TxtBxNewPIN2.Text = ""
                Me.DataRW(4) = False
                MessageBox.Show(Me.myDevice.MessageStatePINRW)
            End If


        End If

        If Me.DataRW(1) = True Then
            ' Readiness comes from the user statistics transfer. When that set has no items, it
            ' comes from the user counter transfer instead, and it stays false while
            ' CustomStat_stream is set.
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5UserStat, False)
            If Me.myDevice.K5UserStat.getanz = 0 Then
                Checked = Me.myDevice.TransferReady(Me.myDevice.K5UserCounter, False)
                If Me.myDevice.CustomStat_stream = True Then
                    Checked = False
                End If
            End If
            Me.ProgressBarUserStat.Visible = Not Checked


            ' The bar is updated only while it is more than StreamMaxValue below its maximum, so
            ' it stops moving near the top.
            If Me.ProgressBarUserStat.Value < (Me.ProgressBarUserStat.Maximum - StreamMaxValue) Then
                Me.ProgressBarUserStat.Value = Me.myDevice.K5UserStat.GetProgressStatus
            End If
            Me.ShowUserStat()

            ' The flag is cleared when the transfer is ready, but the Writing check below sets it
            ' back. A running write therefore keeps this section polled even when the read side
            ' reports ready.
            Me.DataRW(1) = Not Checked


            If Checked Then
                Me.SetStatContent()
            End If
            If myDevice.StateUserStatRW = clsDeviceUVC.eStatePara.Writing Then
                Me.DataRW(1) = True
            End If
            If myDevice.StateUserStatRW = clsDeviceUVC.eStatePara.WritingReady Then
                myDevice.StateUserStatRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(1) = False
                ' After a write completes, the shown user statistics are reset to "0" before the
                ' content is refreshed.
                Me.ClearUserStat("0")
                Me.SetStatContent()
            End If
            If myDevice.StateUserStatRW = clsDeviceUVC.eStatePara.Abort Then
                myDevice.StateUserStatRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(1) = False
                MessageBox.Show(Me.myDevice.MessageStateUserStaRW)
            End If
        End If
        If Me.DataRW(2) = True Then
            'StatusRegister
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5Stat, False)
            If Me.myDevice.K5Stat.getanz = 0 Then
                Checked = Me.myDevice.TransferReady(Me.myDevice.K5StatCounter, False)
                If Me.myDevice.Stat_stream = True Then Checked = False
            End If
            ' While the status counter stream (flag 6) runs, that section drives this progress
            ' bar, so this one leaves it alone. Otherwise the bar shows counter progress until the
            ' counter transfer is ready, and then the register's progress.
            If Not Me.DataRW(6) Then
                If Not Me.myDevice.TransferReady(Me.myDevice.K5StatCounter, False) Then
                    Me.ProgressBarStat.Value = Me.myDevice.K5StatCounter.GetProgressStatus
                Else
                    Me.ProgressBarStat.Value = Me.myDevice.K5Stat.GetProgressStatus
                End If
            End If
            Me.ProgressBarStat.Visible = Not Checked
            Me.ShowStat()
            Me.ShowStatCounter()
            ' Resets the bar on completion so the next transfer starts from zero.
            If Checked Then Me.ProgressBarStat.Value = 0
            Me.DataRW(2) = Not Checked
            If Checked Then
                Me.SetStatContent()
            End If
            If myDevice.StateStatRW = clsDeviceUVC.eStatePara.Writing Then
                Me.DataRW(2) = True
            End If
            If myDevice.StateStatRW = clsDeviceUVC.eStatePara.WritingReady Then
                myDevice.StateStatRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(2) = False
                Me.ClearStat()
                Me.SetStatContent()
            End If
            If myDevice.StateStatRW = clsDeviceUVC.eStatePara.Abort Then
                myDevice.StateStatRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(2) = False
                MessageBox.Show(Me.myDevice.MessageStateStatRW)
            End If
        End If

        If Me.DataRW(3) = True Then
            'Historyringbuffer, number daily and history from the day before
            Me.ShowHistory()
            If Me.myDevice.StateHistRW = clsDeviceUVC.eStatePara.ReadingReady Then
                Me.myDevice.StateHistRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(3) = False
                Me.ShowHistory()
                Me.SetStatContent()

            End If
            If Me.myDevice.StateHistRW = clsDeviceUVC.eStatePara.WritingReady Then
                Me.myDevice.StateHistRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(3) = False
                ' After a history write finishes, the shown history is cleared.
                Me.ClearHistory()
                Me.SetStatContent()

            End If
            If Me.myDevice.StateHistRW = clsDeviceUVC.eStatePara.Abort Then
                Me.myDevice.StateHistRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(3) = False
                MessageBox.Show(Me.myDevice.MessageStateHistRW)
            End If

        End If
        If Me.DataRW(6) = True Then
            'StatusCounter
            'info 17
            Checked = Me.myDevice.GetK9_Counter_Stream_Status(CounterStatus.K9_Counter_Release)
            Me.DataRW(6) = Not Checked
            Me.ProgressBarStat.Visible = Not Checked
            If Me.ProgressBarStat.Value < Me.ProgressBarStat.Maximum Then
                Me.ProgressBarStat.Value = Math.Min(Me.ProgressBarStat.Value + StreamMaxValue, Me.ProgressBarStat.Maximum)
            End If
            If Checked Then
                ' Disabling the timer here is not final: the loop at the end of the tick turns it
                ' back on while any flag is still set.
                Me.TimerK5.Enabled = False
                Me.ProgressBarStat.Value = 0
                anzCount = Me.myDevice.K5StatCounter.getanz
                ' Edits are added only when the edit list holds fewer items than the device
                ' reported. ItemAvail skips numbers already present, so a repeated read adds no
                ' duplicates, and ArrangeEdits then lays the list out in GrpBxCounter1.
                If Me.myDevice.RalravioCounterEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5StatCounter.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.RalravioCounterEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetCounterText(Nr)
                            Me.myDevice.RalravioCounterEdit.AddItem(Me.myDevice.K5StatCounter.ViewItemInfonumber(i).InfoNumber, GetCounterText(Me.myDevice.K5StatCounter.ViewItemInfonumber(i).InfoNumber))
                        End If
                    Next
                    Me.ArrangeEdits(Me.myDevice.RalravioCounterEdit, Me.GrpBxCounter1, 0)
                End If
            End If
        End If
        If Me.DataRW(7) = True Then
            'Usercounter
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5UserCounter, False)
            Me.DataRW(7) = Not Checked
            Me.ProgressBarUserStat.Visible = Not Checked
            If Me.ProgressBarUserStat.Value < Me.ProgressBarUserStat.Maximum Then
                Me.ProgressBarUserStat.Value = Math.Min(Me.ProgressBarUserStat.Value + StreamMaxValue, Me.ProgressBarUserStat.Maximum)
            End If
            If Checked Then
                Me.TCStat.Enabled = True
                Me.TimerK5.Enabled = False
                Me.ProgressBarUserStat.Value = 0
                anzCount = Me.myDevice.K5UserCounter.getanz
                If Me.myDevice.UserCounterEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5UserCounter.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.UserCounterEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetCounterText(Nr)
                            Me.myDevice.UserCounterEdit.AddItem(Me.myDevice.K5UserCounter.ViewItemInfonumber(i).InfoNumber, GetCounterText(Me.myDevice.K5UserCounter.ViewItemInfonumber(i).InfoNumber))
                        End If
                    Next
                    Me.ArrangeEdits(Me.myDevice.UserCounterEdit, Me.GrpBxUserCounter1, 0)
                End If
                Me.ShowUserCounter()
            End If
        End If

        If Me.DataRW(8) = True Then
            'Usercounter MaxValue
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5UserMaxValue, False)

            Me.DataRW(8) = Not Checked
            Me.ProgressBarUserStat.Visible = Not Checked
            If Me.ProgressBarUserStat.Value < Me.ProgressBarUserStat.Maximum Then
                Me.ProgressBarUserStat.Value = Math.Min(Me.ProgressBarUserStat.Value + StreamMaxValue, Me.ProgressBarUserStat.Maximum)
            End If
            If Checked Then
                ' Completion starts the user time counter read by setting flag 9, which the next
                ' section checks in this same tick. This list is not passed to ArrangeEdits; items
                ' are only added and shown.
                Me.DataRW(9) = True
                Me.TCStat.Enabled = True
                Me.TimerK5.Enabled = False
                Me.ProgressBarUserStat.Value = 0
                anzCount = Me.myDevice.K5UserMaxValue.getanz
                If Me.myDevice.UserMaxValueEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5UserMaxValue.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.UserMaxValueEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetMaxValueText(Nr)
                            Me.myDevice.UserMaxValueEdit.AddItem(Me.myDevice.K5UserMaxValue.ViewItemInfonumber(i).InfoNumber, GetMaxValueText(Me.myDevice.K5UserMaxValue.ViewItemInfonumber(i).InfoNumber))
                        End If
                    Next
                End If

                Me.showUserMaxValue()
            End If
        End If

        If Me.DataRW(9) = True Then
            'Usercounter TimeCnt
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5UserTimeCnt, False)

            Me.DataRW(9) = Not Checked
            Me.ProgressBarUserStat.Visible = Not Checked
            If Me.ProgressBarUserStat.Value < Me.ProgressBarUserStat.Maximum Then
                Me.ProgressBarUserStat.Value = Math.Min(Me.ProgressBarUserStat.Value + StreamMaxValue, Me.ProgressBarUserStat.Maximum)
            End If
            If Checked Then
                ' Completion starts the user statistics transfer by setting flag 1. That section
                ' comes earlier in the tick, so it runs on the next tick.
                Me.DataRW(1) = True
                Me.TCStat.Enabled = True
                Me.TimerK5.Enabled = False
                Me.ProgressBarUserStat.Value = 0
                anzCount = Me.myDevice.K5UserTimeCnt.getanz
                If Me.myDevice.UserTimeCntEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5UserTimeCnt.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.UserTimeCntEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetTimeCntText(Nr)
                            Me.myDevice.UserTimeCntEdit.AddItem(Me.myDevice.K5UserTimeCnt.ViewItemInfonumber(i).InfoNumber, GetTimeCntText(Me.myDevice.K5UserTimeCnt.ViewItemInfonumber(i).InfoNumber))
                        End If
                    Next
                End If
                Me.ShowUserTimeCnt()
            End If
        End If

        ' Max values follow the same counter pattern but use the status progress bar. The flag is
        ' already cleared by Not Checked, and it is cleared again on completion.
        If Me.DataRW(StreamMaxValue) = True Then
            'MaxValue
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5MaxValue, False)

            Me.DataRW(StreamMaxValue) = Not Checked
            Me.ProgressBarStat.Visible = Not Checked
            If Me.ProgressBarStat.Value < Me.ProgressBarStat.Maximum Then
                Me.ProgressBarStat.Value = Math.Min(Me.ProgressBarStat.Value + StreamMaxValue, Me.ProgressBarStat.Maximum)
            End If
            If Checked Then
                Me.TCStat.Enabled = True
                Me.TimerK5.Enabled = False
                Me.ProgressBarStat.Value = 0
                anzCount = Me.myDevice.K5MaxValue.getanz
                If Me.myDevice.MaxValueEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5MaxValue.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.MaxValueEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetMaxValueText(Nr)
                            Me.myDevice.MaxValueEdit.AddItem(Me.myDevice.K5MaxValue.ViewItemInfonumber(i).InfoNumber, GetMaxValueText(Me.myDevice.K5MaxValue.ViewItemInfonumber(i).InfoNumber))
                        End If
                    Next
                End If
                DataRW(StreamMaxValue) = False
                Me.ShowMaxValue()
            End If
        End If

        ' Time counters follow the same pattern on the status progress bar, with GetTimeCntText
        ' providing the item texts.
        If Me.DataRW(StreamTimeCnt) = True Then
            'TimeCnt
            Checked = Me.myDevice.TransferReady(Me.myDevice.K5TimeCnt, False)

            Me.DataRW(StreamTimeCnt) = Not Checked
            Me.ProgressBarStat.Visible = Not Checked
            If Me.ProgressBarStat.Value < Me.ProgressBarStat.Maximum Then
                Me.ProgressBarStat.Value = Math.Min(Me.ProgressBarStat.Value + StreamMaxValue, Me.ProgressBarStat.Maximum)
            End If
            If Checked Then
                Me.TCStat.Enabled = True

                Me.TimerK5.Enabled = False
                Me.ProgressBarStat.Value = 0
                anzCount = Me.myDevice.K5TimeCnt.getanz
                If Me.myDevice.TimeCntEdit.GetAnz < anzCount Then
                    For i = 0 To anzCount - 1
                        Dim Nr As UShort = Me.myDevice.K5TimeCnt.ViewItemInfonumber(i).InfoNumber
                        If Not Me.myDevice.TimeCntEdit.ItemAvail(Nr) Then
                            Dim TCtext As String = GetTimeCntText(Nr)
                            Me.myDevice.TimeCntEdit.AddItem(Me.myDevice.K5TimeCnt.ViewItemInfonumber(i).InfoNumber, GetTimeCntText(Me.myDevice.K5TimeCnt.ViewItemInfonumber(i).InfoNumber))
                        End If
                    Next
                End If
                Me.ShowTimeCnt()
            End If
        End If

        ' Output and event reads have no progress display; they only wait for ReadingReady or
        ' Abort.
        If Me.DataRW(RWOutputStat) = True Then
            If Me.myDevice.StateOutputRW = clsDeviceUVC.eStatePara.ReadingReady Then
                Me.myDevice.StateOutputRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(RWOutputStat) = False
                Me.ShowOutputHistory()
            End If
            If Me.myDevice.StateOutputRW = clsDeviceUVC.eStatePara.Abort Then
                Me.myDevice.StateOutputRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(RWOutputStat) = False

                MessageBox.Show(Me.myDevice.MessageStateOutputRW)
            End If
        End If

        If Me.DataRW(RWEventStat) = True Then
            If Me.myDevice.StateEventRW = clsDeviceUVC.eStatePara.ReadingReady Then
                Me.myDevice.StateEventRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(RWEventStat) = False
                ' Since ShowEvents has no body, a finished event read only refreshes the statistic
                ' content.
                Me.ShowEvents()
                Me.SetStatContent()
            End If
            If myDevice.StateEventRW = clsDeviceUVC.eStatePara.Abort Then
                myDevice.StateEventRW = clsDeviceUVC.eStatePara.None
                Me.DataRW(RWEventStat) = False
                MessageBox.Show(Me.myDevice.MessageStateEventRW)
            End If
        End If

        Me.Disable_enable_buttons()
        ' The timer ends up enabled only if some flag is still set. This overrides every earlier
        ' TimerK5.Enabled = False in the tick, except the wrong-PIN exit.
        Me.TimerK5.Enabled = False
        For i = 0 To Me.DataRW.Length - 1
            If Me.DataRW(i) = True Then
                Me.TimerK5.Enabled = True
                Exit For
            End If
        Next
    End Sub


End Class
