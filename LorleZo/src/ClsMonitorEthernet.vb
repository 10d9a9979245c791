' Finds devices on an Ethernet network over UDP and keeps one ClsMonitorEthernetSingle per device
' in a dictionary keyed by MAC address string. StartMonitor binds the UDP client and starts a
' background worker, ThreadProc, which steps a small state machine about every 100 ms: it sends
' the search frame, collects answers for up to 100 passes while creating or updating per-MAC
' monitors, and sends any config frame queued by ChangeNetworkDevice and waits for its answer.
' Callers reach a device through Serializer and list devices through GetOnlineDevices and
' GetNetworkDevices. The per-device monitors report back through the iConnectionMonitorEvent
' methods, which pass each event on to the Framework object. The dictionary is the shared state:
' the worker, Serializer and the listing methods lock on it, and ChangeNetworkDevice hands its
' frame to the worker through ConfigFrame, bConfigFrame and ConfigResult.
Imports System.IO.Ports
Imports System.Threading
Imports TalriZo
Imports TalriZo.Types

Public Class ClsMonitorEthernet
    Implements iConnectionMonitor, iConnectionMonitorEvent

#Region "Framework - Zugriff"
    ''' <summary>
    ''' Receiver of all device events forwarded by the Monitor* methods below. It must be set before
    ''' any per-device monitor raises an event, because the forwarding methods call it without a
    ''' check.
    ''' </summary>
    Private myFramework As iConnectionMonitorEvent = Nothing
    Public WriteOnly Property Framework() As iConnectionMonitorEvent Implements iConnectionMonitor.Framework
        Set(ByVal value As iConnectionMonitorEvent)
            myFramework = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Per-device monitors. Entries from the search scan are keyed by the MAC the device announced,
    ''' and entries made by Serializer are keyed by device.CommParameters(3). Several worker steps
    ''' look entries up by myIdent.MacAddress, so they rely on the key and the ident MAC being the
    ''' same string.
    ''' </summary>
    Private myMonitors As Dictionary(Of String, ClsMonitorEthernetSingle)

    ''' <summary>
    ''' Returns the serializer for a device, or Nothing. The lookup goes first by MAC
    ''' (CommParameters(3)) and then by IP (CommParameters(0)); a new monitor is built only when
    ''' neither matches.
    ''' </summary>
    Public ReadOnly Property Serializer(ByVal device As clsIdentifikation) As clsSerializer Implements iConnectionMonitor.Item
        Get
            Dim lpMonitor As ClsMonitorEthernetSingle
            ' The worker thread enumerates and adds to the same dictionary.
            SyncLock myMonitors
            For Each scanvalue As KeyValuePair(Of String, ClsMonitorEthernetSingle) In myMonitors
                ' A MAC match wins even if the IP has changed, so a known device keeps its
                ' existing monitor.
                If scanvalue.Value.myIdent.MacAddress = device.CommParameters(3) Then
                    Return scanvalue.Value.Serializer(device)
                End If
            Next

            'Serializer für device suchen, und wenn es noch keinen gibt, dann anlegen:
            'Aber nur, wenn es so einen MAC-Unabhängig noch nicht gibt:
            'Wenn es den IP schon mit anderm Mac gibt, dann schon vorhanden > geht nur über CommPermission
            For Each scanvalue As KeyValuePair(Of String, ClsMonitorEthernetSingle) In myMonitors
                ' Same IP but a different MAC: no second monitor is made for that address, and the
                ' caller gets Nothing.
                If scanvalue.Value.myIdent.IPAddress = device.CommParameters(0) Then
                    Return Nothing
                End If
            Next

            ' The ident is built from the caller's parameter array rather than from a scan answer,
            ' so this monitor can exist before the device has answered any search.
            Dim myIdent As New ClsScanDeviceIdent(device.CommParameters)
            myIdent.StationAddress = device.CodierschalterAdr'meist 1

            lpMonitor = New ClsMonitorEthernetSingle(myIdent)
            lpMonitor.ActualIdentification = device' für den Namen der Info
            lpMonitor.Framework = Me
            ' The monitor is started before it is added, while the lock is held, so the worker
            ' cannot see it half-built.
            lpMonitor.StartMonitor()
            Debug.Print("Serializer monitors.add mac=" & myIdent.MacAddress & " ip=" & myIdent.IPAddress)
            ' Add throws if this key already exists, which can happen when the scan stored the
            ' device under an announced MAC that differs from myIdent.MacAddress.
            myMonitors.Add(device.CommParameters(3), lpMonitor)

            Return lpMonitor.Serializer(device)
            End SyncLock
        End Get
    End Property



