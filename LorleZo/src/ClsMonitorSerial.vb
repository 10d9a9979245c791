Imports System.IO.Ports
Imports System.Threading
Imports TalriZo
Imports TalriZo.Types

''' <summary>
''' Monitor of the serial (optical) interface: one device on the port named by INI SerialPort.
''' StartMonitor opens the port through ClsComSerial and asks the device for its idle service
''' about once a second; an answer leads to the identification, which is reported found, and
''' an idle request without answer (or a port that is gone) reports it lost; the poll gives up on
''' one still waiting after 5 s. All devices of the project
''' share the one serializer of the port.
''' </summary>
Public Class ClsMonitorSerial
    Implements iConnectionMonitor, TalriZo.iCallbackDataInterface
    ''' <summary>
    ''' The monitor's own data interface. Its serializer (CommInterface) is the one object that
    ''' Serializer hands to every device, so the monitor and the project devices all talk through
    ''' the same queue on the one port.
    ''' </summary>
    Dim myDataInterface As clsDataInterfaceChipCom = Nothing
    Dim myFramework As iConnectionMonitorEvent = Nothing
    ''' <summary>
    ''' The port wrapper that the serializer sends through. StartMonitor opens it and StopMonitor
    ''' closes it; it is created once in the constructor and reused across restarts.
    ''' </summary>
    Dim myComInterface As ClsComSerial = Nothing
    Dim myPort As String = ""
    ''' <summary>
    ''' True from a successful IdentResult until a lost report; it decides whether the poll keeps
    ''' the serializer restricted to the monitor.
    ''' </summary>
    Dim bFound As Boolean = False
    ''' <summary>
    ''' True while an idle or identification request has been accepted and its callback has not
    ''' arrived yet; while it is set, ticks only count towards the timeout.
    ''' </summary>
    Dim bWaiting As Boolean = False
    Dim bRunning As Boolean = False
    ''' <summary>
    ''' Counts the ticks spent waiting, so the timeout is a number of timer intervals rather than
    ''' measured time.
    ''' </summary>
    Dim iWaitTicks As Integer = 0
    ''' <summary>
    ''' Replaced by the object that IdentResult delivers; the same reference goes to
    ''' MonitorDeviceFound and later to MonitorDeviceLost.
    ''' </summary>
    Public ActualIdentification As New TalriZo.clsIdentifikation
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the thread that pumps the form messages, so ticks never
    ''' overlap one another.
    ''' </summary>
    Private WithEvents PollTimer As New System.Windows.Forms.Timer With {.Interval = 1000}

    ''' <summary>
    ''' Builds the chain data interface → serializer → ClsComSerial on the port read from INI. The
    ''' port name is read only here, so a changed INI value needs a new monitor.
    ''' </summary>
    Public Sub New()
        myPort = INI("SerialPort", "")
        myDataInterface = New clsDataInterfaceChipCom()
        myDataInterface.CommInterface = New clsSerializer
        myDataInterface.CommInterface.myTracer = CentralTrace
        myDataInterface.CommInterface.mySender = myPort
        myComInterface = New ClsComSerial(myPort)
        myDataInterface.CommInterface.CommInterface = myComInterface
    End Sub

    WriteOnly Property Framework As iConnectionMonitorEvent Implements iConnectionMonitor.Framework
        Set(value As iConnectionMonitorEvent)
            myFramework = value
        End Set
    End Property

    ''' <summary>
    ''' The device argument is not used: every identification gets the same shared serializer.
    ''' </summary>
    ReadOnly Property Serializer(device As TalriZo.clsIdentifikation) As clsSerializer Implements iConnectionMonitor.Item
        Get
            Return myDataInterface.CommInterface
        End Get
    End Property

    ReadOnly Property COMStr As String Implements iConnectionMonitor.COMStr
        Get
            Return myPort
        End Get
    End Property

    Public Function InterfaceType() As iCommunication.e_Connector Implements iConnectionMonitor.InterfaceType
        Return iCommunication.e_Connector.SERIAL
    End Function

    ''' <summary>
    ''' Without a Framework the monitor cannot report anything, so it returns without opening the
    ''' port or starting the timer.
    ''' </summary>
    Public Sub StartMonitor() Implements iConnectionMonitor.StartMonitor
        If IsNothing(myFramework) Then Return
        ' On a running monitor the search starts again: the device is reported found once more.
        bFound = False
        myComInterface.Open()
        bRunning = True
        bWaiting = False
        PollTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' bRunning and the timer are cleared before the port closes, so callbacks that still arrive
    ''' return at their bRunning check. The queue is emptied so no pending request survives the
    ''' stop. A lost report is sent only if the device had been reported found.
    ''' </summary>
    Public Sub StopMonitor() Implements iConnectionMonitor.StopMonitor
        bRunning = False
        PollTimer.Enabled = False
        myDataInterface.ClearQueue()
        myComInterface.Close()
        If bFound Then
            bFound = False
            If Not IsNothing(myFramework) Then myFramework.MonitorDeviceLost(ActualIdentification)
        End If
    End Sub

    ''' <summary>
    ''' Example: a request is accepted at one tick. The next five ticks raise iWaitTicks to 1…5, and
    ''' on the fifth tick a Timeout result is fed into GetIdleServiceResult as if the device had
    ''' answered. That handler then treats it in whichever branch its value falls.
    ''' </summary>
    Private Sub PollTimer_Tick(sender As Object, e As EventArgs) Handles PollTimer.Tick
        If Not bRunning Then Exit Sub
        If bWaiting Then
            iWaitTicks += 1
            If iWaitTicks >= 5 Then GetIdleServiceResult(e_ErrorType.Timeout, False, 0, 0, 0)
            Exit Sub
        End If
        iWaitTicks = 0
        ' While nothing is found, only the monitor's data interface may use the serializer. Once a
        ' device is found, Nothing lifts the restriction so the devices' own interfaces can
        ' communicate.
        myDataInterface.CommInterface.RestrictCommunicationToMonitor(If(bFound, Nothing, myDataInterface))
        ' Waiting starts only if the request was accepted (Ack). Otherwise the next tick simply
        ' tries again.
        bWaiting = (myDataInterface.StartIdleService(Me) = e_ErrorType.Ack)
    End Sub

    ''' <summary>
    ''' Called back by the data interface for each idle request, and directly by the poll on
    ''' timeout.
    ''' </summary>
    Public Sub GetIdleServiceResult(Result As e_ErrorType, Progmode As Boolean, AccessLevel As Byte, Testmode As Byte, Timeout As Byte) Implements TalriZo.iCallbackDataInterface.GetIdleServiceResult
        If Not bRunning Then Exit Sub
        ' The result codes 3, 4 and 5 are compared as plain numbers. Any of them ends the wait
        ' and, for a found device, sends exactly one lost report.
        If Result = 3 Or Result = 4 Or Result = 5 Then
            bWaiting = False
            If bFound Then
                bFound = False
                myFramework.MonitorDeviceLost(ActualIdentification)
            End If
        ElseIf bFound Then
            bWaiting = False
        Else
            ' Still waiting: the identification follows the first answer.
            If myDataInterface.GetIdentData(Me) <> e_ErrorType.Ack Then bWaiting = False
        End If
    End Sub

    ''' <summary>
    ''' The wait is cleared even after a stop. Any result other than No_Error leaves bFound False,
    ''' so the next tick repeats the idle request and the identification.
    ''' </summary>
    Public Sub IdentResult(Result As e_ErrorType, IdentData As TalriZo.clsIdentifikation) Implements TalriZo.iCallbackDataInterface.IdentResult
        bWaiting = False
        If Not bRunning Then Exit Sub
        If Result = e_ErrorType.No_Error Then
            IdentData.BeOnline = True
            ActualIdentification = IdentData
            bFound = True
            ' The restriction must be lifted before the found report, so that handlers of
            ' MonitorDeviceFound can already use the serializer.
            myDataInterface.CommInterface.RestrictCommunicationToMonitor(Nothing)
            myFramework.MonitorDeviceFound(ActualIdentification)
        End If
    End Sub

    ''' <summary>
    ''' Gives a one-element array only while the device is found and its identification is complete.
    ''' Otherwise it returns Nothing, not an empty array.
    ''' </summary>
    Public Function GetOnlineDevices() As TalriZo.clsIdentifikation() Implements iConnectionMonitor.GetOnlineDevices
        If bFound AndAlso ActualIdentification.isComplete Then Return {ActualIdentification}
        Return Nothing
    End Function

    ''' <summary>
    ''' The network functions below do nothing on this monitor: each returns Nothing or
    ''' ErrReferencing.
    ''' </summary>
    Public Function GetNetworkDevices() As ClsScanDeviceIdent() Implements iConnectionMonitor.GetNetworkDevices
        Return Nothing
    End Function

    Public Function ChangeNetworkDevice(TargetMacAddress As String, target As ClsScanDeviceIdent) As e_ErrorType Implements iConnectionMonitor.ChangeNetworkDevice
        Return e_ErrorType.ErrReferencing
    End Function

    Public Function ChangeNetworkDeviceSerial(target As TalriZo.clsIdentifikation, PIN As UShort) As e_ErrorType Implements iConnectionMonitor.ChangeNetworkDeviceSerial
        Return e_ErrorType.ErrReferencing
    End Function

    Public Function ChangeMidafenDeviceName(target As clsIdentifikation, PIN As UShort, Optional device As String = "") As e_ErrorType Implements iConnectionMonitor.ChangeMidafenDeviceName
        Return e_ErrorType.ErrReferencing
    End Function

    Public Function SendBlinkCommand(bIP As Boolean, blinkOn As Boolean, reference As String) As e_ErrorType Implements iConnectionMonitor.SendBlinkCommand
        Return e_ErrorType.ErrReferencing
    End Function

    ''' <summary>
    ''' The monitor sends only idle and identification requests, so the remaining callbacks of the
    ''' interface have empty bodies.
    ''' </summary>
    Public Sub ConfirmModeResult(Result As e_ErrorType, Data As Byte) Implements TalriZo.iCallbackDataInterface.ConfirmModeResult
    End Sub
    Public Sub DataExchangeResult(Result As e_ErrorType, Data() As Byte) Implements TalriZo.iCallbackDataInterface.DataExchangeResult
    End Sub
    Public Sub DirectRead_ID_Result(Result As e_ErrorType, ID As UShort, ByRef Data() As clsDirectDataContent) Implements TalriZo.iCallbackDataInterface.DirectRead_ID_Result
    End Sub
    Public Sub DirectReadResult(Result As e_ErrorType, Data() As Byte) Implements TalriZo.iCallbackDataInterface.DirectReadResult
    End Sub
    Public Sub DirectWrite_ID_Result(Result As e_ErrorType, ID As UShort, ByRef Data() As clsDirectDataContent) Implements TalriZo.iCallbackDataInterface.DirectWrite_ID_Result
    End Sub
    Public Sub DirectWriteResult(Result As e_ErrorType) Implements TalriZo.iCallbackDataInterface.DirectWriteResult
    End Sub
    Public Sub GetModeResult(Result As e_ErrorType, Progmode As Boolean, AccessLevel As Byte, Testmode As Byte, Timeout As Byte) Implements TalriZo.iCallbackDataInterface.GetModeResult
    End Sub
    Public Sub ReadInfoNumbers_ID_Result(Result As e_ErrorType, ID As UShort, ByRef Contents() As clsInfoNumberContent) Implements TalriZo.iCallbackDataInterface.ReadInfoNumbers_ID_Result
    End Sub
    Public Sub ReadInfoNumbersResult(Result As e_ErrorType, ByRef Contents() As clsInfoNumberContent) Implements TalriZo.iCallbackDataInterface.ReadInfoNumbersResult
    End Sub
    Public Sub RequestModeResult(Result As e_ErrorType, ShortAck As Boolean, RandomValue As UShort) Implements TalriZo.iCallbackDataInterface.RequestModeResult
    End Sub
    Public Sub RX(Result As e_ErrorType, Data() As Byte) Implements TalriZo.iCallbackDataInterface.RX
    End Sub
    Public Sub ServiceRequestResponseResult(Result As e_ErrorType, TelType As Byte, Cmd As UShort, Para1 As Byte, Para2 As Byte, Data1 As Byte, Data2 As Byte, Data3 As Byte) Implements TalriZo.iCallbackDataInterface.ServiceRequestResponseResult
    End Sub
    Public Sub ReadK9_1_ResponseResult(Result As e_ErrorType, ID As UShort, offset As UShort, Data() As Byte) Implements TalriZo.iCallbackDataInterface.ReadK9_1_ResponseResult
    End Sub
    Public Sub ServiceRequestResult(Result As e_ErrorType, Data1 As Byte, Data2 As Byte) Implements TalriZo.iCallbackDataInterface.ServiceRequestResult
    End Sub
    Public Sub SetProgrammingModeResult(Result As e_ErrorType, Data As Byte) Implements TalriZo.iCallbackDataInterface.SetProgrammingModeResult
    End Sub
    Public Sub WriteInfoNumbers_ID_Result(Result As e_ErrorType, ID As UShort, ByRef Contents() As clsInfoNumberContent) Implements iCallbackDataInterface.WriteInfoNumbers_ID_Result
    End Sub
    Public Sub WriteInfoNumbersResult(Result As e_ErrorType, ByRef Contents() As clsInfoNumberContent) Implements iCallbackDataInterface.WriteInfoNumbersResult
    End Sub
    Public Sub ReadK9_1_FSOE_Result(Result As e_ErrorType, ID As UShort, offset As UShort, Data() As Byte) Implements iCallbackDataInterface.ReadK9_1_FSOE_Result
    End Sub
    Public Sub ReadK9_0_FSOE_Result(Result As e_ErrorType, ID As UShort, Len As UShort, nn As Byte, access As Byte) Implements iCallbackDataInterface.ReadK9_0_FSOE_Result
    End Sub
    Public Sub ReadK10_0_FSOE_Result(Result As e_ErrorType, ID As UShort, Len As UShort, nn As Byte, access As Byte) Implements iCallbackDataInterface.ReadK10_0_FSOE_Result
    End Sub
    Public Sub WriteK10_1_FSOE_Result(Result As e_ErrorType, ID As UShort, offset As UShort, Anz As Byte) Implements iCallbackDataInterface.WriteK10_1_FSOE_Result
    End Sub
End Class
