' Fills the device form's parameter view from INI sections and handles the I/O, maintenance-reset
' and restart controls. Choosing an entry in cbBxParaSet uses its first six characters as a
' section name and reads each setting through WertLesen. WertLesen checks Pfad and then calls the
' managed GetPrivateProfileString, which scans the file line by line. The switching-point combos
' show or hide the Min/Max and comparison controls of their relay. The maintenance reset packs a
' counter value, the current date and time and a CRC8 into K9WarnResetDate, writes it to the
' device and then enables TimerStatMaintanence to refresh the display and counters.
#Region "Imports"

Imports System.Runtime.InteropServices
Imports TalriZo
Imports TalriZo.clsK10MeasDatas
Imports System.IO

#End Region

Partial Public Class frmDeviceIC40
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gap in pixels around and between the I/O group boxes in TbPgIO_Resize; while it is 0 the
    ''' layout is not applied.
    ''' </summary>
    Dim PanelOffset As Byte

#Region "Consts"

    ''' <summary>
    ''' Index into DataRW that TimerStatMaintanence_Tick sets together with entry 6.
    ''' </summary>
    Const BlockArrangeEdit As Integer = 13


#End Region


#Region "Declares"

    ''' <summary>
    ''' Full path of the INI file; WertLesen returns "Lesefehler" without reading while it is empty
    ''' or names a file that does not exist.
    ''' </summary>
    Public Pfad As String

    ''' <summary>
    ''' Chooses in btnMaintReset_Click which counter is reset; it is set through setWCode, and a
    ''' value matching none of the cases there makes the reset do nothing.
    ''' </summary>
    Dim setWCodeShort As Byte

#End Region

#Region "Controls"

#End Region

#Region "Functions and methods"

    Private Sub cbBxParaSet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBxParaSet.SelectedIndexChanged
        Dim IC40Para As String = sender.selectedItem.ToString
        ' Separator dezimale Zahldarstellung
        Dim TrennZeichenComma As String = ","
        Dim TrennZeichenDot As String = "."
        Dim A2_Format As Byte

        ' The first six characters of the chosen entry are the INI section for every read below;
        ' an entry shorter than six characters makes Substring throw.
        Dim WCodeString As String = IC40Para.Substring(0, 6).ToString

        ' "BA" picks both the picture, taken from the resource named "OpMode" plus the value, and
        ' the mode text; if no such resource exists GetObject returns Nothing and the picture is
        ' cleared.
        IC40Para = WertLesen(WCodeString, "BA", "", 1024)
        pcBxOpBehave.Image = My.Resources.ResourceManager.GetObject("OpMode" & IC40Para)
        cbBxOpBehave.Text = "Betriebsart " & IC40Para
        ' The fifth and sixth characters of the section name select the branch of the Select Case
        ' below, e.g. a section ending in "25" gives 25; they must be digits for CByte.
        A2_Format = CByte(WCodeString.Substring(4, 2))

        ' Zeit und Positionswerte aus dem String ermitteln
        txtBxHigh.Text = WertLesen(WCodeString, "ST1", "", 1024).Replace(TrennZeichenDot, TrennZeichenComma) & " %"
        ' INI values use a dot as the decimal separator and are shown with a comma, e.g. "2.5"
        ' appears as "2,5 %"; the three positions are always overwritten, so a missing key shows
        ' just " %".
        txtBxMid.Text = WertLesen(WCodeString, "ST2", "", 1024).Replace(TrennZeichenDot, TrennZeichenComma) & " %"
        txtBxLow.Text = WertLesen(WCodeString, "ST3", "", 1024).Replace(TrennZeichenDot, TrennZeichenComma) & " %"

        ' A time box is only written when its key yields non-empty text, so a missing key leaves
        ' the box's previous text in place.
        IC40Para = WertLesen(WCodeString, "T1", "", 1024).Replace(TrennZeichenDot, TrennZeichenComma)
        If IC40Para <> "" Then txtBx_t1.Text = IC40Para & " s"

        IC40Para = WertLesen(WCodeString, "T2", "", 1024).Replace(TrennZeichenDot, TrennZeichenComma)
        If IC40Para <> "" Then txtBx_t2.Text = IC40Para & " s"

        IC40Para = WertLesen(WCodeString, "T3", "", 1024).Replace(TrennZeichenDot, TrennZeichenComma)
        If IC40Para <> "" Then txtBx_t3.Text = IC40Para & " s"

        IC40Para = WertLesen(WCodeString, "T4", "", 1024).Replace(TrennZeichenDot, TrennZeichenComma)
        If IC40Para <> "" Then txtBx_t4.Text = IC40Para & " s"

        IC40Para = WertLesen(WCodeString, "T5", "", 1024).Replace(TrennZeichenDot, TrennZeichenComma)
        If IC40Para <> "" Then txtBx_t5.Text = IC40Para & " s"

        IC40Para = WertLesen(WCodeString, "T6", "", 1024).Replace(TrennZeichenDot, TrennZeichenComma)
        If IC40Para <> "" Then txtBx_t6.Text = IC40Para & " s"

        ' The stored positions are combo indexes and must hold whole numbers for CShort; if
        ' SetIndex changes the selection, the change handlers reset Min/Max to 0 %/100 % before
        ' the Min/Max values below are written.
        IC40Para = WertLesen(WCodeString, "A1_Pos", "", 1024)
        SetIndex(cbBxIORO1SwitchingPoint, CShort(IC40Para))
        IC40Para = WertLesen(WCodeString, "A2_Pos", "", 1024)
        SetIndex(cbBxIORO2SwitchingPoint, CShort(IC40Para))

        ' Case 20 is tested before Case Is < 25, so 20 reads relay-1 Min/Max and the relay-2
        ' comparison, other values below 25 read both comparisons, and values above 25 fall to
        ' Case Else.
        Select Case A2_Format
            Case 20 ' Spezialbetrieb programierbar mit DIN A2

                ' Minimal und Maximalwert ASI
                IC40Para = WertLesen(WCodeString, "A1_Min", "", 1024)
                txtBxIORO1Min.Text = IC40Para & "%"
                IC40Para = WertLesen(WCodeString, "A1_Max", "", 1024)
                txtBxIORO1Max.Text = IC40Para & "%"

                ' Funktionen ASI anpassen
                IC40Para = WertLesen(WCodeString, "A2_Equ", "", 1024)
                SetIndex(cbBxIORO2Comp, CShort(IC40Para))

            Case 25 'Spezialbetrieb programierbar mit DIN A2
                'Funktionen ASII anpassen
                IC40Para = WertLesen(WCodeString, "A1_Equ", "", 1024)
                SetIndex(cbBxIORO1Comp, CShort(IC40Para))
                IC40Para = WertLesen(WCodeString, "A2_Fault", "", 1024)

            Case Is < 25
                'Funktionen ASI & II anpassen
                IC40Para = WertLesen(WCodeString, "A1_Equ", "", 1024)
                SetIndex(cbBxIORO1Comp, CShort(IC40Para))
                IC40Para = WertLesen(WCodeString, "A2_Equ", "", 1024)
                SetIndex(cbBxIORO2Comp, CShort(IC40Para))

            Case Else

                ' Minimal und maximalwert ASI
                IC40Para = WertLesen(WCodeString, "A1_Min", "", 1024)
                txtBxIORO1Min.Text = IC40Para & "%"
                IC40Para = WertLesen(WCodeString, "A1_Max", "", 1024)
                txtBxIORO1Max.Text = IC40Para & "%"

        End Select

    End Sub

    ''' <summary>
    ''' Returns the value exactly as the managed reader leaves it, so with the default buffer at
    ''' most 1023 characters; a missing key gives Standardwert, while a key written as "key=" gives
    ''' an empty string instead.
    ''' </summary>
    Public Function WertLesen(ByVal Sektion As String, ByVal Schlüssel As String, Optional ByVal Standardwert As String = "", Optional ByVal BufferSize As Integer = 1024) As String
        ' buffer size = 1024
        ' Funktion die eine Sektion / Schlüssel Kombination sucht und bei Gefunden denn in der INI hinterlegten Wert zurückliefert
        ' ist nichts in der INI zu dieser Kombi hinerlegt wird der Standardwert ausgegeben

        ' Parameter übergeben
        '      Sektion: Sektion die gesucht werden soll
        '      Schlüssel: Schlüssel der gesucht werden soll
        '      Standardwert: der Wert der ausgegen werden soll wenn der Schlüssel nicht gefunden wurde (optional)
        '      BufferSize: Puffer welcher vollgeschrieben wird (Standard 1024)

        ' Rückgabawert: 
        '      String mit dem in der INI hinterlegten Wert, bzw. den Standardwert


        Dim temp As String
        Dim SizeText As Integer

        'zur Kontrolle ob die Datei existiert
        If Pfad = "" Then
            MsgBox("Es ist kein Pfad zur INI angegeben. Deshalb ist das Auslesen des Wertes nicht möglich." & vbNewLine & vbNewLine & _
                   "Angeforderte Sektion: " & Sektion & vbNewLine & _
                   "Angeforderter Schlüssel: " & Schlüssel, MsgBoxStyle.Exclamation, "Pfad zur INI-Datei fehlt")
            Return "Lesefehler"
        Else
            If Not (File.Exists(Pfad)) Then
                MsgBox("Die angegebene INI-Datei exstiert auf diesem Rechner nicht. Deshalb ist das Auslesen des Wertes nicht möglich." & vbNewLine & vbNewLine & _
                       "INI-Datei: " & Pfad & vbNewLine & _
                       "Angeforderte Sektion: " & Sektion & vbNewLine & _
                       "Angeforderter Schlüssel: " & Schlüssel, MsgBoxStyle.Exclamation, "Pfad zur INI-Datei fehlt")
                Return "Lesefehler"
            End If
        End If

        'kontrolle ok, das lesen kann beginnen
        temp = Space(BufferSize)

        ' The reader replaces temp with the found text and returns its length, so the Substring
        ' below keeps the whole value; BufferSize must be at least 1, because the reader cuts the
        ' text to BufferSize - 1 characters.
        SizeText = GetPrivateProfileString(Sektion, Schlüssel, Standardwert, temp, BufferSize, Pfad)

        Return temp.Substring(0, SizeText)

    End Function

    ''' <summary>
    ''' Copies the manual positions into the parameter boxes and then runs the write-button handler
    ''' directly, so the new positions are sent the same way as a normal parameter write.
    ''' </summary>
    Private Sub btnManPosSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManPosSet.Click

        '   1. Aktuelle Werte für die manuelle Einstellung der Positionen übergeben
        txtBxHigh.Text = txtBxManHighPos.Text
        txtBxMid.Text = txtBxManMidPos.Text
        txtBxLow.Text = txtBxManLowPos.Text

        '   2. als neue Einstellung in das Gerät Schreiben
        BtnParasWrite_Click(Me, System.EventArgs.Empty)

    End Sub

    Private Sub cbBxIORO1SwitchingPoint_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBxIORO1SwitchingPoint.SelectedIndexChanged

        ' Only switching point index 5 uses a free Min/Max range; every other index resets relay 1
        ' to the full 0 % to 100 % range and hides those fields.
        If cbBxIORO1SwitchingPoint.SelectedIndex <> 5 Then
            txtBxIORO1Max.Text = "100 %"
            txtBxIORO1Min.Text = "0 %"
            lblIORO1Max.Visible = False
            lblIORO1Min.Visible = False
            txtBxIORO1Max.Visible = False
            txtBxIORO1Min.Visible = False
        Else
            txtBxIORO1Max.Visible = True
            txtBxIORO1Min.Visible = True
            lblIORO1Max.Visible = True
            lblIORO1Min.Visible = True
        End If

        ' Indexes 1 to 4 need a comparison choice, so the comparison combo is shown only for them
        ' and hidden for 0 and for 5 and above.
        If cbBxIORO1SwitchingPoint.SelectedIndex > 0 And cbBxIORO1SwitchingPoint.SelectedIndex < 5 Then
            cbBxIORO1Comp.Visible = True
            lblIORO1Comp.Visible = True
        Else
            cbBxIORO1Comp.Visible = False
            lblIORO1Comp.Visible = False
        End If

        checkValue(sender, e)

    End Sub

    Private Sub cbBxIORO2SwitchingPoint_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBxIORO2SwitchingPoint.SelectedIndexChanged

        ' Same rules as relay 1: index 5 shows the Min/Max fields, and every other index resets
        ' them to 0 %/100 % and hides them.
        If cbBxIORO2SwitchingPoint.SelectedIndex <> 5 Then
            txtBxIORO2Max.Text = "100 %"
            txtBxIORO2Min.Text = "0 %"
            lblIORO2Max.Visible = False
            lblIORO2Min.Visible = False
            txtBxIORO2Max.Visible = False
            txtBxIORO2Min.Visible = False
        Else
            txtBxIORO2Max.Visible = True
            txtBxIORO2Min.Visible = True
            lblIORO2Max.Visible = True
            lblIORO2Min.Visible = True
        End If

        If cbBxIORO2SwitchingPoint.SelectedIndex > 0 And cbBxIORO2SwitchingPoint.SelectedIndex < 5 Then
            cbBxIORO2Comp.Visible = True
            lblIORO2Comp.Visible = True
        Else
            cbBxIORO2Comp.Visible = False
            lblIORO2Comp.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Turns all six increase and decrease calibration step buttons on or off together.
    ''' </summary>
    Private Sub changeCalibButtonState(state As Boolean)
        btnCalPosFastDec.Enabled = state
        btnCalPosMedDec.Enabled = state
        btnCalPosSlowDec.Enabled = state
        btnCalPosFastInc.Enabled = state
        btnCalPosMedInc.Enabled = state
        btnCalPosSlowInc.Enabled = state
    End Sub

    Private Sub btnManRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManRestart.Click

        ' The mode request goes out first, then the restart request, then the message that
        ' switches the measured values.
        myDevice.myDataInterface.RequestMode(myDevice, 5, 0, &HAA55)
        ' Neustart anfordern
        myDevice.myDataInterface.ServiceK8EnhancedRequest(myDevice, StreamMaxValue, &H8002, 8, 1, HBMasterAdr, HBCounter, 0, 0, 2, 0, 0, 0, 0)

        ' MessWertUmschalten
        myDevice.SendMessage2Device(0, 1, myDevice.K1Typ, myDevice.K1Version)

    End Sub

    ''' <summary>
    ''' Only stores the code; it takes effect at the next click of the maintenance reset button.
    ''' </summary>
    Public Function setWCode(ByVal WCodeShort As Byte)
        setWCodeShort = WCodeShort
    End Function

    Private Sub btnMaintReset_Click(sender As System.Object, e As System.EventArgs) Handles btnMaintReset.Click

        Dim TimeValue As UInt32
        Dim MaxTime As UInt32
        Dim Jahr As Integer = Date.Now.Year
        Dim StartAdr As Byte = 0

        ' Holds StreamTimeCnt bytes: the counter value in bytes 0 to 3, the date in 4 to 6 and the
        ' time in 7 to 9; the CRC is appended later.
        Dim StreamData(StreamTimeCnt - 1) As Byte

        ' Each case joins two 16-bit counter words into one 32-bit time, the low word plus the
        ' high word shifted by 16, e.g. low &H1234 and high 2 give &H21234 = 135732; StartAdr
        ' picks where the record lands in K9WarnResetDate.
        Select Case setWCodeShort
            Case IC41stat.WartGesPart
                StartAdr = 24
                TimeValue = CUInt(myDevice.K5StatCounter.GetValue(K5Stat.T_tot2_40_hrs_LW))
                TimeValue += CLng(myDevice.K5StatCounter.GetValue(K5Stat.T_tot2_40_hrs_HW)) << 16

            Case IC41stat.RevGesPart
                StartAdr = RWWarnReset
                TimeValue = CUInt(myDevice.K5StatCounter.GetValue(K5Stat.time_from_reverse_since_service_LW))
                TimeValue += CLng(myDevice.K5StatCounter.GetValue(K5Stat.time_from_reverse_since_service_HW)) << 16

            Case IC41stat.WartWegMitt
                StartAdr = 0
                TimeValue = CUInt(myDevice.K5StatCounter.GetValue(K5Stat.time_reverse_length_Travel_LW))
                TimeValue += CLng(myDevice.K5StatCounter.GetValue(K5Stat.time_reverse_length_Travel_HW)) << 16

                MaxTime = CUInt(myDevice.K5StatCounter.GetValue(K5Stat.max_time_for_towards_length_LW))
                MaxTime += CLng(myDevice.K5StatCounter.GetValue(K5Stat.max_time_for_towards_length_HW)) << 16

                ' For travel, the larger of the reverse travel time and the maximum time is
                ' stored, e.g. 800 and 1000 store 1000.
                If TimeValue < MaxTime Then
                    TimeValue = MaxTime
                End If

            ' Any other code leaves before anything is written to the device.
            Case Else
                ' Funktion beenden
                Exit Sub
        End Select

        ' The value is stored lowest byte first, e.g. 135732 (&H00021234) becomes &H34, &H12,
        ' &H02, &H00.
        StreamData(0) = CByte(TimeValue And &HFF)
        StreamData(1) = CByte((TimeValue And &HFF00) >> 8)
        StreamData(2) = CByte((TimeValue And &HFF0000) >> 16)
        StreamData(3) = CByte((TimeValue And &HFF000000) >> 24)

        ' Reduced to two digits so it fits into one byte, e.g. 2024 is stored as 24.
        If Jahr > 2000 Then Jahr -= 2000

        StreamData(4) = Convert.ToByte(CUShort(Date.Now.Day))
        StreamData(5) = Convert.ToByte(CUShort(Date.Now.Month))
        StreamData(6) = Convert.ToByte(CUShort(Jahr))

        StreamData(7) = Convert.ToByte(CUShort(Date.Now.Hour))
        StreamData(8) = Convert.ToByte(CUShort(Date.Now.Minute))
        StreamData(9) = Convert.ToByte(CUShort(Date.Now.Second))

        StreamData(StreamMaxValue) = 0

        ' The CRC8 covers the StreamTimeCnt data bytes and is computed before the array grows.
        Dim CRC8 As Byte = myDevice.clc_data_CRC8(StreamData)

        ' Using the current length as the new upper bound adds exactly one element, so index
        ' StreamTimeCnt is free for the CRC.
        ReDim Preserve StreamData(StreamData.Length) ' Neu feststellen über die Anzahl der Bytes im Array

        StreamData(StreamTimeCnt) = CRC8
        ' Copies StreamTimeCnt + 1 bytes, the data plus the CRC, into the shared K9WarnResetDate
        ' buffer from StartAdr on; the whole buffer is then written, so the other slots are sent
        ' with their current contents.
        For i As Integer = 0 To StreamTimeCnt
            myDevice.K9WarnResetDate(i + StartAdr) = StreamData(i)
        Next

        ' Zur Sicherheit vorher Anfordern
        myDevice.myDataInterface.RequestMode(myDevice, StreamMaxValue, 0, &H1234)

        myDevice.myDataInterface.WriteK10_1_bytes(myDevice, 35, 0, RWWarnReset, myDevice.K9WarnResetDate, myDevice.K9WarnResetDate.Length)
        ' Shows the new date and rereads the counters (TimerStatMaintanence_Tick).
        TimerStatMaintanence.Enabled = True

        ' Liegt ind er Parameterübertragung

    End Sub

    Private Sub TbPgIO_Resize(sender As System.Object, e As System.EventArgs) Handles TbPgIO.Resize
        Dim sectorHeight As UShort
        Dim sectorWidth As UShort
        Dim halfSectorWidth As UShort
        Dim halfSectorLeft As UShort

        ' Three rows with four gaps, e.g. a page 400 pixels high with PanelOffset 10 gives rows of
        ' (400 - 40) / 3 = 120; Math.Max keeps small pages at 0, because CUShort does not accept
        ' negative values.
        sectorHeight = CUShort(Math.Max(0.0, (TbPgIO.Height - (4 * PanelOffset)) / 3))
        sectorWidth = CUShort(Math.Max(0, TbPgIO.Width - 2 * PanelOffset))
        ' Two columns, e.g. a page 600 pixels wide with PanelOffset 10 gives 580 / 2 - 10 = 280
        ' per box and a right column at 30 + 280 = 310, which ends at 590 and keeps a 10-pixel
        ' margin.
        halfSectorWidth = CUShort(Math.Max(0.0, sectorWidth / 2 - PanelOffset))
        halfSectorLeft = CUShort(3 * PanelOffset + halfSectorWidth)

        ' Falls die Raster noch nicht definiert sind, soll bis zum Ende der Prozedur keine weitere Berechnung statt finden
        If PanelOffset = 0 Then Exit Sub

        ' Rows start at PanelOffset, 2 * PanelOffset + sectorHeight and 3 * PanelOffset + 2 *
        ' sectorHeight, e.g. y = 10, 140 and 270 with the numbers above; left boxes sit at x =
        ' PanelOffset and right ones at halfSectorLeft.
        grpBxIODigIn.Height = sectorHeight
        grpBxIODigIn.Width = halfSectorWidth
        grpBxIODigIn.Location = New System.Drawing.Point(PanelOffset, PanelOffset)
        grpBxIOAIn.Height = sectorHeight
        grpBxIOAIn.Width = halfSectorWidth
        grpBxIOAIn.Location = New System.Drawing.Point(halfSectorLeft, grpBxIODigIn.Location.Y)
        grpBxIORelRO1.Height = sectorHeight
        grpBxIORelRO1.Width = halfSectorWidth
        grpBxIORelRO1.Location = New System.Drawing.Point(PanelOffset, 2 * PanelOffset + sectorHeight)
        grpBxIORelRO2.Height = sectorHeight
        grpBxIORelRO2.Width = halfSectorWidth
        grpBxIORelRO2.Location = New System.Drawing.Point(halfSectorLeft, 2 * PanelOffset + sectorHeight)
        grpBxIOWarnings.Height = sectorHeight
        grpBxIOWarnings.Width = halfSectorWidth
        grpBxIOWarnings.Location = New System.Drawing.Point(PanelOffset, 3 * PanelOffset + 2 * sectorHeight)
        grpBxIOLimits.Height = sectorHeight
        grpBxIOLimits.Width = halfSectorWidth
        grpBxIOLimits.Location = New System.Drawing.Point(halfSectorLeft, 3 * PanelOffset + 2 * sectorHeight)

    End Sub


