''' <summary>
''' What every plug-in's device class shares: the iDevice data the framework sets and reads, the
''' data interface it is connected to, and empty callbacks that a device overrides where it asks
''' for a result. SendMessage2Device keeps what the framework tells every device and hands each
''' message on to the device's window through SendMyMessage.
''' </summary>
Public Class clsBaseDevice
    Implements iDevice
    Implements iCallbackDataInterface

    ''' <summary>The messages the framework sends (see Types.e_MessageId) as a window reads them.</summary>
    Public Enum MyMessages
        ''' <summary>
        ''' Each member takes the numeric value of a framework message ID, so a SendMyMessage
        ''' handler can compare e.wMessage with these names directly; match by value, not by name,
        ''' since IDENTIFICATION_OK arrives as an OFFLINE_ONLINE_STATUS message.
        ''' </summary>
        IDENTIFICATION_OK = Types.e_MessageId.OFFLINE_ONLINE_STATUS
        UPDATEEDITDATA = Types.e_MessageId.LOGIN_CHANGED
        SHOWBCUDATA = Types.e_MessageId.NAME_CHANGED
    End Enum

    ''' <summary>Data-exchange commands (K1).</summary>
    Public Enum MyComands
        kANSTEUERN_PARAMETER = 1
    End Enum

    ''' <summary>
    ''' Raised once at the end of every SendMessage2Device call, after the login, unit or path
    ''' values have been stored, so a handler already sees the new values.
    ''' </summary>
    Public Event SendMyMessage(ByVal sender As Object, ByVal e As Types.messageEventArgs)

    ''' <summary>
    ''' Nothing until the framework sets ConnectedDataInterface; derived devices send their requests
    ''' through this field, so those calls need the setter to have run first.
    ''' </summary>
    Public myDataInterface As iDataInterface

    ''' <summary>
    ''' Filled in New, so Identification is not Nothing unless a caller assigns Nothing through its
    ''' setter.
    ''' </summary>
    Private vIdentification As clsIdentifikation
    ''' <summary>
    ''' Starts as Celsius with "°C", the same pair that SendMessage2Device falls back to for any
    ''' unit value other than Fahrenheit or Kelvin.
    ''' </summary>
    Private vTempAnz As New Types.clsTempAnz With {.Unit = Types.e_Temp_Unit.Celsius, .UnitText = "°C"}
    ' Nothing until the device window fills them from parameters/statistics read out.
    Private vParameterContent As List(Of String)
    Private vStatisticsContent As List(Of String)
    ''' <summary>
    ''' Both collections exist from construction, so code can add to K1Data or K1LoggerElements
    ''' without a null check; assigning LogData replaces the whole object.
    ''' </summary>
    Private vLogData As New clsLogData With {.K1Data = New List(Of Integer), .K1LoggerElements = New Dictionary(Of String, clsK1Logger)}

    Public Sub New()
        vIdentification = New clsIdentifikation
    End Sub

    ''' <summary>
    ''' Write-only: the framework hands the interface in and the device keeps it in the public
    ''' myDataInterface field; an override that does not store the value leaves myDataInterface
    ''' Nothing.
    ''' </summary>
    Public Overridable WriteOnly Property ConnectedDataInterface() As iDataInterface Implements iDevice.ConnectedDataInterface
        Set(ByVal value As iDataInterface)
            myDataInterface = value
        End Set
    End Property

