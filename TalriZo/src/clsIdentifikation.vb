''' <summary>
''' Holds a device's identification data as plain public fields and turns it into text for display.
''' Anzeigename builds a short label and falls back to serial number, build state and week/year when
''' no device name is set. AnzeigeFSoE and GetData format one field or the whole record, and
''' isComplete checks that every required field has been filled. The constructor sets the starting
''' values that isComplete tests against.
''' </summary>
Public Class clsIdentifikation

    Public FWString As String
    Public HWVariante As String
    Public IdentNr As UInteger
    Public Baustand As Char
    Public KW As Integer
    Public Jahr As Integer
    Public SerialNr As UInteger
    Public Geraetetyp As Integer
    Public FSoE_active As Integer
    Public Geraetename As String
    Public Geraetename_copy As String
    Public CodierschalterAdr As UInt16
    Public InternalName As String
    Public DefaultName As String
    Public NetzwerkName As String
    Public NetzwerkName_copy As String
    Public CommParameters() As String
    Public CommParameters_copy() As String
    Public Streaming_Device_name As Boolean

    Public BeOnline As Boolean
    Public sProjectFolder As String = ""
    Public sDeviceKey As String = ""

    Public HWConfigStr As String
    Public KundenVariante As Integer
    Public GeraeteSubtyp As Integer

    ''' <summary>
    ''' The code switch address as the device's display shows it: the hex digits, two at least.
    ''' </summary>
    Public Function showdrehcodierschalter(ByVal sHex As String) As String
        ' Example: "A" becomes "0A", while "1F3" stays as it is, since PadLeft never shortens a
        ' string.
        Return sHex.PadLeft(2, "0"c)
    End Function

    Public Function Anzeigename() As String
        Dim result As String

        If IsNothing(Geraetename) OrElse Geraetename = "" Then
            ' Fallback label, e.g. SerialNr 1234, Baustand Z, KW 7, Jahr 21 gives "1234_Z_7/21".
            result = SerialNr & "_" & Baustand & "_" & KW & "/" & Jahr
        Else
            Dim sTemp As String = Geraetename
            ' The name is cut to 20 characters first. Trailing Chr(0) padding is then stripped,
            ' and Trim removes surrounding spaces.
            Do While sTemp.Length > 20
                sTemp = sTemp.Substring(0, sTemp.Length - 1)
            Loop

            Do While sTemp.EndsWith(Chr(0))
                sTemp = sTemp.Substring(0, sTemp.Length - 1)
            Loop

            result = Trim(sTemp)
        End If
        Return result
    End Function
    Public Function AnzeigeFSoE() As String
        Dim result As String = "not avail"
        ' Geraetetyp 0 or below gives "not avail". Otherwise 0 in FSoE_active means OFF and any
        ' other value means ON.
        If Geraetetyp > 0 Then
            If FSoE_active = 0 Then
                result = "OFF"
            Else
                result = "ON"
            End If
        End If
        Return result
    End Function

    Public Function GetData() As List(Of String)
        Dim liData As New List(Of String)
        liData.Add(FWString)
        liData.Add("HWVariante: " & HWVariante)
        liData.Add("IdentNr: " & IdentNr.ToString)
        liData.Add("Baustand: " & Baustand.ToString)
        liData.Add("KW: " & KW.ToString)
        liData.Add("Jahr: " & Jahr.ToString)
        liData.Add("SerialNr: " & SerialNr.ToString)
        liData.Add("Geraetetyp: " & Geraetetyp.ToString)
        liData.Add("FSoE_active: " & FSoE_active.ToString)
        Dim sTemp As String = ""
        ' The name is copied only up to its first Chr(0), so NUL padding does not appear. A
        ' Nothing name yields an empty entry.
        For i As Integer = 0 To If(Geraetename, "").Length - 1
            If Geraetename(i) = Chr(0) Then
                Exit For
            End If
            sTemp &= Geraetename(i)
        Next
        liData.Add("Geraetename: " & sTemp)
        ' Hex adds no leading zeros, e.g. 10 shows as "A".
        liData.Add("CodierschalterAdr: " & Hex(CodierschalterAdr))
        liData.Add("InternalName: " & InternalName)
        liData.Add("DefaultName: " & DefaultName)
        liData.Add("NetzwerkName: " & NetzwerkName)

        For i As Integer = 0 To CommParameters.Length - 1
            liData.Add("CommParameters(" & i.ToString & "): " & CommParameters(i))
        Next
        Return liData
    End Function

    Public Function isComplete() As Boolean
        Dim result As Boolean = False
        ' Each check is ANDed into result. The string tests run only while result is still True,
        ' so a Nothing value is never compared.
        result = Not IsNothing(FWString)
        If result = True Then
            result = FWString <> ""
        End If
        result = result And Not IsNothing(HWVariante)
        If result = True Then
            result = HWVariante <> ""
        End If
        result = result And IdentNr <> 0
        result = result And Not IsNothing(Baustand)
        If result = True Then
            result = Baustand <> ""
        End If
        result = result And KW > 0
        result = result And Jahr > 0
        result = result And SerialNr <> 0
        result = result And Not IsNothing(Geraetename)
        If result = True Then
            result = Geraetename <> ""
        End If
        ' The constructor's default of &H1000 passes this test.
        result = result And CodierschalterAdr <= &H1000
        ' Only devices with Geraetetyp above 0 need all four CommParameters, indexes 0 to 3, to be
        ' non-empty.
        If Geraetetyp > 0 Then
            For i As Integer = 0 To 3
                result = result And Not IsNothing(CommParameters(i))
                If result = True Then
                    result = CommParameters(i) <> ""
                End If
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Starts with four empty CommParameters so that indexes 0 to 3 exist, code switch address
    ''' &amp;H1000 and Baustand Z.
    ''' </summary>
    Sub New()
        CommParameters = New String(3) {"", "", "", ""}
        CodierschalterAdr = &H1000
        Baustand = "Z"
        Streaming_Device_name = False
    End Sub
End Class
