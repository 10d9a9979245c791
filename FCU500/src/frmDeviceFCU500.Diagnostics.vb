' Drives the FCU500 device form's manual-control buttons, the checks that keep the P75 parameter
' consistent with P40 and P80, the diagnosis-history display and the load and save buttons. The up
' and down buttons each keep their own toggle flag, so that successive clicks alternate between
' two commands. Each command goes out through myDevice.myDataInterface.ServiceK8EnhancedRequest
' after IncHBCnt has been called. The parameter combo boxes re-check each other through their
' SelectedIndexChanged handlers, and resetting P75 from code re-enters Check_P75. The diagnosis
' buttons show one entry of myDevice.K9_Hist_Stream, and Save writes the dialog parameters to a
' .dev file in the project folder.
Imports TalriZo

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

#Region "Handsteuerung"

    ''' <summary>
    ''' Every click first calls IncHBCnt, even in input-simulation mode, where nothing is sent.
    ''' Otherwise BtnHBUp_down picks the request: while it is False the click sends command 5 and
    ''' records CurrentHBCmd 5, and while it is True it sends command 8 and records 0. The flag
    ''' flips at the end of every non-simulated click, whether or not a request went out. Example:
    ''' three clicks with all conditions met send 5, 8, 5.
    ''' </summary>
    Private Sub BtnHBUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHBUp.Click
        IncHBCnt()
        If Me.RBtnEingaengeSimulieren.Checked Then

        Else
            If Me.RBtnAnlaufAnsteuern.Checked Then
                ' In Anlauf mode a request is sent only when both bRegfreigabeButtons and
                ' myDevice.P40_Klappe hold.
                If bRegfreigabeButtons And myDevice.P40_Klappe Then
                    If BtnHBUp_down Then
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &H8, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 0
                    Else
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &H5, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 5
                    End If
                End If
            End If
            If Me.RBtnKlappeJustieren.Checked Then
                ' Adjustment index 3 uses the same alternating 5/8 pair as Anlauf mode, but
                ' without the release check.
                If Me.CbBxKlappeJust.SelectedIndex = 3 Then
                    If BtnHBUp_down Then
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &H8, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 0
                    Else
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &H5, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 5
                    End If
                End If
                If Me.CbBxKlappeJust.SelectedIndex = 0 Then
                    ' With adjustment index 0 and step index 20, only the click made while the
                    ' flag is True sends anything: command 8, then command &HA after a second
                    ' IncHBCnt. The other click of the pair sends nothing but still flips the
                    ' flag.
                    If Me.CbBxHBStep.SelectedIndex = 20 Then
                        If BtnHBUp_down Then
                            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &H8, 0, 0, 0, 0, 0, 0)
                            CurrentHBCmd = 0
                            IncHBCnt()
                            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &HA, 0, 0, 0, 0, 0, 0)
                            CurrentHBCmd = 0
                        End If
                    End If
                End If
            End If

            ' ChkBxUpDown mirrors the flag, so the user can see which command the next click will
            ' send.
            BtnHBUp_down = Not BtnHBUp_down
            ChkBxUpDown.Checked = BtnHBUp_down
        End If
    End Sub

    ''' <summary>
    ''' Works like BtnHBUp_Click but uses BtnHBDown_down, command 6 in place of 5, and
    ''' ChkBxDownDown. Up and down keep separate flags, so each button alternates on its own.
    ''' </summary>
    Private Sub BtnHBDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHBDown.Click
        IncHBCnt()
        If Me.RBtnEingaengeSimulieren.Checked Then

        Else
            If Me.RBtnAnlaufAnsteuern.Checked Then
                If bRegfreigabeButtons And myDevice.P40_Klappe Then
                    If BtnHBDown_down Then
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &H8, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 0
                    Else
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &H6, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 6
                    End If
                End If
            End If
            If Me.RBtnKlappeJustieren.Checked Then

                If Me.CbBxKlappeJust.SelectedIndex = 3 Then
                    If BtnHBDown_down Then
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &H8, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 0
                    Else
                        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &H6, 0, 0, 0, 0, 0, 0)
                        CurrentHBCmd = 6
                    End If
                End If
                ' Adjustment index 2 with step index 21 or 22 sends command 8 followed by &HB,
                ' only on the click made while the flag is True.
                If Me.CbBxKlappeJust.SelectedIndex = 2 Then
                    If Me.CbBxHBStep.SelectedIndex = 21 Or Me.CbBxHBStep.SelectedIndex = 22 Then
                        If BtnHBDown_down Then
                            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &H8, 0, 0, 0, 0, 0, 0)
                            CurrentHBCmd = 0
                            IncHBCnt()
                            myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &HB, 0, 0, 0, 0, 0, 0)
                            CurrentHBCmd = 0
                        End If
                    End If
                End If
            End If
            BtnHBDown_down = Not BtnHBDown_down
            ChkBxDownDown.Checked = BtnHBDown_down
        End If
    End Sub

    ''' <summary>
    ''' Sends command &amp;HE whatever the mode, and leaves both toggle flags unchanged.
    ''' </summary>
    Private Sub BtnHBReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHBReset.Click
        IncHBCnt()

        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, 10, &H8002, 3, 1, HBMasterAdr, HBCounter, &HE, 0, 0, 0, 0, 0, 0)
        CurrentHBCmd = 0
    End Sub

