' Describes one sensor device tool with a single variant and creates its devices and windows. The
' constructor fills vDeviceToolInfo once, and Info, GetNewDeviceByIdent and GetNewForm all read
' from it later. GetNewDevice builds a device with fixed identification values.
' GetNewDeviceByIdent accepts a reported identification only when its firmware string contains
' "071". GetNewForm wraps a new frmDeviceUVC so that its closing and focus events reach the tool's
' myFramework reference, which must be set before a form is requested.
Imports System.Windows.Forms
Imports TalriZo

Public Class clsDeviceTool
    Inherits clsBaseDeviceTool
    Implements iCallbackDataInterface

    ''' <summary>
    ''' Filled only by the constructor. It holds the tool name, family and the variant array that
    ''' the factory methods hand out.
    ''' </summary>
    Private vDeviceToolInfo As iDeviceTool.clsDeviceToolInfo

    Public Overrides Function Info() As iDeviceTool.clsDeviceToolInfo
        Return vDeviceToolInfo
    End Function
    ''' <summary>
    ''' The WithEvents field subscribes this wrapper's handlers to the form's events, so the form
    ''' holds delegates to the wrapper and keeps it alive even though GetNewForm returns only the
    ''' form.
    ''' </summary>
    Public Class frmDeviceTool
        Public WithEvents frm As New frmDeviceUVC
        Public myFramework As iFrameworkCallback
        ''' <summary>
        ''' Passes on the ID that GetNewForm stored in frm.Id, so the framework can tell which
        ''' window closed. If myFramework was Nothing when the form was created, this throws.
        ''' </summary>
        Private Sub frm_frmClosing(ByVal ID As String) Handles frm.frmClosing
            myFramework.frmClosing(ID)
        End Sub
        Private Sub frm_frmGotFocus(ByVal ID As String) Handles frm.frmGotFocus
            myFramework.frmGotFocus(ID)
        End Sub
    End Class

    ''' <summary>
    ''' Name becomes the form's Id and later comes back as the ID in the forwarded events. The
    ''' caption comes from the tool info, so it reads "UVC". Device is taken ByRef but only stored,
    ''' never reassigned.
    ''' </summary>
    Public Overrides Function GetNewForm(ByVal Name As String, ByRef Device As iDevice) As Form
        Dim tmpForm As New frmDeviceTool
        ' Copies the reference as it is at this moment, so a myFramework assigned after this call
        ' does not reach forms that already exist.
        tmpForm.myFramework = myFramework
        tmpForm.frm.Text = vDeviceToolInfo.Name

        tmpForm.frm.Id = Name
        tmpForm.frm.myDevice = Device
        Return tmpForm.frm
    End Function

    Public Sub New()
        vDeviceToolInfo.Name = "UVC"
        vDeviceToolInfo.Family = "Sensor"

        ' ReDim to upper bound 0 gives exactly one element. Adding a variant means raising this
        ' bound and filling the new element.
        ReDim vDeviceToolInfo.Variants(0)
        vDeviceToolInfo.Variants(0).Name = "UVC"
        vDeviceToolInfo.Variants(0).Description = "UVC "
        vDeviceToolInfo.Variants(0).Picture = My.Resources.UVC

        ' The two supported comm structures below differ from the plugged one set further down, so
        ' both fields must be kept in step when the protocol changes.
        vDeviceToolInfo.Variants(0).SupportedComInterface = Types.e_ComInterfaces.USB_ComServer
        With vDeviceToolInfo.Variants(0)
            .CommStructure = {Types.e_CommStructure.Sick_FOPS_Tel, Types.e_CommStructure.Sick_New_FOPS_Tel}
        End With
        vDeviceToolInfo.Variants(0).key = "NC_Sensor_UVC"
        ' Links the variant back to this tool instance, so a caller holding only the variant can
        ' reach its factory.
        vDeviceToolInfo.Variants(0).DeviceTool = Me
        vDeviceToolInfo.Variants(0).PluggedCommStructure = Types.e_CommStructure.Sick_FOPS_tel_over_RS232_BreakTerminated
        Dim i As Integer
        ' Numbers each variant by its array index. With the single element this sets
        ' Variants(0).VariantNumber = 0.
        For i = 0 To vDeviceToolInfo.Variants.Length - 1
            vDeviceToolInfo.Variants(i).VariantNumber = i
        Next
    End Sub
    ''' <summary>
    ''' VariantNumber is ignored, so every call returns a new clsDeviceUVC with the same
    ''' identification. Its FWString "KS01AA071A" contains "071", so GetNewDeviceByIdent would
    ''' accept this identity as well.
    ''' </summary>
    Public Overrides Function GetNewDevice(ByVal VariantNumber As Integer) As TalriZo.iDevice
        Dim tmpDevice As New clsDeviceUVC
        tmpDevice.Identification.FWString = "KS01AA071A"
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
    ''' The iCallbackDataInterface members from here on have empty bodies, so results passed to this
    ''' class through them are not acted on.
    ''' </summary>
    Public Sub ConfirmModeResult(ByVal Result As Types.e_ErrorType, ByVal Data As Byte) Implements iCallbackDataInterface.ConfirmModeResult

    End Sub

    Public Sub DataExchangeResult(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte) Implements iCallbackDataInterface.DataExchangeResult

    End Sub

    Public Sub DirectReadResult(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte) Implements iCallbackDataInterface.DirectReadResult

    End Sub

    Public Sub DirectRead_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Data() As Types.clsDirectDataContent) Implements iCallbackDataInterface.DirectRead_ID_Result

    End Sub

    Public Sub DirectWriteResult(ByVal Result As Types.e_ErrorType) Implements iCallbackDataInterface.DirectWriteResult

    End Sub

    Public Sub DirectWrite_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Data() As Types.clsDirectDataContent) Implements iCallbackDataInterface.DirectWrite_ID_Result

    End Sub

    Public Sub GetModeResult(ByVal Result As Types.e_ErrorType, ByVal Progmode As Boolean, ByVal AccessLevel As Byte, ByVal Testmode As Byte, ByVal Timeout As Byte) Implements iCallbackDataInterface.GetModeResult

    End Sub

    Public Sub ReadInfoNumbersResult(ByVal Result As Types.e_ErrorType, ByRef Contents() As Types.clsInfoNumberContent) Implements iCallbackDataInterface.ReadInfoNumbersResult

    End Sub

    Public Sub ReadInfoNumbers_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Contents() As Types.clsInfoNumberContent) Implements iCallbackDataInterface.ReadInfoNumbers_ID_Result

    End Sub

    Public Sub RequestModeResult(ByVal Result As Types.e_ErrorType, ByVal ShortAck As Boolean, ByVal RandomValue As UInt16) Implements iCallbackDataInterface.RequestModeResult

    End Sub

    Public Sub ServiceRequestResult(ByVal Result As Types.e_ErrorType, ByVal Data1 As Byte, ByVal Data2 As Byte) Implements iCallbackDataInterface.ServiceRequestResult

    End Sub

    Public Sub ServiceRequestResponseResult(ByVal Result As Types.e_ErrorType, ByVal TelType As Byte, ByVal Cmd As UInt16, ByVal Para1 As Byte, ByVal Para2 As Byte, ByVal Data1 As Byte, ByVal Data2 As Byte, ByVal Data3 As Byte) Implements iCallbackDataInterface.ServiceRequestResponseResult

    End Sub

    Public Sub ReadK9_1_ResponseResult(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal offset As UInt16, ByVal Data() As Byte) Implements iCallbackDataInterface.ReadK9_1_ResponseResult

    End Sub

    Public Sub SetProgrammingModeResult(ByVal Result As Types.e_ErrorType, ByVal Data As Byte) Implements iCallbackDataInterface.SetProgrammingModeResult

    End Sub

    Public Sub WriteInfoNumbersResult(ByVal Result As Types.e_ErrorType, ByRef Contents() As Types.clsInfoNumberContent) Implements iCallbackDataInterface.WriteInfoNumbersResult

    End Sub

    Public Sub WriteInfoNumbers_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Contents() As Types.clsInfoNumberContent) Implements iCallbackDataInterface.WriteInfoNumbers_ID_Result

    End Sub
    Public Sub RX(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte) Implements iCallbackDataInterface.RX

    End Sub

    Public Sub IdentResult(ByVal Result As Types.e_ErrorType, ByVal IdentData As TalriZo.clsIdentifikation) Implements iCallbackDataInterface.IdentResult

    End Sub

    Public Sub GetIdleServiceResult(ByVal Result As Types.e_ErrorType, ByVal Progmode As Boolean, ByVal AccessLevel As Byte, ByVal Testmode As Byte, ByVal Timeout As Byte) Implements iCallbackDataInterface.GetIdleServiceResult

    End Sub

    ''' <summary>
    ''' A device is created first and then dropped when the check fails. Rejection returns Nothing
    ''' and leaves variantInfo unchanged, so callers must test the result before using variantInfo.
    ''' </summary>
    Public Overrides Function GetNewDeviceByIdent(ByVal IdentData As TalriZo.clsIdentifikation, ByRef variantInfo As TalriZo.iDeviceTool.s_Variant) As TalriZo.iDevice
        Dim tmpDevice As New clsDeviceUVC
        ' Checks for Nothing first, because calling Contains on a missing firmware string would
        ' raise a NullReferenceException.
        If Not IsNothing(IdentData.FWString) Then
            ' This is a case-sensitive substring test anywhere in the string. For example,
            ' "KS01AA071A" matches, while a string without "071" falls through to the Else branch.
            If IdentData.FWString.Contains("071") Then
                ' Variants(0) is the only variant, so every accepted identity maps to it. The
                ' reported IdentData then replaces the new device's default identification.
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

    Public Sub ReadK9_1_FSOE_Result(ByVal Result As TalriZo.Types.e_ErrorType, ByVal ID As UShort, ByVal offset As UShort, ByVal Data() As Byte) Implements TalriZo.iCallbackDataInterface.ReadK9_1_FSOE_Result

    End Sub

    Public Sub ReadK9_0_FSOE_Result(ByVal Result As TalriZo.Types.e_ErrorType, ByVal ID As UShort, ByVal Len As UShort, ByVal nn As Byte, ByVal access As Byte) Implements TalriZo.iCallbackDataInterface.ReadK9_0_FSOE_Result

    End Sub

    Public Sub ReadK10_0_FSOE_Result(ByVal Result As TalriZo.Types.e_ErrorType, ByVal ID As UShort, ByVal Len As UShort, ByVal nn As Byte, ByVal access As Byte) Implements TalriZo.iCallbackDataInterface.ReadK10_0_FSOE_Result

    End Sub

    Public Sub WriteK10_1_FSOE_Result(ByVal Result As TalriZo.Types.e_ErrorType, ByVal ID As UShort, ByVal offset As UShort, ByVal Anz As Byte) Implements TalriZo.iCallbackDataInterface.WriteK10_1_FSOE_Result

    End Sub
End Class