#End Region

#Region "Timer"

#Region "Counter"

#End Region

#End Region

#Region "Device States"

    ''' <summary>
    ''' Shows the reset dates and starts the counter read, then marks DataRW entries 6 and
    ''' BlockArrangeEdit and enables TimerK5, and finally switches the measured values and enables
    ''' TimerProzesswerte.
    ''' </summary>
    Private Sub TimerStatMaintanence_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerStatMaintanence.Tick
        ShowWarnResetDates()

        ' Neu laden für aktuelle werte
        myDevice.StartReadDeviceCounter()

        ' Sonstige Statistikinhalte selektieren Statistik der ENDLAGEN
        DataRW(6) = True

        ' Neu laden
        DataRW(BlockArrangeEdit) = True
        TimerK5.Enabled = True

        ' Dauernd Messwerte unren einstellen
        myDevice.SendMessage2Device(0, 6, myDevice.K1Typ, myDevice.K1Version)
        TimerProzesswerte.Enabled = True

    End Sub

#End Region


#Region "Enums"

    ''' <summary>
    ''' Members are numbered from 0 in order, from Paras = 0 to OutputStat = 12.
    ''' </summary>
    Public Enum DataRead As UInteger

        Paras
        HWParas
        UserStat
        Kromstat
        History
        StreamRalravioCounter
        StreamCustomCounter
        StreamCostumMaxValue
        StreamUserTimeCnt
        StreamRalravioMaxValue
        StreamTimeCnt
        EventStat
        OutputStat

    End Enum

    ''' <summary>
    ''' The implicit numbering matches the hex values in the comments, from KALI_ANF_NICHTS = 0 to
    ''' KALI_ANF_CLOSE_GROB = &amp;HB; KALI_ANF_NULL follows as 12.
    ''' </summary>
    Public Enum calibCommand As UInteger

        KALI_ANF_NICHTS                 '   = &H0
        KALI_ANF_AUS                    '   = &H1
        KALI_ANF_BVH_EIN                '   = &H2
        KALI_ANF_BVA_EIN                '   = &H3
        KALI_ANF_4MA_EIN                '   = &H4
        KALI_ANF_20MA_EIN               '   = &H5
        KALI_ANF_OPEN_FEIN              '   = &H6
        KALI_ANF_CLOSE_FEIN             '   = &H7
        KALI_ANF_OPEN_MITTEL            '   = &H8
        KALI_ANF_CLOSE_MITTE            '   = &H9
        KALI_ANF_OPEN_GROB              '   = &HA
        KALI_ANF_CLOSE_GROB             '   = &HB
        KALI_ANF_NULL

    End Enum

    Public Delegate Sub frmClosingEventHandler(ByVal ID As String)
    Public Delegate Sub frmGotFocusEventHandler(ByVal ID As String)

    ''' <summary>
    ''' The implicit values 0 to 3 match the codes in the comments.
    ''' </summary>
    Public Enum generalCommand As UInteger

        STEUER_ANF_NICHTS              ' =          &H00
        STEUER_ANF_RESET_STOERUNG      ' =          &H01
        STEUER_ANF_NEUSTART            ' =          &H02
        STEUER_ANF_NULLABGLEICH        ' new v05.43 &H03

    End Enum


#End Region

    ''' <summary>
    ''' Managed reader for configparas.ini with the answers of the Windows call: the value of key
    ''' lpSchlüsselName in section [lpApplicationName] (names without regard to case, blanks
    ''' trimmed, lines starting with ";" skipped) or lpDefault, cut to nSize - 1 characters, into
    ''' lpReturnedString; returns the number of characters written.
    ''' </summary>
    Private Function GetPrivateProfileString(ByVal lpApplicationName As String,
            ByVal lpSchlüsselName As String,
            ByVal lpDefault As String,
            ByRef lpReturnedString As String,
            ByVal nSize As Integer,
            ByVal lpFileName As String) As Int32
        ' Starts as lpDefault, so the default is returned when the section or the key is absent.
        Dim value As String = lpDefault
        Dim inSection As Boolean = False
        ' The whole file is read on every call, using the system's default ANSI code page.
        For Each line As String In File.ReadAllLines(lpFileName, System.Text.Encoding.Default)
            Dim l As String = line.Trim()
            If l.StartsWith("[") AndAlso l.EndsWith("]") Then
                ' Each header line sets inSection anew, so keys are matched only up to the next
                ' header, and a later header with the same name opens the section again.
                inSection = String.Equals(l.Substring(1, l.Length - 2).Trim(), lpApplicationName, StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso Not l.StartsWith(";") AndAlso l.Contains("=") Then
                ' The key is the text before the first "=", so a value may itself contain "=",
                ' e.g. "X = a=b" gives "a=b".
                If String.Equals(l.Substring(0, l.IndexOf("=")).Trim(), lpSchlüsselName, StringComparison.OrdinalIgnoreCase) Then
                    value = l.Substring(l.IndexOf("=") + 1).Trim()
                    ' The first matching key wins, and later duplicates in the file are ignored.
                    Exit For
                End If
            End If
        Next
        ' Cut to nSize - 1 characters, e.g. with nSize 4 the value "12345" becomes "123".
        If value.Length > nSize - 1 Then value = value.Substring(0, nSize - 1)
        lpReturnedString = value
        Return value.Length
    End Function


End Class
