' Reads and writes a customer name and a block of device parameters through myDevice, and resets
' and checks the entry controls that hold them. DataRW(1) guards name transfers and DataRW(0)
' guards parameter transfers. Each flag is set when a transfer starts and TimerK5 is enabled, so
' clicks made while the flag is True do nothing. Paras_from_dlg walks K5Paras.ViewItemInfonumber
' and turns each control's selection or text into write data, looked up by info number. The
' Validate functions run the same parses but catch a failed one, mark the field, select its tab
' and return False, while Paras_from_dlg lets a failed parse throw.
Option Explicit On
Option Infer Off
Imports System.Threading
Imports TalriZo
Imports TalriZo.Interfaces
Imports TalriZo.Types

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage




#Region "Initializations"

    ''' <summary>
    ''' Empties the customer-name box only; the device and the DataRW(1) flag are not touched.
    ''' </summary>
    Private Sub ClearKdName()
        TxtBxKundenName.Text = ""
    End Sub

    Private Sub BtnReadKdName_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles BtnReadKdName.Click
        ' DataRW(1) marks a name read or write in progress; while it is True both name buttons
        ' ignore clicks.
        If DataRW(1) Then Exit Sub
        TxtBxKundenName.Text = ""
        ' The flag and TimerK5 are set only when StartReadKdName returns True, so a start that
        ' fails leaves the button usable and the box empty.
        If myDevice.StartReadKdName Then
            DataRW(1) = True
            TimerK5.Enabled = True
        End If
    End Sub

    Private Sub BtnWriteKdName_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles BtnWriteKdName.Click
        If DataRW(1) Then Exit Sub
        ' An unchanged name shows a message and sends nothing, and no password is asked for.
        If TxtBxKundenName.Text = myDevice.GetKdName() Then
            MessageBox.Show("No data changed!")
            Exit Sub
        End If
        Dim aDlg As New frmPasswordDlg
        aDlg.ShowDialog()
        ' The dialog is modal; only a Match above zero leads to a write, with Password converted
        ' to UInt16 and stored as DevicePin before the write starts.
        If aDlg.Match > 0 Then
            myDevice.DevicePin = CType(aDlg.Password, UInt16)
            ' Here the busy flag is set before StartWriteKdName is called, and the call's return
            ' value is not examined.
            DataRW(1) = True
            myDevice.StartWriteKdName(TxtBxKundenName.Text)
            TimerK5.Enabled = True
        End If
        ' Disposed on both paths, whether or not the password matched.
        aDlg.Dispose()
    End Sub

#End Region

#Region "Parameters Lesen und Setzen"

    ''' <summary>
    ''' Alle Controls in der aktuellen Gruppe auf Initialwert (Null) setzen
    ''' </summary>
    ''' <param name="aTabPage"></param>
    ''' <remarks></remarks>
    Private Sub ClearTabPage(ByRef aTabPage As TabPage)
        ' Controls are handled late-bound as Object, so SelectedIndex, Text and enabled are
        ' resolved at run time. Only direct children and the children of a GroupBox one level down
        ' are reset; anything nested deeper keeps its state.
        Dim aCbbx As ComboBox
        Dim aTextBox As TextBox
        Dim aLabel As Label
        ' Any exception ends the walk without a message, leaving the remaining controls of this
        ' page as they were.
        Try
            ' Struktur TabPage - (GroupBox) - ComboBox  // TextBox  // Label
            For Each ctrl As Object In aTabPage.Controls
                If TypeOf ctrl Is ComboBox Then
                    ' A cleared ComboBox has no selection, so ValidateCbBx rejects it until the
                    ' user picks an entry again.
                    ctrl.SelectedIndex = -1
                    ctrl.enabled = True
                End If
                If TypeOf ctrl Is TextBox Then
                    ctrl.Text = ""
                    ctrl.enabled = True
                    aTextBox = CType(ctrl, TextBox)
                    aTextBox.ForeColor = Color.Black
                End If
                If TypeOf ctrl Is Label Then
                    ctrl.enabled = True
                End If
                If TypeOf ctrl Is GroupBox Then
                    For Each InnerCtrl As Object In CType(ctrl, GroupBox).Controls
                        If TypeOf InnerCtrl Is ComboBox Then
                            aCbbx = CType(InnerCtrl, ComboBox)
                            ' Inside a GroupBox only visible controls are cleared and enabled, so
                            ' hidden fields keep their values.
                            If aCbbx.Visible Then
                                InnerCtrl.SelectedIndex = -1
                                InnerCtrl.enabled = True
                            End If
                        End If
                        If TypeOf InnerCtrl Is TextBox Then
                            aTextBox = CType(InnerCtrl, TextBox)
                            ' Colour goes back to black even for hidden boxes, removing any red
                            ' mark left by validation.
                            aTextBox.ForeColor = Color.Black
                            If aTextBox.Visible Then
                                InnerCtrl.Text = ""
                                InnerCtrl.enabled = True
                            End If
                        End If
                        If TypeOf InnerCtrl Is Label Then
                            aLabel = CType(InnerCtrl, Label)
                            If aLabel.Visible Then
                                InnerCtrl.enabled = True
                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each page is cleared by its own call, so an exception swallowed on one page does not stop
    ''' the others.
    ''' </summary>
    Private Sub ClearParameter()
        ClearTabPage(TbPgLimits)
        ClearTabPage(TbPgTemps)
        ClearTabPage(TbPgAir)
        ClearTabPage(TbPgTC)
        ClearTabPage(TbPgCommon)
    End Sub

    Private Sub BtnParasRead_Click(ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) Handles BtnParasRead.Click
        ' DataRW(0) is separate from the name flag DataRW(1), so a running name transfer does not
        ' block a parameter read.
        If DataRW(0) Then Exit Sub
        ' Controls are cleared before the read starts, even if StartReadParas then returns False.
        ClearParameter()
        CbbxP71.Tag = 1
        If myDevice.StartReadParas() Then
            DataRW(0) = True
            TimerK5.Enabled = True
            ProgBarParas.Visible = True
            ProgBarParas.Value = 0
            ' Maximum is the last index of the item list: with 40 items the bar runs from 0 to 39,
            ' one step per item index.
            ProgBarParas.Maximum = myDevice.K5Paras.ViewItemInfonumber.Length - 1
        End If
    End Sub

    ''' <summary>
    ''' Alle Parameterwerte von dlg in ViewItemInfonumber konvertieren
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Paras_from_dlg()
        ' Combo boxes pass SelectedIndex, which is -1 when nothing is selected. Text boxes are
        ' parsed with CType to Double, and a non-numeric text throws here because nothing catches
        ' it.
        Dim i As Integer
        Dim infoNummer As Integer
        Dim aViewItem As Types.clsViewItemInfonumber
        For i = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
            aViewItem = myDevice.K5Paras.ViewItemInfonumber(i)
            infoNummer = aViewItem.InfoNumber
            Select Case infoNummer
                Case 3157 ' m31.103.1 KW-Betriebsart Kühlen/Heizen
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbBxP10.SelectedIndex)
                Case 3798 '  m31.105 KW-Öl
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP12.SelectedIndex)
                Case 3799 '  m31.106 KW-Regelung je nach
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP13.SelectedIndex)
                Case 3800 '  m31.107 Wärmskurve einstellen
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP15.SelectedIndex)
                Case 3802 '  m31.109 Raumtemp.Regler
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP19.SelectedIndex)
                Case 3803 '  m31.110 Raumtemp.Regler
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP20.SelectedIndex)
                Case 3804 '  m31.111 Raumtemp.Regler
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP22.SelectedIndex)
                Case 4098 ' m34.008 Raumtemp K2
                    ' Temperatures go through Re_clc_temp first. The second argument is False for
                    ' 4098 and 4097 and True for 4215 and 4192, the same position
                    ' ValidateTempTxtBx fills with bDelta.
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, myDevice.Re_clc_temp(CType(TxtBxP24.Text, Double), False))
                Case 4097 'm34.001 Raumsoll. Tagbetrieb K1
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, myDevice.Re_clc_temp(CType(TxtBxP25.Text, Double), False))
                Case 4215 'm38.065 Raumsolltemp1
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, myDevice.Re_clc_temp(CType(TxtBxP23.Text, Double), True))
                Case 4192 ' m38.089 Heizgrenz
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, myDevice.Re_clc_temp(CType(TxtBxP26.Text, Double), True))
                Case 3805 '  m31.112 Sollwertregelung
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP27.SelectedIndex)
                Case 3138 '  m31.039 Sollwertregelung TC
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP29.SelectedIndex)
                Case 3143 '  m31.044 konstante Verstärkung
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP30.Text, Double))
                Case 4183 '  m31.100 kühlen/heizen?
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP31.SelectedIndex)
                Case 3806 '  m31.113 Temperaturplatz
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP32.SelectedIndex)
                Case 3807 '  m31.114 Minimaler Differenz
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP34.Text, Double))
                Case 3808 '  m31.115 Öffnungs/Richt/Anzug
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP35.SelectedIndex)
                Case 518 ' m02.006.1 Grenztemp. Vorlauf
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP37.Text, Double))
                Case 3809 '  m31.116 Grenztemp.Vorl.Wert1
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP38.SelectedIndex)
                Case 3810 '  m31.117 Grenztemp.Vorl.Wert2
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP40.SelectedIndex)
                Case 3811 '  m31.118 KW Speicherkontrolle
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP41.SelectedIndex)
                Case 3812 '  m31.119 Korrektur DeltT Heizen
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP42.Text, Double))
                Case 3813 '  m31.120 Wich. DeltT Heiz/Kühl
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP44.Text, Double))
                Case 3814 '  m31.121 -correkt DeltT Kühlen
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP45.Text, Double))
                Case 4184 '  m31.101 WW-Anlage?
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP46.SelectedIndex)
                Case 3815 '  m31.122 WW-nachl. Einschaltung
                    ' A box reading 5 gives 300 as write data; the box itself stays in minutes.
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP47.Text, Double) * 60) ' * 60: Min in Sek
                Case 3816 '  m31.123 WW-P mit Biv
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP51.SelectedIndex)
                Case 3817 '  m31.124 ZWE - Freigabe
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP53.SelectedIndex)
                Case 3818 '  m31.125 ZWE-Regelung
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP54.SelectedIndex)
                Case 3819 '  m31.126 ZWE Sperr- /Einsch.
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP55.Text, Double))
                Case 3820 '  m31.127 Spreizung Lauf Min.
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP56.Text, Double))
                Case 3821 '  m31.128  Spreizung Lauf Max.
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP57.Text, Double))
                Case 3822 '  m31.129 Spreizung Lauf Schaltp.
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP59.Text, Double))
                Case 4325 '  m00.111 ZH Einmischschutz
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP60.Text, Double))
                Case 3127 '  m31.028 Festwert Verstärk.
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP62.Text, Double))
                Case 3823 '  m31.130 ZHS
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP63.Text, Double))
                Case 3824 '  m31.131 Minimal Sollwert
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CType(TxtBxP65.Text, Double))
                Case 3140 '  m31.041 Ausgangsbez. Minimal
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP67.SelectedIndex)
                Case 2660 '  m14.016 Vorw. Potentiometer
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP69.SelectedIndex)
                Case 2661 '  m14.017 KO-Pumpe Vorwarters.
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP70.SelectedIndex)
                Case 2662 ' m14.018 Stellgerät
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP71.SelectedIndex)
                Case 2663 '  m14.019 Vorwarn Stellgerät
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP72.SelectedIndex)
                Case 2664 ' m14.020  Start Vorwarnung
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP73.SelectedIndex)
                Case 3825 ' m31.132  Einmisch-Begrenzung
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP75.SelectedIndex)
                Case 4250 '  m35.026 Externer TEV-Eingang 
                    myDevice.K5Paras.ConvertToWritedata(aViewItem.InfoNumber, CbbxP80.SelectedIndex)

                ' These three items have no control; their write data is the bus data already
                ' held, so the value read from the device is sent back unchanged.
                Case 3875, 3876, 3877
                    myDevice.K5Paras.ViewItemInfonumber(i).Writedata = myDevice.K5Paras.ViewItemInfonumber(i).Busdata
                ' An unknown info number shows one message per item, but the loop goes on and that
                ' item's Writedata is left as it was.
                Case Else
                    MessageBox.Show("Unbehandelte Infonummer(Paras_from_dlg): " & infoNummer.ToString)
            End Select
        Next
    End Sub

