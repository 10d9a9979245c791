Imports TalriZo.Types

''' <summary>
''' The answer of a device to a configuration frame on UDP port 1999 (ClsMonitorEthernet, scan
''' state 2): bytes 0-7 "EKBCSOFT", byte 8 the service (5 = configuration), bytes 9-14 the MAC
''' address the configuration was for, byte 15 the result as an e_ErrorType number (1 = done).
''' Anything else is not a valid service answer.
''' </summary>
Public Class ClsDeviceResult
    Public isValidService As Boolean = False
    Public Service As Byte = 0
    Public ServiceResult As e_ErrorType = e_ErrorType.NORESULT

    Public Sub New(ByVal frame As Byte())
        If IsNothing(frame) OrElse frame.Length < 16 Then Return
        Dim sCommand As String = "EKBCSOFT"
        For i As Integer = 0 To sCommand.Length - 1
            If frame(i) <> Asc(sCommand.Chars(i)) Then Return
        Next
        Service = frame(8)
        If Service <> 5 Then Return
        ServiceResult = CType(frame(15), e_ErrorType)
        isValidService = True
    End Sub
End Class
