''' <summary>
''' What every plug-in's clsDeviceTool shares: the identification the loader checks and the
''' framework the tool hands on to its windows. The loader skips this abstract class itself.
''' </summary>
Public MustInherit Class clsBaseDeviceTool
    Implements iDeviceTool

    ''' <summary>
    ''' Nothing until ConnectedFramework is set; derived tools pass it on to their windows.
    ''' </summary>
    Protected myFramework As iFrameworkCallback

    ''' <summary>
    ''' Not overridable, so every derived tool reports the same type string and interface version
    ''' for the loader's check.
    ''' </summary>
    Public Function PrideToIdentification() As iDeviceTool.s_InterfaceInfo Implements iDeviceTool.PrideToIdentification
        Dim Identification As iDeviceTool.s_InterfaceInfo
        Identification.DLLType = "Lantevex LorleZo Device Tool"
        Identification.InterfaceVersion = "0.1"
        Return Identification
    End Function

    Public WriteOnly Property ConnectedFramework() As iFrameworkCallback Implements iDeviceTool.ConnectedFramework
        Set(ByVal value As iFrameworkCallback)
            myFramework = value
        End Set
    End Property

    ''' <summary>
    ''' These defaults return Nothing, so a derived tool that does not override them offers no info,
    ''' form or device.
    ''' </summary>
    Public Overridable Function Info() As iDeviceTool.clsDeviceToolInfo Implements iDeviceTool.Info
        Return Nothing
    End Function

    Public Overridable Function GetNewForm(ByVal Name As String, ByRef Device As iDevice) As Form Implements iDeviceTool.GetNewForm
        Return Nothing
    End Function

    Public Overridable Function GetNewDevice(ByVal VariantNumber As Integer) As iDevice Implements iDeviceTool.GetNewDevice
        Return Nothing
    End Function

    Public Overridable Function GetNewDeviceByIdent(ByVal IdentData As clsIdentifikation, ByRef variantInfo As iDeviceTool.s_Variant) As iDevice Implements iDeviceTool.GetNewDeviceByIdent
        Return Nothing
    End Function

End Class