#Region "Socket Enumeration"
    'Eine Thrwad der für jede STation eine Instanz als eigenständigen Monitor verwaltet

#End Region

#Region "iMonitor"
    ''' <summary>
    ''' The Ethernet monitor has no COM port, so a fixed text is returned.
    ''' </summary>
    Public ReadOnly Property COMStr() As String Implements iConnectionMonitor.COMStr
        Get
            COMStr = "IP??"
        End Get
    End Property

    ''' <summary>
    ''' Bound to local port 1999 in StartMonitor and closed in StopMonitor. The worker uses it to
    ''' send and receive, and ChangeNetworkDevice and SendBlinkCommand use it to send.
    ''' </summary>
    Private myUDPClient As System.Net.Sockets.UdpClient = Nothing
    ''' <summary>
    ''' Destination of every frame this class sends: search, config and blink frames all go to the
    ''' same scan address.
    ''' </summary>
    Private myEndPointSend As System.Net.IPEndPoint
    ''' <summary>
    ''' Lifecycle of the worker, with the values listed in StartMonitor. ThreadProc loops only while
    ''' the value is below 2.
    ''' </summary>
    Private ThreadState As Integer = 0
    ''' <summary>
    ''' Worker step. 0 waits to send, 1 collects search answers, 2 waits for the config answer, 3
    ''' does nothing, and 10 forces an immediate search and a restart of all monitors.
    ''' </summary>
    Private ScanState As Integer = 0
    ''' <summary>
    ''' Used both as the sleep time in milliseconds and as the number of passes in the search answer
    ''' window, so the window is about 100 × 100 ms = 10 s.
    ''' </summary>
    Private Const DEVICESEARCHCOUNTER = 100
    ''' <summary>
    ''' Built by ChangeNetworkDevice and sent by the worker; it is valid only while bConfigFrame is
    ''' True.
    ''' </summary>
    Private ConfigFrame() As Byte

    ''' <summary>
    ''' Handshake flag. ChangeNetworkDevice sets it to queue ConfigFrame, and the worker clears it
    ''' when a valid answer arrives.
    ''' </summary>
    Private bConfigFrame As Boolean = False
    ''' <summary>
    ''' er_ComPortUnknownDefective doubles as the "no answer yet" marker that ChangeNetworkDevice
    ''' waits on.
    ''' </summary>
    Private ConfigResult As e_ErrorType = e_ErrorType.er_ComPortUnknownDefective


    ''' <summary>
    ''' Body of the background worker. Each pass runs one state step while holding the dictionary
    ''' lock and then sleeps 100 ms outside the lock, so the other methods can get the lock between
    ''' passes.
    ''' </summary>
    Public Sub ThreadProc()

        ScanState = 0
        ' Starting at 10 delays the first search by 10 passes, about 1 s.
        Dim callcounter As Integer = 10
        ' Set by state 10. After the next search frame has been sent, every monitor is restarted
        ' once.
        Dim bActivate As Boolean = False

        Try
            'Backgroundtask 
            While ThreadState < 2

                SyncLock myMonitors
                Select Case ScanState
                    Case 0
                        'Demand Scan-Frame senden
                        callcounter -= 1
                        ' State 0 counts down to zero and then sends one frame. A queued config
                        ' frame takes priority over the search frame.
                        If callcounter = 0 Then
                            If bConfigFrame Then
                                modCommon.CentralTrace.TraceFrame("DeviceConfig:", Nothing, ConfigFrame)
                                myUDPClient.Send(ConfigFrame, ConfigFrame.Length, myEndPointSend)
                                ' The answer window for the config frame is 10 passes, counted
                                ' down in state 2.
                                ScanState = 2
                                callcounter = 10
                            Else
                                'map.broadcast = false
                                For Each mapItem As KeyValuePair(Of String, ClsMonitorEthernetSingle) In myMonitors
                                    ' Cleared before each search. Only monitors created from an
                                    ' answer in state 1 set it back to True here, and
                                    ' GetNetworkDevices reads it.
                                    mapItem.Value.BroadcastAnswer = False
                                Next

                                ' The search frame is the ASCII header followed by one byte of
                                ' value 1, 9 bytes in all. Answers whose first byte is 1 are
                                ' skipped below.
                                Dim ident As String = "EKBCSOFT" & Chr(1)
                                Dim myFrame(ident.Length - 1) As Byte
                                For i As Integer = 0 To ident.Length - 1
                                    myFrame(i) = Asc(ident.Chars(i))
                                Next

                                modCommon.CentralTrace.TraceFrame("DeviceSearch:", Nothing, myFrame)

                                'UDP.BegionSend
                                Try
                                    myUDPClient.Send(myFrame, myFrame.Length, myEndPointSend)
                                    ScanState = 1
                                    ' After a successful send, state 1 listens for 100 passes.
                                    callcounter = DEVICESEARCHCOUNTER
                                    'UDP.EndSend
                                Catch ex As Exception
                                    'Bei anderer DB gibt es zwei Windows, und das daueraufraufen stört nur
                                    ScanState = 0
                                    ' A failed send retries only after 100 passes, and the message
                                    ' box is shown from this worker thread.
                                    callcounter = DEVICESEARCHCOUNTER
                                    MessageBox.Show("Still Connected, but the Send would block")
                                End Try
                                ' Restarts follow the send, so the monitors begin after a fresh
                                ' search request has gone out.
                                If bActivate Then
                                    bActivate = False
                                    For Each mapitem As KeyValuePair(Of String, ClsMonitorEthernetSingle) In myMonitors
                                        mapitem.Value.StartMonitor()
                                    Next
                                End If
                            End If
                        End If

                    Case 1 'up to n millisec Answerwindow
                        ' A config request queued during the answer window cuts the window short.
                        ' Counter 1 makes state 0 send on the very next pass.
                        If bConfigFrame Then
                            callcounter = 1
                            ScanState = 0
                        Else
                            Dim ip As New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0)

                            ' Drains every datagram that is waiting in this pass. The sender
                            ' endpoint in ip is not used further; each device is identified by the
                            ' ident data in its frame.
                            While myUDPClient.Available > 0
                                Dim receiveBytes As Byte() = myUDPClient.Receive(ip)

                                ' Frames of 9 bytes or fewer cannot be an ident answer. Frames
                                ' starting with 1 are also skipped, which filters out a copy of
                                ' this class's own search frame.
                                If (receiveBytes.Length > 9) And (receiveBytes(0) <> &H1) Then
                                    modCommon.CentralTrace.TraceFrame("DeviceSearch:", True, receiveBytes)

                                    Dim ik As New ClsScanDeviceIdent(receiveBytes)
                                    If ik.isValidIdent Then
                                        'Monitor mit ident-mac herausfinden:
                                        Dim MacAddr As String = ik.MacAddress
                                        Dim bActivate1 As Boolean = False
                                        ' The prints list the announced ident and every current
                                        ' key, for tracing.
                                        Debug.Print("Found IDENT mac=" & ik.MacAddress & "  ip=" & ik.IPAddress & ": " & Hex(ik.StationAddress))
                                        Debug.Print(myMonitors.Values.Count.ToString)
                                        For Each mapitem As KeyValuePair(Of String, ClsMonitorEthernetSingle) In myMonitors
                                            Debug.Print(mapitem.Key)
                                        Next
                                        If ik.IPAddress <> "0.0.0.0" Then

                                            For Each mapItem As KeyValuePair(Of String, ClsMonitorEthernetSingle) In myMonitors
                                                ' Compares against the IP the caller's
                                                ' identification holds (CommParameters(0)), not the
                                                ' monitor's scan ident. A conflicting monitor has
                                                ' its permission revoked and is stopped, but it
                                                ' stays in the dictionary.
                                                If mapItem.Value.ActualIdentification.CommParameters(0) = ik.IPAddress Then
                                                    'Zwei Geräte mit selber IP - kann nicht sein:
                                                    If mapItem.Value.ActualIdentification.CommParameters(3) <> ik.MacAddress Then
                                                        'Device mit anderem Mac und selber IP
                                                        myMonitors.Item(mapItem.Value.myIdent.MacAddress).myIdent.CommPermission = False
                                                        ' The lookup by myIdent.MacAddress throws
                                                        ' KeyNotFoundException if that monitor was stored
                                                        ' under a different key. The outer Catch then sets
                                                        ' ThreadState to 3 and ends the worker.
                                                        myMonitors.Item(mapItem.Value.myIdent.MacAddress).StopMonitor()
                                                    Else
                                                        'Merken, gleiche mac und gleiche ip:
                                                        If mapItem.Value.ActualIdentification.CodierschalterAdr <> ik.StationAddress Then
                                                            ' Same MAC and same IP but a different station
                                                            ' address, for example 1 expected and 2 announced,
                                                            ' means the identification no longer fits, so this
                                                            ' monitor stops as well.
                                                            myMonitors.Item(mapItem.Value.myIdent.MacAddress).myIdent.CommPermission = False
                                                            myMonitors.Item(mapItem.Value.myIdent.MacAddress).StopMonitor()
                                                        End If
                                                    End If
                                                End If
                                            Next
                                        Else
                                            'Ohne IP kann ich mich nicht verbinden
                                            ik.CommPermission = False
                                        End If

                                        ' A known MAC keeps its monitor and only gets the new
                                        ' ident data. If its CommPermission was False, it is
                                        ' started again after the update. Without an IP the
                                        ' permission stays False.
                                        If myMonitors.ContainsKey(MacAddr) Then
                                            If myMonitors.Item(MacAddr).myIdent.CommPermission = False Then
                                                bActivate1 = True
                                            End If
                                            ik.CommPermission = (ik.IPAddress <> "0.0.0.0")
                                            myMonitors.Item(MacAddr).ActualizeIdentData(ik)
                                            Debug.Print("myMonitors.ActualizeIdentData")

                                        Else
                                            'new one
                                            Debug.Print("Monitors.add NEW mac=" & ik.MacAddress & "  ip=" & Hex(ik.StationAddress))
                                            ' A monitor found by the scan gets no
                                            ' ActualIdentification here, unlike one made by
                                            ' Serializer.
                                            Dim ike As New ClsMonitorEthernetSingle(ik)
                                            ike.BroadcastAnswer = True
                                            ike.Framework = Me
                                            myMonitors.Add(MacAddr, ike)
                                            ik.CommPermission = (ik.IPAddress <> "0.0.0.0")
                                            bActivate1 = True
                                        End If
                                        If bActivate1 Then
                                            ' Starts a monitor only when it is new or was blocked
                                            ' before. An already running monitor is left alone and
                                            ' only receives the new ident data.
                                            myMonitors.Item(MacAddr).StartMonitor()
                                        End If
                                    Else
                                        'ungültiger Ident 
                                    End If
                                End If
                            End While
                            'Timeout
                            If callcounter > 0 Then
                                ' Counts down the 100-pass window. Afterwards state 0 waits
                                ' another 10 passes, so a new search goes out about every 11 s.
                                callcounter -= 1
                            End If
                            If callcounter = 0 Then
                                ScanState = 0
                                callcounter = 10
                            End If
                        End If

                    Case 2
                        'liest den Configuration-Frame
                        Dim ip As New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0)

                        ' Reads at most one datagram per pass, unlike state 1.
                        If myUDPClient.Available > 0 Then
                            Dim receiveBytes As Byte() = myUDPClient.Receive(ip)

                            If (receiveBytes.Length > 9) And (receiveBytes(0) <> &H1) Then
                                modCommon.CentralTrace.TraceFrame("DeviceConfig:", True, receiveBytes)
                                Dim devResult As New ClsDeviceResult(receiveBytes)
                                If devResult.isValidService Then
                                    ' Maps the device's numeric service result to e_ErrorType by
                                    ' its text form, so the value must name or number an existing
                                    ' member, or Parse throws and ends the worker through the
                                    ' outer Catch.
                                    ConfigResult = [Enum].Parse(GetType(e_ErrorType), devResult.ServiceResult.ToString())
                                    bConfigFrame = False
                                    ScanState = 0
                                    ' Counter 1 makes state 0 send a search on the next pass, so
                                    ' the device can be found again under its new settings.
                                    callcounter = 1
                                    ' The answer is in: the timeout count below must not overwrite it.
                                    Exit Select
                                Else
                                    'unverständlicherFrame:
                                    Debug.Print("Frame hatte falsches Format")
                                End If
                            End If
                        End If
                        ' Invalid or missing answers use up the 10-pass window, about 1 s.
                        If callcounter > 0 Then
                            callcounter -= 1
                        End If
                        If callcounter = 0 Then
                            'unverständlicherFrame:
                            ConfigResult = e_ErrorType.er_ComPortConfigAnswerTimeOut
                            ScanState = 0
                            callcounter = 10
                        End If

                    ' State 3 has no action: the worker just sleeps each pass.
                    Case 3
                        'unknown state

                    Case 10
                        ' Requested by StartMonitor on a running worker. The next pass sends a
                        ' search at once, and bActivate then restarts all monitors.
                        ScanState = 0
                        callcounter = 1
                        bActivate = True
                End Select
                End SyncLock

                Thread.Sleep(DEVICESEARCHCOUNTER)
            End While

        Catch ex As Exception
            ' Any exception ends the loop and leaves ThreadState at 3, which makes StartMonitor do
            ' nothing until StopMonitor resets it to 0.
            modCommon.GlobalCatch(ex)
            Debug.Print(ex.Message)
            ThreadState = 3

        End Try
        ' An ordinary stop sets 0 here, which ends StopMonitor's wait loop early.
        If ThreadState = 2 Then ThreadState = 0

        Thread.Sleep(DEVICESEARCHCOUNTER)

    End Sub

    ''' <summary>
    ''' Starts the worker only from state 0. Calling it while the worker runs asks for a new search
    ''' and a restart of all monitors instead.
    ''' </summary>
    Public Sub StartMonitor() Implements iConnectionMonitor.StartMonitor

        ' ThreadState: 0 stopped, 1 running, 2 stop requested, 3 failed. Port 1999 is the local
        ' bind port; the scan goes to INI ScanAddress, "address" or "address:port" (port 1999 where
        ' none is given): "255.255.255.255" broadcasts to the network, the default
        ' "127.255.255.255:1998" keeps it on this machine. Binding throws if another socket holds 1999.
        If ThreadState = 0 Then
            myUDPClient = New System.Net.Sockets.UdpClient(1999)
            myUDPClient.EnableBroadcast = True
            Dim sScan() As String = Split(INI("ScanAddress", "127.255.255.255:1998"), ":")
            myEndPointSend = New System.Net.IPEndPoint(System.Net.IPAddress.Parse(sScan(0)), If(sScan.Length > 1, CInt(sScan(1)), 1999))
            ' The device monitors' serializers are made on the worker thread: they answer on this one.
            If Not IsNothing(SynchronizationContext.Current) Then clsSerializer.UIContext = SynchronizationContext.Current
            ' Set before the thread starts, so the worker's loop condition already holds on its
            ' first check.
            ThreadState = 1

            'Das Thread crated als Hintergrundthread die Verwaltungsinstanzen der Devices
            'messen auch den durchsatz
            Dim myThread As New Thread(AddressOf ThreadProc)
            ' As a background thread, the worker does not keep the process alive on exit.
            myThread.IsBackground = True
            myThread.Start()

        ElseIf ThreadState = 1 Then
            'Der Thread ist schon unterwegs, aber Search ist zurückgesetzt:
            ScanState = 10
        Else
            'Aktueller Status keine Aktion
        End If
    End Sub

    ''' <summary>
    ''' Stops the worker, closes the socket, stops every device monitor and empties the dictionary.
    ''' </summary>
    Public Sub StopMonitor() Implements iConnectionMonitor.StopMonitor
        'für den kompletten Monitor stopen (wegen Disposing)
        ThreadState = 2
        ' Waits at most 10 passes of the worker, which checks ThreadState once per pass.
        Dim ti As Integer = 10
        ' The loop ends as soon as the worker sets ThreadState to 0 after seeing the request. With
        ' 10 tries it waits at most about 1 s.
        While ThreadState = 2 And ti > 0
            System.Threading.Thread.Sleep(DEVICESEARCHCOUNTER)
            ti -= 1
        End While
        If Not IsNothing(myUDPClient) Then
            myUDPClient.Close()
        End If
        For Each mapItem As KeyValuePair(Of String, ClsMonitorEthernetSingle) In myMonitors
            mapItem.Value.StopMonitor()
        Next
        myMonitors.Clear()
        ' Forces 0 even when the worker failed with 3 or did not answer in time, so StartMonitor
        ' can bind a new client afterwards.
        ThreadState = 0
    End Sub

#End Region

    Public Sub New()
        ' Created here because every other member, including every SyncLock, needs a non-null
        ' dictionary.
        myMonitors = New Dictionary(Of String, ClsMonitorEthernetSingle)
    End Sub

#Region "Versionsabhängige Signaturen (iMonitor)"
    'Mapper soll die *Monitore abfragen (enumerieren):
    Public Function InterfaceType() As iCommunication.e_Connector Implements iConnectionMonitor.InterfaceType
        InterfaceType = iCommunication.e_Connector.ETHERNET
    End Function

    ''' <summary>
    ''' Each monitor contributes at most one entry, the first element of its own array, and monitors
    ''' that return Nothing are skipped. For example, three monitors with one returning Nothing give
    ''' an array of length 2.
    ''' </summary>
    Function GetOnlineDevices() As clsIdentifikation() Implements iConnectionMonitor.GetOnlineDevices
        Dim res() As clsIdentifikation = {}
        SyncLock myMonitors
        For Each mapItem As KeyValuePair(Of String, ClsMonitorEthernetSingle) In myMonitors
            Dim lp As clsIdentifikation() = mapItem.Value.GetOnlineDevices
            If Not IsNothing(lp) Then
                ' ReDim Preserve grows the array by one slot per added entry; an empty result is
                ' an array of length 0, not Nothing.
                ReDim Preserve res(res.Length)
                res(res.Length - 1) = lp(0)
            End If
        Next
        End SyncLock
        Return res
    End Function

    ''' <summary>
    ''' Lists devices that answered the search as new monitors (BroadcastAnswer True) but have no
    ''' online device yet, returning their scan idents.
    ''' </summary>
    Public Function GetNetworkDevices() As ClsScanDeviceIdent() Implements iConnectionMonitor.GetNetworkDevices
        Dim res() As ClsScanDeviceIdent = {}
        SyncLock myMonitors
        For Each mapItem As KeyValuePair(Of String, ClsMonitorEthernetSingle) In myMonitors
            If IsNothing(mapItem.Value.GetOnlineDevices) Then
                If mapItem.Value.BroadcastAnswer Then
                    ReDim Preserve res(res.Length)
                    res(res.Length - 1) = mapItem.Value.myIdent
                End If
            End If
        Next
        End SyncLock
        Return res
    End Function

    ''' <summary>
    ''' This and the three methods below forward events from the per-device monitors unchanged to
    ''' myFramework.
    ''' </summary>
    Public Sub MonitorDeviceFound(ByVal identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceFound
        myFramework.MonitorDeviceFound(identification)
    End Sub

    Public Sub MonitorRenamed(ByVal identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorRenamed
        myFramework.MonitorRenamed(identification)
    End Sub

    Public Sub MonitorDeviceLost(ByVal identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceLost
        myFramework.MonitorDeviceLost(identification)
    End Sub

    Public Sub MonitorDeviceBlinkON(bBlink As Boolean, ByVal identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceBlinkON
        myFramework.MonitorDeviceBlinkON(bBlink, identification)
    End Sub

    ''' <summary>
    ''' Queues a config frame for the device with the given MAC and blocks until the worker reports
    ''' an answer, a timeout or a stop. The device's monitor is then removed, so the next search can
    ''' find it again.
    ''' </summary>
    Public Function ChangeNetworkDevice(ByVal TargetMacAddress As String, ByVal target As ClsScanDeviceIdent) As e_ErrorType Implements iConnectionMonitor.ChangeNetworkDevice

        ' Before StartMonitor there is no client, and the enum's default value is returned.
        If IsNothing(myUDPClient) Then
            Return Nothing
        End If
        ' Only one config frame can be pending at a time, because ConfigFrame and ConfigResult are
        ' single fields.
        If bConfigFrame Then
            'Hier kann nur einer senden
            Return e_ErrorType.er_ComPortUnknownDefective
        End If


        'Configurationseinstellung aufbauen:
        Dim ident As String = "EKBCSOFT"

        ' The frame length is 8 header + 1 command + 6 MAC + 12 for IP, mask and gateway + 2
        ' station + 1 flag + the name length. A 5-character name gives 35 bytes.
        ReDim ConfigFrame(ident.Length - 1 + 1 + 6 + 4 * 3 + 2 + 1 + target.DefaultDeviceName.Length)

        For i As Integer = 0 To ident.Length - 1
            ConfigFrame(i) = Asc(ident.Chars(i))
        Next
        Dim Index As Integer = ident.Length
        ConfigFrame(Index) = 5 'Config request ()
        Index += 1


        Dim strIP As String = TargetMacAddress
        For i As Integer = 0 To 5
            ' Takes two hex digits and skips them plus one separator character, so
            ' "00:1A:2B:3C:4D:5E" gives 0x00, 0x1A, 0x2B, 0x3C, 0x4D, 0x5E.
            ConfigFrame(Index) = CByte("&H" & Left(strIP, 2))
            Index += 1
            strIP = Mid(strIP, 4)
        Next

        ' A trailing dot lets every octet end at a dot. "192.168.1.20." gives 192, 168, 1, 20,
        ' with each text converted implicitly to a byte.
        strIP = target.IPAddress & "."
        For i As Integer = 0 To 3
            Dim p As Integer = strIP.IndexOf(".")
            ConfigFrame(Index) = Left(strIP, p)
            Index += 1
            strIP = Mid(strIP, p + 2)
        Next
        strIP = target.NetMask & "."
        For i As Integer = 0 To 3
            Dim p As Integer = strIP.IndexOf(".")
            ConfigFrame(Index) = Left(strIP, p)
            Index += 1
            strIP = Mid(strIP, p + 2)
        Next
        strIP = target.Gateway & "."
        For i As Integer = 0 To 3
            Dim p As Integer = strIP.IndexOf(".")
            ConfigFrame(Index) = Left(strIP, p)
            Index += 1
            strIP = Mid(strIP, p + 2)
        Next

        ' The station address is written high byte first, so 258 gives 1 and then 2.
        ConfigFrame(Index) = target.StationAddress \ 256
        ConfigFrame(Index + 1) = target.StationAddress And &HFF
        Index += 2

        ConfigFrame(Index) = 1 'Werte setzen
        Index += 1
        strIP = target.DefaultDeviceName
        For i As Integer = 0 To target.DefaultDeviceName.Length - 1
            ' One byte per character, taken from Asc.
            ConfigFrame(Index) = Asc(Left(strIP, 1))
            Index += 1
            strIP = Mid(strIP, 2)
        Next

        ' The result is reset and the flag is set last, so the worker sees a complete ConfigFrame
        ' once bConfigFrame is True.
        ConfigResult = e_ErrorType.er_ComPortUnknownDefective
        bConfigFrame = True
        ' A worker that has failed or was stopped leaves er_ComPortUnknownDefective as the result.
        While ConfigResult = e_ErrorType.er_ComPortUnknownDefective And ThreadState = 1
            Thread.Sleep(DEVICESEARCHCOUNTER)
        End While
        bConfigFrame = False

        'vom Monitor entfernen
        SyncLock myMonitors
        If myMonitors.ContainsKey(TargetMacAddress) Then
            'Ab dem Zeitpunkt kann man ihn so wie vorher sehen - er ist getrennt
            myMonitors(TargetMacAddress).StopMonitor()
            ' Listeners are told the device is lost before the entry is removed, while its
            ' identification is still reachable.
            MonitorDeviceLost(myMonitors(TargetMacAddress).ActualIdentification)
            myMonitors.Remove(TargetMacAddress)
        Else
            ' Fallback for a monitor stored under a key that is not its ident MAC, as can happen
            ' with entries added by Serializer.
            Dim key As String = ""
            For Each mapitem As KeyValuePair(Of String, ClsMonitorEthernetSingle) In myMonitors
                If mapitem.Value.myIdent.MacAddress = TargetMacAddress Then
                    key = mapitem.Key
                    Exit For
                End If
            Next
            If key <> "" Then
                'Ab dem Zeitpunkt kann man ihn so wie vorher sehen - er ist getrennt
                myMonitors(key).StopMonitor()
                MonitorDeviceLost(myMonitors(key).ActualIdentification)
                myMonitors.Remove(key)

            End If
        End If
        End SyncLock
        Return ConfigResult

    End Function

    Public Function ChangeNetworkDeviceSerial(ByVal target As clsIdentifikation, ByVal PIN As UInt16) As e_ErrorType Implements iConnectionMonitor.ChangeNetworkDeviceSerial

        Return e_ErrorType.er_ComPortConfigNotImplementedYet

    End Function

    ''' <summary>
    ''' Forwards to the first monitor whose scan ident IP equals target.CommParameters(0), and
    ''' returns er_ComPortIncorrectDeviceAddress if no monitor matches.
    ''' </summary>
    Function ChangeElsterDeviceName(ByVal target As clsIdentifikation,
                                             ByVal PIN As UInt16,
                                             Optional ByVal device As String = "") As e_ErrorType Implements iConnectionMonitor.ChangeMidafenDeviceName
        Dim monKey As String = ""
        For Each mapitem As KeyValuePair(Of String, ClsMonitorEthernetSingle) In myMonitors
            If mapitem.Value.myIdent.IPAddress = target.CommParameters(0) Then
                monKey = mapitem.Key
                If monKey <> "" Then
                    Return myMonitors(monKey).ChangeMidafenDeviceName(target, PIN, "")
                End If
            End If
        Next

        Return e_ErrorType.er_ComPortIncorrectDeviceAddress
    End Function

    ''' <summary>
    ''' Sends one blink frame to the scan endpoint without waiting for an answer. The target is
    ''' named inside the frame by IP (bIP True) or MAC.
    ''' </summary>
    Public Function SendBlinkCommand(ByVal bIP As Boolean, ByVal blinkOn As Boolean, reference As String) As e_ErrorType Implements iConnectionMonitor.SendBlinkCommand

        If IsNothing(myUDPClient) Then
            Return e_ErrorType.er_ComPortIncorrectDeviceAddress
        End If

        Dim ident As String = "EKBCSOFT"

        ' The frame length is 8 header + 3 control bytes + 4 IP or 6 MAC bytes, which gives 15 or
        ' 17 bytes.
        Dim myFrame(ident.Length - 1 + 1 + 1 + 1 + If(bIP, 4, 6)) As Byte
        For i As Integer = 0 To ident.Length - 1
            myFrame(i) = Asc(ident.Chars(i))
        Next

        Dim Index As Integer = ident.Length
        myFrame(Index) = 3

        ' On and IP-mode are each coded as 255 for True and 0 for False.
        myFrame(Index + 1) = If(blinkOn, 255, 0)
        myFrame(Index + 2) = If(bIP, 255, 0)
        Index += 3

        Dim strIP As String = reference
        If bIP Then
            strIP &= "."
            For i As Integer = 0 To 3
                Dim p As Integer = strIP.IndexOf(".")
                myFrame(Index) = Left(strIP, p)
                Index += 1
                strIP = Mid(strIP, p + 2)
            Next
        Else
            For i As Integer = 0 To 5
                ' The MAC is read as two hex digits per byte with one separator skipped, as in
                ' ChangeNetworkDevice.
                myFrame(Index) = CByte("&H" & Left(strIP, 2))
                Index += 1
                strIP = Mid(strIP, 4)
            Next

        End If



        modCommon.CentralTrace.TraceFrame("DeviceSearch:", Nothing, myFrame)

        'UDP.BegionSend
        myUDPClient.Send(myFrame, myFrame.Length, myEndPointSend)
        ' er_none only means the frame was handed to the socket; a send error is thrown to the
        ' caller instead.
        Return e_ErrorType.er_none

    End Function

#End Region
End Class
