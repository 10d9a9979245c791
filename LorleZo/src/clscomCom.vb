Option Strict Off
Option Explicit On

Imports TalriZo.Types
Imports TalriZo

Public Interface iCallbackCommunication
    Sub RX(ByVal Daten() As Byte, ByVal Result As e_ErrorType)
End Interface
''' <summary>
''' Both methods share one signature, handing back an ID together with the sent bytes, the received
''' bytes and the outcome.
''' </summary>
Public Interface iCallbackService
    Sub ServiceResponse(ByVal ID As Integer, ByVal TXDaten() As Byte, ByVal RXDaten() As Byte, ByVal Result As e_ErrorType)
    Sub IdleServiceResponse(ByVal ID As Integer, ByVal TXDaten() As Byte, ByVal RXDaten() As Byte, ByVal Result As e_ErrorType)
End Interface
Public Interface iCommunication
    Enum e_Connector
        SERIAL
        ETHERNET
        ''' <summary>
        ''' SERIAL and ETHERNET take the implicit values 0 and 1; OFFLINE is pinned to 99.
        ''' </summary>
        OFFLINE = 99
    End Enum
    Function InterfaceType() As e_Connector
    ''' <summary>
    ''' TX takes an iCallbackCommunication client together with the bytes and returns an e_ErrorType
    ''' directly; RX on that interface carries received bytes with their own result.
    ''' </summary>
    Function TX(ByVal client As iCallbackCommunication, ByVal daten() As Byte) As e_ErrorType
    Sub Close()
    Function Open() As e_ErrorType
End Interface
Public Interface iConnectionMonitor
    ReadOnly Property COMStr() As String
    ''' <summary>
    ''' Write-only, so the monitor is handed an iConnectionMonitorEvent sink for found, lost, blink
    ''' and renamed notifications but never exposes it back.
    ''' </summary>
    WriteOnly Property Framework() As iConnectionMonitorEvent
    ''' <summary>
    ''' As the default property, it lets callers index the monitor directly with a clsIdentifikation
    ''' to obtain that device's clsSerializer.
    ''' </summary>
    Default ReadOnly Property Item(ByVal device As clsIdentifikation) As clsSerializer
    Sub StartMonitor()
    Sub StopMonitor()
    Function GetOnlineDevices() As clsIdentifikation()
    Function GetNetworkDevices() As ClsScanDeviceIdent()
    Function InterfaceType() As iCommunication.e_Connector
    Function ChangeNetworkDevice(ByVal TargetMacAddress As String, ByVal target As ClsScanDeviceIdent) As e_ErrorType
    Function ChangeMidafenDeviceName(ByVal target As clsIdentifikation, ByVal PIN As UShort, Optional ByVal device As String = "") As e_ErrorType
    Function ChangeNetworkDeviceSerial(ByVal target As clsIdentifikation, ByVal PIN As UShort) As e_ErrorType
    Function SendBlinkCommand(ByVal bIP As Boolean, ByVal blinkOn As Boolean, ByVal reference As String) As e_ErrorType
End Interface
Public Interface iConnectionMonitorEvent
    Sub MonitorDeviceFound(ByVal identification As clsIdentifikation)
    Sub MonitorDeviceLost(ByVal identification As clsIdentifikation)
    Sub MonitorDeviceBlinkON(ByVal bBlink As Boolean, ByVal identification As clsIdentifikation)
    Sub MonitorRenamed(ByVal identification As clsIdentifikation)
End Interface