#End Region

#Region "check parameters"

    ''' <summary>
    ''' Called from CbbxP75's SelectedIndexChanged handler. It forces P75 back to index 0 when it
    ''' conflicts with P40 or P80, and it updates whether the P75 controls are enabled.
    ''' </summary>
    Private Sub Check_P75()
        Dim remember_P80_is_all_right As Boolean = True

        If Me.CbbxP75.SelectedIndex < 0 Then Exit Sub

        If Me.CbbxP75.SelectedIndex > 0 Then
            ' And binds tighter than Or here, so P40 index 1 accepts any P75, while P40 index 3
            ' accepts only P75 index 1. Example: P40 at 3 with P75 at 2 fails, shows the message
            ' and resets P75 to 0.
            If Me.CbbxP40.SelectedIndex = 1 Or Me.CbbxP40.SelectedIndex = 3 And Me.CbbxP75.SelectedIndex < 2 Then

            Else
                Dim tmpstring As String = "P40 = " & Me.CbbxP40.Text & ControlChars.CrLf
                tmpstring = tmpstring & "Error: P75 = " & Me.CbbxP75.Text & "!" & ControlChars.CrLf
                tmpstring = tmpstring & "75 will be modified to 0."
                MessageBox.Show(tmpstring)
                ' Assigning a different index raises CbbxP75.SelectedIndexChanged. Check_P75
                ' therefore runs nested with index 0, and this call then continues with P75
                ' already at 0, which skips the P80 check below.
                Me.CbbxP75.SelectedIndex = 0
            End If

        End If
        ' Enablement is recomputed on every call: P75 is editable only when P40 is at index 1 or 3
        ' and P80 is above index 0.
        Me.CbbxP75.Enabled = (Me.CbbxP40.SelectedIndex = 1 Or Me.CbbxP40.SelectedIndex = 3) And Me.CbbxP80.SelectedIndex > 0
        Me.LblP75.Enabled = Me.CbbxP75.Enabled

        If Me.CbbxP75.SelectedIndex > 0 Then
            ' With no P80 selection (-1) this check is skipped. Only P80 index 0 conflicts with a
            ' nonzero P75.
            If Me.CbbxP80.SelectedIndex > -1 Then
                If Me.CbbxP80.SelectedIndex > 0 Then
                    remember_P80_is_all_right = True
                Else
                    Dim tmpstring As String = "P80 = " & Me.CbbxP80.Text & ControlChars.CrLf
                    tmpstring = tmpstring & "Error: P75 = " & Me.CbbxP75.Text & "!" & ControlChars.CrLf
                    tmpstring = tmpstring & "75 will be modified to 0."
                    MessageBox.Show(tmpstring)
                    Me.CbbxP75.SelectedIndex = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles only a change of P80 to index 0 while P75 is nonzero. The reset of P75 fires its
    ''' handler, and Check_P75 then disables the P75 controls because P80 is no longer above 0.
    ''' </summary>
    Private Sub P80_changed()
        If Me.CbbxP80.SelectedIndex = 0 Then

            If Me.CbbxP75.SelectedIndex = 0 Then Exit Sub

            Dim tmpstring As String = "P80 = " & Me.CbbxP80.Text & ControlChars.CrLf
            tmpstring = tmpstring & "Error: P75 = " & Me.CbbxP75.Text & "!" & ControlChars.CrLf
            tmpstring = tmpstring & "75 will be modified to 0."
            MessageBox.Show(tmpstring)
            Me.CbbxP75.SelectedIndex = 0

        End If
    End Sub

    Private Sub CbbxP80_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP80.SelectedIndexChanged
        P80_changed()
    End Sub

    Private Sub CbbxP75_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbxP75.SelectedIndexChanged
        Check_P75()
    End Sub

#End Region

