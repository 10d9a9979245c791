' Turns a 16-bit fault code into display text. FCodeToerror is the entry point. When the field iFW
' is below 3, it first maps the code through a fixed table into another code numbering; otherwise
' it passes the code on unchanged. ECodeToerror then looks up the resulting code with GetFcodeText
' and adjusts the returned text for display. iFW must hold the right value before codes are
' converted, because it alone decides whether the table is applied.
#Region "Imports"
Imports System.IO.Ports
Imports System.Math

Imports TalriZo
Imports System.Security
#End Region

Partial Public Class frmDeviceFCU500

    Inherits Form
    Implements iSetLanguage

    ''' <summary>
    ''' Each table hit is converted twice. For example, &amp;HB03 becomes &amp;H28 here, and
    ''' ECodeToerror(&amp;H28) then supplies the text. Codes without an entry never reach the text
    ''' lookup.
    ''' </summary>
    Private Function FCodeToerror(ByVal FCode As UInt16) As String
        ' Firmware older than 3.0 reports codes from a different table
        If iFW < 3 Then
            ' Several legacy codes can share one target. For example, &HA25 and &HA89 both become
            ' &H25, so they produce identical text, and &HA21 and &H91F both end up at &H20.
            Select Case FCode
                Case &HB03
                    Return ECodeToerror(&H28)
                Case &HB04
                    Return ECodeToerror(&H29)
                Case &HB05
                    Return ECodeToerror(&H2A)
                Case &HB06, &HB07
                    Return ECodeToerror(&H2C)
                Case &HA17
                    Return ECodeToerror(&H17)
                Case &HA21
                    Return ECodeToerror(&H20)
                Case &HA24
                    Return ECodeToerror(&H24)
                Case &HA25, &HA89
                    Return ECodeToerror(&H25)
                Case &HA26
                    Return ECodeToerror(&H26)
                Case &HA32
                    Return ECodeToerror(&H32)
                Case &HA48
                    Return ECodeToerror(&H48)
                Case &HA46, &HAAA
                    Return ECodeToerror(&H46)
                Case &HA65
                    Return ECodeToerror(&HB)
                Case &HA6C
                    Return ECodeToerror(&H76)
                Case &HA6E
                    Return ECodeToerror(&H78)
                Case &HA6F
                    Return ECodeToerror(&H79)
                Case &HA70
                    Return ECodeToerror(&H7A)
                Case &HA71
                    Return ECodeToerror(&H7F)
                Case &HA72
                    Return ECodeToerror(&H80)
                Case &HA73
                    Return ECodeToerror(&H81)
                Case &HA78
                    Return ECodeToerror(&HE8)
                Case &HA82
                    Return ECodeToerror(&H82)
                Case &HA83
                    Return ECodeToerror(&H83)
                Case &HA84
                    Return ECodeToerror(&H84)
                Case &HA85
                    Return ECodeToerror(&H89)
                Case &HA86
                    Return ECodeToerror(&H8A)
                Case &HA87
                    Return ECodeToerror(&H8B)
                Case &HA8C
                    Return ECodeToerror(&H8C)
                Case &HA8D
                    Return ECodeToerror(&H8D)
                Case &HA8E
                    Return ECodeToerror(&H8E)
                Case &HA8F
                    Return ECodeToerror(&H93)
                Case &HA90
                    Return ECodeToerror(&H94)
                Case &HA91
                    Return ECodeToerror(&H95)
                Case &HC80
                    Return ECodeToerror(&H18)
                Case &HC81
                    Return ECodeToerror(&H15)
                Case &HCA0
                    Return ECodeToerror(&H64)
                Case &HCA1
                    Return ECodeToerror(&H65)
                Case &HCA2
                    Return ECodeToerror(&H66)
                Case &HCA3
                    Return ECodeToerror(&H16)
                Case &HCA4
                    Return ECodeToerror(&H14)
                Case &H91F, &H920, &H921
                    Return ECodeToerror(&H20)
                Case &H60, &H61
                    Return ECodeToerror(&HA)
                Case &H934
                    Return ECodeToerror(&H34)
                ' Nine different legacy codes collapse onto &H63, so this line alone decides the
                ' text for all of them.
                Case &H63, &H101, &H563, &HA63, &HB63, &HCC0, &H463, &HD63, &H680
                    Return ECodeToerror(&H63)
                Case &H933
                    Return ECodeToerror(&H33)
                Case &H510, &H520, &H540, &H530, &H550, &H560
                    Return ECodeToerror(&H24)
                Case &H801, &H802, &H803, &H804, &H810, &H820, &H840, &H880
                    Return ECodeToerror(&H60)
                Case &H57
                    Return ECodeToerror(&H62)
                Case &H35F
                    Return ECodeToerror(&H5F)
                Case &H9C2, &H25E, &H95E, &H965, &H966, &H967, &H968, &H969, &H96A, &H96B, &H96C, &H96D, &H96E, &H96F, &H970, &H971, &H972, &H973, &H974
                    Return ECodeToerror(&H5E)
                Case &H925
                    Return ECodeToerror(&HE6)
                Case &H924
                    Return ECodeToerror(&H24)
                Case &HD01, &HE05
                    Return ECodeToerror(&H21)
                Case &HD04
                    Return ECodeToerror(&H21)
                Case &H45A, &H4A5, &H462
                    Return ECodeToerror(&H62)
                Case &H461
                    Return ECodeToerror(&H61)
                Case &H359, &H559, &HA59, &HB59, &HCC1, &H959, &H9BD, &H259, &HF59
                    Return ECodeToerror(&H59)
                Case &HD03
                    Return ECodeToerror(&H1E)
                Case &HD02
                    Return ECodeToerror(&H1F)
                Case &H14D, &H14E, &H24D, &H24E
                    Return ECodeToerror(&H21)
                Case &H9
                    Return ECodeToerror(&H59)
                Case &H37
                    Return ECodeToerror(&H63)
                ' Zero gets a fixed placeholder string instead of a lookup. So a zero code shows
                ' as "--" on old firmware, while on newer firmware it goes through ECodeToerror
                ' like any other code.
                Case &H0
                    Return "--"
                ' An unmapped code comes back as its raw number in decimal, not hex. For example,
                ' &HA99 is returned as "2713", with no text lookup and no formatting.
                Case Else
                    Return FCode.ToString
            End Select
        Else
            ' When iFW is 3 or more, the code goes to the lookup exactly as received, with no
            ' translation.
            Return ECodeToerror(FCode)
        End If

    End Function
    ''' <summary>
    ''' This is the shared final step for both firmware paths. It returns whatever GetFcodeText
    ''' gives, after two display adjustments.
    ''' </summary>
    Private Function ECodeToerror(ByVal FCode As UInt16) As String
        Dim fc As String
        fc = GetFcodeText(FCode)
        ' Every semicolon in the lookup text becomes a colon plus a space, so a text "A;B"
        ' displays as "A: B".
        If fc.Contains(";") Then fc = fc.Replace(";", ": ")
        ' Only text exactly equal to "unknown 0" is blanked to an empty string. Any other text,
        ' including other strings that begin with "unknown", is returned unchanged.
        If fc = "unknown 0" Then fc = ""
        Return fc
    End Function
End Class
