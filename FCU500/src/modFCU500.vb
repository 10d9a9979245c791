Module modFCU500
    ''' <summary>
    ''' One table is shared by every form and is built once, on first use.
    ''' </summary>
    Public Trans As New TalriZo.clsDLLMLSupport(My.Application.Info.DirectoryPath & "\MultilingualTextsFCU500.csv", My.Resources.MultilingualTexts.ToString)

    ''' <summary>
    ''' The text for key in the current language; the key itself when the table lacks it.
    ''' </summary>
    Public Function msg(ByVal key As String) As String
        Return Trans.Msg(key, key)
    End Function
End Module

Namespace Declarations

    ''' <summary>
    ''' Data exchange (K1) request codes.
    ''' </summary>
    Public Class DataInterface
        Public Const REQ_K1_DATA As Byte = 1
    End Class

    ''' <summary>
    ''' The function code sent as the first byte of a K1 request.
    ''' </summary>
    Public Enum ModbusCommand As Byte
        MOD_READ_HOLDING_REGISTERS = 3
    End Enum

    ''' <summary>
    ''' Values of iDevice.InterfaceTyp as the main program sets them (2 for "Serial").
    ''' </summary>
    Public Enum CommunicationVia
        BCCOMInterface = 2
    End Enum

    ''' <summary>
    ''' K9 stream numbers of the counter lists.
    ''' </summary>
    Public Enum Csv_Records As UInt16
        Mimetor_Stat_Counter = 12
        User_defin_reporting = 13
    End Enum

    ''' <summary>
    ''' Compared with CurrentUserRole: writes, resets, PIN and manual mode need more than ar_Other.
    ''' </summary>
    Public Enum AccesRights
        ar_Other = 1
    End Enum

End Namespace
