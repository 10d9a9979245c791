Imports TalriZo
Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    '
    Private Function validate_Paras() As Boolean
        ' Validation stops at the first failing field. The tab index passed with each field is
        ' looked up from the page object, so reordering the tabs does not need changes here.
        ' IndexOf gives -1 if the page is not in TCParameter.
        Dim tabIdx As Integer = 0
        '
        validate_Paras = True
        '
        ' Parameter (Limits)
        tabIdx = TCParameter.TabPages.IndexOf(TbPgLimits)
        If ValidateCbBx(&HC55, CbBxP10, tabIdx) = False Then Return False
        If ValidateCbBx(&HED6, CbbxP12, tabIdx) = False Then Return False                         ' P12 - Data Link Loss
        If ValidateCbBx(&HED7, CbbxP13, tabIdx) = False Then Return False                         ' P13 - Other Error
        If ValidateCbBx(&HED8, CbbxP15, tabIdx) = False Then Return False
        If ValidateCbBx(&HEDA, CbbxP19, tabIdx) = False Then Return False
        '
        ' Parameter (Temps)
        tabIdx = TCParameter.TabPages.IndexOf(TbPgTemps)
        If ValidateCbBx(&HEDB, CbbxP20, tabIdx) = False Then Return False
        If ValidateCbBx(&HEDC, CbbxP22, tabIdx) = False Then Return False
        If ValidateTempTxtBx(&H1077, TxtBxP23, tabIdx, True) = False Then Return False
        If ValidateTempTxtBx(&H1002, TxtBxP24, tabIdx, False) = False Then Return False
        If ValidateTempTxtBx(&H1001, TxtBxP25, tabIdx, False) = False Then Return False
        If ValidateTempTxtBx(&H1060, TxtBxP26, tabIdx, True) = False Then Return False
        '
        ' Parameter (Air)
        tabIdx = TCParameter.TabPages.IndexOf(TbPgAir)
        ' Within the air group, checks run in this listed order, not by parameter number. The
        ' first error reported follows this sequence.
        If ValidateCbBx(&HEDD, CbbxP27, tabIdx) = False Then Return False
        If ValidateCbBx(&HC42, CbbxP29, tabIdx) = False Then Return False
        If ValidateTxtBx(&HC47, TxtBxP30, tabIdx) = False Then Return False
        If ValidateCbBx(&H1057, CbbxP31, tabIdx) = False Then Return False
        If ValidateCbBx(&HEE2, CbbxP40, tabIdx) = False Then Return False                        'P40 - Action upon NOMOSS     
        If ValidateCbBx(&HEE3, CbbxP41, tabIdx) = False Then Return False                        'P41 - Action upon NOSIAR
        If ValidateTxtBx(&HEE4, TxtBxP42, tabIdx) = False Then Return False                      'P42 - MOSS fail detection time
        If ValidateTxtBx(&HEE5, TxtBxP44, tabIdx) = False Then Return False                      'P44 - MOSS recover period time
        If ValidateTxtBx(&HEE6, TxtBxP45, tabIdx) = False Then Return False
        If ValidateCbBx(&H1058, CbbxP46, tabIdx) = False Then Return False
        If ValidateTxtBx(&HEE7, TxtBxP47, tabIdx) = False Then Return False
        If ValidateTxtBx(&HEDF, TxtBxP34, tabIdx) = False Then Return False
        If ValidateCbBx(&HEE0, CbbxP35, tabIdx) = False Then Return False
        If ValidateTxtBx(&H206, TxtBxP37, tabIdx) = False Then Return False
        If ValidateCbBx(&HEE1, CbbxP38, tabIdx) = False Then Return False
        If ValidateCbBx(&HEDE, CbbxP32, tabIdx) = False Then Return False

        '
        ' Parameter (TC)
        tabIdx = TCParameter.TabPages.IndexOf(TbPgTC)
        If ValidateCbBx(&HEE8, CbbxP51, tabIdx) = False Then Return False
        If ValidateCbBx(&HEE9, CbbxP53, tabIdx) = False Then Return False
        If ValidateCbBx(&HEEA, CbbxP54, tabIdx) = False Then Return False                      'p54  - TCC #2
        If ValidateTxtBx(&HEEB, TxtBxP55, tabIdx) = False Then Return False
        If ValidateTxtBx(&HEEC, TxtBxP56, tabIdx) = False Then Return False
        If ValidateTxtBx(&HEED, TxtBxP57, tabIdx) = False Then Return False
        If ValidateTxtBx(&HEEE, TxtBxP59, tabIdx) = False Then Return False
        If ValidateTxtBx(&H10E5, TxtBxP60, tabIdx) = False Then Return False
        '
        ' Parameter (Common)
        tabIdx = TCParameter.TabPages.IndexOf(TbPgCommon)
        If ValidateTxtBx(&HC37, TxtBxP62, tabIdx) = False Then Return False                    'p62 - LCT
        If ValidateTxtBx(&HEEF, TxtBxP63, tabIdx) = False Then Return False
        If ValidateTxtBx(&HEF0, TxtBxP65, tabIdx) = False Then Return False
        If ValidateCbBx(&HC44, CbbxP67, tabIdx) = False Then Return False
        If ValidateCbBx(&HA64, CbbxP69, tabIdx) = False Then Return False                      ' p69 - HRT
        If ValidateCbBx(&HA65, CbbxP70, tabIdx) = False Then Return False                      ' p70 - Compressor running in HRT                       
        If ValidateCbBx(&HA66, CbbxP71, tabIdx) = False Then Return False                      ' p71 - FCU505/5 presence
        If ValidateCbBx(&HA67, CbbxP72, tabIdx) = False Then Return False                      ' p72 - Minimum ANSF
        If ValidateCbBx(&HA68, CbbxP73, tabIdx) = False Then Return False                      ' p73 - Minimum ANCS
        If ValidateCbBx(&H109A, CbbxP80, tabIdx) = False Then Return False                      ' P80 - Heating mode
        If ValidateCbBx(&HEF1, CbbxP75, tabIdx) = False Then Return False
        Return True
        '
    End Function
    '******* Set the default parameters and their disable status
    Private Sub set_default_Paras()
        Dim u16tmp As Integer
        '---------------------------------------
        CbBxP10.SelectedIndex = 2                        ' P10  - Alarm for CO         '
        CbbxP12.SelectedIndex = 2                        ' P12  - Alarm for Data Link '
        CbbxP13.SelectedIndex = 2                        ' P13 - Alarm for Other Error '
        CbbxP15.SelectedIndex = 2                        ' P15 - Power Down
        CbbxP19.SelectedIndex = 0                        ' P19 - Failed com with CO -- No action
        ' The variant comes from the window title. Any occurrence of the substring counts, and the
        ' match is case-sensitive, so the title must be set before this method runs.
        If Me.Text.IndexOf("H1") > -1 Then
            CbbxP20.SelectedIndex = 1                    ' H1 enable of P20 and P22
        Else
            CbbxP20.SelectedIndex = 0                    ' H1 enable of P20 and P22
        End If
        CbbxP22.SelectedIndex = 0
        ' The literal pair (1, &HF4) is the same as splitting &H01F4 the way P24 and P25 are
        ' split.
        TxtBxP23.Text = myDevice.clc_temp(1, &HF4, True).ToString     ' P23 dft <= CS0
        u16tmp = &H27F8
        ' &H27F8 is split into high and low bytes for clc_temp: &H27F8 \ &H100 = &H27 (39) and
        ' &H27F8 Mod &H100 = &HF8 (248). Both halves fit CByte only while u16tmp stays within 0 to
        ' &HFFFF.
        TxtBxP24.Text = myDevice.clc_temp(CByte(u16tmp \ &H100), CByte(u16tmp Mod &H100), False).ToString    ' P24 <= CS0
        u16tmp = &H1858
        ' Same split: &H1858 gives &H18 (24) and &H58 (88). The third argument is False here and
        ' for P24, while P23 and P26 pass True. This matches the flag given to ValidateTempTxtBx
        ' for the same fields.
        TxtBxP25.Text = myDevice.clc_temp(CByte(u16tmp \ &H100), CByte(u16tmp Mod &H100), False).ToString    ' P25 <= CS0
        TxtBxP26.Text = myDevice.clc_temp(1, &HF4, True).ToString     '&HF4 for P26 <= CS0
        '*** Parameter air
        CbbxP27.SelectedIndex = 1                       '
        CbbxP29.SelectedIndex = 1                       '
        TxtBxP30.Text = "0"                              'P30  <= CS0
        CbbxP31.SelectedIndex = 2                       ' P31 <= CS0
        CbbxP32.SelectedIndex = 1                       ' P32 <= CS0
        TxtBxP34.Text = "6000"                          'P34 <= VS2
        CbbxP35.SelectedIndex = 2                       'P35  <= VS2
        TxtBxP37.Text = "6000"                          'P37  <= VS2
        CbbxP38.SelectedIndex = 1                       'P38  <= VS2
        ' F1 is tested before F2, so a title containing both takes the F1 value. Titles with
        ' neither get index 0.
        If Me.Text.IndexOf("F1") > -1 Then                                      '
            CbbxP40.SelectedIndex = 1                    ' P40 - Action upon NOMoss '
        ElseIf Me.Text.IndexOf("F2") > -1 Then
            CbbxP40.SelectedIndex = 3
        Else
            CbbxP40.SelectedIndex = 0
        End If                                                                  '
        CbbxP41.SelectedIndex = 0                        ' P41 - NOSIAR Action - None
        TxtBxP42.Text = "30"                             ' P42 - MOSS fail detection time (min)
        TxtBxP44.Text = "0"                              ' P44 - MOSS recover perios time  (s)  
        TxtBxP45.Text = "0"                              ' P45 - No specified
        ' P46 reads P40, so P40 must be set before this line. The value is taken from P40 as set
        ' here, before any disabled override of P40 further on.
        If (Me.Text.IndexOf("F0") > -1 Or CbbxP40.SelectedIndex = 0) Then
            CbbxP46.SelectedIndex = 0                    ' P46 - NOSIAR select
        Else
            CbbxP46.SelectedIndex = 1
        End If

        TxtBxP47.Text = "60"                             ' P47 - NOSIAR recover delay time(min)        

        ' ****** Parameter TC
        CbbxP51.SelectedIndex = 0                       ' p51 - Thermocouple
        CbbxP53.SelectedIndex = 0                       ' p53 - TCC #1
        ' P54 follows P53 and P55 follows P54. These three must stay in this order so each reads
        ' the selection made just before it.
        If CbbxP53.SelectedIndex = 2 Then
            CbbxP54.SelectedIndex = 1                    ' p53 - TCC #1
        Else
            CbbxP54.SelectedIndex = 0
        End If
        If CbbxP54.SelectedIndex = 1 Then
            TxtBxP55.Text = "2"                            ' p55  - CN 1 Calibration      
        Else
            TxtBxP55.Text = "0"
        End If
        TxtBxP56.Text = "10"
        TxtBxP57.Text = "10"
        TxtBxP59.Text = "2"
        TxtBxP60.Text = "2"
        ' ****** Parameter Common
        TxtBxP62.Text = "0"                             ' p62 - LCT
        TxtBxP63.Text = "0"                             ' p63 - Pressure Ratio Set-Point
        TxtBxP65.Text = "0"                             ' p65 - Pressure Override
        CbbxP67.SelectedIndex = 1                       ' p67 - KF
        ' P69 depends on the P40 and P41 values already chosen above. Moving this block before
        ' them would make it read stale selections.
        If (CbbxP40.SelectedIndex = 3) And (CbbxP41.SelectedIndex = 0) Then
            CbbxP69.SelectedIndex = 1                   ' P69 - Both heat pump 
        Else
            CbbxP69.SelectedIndex = 0
        End If
        CbbxP70.SelectedIndex = 0                       ' p70 - Compressor running in HRT
        ' Both the spaced and unspaced spellings of the model name in the title select index 1.
        If (Me.Text.IndexOf("FCU505") > -1 Or Me.Text.IndexOf("FCU 505") > -1) Then  ' p71 - FCU505/5 presence
            CbbxP71.SelectedIndex = 1
        Else
            CbbxP71.SelectedIndex = 0
        End If
        CbbxP72.SelectedIndex = 2                      ' p72 - Minimum ANSF
        CbbxP73.SelectedIndex = 0                      ' p73 - Minimum ANCS
        CbbxP75.SelectedIndex = 0                      ' P75 - Low outdoor temp
        CbbxP80.SelectedIndex = 1                      '
        '
        Set_Default_Disabled_Paras()
        '
        Set_Temperature_Unit()
        '
    End Sub '
    '**************************************************************
    Private Sub Set_Default_Disabled_Paras()
    ' Holds the two 16-bit constants before they are split into bytes for clc_temp, as in
    ' set_default_Paras.
    Dim u16tmp As Integer
    ' *** Parameter limits
        If CbBxP10.Enabled = False Then
            CbBxP10.SelectedIndex = 2  '             ' P10  - Alarm for CO         '
        End If
        If CbbxP12.Enabled = False Then
            CbbxP12.SelectedIndex = 2  '             ' P12  - Alarm for Data Link '
        End If
        If CbbxP13.Enabled = False Then
            CbbxP13.SelectedIndex = 2  '            ' P13 - Alarm for Other Error '
        End If
        If CbbxP15.Enabled = False Then
            CbbxP15.SelectedIndex = 2   '		   ' P15 - Power Down
        End If
        If CbbxP19.Enabled = False Then
            CbbxP19.SelectedIndex = 0                    ' P19 - Failed com with CO -- No action
        End If
        ' *** Parameter Group Temp
        If CbbxP20.Enabled = False Then
            CbbxP20.SelectedIndex = 0    ' H1 enable of P20 and P22
        End If
        If CbbxP22.Enabled = False Then
            CbbxP22.SelectedIndex = 0
        End If

        If TxtBxP23.Enabled = False Then
            TxtBxP23.Text = myDevice.clc_temp(1, &HF4, True).ToString     ' P23 dft <= CS0
        End If
        If TxtBxP24.Enabled = False Then
            u16tmp = &H27F8
            TxtBxP24.Text = myDevice.clc_temp(CByte(u16tmp \ &H100), CByte(u16tmp Mod &H100), False).ToString    ' P24 <= CS0
        End If
        If TxtBxP25.Enabled = False Then
            u16tmp = &H1858
            TxtBxP25.Text = myDevice.clc_temp(CByte(u16tmp \ &H100), CByte(u16tmp Mod &H100), False).ToString    ' P25 <= CS0
        End If
        If TxtBxP26.Enabled = False Then
            TxtBxP26.Text = myDevice.clc_temp(1, &HF4, True).ToString     '&HF4 for P26 <= CS0
        End If
        'Parameter Air
        If CbbxP27.Enabled = False Then
            CbbxP27.SelectedIndex = 1                       '
        End If
        If CbbxP29.Enabled = False Then
            CbbxP29.SelectedIndex = 1                       '
        End If
        If TxtBxP30.Enabled = False Then
            TxtBxP30.Text = "0"                              'P30  <= CS0
        End If
        If CbbxP31.Enabled = False Then
            CbbxP31.SelectedIndex = 2                       ' P31 <= CS0
        End If
        If CbbxP32.Enabled = False Then
            CbbxP32.SelectedIndex = 1                        ' P32 <= CS0
        End If
        ' A "--" entry is replaced even when the control is enabled, so P32 never stays on that
        ' item after defaults. P38, P40, P69 and P70 get the same treatment below.
        If CbbxP32.Text = "--" Then
            CbbxP32.SelectedIndex = 1
        End If
        If TxtBxP34.Enabled = False Then
            TxtBxP34.Text = "0"                          'P34 <= VS2
        End If
        If CbbxP35.Enabled = False Then
            CbbxP35.SelectedIndex = 0                       'P35  <= VS2
        End If
        If TxtBxP37.Enabled = False Then
            TxtBxP37.Text = "0"                          'P37  <= VS2
        End If
        If CbbxP38.Enabled = False Then
            CbbxP38.SelectedIndex = 1                       'P38  <= VS2
        End If
        If CbbxP38.Text = "--" Then
            CbbxP38.SelectedIndex = 1
        End If

        'Parameter Air
        If CbbxP40.Enabled = False Then
            CbbxP40.SelectedIndex = 0
        End If
        If CbbxP40.Text = "--" Then
            CbbxP40.SelectedIndex = 0
        End If
        If CbbxP41.Enabled = False Then
            CbbxP41.SelectedIndex = 0                        ' P41 - NOSIAR Action - None
        End If
        If TxtBxP42.Enabled = False Then
            TxtBxP42.Text = "30"                            ' P42 - MOSS fail detection time (min)
        End If
        If TxtBxP44.Enabled = False Then
            TxtBxP44.Text = "0"                              ' P44 - MOSS recover perios time  (s)  
        End If
        If TxtBxP45.Enabled = False Then
            TxtBxP45.Text = "0"                              ' P45 - No specified
        End If
        ' P46 is recomputed only when it is itself disabled, and it uses P40 after the P40
        ' override above. An enabled P46 keeps whatever value it already had.
        If CbbxP46.Enabled = False Then
            If (Me.Text.IndexOf("F0") > -1 Or CbbxP40.SelectedIndex = 0) Then
                CbbxP46.SelectedIndex = 0                    ' P46 - NOSIAR select
            Else
                CbbxP46.SelectedIndex = 1
            End If
        End If
        If TxtBxP47.Enabled = False Then
            TxtBxP47.Text = "60"                             ' P47 - NOSIAR recover delay time(min)        
        End If
        'Parameter TC
        If CbbxP51.Enabled = False Then
            CbbxP51.SelectedIndex = 0
        End If
        'Parameter TC
        If CbbxP53.Enabled = False Then
            CbbxP53.SelectedIndex = 0
        End If
        'Parameter TC
        If CbbxP54.Enabled = False Then
            CbbxP54.SelectedIndex = 0
        End If
        ' A disabled P55 always gets "0", unlike the enabled default, which can be "2" when P54 is
        ' 1.
        If TxtBxP55.Enabled = False Then
            TxtBxP55.Text = "0"                             ' p55  - CN 1 Calibration            
        End If
        If TxtBxP56.Enabled = False Then
            TxtBxP56.Text = "10"
        End If
        If TxtBxP57.Enabled = False Then
            TxtBxP57.Text = "10"
        End If
        If TxtBxP59.Enabled = False Then
            TxtBxP59.Text = "2"
        End If
        If TxtBxP60.Enabled = False Then
            TxtBxP60.Text = "2"
        End If
        ' ****** Parameter Frm Paras Common
        If TxtBxP62.Enabled = False Then
            TxtBxP62.Text = "0"                             ' p62 - LCT
        End If
        If TxtBxP63.Enabled = False Then
            TxtBxP63.Text = "0"                             ' p63 - Pressure Ratio Set-Point
        End If
        If TxtBxP65.Enabled = False Then
            TxtBxP65.Text = "0"                              ' p65 - Pressure Override Set-Point
        End If
        If CbbxP67.Enabled = False Then
            CbbxP67.SelectedIndex = 1                        ' p67 - KF
        End If
        If CbbxP69.Enabled = False Then
            CbbxP69.SelectedIndex = 0
        End If
        If CbbxP69.Text = "--" Then
            CbbxP69.SelectedIndex = 0
        End If
        If CbbxP70.Enabled = False Then
            CbbxP70.SelectedIndex = 0                       ' p70 - Compressor running in HRT
        End If
        If CbbxP70.Text = "--" Then
            CbbxP70.SelectedIndex = 0                       ' p70 - Compressor running in HRT
        End If
        If CbbxP71.Enabled = False Then
            If (Me.Text.IndexOf("FCU505") > -1 Or Me.Text.IndexOf("FCU 505") > -1) Then  ' p71 - FCU505/5 presence
                CbbxP71.SelectedIndex = 1
            Else
                CbbxP71.SelectedIndex = 0
            End If
        End If
        If CbbxP72.Enabled = False Then
            CbbxP72.SelectedIndex = 2                      ' p72 - Minimum ANSF
        End If
        If CbbxP73.Enabled = False Then
            CbbxP73.SelectedIndex = 0                      ' p73 - Minimum ANCS
        End If

        If CbbxP75.Enabled = False Then
            CbbxP75.SelectedIndex = 0                       ' P75 - Low outdoor temp
        End If
        If CbbxP80.Enabled = False Then
            CbbxP80.SelectedIndex = 1
        End If

    End Sub
    ''' <summary>
    ''' Empty text returns False without a message. Text that CInt cannot convert throws instead of
    ''' returning, and fractional text is rounded, so "2.5" becomes 2.
    ''' </summary>
    Private Function Check_textBox(ByRef aBox As TextBox) As Boolean
        Dim dbl1 As Integer
        Check_textBox = False
        If (aBox.Text <> "") Then
            Check_textBox = True
            dbl1 = CInt(aBox.Text)
            ' Only a negative number shows the message and moves focus back to the box. Zero and
            ' positive values pass.
            If dbl1 < 0 Then
                MessageBox.Show("Parametervalue is missing")
                aBox.Focus()
                Check_textBox = False
            End If
        End If
    End Function
    '
    Private Function showMessageResult(ByVal Text1 As String, ByVal text2 As String, ByVal text3 As String) As Boolean
        Dim str_info As String
        str_info = Text1 + ControlChars.CrLf
        str_info = str_info + text2 + ControlChars.CrLf
        str_info = str_info + text3
        showMessageResult = False
        If (MessageBox.Show(str_info, "Wrong parameter settings", MessageBoxButtons.YesNo) = DialogResult.Yes) Then
            showMessageResult = True
        End If
    End Function
    '
End Class