#Region "Content"
    ''' <summary>
    ''' Defaults for a device without stored content: save and load report SUCCESS without touching
    ''' Filename, and CompareContent reports True.
    ''' </summary>
    Public Overridable Function SaveContent(ByVal Filename As String) As Types.e_ErrorType Implements iDevice.SaveContent
        Return Types.e_ErrorType.SUCCESS
    End Function

    Public Overridable Function LoadContent(ByVal Filename As String) As Types.e_ErrorType Implements iDevice.LoadContent
        Return Types.e_ErrorType.SUCCESS
    End Function

    Public Overridable Function CompareContent() As Boolean Implements iDevice.CompareContent
        Return True
    End Function

    ''' <summary>
    ''' The configuration reads and the write report False until a derived device overrides them.
    ''' </summary>
    Public Overridable Function ReadMasterConfig() As Boolean Implements iDevice.ReadMasterConfig
        Return False
    End Function

    Public Overridable Function ReadSlaveConfig() As Boolean Implements iDevice.ReadSlaveConfig
        Return False
    End Function

    Public Overridable Function WriteMasterSlaveConfig(WrMaster As Boolean, WrSlave As Boolean) As Boolean Implements iDevice.WriteMasterSlaveConfig
        Return False
    End Function
#End Region

    ''' <summary>
    ''' Keeps what the framework tells every device (login: wPara key user ID, lPara key type;
    ''' temperature unit: wPara; WS order path: sPara), then passes the message to the window.
    ''' </summary>
    Public Overridable Sub SendMessage2Device(ByVal hndle As Integer, ByVal wMessage As Integer, ByVal wPara As Integer, ByVal lPara As Integer, Optional ByVal sPara As String = Nothing) Implements iDevice.SendMessage2Device
        ' Only three message IDs change stored state here; every other message goes straight to
        ' the event below.
        Select Case wMessage
            Case Types.e_MessageId.LOGIN_CHANGED
                ' Masking keeps the low 16 bits so CUShort cannot overflow: wPara &H12345 becomes
                ' &H2345 (9029), and -1 becomes 65535.
                Key_UserID = CUShort(wPara And &HFFFF)
                ' lPara is stored as sent, without masking.
                Key_Type = lPara
            Case Types.e_MessageId.TEMPERATURE_DISPLAY_CHANGED
                ' Unit takes wPara as sent; this changes the object TempAnz currently holds, so
                ' one assigned through the setter receives later updates.
                TempAnz.Unit = wPara
                Select Case wPara
                    Case Types.e_Temp_Unit.Fahrenheit
                        TempAnz.UnitText = "°F"
                    Case Types.e_Temp_Unit.Kelvin
                        TempAnz.UnitText = "K"
                    ' Any other value, Celsius or unknown, gives "°C" while Unit keeps the value
                    ' as sent.
                    Case Else
                        TempAnz.UnitText = "°C"
                End Select
            ' The only message here that reads sPara; when sPara is omitted, WSOrderPath becomes
            ' Nothing.
            Case 12
                WSOrderPath = sPara
        End Select
        ' Raised for every message, handled above or not; sPara is not part of the event
        ' arguments, so a window that needs it reads WSOrderPath.
        RaiseEvent SendMyMessage(Me, New Types.messageEventArgs With {.hndle = hndle, .wMessage = wMessage, .wParam = wPara, .lParam = lPara})
    End Sub

#Region "iDevice data"
    Public Property Identification() As clsIdentifikation Implements iDevice.Identification
        Get
            Return vIdentification
        End Get
        Set(ByVal value As clsIdentifikation)
            vIdentification = value
        End Set
    End Property

    Public Property TempAnz() As Types.clsTempAnz Implements iDevice.TempAnz
        Get
            Return vTempAnz
        End Get
        Set(ByVal value As Types.clsTempAnz)
            vTempAnz = value
        End Set
    End Property

    ''' <summary>
    ''' Both start at 0 until the first LOGIN_CHANGED message sets them.
    ''' </summary>
    Public Property Key_Type() As Integer Implements iDevice.Key_Type
    Public Property Key_UserID() As UInt16 Implements iDevice.Key_UserID

    ''' <summary>
    ''' Returns Nothing until a list is assigned, so readers must check before using it.
    ''' </summary>
    Public Property ParameterContent() As List(Of String) Implements iDevice.ParameterContent
        Get
            Return vParameterContent
        End Get
        Set(ByVal value As List(Of String))
            vParameterContent = value
        End Set
    End Property

    Public Property StatisticsContent() As List(Of String) Implements iDevice.StatisticsContent
        Get
            Return vStatisticsContent
        End Get
        Set(ByVal value As List(Of String))
            vStatisticsContent = value
        End Set
    End Property

    ''' <summary>
    ''' Stored for the framework; nothing in this class sets or reads them, and they start at 0,
    ''' False or Nothing.
    ''' </summary>
    Public Property InterfaceTyp() As Integer Implements iDevice.InterfaceTyp
    Public Property CurrentUserRole() As Integer Implements iDevice.CurrentUserRole
    Public Property K1Typ() As Integer Implements iDevice.K1Typ
    Public Property K1_Timer() As Boolean Implements iDevice.K1_Timer
    Public Property K1Version() As Integer Implements iDevice.K1Version
    Public Property K1Loggervalue() As clsK1Logger Implements iDevice.K1Loggervalue

    Public Property LogData() As clsLogData Implements iDevice.LogData
        Get
            Return vLogData
        End Get
        Set(ByVal value As clsLogData)
            vLogData = value
        End Set
    End Property

    ''' <summary>
    ''' Set by message 12 in SendMessage2Device or directly by a caller.
    ''' </summary>
    Public Property WSOrderPath() As String Implements iDevice.WSOrderPath
    Public Property DeviceMonitor() As Object Implements iDevice.DeviceMonitor
#End Region

