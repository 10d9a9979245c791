' Describes a burner-control device family to the host framework and builds its devices and editor
' windows. The constructor fills one descriptor with six variants, three for FCU500 and three for
' FCU505 hardware, and Info hands that descriptor to the framework. The framework gets device
' objects either from a variant number (GetNewDevice) or from identification data read off a
' device (GetNewDeviceByIdent), which maps back to a variant. GetNewForm builds the editor window
' and wraps it so that the window's events are relayed to the framework callback. myFramework must
' be set on this tool before GetNewForm is called, because the wrapper copies it and every relayed
' event goes through it.
Imports TalriZo

Public Class clsDeviceTool
    Inherits clsBaseDeviceTool
    Implements iCallbackDataInterface

    Private vDeviceToolInfo As iDeviceTool.clsDeviceToolInfo
    ''' <summary>
    ''' Returns the descriptor filled in by the constructor, including the variant list whose
    ''' indexes the two device factories rely on.
    ''' </summary>
    Public Overrides Function Info() As iDeviceTool.clsDeviceToolInfo
        Return vDeviceToolInfo
    End Function

    ''' <summary>
    ''' Name becomes the window's Id, while the caption always shows the family name from the
    ''' descriptor. Device is only read here and is handed on to the window.
    ''' </summary>
    Public Overrides Function GetNewForm(ByVal Name As String, ByRef Device As TalriZo.iDevice) As System.Windows.Forms.Form
        Dim exampleFrm = New frmDeviceTool
        ' The wrapper's handlers call through this reference, so if the framework reference is
        ' still Nothing the first window event raises a NullReferenceException.
        exampleFrm.myFramework = Me.myFramework

        exampleFrm.frm.Text = vDeviceToolInfo.Name
        exampleFrm.frm.Id = Name
        exampleFrm.frm.myDevice = Device
        Return exampleFrm.frm
    End Function

    ''' <summary>
    ''' Holds the window in a WithEvents field so the Handles clauses below can bind its events,
    ''' each of which is relayed to the framework callback.
    ''' </summary>
    Class frmDeviceTool
        Public myFramework As TalriZo.iFrameworkCallback = Nothing
        Public WithEvents frm As New frmDeviceFCU500

        ''' <summary>
        ''' Closing and focus events pass the window Id on to the framework, and that Id is the Name
        ''' given to GetNewForm.
        ''' </summary>
        Private Sub frm_frmClosing(ByVal ID As String) Handles frm.frmClosing
            myFramework.frmClosing(ID)
        End Sub

        Private Sub frm_frmGotFocus(ByVal ID As String) Handles frm.frmGotFocus
            myFramework.frmGotFocus(ID)
        End Sub

        ''' <summary>
        ''' Saving a protocol and changing hardware parameters both pass their four integers through
        ''' unchanged to the same framework call.
        ''' </summary>
        Private Sub frm_frmSaveProtocol(ByVal hndle As Integer, ByVal wMessage As Integer, ByVal wPara As Integer, ByVal lPara As Integer) Handles frm.frmSaveProtocol
            myFramework.SendMessage2Framework(hndle, wMessage, wPara, lPara)
        End Sub

        Private Sub frm_frmHWParasChanged(ByVal hndle As Integer, ByVal wMessage As Integer, ByVal wPara As Integer, ByVal lPara As Integer) Handles frm.frmHWParasChanged
            myFramework.SendMessage2Framework(hndle, wMessage, wPara, lPara)
        End Sub
    End Class

    Public Sub New()


        vDeviceToolInfo.Name = "FCU500"
        vDeviceToolInfo.Family = "System500"
        ' The upper bound 5 gives six variants, at indexes 0 to 5. A new variant needs a higher
        ' bound here, and the numbering loop at the end picks it up on its own.
        ReDim vDeviceToolInfo.Variants(5)
        vDeviceToolInfo.Variants(0).Name = "FCU500"
        vDeviceToolInfo.Variants(0).Description = "FCU500"
        vDeviceToolInfo.Variants(0).Picture = My.Resources.FCU500
        ' Each variant records which PC-side interface it supports and which communication
        ' structures it can use. Only variants 1 and 2 list two structures.
        vDeviceToolInfo.Variants(0).SupportedComInterface = TalriZo.Types.e_ComInterfaces.PC_RS232
        vDeviceToolInfo.Variants(0).CommStructure = New TalriZo.Types.e_CommStructure() {TalriZo.Types.e_CommStructure.CustomAsyncDriver}
        vDeviceToolInfo.Variants(0).key = "NC_System500_FCU500"
        ' Points every variant back to this tool, so a variant chosen by the framework leads back
        ' to the factory methods below.
        vDeviceToolInfo.Variants(0).DeviceTool = Me

        ' Every variant gets the same plugged communication structure, whatever its own
        ' CommStructure list holds.
        vDeviceToolInfo.Variants(0).PluggedCommStructure = TalriZo.Types.e_CommStructure.CustomAsyncDriverViaEth

        ' Variants 0 to 2 are FCU500 and 3 to 5 are FCU505, both in the order plain, PROFINET,
        ' EtherNet/IP. GetNewDeviceByIdent depends on this layout when it adds 3 for FCU505
        ' hardware.
        vDeviceToolInfo.Variants(1).Name = "FCU500-PN"
        vDeviceToolInfo.Variants(1).Description = "FCU500 mit PROFINET Kommunikationsmodul"
        vDeviceToolInfo.Variants(1).Picture = My.Resources.FCU500
        vDeviceToolInfo.Variants(1).SupportedComInterface = TalriZo.Types.e_ComInterfaces.PC_Ethernet_PN
        vDeviceToolInfo.Variants(1).CommStructure = New TalriZo.Types.e_CommStructure() {TalriZo.Types.e_CommStructure.CustomAsyncDriver, TalriZo.Types.e_CommStructure.CustomAsyncDriverViaEth}
        vDeviceToolInfo.Variants(1).key = "PN_System500_FCU500PN"
        vDeviceToolInfo.Variants(1).DeviceTool = Me
        vDeviceToolInfo.Variants(1).PluggedCommStructure = TalriZo.Types.e_CommStructure.CustomAsyncDriverViaEth

        vDeviceToolInfo.Variants(2).Name = "FCU500-EIP"
        vDeviceToolInfo.Variants(2).Description = "FCU500 mit EtherNet/IP Kommunikationsmodul"
        vDeviceToolInfo.Variants(2).Picture = My.Resources.FCU500
        vDeviceToolInfo.Variants(2).SupportedComInterface = TalriZo.Types.e_ComInterfaces.PC_Ethernet_EIP
        vDeviceToolInfo.Variants(2).CommStructure = New TalriZo.Types.e_CommStructure() {TalriZo.Types.e_CommStructure.CustomAsyncDriver, TalriZo.Types.e_CommStructure.CustomAsyncDriverViaEth}
        vDeviceToolInfo.Variants(2).key = "EP_System500_BCU500EP"
        vDeviceToolInfo.Variants(2).DeviceTool = Me
        vDeviceToolInfo.Variants(2).PluggedCommStructure = TalriZo.Types.e_CommStructure.CustomAsyncDriverViaEth

        vDeviceToolInfo.Variants(3).Name = "FCU505"
        vDeviceToolInfo.Variants(3).Description = "FCU505"
        vDeviceToolInfo.Variants(3).Picture = My.Resources.FCU500
        vDeviceToolInfo.Variants(3).SupportedComInterface = TalriZo.Types.e_ComInterfaces.PC_RS232
        vDeviceToolInfo.Variants(3).CommStructure = New TalriZo.Types.e_CommStructure() {TalriZo.Types.e_CommStructure.CustomAsyncDriverViaEth}
        vDeviceToolInfo.Variants(3).key = "NC_System500_FCU505"
        vDeviceToolInfo.Variants(3).DeviceTool = Me

        vDeviceToolInfo.Variants(3).PluggedCommStructure = TalriZo.Types.e_CommStructure.CustomAsyncDriverViaEth

        vDeviceToolInfo.Variants(4).Name = "FCU505-PN"
        vDeviceToolInfo.Variants(4).Description = "FCU505 mit PROFINET Kommunikationsmodul"
        vDeviceToolInfo.Variants(4).Picture = My.Resources.FCU500
        vDeviceToolInfo.Variants(4).SupportedComInterface = TalriZo.Types.e_ComInterfaces.PC_Ethernet_PN
        vDeviceToolInfo.Variants(4).CommStructure = New TalriZo.Types.e_CommStructure() {TalriZo.Types.e_CommStructure.CustomAsyncDriverViaEth}
        vDeviceToolInfo.Variants(4).key = "PN_System500_FCU505PN"
        vDeviceToolInfo.Variants(4).DeviceTool = Me
        vDeviceToolInfo.Variants(4).PluggedCommStructure = TalriZo.Types.e_CommStructure.CustomAsyncDriverViaEth


        vDeviceToolInfo.Variants(5).Name = "FCU505-EIP"
        vDeviceToolInfo.Variants(5).Description = "FCU505 mit EtherNet/IP Kommunikationsmodul"
        vDeviceToolInfo.Variants(5).Picture = My.Resources.FCU500
        vDeviceToolInfo.Variants(5).SupportedComInterface = TalriZo.Types.e_ComInterfaces.PC_Ethernet_EIP
        vDeviceToolInfo.Variants(5).CommStructure = New TalriZo.Types.e_CommStructure() {TalriZo.Types.e_CommStructure.CustomAsyncDriverViaEth}
        vDeviceToolInfo.Variants(5).key = "EP_System500_BCU505EP"
        vDeviceToolInfo.Variants(5).DeviceTool = Me
        vDeviceToolInfo.Variants(5).PluggedCommStructure = TalriZo.Types.e_CommStructure.CustomAsyncDriverViaEth

        ' Makes each VariantNumber equal its array index, which the Select in GetNewDevice and the
        ' direct indexing in GetNewDeviceByIdent both assume.
        For i = 0 To vDeviceToolInfo.Variants.Length - 1
            vDeviceToolInfo.Variants(i).VariantNumber = i
        Next
    End Sub

    ''' <summary>
    ''' Creates a device object with a fixed identification shared by all variants, then sets the
    ''' fields that depend on the variant.
    ''' </summary>
    Public Overrides Function GetNewDevice(ByVal VariantNumber As Integer) As iDevice
        Dim myDevice As New clsDeviceFCU500
        ' Firmware string, build state, week, year and serial number are the same constants for
        ' every variant. None of them is read back from hardware here.
        myDevice.Identification.FWString = "KS03AA500A"
        myDevice.Identification.Baustand = "A"c
        myDevice.Identification.IdentNr = 0
        myDevice.Identification.KW = 1
        myDevice.Identification.Jahr = 12
        myDevice.Identification.SerialNr = 1
        ' Variants 1 and 4 get Geraetetyp 1 and clear Geraetename; the others get Geraetetyp 0 and
        ' clear NetzwerkName. HWVariante is "500" for 0 to 2 and "505" for 3 to 5. A number
        ' outside 0 to 5 matches no case, so those fields keep whatever the new device object
        ' starts with.
        Select Case VariantNumber
            Case 1
                myDevice.Identification.HWVariante = "500"
                myDevice.Identification.Geraetetyp = 1
                myDevice.Identification.Geraetename = ""
                myDevice.Identification.InternalName = ""
                myDevice.Identification.DefaultName = "FCU500"
            Case 0, 2
                myDevice.Identification.HWVariante = "500"
                myDevice.Identification.Geraetetyp = 0
                myDevice.Identification.InternalName = ""
                myDevice.Identification.DefaultName = "FCU500"
                myDevice.Identification.NetzwerkName = ""
            Case 4
                myDevice.Identification.HWVariante = "505"
                myDevice.Identification.Geraetetyp = 1
                myDevice.Identification.Geraetename = ""
                myDevice.Identification.InternalName = ""
                myDevice.Identification.DefaultName = "FCU505"
            Case 3, 5
                myDevice.Identification.HWVariante = "505"
                myDevice.Identification.Geraetetyp = 0
                myDevice.Identification.InternalName = ""
                myDevice.Identification.DefaultName = "FCU505"
                myDevice.Identification.NetzwerkName = ""
        End Select
        Return myDevice
    End Function

    ''' <summary>
    ''' The result callbacks of this interface all have empty bodies, so a result reported to this
    ''' tool object has no effect here.
    ''' </summary>
    Public Sub ConfirmModeResult(ByVal Result As Types.e_ErrorType, ByVal Data As Byte) Implements TalriZo.iCallbackDataInterface.ConfirmModeResult

    End Sub

    Public Sub DataExchangeResult(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte) Implements TalriZo.iCallbackDataInterface.DataExchangeResult

    End Sub

    Public Sub DirectReadResult(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte) Implements TalriZo.iCallbackDataInterface.DirectReadResult

    End Sub

    Public Sub DirectRead_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Data() As Types.clsDirectDataContent) Implements TalriZo.iCallbackDataInterface.DirectRead_ID_Result

    End Sub

    Public Sub DirectWriteResult(ByVal Result As Types.e_ErrorType) Implements TalriZo.iCallbackDataInterface.DirectWriteResult

    End Sub

    Public Sub DirectWrite_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Data() As Types.clsDirectDataContent) Implements TalriZo.iCallbackDataInterface.DirectWrite_ID_Result

    End Sub

    Public Sub GetModeResult(ByVal Result As Types.e_ErrorType, ByVal Progmode As Boolean, ByVal AccessLevel As Byte, ByVal Testmode As Byte, ByVal Timeout As Byte) Implements TalriZo.iCallbackDataInterface.GetModeResult

    End Sub

    Public Sub ReadInfoNumbersResult(ByVal Result As Types.e_ErrorType, ByRef Contents() As Types.clsInfoNumberContent) Implements TalriZo.iCallbackDataInterface.ReadInfoNumbersResult

    End Sub

    Public Sub ReadInfoNumbers_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Contents() As Types.clsInfoNumberContent) Implements TalriZo.iCallbackDataInterface.ReadInfoNumbers_ID_Result

    End Sub

    Public Sub RequestModeResult(ByVal Result As Types.e_ErrorType, ByVal ShortAck As Boolean, ByVal RandomValue As UInt16) Implements TalriZo.iCallbackDataInterface.RequestModeResult

    End Sub

    Public Sub ServiceRequestResult(ByVal Result As Types.e_ErrorType, ByVal Data1 As Byte, ByVal Data2 As Byte) Implements TalriZo.iCallbackDataInterface.ServiceRequestResult

    End Sub

    Public Sub ServiceRequestResponseResult(ByVal Result As Types.e_ErrorType, ByVal TelType As Byte, ByVal Cmd As UInt16, ByVal Para1 As Byte, ByVal Para2 As Byte, ByVal Data1 As Byte, ByVal Data2 As Byte, ByVal Data3 As Byte) Implements TalriZo.iCallbackDataInterface.ServiceRequestResponseResult

    End Sub

    Public Sub ReadK9_1_ResponseResult(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal offset As UInt16, ByVal Data() As Byte) Implements TalriZo.iCallbackDataInterface.ReadK9_1_ResponseResult

    End Sub

    Public Sub SetProgrammingModeResult(ByVal Result As Types.e_ErrorType, ByVal Data As Byte) Implements TalriZo.iCallbackDataInterface.SetProgrammingModeResult

    End Sub

    Public Sub WriteInfoNumbersResult(ByVal Result As Types.e_ErrorType, ByRef Contents() As Types.clsInfoNumberContent) Implements TalriZo.iCallbackDataInterface.WriteInfoNumbersResult

    End Sub

    Public Sub WriteInfoNumbers_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Contents() As Types.clsInfoNumberContent) Implements TalriZo.iCallbackDataInterface.WriteInfoNumbers_ID_Result

    End Sub

    Public Sub RX(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte) Implements TalriZo.iCallbackDataInterface.RX

    End Sub

    Public Sub IdentResult(ByVal Result As Types.e_ErrorType, ByVal IdentData As TalriZo.clsIdentifikation) Implements TalriZo.iCallbackDataInterface.IdentResult

    End Sub

    Public Sub GetIdleServiceResult(ByVal Result As Types.e_ErrorType, ByVal Progmode As Boolean, ByVal AccessLevel As Byte, ByVal Testmode As Byte, ByVal Timeout As Byte) Implements TalriZo.iCallbackDataInterface.GetIdleServiceResult

    End Sub

    ''' <summary>
    ''' Builds a device from identification data and picks the matching variant through variantInfo.
    ''' It returns Nothing when the firmware string is missing or does not contain "500".
    ''' </summary>
    Public Overrides Function GetNewDeviceByIdent(ByVal IdentData As TalriZo.clsIdentifikation, ByRef variantInfo As iDeviceTool.s_Variant) As TalriZo.iDevice
        Dim myDevice As New clsDeviceFCU500

        ' When FWString is Nothing or lacks "500", the result is Nothing and variantInfo is left
        ' as the caller passed it.
        If Not IsNothing(IdentData.FWString) Then
            If IdentData.FWString.Contains("500") Then
                If IdentData.HWVariante.Contains("500") Then
                    ' Geraetetyp is used directly as the index. HWVariante "500" with Geraetetyp 1
                    ' selects Variants(1), FCU500-PN, and HWVariante "505" with Geraetetyp 1
                    ' selects Variants(3 + 1), FCU505-PN. A Geraetetyp above 2 with "505", or
                    ' above 5 with "500", is outside the array and raises an
                    ' IndexOutOfRangeException.
                    variantInfo = vDeviceToolInfo.Variants(IdentData.Geraetetyp)
                End If
                ' The two checks are independent. If HWVariante contains neither substring,
                ' variantInfo stays unchanged, yet the device is still returned with this
                ' identification.
                If IdentData.HWVariante.Contains("505") Then
                    variantInfo = vDeviceToolInfo.Variants(3 + IdentData.Geraetetyp)
                End If
                ' The device gets the identification object passed in, not the defaults that
                ' GetNewDevice would set.
                myDevice.Identification = IdentData
            Else
                myDevice = Nothing
            End If

        Else
            myDevice = Nothing
        End If

        Return myDevice
    End Function

    Public Sub ReadK9_1_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal offset As UInt16, ByVal Data() As Byte) Implements TalriZo.iCallbackDataInterface.ReadK9_1_FSOE_Result

    End Sub

    Public Sub ReadK9_0_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal Len As UInt16, ByVal nn As Byte, ByVal access As Byte) Implements TalriZo.iCallbackDataInterface.ReadK9_0_FSOE_Result

    End Sub

    Public Sub ReadK10_0_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal Len As UInt16, ByVal nn As Byte, ByVal access As Byte) Implements TalriZo.iCallbackDataInterface.ReadK10_0_FSOE_Result

    End Sub

    Public Sub WriteK10_1_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal offset As UInt16, ByVal Anz As Byte) Implements TalriZo.iCallbackDataInterface.WriteK10_1_FSOE_Result

    End Sub
End Class
