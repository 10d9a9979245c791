''' <summary>
''' Holds one device's keys, tool and instance references, communication settings, and online and
''' blinking flags, and supplies a default name string for a given interface.
''' </summary>
Public Class clsDevice
    Public Key As String = ""
    Public ParentKey As String = ""
    Public DeviceTool As TalriZo.iDeviceTool
    Public VariantNumber As Integer
    Public Instance As TalriZo.iDevice
    Public Position As TalriZo.Types.e_CommStructure
    Public Name As String = ""
    Public ComParam As String = ""
    Public DataInterface As clsDataInterfaceChipCom
    Public isOnline As Boolean = False
    Public isBlinking As Boolean = False


    Public Function GetDefaultName(Communication As TalriZo.Types.e_ComInterfaces) As String
        If Communication = TalriZo.Types.e_ComInterfaces.RS232 Then
            Return ""
        ElseIf Communication = TalriZo.Types.e_ComInterfaces.RS485 Then
            Return "0.0.0.0"
        ElseIf Communication = TalriZo.Types.e_ComInterfaces.Ethernet Then
            Return "0.0.0.0"
        End If
        Return ""

    End Function

End Class