#End Region

#Region "Benutzer-Parameter prüfen und Fehler anzeigen"

    ''' <summary>
    ''' No colour is changed here. A non-negative ndx selects that tab and focuses the box if it can
    ''' take focus; a negative ndx does nothing.
    ''' </summary>
    Private Sub ColorInvalidCbbx(ByRef aCbbx As ComboBox, ndx As Integer)
        If ndx >= 0 Then
            TCParameter.SelectTab(ndx)
            If aCbbx.CanFocus Then aCbbx.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the text is not empty, is not the "??" marker, parses as Double and,
    ''' after Re_clc_temp converts it with bDelta, passes ValidateUserData for iNr.
    ''' </summary>
    Private Function ValidateTempTxtBx(ByVal iNr As UInt16, ByRef aTextBox As TextBox, ndx As Integer, bDelta As Boolean) As Boolean
        Dim fNr As Boolean = False
        ' Resetting to black first means a box corrected since the last check loses its red mark.
        aTextBox.ForeColor = Color.Black
        ' "??" is the marker written into an empty failed box, so it is rejected here without
        ' parsing. Any other non-numeric text fails when the CType below throws.
        fNr = (aTextBox.Text <> "") And (aTextBox.Text <> "??")
        If fNr Then
            Try
                fNr = myDevice.K5Paras.ValidateUserData(iNr, myDevice.Re_clc_temp(CType(aTextBox.Text, Double), bDelta))
            Catch ex As InvalidCastException
                fNr = False
            End Try
        End If
        ' On failure the ndx tab is selected without a range check. For example, an empty box
        ' becomes a red "??", and the next call rejects it again until the user types a number.
        If Not fNr Then
            TCParameter.SelectedIndex = ndx
            If aTextBox.Text = "" Then aTextBox.Text = "??"
            aTextBox.ForeColor = Color.Red
            If aTextBox.CanFocus Then aTextBox.Focus()
        End If
        Return fNr
    End Function

    ''' <summary>
    ''' Same checks and failure marking as ValidateTempTxtBx, except that the parsed value reaches
    ''' ValidateUserData without temperature conversion.
    ''' </summary>
    Private Function ValidateTxtBx(ByVal iNr As UInt16, ByRef aTextBox As TextBox, ndx As Integer) As Boolean
        Dim fNr As Boolean = False
        aTextBox.ForeColor = Color.Black
        fNr = (aTextBox.Text <> "") And (aTextBox.Text <> "??")
        If fNr Then
            Try
                fNr = myDevice.K5Paras.ValidateUserData(iNr, CType(aTextBox.Text, Double))
            Catch ex As InvalidCastException
                fNr = False
            End Try
        End If
        If Not fNr Then
            TCParameter.SelectedIndex = ndx
            If aTextBox.Text = "" Then aTextBox.Text = "??"
            aTextBox.ForeColor = Color.Red
            If aTextBox.CanFocus Then aTextBox.Focus()
        End If
        Return fNr
    End Function

    Private Function ValidateCbBx(ByVal iNr As UInt16, ByRef aCbbx As ComboBox, ndx As Integer) As Boolean
        Dim ncNr As Boolean = False
        ' An index of -1, as left by ClearTabPage, fails without calling ValidateUserData, since
        ' that call runs only for an index of 0 or more.
        ncNr = aCbbx.SelectedIndex >= 0
        If ncNr Then ncNr = myDevice.K5Paras.ValidateUserData(iNr, aCbbx.SelectedIndex)
        If Not ncNr Then
            ' Unlike the text-box checks, a failed combo box gets no red colour or marker text;
            ' only its tab and focus change.
            ColorInvalidCbbx(aCbbx, ndx)
        End If
        Return ncNr
    End Function


#End Region


End Class
