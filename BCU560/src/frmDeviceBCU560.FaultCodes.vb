' Translates a 16-bit device fault code into readable text for the form. FCodeToerror maps each
' recognised code onto a fixed position in the CbBxFCode combo box, selects that position and
' returns the selected item's text. The combo box's item list therefore acts as the lookup table,
' and its item order must match the indices used here. Codes that match no case come back as their
' decimal number instead. A recognised code also moves the combo box selection, so each call
' changes what the form displays.
Imports System.Resources
Imports TalriZo

Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form

#Region "FUNCIONES PRIVADAS"

    '''<summary>
    ''' Convertir código de error
    ''' </summary>
    ''' <param name="FCode">Código del error</param>
    ''' <returns>Descripción del error</returns>
    Private Function FCodeToerror(ByVal FCode As UInt16) As String
        ' Starts negative as a "no match" marker. Every case below overwrites it with an index
        ' from 1 to 85, and index 0 is never chosen here.
        Dim tmpIndex As Integer = -1

        ' Cases are tested top to bottom and the first matching one wins. Several codes share one
        ' index and so show the same description: index 66 is reached from four separate cases,
        ' and 68 and 75 from two each.
        Select Case FCode
            Case &HF23 'cm_NoError
                tmpIndex = 1
            Case &HB03 'CBSP_Msk_FrameSignature
                tmpIndex = 2
            Case &HB04 'CSBP_Msk_FrameType
                tmpIndex = 3
            Case &HB05 'CSBP_Msk_FrameCommand
                tmpIndex = 4
            ' Listing several values in one Case maps all of them to the same item, so both codes
            ' here give index 5.
            Case &HB06, &HB07
                tmpIndex = 5
            Case &HA01 'CSBP_Msk_LineSignature
                tmpIndex = 6
            Case &HA04 'CSBP_Msk_LineRawData
                tmpIndex = 7
            Case &HA05 'CSBP_Msk_LineOverflow
                tmpIndex = 8
            Case &HA06 'CSBP_Msk_LineParity
                tmpIndex = 9
            Case &HA07 'CSBP_Msk_LineFraming
                tmpIndex = 10
            Case &HA08 'CSBP_Msk_LineBreak
                tmpIndex = 11
            Case &HA09
                tmpIndex = 12
            Case &HA17 'CSBP_Msk_LineTimeout
                tmpIndex = 13
            Case &HA24 'CSBP_Msk_LineLostChars
                tmpIndex = 14
            Case &HA32
                tmpIndex = 15
            Case &H1165
                tmpIndex = 16
            Case &H116C
                tmpIndex = 17
            Case &HA6E
                tmpIndex = 18
            Case &HA6F
                tmpIndex = 19
            Case &HA70
                tmpIndex = 20
            Case &HA71
                tmpIndex = 21
            Case &HA72
                tmpIndex = 22
            Case &HA73
                tmpIndex = 23
            Case &HA74
                tmpIndex = 24
            Case &HA75
                tmpIndex = 25
            Case &HA76
                tmpIndex = 26
            Case &HA77
                tmpIndex = 27
            Case &HA78
                tmpIndex = 28
            Case &HA82
                tmpIndex = 29
            Case &HA83
                tmpIndex = 30
            Case &HA84
                tmpIndex = 31
            Case &HA85
                tmpIndex = 32
            Case &HA86
                tmpIndex = 33
            Case &HA87
                tmpIndex = 34
            Case &HA88
                tmpIndex = 35
            Case &HA89
                tmpIndex = 36
            Case &HA8A
                tmpIndex = 37
            Case &HA8B
                tmpIndex = 38
            Case &HA8C
                tmpIndex = 39
            Case &HA8D
                tmpIndex = 40
            Case &HA8E
                tmpIndex = 41
            Case &HA8F
                tmpIndex = 42
            Case &HA90
                tmpIndex = 43
            Case &HA91
                tmpIndex = 44
            Case &HA92
                tmpIndex = 45
            Case &HA93
                tmpIndex = 46
            Case &HA94
                tmpIndex = 47
            Case &HA95
                tmpIndex = 48
            Case &HC80 ''CSBP_Msk_HW_BootFailure
                tmpIndex = 49
            Case &HC81 ''CSBP_Msk_HW_HardResetTimeout
                tmpIndex = 50
            Case &HCA0 ''CSBP_Msk_HW_HW_BadBaudrate
                tmpIndex = 51
            Case &HCA1 ''CSBP_Msk_HW_HW_NoSyncTimeout
                tmpIndex = 52
            Case &HCA2 ''CSBP_Msk_HW_HW_SyncTimeout
                tmpIndex = 53
            Case &HCA3 ''CSBP_Msk_HW_HW_BadSyncResponse
                tmpIndex = 54
            Case &HCA4 ''CSBP_Msk_HW_HW_BadSoftReset
                tmpIndex = 55
            Case &H90B
                tmpIndex = 56
            Case &H935
                tmpIndex = 57
            Case &HF1F, &HF20, &HF21
                tmpIndex = 58
            ' The order of values in a Case list does not matter. &H60 and &H61 both give index
            ' 59.
            Case &H61, &H60 'CSBP_Msk_InternalSuspendTimer..CSBP_Msk_InternalResumeTimer
                tmpIndex = 59
            Case &HF34
                tmpIndex = 60
            Case &H1233
                tmpIndex = 61
            Case &H1235, &H1236
                tmpIndex = 62
            Case &H1234
                tmpIndex = 63
            Case &H1237
                tmpIndex = 64
            Case &H1232
                tmpIndex = 65
            Case &H63 ''CSBP_Msk_InternalHookVector
                tmpIndex = 66
            Case &H12D5 ''CSBP_Msk_ND_TraitWriteIndexFailed
                tmpIndex = 67
            Case &H12C9
                tmpIndex = 68
            Case &H12CA, &H12CB, &H12CC, &H12CD, &H12CE, &H12D2, &H12D3, &H12D4, &H12D6
                tmpIndex = 68
            Case &HF50
                tmpIndex = 69
            Case &HF51, &HF53, &HF54
                tmpIndex = 70
            Case &H563, &HA63, &H1163, &HB63
                tmpIndex = 66
            Case &HCC0
                tmpIndex = 71
            Case &H463, &HD63, &H680
                tmpIndex = 66
            Case &HF33
                tmpIndex = 72
            Case &H520
                tmpIndex = 73
            Case &H801, &H802, &H804, &H808, &H810, &H820, &H840
                tmpIndex = 74
            Case &H57
                tmpIndex = 75
            Case &H35F
                tmpIndex = 76
            ' All eighteen codes in this list, including &HFC2 at the front, resolve to the same
            ' item at index 77.
            Case &HFC2, &HF5E, &HF65, &HF66, &HF67, &HF68, &HF69, &HF6A, &HF6B, &HF6C, &HF6D, &HF6E, &HF6F, &HF70, &HF71, &HF72, &HF73, &HF74
                tmpIndex = 77
            Case &HD04, &HE05, &HE06
                tmpIndex = 78
            Case &HE07
                tmpIndex = 79
            Case &HD03
                tmpIndex = 80
            Case &HD02, &HE02
                tmpIndex = 81
            Case &HF25
                tmpIndex = 82
            Case &HF24
                tmpIndex = 83
            Case &H661, &HE01, &HD01
                tmpIndex = 84
            Case &H45A, &H4A5, &H462
                tmpIndex = 75
            Case &H359, &H559, &HA59, &HB59, &HF59, &HCC1, &H959, &H259, &H59
                tmpIndex = 85
            Case &HFF
                tmpIndex = 66
            ' An unmapped code skips the combo box entirely and leaves its current selection
            ' untouched. For example, &H100 returns "256", because UInt16.ToString writes decimal
            ' digits, not hex.
            Case Else
                Return FCode.ToString
        End Select

        If tmpIndex < 0 Then
            Return "--"
        Else
            ' Setting SelectedIndex requires the combo box to hold at least 86 items, otherwise it
            ' throws. It also changes the on-screen selection and raises SelectedIndexChanged for
            ' any attached handler. Example: &HA05 gives index 8, so the text of the ninth item is
            ' returned.
            CbBxFCode.SelectedIndex = tmpIndex
            Return CbBxFCode.SelectedItem.ToString()
        End If
    End Function

#End Region

End Class
