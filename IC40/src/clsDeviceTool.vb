' Describes a single-variant sensor device tool to the framework and creates its devices and
' forms. The constructor fills the tool description once, and Info returns it. GetNewDevice builds
' a device with fixed default identification, while GetNewDeviceByIdent builds one only for a
' matching firmware string. GetNewForm wraps each device form in a relay object that passes the
' form's closing and focus events to the myFramework callback.
Imports System.Windows.Forms
Imports TalriZo

Public Class clsDeviceTool
    Inherits clsBaseDeviceTool

    ''' <summary>
    ''' Filled by the constructor and returned as is by Info; GetNewDeviceByIdent hands out its
    ''' variant 0.
    ''' </summary>
    Private vDeviceToolInfo As iDeviceTool.clsDeviceToolInfo

    Public Overrides Function Info() As iDeviceTool.clsDeviceToolInfo
        Return vDeviceToolInfo
    End Function
    ''' <summary>
    ''' Relays the form's events with the form's ID, so myFramework must be set before either event
    ''' is raised.
    ''' </summary>
    Public Class frmDeviceTool
        Public WithEvents frm As New frmDeviceIC40
        Public myFramework As iFrameworkCallback
        Private Sub frm_frmClosing(ByVal ID As String) Handles frm.frmClosing
            myFramework.frmClosing(ID)
        End Sub
        Private Sub frm_frmGotFocus(ByVal ID As String) Handles frm.frmGotFocus
            myFramework.frmGotFocus(ID)
        End Sub
    End Class

    Public Overrides Function GetNewForm(ByVal Name As String, ByRef Device As iDevice) As Form
        Dim tmpForm As New frmDeviceTool
        tmpForm.myFramework = myFramework
        tmpForm.frm.Text = vDeviceToolInfo.Name

        ' The ID passed on when the form closes or gains focus is this Name.
        tmpForm.frm.Id = Name
        tmpForm.frm.myDevice = Device
        ' Only the inner form is returned; its event subscriptions keep the relay object
        ' reachable.
        Return tmpForm.frm
    End Function

    Public Sub New()
        vDeviceToolInfo.Name = "IC40"
        vDeviceToolInfo.Family = "Sensor"

        ' Exactly one variant, at index 0.
        ReDim vDeviceToolInfo.Variants(0)
        vDeviceToolInfo.Variants(0).Name = "IC40"
        vDeviceToolInfo.Variants(0).Description = "IC40 "
        vDeviceToolInfo.Variants(0).Picture = My.Resources.IC40

        vDeviceToolInfo.Variants(0).SupportedComInterface = Types.e_ComInterfaces.USB_ComServer
        With vDeviceToolInfo.Variants(0)
            .CommStructure = {Types.e_CommStructure.Sick_FOPS_Tel, Types.e_CommStructure.Sick_New_FOPS_Tel}
        End With
        vDeviceToolInfo.Variants(0).key = "NC_Sensor_IC40"
        vDeviceToolInfo.Variants(0).DeviceTool = Me
        vDeviceToolInfo.Variants(0).PluggedCommStructure = Types.e_CommStructure.Sick_FOPS_tel_over_RS232_BreakTerminated
        Dim i As Integer
        ' Gives each variant its array index as VariantNumber, so the single variant gets 0.
        For i = 0 To vDeviceToolInfo.Variants.Length - 1
            vDeviceToolInfo.Variants(i).VariantNumber = i
        Next
    End Sub
    ''' <summary>
    ''' VariantNumber is ignored, and each call returns a new device with the same default
    ''' identification.
    ''' </summary>
    Public Overrides Function GetNewDevice(ByVal VariantNumber As Integer) As TalriZo.iDevice
        Dim tmpDevice As New clsDeviceIC40
        ' This default contains "040", so a device made here would also be recognised by
        ' GetNewDeviceByIdent.
        tmpDevice.Identification.FWString = "KS11AA0400"
        tmpDevice.Identification.Baustand = "A"c
        tmpDevice.Identification.IdentNr = 0
        tmpDevice.Identification.KW = 1
        tmpDevice.Identification.Jahr = 12
        tmpDevice.Identification.SerialNr = 1
        tmpDevice.Identification.HWVariante = "000"
        tmpDevice.Identification.Geraetetyp = 0
        tmpDevice.Identification.InternalName = ""
        tmpDevice.Identification.DefaultName = ""
        tmpDevice.Identification.NetzwerkName = ""
        Return tmpDevice
    End Function

    ''' <summary>
    ''' Recognises a connected device by its firmware string alone. A missing string or one without
    ''' "040" returns Nothing, and variantInfo is then left as the caller passed it. On a match the
    ''' only variant is reported and the device takes the supplied identification.
    ''' </summary>
    Public Overrides Function GetNewDeviceByIdent(ByVal IdentData As TalriZo.clsIdentifikation, ByRef variantInfo As TalriZo.iDeviceTool.s_Variant) As TalriZo.iDevice
        Dim tmpDevice As New clsDeviceIC40
        ' The Nothing test must come first, because calling Contains on Nothing would throw.
        If Not IsNothing(IdentData.FWString) Then
            ' Matches anywhere in the string; in "KS11AA0400", "040" starts at index 6.
            If IdentData.FWString.Contains("040") Then
                variantInfo = vDeviceToolInfo.Variants(0)
                tmpDevice.Identification = IdentData
            Else
                tmpDevice = Nothing
            End If
        Else
            tmpDevice = Nothing
        End If

        Return tmpDevice
    End Function

End Class
