' Supplies this form part with a lookup that turns a fully qualified K1Data signal name into a
' fixed vertical position as a Single, presumably used to place that signal's display element.
Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

#Region "Funktionen"

    ''' <summary>
    ''' Works as a plain string switch: the name must equal one of the listed "K1Data." keys, and
    ''' the matching case returns its constant. For example, "K1Data.EingangReset" yields 69.0.
    ''' </summary>
    Private Function GetTopPos(ByVal aName As String) As Single
        Select Case aName
            Case "K1Data.EingangStart"
                Return 25.5
            Case "K1Data.EingangVentilieren"
                Return 47.8
            Case "K1Data.EingangReset"
                Return 69.0
            Case "K1Data.EingangStart_HB"
                Return 92.5
            Case "K1Data.EingangMenox"
                Return 120.8
            Case "K1Data.EingangTC_POC"
                Return 218.0
            Case "K1Data.EingangSK"
                Return 262.0
            Case "K1Data.EingangDW_Luft"
                Return 297.0
            Case "K1Data.EingangDW_Purge"
                Return 318.0
            Case "K1Data.EingangDI_HT"
                Return 340.0
            Case "K1Data.EingangPurge"
                Return 361.0
            Case "K1Data.EingangRMKlappe"
                Return 395.0
            Case "K1Data.EingangKlemme51"
                Return 425.0
            Case "K1Data.EingangKlemme65"
                Return 446.5
            Case "K1Data.EingangKlemme66"
                Return 468.5
            Case "K1Data.EingangKlemme67"
                Return 490.0
            Case "K1Data.EingangKlemme68"
                Return 512.5
            ' The two flame bits reuse the same value range as the inputs, e.g. 30.0 and 113.0.
            Case "K1Data.Flammenbit1"
                Return 30.0
            Case "K1Data.Flammenbit2"
                Return 113.0
            ' Output positions start again near the top, so AusgangBetrieb1 shares 25.5 with
            ' EingangStart. A returned value therefore does not identify a single name.
            Case "K1Data.AusgangBetrieb1"
                Return 25.5
            Case "K1Data.AusgangBetrieb2"
                Return 48.0
            Case "K1Data.AusgangBetriebsmeldung"
                Return 73.8
            Case "K1Data.AusgangStoerung"
                Return 97.8
            Case "K1Data.AusgangBereit_NichtStoerung"
                Return 121.8
            Case "K1Data.AusgangZuendung"
                Return 155.0
            Case "K1Data.AusgangLV"
                Return 200.5
            Case "K1Data.AusgangV4"
                Return 250.0
            Case "K1Data.AusgangV3"
                Return 287.5
            Case "K1Data.AusgangV2"
                Return 325.0
            Case "K1Data.AusgangV1"
                Return 363.5
            Case "K1Data.AusgangGeblaese"
                Return 404.0
            Case "K1Data.AusgangReglerfreigabe"
                Return 435.0
            Case "K1Data.AusgangKlappeZuend"
                Return 456.0
            Case "K1Data.AusgangKlappeZu"
                Return 478.0
            Case "K1Data.AusgangKlappeAuf"
                Return 500.0
        End Select
        ' Any name without a case, including an empty string or Nothing, ends here. No listed case
        ' returns 0, so 0 reliably means "not found".
        Return 0
    End Function

#End Region

End Class
