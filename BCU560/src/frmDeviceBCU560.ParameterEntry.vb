' Handles the parameter tab pages and the customer-name field of the device form. Each read or
' write click checks a busy flag in DataRW, with index 0 for parameters and index 1 for the name.
' It then starts the transfer on myDevice, sets the flag and enables the shared TimerK5. Before a
' read, the affected controls are cleared or reset. Paras_from_dlg walks the device's
' ViewItemInfonumber list and turns each entry's control value into write data. ValidateTxtBx and
' ValidateCbBx check one control each against K5Paras.ValidateUserData and bring the failing tab
' into view.
Imports TalriZo
Imports TalriZo.Types

Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements iSetLanguage
#Region "Declarations"

#End Region 'Declarations

#Region "Newly added for K5"

    ''' <summary>
    ''' The buttons are placed using the dialog's height before it grows, and the dialog then grows
    ''' by the picture box height. Example: a dialog of width 300 and height 200 puts cmdExit at
    ''' (15, 215) and cmdLogin at (165, 215). The picture box is then centred horizontally at one
    ''' fifth of the new height and made visible.
    ''' </summary>
    Private Sub changePWD(ByRef frmdlg As frmPasswordDlg)
        Dim aF2Left As Integer = 15
        frmdlg.cmdExit.Location = New System.Drawing.Point(aF2Left, frmdlg.Height + aF2Left)
        frmdlg.cmdLogin.Location = New System.Drawing.Point(CInt(aF2Left + frmdlg.Width / 2), frmdlg.Height + aF2Left)
        frmdlg.Height += frmdlg.pcBxrotary.Height
        frmdlg.pcBxrotary.Location = New System.Drawing.Point(CInt(frmdlg.Width / 2 - frmdlg.pcBxrotary.Width / 2), _
                                                              CInt(frmdlg.Height / 5))
        frmdlg.pcBxrotary.Visible = True
    End Sub

    ''' <summary>
    ''' Empties the name box so that a fresh read does not show the previous name.
    ''' </summary>
    Private Sub ClearKdName()
        Me.TxtBxKundenName.Text = ""
    End Sub

    ''' <summary>
    ''' Uses DataRW(1), so a second click while a name transfer is pending does nothing.
    ''' </summary>
    Private Sub BtnReadKdName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadKdName.Click
        If Me.DataRW(1) Then
            ' laeuft bereits
        Else
            ' The box is cleared even if the read then fails to start. In that case the flag stays
            ' unset and the user can click again.
            ClearKdName()
            ' The flag and the timer are only set when StartReadKdName reports that the read
            ' started.
            If Me.myDevice.StartReadKdName Then
                Me.DataRW(1) = True
                Me.TimerK5.Enabled = True
            End If
        End If
    End Sub

    Private Sub BtnWriteKdName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWriteKdName.Click
        If Me.DataRW(1) Then
            ' laeuft bereits
        Else
            ' Compares the box with the name the device object currently holds. If nothing was
            ' edited, the method returns before the password dialog is shown.
            If Me.TxtBxKundenName.Text = Me.myDevice.GetKdName Then
                MessageBox.Show("No data changed!")
                Exit Sub
            End If
            ' The Using block disposes the password dialog after ShowDialog returns, whichever way
            ' it was closed.
            Using frmdlg As New frmPasswordDlg
            frmdlg.ShowDialog()
            ' A write is only started when the dialog reports Match greater than zero. Otherwise
            ' the click has no effect.
            If frmdlg.Match > 0 Then
                ' The password becomes the device PIN. If it cannot be converted to a UInt16 in
                ' the range 0 to 65535, the conversion throws.
                Me.myDevice.DevicePin = CType(frmdlg.Password, UInt16)
                ' The busy flag is set before the write starts, and the flag and timer are set
                ' without looking at any result from StartWriteKdName.
                Me.DataRW(1) = True
                Me.myDevice.StartWriteKdName(Me.TxtBxKundenName.Text)
                Me.TimerK5.Enabled = True
            End If
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Resets the controls that sit directly on the page and those one level down inside group
    ''' boxes. Controls nested deeper are not visited. At the top level every control is reset
    ''' whatever its visibility. Inside group boxes only visible controls are cleared and enabled,
    ''' but a text box's colour is set back to black even when it is hidden. The calls through
    ''' Object are late bound, and any exception ends the loop silently, leaving the remaining
    ''' controls as they were.
    ''' </summary>
    Private Sub ClearTabPage(ByRef aTabPage As TabPage)
        Try
            Dim aObject As Object
            For Each aObject In aTabPage.Controls
                If TypeOf aObject Is ComboBox Then
                    ' An index of -1 leaves the combo box with no selection, which ValidateCbBx
                    ' later treats as invalid.
                    aObject.SelectedIndex = -1
                    aObject.enabled = True
                End If
                If TypeOf aObject Is TextBox Then
                    aObject.Text = ""
                    aObject.enabled = True
                    CType(aObject, TextBox).ForeColor = Color.Black
                End If
                If TypeOf aObject Is Label Then
                    aObject.enabled = True
                End If
                If TypeOf aObject Is GroupBox Then
                    Dim aObject2 As Object
                    For Each aObject2 In (CType(aObject, GroupBox)).Controls
                        If TypeOf aObject2 Is ComboBox Then
                            Dim aCbbx As ComboBox
                            aCbbx = CType(aObject2, ComboBox)   'CBoxen innerhalb GroupBox
                            If aCbbx.Visible Then
                                aObject2.SelectedIndex = -1
                                aObject2.enabled = True
                            End If
                        End If
                        If TypeOf aObject2 Is TextBox Then
                            Dim aTBox As TextBox
                            aTBox = CType(aObject2, TextBox)
                            aTBox.ForeColor = Color.Black
                            If aTBox.Visible Then
                                aObject2.Text = ""
                                aObject2.enabled = True
                            End If
                        End If
                        If TypeOf aObject2 Is Label Then
                            Dim aLabel As Label
                            aLabel = CType(aObject2, Label)
                            If aLabel.Visible Then
                                aObject2.enabled = True
                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clears the five parameter pages in turn before a parameter read.
    ''' </summary>
    Private Sub ClearParameter()
        ClearTabPage(Me.TbPgBrenner)
        ClearTabPage(Me.TbPgLimits)
        ClearTabPage(Me.TbPgAir)
        ClearTabPage(Me.TbPgTC)
        ClearTabPage(Me.TbPgCommon)

    End Sub

    ''' <summary>
    ''' Parameter transfers use DataRW(0), separate from the name flag, but both kinds of transfer
    ''' enable the same TimerK5.
    ''' </summary>
    Private Sub BtnParasRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnParasRead.Click
        If Me.DataRW(0) Then
            ' laeuft bereits
        Else
            ClearParameter()
            If Me.myDevice.StartReadParas Then
                Me.DataRW(0) = True
                Me.TimerK5.Enabled = True
                Me.ProgBarParas.Visible = True
                Me.ProgBarParas.Value = 0
                ' The progress bar runs from 0 to the last index of the info-number list. Example:
                ' 40 entries give a maximum of 39.
                Me.ProgBarParas.Maximum = Me.myDevice.K5Paras.ViewItemInfonumber.Length - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks the device's info-number list in order and passes each entry's value to
    ''' ConvertToWritedata. A combo box contributes its SelectedIndex, not its displayed text. A
    ''' text box contributes its text parsed with CDbl, which throws on empty or non-numeric text
    ''' such as the "??" marker.
    ''' </summary>
    Private Sub Paras_from_dlg()
        Dim i As Integer
        Dim aInfoNr As Integer

        For i = 0 To Me.myDevice.K5Paras.ViewItemInfonumber.Length - 1
            With Me.myDevice.K5Paras.ViewItemInfonumber(i)
                aInfoNr = (.InfoNumber)
                Select Case aInfoNr
                    Case 4249       'Maximale Temperatur auf Codierung
                        ' The mapping from info number to control is fixed here, so a new
                        ' parameter needs both a control and a Case for its number.
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, cbbxP78.SelectedIndex)
                    Case 3122       'ZW Maximaltemperatur -> Dropdown
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP79.SelectedIndex)
                    Case 4246       'Mindest-Modulation Frequenzumrichter von automatisch -> manuell  
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP04.SelectedIndex)
                    Case 3110       'ZW - Minimalleistung -> Umwandlung von % in U/min
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP01.Text))
                    Case 3111       'ZW Maximalleistung vorhin %-Wert einlesen nun Umrechnungswert 
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP02.Text))
                    Case 3116       'ZW Minimale Ausgangsspannung Frequenzumrichter von Drop in Auswahlfeld
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP07.SelectedIndex)
                    Case 3117       'ZW Maximale Ausgangsspannung Frequenzumrichter von Drop in Auswahlfeld
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbBxP08.SelectedIndex)
                    Case 3128       'ZW Minimale Hochgeschwindigkeit als Dropdown
                        ' For 3128 and 3130 the selected list item is first copied into the paired
                        ' text box and then parsed. This means the number shown in the list is
                        ' sent, not its index.
                        Me.TxtBxP94.Text = CbbxP94.SelectedItem 'dass variable mit Textbox übergeben werden kann
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(Me.TxtBxP94.Text))
                    Case 3129       'ZW Maximale Hochgeschwindigkeit trotzdem Textbox
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(Me.TxtBxP95.Text))
                    Case 3130       'Minimale Zündleistung FU Dropdown, FreeUnit = blindwert 
                        Me.TxtBxP96.Text = cbbxP96.SelectedItem
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(Me.TxtBxP96.Text))
                    Case 3131       'ZW Maximale Zündleistung FU Dropdown, Free Unit
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(Me.TxtBxP97.Text))
                    Case 3139       'Überwachung WMZ Brenner von Textbox nach Dropdown mit Auswahl Ja, Nein 
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP06.SelectedIndex)
                    Case 3118       'Stetigreglercodierung MODULAG-Aktor Dropdown
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, cbbxP09.SelectedIndex)
                    Case 3802       'Mindest-Stellgrenze einfaches in Dropdown
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP19.SelectedIndex)
                    Case 3800       'Totzeit Regelbereich in Dropdown mit Werten Schritt 1s
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP15.SelectedIndex)
                    Case 3114       'PI-Anpassgeschwindigkeit in Dropdown -Schritt 0,1
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP16.SelectedIndex)
                    Case 4327       'Prüfung Verbindung Drehzahlwandler von %-Werten in U/min Umrechnung
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP28.Text))
                    Case 3807       ''Minimale Freigabeleistung FU /min, Werte als %, Textbox
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP34.Text))
                    Case 3808       'Leistungsregelung mit Dropdown, bessere Auswahl
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP35.SelectedIndex)
                    Case 3143       'Minimale Feuerungsleistung, Änderung -> MinAus von % in °C anstatt MinRuhe
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP36.Text))
                    Case 3144       'Maximale Feuerungsleistung, Änderung -> MaxAus anstatt MaxRuhe, % in °C
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP39.Text))
                    Case 3810       'Bemessungswert der Spannung in Dropdown
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP40.SelectedIndex)
                    Case 3811       'Kupplungsdrehzahl definiert als Auswahl von Ja, ..., Nein
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP41.SelectedIndex)
                    Case 3812       'Band für Regler Synchronisation nun als %-Wert ,Textbox
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP42.Text))
                    Case 3142       'Regelverhalten von Ud, Iq 
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP43.SelectedIndex)
                    Case 3813       'Proportional-Faktor für n-Regler, Textbox
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP44.Text))
                    Case 3136       'Ansteuerart LPF, primärenergieregler von 10V auf 0-10V
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbBxP48.SelectedIndex)
                    Case 3137       'LPF-Modulationsanschluss, automatisch durch Suchfunktion
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP49.SelectedIndex)
                    Case 4354       'V-PWM definiert in % Auswahl über Wert
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP50.SelectedIndex)
                    Case 3816       'Automatische Freigabe der Temp.-Überlasteinricht. vollständig definiert
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP51.SelectedIndex)
                    Case 4248       'Min. Bandbreite REG -> Dropdown ab 10°C anstatt 0°C
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP52.SelectedIndex)
                    Case 3820       'Energieregelung PI-Anpassgeschwindigkeit Textbox
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP56.Text))
                    Case 3822       'P/O-Regelung PI-Anpassgeschwindigkeit in Textbox
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP59.Text))
                    Case 3126       'Min. Stellgrenze Constant von % auf °C gesetzt 
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP61.Text))
                    Case 3127       'Max. Stellgrenze Constant von % auf °C gesetzt 
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CDbl(TxtBxP62.Text))
                    Case 4328       'Art der Ausgabe Kaskading von Auswahl über Value
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbBxP64.SelectedIndex)
                    Case 3140       'Addiere lin. Minimalwert von % auf °C geändert
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP67.SelectedIndex)
                    Case 2665       'DO action
                        ' For the DO entries the selected index is passed, together with its combo
                        ' box, to get_value_ParaKlemmeXy_byIndex, and that method's result is
                        ' written instead of the raw index.
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, Me.get_value_ParaKlemmeXy_byIndex(CbBxP68, CbBxP68.SelectedIndex))
                    Case 2660       'DO block
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, Me.get_value_ParaKlemmeXy_byIndex(CbbxP69, CbbxP69.SelectedIndex))
                    Case 2661       'DO release
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, Me.get_value_ParaKlemmeXy_byIndex(CbbxP70, CbbxP70.SelectedIndex))
                    Case 2662       'DO fault
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, Me.get_value_ParaKlemmeXy_byIndex(CbbxP71, CbbxP71.SelectedIndex))
                    Case 2663       'T-Limit
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, Me.get_value_ParaKlemmeXy_byIndex(CbbxP72, CbbxP72.SelectedIndex))
                    Case 2664       'P-HL-Limit
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, Me.get_value_ParaKlemmeXy_byIndex(CbbxP73, CbbxP73.SelectedIndex))

                    Case 4250       'Optionale Einheit Decodierung von 4-80 auf X-X
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP80.SelectedIndex)
                    Case 3825       'Freigabeverzögerung von 0-1000 auf "blank", Ja, Nein
                        Me.myDevice.K5Paras.ConvertToWritedata(.InfoNumber, CbbxP75.SelectedIndex)
                    ' An info number with no Case raises a message box and gets no write data, but
                    ' the loop goes on with the next entry.
                    Case Else
                        MessageBox.Show("Unbehandelte Infonummer(Paras_fom_dlg): " & aInfoNr.ToString)
                End Select

            End With
        Next

    End Sub

    ''' <summary>
    ''' Changes no colour. For a non-negative tab index it selects that tab and moves focus to the
    ''' combo box if it can take focus. A negative index does neither.
    ''' </summary>
    Private Sub ColorInvalidCbbx(ByRef aCbbx As ComboBox, ByVal ndx As Integer)
        If ndx >= 0 Then
            Me.TCParameter.SelectTab(ndx)
            If aCbbx.CanFocus Then
                aCbbx.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the text colour to black, then calls the device validator only for text that is
    ''' non-empty, not "??" and numeric. Any other text fails without consulting the device.
    ''' Example: "abc" fails IsNumeric and turns red.
    ''' </summary>
    Private Function ValidateTxtBx(ByVal iNr As UInt16, ByRef aTextBox As TextBox, ByVal ndx As Integer) As Boolean
        ValidateTxtBx = False
        aTextBox.ForeColor = Color.Black    ' Init
        If aTextBox.Text <> "" And aTextBox.Text <> "??" And IsNumeric(aTextBox.Text) Then
            ValidateTxtBx = Me.myDevice.K5Paras.ValidateUserData(iNr, CDbl(aTextBox.Text))
        End If
        ' On failure the tab at ndx is selected and empty text is replaced by "??". That marker
        ' fails the next check as well until the user types a value. The box is coloured red and
        ' focused if possible.
        If Not ValidateTxtBx Then
            Me.TCParameter.SelectedIndex = ndx
            If aTextBox.Text = "" Then aTextBox.Text = "??"
            aTextBox.ForeColor = Color.Red
            If aTextBox.CanFocus Then
                aTextBox.Focus()
            End If
        End If
    End Function

    ''' <summary>
    ''' A combo box with no selection fails without calling the device. Otherwise its index is
    ''' checked by ValidateUserData. A failure only switches tab and focus, leaving the colour
    ''' unchanged.
    ''' </summary>
    Private Function ValidateCbBx(ByVal iNr As UInt16, ByRef aCbbx As ComboBox, ByVal ndx As Integer) As Boolean
        ValidateCbBx = False
        ValidateCbBx = aCbbx.SelectedIndex >= 0
        If ValidateCbBx Then ValidateCbBx = Me.myDevice.K5Paras.ValidateUserData(iNr, aCbbx.SelectedIndex)
        If Not ValidateCbBx Then ColorInvalidCbbx(aCbbx, ndx)
    End Function

#End Region 'New K5

End Class
