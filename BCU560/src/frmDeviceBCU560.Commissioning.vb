' Drives the device form's commissioning actions and keeps its parameter choices consistent. The
' buttons write parameters, read user, device, power-module and hardware statistics and history,
' reset statistics and history, and change the PIN. Each button handler checks and sets its own
' DataRW slot, clears the fields it will refill, calls a Start method on myDevice and enables
' TimerK5. Parameter writes, resets and the PIN change first require frmPasswordDlg to report a
' match and copy its password into myDevice.DevicePin. Several parameters exist as a full combo
' box and a filtered _dyn copy, whose items depend on the variant found in the form title (BCU560,
' 565, 580, D1, D2) and on P78. Paired SelectedIndexChanged handlers copy the selection between
' them by item text, then update dependent fields.
Imports TalriZo.Types
Partial Public Class frmDeviceBCU560
    Inherits Form
    Implements TalriZo.iSetLanguage

    ''' <summary>Checks the kxx (kx1,kx2) with their hardware assignment p15,p35</summary>
    Private Sub CheckKlemmeXY(ByRef aCbbx As ComboBox, ss As String, ByRef bResult As Boolean)
        If Not check_P15(aCbbx, ss) Then bResult = False
        If Not check_P35(aCbbx, ss) Then bResult = False
    End Sub

    Private Sub BtnParasWrite_Click(sender As Object, e As EventArgs) Handles BtnParasWrite.Click
        Dim aInfoContent(myDevice.K5Paras.ViewItemInfonumber.Length - 1) As clsInfoNumberContent
        ' DataRW is a set of busy flags, one slot per operation; slot 0 blocks a second parameter
        ' write while one is still running.
        If DataRW(0) Then Exit Sub       ' doing something else now
        If Not validate_Paras() Then     ' check value ranges
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If
        If Not check_paras() Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If

        ' Must run before the comparison below, because the loops compare each item's Busdata with
        ' the Writedata filled in from the dialog here.
        Paras_from_dlg()       ' transfer changes to the paras of the myDevice object

        Dim i As Integer
        ' bChanged ends True only when every item's Busdata equals its Writedata, so a write with
        ' nothing to send stops before the password prompt.
        Dim bChanged As Boolean = True
        For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
            If myDevice.K5Paras.ViewItemInfonumber(i).Busdata <> myDevice.K5Paras.ViewItemInfonumber(i).Writedata Then
                bChanged = False
                Exit For
            End If
        Next
        If bChanged Then MessageBox.Show("No data changed!") : Exit Sub
        Dim frmDlg As New frmPasswordDlg
        frmDlg.ShowDialog()
        ' A Match of zero or less (wrong password or dialog cancelled) aborts before anything is
        ' sent or marked.
        If frmDlg.Match <= 0 Then Exit Sub
        myDevice.DevicePin = frmDlg.Password

        For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
            If myDevice.K5Paras.ViewItemInfonumber(i).Busdata <> myDevice.K5Paras.ViewItemInfonumber(i).Writedata Then
                myDevice.K5Paras.ViewItemInfonumber(i).DataValid = False
                Exit For
            End If
        Next
        TimerK5.Enabled = True
        DataRW(0) = True
        ' Each item whose Writedata differs from Busdata is marked not valid, so only the changed
        ' values are treated as pending when StartWriteParas runs.
        For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
            If myDevice.K5Paras.ViewItemInfonumber(i).Busdata <> myDevice.K5Paras.ViewItemInfonumber(i).Writedata Then
                myDevice.K5Paras.ViewItemInfonumber(i).DataValid = False
            End If
        Next
        myDevice.StartWriteParas()
    End Sub

    ''' <summary>
    ''' Takes the fill text as a parameter, so the same routine can blank the user statistics fields
    ''' or fill them with other text.
    ''' </summary>
    Private Sub ClearUserStat(sText As String)
        Dim ctlTmp As Object
        ' Controls lists only direct children, so text boxes nested in inner containers of the
        ' panel or group box are left untouched.
        For Each ctlTmp In PanelUserErrors1.Controls
            If TypeOf ctlTmp Is TextBox Then
                ' ctlTmp is typed Object, so Text is set by late binding, which needs Option
                ' Strict Off.
                ctlTmp.Text = sText
            End If
        Next
        For Each ctlTmp In GrpBxUserCounter1.Controls
            If TypeOf ctlTmp Is TextBox Then
                ctlTmp.Text = sText
            End If
        Next
    End Sub

    Private Sub BtnReadUserStat_Click(sender As Object, e As EventArgs) Handles BtnReadUserStat.Click
        If DataRW(2) Then Exit Sub
        ClearUserStat("")
        ' The flags are set only when the device accepts the read start; a refused start leaves
        ' the button usable again. The extra slot 9 is raised together with slot 2.
        If myDevice.StartReadCompleteUserStat() Then
            DataRW(2) = True
            DataRW(9) = True
            TimerK5.Enabled = True
        End If
    End Sub

    Private Sub ClearStat()
        Dim ctlTmp As Object
        For Each ctlTmp In PanelErrors1.Controls
            If TypeOf ctlTmp Is TextBox Then
                ctlTmp.Text = ""
            End If
        Next
        For Each ctlTmp In GrpBxCounter1.Controls
            If TypeOf ctlTmp Is TextBox Then
                ctlTmp.Text = ""
            End If
        Next
    End Sub

    Private Sub BtnReadStat_Click(sender As Object, e As EventArgs) Handles BtnReadStat.Click
        If DataRW(3) Then Exit Sub
        ClearStat()
        ' Same pattern as the user statistics read, with slot 8 raised alongside slot 3.
        If myDevice.StartReadCompleteRalravioStat() Then
            DataRW(3) = True
            DataRW(8) = True
            TimerK5.Enabled = True
        End If
    End Sub

    Private Sub ClearHistory()
        Dim ctlTmp As Object
        For Each ctlTmp In GrpBxHistorie.Controls
            If TypeOf ctlTmp Is TextBox Then
                ' The history boxes get "--" rather than an empty string while the read is
                ' pending.
                ctlTmp.Text = "--"
            End If
        Next
    End Sub

    Private Sub BtnReadHistorie_Click(sender As Object, e As EventArgs) Handles BtnReadHistorie.Click
        If DataRW(4) Then Exit Sub
        ClearHistory()
        ' Unlike the other reads, the busy flag is set whatever StartReadHistory does, so slot 4
        ' stays set until it is cleared.
        myDevice.StartReadHistory()
        DataRW(4) = True
        TimerK5.Enabled = True
    End Sub

    Private Sub ClearPowerModulStat()
        Dim ctlTmp As Object
        For Each ctlTmp In GrpBxPowerModul.Controls
            If TypeOf ctlTmp Is TextBox Then
                ctlTmp.Text = ""
            End If
        Next
    End Sub

    Private Sub BtnReadPowerStat_Click(sender As Object, e As EventArgs) Handles BtnReadPowerStat.Click
        If DataRW(5) Then Exit Sub
        ClearPowerModulStat()
        If myDevice.StartReadPowermodulStat() Then
            DataRW(5) = True
            TimerK5.Enabled = True
        End If
    End Sub

    Private Sub BtnResetUserStat_Click(sender As Object, e As EventArgs) Handles BtnResetUserStat.Click
        ' Shares slot 2 with the user statistics read, so a reset cannot start while that read is
        ' busy, and the reverse also holds.
        If DataRW(2) Then Exit Sub
        Dim nRes As DialogResult
        Dim sText As String
        Dim sTitle As String
        sText = modBCU500.msg("stat")
        sTitle = modBCU500.msg("reStat")
        nRes = MessageBox.Show(sText, sTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Only an explicit No stops here; the dialog offers only Yes and No, so any other result
        ' goes on to the password prompt.
        If nRes = DialogResult.No Then Exit Sub
        Dim frmDlg As New frmPasswordDlg
        frmDlg.ShowDialog()
        If frmDlg.Match <= 0 Then Exit Sub
        myDevice.DevicePin = frmDlg.Password
        myDevice.StartResetUserStat()
        DataRW(2) = True
        TimerK5.Enabled = True
    End Sub

    Private Sub BtnResetHistorie_Click(sender As Object, e As EventArgs) Handles BtnResetHistorie.Click
        ' Shares slot 4 with the history read; confirmation, then password, must both pass before
        ' StartResetHistory is called.
        If DataRW(4) Then Exit Sub
        Dim nRes As DialogResult
        Dim sText As String
        Dim sTitle As String
        sText = modBCU500.msg("hstat")
        sTitle = modBCU500.msg("reHist")
        nRes = MessageBox.Show(sText, sTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If nRes = DialogResult.No Then Exit Sub
        Dim frmDlg As New frmPasswordDlg
        frmDlg.ShowDialog()
        If frmDlg.Match <= 0 Then Exit Sub
        myDevice.DevicePin = frmDlg.Password
        myDevice.StartResetHistory()
        DataRW(4) = True
        TimerK5.Enabled = True
    End Sub

    Private Sub BtnChangePIN_Click(sender As Object, e As EventArgs) Handles BtnChangePIN.Click
        If DataRW(6) Then Exit Sub      ' doing something else now
        If TxtBxNewPIN.Text = "" Then
            MessageBox.Show("New PIN is missing")
            Exit Sub
        End If
        If TxtBxNewPIN2.Text = "" Then
            MessageBox.Show("2. PIN is missing")
            Exit Sub
        End If
        Dim nNewPIN1 As Integer
        Dim nNewPIN2 As Integer
        Try
            ' Assigning the text to an Integer uses implicit string conversion; non-numeric text
            ' throws and is reported as an invalid PIN instead of crashing the handler.
            nNewPIN1 = TxtBxNewPIN.Text
        Catch ex As Exception
            MessageBox.Show("New PIN is invalid")
            Exit Sub
        End Try
        Try
            nNewPIN2 = TxtBxNewPIN2.Text
        Catch ex As Exception
            MessageBox.Show("2. PIN is invalid")
            Exit Sub
        End Try

        ' Both entries must convert to the same number, so "0042" and "42" count as equal.
        If nNewPIN1 <> nNewPIN2 Then
            MessageBox.Show("New PIN <> 2. PIN")
            Exit Sub
        End If
        ' Narrowing to UShort below accepts only 0 to 65535; any other value is rejected here.
        If nNewPIN1 < UShort.MinValue Or nNewPIN1 > UShort.MaxValue Then
            MessageBox.Show("New PIN is invalid")
            Exit Sub
        End If
        ' The password entered here is the device's current PIN and authorises the change; the new
        ' PIN is sent separately as an argument.
        Dim frmDlg As New frmPasswordDlg     ' pw old device
        frmDlg.ShowDialog()
        If frmDlg.Match <= 0 Then Exit Sub
        myDevice.DevicePin = frmDlg.Password
        Dim uNewPin As UShort
        ' Cannot overflow, because the range check above has already limited nNewPIN1 to 0 to
        ' 65535.
        uNewPin = nNewPIN1
        myDevice.StartWritePIN(uNewPin)
        nNewPIN1 = uNewPin
        DataRW(6) = True
        TimerK5.Enabled = True
    End Sub

    Private Sub ClearHWParameter()
        LblHWParasStr.Text = ""
        TxtBxHWPara1.Text = ""
        ' SelectedIndex -1 leaves each combo box with no selection until the hardware read fills
        ' it again.
        CbBxHWPara2.SelectedIndex = -1
        CbBxHWPara3.SelectedIndex = -1
        CbBxHWPara4.SelectedIndex = -1
        CbBxHWPara5.SelectedIndex = -1
        CbBxHWPara6.SelectedIndex = -1
        CbBxHWPara7.SelectedIndex = -1
        TxtBxHWPara8.Text = ""
    End Sub

    Private Sub BtnReadHWParas_Click(sender As Object, e As EventArgs) Handles BtnReadHWParas.Click
        If DataRW(7) Then Exit Sub
        ClearHWParameter()
        If myDevice.StartReadHWParas() Then
            ' The device is flagged as online as soon as the read is accepted.
            myDevice.Identification.BeOnline = True
            DataRW(7) = True
            TimerK5.Enabled = True
            ProgBarParas.Visible = True
            ProgBarParas.Value = 0
            ' The progress bar's range is the index range of the hardware parameter list; for
            ' example, 8 items give a Maximum of 7.
            ProgBarParas.Maximum = myDevice.K5HWParas.ViewItemInfonumber.Length - 1
        End If
    End Sub

    Private Sub HWParas_from_dlg()
        Dim i As Integer
        Dim nIN As Integer        ' Infonumber
        Dim viewItem As clsViewItemInfonumber = Nothing
        ' For each hardware parameter, selects the control that holds its value by InfoNumber and
        ' stores that value as write data. Combo boxes pass their SelectedIndex as the value.
        For i = 0 To myDevice.K5HWParas.ViewItemInfonumber.Length - 1
            viewItem = myDevice.K5HWParas.ViewItemInfonumber(i)
            nIN = viewItem.InfoNumber
            Select Case nIN
                Case 3167      ' 709F	P57	Ue Bemessungsspannung	V	Nennspannungdes Zählers	50	500
                    ' CDbl throws on empty or non-numeric text, so the rated voltage box must hold
                    ' a number before this runs.
                    myDevice.K5HWParas.ConvertToWritedata(viewItem.InfoNumber, CDbl(TxtBxHWPara1.Text))
                Case 3176      ' 70A8	P61	Bemessungsnorm	SelectedIndex	Norm, die der Geräte-Hardwarekonfiguration zugrunde liegt	0	4
                    myDevice.K5HWParas.ConvertToWritedata(viewItem.InfoNumber, CbBxHWPara2.SelectedIndex)
                Case 3826
                    myDevice.K5HWParas.ConvertToWritedata(viewItem.InfoNumber, CbBxHWPara3.SelectedIndex)
                Case 3827      ' 710B	P119	Gebaut_D
                    myDevice.K5HWParas.ConvertToWritedata(viewItem.InfoNumber, CbBxHWPara4.SelectedIndex)
                Case 3828      ' 710C	P120	Gebaut_M
                    myDevice.K5HWParas.ConvertToWritedata(viewItem.InfoNumber, CbBxHWPara5.SelectedIndex)
                Case 4265      ' 10A9  ' P144	Powermodul	String	Powermodul 1=aktiv	0	1
                    myDevice.K5HWParas.ConvertToWritedata(viewItem.InfoNumber, CbBxHWPara6.SelectedIndex)
                Case 3165     ' 709D	P55	K1/P	C: 0;D0:2	0	2	0=K1 L oder K3, 1=K1 P ,2=K2 Supplement -> -1,-2,-3
                    myDevice.K5HWParas.ConvertToWritedata(viewItem.InfoNumber, CbBxHWPara7.SelectedIndex)
                Case 3166      ' 709E p056 K2/S
                    ' This Parameter will be ignored, because it's depending on p069
                    myDevice.K5HWParas.ConvertToWritedata(viewItem.InfoNumber, 0.0)
                Case Else
                    ' An InfoNumber with no mapping only produces a message; the loop goes on and
                    ' that item's write data is not set here.
                    MessageBox.Show("Unbehandelte Infonummer(HWParas_from_dlg): " & nIN.ToString)
            End Select
            viewItem = Nothing
        Next
    End Sub

    ''' <summary>P04 anlegen</summary>
    Private Sub ArrangeP04()
        Dim n As Integer
        ' The variant comes from the form title. For "X (BCU580 D1)", IndexOf gives 2, removing 2
        ' + 4 = 6 characters leaves "580 D1)", and Remove(3) keeps "580". The title must contain
        ' "(BCU" followed by at least three characters.
        Dim sTmp As String = Me.Text
        n = sTmp.IndexOf("(BCU")
        sTmp = sTmp.Remove(0, n + 4)
        sTmp = sTmp.Remove(3)
        CbbxP04_dyn.Items.Clear()
        Select Case sTmp
            ' The dynamic list copies item texts from the full CbbxP04 list. Variants 560 and 565
            ' get only its first three entries.
            Case "560", "565"
                For n = 0 To 2 Step 1
                    CbbxP04_dyn.Items.Add(CbbxP04.Items(n).ToString)
                Next
            Case "580"
                ' For BCU580, P78 indices 0, 1 and 4 limit P04 to the first three entries; other
                ' P78 values offer the whole list. Any other variant leaves the dynamic list
                ' empty.
                If cbbxP78.SelectedIndex = 0 Or cbbxP78.SelectedIndex = 1 Or cbbxP78.SelectedIndex = 4 Then
                    For n = 0 To 2 Step 1
                        CbbxP04_dyn.Items.Add(CbbxP04.Items(n).ToString)
                    Next
                Else
                    For n = 0 To CbbxP04.Items.Count - 1 Step 1
                        CbbxP04_dyn.Items.Add(CbbxP04.Items(n).ToString)
                    Next
                End If
        End Select
        ' Clearing Items drops the dynamic selection, so the full-list handler is called to
        ' reselect the current P04 value in the rebuilt list and re-run P04_Changed.
        CbbxP04_SelectedIndexChanged_1(Me, System.EventArgs.Empty)
    End Sub

    ''' <summary>P01,P02,P04</summary>
    Private Sub P04_Changed()
        Dim nTmp As Integer
        ' nP04 is the index in the full CbbxP04 list, not in the filtered copy, so the numeric
        ' cases below refer to full-list positions.
        Dim nP04 As Integer = CbbxP04.SelectedIndex
        ' check lower bound P01/P02
        If TxtBxP01.Text <> "" Then
            ' Converting the text throws if it is not numeric; only non-empty text is checked.
            nTmp = TxtBxP01.Text
            ' Raises P01 to a minimum that depends on P04: 2 for P04 0, 3 or 4, and 5 for P04 1, 5
            ' or 6. For example, P04 = 1 with P01 "3" becomes "5".
            If nP04 = 0 Or nP04 = 3 Or nP04 = 4 Then
                If nTmp < 2 Then TxtBxP01.Text = "2"
            End If
            If nP04 = 1 Or nP04 = 5 Or nP04 = 6 Then
                If nTmp < 5 Then TxtBxP01.Text = "5"
            End If
        End If
        TxtBxP01.Enabled = nP04 <> 2 And nP04 <> 7 And nP04 <> 8
        LblP01.Enabled = TxtBxP01.Enabled
        Lbl01.Enabled = TxtBxP01.Enabled
        ' When P04 is 2, 7 or 8, P01 cannot be edited and is set to "5", so a defined value is
        ' still written.
        If TxtBxP01.Enabled = False Then
            TxtBxP01.Text = "5"
        End If

        If TxtBxP02.Text <> "" Then
            nTmp = TxtBxP02.Text
            ' Same minimum rule for P02, but with different P04 sets: 2 for P04 0, 5 or 7, and 5
            ' for P04 1, 3 or 8.
            If nP04 = 0 Or nP04 = 5 Or nP04 = 7 Then
                If nTmp < 2 Then TxtBxP02.Text = "2"
            End If
            If nP04 = 1 Or nP04 = 3 Or nP04 = 8 Then
                If nTmp < 5 Then TxtBxP02.Text = "5"
            End If
        End If
        ' On a BCU580, P02 is editable only for P78 indices 2, 3 or 5 and when P04 is not 2, 4 or
        ' 6. Other variants apply only the P04 condition. A disabled P02 is set to "5".
        If Me.Text.IndexOf("(BCU580") > 0 Then
            TxtBxP02.Enabled = cbbxP78.SelectedIndex = 2 Or cbbxP78.SelectedIndex = 3 Or cbbxP78.SelectedIndex = 5
            If TxtBxP02.Enabled Then
                TxtBxP02.Enabled = nP04 <> 2 And nP04 <> 4 And nP04 <> 6
            End If
        Else
            TxtBxP02.Enabled = nP04 <> 2 And nP04 <> 4 And nP04 <> 6
        End If
        LblP02.Enabled = TxtBxP02.Enabled
        Lbl02.Enabled = TxtBxP02.Enabled
        If TxtBxP02.Enabled = False Then
            TxtBxP02.Text = "5"
        End If
    End Sub

    Private Sub CbbxP04_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles CbbxP04.SelectedIndexChanged
        If CbbxP04.SelectedIndex = -1 Then
            CbbxP04_dyn.SelectedIndex = -1
            Exit Sub
        End If
        ' Copies the full-list selection into the dynamic list by matching item text, because the
        ' two lists hold different entries at the same index.
        Dim sMsg As String = CbbxP04.SelectedItem.ToString
        Dim n As Integer
        For n = 0 To CbbxP04_dyn.Items.Count - 1
            If CbbxP04_dyn.Items(n).ToString = sMsg Then
                ' Setting the dynamic index raises its own handler, which finds equal texts and
                ' returns, so the two handlers do not loop.
                CbbxP04_dyn.SelectedIndex = n
                Exit For
            End If
        Next
        P04_Changed()
    End Sub

    Private Sub CbbxP04_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbbxP04_dyn.SelectedIndexChanged
        ' Reverse direction: a choice in the filtered list is mapped back to its position in the
        ' full list by text.
        If CbbxP04.SelectedIndex = -1 Or CbbxP04_dyn.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' Equal texts mean the change came from the full-list handler, which has already called
        ' P04_Changed.
        If CbbxP04.SelectedItem.ToString = CbbxP04_dyn.SelectedItem.ToString Then
            Exit Sub
        End If
        Dim sMsg As String = CbbxP04_dyn.SelectedItem.ToString
        Dim n As Integer
        For n = 0 To CbbxP04.Items.Count - 1
            If CbbxP04.Items(n).ToString = sMsg Then
                ' This raises the full-list handler, which also calls P04_Changed. The call below
                ' runs it once more with the same result.
                CbbxP04.SelectedIndex = n
                Exit For
            End If
        Next
        P04_Changed()
    End Sub

    ''' <summary>P06 with D values</summary>
    Private Sub ArrangeP06()
        Dim s1 As String
        s1 = "D0"
        CbbxP06_dyn.Items.Clear()
        ' Full entry 0 is always offered. Entries 2 and 3 are added when "D1" or "D2" occurs in
        ' the title after its first character. Entry 5 is added only for a D2 BCU565.
        CbbxP06_dyn.Items.Add(CbbxP06.Items(0).ToString)
        If Me.Text.IndexOf("D1") > 0 Or Me.Text.IndexOf("D2") > 0 Then
            CbbxP06_dyn.Items.Add(CbbxP06.Items(2).ToString)
            CbbxP06_dyn.Items.Add(CbbxP06.Items(3).ToString)
        End If
        If Me.Text.IndexOf("D2") > 0 And Me.Text.IndexOf("(BCU565") > 0 Then
            CbbxP06_dyn.Items.Add(CbbxP06.Items(5).ToString)
        End If
        ' Reselects the current P06 value in the rebuilt list and re-runs its dependencies.
        CbbxP06_SelectedIndexChanged(Me, System.EventArgs.Empty)
    End Sub

    Private Sub CbbxP06_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbbxP06.SelectedIndexChanged
        If CbbxP06.SelectedIndex = -1 Then
            CbbxP06_dyn.SelectedIndex = -1
            Exit Sub
        End If
        Dim sMsg As String = CbbxP06.SelectedItem.ToString
        Dim nLen As Integer = CbbxP06_dyn.Items.Count - 1
        Dim nCnt As Integer
        For nCnt = 0 To nLen
            If CbbxP06_dyn.Items(nCnt).ToString = sMsg Then
                CbbxP06_dyn.SelectedIndex = nCnt
                Exit For
            End If
        Next
        ' P06 changes rebuild the P78 choices and run the P78 handler, so dependent settings
        ' follow the new P06 value.
        ArrangeP78()
        cbbxP78_SelectedIndexChanged_1(cbbxP78, System.EventArgs.Empty)

        ' P28 and P64 can be edited only when P06 is full-list entry 5. Otherwise P28 is forced to
        ' "0" and P64 to index 1.
        TxtBxP28.Enabled = CbbxP06.SelectedIndex = 5
        If TxtBxP28.Enabled = False Then TxtBxP28.Text = "0"
        CbBxP64.Enabled = CbbxP06.SelectedIndex = 5
        If CbBxP64.Enabled = False Then CbBxP64.SelectedIndex = 1   ' Gruppenversorgung
    End Sub

    Private Sub CbbxP06_dyn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbbxP06_dyn.SelectedIndexChanged
        If CbbxP06.SelectedIndex = -1 Or CbbxP06_dyn.SelectedIndex = -1 Then
            Exit Sub
        End If

        If CbbxP06.SelectedItem.ToString = CbbxP06_dyn.SelectedItem.ToString Then
            Exit Sub
        End If
        Dim sMsg As String = CbbxP06_dyn.SelectedItem.ToString
        Dim n As Integer
        For n = 0 To CbbxP06.Items.Count - 1
            If CbbxP06.Items(n).ToString = sMsg Then
                CbbxP06.SelectedIndex = n
                Exit For
            End If
        Next

        ' Called directly, so the P78, P28 and P64 updates run from the P06 value just selected.
        CbbxP06_SelectedIndexChanged(CbbxP06, System.EventArgs.Empty)
    End Sub

    Private Sub CbBxHWPara2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbBxHWPara2.SelectedIndexChanged
        ' A change of norm re-checks both P07 and P08, because either may have become invalid.
        P07_Changed()
        P08_Changed()
    End Sub

    Private Sub P07_Changed()
        ' With a norm index above 1, only index 0 of P07 is allowed; any other choice is reported
        ' and reset to index 0.
        If CbbxP07.SelectedIndex > 0 Then
            If CbBxHWPara2.SelectedIndex > 1 Then       ' OIML or ANSI
                Dim sMsg As String
                sMsg = "Norm = " + CbBxHWPara2.Text + vbNewLine
                sMsg = sMsg + "Error: P07 = " + CbbxP07.Text + "!" + vbNewLine
                sMsg += "P07 will be modified to 1."
                MessageBox.Show(sMsg)
                ' Setting the index re-enters this check through CbbxP07_SelectedIndexChanged;
                ' with index 0 it finds nothing to do.
                CbbxP07.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub CbbxP07_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbbxP07.SelectedIndexChanged
        P07_Changed()
    End Sub

    Private Sub P08_Changed()
        ' Same rule as P07: with a norm index above 1, P08 is reset to index 0 after a message.
        If CbBxP08.SelectedIndex > 0 Then
            If CbBxHWPara2.SelectedIndex > 1 Then       ' OIML or ANSI
                Dim sMsg As String
                sMsg = "Norm = " + CbBxHWPara2.Text + vbNewLine
                sMsg = sMsg + "Error: P08 = " + CbBxP08.Text + "!" + vbNewLine
                sMsg += "P08 will be modified to 1."
                MessageBox.Show(sMsg)
                CbBxP08.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub CbBxP08_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbBxP08.SelectedIndexChanged
        P08_Changed()
    End Sub

    ''' <summary>P09 with D values</summary>
    Private Sub ArrangeP09()
        cbbxP09_dyn.Items.Clear()
        ' Entries 0 and 1 are always offered. A BCU580 adds entries 2 to the end unless P78 is
        ' index 0, 1 or 4. Any other variant adds only entry 4.
        cbbxP09_dyn.Items.Add(cbbxP09.Items(0).ToString)
        cbbxP09_dyn.Items.Add(cbbxP09.Items(1).ToString)
        If Me.Text.IndexOf("(BCU580") > 0 Then
            If cbbxP78.SelectedIndex = 0 Or cbbxP78.SelectedIndex = 1 Or cbbxP78.SelectedIndex = 4 Then
            Else
                Dim nLow As Integer = 2
                Dim nCnt As Integer
                Dim nHigh As Integer = cbbxP09.Items.Count - 1
                For nCnt = nLow To nHigh
                    cbbxP09_dyn.Items.Add(cbbxP09.Items(nCnt).ToString)
                Next
            End If
        Else
            cbbxP09_dyn.Items.Add(cbbxP09.Items(4).ToString)
        End If
        ' Reselects the current P09 value in the rebuilt list.
        cbbxP09_SelectedIndexChanged(Me, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Unlike P04 and P06, the P09 pair only keeps the selection in step and triggers no dependent
    ''' updates.
    ''' </summary>
    Private Sub cbbxP09_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbxP09.SelectedIndexChanged
        If cbbxP09.SelectedIndex = -1 Then
            cbbxP09_dyn.SelectedIndex = -1
            Exit Sub
        End If
        Dim sMsg As String = cbbxP09.SelectedItem.ToString
        Dim nLen As Integer = cbbxP09_dyn.Items.Count - 1
        Dim nCnt As Integer
        For nCnt = 0 To nLen
            If cbbxP09_dyn.Items(nCnt).ToString = sMsg Then
                cbbxP09_dyn.SelectedIndex = nCnt
                Exit Sub
            End If
        Next
    End Sub

    Private Sub cbbxP09_dyn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbxP09_dyn.SelectedIndexChanged
        If cbbxP09.SelectedIndex = -1 Or cbbxP09_dyn.SelectedIndex = -1 Then
            Exit Sub
        End If

        If cbbxP09.SelectedItem.ToString = cbbxP09_dyn.SelectedItem.ToString Then
            Exit Sub
        End If
        Dim sMsg As String = cbbxP09_dyn.SelectedItem.ToString
        Dim n As Integer
        For n = 0 To cbbxP09.Items.Count - 1
            If cbbxP09.Items(n).ToString = sMsg Then
                cbbxP09.SelectedIndex = n
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Kx1(P15) and Kx2(P35)</summary>
    Private Function check_P15(ByRef aCbbx As ComboBox, ParaName As String) As Boolean
        If CbbxP15.SelectedIndex = 0 Then
            ' A conflict exists only when P15 is index 0 and the checked terminal combo box holds
            ' the index given by clc_index_ParaKlemmeXy(9); any other combination passes.
            If aCbbx.SelectedIndex <> clc_index_ParaKlemmeXy(9) Then
                Return True
            End If
            Dim sMsg As String = ""
            ' The first message line shows P15 on a BCU565; on other variants it states that the
            ' device is not a BCU565.
            If Me.Text.Contains("(BCU565") Then
                sMsg = "P15 = " + CbbxP15.Text
            Else
                sMsg = "No BCU565!"
            End If
            ' When showMessageResult returns True, the checked combo box is reset to index 0 and
            ' the check passes. Otherwise the conflict stays and False is returned.
            If showMessageResult(sMsg, "Error: " & ParaName & " = " & aCbbx.Text & "!", ParaName + " will be modified to 0.") Then
                aCbbx.SelectedIndex = 0
                Return True
            End If
            Return False
        End If
        Return True
    End Function        ' check_P15

End Class