#Region "Diagnose-History"
    ''' <summary>
    ''' Rewrites the unit prefix of four label captions. If a caption does not already start with
    ''' the unit text, its first character is dropped, and also its second unless that is a space,
    ''' before the new prefix is added. Example: "°C Max" becomes " Max", then gets the new prefix,
    ''' whereas "K Max" loses only the "K". Each caption being changed needs at least two
    ''' characters, because Remove on a shorter string throws.
    ''' </summary>
    Private Sub Set_Temperature_Unit()
        Dim s_Key As String = myDevice.TempAnz.UnitText
        Dim s As String = "K"
        If myDevice.TempAnz.Unit = 2 Then s = "°F"

        Dim tmpstr As String = Me.LblP24.Text
        If Not tmpstr.StartsWith(s_Key) Then
            tmpstr = tmpstr.Remove(0, 1)
            If Not tmpstr.StartsWith(" ") Then tmpstr = tmpstr.Remove(0, 1)
            Me.LblP24.Text = s_Key & tmpstr
        End If

        tmpstr = Me.LblP25.Text
        If Not tmpstr.StartsWith(s_Key) Then
            tmpstr = tmpstr.Remove(0, 1)
            If Not tmpstr.StartsWith(" ") Then tmpstr = tmpstr.Remove(0, 1)
            Me.LblP25.Text = s_Key & tmpstr
        End If

        tmpstr = Me.LblP23.Text
        If Not tmpstr.StartsWith(s_Key) Then
            tmpstr = tmpstr.Remove(0, 1)
            If Not tmpstr.StartsWith(" ") Then tmpstr = tmpstr.Remove(0, 1)
            ' P23 and P26 get s ("K", or "°F" when Unit is 2) as their prefix instead of the unit
            ' text, although the test above still compares with s_Key.
            Me.LblP23.Text = s & tmpstr
        End If

        tmpstr = Me.LblP26.Text
        If Not tmpstr.StartsWith(s_Key) Then
            tmpstr = tmpstr.Remove(0, 1)
            If Not tmpstr.StartsWith(" ") Then tmpstr = tmpstr.Remove(0, 1)
            Me.LblP26.Text = s & tmpstr
        End If

    End Sub

    ''' <summary>
    ''' Shows history entry ndx of K9_Hist_Stream in GrpBxDiagHist. When checked is False it only
    ''' hides the group. Otherwise it clears all fields first, so an entry that is not valid leaves
    ''' them empty.
    ''' </summary>
    Private Sub ShowDiag(ByVal ndx As UInt16, ByVal checked As Boolean)
        Dim i_Input As UInt16
        Dim sTemp As String

        GrpBxDiagHist.Visible = checked

        If Not checked Then Exit Sub

        LstBxErrorInputs1.Items.Clear()
        LstBxErrorInputs2.Items.Clear()
        TxtBxDiagErrorcode1.Text = ""
        TxtBxDiagErrorcode2.Text = ""
        TxtBxDiagStep.Text = ""
        LstBxErrorInputs1.ScrollAlwaysVisible = False
        LstBxErrorInputs2.ScrollAlwaysVisible = False

        If myDevice.K9_Hist_Stream(ndx).valid Then
            TxtBxDiagErrorcode1.Text = myDevice.K9_Hist_Stream(ndx).ECode_s.ToString
            i_Input = myDevice.K9_Hist_Stream(ndx).ECode_L
            ' ECode_L is split into high and low byte. Example: &H0312 shows "M: 3 FC: 18".
            TxtBxDiagErrorcode2.Text = "M: " & (i_Input \ &H100).ToString & " FC: " & (i_Input Mod &H100).ToString
            TxtBxDiagStep.Text = myDevice.K9_Hist_Stream(ndx).uStep.ToString

            ' i_Input is reused as the bit index, one iteration for each bit 0–31. Every set bit
            ' of uError becomes a list line made of the caption at that index in CbBxInputCaptions
            ' plus ON or OFF from the same bit of Input. The same bit of Diag chooses list 1 (set)
            ' or list 2 (clear). CbBxInputCaptions must hold an item for each set bit's index.
            For i_Input = 0 To 31
                If ((myDevice.K9_Hist_Stream(ndx).uError And (1 << i_Input)) > 0) Then
                    sTemp = CbBxInputCaptions.Items.Item(i_Input).ToString
                    If ((myDevice.K9_Hist_Stream(ndx).Input And (1 << i_Input)) > 0) Then
                        sTemp = sTemp & " ON"
                    Else
                        sTemp = sTemp & " OFF"
                    End If
                    If ((myDevice.K9_Hist_Stream(ndx).Diag And (1 << i_Input)) > 0) Then
                        LstBxErrorInputs1.Items.Add(sTemp)
                    Else
                        LstBxErrorInputs2.Items.Add(sTemp)
                    End If
                End If
            Next

            ' The scroll bar is forced only when a list has more than two lines.
            If LstBxErrorInputs2.Items.Count > 2 Then LstBxErrorInputs2.ScrollAlwaysVisible = True
            If LstBxErrorInputs1.Items.Count > 2 Then LstBxErrorInputs1.ScrollAlwaysVisible = True
        End If
    End Sub

    ''' <summary>
    ''' Buttons 1–10 show history entries 0–9, then move focus to the matching TxtBxError box.
    ''' </summary>
    Private Sub BtnDiag1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag1.Click
        ShowDiag(0, True)
        Me.TxtBxError1.Select()
    End Sub

    Private Sub BtnDiag2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag2.Click
        ShowDiag(1, True)
        Me.TxtBxError2.Select()
    End Sub

    Private Sub BtnDiag3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag3.Click
        ShowDiag(2, True)
        Me.TxtBxError3.Select()
    End Sub

    Private Sub BtnDiag4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag4.Click
        ShowDiag(3, True)
        Me.TxtBxError4.Select()
    End Sub

    Private Sub BtnDiag5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag5.Click
        ShowDiag(4, True)
        Me.TxtBxError5.Select()
    End Sub

    Private Sub BtnDiag6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag6.Click
        ShowDiag(5, True)
        Me.TxtBxError6.Select()
    End Sub

    Private Sub BtnDiag7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag7.Click
        ShowDiag(6, True)
        Me.TxtBxError7.Select()
    End Sub

    Private Sub BtnDiag8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag8.Click
        ShowDiag(7, True)
        Me.TxtBxError8.Select()
    End Sub

    Private Sub BtnDiag9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag9.Click
        ShowDiag(8, True)
        Me.TxtBxError9.Select()
    End Sub

    Private Sub BtnDiag10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag10.Click
        ShowDiag(9, True)
        Me.TxtBxError10.Select()
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Clears the dialog, then fills it from K5Paras only if project data has been loaded.
    ''' SetParaContent runs in both branches.
    ''' </summary>
    Private Sub BtnLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLoad.Click
        ClearParameter()
        If myDevice.K5Paras.ProjectdataLoaded Then
            myDevice.ConvertLoadedData(myDevice.K5Paras)

            ' CbbxP71.Tag holds 1 only while ShowParas fills the dialog and is reset to 0 right
            ' after.
            Me.CbbxP71.Tag = 1
            ShowParas(myDevice.K5Paras, True)
            Me.CbbxP71.Tag = 0

            Me.ProgBarParas.Visible = False
        Else
            MessageBox.Show("No data loaded!")
        End If
        SetParaContent()
    End Sub

    ''' <summary>
    ''' Saves only if both validate_Paras and check_Paras pass and the project folder exists. The
    ''' dialog values are copied into the parameters before the folder is tested, so they stay in
    ''' K5Paras even when nothing is written.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim bValid = True
        bValid = validate_Paras()

        If Not bValid Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If

        If bValid And check_Paras() Then
            Paras_from_dlg()

            Dim sPath As String = myDevice.Identification.sProjectFolder
            Dim fileout As String
            If My.Computer.FileSystem.DirectoryExists(sPath) Then
                fileout = IO.Path.Combine(sPath, myDevice.Identification.sDeviceKey & ".dev")
                ' For the duration of SaveContent, Busdata temporarily holds Writedata, with
                ' ProjectData holding the old Busdata. The second loop restores Busdata and sets
                ' ProjectData to Writedata. Example: Bus 5, Write 7 gives Proj 5, Bus 7 during the
                ' save, and afterwards Bus 5, Proj 7. The previous ProjectData is discarded.
                For i As Integer = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                    myDevice.K5Paras.ViewItemInfonumber(i).ProjectData = myDevice.K5Paras.ViewItemInfonumber(i).Busdata
                    myDevice.K5Paras.ViewItemInfonumber(i).Busdata = myDevice.K5Paras.ViewItemInfonumber(i).Writedata
                Next
                myDevice.SaveContent(fileout)
                For i As Integer = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                    myDevice.K5Paras.ViewItemInfonumber(i).Busdata = myDevice.K5Paras.ViewItemInfonumber(i).ProjectData
                    myDevice.K5Paras.ViewItemInfonumber(i).ProjectData = myDevice.K5Paras.ViewItemInfonumber(i).Writedata
                Next
                SetParaContent()
                ' After a successful save the written values count as loaded project data, so Load
                ' can reuse them.
                myDevice.K5Paras.ProjectdataLoaded = True
                Me.Disable_enable_buttons()
                MessageBox.Show("File saved")
            Else
                MessageBox.Show("No project saved! Please save project-file first.")
            End If
        Else
            MessageBox.Show("Parameter not OK!")
        End If

    End Sub


#End Region


End Class
