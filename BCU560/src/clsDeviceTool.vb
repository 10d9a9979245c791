' Describes nine controller variants (three base models, each with an I/O, PROFINET or EtherNet/IP
' interface), creates device objects for them, and opens their editor form. The constructor fills
' vDeviceToolInfo once. Info returns it, and GetNewDeviceByIdent indexes into its Variants array.
' GetNewDevice and GetNewDeviceByIdent both depend on the same variant order: base model at 0, 3
' or 6, plus 1 for PROFINET and 2 for EtherNet/IP. Every iCallbackDataInterface member here has an
' empty body. GetNewForm wraps the editor in the nested frmDeviceTool, which passes the form's
' events on to the framework callback.
Imports TalriZo.Types
Imports TalriZo
Imports System.Windows.Forms


Public Class clsDeviceTool
    Inherits clsBaseDeviceTool

    Implements iCallbackDataInterface

    ''' <summary>
    ''' Written only in the constructor. Its Variants array order is relied on by index in both
    ''' device factories, so reordering entries changes which variant a device maps to.
    ''' </summary>
    Private vDeviceToolInfo As iDeviceTool.clsDeviceToolInfo


    ''' <summary>
    ''' Returns the field built in the constructor as is.
    ''' </summary>
    Public Overrides Function Info() As iDeviceTool.clsDeviceToolInfo

        Return vDeviceToolInfo

    End Function

    ''' <summary>
    ''' Name becomes the form's Id, which the nested wrapper later reports back to the framework on
    ''' close and focus. The title is the tool name, not the variant name. The inner form is
    ''' returned; the wrapper remains referenced through its event handlers on that form.
    ''' </summary>
    Public Overrides Function GetNewForm(ByVal Name As String, ByRef Device As iDevice) As Form

        Dim frm As New frmDeviceTool
        ' Must be set before the form can raise events, because the wrapper's handlers call
        ' myFramework without a Nothing check.
        frm.myFramework = myFramework
        frm.frm.Text = vDeviceToolInfo.Name
        frm.frm.Id = Name
        frm.frm.myDevice = Device
        Return frm.frm

    End Function

    Public Sub New()

        With vDeviceToolInfo

            .Name = "BCU500"
            .Family = "System500"

            ' An upper bound of 8 gives nine elements, 0 to 8, laid out as index = 3 * model +
            ' interface. Model is 0 for 560, 1 for 565 and 2 for 580. Interface is 0 for I/O, 1
            ' for PROFINET and 2 for EtherNet/IP.
            ReDim .Variants(8)

            .Variants(0).Name = "BCU560"
            .Variants(0).Description = "BCU560"

            ' Every variant, including the 565 and 580 ones, uses this same picture resource.
            .Variants(0).Picture = My.Resources.BCU560
            .Variants(0).SupportedComInterface = e_ComInterfaces.Com_IO
            With .Variants(0)
                ' All nine variants get identical CommStructure and PluggedCommStructure values,
                ' so nothing here distinguishes the variants by structure.
                .CommStructure = {e_CommStructure.C0b, e_CommStructure.M0b, e_CommStructure.S0b}
                .PluggedCommStructure = e_CommStructure.P
            End With
            ' The key prefix follows the interface: NC for I/O, PN for PROFINET and EP for
            ' EtherNet/IP.
            .Variants(0).key = "NC_System500_BCU560"
            ' Links the variant back to this tool, so a caller holding only a variant can reach
            ' the tool that creates its devices and forms.
            .Variants(0).DeviceTool = Me

            .Variants(1).Name = "BCU560-PN"
            .Variants(1).Description = "BCU560 mit PROFINET Kommunikationsmodul"
            .Variants(1).Picture = My.Resources.BCU560
            .Variants(1).SupportedComInterface = e_ComInterfaces.Com_PROFI
            With .Variants(1)
                .CommStructure = {e_CommStructure.C0b, e_CommStructure.M0b, e_CommStructure.S0b}
                .key = "PN_System500_BCU560PN"
                .DeviceTool = Me
                .PluggedCommStructure = e_CommStructure.P
            End With

            .Variants(2).Name = "BCU560-EIP"
            .Variants(2).Description = "BCU560 mit EtherNet/IP Kommunikationsmodul"
            .Variants(2).Picture = My.Resources.BCU560
            .Variants(2).SupportedComInterface = e_ComInterfaces.Com_ETHERNETIP
            With .Variants(2)
                .CommStructure = {e_CommStructure.C0b, e_CommStructure.M0b, e_CommStructure.S0b}
                .key = "EP_System500_BCU560EP"
                .DeviceTool = Me
                .PluggedCommStructure = e_CommStructure.P
            End With

            '================================================
            '======= BCU565 =================================
            '================================================

            .Variants(3).Name = "BCU565"
            .Variants(3).Description = "BCU565"

            ' Same picture as the 560 entries.
            .Variants(3).Picture = My.Resources.BCU560
            .Variants(3).SupportedComInterface = e_ComInterfaces.Com_IO
            With .Variants(3)
                .CommStructure = {e_CommStructure.C0b, e_CommStructure.M0b, e_CommStructure.S0b}
                .PluggedCommStructure = e_CommStructure.P
            End With
            .Variants(3).key = "NC_System500_BCU565"
            .Variants(3).DeviceTool = Me

            .Variants(4).Name = "BCU565-PN"
            .Variants(4).Description = "BCU565 mit PROFINET Kommunikationsmodul"
            .Variants(4).Picture = My.Resources.BCU560
            .Variants(4).SupportedComInterface = e_ComInterfaces.Com_PROFI
            With .Variants(4)
                .CommStructure = {e_CommStructure.C0b, e_CommStructure.M0b, e_CommStructure.S0b}
                .key = "PN_System500_BCU565PN"
                .DeviceTool = Me
                .PluggedCommStructure = e_CommStructure.P
            End With

            .Variants(5).Name = "BCU565-EIP"
            .Variants(5).Description = "BCU565 mit EtherNet/IP Kommunikationsmodul"
            .Variants(5).Picture = My.Resources.BCU560
            .Variants(5).SupportedComInterface = e_ComInterfaces.Com_ETHERNETIP
            With .Variants(5)
                .CommStructure = {e_CommStructure.C0b, e_CommStructure.M0b, e_CommStructure.S0b}
                .key = "EP_System500_BCU565EP"
                .DeviceTool = Me
                .PluggedCommStructure = e_CommStructure.P
            End With

            '================================================
            '======= BCU580 =================================
            '================================================

            .Variants(6).Name = "BCU580"
            .Variants(6).Description = "BCU580"

            ' Same picture as the 560 entries.
            .Variants(6).Picture = My.Resources.BCU560
            .Variants(6).SupportedComInterface = e_ComInterfaces.Com_IO
            With .Variants(6)
                .CommStructure = {e_CommStructure.C0b, e_CommStructure.M0b, e_CommStructure.S0b}
                .PluggedCommStructure = e_CommStructure.P
            End With
            .Variants(6).key = "NC_System500_BCU580"
            .Variants(6).DeviceTool = Me

            .Variants(7).Name = "BCU580-PN"
            .Variants(7).Description = "BCU580 mit PROFINET Kommunikationsmodul"
            .Variants(7).Picture = My.Resources.BCU560
            .Variants(7).SupportedComInterface = e_ComInterfaces.Com_PROFI
            With .Variants(7)
                .CommStructure = {e_CommStructure.C0b, e_CommStructure.M0b, e_CommStructure.S0b}
                .key = "PN_System500_BCU580PN"
                .DeviceTool = Me
                .PluggedCommStructure = e_CommStructure.P
            End With

            .Variants(8).Name = "BCU580-EIP"
            .Variants(8).Description = "BCU580 mit EtherNet/IP Kommunikationsmodul"
            .Variants(8).Picture = My.Resources.BCU560
            .Variants(8).SupportedComInterface = e_ComInterfaces.Com_ETHERNETIP
            With .Variants(8)
                .CommStructure = {e_CommStructure.C0b, e_CommStructure.M0b, e_CommStructure.S0b}
                .key = "EP_System500_BCU580EP"
                .DeviceTool = Me
                .PluggedCommStructure = e_CommStructure.P
            End With

            ' Runs after all entries are filled, so VariantNumber equals the array index for all
            ' nine. GetNewDevice's Case values are written against these same numbers.
            For i As Integer = 0 To .Variants.Length - 1
                .Variants(i).VariantNumber = i
            Next
        End With
    End Sub

    ''' <summary>
    ''' Sets fixed identification values common to every variant, then the Select sets hardware
    ''' variant, Geraetetyp and names per variant. A number outside 0 to 8 matches no Case, so the
    ''' device keeps only the common values and HWVariante, Geraetetyp and DefaultName are left
    ''' unset.
    ''' </summary>
    Public Overrides Function GetNewDevice(ByVal VariantNumber As Integer) As iDevice

        Dim newDevice As New clsDeviceBCU560
        ' The same firmware string is used for all models. GetNewDeviceByIdent accepts an
        ' identification only when its FWString contains "560", which this string satisfies.
        newDevice.Identification.FWString = "KS01AA560A"
        newDevice.Identification.Baustand = "A"c
        newDevice.Identification.IdentNr = 0
        newDevice.Identification.KW = 1
        newDevice.Identification.Jahr = 12
        newDevice.Identification.SerialNr = 1

        ' Geraetetyp 1 is set only for the PROFINET variants (1, 4, 7), and only these get a
        ' Geraetename. The I/O and EtherNet/IP variants get Geraetetyp 0 and an emptied
        ' NetzwerkName. For example, VariantNumber 5 matches Case 3, 5 and yields HWVariante
        ' "565", Geraetetyp 0 and DefaultName "BCU565".
        Select Case VariantNumber
            Case 1
                newDevice.Identification.HWVariante = "560"
                newDevice.Identification.Geraetetyp = 1
                newDevice.Identification.Geraetename = "i am a new device"
                newDevice.Identification.InternalName = ""
                newDevice.Identification.DefaultName = "BCU560"
            Case 0, 2
                newDevice.Identification.HWVariante = "560"
                newDevice.Identification.Geraetetyp = 0
                newDevice.Identification.InternalName = ""
                newDevice.Identification.DefaultName = "BCU560"
                newDevice.Identification.NetzwerkName = ""
            Case 4
                newDevice.Identification.HWVariante = "565"
                newDevice.Identification.Geraetetyp = 1
                newDevice.Identification.Geraetename = "i am a new device"
                newDevice.Identification.InternalName = ""
                newDevice.Identification.DefaultName = "BCU565"
            Case 3, 5
                newDevice.Identification.HWVariante = "565"
                newDevice.Identification.Geraetetyp = 0
                newDevice.Identification.InternalName = ""
                newDevice.Identification.DefaultName = "BCU565"
                newDevice.Identification.NetzwerkName = ""
            Case 7
                newDevice.Identification.HWVariante = "580"
                newDevice.Identification.Geraetetyp = 1
                newDevice.Identification.Geraetename = "i am a new device"
                newDevice.Identification.InternalName = ""
                newDevice.Identification.DefaultName = "BCU580"
            Case 6, 8
                newDevice.Identification.HWVariante = "580"
                newDevice.Identification.Geraetetyp = 0
                newDevice.Identification.InternalName = ""
                newDevice.Identification.DefaultName = "BCU580"
                newDevice.Identification.NetzwerkName = ""
        End Select


        Return newDevice


    End Function

    ''' <summary>
    ''' This and every other iCallbackDataInterface member below have empty bodies, so any result
    ''' delivered to this object through the interface is dropped without effect.
    ''' </summary>
    Public Sub ConfirmModeResult(Result As e_ErrorType, Data As Byte) Implements iCallbackDataInterface.ConfirmModeResult
    End Sub

    Public Sub DataExchangeResult(Result As e_ErrorType, Data() As Byte) Implements iCallbackDataInterface.DataExchangeResult
    End Sub

    Public Sub DirectReadResult(Result As e_ErrorType, Data() As Byte) Implements iCallbackDataInterface.DirectReadResult
    End Sub

    Public Sub DirectRead_ID_Result(Result As e_ErrorType, ID As UShort, ByRef Data() As clsDirectDataContent) Implements iCallbackDataInterface.DirectRead_ID_Result
    End Sub

    Public Sub DirectWriteResult(Result As e_ErrorType) Implements iCallbackDataInterface.DirectWriteResult
    End Sub

    Public Sub DirectWrite_ID_Result(Result As e_ErrorType, ID As UShort, ByRef Data() As clsDirectDataContent) Implements iCallbackDataInterface.DirectWrite_ID_Result
    End Sub

    Public Sub GetModeResult(Result As e_ErrorType, Progmode As Boolean, AccessLevel As Byte, Testmode As Byte, Timeout As Byte) Implements iCallbackDataInterface.GetModeResult
    End Sub

    Public Sub ReadInfoNumbersResult(Result As e_ErrorType, ByRef Contents() As clsInfoNumberContent) Implements iCallbackDataInterface.ReadInfoNumbersResult
    End Sub

    Public Sub ReadInfoNumbers_ID_Result(Result As e_ErrorType, ID As UShort, ByRef Contents() As clsInfoNumberContent) Implements iCallbackDataInterface.ReadInfoNumbers_ID_Result
    End Sub

    Public Sub RequestModeResult(Result As e_ErrorType, ShortAck As Boolean, RandomValue As UShort) Implements iCallbackDataInterface.RequestModeResult
    End Sub

    Public Sub ServiceRequestResult(Result As e_ErrorType, Data1 As Byte, Data2 As Byte) Implements iCallbackDataInterface.ServiceRequestResult
    End Sub

    Public Sub ReadK9_1_ResponseResult(Result As e_ErrorType, ID As UShort, offset As UShort, Data() As Byte) Implements iCallbackDataInterface.ReadK9_1_ResponseResult
    End Sub

    Public Sub ServiceRequestResponseResult(Result As e_ErrorType, TelType As Byte, Cmd As UShort, Para1 As Byte, Para2 As Byte, Data1 As Byte, Data2 As Byte, Data3 As Byte) Implements iCallbackDataInterface.ServiceRequestResponseResult
    End Sub

    Public Sub SetProgrammingModeResult(Result As e_ErrorType, Data As Byte) Implements iCallbackDataInterface.SetProgrammingModeResult
    End Sub

    Public Sub WriteInfoNumbersResult(Result As e_ErrorType, ByRef Contents() As clsInfoNumberContent) Implements iCallbackDataInterface.WriteInfoNumbersResult
    End Sub

    Public Sub WriteInfoNumbers_ID_Result(Result As e_ErrorType, ID As UShort, ByRef Contents() As clsInfoNumberContent) Implements iCallbackDataInterface.WriteInfoNumbers_ID_Result
    End Sub

    Public Sub RX(Result As e_ErrorType, Data() As Byte) Implements iCallbackDataInterface.RX
    End Sub

    Public Sub IdentResult(Result As e_ErrorType, IdentData As clsIdentifikation) Implements iCallbackDataInterface.IdentResult
    End Sub

    Public Sub GetIdleServiceResult(Result As e_ErrorType, Progmode As Boolean, AccessLevel As Byte, Testmode As Byte, Timeout As Byte) Implements iCallbackDataInterface.GetIdleServiceResult
    End Sub

    ''' <summary>
    ''' Returns Nothing when FWString is Nothing or lacks "560", and leaves variantInfo untouched in
    ''' that case. Otherwise the HWVariante text picks a base index of 0, 3 or 6, and Geraetetyp is
    ''' added to it. For example, "565" with Geraetetyp 1 gives index 4, BCU565-PN.
    ''' </summary>
    Public Overrides Function GetNewDeviceByIdent(IdentData As clsIdentifikation, ByRef variantInfo As iDeviceTool.s_Variant) As iDevice
        Dim newDevice As New clsDeviceBCU560

        If IsNothing(IdentData.FWString) = False Then
            If IdentData.FWString.Contains("560") Then
                ' The three checks are independent Ifs, so if HWVariante contains more than one of
                ' the strings, the last match wins. If it contains none, variantInfo is not
                ' assigned but a device is still returned. A Nothing HWVariante makes Contains
                ' throw.
                If IdentData.HWVariante.Contains("560") Then
                    variantInfo = vDeviceToolInfo.Variants(IdentData.Geraetetyp)
                End If
                If IdentData.HWVariante.Contains("565") Then
                    ' Geraetetyp is used without a range check. With "565", a Geraetetyp of 3
                    ' lands on index 6, a 580 entry. Any sum above 8 throws
                    ' IndexOutOfRangeException.
                    variantInfo = vDeviceToolInfo.Variants(3 + IdentData.Geraetetyp)
                End If
                If IdentData.HWVariante.Contains("580") Then
                    variantInfo = vDeviceToolInfo.Variants(6 + IdentData.Geraetetyp)
                End If
                ' The device carries the identification that was passed in, instead of the fixed
                ' values GetNewDevice would set.
                newDevice.Identification = IdentData
            Else
                newDevice = Nothing
            End If
        Else
            newDevice = Nothing
        End If

        Return newDevice
    End Function

    ''' <summary>
    ''' The FSOE result callbacks are empty as well.
    ''' </summary>
    Public Sub ReadK9_1_FSOE_Result(Result As e_ErrorType, ID As UShort, offset As UShort, Data() As Byte) Implements iCallbackDataInterface.ReadK9_1_FSOE_Result
    End Sub

    Public Sub ReadK9_0_FSOE_Result(Result As e_ErrorType, ID As UShort, Len As UShort, nn As Byte, access As Byte) Implements iCallbackDataInterface.ReadK9_0_FSOE_Result
    End Sub

    Public Sub ReadK10_0_FSOE_Result(Result As e_ErrorType, ID As UShort, Len As UShort, nn As Byte, access As Byte) Implements iCallbackDataInterface.ReadK10_0_FSOE_Result
    End Sub

    Public Sub WriteK10_1_FSOE_Result(Result As e_ErrorType, ID As UShort, offset As UShort, Anz As Byte) Implements iCallbackDataInterface.WriteK10_1_FSOE_Result
    End Sub

    ''' <summary>
    ''' Holds the editor form WithEvents so its events reach the framework. The form instance is
    ''' created together with the wrapper, before GetNewForm sets its properties.
    ''' </summary>
    Public Class frmDeviceTool
        Public myFramework As iFrameworkCallback
        Public WithEvents frm As New frmDeviceBCU560

        ''' <summary>
        ''' ID is the Id that GetNewForm set from its Name argument.
        ''' </summary>
        Private Sub frm_frmClosing(ID As String) Handles frm.frmClosing
            myFramework.frmClosing(ID)
        End Sub

        Private Sub frm_frmGotFocus(ID As String) Handles frm.frmGotFocus
            myFramework.frmGotFocus(ID)
        End Sub

        ''' <summary>
        ''' The save-protocol and hardware-parameter events both use the same SendMessage2Framework
        ''' call and pass their four integers on unchanged, so nothing added here tells the two
        ''' apart.
        ''' </summary>
        Private Sub frm_frmSaveProtocol(hndle As Integer, wMessage As Integer, wPara As Integer, lPara As Integer) Handles frm.frmSaveProtocol
            myFramework.SendMessage2Framework(hndle, wMessage, wPara, lPara)
        End Sub

        Private Sub frm_frmHWParasChanged(hndle As Integer, wMessage As Integer, wPara As Integer, lPara As Integer) Handles frm.frmHWParasChanged
            myFramework.SendMessage2Framework(hndle, wMessage, wPara, lPara)
        End Sub
    End Class


End Class
