' Maps each known signal name, an input ("K1Data.Eingang…") or an output ("K1Data.Ausgang…"), to a
' fixed vertical position as a Single, and returns 0 for any name it does not know. The position
' values are hard-coded here, so moving a signal means editing its case in this list.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

#Region "Classvariables"


#End Region

#Region "Eigenschaften"

#End Region

#Region "private and public methods"

    ''' <summary>
    ''' Get the position for the item
    ''' </summary>
    ''' <param name="aName">Name of the Item</param>
    ''' <returns>Single   TopPosition of the image</returns>
    ''' <remarks></remarks>
    Private Function GetTopPos(ByVal aName As String) As Single
        ' A name only matches if it is the whole string, including the "K1Data." prefix. A bare
        ' signal name such as "EingangStart" falls through to Case Else.
        Select Case aName
            ' Input positions rise down the list, from 60.8 here to 547.0 for Klemme68. The only
            ' exceptions are STB and STW further down.
            Case "K1Data.EingangStart"
                Return 60.8F
            Case "K1Data.EingangVentilieren"
                Return 82.2F
            Case "K1Data.EingangReset"
                Return 104.0F
            Case "K1Data.EingangRMFlammensignal"
                Return 187.0F
            Case "K1Data.EingangRMGeblaese"
                Return 222.0F
            Case "K1Data.EingangTC"
                Return 253.0F
            Case "K1Data.EingangNothalt"
                Return 296.0F
            Case "K1Data.EingangLuftMin"
                Return 331.5F
            Case "K1Data.EingangPurge"
                Return 353.5F
            Case "K1Data.EingangGasMin"
                Return 374.5F
            Case "K1Data.EingangGasMax"
                Return 396.0F
            Case "K1Data.EingangRMKlappe"
                Return 430.5F
            Case "K1Data.EingangKlemme51"
                Return 460.5F
            Case "K1Data.EingangKlemme65"
                Return 481.0F
            Case "K1Data.EingangKlemme66"
                Return 503.0F
            Case "K1Data.EingangBetriebsbereit"
                Return 525.0F
            Case "K1Data.EingangKlemme68"
                Return 547.0F
            ' STB and STW both return 65.0, so the two items get the same top. This breaks the
            ' ascending order of the inputs above.
            Case "K1Data.EingangSTB"
                Return 65.0F
            Case "K1Data.EingangSTW"
                Return 65.0F
            ' Outputs start a separate ascending series, running from 61.0 to 534.0. Input and
            ' output values overlap in range.
            Case "K1Data.AusgangBetrieb"
                Return 61.0F
            Case "K1Data.AusgangStoerung"
                Return 82.8F
            Case "K1Data.AusgangSicherheitskette"
                Return 211.5F
            Case "K1Data.AusgangHTBetrieb"
                Return 233.0F
            Case "K1Data.AusgangPurge"
                Return 255.0F
            Case "K1Data.AusgangLDS"
                Return 276.0F
            Case "K1Data.AusgangV3"
                Return 322.0F
            Case "K1Data.AusgangV2"
                Return 359.0F
            Case "K1Data.AusgangV1"
                Return 398.0F
            Case "K1Data.AusgangGeblaese"
                Return 438.5F
            Case "K1Data.AusgangReglerfreigabe"
                Return 469.0F
            Case "K1Data.AusgangKlappeZuend"
                Return 490.5F
            Case "K1Data.AusgangKlappeZu"
                Return 513.0F
            Case "K1Data.AusgangKlappeAuf"
                Return 534.0F
            ' Any unmatched name, including an empty string or Nothing, returns 0.0. A result of 0
            ' therefore means that no case matched.
            Case Else
                Return 0.0F
        End Select

    End Function

#End Region

End Class
