' Tracks one device reached over Ethernet and lets its device name be rewritten; a second class
' offers the same interfaces for working offline with no connection. StartMonitor builds a chain
' of clsComEthernet, clsSerializer and clsDataInterfaceChipCom, and the data interface reports
' back through the iCallbackDataInterface methods here. Idle-service and ident answers move
' MonitorState through SEARCHING, IDENT, FOUND and LOST and report found or lost devices to the
' framework through iConnectionMonitorEvent. ActualizeIdentData feeds in fresh scan data, updating
' ActualIdentification and reopening the connection when the address changes.
' ChangeMidafenDeviceName starts a rename sequence (PIN, programming mode on, name write,
' programming mode off), and each step is advanced by the matching callback, so only one rename
' can run at a time.
Imports TalriZo
Imports TalriZo.clsSerializer
Imports TalriZo.Types
Imports iCommunication.e_CommandPart
Imports iCommunication.e_Connector
Imports iCommunication.e_Telegram
Imports System.Management

''' <summary>
''' Monitor for a single Ethernet device, described by the ClsScanDeviceIdent given to the
''' constructor; it receives data-interface callbacks and also accepts monitor events, which it
''' turns back into idle-service results.
''' </summary>
Public Class ClsMonitorEthernetSingle
    Implements iConnectionMonitor, TalriZo.iCallbackDataInterface, iConnectionMonitorEvent
    ''' <summary>
    ''' Created once in StartMonitor; callbacks and Serializer rely on it, so they must not run
    ''' before the monitor has been started.
    ''' </summary>
    Dim myDataInterface As clsDataInterfaceChipCom = Nothing
    ''' <summary>
    ''' Receiver of found, lost, renamed and blink reports; StartMonitor returns early while this is
    ''' unset.
    ''' </summary>
    Dim myFramework As iConnectionMonitorEvent = Nothing
    ''' <summary>
    ''' Socket-level connection; ActualizeIdentData retargets, closes and reopens it when the scan
    ''' data changes.
    ''' </summary>
    Dim myComInterface As clsComEthernet = Nothing
    ''' <summary>
    ''' Copied from the rename target in ChangeMidafenDeviceName; when set, the name is sent through
    ''' ReadK10_0 and ServiceRequestResponseResult instead of as info numbers.
    ''' </summary>
    Private bStreaming_device_name As Boolean = False

    'statemachine to change serial number of connected device
    Private Enum eChangeSerialDevState
        ChangeSerialDev_NONE
        ChangeSerialDev_PIN
        ChangeSerialDev_PROGMODE_ON
        ChangeSerialDev_NAME
        ChangeSerialDev_PROGMODE_OFF
    End Enum
    ''' <summary>
    ''' Current rename step; NONE means no rename is running, and ChangeMidafenDeviceName refuses a
    ''' new one otherwise.
    ''' </summary>
    Dim ChangeSerialDevState As eChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_NONE
    ''' <summary>
    ''' Device data holding the new name (Geraetename and Geraetename_copy) for the rename in
    ''' progress.
    ''' </summary>
    Dim ChangeSerialDevTarget As TalriZo.clsIdentifikation

    'the IdleMonitor
    Private Enum eMonitorState
        MONITOR_STOP
        MONITOR_SEARCHING
        MONITOR_FOUND
        MONITOR_LOST
        MONITOR_IDENT
    End Enum
    ''' <summary>
    ''' MONITOR_STOP is only the starting value; no code here sets it back, so once started the
    ''' monitor stays in one of the other four states.
    ''' </summary>
    Dim MonitorState As eMonitorState = eMonitorState.MONITOR_STOP
    ''' <summary>
    ''' Counts ActualizeIdentData calls made while waiting in MONITOR_IDENT; IdentResult resets it
    ''' to -1 on success. From -1 the twelfth such call reaches 11 and re-requests ident data, and
    ''' every further call re-requests until an ident answer succeeds.
    ''' </summary>
    Dim MonitorTimeout As Integer = -1
    ''' <summary>
    ''' Identification of the one device this monitor serves; GetOnlineDevices returns it and every
    ''' framework report passes it.
    ''' </summary>
    Public ActualIdentification As New TalriZo.clsIdentifikation
    Public myIdent As ClsScanDeviceIdent = Nothing
    ''' <summary>
    ''' Set whenever new scan data arrives through ActualizeIdentData and cleared when a device-lost
    ''' event comes in.
    ''' </summary>
    Public BroadcastAnswer As Boolean = False
    ''' <summary>
    ''' Last blink state forwarded, so repeated reports of the same state are passed on only once.
    ''' </summary>
    Dim BlinkONFromDevice As Boolean = False

    WriteOnly Property Framework As iConnectionMonitorEvent Implements iConnectionMonitor.Framework
        Set(value As iConnectionMonitorEvent)
            myFramework = value
        End Set
    End Property
    ''' <summary>
    ''' Returns a one-element array holding ActualIdentification only while the state is FOUND and
    ''' the identification is complete; in every other case it returns Nothing rather than an empty
    ''' array.
    ''' </summary>
    Public Function GetOnlineDevices() As TalriZo.clsIdentifikation() Implements iConnectionMonitor.GetOnlineDevices
        If (MonitorState = eMonitorState.MONITOR_FOUND) Then
            If (ActualIdentification.isComplete = False) Then
                Return Nothing
            Else
                Dim result(0) As clsIdentifikation
                result(0) = ActualIdentification

                Return result
            End If
        Else
            Return Nothing
        End If
    End Function

    Public Function InterfaceType() As iCommunication.e_Connector Implements iConnectionMonitor.InterfaceType
        Return iCommunication.e_Connector.ETHERNET
    End Function

    ''' <summary>
    ''' The device argument is not used: this monitor has only one serializer, the one created in
    ''' StartMonitor.
    ''' </summary>
    ReadOnly Property Serializer(device As TalriZo.clsIdentifikation) As clsSerializer Implements iConnectionMonitor.Item
        Get
            Return myDataInterface.CommInterface
        End Get
    End Property

    ReadOnly Property COMStr As String Implements iConnectionMonitor.COMStr
        Get
            ' Fixed text, not the device's IP address.
            Return "IP?"
        End Get
    End Property

    ''' <summary>
    ''' Needs both the framework and the scan data set; without either it does nothing.
    ''' </summary>
    Public Sub StartMonitor() Implements iConnectionMonitor.StartMonitor
        If (IsNothing(myFramework) Or
            IsNothing(myIdent)) Then
            Return
        End If
        ' The connection chain is built only on the first call, so later calls reuse the same
        ' socket, serializer and data interface.
        If (IsNothing(myComInterface)) Then
            myComInterface = New clsComEthernet(myIdent.IPAddress, myIdent.StationAddress)
            myComInterface.myMonitor = Me
            myDataInterface = New clsDataInterfaceChipCom()
            myDataInterface.CommInterface = New clsSerializer
            myDataInterface.CommInterface.myTracer = CentralTrace
            myDataInterface.CommInterface.mySender = myIdent.IPAddress
            ' Communication is bound to this monitor's data interface while searching; IdentResult
            ' releases it with Nothing once the device is found.
            myDataInterface.CommInterface.RestrictCommunicationToMonitor(myDataInterface)
            myDataInterface.CommInterface.CommInterface = myComInterface
            ' The socket is opened only for a real address with permission; ActualizeIdentData
            ' opens it later once an address arrives.
            If (myIdent.IPAddress <> "0.0.0.0" And myIdent.CommPermission) Then
                myComInterface.Open()
            End If
        End If
        Debug.Print("StartMonitor: " & myIdent.IPAddress.ToString)
        ' Without communication permission the state is left as it is; ActualizeIdentData forces a
        ' new search once permission is granted.
        If (myIdent.CommPermission) Then
            ' From STOP a search starts via the idle service; from FOUND the ident data is simply
            ' read again. SEARCHING, IDENT and LOST are left alone because an answer is already
            ' pending.
            If (MonitorState = eMonitorState.MONITOR_STOP) Then
                MonitorState = eMonitorState.MONITOR_SEARCHING
                myDataInterface.StartIdleService(Me)
            ElseIf (MonitorState = eMonitorState.MONITOR_FOUND) Then
                MonitorState = eMonitorState.MONITOR_IDENT
                myDataInterface.GetIdentData(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the connection but leaves MonitorState unchanged; since STOP is never set again, this
    ''' closes whenever the monitor has been started at least once.
    ''' </summary>
    Public Sub StopMonitor() Implements iConnectionMonitor.StopMonitor
        If (Not IsNothing(myDataInterface)) Then
            If (MonitorState <> eMonitorState.MONITOR_STOP) Then
                myDataInterface.CommInterface.CommInterface.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the Result value is used. Codes 3, 4 and 5 count as the device not answering; any other
    ''' result, No_Error included, counts as an answer. Answers while STOP are ignored.
    ''' </summary>
    Public Sub GetIdleServiceResult(Result As e_ErrorType, Progmode As Boolean, AccessLevel As Byte, Testmode As Byte, Timeout As Byte) Implements TalriZo.iCallbackDataInterface.GetIdleServiceResult
        If (MonitorState <> eMonitorState.MONITOR_STOP) Then
            If (Result = 5 Or
                 Result = 4 Or
                 Result = 3) Then
                ' A failed idle service marks the device lost from SEARCHING, FOUND or IDENT; only
                ' FOUND reports the loss, because only then had the framework been told the device
                ' exists.
                If (MonitorState = eMonitorState.MONITOR_SEARCHING) Then
                    MonitorState = eMonitorState.MONITOR_LOST
                ElseIf (MonitorState = eMonitorState.MONITOR_FOUND) Then
                    MonitorState = eMonitorState.MONITOR_LOST
                    myFramework.MonitorDeviceLost(ActualIdentification)
                    ' Binds communication to the monitor again so the next search runs through it.
                    myDataInterface.CommInterface.RestrictCommunicationToMonitor(myDataInterface)
                ElseIf (MonitorState = eMonitorState.MONITOR_IDENT) Then
                    MonitorState = eMonitorState.MONITOR_LOST
                End If
            Else
                ' An answer while searching or after a loss asks for the ident data, and
                ' IdentResult completes the move to FOUND. In FOUND or IDENT an answer changes
                ' nothing.
                If (MonitorState = eMonitorState.MONITOR_SEARCHING) Then
                    myDataInterface.GetIdentData(Me)
                    MonitorState = eMonitorState.MONITOR_IDENT
                ElseIf (MonitorState = eMonitorState.MONITOR_LOST) Then
                    myDataInterface.GetIdentData(Me)
                    MonitorState = eMonitorState.MONITOR_IDENT
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Success enriches the device's ident data with the scan data and reports the device found;
    ''' failure starts a new search.
    ''' </summary>
    Public Sub IdentResult(Result As e_ErrorType, IdentData As TalriZo.clsIdentifikation) Implements TalriZo.iCallbackDataInterface.IdentResult
        Debug.Print("Ident Result Adresse: " & myIdent.IPAddress & "  result: " + Result.ToString)
        If (Result = e_ErrorType.No_Error) Then
            ' ReDim with upper bound 3 gives the four slots filled below: 0 IP address, 1 net
            ' mask, 2 gateway, 3 MAC address.
            If (IsNothing(IdentData.CommParameters)) Then
                ReDim IdentData.CommParameters(3)
            End If
            IdentData.CommParameters(0) = myIdent.IPAddress
            IdentData.CommParameters(1) = myIdent.NetMask
            IdentData.CommParameters(2) = myIdent.Gateway
            IdentData.CommParameters(3) = myIdent.MacAddress
            IdentData.BeOnline = True
            ' The device's own default name wins; the scan's default name is used only when the
            ' device reports an empty one.
            If (IdentData.DefaultName = "") Then
                IdentData.DefaultName = myIdent.DefaultDeviceName
            End If
            IdentData.CodierschalterAdr = myIdent.StationAddress
            MonitorTimeout = -1
            ' The device is reported only if an ident was expected (IDENT) or it was already
            ' found; an answer arriving after the state moved to LOST or SEARCHING is not
            ' reported.
            If (MonitorState = eMonitorState.MONITOR_IDENT Or MonitorState = eMonitorState.MONITOR_FOUND) Then
                If Not IsNothing(myFramework) Then
                    MonitorState = eMonitorState.MONITOR_FOUND
                    ActualIdentification = IdentData
                    myFramework.MonitorDeviceFound(ActualIdentification)
                    ' Releases the monitor-only binding now that the device is identified,
                    ' mirroring the binding made in StartMonitor and on loss.
                    myDataInterface.CommInterface.RestrictCommunicationToMonitor(Nothing)
                End If
            End If
        Else
            ' MonitorState is tested as a number here, so any state other than MONITOR_STOP (value
            ' 0) counts as true and restarts the idle service.
            If (MonitorState) Then
                MonitorState = eMonitorState.MONITOR_SEARCHING
                myDataInterface.StartIdleService(Me)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Applies fresh scan data for this device: updates the stored scan data and
    ''' ActualIdentification, moves the state machine on, then retargets the socket. The IP and
    ''' station address from before the update are kept so a change can be detected at the end.
    ''' </summary>
    Public Sub ActualizeIdentData(id As ClsScanDeviceIdent)
        BroadcastAnswer = True
        Dim wasComAllowed = myIdent.CommPermission
        Dim LastIP As String = ActualIdentification.CommParameters(0)
        Dim laststationaddress As UShort = ActualIdentification.CodierschalterAdr
        myIdent = id
        ' Permission going from false to true forces LOST, so the block further down restarts the
        ' search through the idle service.
        If (wasComAllowed = False And myIdent.CommPermission = True) Then
            'reset monitor to lost to force a new search
            MonitorState = eMonitorState.MONITOR_LOST
        End If
        ' Fills the same four CommParameters slots as IdentResult, but always overwrites the
        ' default name with the scan's value.
        If (IsNothing(ActualIdentification.CommParameters)) Then
            ReDim ActualIdentification.CommParameters(3)
        End If
        ActualIdentification.CodierschalterAdr = myIdent.StationAddress
        ActualIdentification.CommParameters(0) = myIdent.IPAddress
        ActualIdentification.CommParameters(1) = myIdent.NetMask
        ActualIdentification.CommParameters(2) = myIdent.Gateway
        ActualIdentification.CommParameters(3) = myIdent.MacAddress
        ActualIdentification.DefaultName = myIdent.DefaultDeviceName
        ActualIdentification.NetzwerkName = myIdent.ProtocolName
        myDataInterface.CommInterface.mySender = myIdent.IPAddress
        If (id.IPAddress <> "0.0.0.0") Then
            ' Only FOUND and STOP get here; if the identification is complete the device is
            ' reported found again, so the framework sees the updated scan data.
            If ((MonitorState <> eMonitorState.MONITOR_SEARCHING) _
                And (MonitorState <> eMonitorState.MONITOR_IDENT) _
                And (MonitorState <> eMonitorState.MONITOR_LOST)) Then
                If (ActualIdentification.isComplete) Then
                    MonitorState = eMonitorState.MONITOR_FOUND
                    myFramework.MonitorDeviceFound(ActualIdentification)
                End If
            End If
            ' While waiting for an ident answer each update counts up MonitorTimeout; see the
            ' field for when the request is repeated.
            If (MonitorState = eMonitorState.MONITOR_IDENT) Then
                MonitorTimeout += 1
                If (MonitorTimeout > 10) Then
                    myDataInterface.GetIdentData(Me)
                End If
            End If
            ' A lost device is searched again on every update that carries an address.
            If (MonitorState = eMonitorState.MONITOR_LOST) Then
                MonitorState = eMonitorState.MONITOR_SEARCHING
                myDataInterface.StartIdleService(Me)
            End If
        End If
        If (Not IsNothing(myDataInterface)) Then
            If (Not IsNothing(myDataInterface.CommInterface)) Then
                myDataInterface.CommInterface.RestrictCommunicationToMonitor(Nothing)
            End If
        End If

        ' ChangeIP retargets the socket first. It is closed only when the IP or station address
        ' changed, so Open then reconnects to the new target; with no change, Open runs on the
        ' connection as it is.
        If id.IPAddress <> "0.0.0.0" Then
            myComInterface.ChangeIP(id.IPAddress, id.StationAddress)
            If (LastIP <> id.IPAddress Or laststationaddress <> id.StationAddress) Then
                myComInterface.Close()
            End If
            myComInterface.Open()
        Else
            myComInterface.Close()
        End If
    End Sub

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

    ''' <summary>
    ''' Answer to the PIN request of a rename. Only the PIN step acts on it: an accepted PIN
    ''' (ShortAck) asks for programming mode, a rejected one ends the rename.
    ''' </summary>
    Public Sub RequestModeResult(Result As e_ErrorType, ShortAck As Boolean, RandomValue As UShort) Implements TalriZo.iCallbackDataInterface.RequestModeResult
        If (ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_PIN) Then
            If (ShortAck = True) Then
                myDataInterface.SetProgrammingMode(Me, True)
                ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_PROGMODE_ON
            Else
                MessageBox.Show("Incorrect PIN!")
                ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_NONE
            End If
        Else
            'wrong Answer, no state for Request Mode
        End If
    End Sub

    Public Sub RX(Result As e_ErrorType, Data() As Byte) Implements TalriZo.iCallbackDataInterface.RX
    End Sub

    ''' <summary>
    ''' Handles the device's name-transfer telegrams during the NAME step. TelType 160 and 161 are
    ''' the only ones looked at; other types, or these types outside the NAME step, are ignored.
    ''' </summary>
    Public Sub ServiceRequestResponseResult(Result As e_ErrorType, TelType As Byte, Cmd As UShort, Para1 As Byte, Para2 As Byte, Data1 As Byte, Data2 As Byte, Data3 As Byte) Implements TalriZo.iCallbackDataInterface.ServiceRequestResponseResult
        If (TelType = 160 Or TelType = 161) Then
            If (ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_NAME) Then
                ' An error result or a command other than 5 aborts the rename and leaves
                ' programming mode.
                If (Result = e_ErrorType.No_Error And Cmd = 5) Then

                    If (TelType = 160) Then
                        ' Para1 is the high byte and Para2 the low byte of the offset; Para1 = 1
                        ' and Para2 = 4 give 1 * 256 + 4 = 260.
                        Dim offset1 As UShort = CInt(Para1 * 256 + Para2)
                        Dim NewNamePart As Byte = Data1
                        ' The name is padded with null characters up to the offset so WriteK10_1
                        ' can be given a string that reaches it; a name of length 18 and offset 20
                        ' gets two nulls.
                        If (ChangeSerialDevTarget.Geraetename.Length < offset1) Then
                            While ChangeSerialDevTarget.Geraetename.Length < offset1
                                ChangeSerialDevTarget.Geraetename = ChangeSerialDevTarget.Geraetename & vbNullChar
                            End While
                        End If
                        ' Sends the name from the given offset; Data1 of the request is passed on
                        ' as the third value.
                        myDataInterface.WriteK10_1(Me, 1, 0, NewNamePart, ChangeSerialDevTarget.Geraetename, offset1)

                    ElseIf (TelType = 161) Then
                        'new category (K9_1) answer to serial name reading
                        If (Data1 < 129) Then
                            Dim offset1 As UShort = CInt(Para1 * 256 + Para2)
                            ' Once offset plus Data1 reaches the name length the whole name is
                            ' confirmed and programming mode is left. For a 20-character name,
                            ' offset 16 with Data1 4 gives 20 and ends the transfer; offset 8 with
                            ' Data1 4 gives 12 and waits for the next answer.
                            If (offset1 + Data1 >= ChangeSerialDevTarget.Geraetename.Length) Then
                                'name part is checked and result is ok:
                                myDataInterface.SetProgrammingMode(Me, False)
                                ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_PROGMODE_OFF
                            End If
                        Else
                            MessageBox.Show("Error during Transfer (Devicename)")
                            ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_NONE
                            myDataInterface.SetProgrammingMode(Me, False)

                        End If
                    End If

                Else
                    'Error Messagebox
                    MessageBox.Show("Error during Transfer (Devicename)")
                    ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_NONE
                    myDataInterface.SetProgrammingMode(Me, False)
                End If
            Else
                'wrong answer
            End If
        End If
    End Sub

    Public Sub ReadK9_1_ResponseResult(Result As e_ErrorType, ID As UShort, offset As UShort, Data() As Byte) Implements TalriZo.iCallbackDataInterface.ReadK9_1_ResponseResult
    End Sub


    Public Sub ServiceRequestResult(Result As e_ErrorType, Data1 As Byte, Data2 As Byte) Implements TalriZo.iCallbackDataInterface.ServiceRequestResult
    End Sub

    ''' <summary>
    ''' Advances the rename after each programming-mode answer. A Data value of 129 is success. In
    ''' PROGMODE_ON it starts the name write; in PROGMODE_OFF it reports the rename and ends the
    ''' sequence; in other states the answer is ignored.
    ''' </summary>
    Public Sub SetProgrammingModeResult(Result As e_ErrorType, Data As Byte) Implements TalriZo.iCallbackDataInterface.SetProgrammingModeResult
        If (ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_PROGMODE_ON) Then
            'after request mode success, set the progmode after that set the new serial
            If (Data = 129) Then    'answer ok
                ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_NAME
                Dim lname As String = ChangeSerialDevTarget.Geraetename_copy
                Dim InfoNumbers(9) As clsInfoNumberContent
                Dim i As UShort = 0

                ' In streaming mode the name is sent in parts driven by
                ' ServiceRequestResponseResult; the state stays NAME and this method ends here
                ' once the read is started.
                If bStreaming_device_name Then
                    Dim tmp = myDataInterface.ReadK10_0(Me, 5)
                    If (tmp = 1) Then
                        'command initiated
                    Else
                        'Error message
                        ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_PROGMODE_OFF
                        myDataInterface.SetProgrammingMode(Me, False)
                        MessageBox.Show("Error Streaming Devicename")
                    End If
                    Exit Sub
                End If 'streamdevicename



                ' The name is padded with null characters to exactly 20 characters; a longer name
                ' is cut to its first 20, since the loop reads only indexes 0 to 19.
                If lname.Length < 20 Then
                    For i = lname.Length To 19
                        lname = lname & vbNullChar
                    Next
                End If
                i = 0
                ' Packs two characters into each of ten 16-bit values, the first character in the
                ' high byte. "AB" gives &H41 * &H100 + &H42 = &H4142, stored in info number 3886
                ' for i = 0 up to 3895 for i = 9.
                While (i <= 9)
                    InfoNumbers(i) = New clsInfoNumberContent
                    Dim PortionLo As UInt16
                    PortionLo = AscW(lname.Chars(2 * i))
                    PortionLo = PortionLo * &H100S
                    PortionLo = PortionLo + AscW(lname.Chars(2 * i + 1))
                    InfoNumbers(i).Content = PortionLo
                    InfoNumbers(i).Result = CType(0, e_ErrorType)
                    InfoNumbers(i).InfoNumber = 3886 + i
                    i += 1
                End While
                ' The write's return value is checked at once; on success ActualIdentification
                ' takes the new names, so the later MonitorRenamed report carries them.
                If (myDataInterface.WriteInfoNumbers_ID(Me, 5, InfoNumbers) = e_ErrorType.No_Error) Then
                    ActualIdentification.Geraetename = ChangeSerialDevTarget.Geraetename
                    ActualIdentification.Geraetename_copy = ChangeSerialDevTarget.Geraetename_copy
                    ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_PROGMODE_OFF
                    myDataInterface.SetProgrammingMode(Me, False)
                Else
                    MessageBox.Show("Error during Transfer (Devicename)")
                    ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_NONE
                    myDataInterface.SetProgrammingMode(Me, False)
                End If
            Else
                'error Messagebox
                MessageBox.Show("Error no Progmode")
                ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_NONE
            End If
        Else
            If (ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_PROGMODE_OFF) Then
                If (Data = 129) Then
                    ' Programming mode is off again; the framework receives ActualIdentification
                    ' with the name copied in after the write.
                    myFramework.MonitorRenamed(ActualIdentification)
                    ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_NONE

                Else
                    'Error Messagebox
                    MessageBox.Show("Error no Progmode OFF")
                    ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_NONE
                End If
            Else
                'wrong state for setprogmode
            End If
        End If
    End Sub


    Public Sub WriteInfoNumbers_ID_Result(Result As e_ErrorType, ID As UShort, ByRef Contents() As clsInfoNumberContent) Implements iCallbackDataInterface.WriteInfoNumbers_ID_Result
    End Sub

    Public Sub WriteInfoNumbersResult(Result As e_ErrorType, ByRef Contents() As clsInfoNumberContent) Implements iCallbackDataInterface.WriteInfoNumbersResult
    End Sub


    ''' <summary>
    ''' Copies the scan's station and network data into ActualIdentification; the connection itself
    ''' is not built until StartMonitor.
    ''' </summary>
    Public Sub New(ident As ClsScanDeviceIdent)
        myIdent = ident
        ActualIdentification.CodierschalterAdr = myIdent.StationAddress
        ActualIdentification.CommParameters(0) = myIdent.IPAddress
        ActualIdentification.CommParameters(1) = myIdent.NetMask
        ActualIdentification.CommParameters(2) = myIdent.Gateway
        ActualIdentification.CommParameters(3) = myIdent.MacAddress
    End Sub
    ''' <summary>
    ''' Returns Nothing here: no network scan is made by this monitor.
    ''' </summary>
    Public Function GetNetworkDevices() As ClsScanDeviceIdent() Implements iConnectionMonitor.GetNetworkDevices
        Return Nothing
    End Function

    ''' <summary>
    ''' Network settings and serial numbers cannot be changed through this monitor; both requests
    ''' return ErrReferencing.
    ''' </summary>
    Public Function ChangeNetworkDevice(TargetMacAddress As String, target As ClsScanDeviceIdent) As e_ErrorType Implements iConnectionMonitor.ChangeNetworkDevice
        Return e_ErrorType.ErrReferencing
    End Function

    Public Function ChangeNetworkDeviceSerial(target As TalriZo.clsIdentifikation, PIN As UShort) As e_ErrorType Implements iConnectionMonitor.ChangeNetworkDeviceSerial
        Return e_ErrorType.ErrReferencing
    End Function
    ''' <summary>
    ''' Starts a rename by requesting the PIN mode. A value of 1 from RequestMode means the request
    ''' went out; the target and streaming flag are stored and RequestModeResult continues the
    ''' sequence. The device parameter is not used.
    ''' </summary>
    Public Function ChangeMidafenDeviceName(target As clsIdentifikation, PIN As UShort, Optional device As String = "") As e_ErrorType Implements iConnectionMonitor.ChangeMidafenDeviceName
        ' Refuses a second rename while one is in progress, so ChangeSerialDevTarget is not
        ' replaced mid-sequence.
        If (ChangeSerialDevState <> eChangeSerialDevState.ChangeSerialDev_NONE) Then
            Return e_ErrorType.ErrCollision
        End If
        Dim result As UShort = myDataInterface.RequestMode(Me, 10, 0, PIN) ' ID 10 etc random value for testing now, 
        If (result = 1) Then
            ChangeSerialDevState = eChangeSerialDevState.ChangeSerialDev_PIN
            ChangeSerialDevTarget = target
            bStreaming_device_name = target.Streaming_Device_name
            Return e_ErrorType.No_Error
        Else
            'request failed
            Return e_ErrorType.ErrTimeout
        End If
    End Function
    ''' <summary>
    ''' Sends nothing and returns the default (zero) value of e_ErrorType.
    ''' </summary>
    Public Function SendBlinkCommand(bIP As Boolean, blinkOn As Boolean, reference As String) As e_ErrorType Implements iConnectionMonitor.SendBlinkCommand
        Dim retVal As e_ErrorType
        Return retVal
    End Function

    ''' <summary>
    ''' A found event is fed through the idle-service logic as a successful answer, which in
    ''' SEARCHING or LOST asks for the ident data.
    ''' </summary>
    Public Sub MonitorDeviceFound(identification As TalriZo.clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceFound
        GetIdleServiceResult(e_ErrorType.No_Error, False, 0, 0, 0)
    End Sub
    ''' <summary>
    ''' Forwards the monitor's own ActualIdentification, not the one passed in.
    ''' </summary>
    Public Sub MonitorRenamed(identification As TalriZo.clsIdentifikation) Implements iConnectionMonitorEvent.MonitorRenamed
        'does not happen here
        myFramework.MonitorRenamed(ActualIdentification)
    End Sub


    ''' <summary>
    ''' A lost event is fed through the same idle-service logic with ErrTimeout as the result, and
    ''' the broadcast flag is cleared.
    ''' </summary>
    Public Sub MonitorDeviceLost(identification As TalriZo.clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceLost
        GetIdleServiceResult(e_ErrorType.ErrTimeout, False, 0, 0, 0)
        BroadcastAnswer = False
    End Sub

    Public Sub MonitorDeviceBlinkON(bBlink As Boolean, identification As TalriZo.clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceBlinkON
        ' Only changes of the blink state are forwarded: two True reports in a row reach the
        ' framework once.
        If (BlinkONFromDevice <> bBlink) Then
            myFramework.MonitorDeviceBlinkON(bBlink, ActualIdentification)
            BlinkONFromDevice = bBlink
        End If  'else redundant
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

''' <summary>
''' Monitor used with no connection. StartMonitor builds a serializer whose communication interface
''' is Nothing, so a serializer exists for offline work; no device is ever reported online, change
''' requests return ErrReferencing, and every data-interface callback is ignored.
''' </summary>
Public Class ClsMonitorOffline
    Implements iConnectionMonitor, TalriZo.iCallbackDataInterface
    ''' <summary>
    ''' Created by StartMonitor only when a framework is set; Serializer reads it, so Framework and
    ''' StartMonitor come first.
    ''' </summary>
    Dim myDataInterface As clsDataInterfaceChipCom = Nothing
    Dim myFramework As iConnectionMonitorEvent = Nothing
    ReadOnly Property Serializer(device As TalriZo.clsIdentifikation) As clsSerializer Implements iConnectionMonitor.Item
        Get
            Return myDataInterface.CommInterface
        End Get
    End Property

    WriteOnly Property Framework As iConnectionMonitorEvent Implements iConnectionMonitor.Framework
        Set(value As iConnectionMonitorEvent)
            myFramework = value
        End Set
    End Property

    ReadOnly Property COMStr As String Implements iConnectionMonitor.COMStr
        Get
            Return "Offline"
        End Get
    End Property

    Public Sub StartMonitor() Implements iConnectionMonitor.StartMonitor
        ' The serializer is bound to this monitor's data interface and given no communication
        ' interface at all.
        If (Not IsNothing(myFramework)) Then
            myDataInterface = New clsDataInterfaceChipCom()
            myDataInterface.CommInterface = New clsSerializer
            myDataInterface.CommInterface.myTracer = CentralTrace
            myDataInterface.CommInterface.mySender = "Offline"
            myDataInterface.CommInterface.RestrictCommunicationToMonitor(myDataInterface)
            myDataInterface.CommInterface.CommInterface = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Nothing to close, since no connection is opened.
    ''' </summary>
    Public Sub StopMonitor() Implements iConnectionMonitor.StopMonitor
    End Sub

    Public Sub GetIdleServiceResult(Result As e_ErrorType, Progmode As Boolean, AccessLevel As Byte, Testmode As Byte, Timeout As Byte) Implements TalriZo.iCallbackDataInterface.GetIdleServiceResult
    End Sub

    Public Sub IdentResult(Result As e_ErrorType, IdentData As TalriZo.clsIdentifikation) Implements TalriZo.iCallbackDataInterface.IdentResult
    End Sub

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
    ''' <summary>
    ''' Identifies this monitor as the offline connector.
    ''' </summary>
    Public Function InterfaceType() As iCommunication.e_Connector Implements iConnectionMonitor.InterfaceType
        Return iCommunication.e_Connector.OFFLINE
    End Function

    ''' <summary>
    ''' No device is ever online, so Nothing is returned rather than an empty array.
    ''' </summary>
    Public Function GetOnlineDevices() As TalriZo.clsIdentifikation() Implements iConnectionMonitor.GetOnlineDevices
        Return Nothing
    End Function

    Public Function GetNetworkDevices() As ClsScanDeviceIdent() Implements iConnectionMonitor.GetNetworkDevices
        Return Nothing
    End Function

    Public Function ChangeNetworkDevice(TargetMacAddress As String, target As ClsScanDeviceIdent) As e_ErrorType Implements iConnectionMonitor.ChangeNetworkDevice
        Return e_ErrorType.ErrReferencing
    End Function

    Public Function ChangeNetworkDeviceSerial(target As TalriZo.clsIdentifikation, PIN As UShort) As e_ErrorType Implements iConnectionMonitor.ChangeNetworkDeviceSerial
        Return e_ErrorType.ErrReferencing
    End Function
    ''' <summary>
    ''' Renaming needs a connected device, so the request is refused with ErrReferencing.
    ''' </summary>
    Public Function ChangeMidafenDeviceName(target As clsIdentifikation, PIN As UShort, Optional device As String = "") As e_ErrorType Implements iConnectionMonitor.ChangeMidafenDeviceName
        Return e_ErrorType.ErrReferencing
    End Function
    ''' <summary>
    ''' Blinking needs a device to answer, so the request always reports ErrTimeout.
    ''' </summary>
    Public Function SendBlinkCommand(bIP As Boolean, blinkOn As Boolean, reference As String) As e_ErrorType Implements iConnectionMonitor.SendBlinkCommand
        Return e_ErrorType.ErrTimeout
    End Function

    Public Sub ReadK9_1_FSOE_Result(Result As e_ErrorType, ID As UShort, offset As UShort, Data() As Byte) Implements iCallbackDataInterface.ReadK9_1_FSOE_Result
    End Sub

    Public Sub ReadK9_0_FSOE_Result(Result As e_ErrorType, ID As UShort, Len As UShort, nn As Byte, access As Byte) Implements iCallbackDataInterface.ReadK9_0_FSOE_Result
    End Sub

    Public Sub ReadK10_0_FSOE_Result(Result As e_ErrorType, ID As UShort, Len As UShort, nn As Byte, access As Byte) Implements iCallbackDataInterface.ReadK10_0_FSOE_Result
    End Sub

    Public Sub WriteK10_1_FSOE_Result(Result As e_ErrorType, ID As UShort, offset As UShort, Anz As Byte) Implements iCallbackDataInterface.WriteK10_1_FSOE_Result

    End Sub
End Class
