' Commissioning tabs of the UVC device form: reading and writing device parameters, user and
' device statistics, history, hardware parameters and the device PIN. Each button handler follows
' the same pattern: it returns at once if the DataRW slot of its data stream is already set,
' clears the target controls, asks myDevice to start the operation, and only if that start
' succeeds sets the slot and enables TimerK5. Parameter writes pass through validate_Paras,
' check_Paras, Paras_from_dlg, a changed-data check and a password dialog whose result becomes
' DevicePin. Tab-change handlers fire each first read once, using the aDataRead flags.
Option Explicit On
Imports TalriZo
Imports TalriZo.Types


Partial Public Class frmDeviceUVC
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage

    ''' <summary>
    ''' Resets a tab page for a fresh read. Direct children are reset unconditionally, with members
    ''' set through late binding on Object. Inside a GroupBox (one level only, no deeper), only
    ''' visible combos, text boxes and labels are reset, although text colour returns to black even
    ''' for hidden boxes. Any exception is swallowed, so a failure silently stops clearing the
    ''' remaining controls.
    ''' </summary>
    Private Sub ClearTabPage(ByRef aTabPage As TabPage)
        Try
            For Each Ctrl As Object In aTabPage.Controls
                If TypeOf Ctrl Is ComboBox Then
                    Ctrl.SelectedIndex = -1
                    Ctrl.enabled = True
                End If
                If TypeOf Ctrl Is TextBox Then
                    Ctrl.Text = ""
                    Ctrl.enabled = True
                    Dim aBox As TextBox = Ctrl
                    aBox.ForeColor = Color.Black
                End If
                If TypeOf Ctrl Is Label Then
                    Ctrl.enabled = True
                End If
                If TypeOf Ctrl Is GroupBox Then
                    For Each Ctrl2 As Object In Ctrl.Controls
                        If TypeOf Ctrl2 Is ComboBox Then
                            Dim aCbbx As ComboBox = Ctrl2
                            If aCbbx.Visible Then
                                Ctrl2.SelectedIndex = -1
                                Ctrl2.enabled = True
                            End If
                        End If
                        If TypeOf Ctrl2 Is TextBox Then
                            Dim aBox As TextBox = Ctrl2
                            aBox.ForeColor = Color.Black
                            If aBox.Visible Then
                                Ctrl2.Text = ""
                                Ctrl2.enabled = True
                            End If
                        End If
                        If TypeOf Ctrl2 Is Label Then
                            Dim aLbl As Label = Ctrl2
                            If aLbl.Visible Then
                                Ctrl2.enabled = True
                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only the limits page is cleared, because it holds the one parameter control that
    ''' Paras_from_dlg handles.
    ''' </summary>
    Private Sub ClearParameter()
        ClearTabPage(TbPgLimits)
    End Sub

    ''' <summary>
    ''' DataRW(0) is the busy flag of the parameter stream, so a second click during a read is
    ''' ignored.
    ''' </summary>
    Private Sub BtnParasRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnParasRead.Click
        If DataRW(0) Then Exit Sub
        ClearParameter()
        ' If the start fails the fields are already cleared but no flag or timer is set.
        If myDevice.StartReadParas Then
            DataRW(0) = True
            TimerK5.Enabled = True
            ProgBarParas.Visible = False
            ProgBarParas.Value = 0
            ' Maximum is the last item index, e.g. 5 info numbers give a Maximum of 4.
            ProgBarParas.Maximum = myDevice.K5Paras.ViewItemInfonumber.Length - 1
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Turns dialog values into write data for every view item. Only info number 4366 is mapped,
    ''' and any other number pops up one message per item.
    ''' </summary>
    Private Sub Paras_from_dlg()
        Dim i As Integer
        For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
            Dim iItem As clsViewItemInfonumber = myDevice.K5Paras.ViewItemInfonumber(i)
            Dim iInfo As Integer = iItem.InfoNumber
            Select Case iInfo
                Case 4366
                    ' The text before the first "%" is scaled by 100, e.g. "25%" gives 25 * 100 =
                    ' 2500. Non-integer text throws a FormatException. Values above 655 (or
                    ' negative) overflow UInt16 and throw.
                    Dim get4366value As UInt16 = Convert.ToInt16(cbbxP4366.Text.ToString.Split("%"c)(0)) * 100
                    myDevice.K5Paras.ConvertToWritedata(iItem.InfoNumber, get4366value)
                Case Else
                    MessageBox.Show("Unbehandelte Infonummer(Paras_from_dlg): " & iInfo.ToString)
            End Select
            iItem = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Switches to tab page ndx and focuses the combo if it can take focus; no colour is changed.
    ''' </summary>
    Private Sub ColorInvalidCbbx(ByRef aCbbx As ComboBox, ByVal ndx As Integer)
        TCParameter.SelectTab(ndx)
        If aCbbx.CanFocus Then
            aCbbx.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rejects empty text and the "??" marker, then lets K5Paras judge the numeric value. CDbl
    ''' throws on non-numeric text, and that exception is not caught here.
    ''' </summary>
    Private Function ValidateTxtBx(ByVal iNr As UInt16, ByRef aTextBox As TextBox, ByVal ndx As Integer) As Boolean
        Dim isValid As Boolean = False
        aTextBox.ForeColor = Color.Black
        isValid = (Not (aTextBox.Text = "")) And (Not (aTextBox.Text = "??"))
        If isValid Then
            isValid = myDevice.K5Paras.ValidateUserData(iNr, CDbl(aTextBox.Text))
        End If
        If isValid Then
            Return True
        Else
            TCParameter.SelectedIndex = ndx
            ' An empty box gets "??" as a visible marker. Since "??" is itself rejected, the user
            ' must overwrite it before validation can pass.
            If (aTextBox.Text = "") Then
                aTextBox.Text = "??"
            End If
            aTextBox.ForeColor = Color.Red
            If (aTextBox.CanFocus) Then
                aTextBox.Focus()
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Passes the selected index, not the displayed text, to ValidateUserData; no selection (-1)
    ''' fails immediately.
    ''' </summary>
    Private Function ValidateCbBx(ByVal iNr As UInt16, ByRef aCbbx As ComboBox, ByVal ndx As Integer) As Boolean
        Dim isValid As Boolean = False
        isValid = (aCbbx.SelectedIndex >= 0)
        If isValid Then
            isValid = myDevice.K5Paras.ValidateUserData(iNr, CInt(aCbbx.SelectedIndex))
        End If
        If isValid Then
            Return True
        Else
            ColorInvalidCbbx(aCbbx, ndx)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks only that cbbxP4366 has non-blank text before its first "%", e.g. " 25 %" passes and
    ''' "%" fails. It does not check that the text is numeric, so Paras_from_dlg can still throw.
    ''' </summary>
    Private Function validate_Paras() As Boolean
        Dim Index As Integer = 0
        Dim Validate As Boolean = True
        Index = TCParameter.TabPages.IndexOf(TbPgLimits)
        If cbbxP4366.Text.Split("%"c)(0).Trim() = "" Then
            ColorInvalidCbbx(cbbxP4366, Index)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Handler target of the default-parameters button; it only delegates to
    ''' Set_Default_Disabled_Paras.
    ''' </summary>
    Private Sub set_default_Paras()
        Set_Default_Disabled_Paras()
    End Sub

    Private Sub Set_Default_Disabled_Paras()

    End Sub


    ''' <summary>
    ''' Returns False for empty text without a message. Otherwise CInt parses the text (throwing on
    ''' non-numeric input), and a negative value such as "-3" shows a message, refocuses the box and
    ''' returns False.
    ''' </summary>
    Private Function Check_textBox(ByRef aBox As TextBox) As Boolean
        Dim erg As Boolean = False
        Dim AvarageNumber As Integer

        If aBox.Text <> "" Then
            erg = True
            AvarageNumber = CInt(aBox.Text)
            If AvarageNumber < 0 Then
                MessageBox.Show("Parametervalue is missing")
                aBox.Focus()
                erg = False
            End If
        End If

        Return erg
    End Function

    ''' <summary>
    ''' Joins the three texts with line breaks and returns True only when the user answers Yes.
    ''' </summary>
    Private Function showMessageResult(ByVal Text1 As String, ByVal text2 As String, ByVal text3 As String) As Boolean
        Dim anBoxString As String

        anBoxString = Text1 + ControlChars.NewLine
        anBoxString += text2 + ControlChars.NewLine
        anBoxString += text3

        Return MessageBox.Show(anBoxString, "Wrong parameter settings", MessageBoxButtons.YesNo) = DialogResult.Yes
    End Function

    ''' <summary>
    ''' err starts True and is never changed, so as written this returns True on every path.
    ''' </summary>
    Private Function check_Paras() As Boolean
        Dim err As Boolean
        Dim Text1, Text2, Text3 As String

        Text1 = ""
        err = True


        Dim result As String() = Split(Text, "(", 2) 'gibt den serial der fcu zurück

        Return err
    End Function

    ''' <summary>
    ''' Write sequence: busy check, validation, copying dialog values into write data, change
    ''' detection, password, marking changed items, then StartWriteParas.
    ''' </summary>
    Private Sub BtnParasWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnParasWrite.Click
        Dim newPara(myDevice.K5Paras.ViewItemInfonumber.Length - 1) As clsInfoNumberContent
        If DataRW(0) Then Exit Sub
        If Not validate_Paras() Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If
        If Not check_Paras() Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If
        Paras_from_dlg()
        Dim i, iResult As Integer
        ' iChanged starts True and becomes False at the first item whose Busdata differs from
        ' Writedata, so True means nothing differs. For example, Busdata 2500 and Writedata 2500
        ' on every item shows "No data changed!".
        Dim iChanged As Boolean = True
        For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
            If (myDevice.K5Paras.ViewItemInfonumber(i).Busdata <> myDevice.K5Paras.ViewItemInfonumber(i).Writedata) Then
                iChanged = False
                Exit For
            End If
        Next i
        If iChanged Then
            MessageBox.Show("No data changed!")
            Exit Sub
        End If
        Dim dlg As New frmPasswordDlg
        dlg.ShowDialog()
        ' Only a Match above zero counts as an accepted password; its value is then used as the
        ' device PIN for the write.
        If dlg.Match > 0 Then
            myDevice.DevicePin = CType(dlg.Password, UInt16)
            For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                If (myDevice.K5Paras.ViewItemInfonumber(i).Busdata <> myDevice.K5Paras.ViewItemInfonumber(i).Writedata) Then
                    myDevice.K5Paras.ViewItemInfonumber(i).DataValid = False
                    Exit For
                End If
            Next i
            TimerK5.Enabled = True
            DataRW(0) = True
            ' Every item whose bus data differs from its write data is marked not valid, and the
            ' busy flag and timer are set before the write is started.
            For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                If (myDevice.K5Paras.ViewItemInfonumber(i).Busdata <> myDevice.K5Paras.ViewItemInfonumber(i).Writedata) Then
                    myDevice.K5Paras.ViewItemInfonumber(i).DataValid = False
                End If
            Next i
            ' This is the form-level get4366value, not the local of Paras_from_dlg. It receives
            ' item 0's Userdata before posHysterese runs.
            get4366value = myDevice.K5Paras.ViewItemInfonumber(0).Userdata
            posHysterese()
            myDevice.StartWriteParas()
        End If
        ' The dialog is disposed on both the accepted and the rejected path.
        dlg.Dispose()

    End Sub

    ''' <summary>
    ''' Writes sText into every TextBox directly inside the four user-statistics containers;
    ''' controls nested deeper are not touched.
    ''' </summary>
    Private Sub ClearUserStat(ByVal sText As String)
        Dim Ctrl As Object

        For Each Ctrl In PanelUserErrors1.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = sText
            End If
        Next

        For Each Ctrl In GrpBxUserCounter1.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = sText
            End If
        Next


        For Each Ctrl In GrpBxUserMaxValue.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = sText
            End If
        Next

        For Each Ctrl In GrpBxUserTimeCnt.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = sText
            End If
        Next
    End Sub

    ''' <summary>
    ''' The complete user statistics use four stream slots (1, 7, 8, 9). Any busy slot blocks the
    ''' read, and all four are set together only if the start succeeds.
    ''' </summary>
    Private Sub BtnReadUserStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadUserStat.Click
        If DataRW(1) OrElse DataRW(7) OrElse DataRW(8) OrElse DataRW(9) Then Exit Sub
        ClearUserStat("")

        If myDevice.StartReadCompleteUserStat Then
            DataRW(1) = True
            DataRW(7) = True
            DataRW(8) = True
            DataRW(9) = True
            TimerK5.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike ClearUserStat, the device statistics are reset to "0" rather than emptied.
    ''' </summary>
    Private Sub ClearStat()
        Dim Ctrl As Object

        For Each Ctrl In PanelErrors1.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = "0"
            End If
        Next

        For Each Ctrl In GrpBxCounter1.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = "0"
            End If
        Next

        For Each Ctrl In GrpBxMaxValue.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = "0"
            End If
        Next

        For Each Ctrl In GrpBxTimeCnt.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = "0"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses slots 2 and 6 plus the StreamMaxValue and StreamTimeCnt slots, all checked and set as
    ''' one group.
    ''' </summary>
    Private Sub BtnReadStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadStat.Click
        If (DataRW(2) OrElse DataRW(6) OrElse DataRW(StreamMaxValue) OrElse DataRW(StreamTimeCnt)) Then Exit Sub
        ClearStat()
        If myDevice.StartReadCompleteRalravioStat() Then
            DataRW(2) = True
            DataRW(6) = True
            DataRW(StreamMaxValue) = True
            DataRW(StreamTimeCnt) = True
            TimerK5.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' "--" marks history fields that have not been read yet.
    ''' </summary>
    Private Sub ClearHistory()
        Dim Ctrl As Object

        For Each Ctrl In GrpBxHistorie.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = "--"
            End If
        Next
    End Sub

    Private Sub BtnReadHistorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadHistorie.Click
        If DataRW(3) Then Exit Sub
        ClearHistory()
        ' With iFW of 3 or more, the result of StartReadHistory is ignored and StartStreamHistory
        ' decides whether the read is flagged. With iFW = 2 only StartReadHistory is called and
        ' its result is used.
        If iFW >= 3 Then
            myDevice.StartReadHistory()
            If myDevice.StartStreamHistory() Then
                DataRW(3) = True
                TimerK5.Enabled = True
            End If
        Else
            If myDevice.StartReadHistory() Then
                DataRW(3) = True
                TimerK5.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shares DataRW(1) with the user-statistics read, so a running read and a reset block each
    ''' other. The confirmation uses aStr1 as the message and aStr2 as the caption.
    ''' </summary>
    Private Sub BtnResetUserStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResetUserStat.Click
        Dim aStr1, aStr2 As String
        If DataRW(1) Then Exit Sub
        '09.11.2010 übersetzung
        aStr1 = modUVC.msg("stat")
        aStr2 = modUVC.msg("reStat")
        If MessageBox.Show(aStr1, aStr2, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim dlg As New frmPasswordDlg
        dlg.ShowDialog()
        If dlg.Match > 0 Then
            myDevice.DevicePin = CType(dlg.Password, UInt16)
            ' The busy flag is set whether or not the reset start succeeded, since its result is
            ' not checked.
            myDevice.StartResetUserStat()
            DataRW(1) = True
            TimerK5.Enabled = True
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Same confirm-then-password flow as the user-statistics reset, guarded by the history slot
    ''' DataRW(3).
    ''' </summary>
    Private Sub BtnResetHistorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResetHistorie.Click
        Dim aStr1, aStr2 As String
        If DataRW(3) Then Exit Sub
        aStr1 = "Are you sure that you would like to reset history?"
        aStr2 = "Reset History"
        If MessageBox.Show(aStr1, aStr2, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim dlg As New frmPasswordDlg
        dlg.ShowDialog()
        If dlg.Match > 0 Then
            myDevice.DevicePin = CType(dlg.Password, UInt16)
            myDevice.StartResetHistory()
            DataRW(3) = True
            TimerK5.Enabled = True
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' The new PIN must be entered twice, parse as an integer, match and lie within 0 to 65535.
    ''' CInt rounds fractional text, e.g. "12.6" becomes 13. The current PIN from the dialog
    ''' authorises the write.
    ''' </summary>
    Private Sub BtnChangePIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChangePIN.Click
        If DataRW(4) Then Exit Sub
        If TxtBxNewPIN.Text = "" Then
            MessageBox.Show("New PIN is missing")
            Exit Sub
        End If
        If TxtBxNewPIN2.Text = "" Then
            MessageBox.Show("2. PIN is missing")
            Exit Sub
        End If
        Dim iPin, iPin2 As Integer
        Try
            iPin = CInt(TxtBxNewPIN.Text)
        Catch ex As Exception
            MessageBox.Show("New PIN is invalid")
            Exit Sub
        End Try
        Try
            iPin2 = CInt(TxtBxNewPIN2.Text)
        Catch ex As Exception
            MessageBox.Show("2. PIN is invalid")
            Exit Sub
        End Try
        If iPin <> iPin2 Then
            MessageBox.Show("New PIN <> 2. PIN")
            Exit Sub
        End If
        ' This is reached after the equality check, so "70000" typed twice passes equality and is
        ' rejected here.
        If iPin < 0 Or iPin > UShort.MaxValue Then
            MessageBox.Show("New PIN is invalid")
            Exit Sub
        End If
        Dim dlg As New frmPasswordDlg
        dlg.ShowDialog()
        If dlg.Match > 0 Then
            myDevice.DevicePin = CType(dlg.Password, UInt16)
            myDevice.StartWritePIN(iPin)
            DataRW(4) = True
            TimerK5.Enabled = True
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Empties every hardware-parameter control so stale values are not shown during a read.
    ''' </summary>
    Private Sub ClearHWParameter()
        LblHWParasStr.Text = ""
        TxtBxHWPara1.Text = ""
        CbBxHWPara2.SelectedIndex = -1
        CbBxHWPara3.SelectedIndex = -1
        CbBxHWPara4.SelectedIndex = -1
        CbBxHWPara5.SelectedIndex = -1
        CbBxHWPara6.SelectedIndex = -1
        ChkBxHWPara7.Checked = False
    End Sub

    ''' <summary>
    ''' A successful start marks the device online. ProgBarParas is shared with the parameter read,
    ''' but here its Maximum comes from the K5HWParas item count.
    ''' </summary>
    Private Sub BtnReadHWParas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadHWParas.Click
        If DataRW(5) Then Exit Sub
        ClearHWParameter()
        If myDevice.StartReadHWParas Then
            myDevice.Identification.BeOnline = True
            DataRW(5) = True
            TimerK5.Enabled = True
            ProgBarParas.Visible = False
            ProgBarParas.Value = 0
            ProgBarParas.Maximum = myDevice.K5HWParas.ViewItemInfonumber.Length - 1
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Any parameter tab below index 5 triggers the first parameter read once. aDataRead(0) is set
    ''' even if the read was skipped or failed to start, so no automatic retry follows.
    ''' </summary>
    Private Sub TCParameter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCParameter.SelectedIndexChanged
        If TCParameter.SelectedIndex < 5 Then
            If Not aDataRead(0) Then
                BtnParasRead_Click(Me, e)
                aDataRead(0) = True
            End If
        End If
        ' The device, tool and file group boxes are hidden only while the Extras tab is selected.
        Dim bNot As Boolean = (TCParameter.SelectedTab.Name <> TbPgExtras.Name)
        GrpBxParasDev.Visible = bNot
        GrpBxParaTool.Visible = bNot
        GrpBxParasFile.Visible = bNot
    End Sub

    Private Sub TCStat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCStat.GotFocus

    End Sub

    ''' <summary>
    ''' Nothing is read while the device is offline. If a stream status check fails, the flag stays
    ''' False, so selecting the tab again retries.
    ''' </summary>
    Private Sub TCStat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCStat.SelectedIndexChanged
        If Not myDevice.Identification.BeOnline Then Exit Sub
        If TCStat.SelectedIndex = 0 Then
            If Not aDataRead(2) Then
                If Not myDevice.GetK9_Counter_Stream_Status(CounterStatus.K9_CustomCounter_Release) Then
                    Exit Sub
                End If
                BtnReadUserStat_Click(Me, e)
                aDataRead(2) = True
            End If
        ElseIf TCStat.SelectedIndex = 1 Then
            ' Device statistics take two visits. The first starts the counter stream, clears
            ' DataRW(6), sets aDataRead(5) and returns; a later selection checks the stream status
            ' and then reads the statistics.
            If Not aDataRead(3) Then
                If Not aDataRead(5) Then
                    myDevice.StartStreamCounter(CounterStatus.K9_Counter_Release)
                    DataRW(6) = False
                    aDataRead(5) = True
                    TimerK5.Enabled = True
                    Exit Sub
                End If
                If Not myDevice.GetK9_Counter_Stream_Status(CounterStatus.K9_Counter_Release) Then
                    Exit Sub
                End If
                BtnReadStat_Click(Me, e)
                aDataRead(3) = True
            End If
        ElseIf TCStat.SelectedIndex = 2 Then
            If Not aDataRead(4) Then
                BtnReadHistorie_Click(Me, e)
                aDataRead(4) = True
            End If
        Else

        End If

    End Sub

    Private Sub BtnSetDefaultParas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetDefaultParas.Click
        set_default_Paras()
    End Sub

    ''' <summary>
    ''' bVisible is not used. The caption is split at its first "(" and TbPgTC is removed when "C0"
    ''' appears in the remainder at a position above 0. For example, "Dev (AC012)" gives "AC012)",
    ''' where IndexOf returns 1, so the page is removed; "Dev (C012)" gives 0, so it stays. A
    ''' caption without "(" leaves only one element, and result(1) throws.
    ''' </summary>
    Private Sub VisibleParas(ByVal bVisible As Boolean)
        Dim result As String() = Split(Text, "(", 2) 'gibt den serial der fcu zurück

        If result(1).IndexOf("C0") > 0 Then
            TCParameter.TabPages.Remove(TbPgTC)
        End If
    End Sub

    ''' <summary>
    ''' check_Paras runs only after validate_Paras has passed, so iOK is already True when it is
    ''' combined with And.
    ''' </summary>
    Private Sub BtnValidateParas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnValidateParas.Click
        Dim iOK As Boolean = True
        iOK = validate_Paras()
        If Not iOK Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If
        iOK = (check_Paras() And iOK)
        If iOK Then
            MessageBox.Show("Parameter OK!")
        Else
            MessageBox.Show("Parameter not OK!")
        End If
    End Sub
End Class