#Region "iCallbackDataInterface"
    ''' <summary>
    ''' Each callback is an empty default, so any answer a derived device does not override is
    ''' dropped; override those matching the requests it starts through myDataInterface.
    ''' </summary>
    Public Overridable Sub DirectReadResult(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte) Implements iCallbackDataInterface.DirectReadResult
    End Sub
    Public Overridable Sub DirectWriteResult(ByVal Result As Types.e_ErrorType) Implements iCallbackDataInterface.DirectWriteResult
    End Sub
    ''' <summary>
    ''' ByRef lets an override replace the caller's array itself, not just its elements.
    ''' </summary>
    Public Overridable Sub ReadInfoNumbersResult(ByVal Result As Types.e_ErrorType, ByRef Contents() As Types.clsInfoNumberContent) Implements iCallbackDataInterface.ReadInfoNumbersResult
    End Sub
    Public Overridable Sub WriteInfoNumbersResult(ByVal Result As Types.e_ErrorType, ByRef Contents() As Types.clsInfoNumberContent) Implements iCallbackDataInterface.WriteInfoNumbersResult
    End Sub
    Public Overridable Sub DataExchangeResult(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte) Implements iCallbackDataInterface.DataExchangeResult
    End Sub
    Public Overridable Sub SetProgrammingModeResult(ByVal Result As Types.e_ErrorType, ByVal Data As Byte) Implements iCallbackDataInterface.SetProgrammingModeResult
    End Sub
    Public Overridable Sub GetModeResult(ByVal Result As Types.e_ErrorType, ByVal Progmode As Boolean, ByVal AccessLevel As Byte, ByVal Testmode As Byte, ByVal Timeout As Byte) Implements iCallbackDataInterface.GetModeResult
    End Sub
    Public Overridable Sub RequestModeResult(ByVal Result As Types.e_ErrorType, ByVal ShortAck As Boolean, ByVal RandomValue As UInt16) Implements iCallbackDataInterface.RequestModeResult
    End Sub
    Public Overridable Sub ConfirmModeResult(ByVal Result As Types.e_ErrorType, ByVal Data As Byte) Implements iCallbackDataInterface.ConfirmModeResult
    End Sub
    Public Overridable Sub ServiceRequestResult(ByVal Result As Types.e_ErrorType, ByVal Data1 As Byte, ByVal Data2 As Byte) Implements iCallbackDataInterface.ServiceRequestResult
    End Sub
    Public Overridable Sub RX(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte) Implements iCallbackDataInterface.RX
    End Sub
    Public Overridable Sub IdentResult(ByVal Result As Types.e_ErrorType, ByVal IdentData As clsIdentifikation) Implements iCallbackDataInterface.IdentResult
    End Sub
    Public Overridable Sub ServiceRequestResponseResult(ByVal Result As Types.e_ErrorType, ByVal TelType As Byte, ByVal Cmd As UInt16, ByVal Para1 As Byte, ByVal Para2 As Byte, ByVal Data1 As Byte, ByVal Data2 As Byte, ByVal Data3 As Byte) Implements iCallbackDataInterface.ServiceRequestResponseResult
    End Sub
    ''' <summary>
    ''' offset tells where this packet's Data lies in the stream, so an override can place each
    ''' packet by its offset.
    ''' </summary>
    Public Overridable Sub ReadK9_1_ResponseResult(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal offset As UInt16, ByVal Data() As Byte) Implements iCallbackDataInterface.ReadK9_1_ResponseResult
    End Sub
    Public Overridable Sub ReadInfoNumbers_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Contents() As Types.clsInfoNumberContent) Implements iCallbackDataInterface.ReadInfoNumbers_ID_Result
    End Sub
    Public Overridable Sub WriteInfoNumbers_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Contents() As Types.clsInfoNumberContent) Implements iCallbackDataInterface.WriteInfoNumbers_ID_Result
    End Sub
    Public Overridable Sub DirectRead_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Data() As Types.clsDirectDataContent) Implements iCallbackDataInterface.DirectRead_ID_Result
    End Sub
    Public Overridable Sub DirectWrite_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Data() As Types.clsDirectDataContent) Implements iCallbackDataInterface.DirectWrite_ID_Result
    End Sub
    Public Overridable Sub GetIdleServiceResult(ByVal Result As Types.e_ErrorType, ByVal Progmode As Boolean, ByVal AccessLevel As Byte, ByVal Testmode As Byte, ByVal Timeout As Byte) Implements iCallbackDataInterface.GetIdleServiceResult
    End Sub
    Public Overridable Sub ReadK9_0_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal Len As UInt16, ByVal nn As Byte, ByVal access As Byte) Implements iCallbackDataInterface.ReadK9_0_FSOE_Result
    End Sub
    Public Overridable Sub ReadK9_1_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal offset As UInt16, ByVal Data() As Byte) Implements iCallbackDataInterface.ReadK9_1_FSOE_Result
    End Sub
    Public Overridable Sub ReadK10_0_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal Len As UInt16, ByVal nn As Byte, ByVal access As Byte) Implements iCallbackDataInterface.ReadK10_0_FSOE_Result
    End Sub
    Public Overridable Sub WriteK10_1_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal offset As UInt16, ByVal Anz As Byte) Implements iCallbackDataInterface.WriteK10_1_FSOE_Result
    End Sub
#End Region

End Class
