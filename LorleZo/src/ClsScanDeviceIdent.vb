Imports TalriZo

''' <summary>
''' Represents a device or an IP interface found by the device scanner
''' </summary>
''' <remarks></remarks>
''' 
Public Class ClsScanDeviceIdent
    Public MacAddress As String
    Public IPAddress As String
    Public NetMask As String
    Public Gateway As String
    Public ComType As Types.e_ComInterfaces
    Public DefaultDeviceName As String
    Public isValidIdent As Boolean = False 'found a valid identification response
    Public ProtocolName As String ' can be the same as if the device is connected via Commuli IP gateway
    Public StationAddress As UInt16
    Public SignallingOn As Boolean
    Public CommPermission As Boolean = False 'Device sends Modbus TCP communication permission response

    ''' <summary>
    ''' Creates a new Device Ident Information Object with the given byte array.
    ''' </summary>
    ''' <param name="frame"></param>
    ''' <remarks>
    ''' <list type="bullet">
    ''' <item>Byte 1-8: String EKBCSOFT</item>
    ''' <item>Byte 9: Command</item>
    ''' <item>Byte 10-15: Mac address</item>
    ''' <item>Byte 17-20: IP address</item>
    ''' <item>Byte 21-24: netmask</item>
    ''' <item>Byte 25-28: gateway</item>
    ''' <item>Byte 29: com interface type</item>
    ''' <item>Byte 30-n: default device name as ascii string, end with $FF</item>
    ''' <item>Byte n + 1 - n + 2: station address</item>
    ''' <item>Byte n + 3 - n + ... : protocol name as ascii string, end with $FF</item>
    ''' </list>
    ''' </remarks>
    Public Sub New(ByVal frame As Byte())
        isValidIdent = False
        ' Every early return leaves isValidIdent False, and the fields may be partly filled.
        If (frame.Length < 20) Then Return

        ' Bytes 0-7 must match the ASCII characters of "EKBCSOFT".
        Dim sCommand As String = "EKBCSOFT"
        For i As Integer = 0 To sCommand.Length - 1
            If (frame(i) <> Asc(sCommand.Chars(i))) Then
                Return 'Return nothing on wrong command
            End If
        Next
        ' Only commands 1, 4 and 132 are accepted. Only command 132 sets SignallingOn.
        If (frame(8) <> 1) And (frame(8) <> 4) And (frame(8) <> 132) Then Return
        If (frame(8) = 132) Then SignallingOn = True Else SignallingOn = False

        Dim iOffset As Integer
        MacAddress = ""
        For i As Integer = 0 To 5
            If (i > 0) Then
                MacAddress &= ":"
            End If
            ' Pads each byte to two hex digits, e.g. 10 becomes "0A", giving addresses like
            ' "00:0A:FF:...".
            If frame(i + 9) < 16 Then
                MacAddress &= "0" & Hex(frame(i + 9))
            Else
                MacAddress &= Hex(frame(i + 9))
            End If

        Next
        IPAddress = ""
        Gateway = ""
        NetMask = ""
        For i As Integer = 0 To 3
            If (i > 0) Then IPAddress &= "."
            ' The IP address is taken from bytes 15-18.
            IPAddress &= CStr(frame(i + 15))
        Next
        If frame(8) = 1 Then ' This is a device ip setting
            NetMask = "255.255.255.0"
            iOffset = 19
            For i As Integer = 0 To 3
                If (i > 0) Then Gateway &= "."
                Gateway &= CStr(frame(i + 15))
            Next
            StationAddress = 0
        Else
            ' Other commands need bytes 19-22 (mask), 23-26 (gateway), 27-28 (station) and 29 (com
            ' type).
            If (frame.Length < 30) Then Return
            For i As Integer = 0 To 3
                If (i > 0) Then NetMask &= "."
                NetMask &= CStr(frame(i + 19))
            Next
            For i As Integer = 0 To 3
                If (i > 0) Then Gateway &= "."
                Gateway &= CStr(frame(i + 23))
            Next
            iOffset = 27
            StationAddress = frame(iOffset)
            ' Big-endian: bytes 1 and 2 give 1 * 256 + 2 = 258.
            StationAddress = (StationAddress * 256) + frame(iOffset + 1)
            iOffset += 2
        End If
        ' Any com type value other than 0-2 leaves the ident invalid.
        Select Case frame(iOffset)
            Case 0 'R 232
                ComType = Types.e_ComInterfaces.RS_232
            Case 1 'Rs 422
                ComType = Types.e_ComInterfaces.RS_422
            Case 2 'RS 485
                ComType = Types.e_ComInterfaces.RS_485
            Case Else
                Return
        End Select
        DefaultDeviceName = ""
        iOffset += 1
        ' The name ends at a zero byte or at the end of the frame, whichever comes first.
        While (iOffset < frame.Length AndAlso frame(iOffset) <> 0)
            DefaultDeviceName &= Chr(frame(iOffset))
            iOffset += 1
        End While
        ' Steps over the zero terminator. If the frame ended without one, iOffset is now past the
        ' end and the protocol loops read nothing.
        iOffset += 1

        ' ComType is one of the three cases here, so ProtocolName is always set, possibly to "".
        Select Case ComType
            Case Types.e_ComInterfaces.RS_232
                ProtocolName = ""
                While ((iOffset < frame.Length) AndAlso (frame(iOffset) <> 0))
                    ProtocolName &= Chr(frame(iOffset))
                    iOffset += 1
                End While
                iOffset += 1
            Case Types.e_ComInterfaces.RS_422
                ProtocolName = ""
                While (iOffset < frame.Length AndAlso frame(iOffset) <> 0)
                    ProtocolName &= Chr(frame(iOffset))
                    iOffset += 1
                End While
                iOffset += 1

            Case Types.e_ComInterfaces.RS_485
                ProtocolName = ""
                While (iOffset < frame.Length AndAlso frame(iOffset) <> 0)
                    ProtocolName &= Chr(frame(iOffset))
                    iOffset += 1
                End While
                iOffset += 1
        End Select
        ' Set only when the whole frame has been parsed.
        isValidIdent = True
    End Sub

    ''' <summary>
    ''' Needs at least three entries: IP, mask, gateway. A fourth entry, if present, is the MAC
    ''' address.
    ''' </summary>
    Public Sub New(ByVal CommParameters As String())
        IPAddress = CommParameters(0)
        NetMask = CommParameters(1)
        Gateway = CommParameters(2)
        If CommParameters.Length > 3 Then MacAddress = CommParameters(3)
        isValidIdent = True
    End Sub

    ''' <summary>
    ''' Checks the identification if it equals to the given Device Ident Information Object.
    ''' </summary>
    ''' <param name="id"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' <list type="bullet">
    ''' <item>Checks only mac addressess</item>
    ''' </list>
    ''' </remarks>
    Public Function isEqualTo(ByVal id As ClsScanDeviceIdent) As Boolean
        ' Only the MAC address is compared. Two idents built without a MAC compare equal, since VB
        ' treats Nothing and "" as equal strings.
        If MacAddress = id.MacAddress Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Just makes a copy of it and returns a new instance. 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' <list type="bullet">
    ''' <item>Make copy</item>
    ''' </list>
    ''' </remarks>
    Public Function Clone() As ClsScanDeviceIdent
        ' SignallingOn and CommPermission are not copied and stay False in the clone.
        Dim cl As New ClsScanDeviceIdent
        With cl
            .ComType = ComType
            .DefaultDeviceName = DefaultDeviceName
            .IPAddress = IPAddress
            .MacAddress = MacAddress
            .ProtocolName = ProtocolName
            .StationAddress = StationAddress
            .NetMask = NetMask
            .Gateway = Gateway
            .isValidIdent = isValidIdent
        End With
        Return cl
    End Function

    ''' <summary>
    ''' Prevents creating instance without parameters
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()
    End Sub

    Public Function GetData() As List(Of String)
        Dim sList As New List(Of String)
        sList.Add("MacAddress: " & MacAddress)
        sList.Add("IPAddress: " & IPAddress)
        sList.Add("NetMask: " & NetMask)
        sList.Add("Gateway: " & Gateway)
        sList.Add("ComType: " & ComType.ToString())
        sList.Add("DefaultDeviceName: " & DefaultDeviceName)
        sList.Add("isValidIdent: " & isValidIdent.ToString())
        sList.Add("ProtocolName: " & ProtocolName)
        sList.Add("StationAddress: " & StationAddress.ToString())
        sList.Add("SignallingOn: " & SignallingOn.ToString())
        Return sList
    End Function

End Class
