' Describes a PLC placeholder device tool with four variants, builds devices and editor forms for
' them, and forwards form events to the framework. The constructor fills the variant table once.
' GetNewDevice reads that table by variant number. GetNewForm pairs each frmDevicePLC with a small
' frmDeviceTool wrapper. The wrapper relays the form's closing and focus events, with its Id, to
' myFramework.
Imports TalriZo
Imports TalriZo.Types

Public Class clsDeviceTool
    Inherits clsBaseDeviceTool

    ''' <summary>
    ''' Filled only by the constructor; Info returns this same instance each time.
    ''' </summary>
    Private vDeviceToolInfo As clsDeviceToolInfo

    Public Overrides Function Info() As clsDeviceToolInfo
        Return vDeviceToolInfo
    End Function

    ''' <summary>
    ''' Device must really be a clsDevicePLC, because CType throws an InvalidCastException for any
    ''' other type.
    ''' </summary>
    Public Overrides Function GetNewForm(ByVal Name As String, ByRef Device As iDevice) As System.Windows.Forms.Form
        Dim NewfrmDeviceTool As New frmDeviceTool
        ' Must be set before the form can raise events, since both handlers call straight into
        ' myFramework.
        NewfrmDeviceTool.myFramework = Me.myFramework

        With NewfrmDeviceTool.frm
            .Text = vDeviceToolInfo.Name
            ' Setting Id also overwrites the caption set on the line above, so the window finally
            ' shows Name, not "PLC".
            .Id = Name
            .myDevice = CType(Device, clsDevicePLC)

        End With

        Return NewfrmDeviceTool.frm
    End Function

    ''' <summary>
    ''' Holds the form WithEvents so its events can be handled here and passed on to the framework.
    ''' </summary>
    Public Class frmDeviceTool
        Public myFramework As iFrameworkCallback
        Public WithEvents frm As frmDevicePLC

        Sub New()
            Me.frm = New frmDevicePLC
        End Sub

        Private Sub frm_frmClosing(ByVal ID As String) Handles frm.frmClosing
            Me.myFramework.frmClosing(ID)
        End Sub
        Private Sub frm_frmGotFocus(ByVal ID As String) Handles frm.frmGotFocus
            Me.myFramework.frmGotFocus(ID)
        End Sub

    End Class


    Public Sub New()
        vDeviceToolInfo.Name = "PLC"
        vDeviceToolInfo.Family = "PLC"

        ' The upper bound is 3, so this gives four variants, indices 0 through 3.
        ReDim vDeviceToolInfo.Variants(3)

        vDeviceToolInfo.Variants(0).Name = "PROFINET Controller"
        vDeviceToolInfo.Variants(0).Description = "Platzhalter für PROFINET Steuerung"
        vDeviceToolInfo.Variants(0).Picture = My.Resources.PLC
        vDeviceToolInfo.Variants(0).SupportedComInterface = e_ComInterfaces.PROFINET
        vDeviceToolInfo.Variants(0).CommStructure = New e_CommStructure() {e_CommStructure.PLC_PaaS_GraphIO}
        vDeviceToolInfo.Variants(0).key = "PN_Platzhalter_PROFINETController"
        vDeviceToolInfo.Variants(0).DeviceTool = Me
        vDeviceToolInfo.Variants(0).PluggedCommStructure = e_CommStructure.PLC_PaaS_GraphIO

        vDeviceToolInfo.Variants(1).Name = "EtherNet/IP Scanner"
        vDeviceToolInfo.Variants(1).Description = "Platzhalter für Steuerung mit EtherNet/IP"
        vDeviceToolInfo.Variants(1).Picture = My.Resources.PLC
        vDeviceToolInfo.Variants(1).SupportedComInterface = e_ComInterfaces.EtherNetIP
        vDeviceToolInfo.Variants(1).CommStructure = New e_CommStructure() {e_CommStructure.PLC_PaaS_GraphIO}
        vDeviceToolInfo.Variants(1).key = "EP_Platzhalter_EtherNet/IPScanner"
        vDeviceToolInfo.Variants(1).DeviceTool = Me
        vDeviceToolInfo.Variants(1).PluggedCommStructure = e_CommStructure.PLC_PaaS_GraphIO

        vDeviceToolInfo.Variants(2).Name = "MODBUS-TCP Master"
        vDeviceToolInfo.Variants(2).Description = "Platzhalter für Steuerung mit MODBUS-TCP"
        vDeviceToolInfo.Variants(2).Picture = My.Resources.PLC
        vDeviceToolInfo.Variants(2).SupportedComInterface = e_ComInterfaces.MODBUS_TCP
        vDeviceToolInfo.Variants(2).CommStructure = New e_CommStructure() {e_CommStructure.PLC_PaaS_GraphIO}
        vDeviceToolInfo.Variants(2).key = "MB_Platzhalter_TCPMaster"
        vDeviceToolInfo.Variants(2).DeviceTool = Me
        vDeviceToolInfo.Variants(2).PluggedCommStructure = e_CommStructure.PLC_PaaS_GraphIO

        vDeviceToolInfo.Variants(3).Name = "PLC/SPS"
        vDeviceToolInfo.Variants(3).Description = "Platzhalter für Steuerung"
        vDeviceToolInfo.Variants(3).Picture = My.Resources.PLC
        vDeviceToolInfo.Variants(3).SupportedComInterface = e_ComInterfaces.PLC_PLCSPS
        vDeviceToolInfo.Variants(3).CommStructure = New e_CommStructure() {e_CommStructure.PLC_PaaS_GraphIO}
        ' Built from Family, so the key here comes out as "NC_PLC_PLCSPS".
        vDeviceToolInfo.Variants(3).key = "NC_" & vDeviceToolInfo.Family & "_PLCSPS"
        vDeviceToolInfo.Variants(3).DeviceTool = Me
        vDeviceToolInfo.Variants(3).PluggedCommStructure = e_CommStructure.PLC_PaaS_GraphIO

        ' Each variant's number equals its array index, for example Variants(2) gets 2, which
        ' GetNewDevice later uses to look it up again.
        For i = 0 To vDeviceToolInfo.Variants.Length - 1
            vDeviceToolInfo.Variants(i).VariantNumber = i
        Next
    End Sub

    ''' <summary>
    ''' Every variant number yields the same clsDevicePLC, named after its variant (the topology
    ''' labels the PLC root with the device name).
    ''' </summary>
    Public Overloads Overrides Function GetNewDevice(ByVal VariantNumber As Integer) As iDevice
        ' Any VariantNumber outside 0 to 3 throws an IndexOutOfRangeException on the next line.
        Dim NewDevice As New clsDevicePLC
        NewDevice.Identification.Geraetename = vDeviceToolInfo.Variants(VariantNumber).Name
        Return NewDevice
    End Function

    'Herstellerspezifische Hardwareerkennung:
    Public Overloads Overrides Function GetNewDeviceByIdent(ByVal IdentData As clsIdentifikation, ByRef variantInfo As s_Variant) As iDevice
        ' Never recognises hardware and always returns Nothing.
        Return Nothing
    End Function

End Class
