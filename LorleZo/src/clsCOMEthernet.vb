' Runs a connection to one peer at an IP address on port 2000 through a shared Receiver object,
' exchanging frames made of a type byte, the station address as high and low byte, and an optional
' payload. Open registers the endpoint with Receiver and starts a background worker, ThreadProc,
' which runs a state machine that ticks about every 10 ms. The worker sends CONNECT, waits for
' CONNECTRES, then keeps the link alive with IDLEREQ frames and sends at most one SERVICEREQ at a
' time. Callers queue that request through TX, which only stores it in a mutex-guarded single
' slot; the outcome comes back later on the worker thread through the caller's RX callback. Close
' asks the worker to stop and unregisters the endpoint, and loss of the link is reported to the
' optional myMonitor.
Option Explicit On
Option Infer Off
Imports System.Threading
Imports TalriZo
Imports TalriZo.iCommunication
Imports TalriZo.Types

Public Class clsComEthernet
    Implements iCommunication

    ''' <summary>
    ''' Frame type codes carried in the first byte of every frame; outgoing frames follow it with
    ''' the station address as high byte, then low byte.
    ''' </summary>
    Enum Frame As Byte
        CONNECT = 1
        CONNECTRES = 2
        SERVICEREQ = 3
        SERVICERES = 4
        IDLEREQ = 5
        ABORTREQ = 7

    End Enum
    ''' <summary>
    ''' Worker states: DEACTIVATED before Open or after the worker ends, CLOSED while waiting to
    ''' send CONNECT, CONNECTING until CONNECTRES or timeout, RUN while idle, and WAITRES while a
    ''' SERVICEREQ awaits its SERVICERES.
    ''' </summary>
    Private Enum eCOMState
        CS_DEACTIVATED = 0
        CS_CLOSED = 1
        CS_CONNECTING = 2
        CS_RUN = 3
        CS_WAITRES = 4
    End Enum
    ''' <summary>
    ''' Counts of worker ticks, each at least one 10 ms sleep. TIM_RESTART is roughly 1 s between
    ''' connect attempts, TIM_WAITCONNECT roughly 2 s for a CONNECTRES, and TIM_WAITRES is also the
    ''' idle-frame interval in RUN and WAITRES.
    ''' </summary>
    Private Enum eTimes
        TIM_RESTART = 100
        TIM_WAITCONNECT = 200
        TIM_WAITRES = 100
    End Enum
    ''' <summary>
    ''' Read only by Open, so a new value from ChangeIP shapes the endpoint only at the next Open
    ''' from the deactivated state.
    ''' </summary>
    Private myIP As String = Nothing
    ''' <summary>
    ''' Read each time a frame is built, so it must fit in 16 bits, because both myStation \ 256 and
    ''' myStation And 255 go into a byte; &amp;H4000 gives the bytes &amp;H40 and &amp;H00. The
    ''' constructor overwrites this default.
    ''' </summary>
    Private myStation As Integer = &H4000
    ''' <summary>
    ''' Handle returned by Receiver.AddClient, used to poll and read this endpoint's incoming
    ''' frames; the worker clears it when it ends.
    ''' </summary>
    Private myHandle As String = ""

    ''' <summary>
    ''' WaitingClient and WaitingData form a single-slot request queue guarded by Mut. While
    ''' WaitingData is not Nothing a request is pending, and TX reports Busy until the worker clears
    ''' both and answers the client.
    ''' </summary>
    Private WaitingClient As iCallbackCommunication = Nothing
    Private WaitingData As Byte()
    Private Mut As New System.Threading.Mutex
    Private ComState As eCOMState
    ''' <summary>
    ''' Ticks left before the link counts as lost. CONNECTRES, IDLEREQ and SERVICERES set it to 300
    ''' (about 3 s), and it counts down in RUN and WAITRES.
    ''' </summary>
    Private ConnectionMonitor As Integer
    ''' <summary>
    ''' Optional listener told of lost links and of the alarm bit in incoming IDLEREQ frames; it may
    ''' stay Nothing.
    ''' </summary>
    Public myMonitor As iConnectionMonitorEvent

    Private myEndPointSend As System.Net.IPEndPoint

    Private ThreadState As Integer = 0
    ''' <summary>
    ''' Returns Ack once the data is stored, not once it is sent. The worker sends it as the payload
    ''' of a SERVICEREQ when in RUN, and the reply, Timeout or WrongAddress arrives later through
    ''' client.RX on the worker thread.
    ''' </summary>
    Public Function TX(client As iCallbackCommunication, ByVal daten As Byte()) As e_ErrorType Implements iCommunication.TX
        If IsNothing(client) Then Return e_ErrorType.InvalidParameter
        If IsNothing(daten) Then Return e_ErrorType.InvalidParameter
        If daten.Length = 0 Then Return e_ErrorType.InvalidParameter
        Mut.WaitOne()
        ' Only one request may be outstanding; a second call before the worker clears the slot
        ' gets Busy.
        If Not IsNothing(WaitingData) Then
            Mut.ReleaseMutex()
            Return e_ErrorType.Busy
        End If
        WaitingClient = client
        WaitingData = daten
        Mut.ReleaseMutex()
        Return e_ErrorType.Ack
    End Function
    Public Function InterfaceType() As iCommunication.e_Connector Implements iCommunication.InterfaceType
        Return iCommunication.e_Connector.ETHERNET
    End Function
    Public Sub Close() Implements iCommunication.Close
        ' ThreadState is 0 before Open, 1 while running, 2 when a stop is asked for and 3 after an
        ' error or a missing Receiver; the loop runs only while it is below 2, and the worker sets it
        ' back to 0 when it ends.
        ThreadState = 2
        ' The worker clears myHandle to "" when it ends, so the handle is saved here and restored
        ' below, letting the endpoint that Open registered be removed.
        Dim sv As String = myHandle
        ' Waits at most ten 10 ms sleeps for the worker to leave its loop and set ThreadState to
        ' another value; if no worker is running, nothing resets it and the wait takes the full
        ' time.
        For i As Integer = 10 To 1 Step -1
            If Not (ThreadState = 2) Then Exit For
            System.Threading.Thread.Sleep(10)
        Next

        ComState = eCOMState.CS_DEACTIVATED
        myHandle = sv
        System.Diagnostics.Debug.Print("clsComEthernet close: Remove Client " & myHandle)
        Receiver.RemoveClient(myHandle)
    End Sub


    Public Function Open() As e_ErrorType Implements iCommunication.Open
        Dim t As System.Threading.Thread
        ' In Visual Basic a Nothing string also compares equal to "", so an unset IP is rejected
        ' here too.
        If myIP = "" Then Return e_ErrorType.InvalidParameter
        ' Only a deactivated instance is started; a second Open while the worker runs just logs
        ' and still returns Ack.
        If ComState = eCOMState.CS_DEACTIVATED Then
            ' IPAddress.Parse throws on a string that is not an IP address.
            myEndPointSend = New System.Net.IPEndPoint(System.Net.IPAddress.Parse(myIP), 2000)
            myHandle = Receiver.AddClient(myEndPointSend)
            ' ThreadState must be 1 before the worker starts, or its loop would not run; the
            ' background flag keeps the thread from holding the process open.
            ThreadState = 1
            ComState = eCOMState.CS_CLOSED
            t = New System.Threading.Thread(AddressOf ThreadProc)
            t.IsBackground = True
            t.Start()
        Else
            System.Diagnostics.Debug.Print("clsComEthernet bereits offen")
        End If
        Return e_ErrorType.Ack
    End Function

    ''' <summary>
    ''' Leaves the instance deactivated; nothing is sent until Open.
    ''' </summary>
    Public Sub New(ByVal IP As String, StationAddress As Integer)
        myIP = IP
        myStation = StationAddress
        myMonitor = Nothing
        ComState = eCOMState.CS_DEACTIVATED
    End Sub
    ''' <summary>
    ''' A station change reaches the next frame the worker builds, while the new IP is used only by
    ''' a later Open from the deactivated state.
    ''' </summary>
    Public Sub ChangeIP(ip As String, StationAdr As Integer)
        System.Diagnostics.Debug.Print("Old IP: " & myIP & " >> " & ip & " old Station: " & myStation & " >> " & StationAdr)
        myIP = ip
        myStation = StationAdr
    End Sub

    ''' <summary>
    ''' Each pass handles the current state once and then sleeps 10 ms, so all timers are tick
    ''' counts. The loop runs while ThreadState is below 2 and ends on a stop request or a failing
    ''' Receive; on exit it unregisters the endpoint, fails any pending request with Timeout and
    ''' reports the link as lost.
    ''' </summary>
    Public Sub ThreadProc()
        ComState = eCOMState.CS_CLOSED
        ' Starting at 1 makes the first CLOSED pass send CONNECT at once.
        Dim myWait As Integer = 1


        ' Without a Receiver the loop is skipped and the worker goes straight to its cleanup.
        If IsNothing(Receiver) Then
            ComState = eCOMState.CS_DEACTIVATED
            ThreadState = 3
        End If
        Dim t As iCallbackCommunication
        While ThreadState < 2
            Select Case ComState
                Case eCOMState.CS_CLOSED
                    ' In CLOSED an incoming frame is read and dropped, one per tick, so stale
                    ' frames are not handled by the later states.
                    If Receiver.Count(myHandle) > 0 Then
                        Try
                            Dim b() As Byte = Receiver.Receive(myHandle)
                        Catch ex As Exception
                            GlobalCatch(ex)
                            ComState = eCOMState.CS_DEACTIVATED
                            ThreadState = 3
                            Exit While
                        End Try
                    End If
                    myWait -= 1
                    If myWait = 0 Then
                        ' The CONNECT frame is type, station high byte and station low byte; for
                        ' station &H4000 it is {1, &H40, &H00}.
                        Dim b() As Byte = {Frame.CONNECT, myStation \ 256, myStation And 255}
                        ' Only a full send counts; a short send waits TIM_RESTART ticks and tries
                        ' again.
                        If Receiver.Send(b, b.Length, myEndPointSend) = b.Length Then
                            myWait = eTimes.TIM_WAITCONNECT
                            ComState = eCOMState.CS_CONNECTING
                        Else
                            myWait = eTimes.TIM_RESTART
                            ComState = eCOMState.CS_CLOSED
                        End If
                    End If
                Case eCOMState.CS_CONNECTING
                    myWait -= 1
                    ' With no CONNECTRES within TIM_WAITCONNECT ticks, the state returns to CLOSED
                    ' for a retry, and any queued request fails with Timeout so its client is not
                    ' left waiting.
                    If myWait = 0 Then
                        myWait = eTimes.TIM_RESTART
                        ComState = eCOMState.CS_CLOSED
                        If Not IsNothing(WaitingClient) Then
                            Mut.WaitOne()
                            t = WaitingClient
                            WaitingData = Nothing
                            WaitingClient = Nothing
                            Mut.ReleaseMutex()
                            t.RX(Nothing, e_ErrorType.Timeout)
                            t = Nothing
                        End If
                    Else
                        If Receiver.Count(myHandle) > 0 Then
                            Dim rx() As Byte
                            Try
                                rx = Receiver.Receive(myHandle)
                            Catch ex As Exception
                                GlobalCatch(ex)
                                ComState = eCOMState.CS_DEACTIVATED
                                ThreadState = 3
                                Exit While
                            End Try
                            If Not IsNothing(rx) Then
                                If rx.Length > 0 Then
                                    ' Any other frame type is ignored while connecting.
                                    If rx(0) = Frame.CONNECTRES Then
                                        ComState = eCOMState.CS_RUN
                                        ConnectionMonitor = 300
                                    End If
                                End If
                            End If
                        End If

                    End If
                Case eCOMState.CS_RUN
                    If Receiver.Count(myHandle) > 0 Then
                        Dim rx() As Byte
                        Try
                            rx = Receiver.Receive(myHandle)
                        Catch ex As Exception
                            GlobalCatch(ex)
                            ComState = eCOMState.CS_DEACTIVATED
                            ThreadState = 3
                            Exit While
                        End Try

                        If Not IsNothing(rx) Then
                            If rx.Length > 0 Then
                                ' An IDLEREQ from the peer is a keepalive; when it has at least
                                ' four bytes, bit 7 of its second byte is passed on to the
                                ' monitor.
                                If rx(0) = Frame.IDLEREQ Then
                                    ConnectionMonitor = 300
                                    If rx.Length >= 4 Then
                                        If Not IsNothing(myMonitor) Then      ' Interknoten Alarmmeldung
                                            myMonitor.MonitorDeviceBlinkON(rx(1) And 128, Nothing)
                                        End If
                                    End If

                                ElseIf rx(0) = Frame.SERVICERES Then  ' bei abort sofort aussteigen
                                    ' A SERVICERES while no request is outstanding ends the link:
                                    ' ABORTREQ is sent, the state returns to CLOSED to reconnect,
                                    ' any pending request fails with Timeout, and Exit Select
                                    ' skips this tick's monitor countdown.
                                    rx = {Frame.ABORTREQ, myStation \ 256, myStation And 255}
                                    Receiver.Send(rx, rx.Length, myEndPointSend)
                                    myWait = eTimes.TIM_RESTART
                                    ComState = eCOMState.CS_CLOSED
                                    If Not IsNothing(WaitingClient) Then
                                        Mut.WaitOne()
                                        t = WaitingClient
                                        WaitingData = Nothing
                                        WaitingClient = Nothing
                                        Mut.ReleaseMutex()
                                        t.RX(Nothing, e_ErrorType.Timeout)
                                        t = Nothing
                                    End If
                                    Exit Select
                                End If
                            End If
                        End If
                    End If

                    ' Counted down on every RUN pass; each keepalive or response resets it to 300,
                    ' so about 300 silent ticks drop the link.
                    ConnectionMonitor -= 1
                    If ConnectionMonitor = 0 Then
                        ' On loss, an ABORTREQ is sent without checking the result, the link
                        ' restarts from CLOSED after TIM_RESTART ticks, and any pending request
                        ' fails with Timeout.
                        Dim r() As Byte = {Frame.ABORTREQ, myStation \ 256, myStation And 255}
                        Receiver.Send(r, r.Length, myEndPointSend)

                        myWait = eTimes.TIM_RESTART
                        ComState = eCOMState.CS_CLOSED
                        If Not IsNothing(WaitingClient) Then
                            Mut.WaitOne()
                            t = WaitingClient
                            WaitingData = Nothing
                            WaitingClient = Nothing
                            Mut.ReleaseMutex()
                            t.RX(Nothing, e_ErrorType.Timeout)
                            t = Nothing
                        End If
                        If Not IsNothing(myMonitor) Then            ' melden Verloren
                            myMonitor.MonitorDeviceLost(Nothing)
                        End If
                    Else
                        ' A queued request goes out at once, with SERVICEREQ and the station bytes
                        ' in front of the payload; array bounds 0 to Length + 2 make 5 payload
                        ' bytes into an 8-byte frame.
                        If Not IsNothing(WaitingData) Then
                            Dim s(WaitingData.Length + 2) As Byte
                            s(0) = Frame.SERVICEREQ
                            s(1) = myStation \ 256
                            s(2) = myStation And 255
                            For i As Integer = 0 To WaitingData.Length - 1
                                s(i + 3) = WaitingData(i)
                            Next
                            Receiver.Send(s, s.Length, myEndPointSend)
                            ComState = eCOMState.CS_WAITRES
                            myWait = eTimes.TIM_WAITRES
                        End If
                        ' myWait doubles as the idle timer: whenever it reaches 0 an IDLEREQ is
                        ' sent and the count restarts at TIM_WAITRES.
                        myWait -= 1
                        If myWait = 0 Then
                            Dim s() As Byte = {Frame.IDLEREQ, myStation \ 256, myStation And 255}
                            Receiver.Send(s, s.Length, myEndPointSend)
                            myWait = eTimes.TIM_WAITRES
                        End If
                    End If
                Case eCOMState.CS_WAITRES
                    ' In WAITRES only IDLEREQ frames and SERVICERES frames of at least four bytes
                    ' are acted on; others are dropped.
                    If Receiver.Count(myHandle) > 0 Then
                        Dim rx() As Byte
                        Try
                            rx = Receiver.Receive(myHandle)
                        Catch ex As Exception
                            GlobalCatch(ex)
                            ComState = eCOMState.CS_DEACTIVATED
                            ThreadState = 3
                            Exit While
                        End Try
                        If Not IsNothing(rx) Then
                            If rx.Length > 0 Then
                                If rx(0) = Frame.IDLEREQ Then       '   explizites Lebenszeichen
                                    ConnectionMonitor = 300
                                Else
                                    If rx.Length > 0 Then
                                        If rx(0) = Frame.SERVICERES AndAlso rx.Length >= 4 Then
                                            Dim i As Integer
                                            ConnectionMonitor = 300
                                            Mut.WaitOne()
                                            t = WaitingClient
                                            Dim iLossDevice As Boolean = False
                                            ' The request payload is checked before the slot is
                                            ' cleared: if its first three bytes are SERVICEREQ,
                                            ' &H10 and &H00, iLossDevice is set so the reply is
                                            ' examined further below.
                                            If WaitingData.Length > 3 Then
                                                If WaitingData(0) = Frame.SERVICEREQ And WaitingData(1) = &H10 And WaitingData(2) = &H0 Then
                                                    iLossDevice = True
                                                End If
                                            End If
                                            WaitingData = Nothing
                                            WaitingClient = Nothing
                                            Mut.ReleaseMutex()
                                            ComState = eCOMState.CS_RUN
                                            ' Bytes 2 and 3 of the reply carry the station
                                            ' address, high byte first; the bytes &H40 and &H00
                                            ' give 16384, which must equal myStation.
                                            Dim ee As Integer = rx(2) * 256 + rx(3)
                                            If ee = myStation Then
                                                'remove ee/len/frame
                                                For i = 4 To rx.Length - 1
                                                    rx(i - 4) = rx(i)
                                                Next
                                                ' Shifting left by four and shrinking to Length - 4
                                                ' elements leaves only the payload; a 7-byte reply
                                                ' {4, x, &H40, 0, a, b, c} becomes {a, b, c}, and a
                                                ' 4-byte reply becomes an empty array.
                                                ReDim Preserve rx(rx.Length - 5)
                                                ' ACK geht an Client
                                                t.RX(rx, e_ErrorType.Ack)                              ' ok
                                                If iLossDevice Then
                                                    If rx.Length > 0 Then
                                                        ' For a flagged request, a reply whose first payload
                                                        ' byte is 129 is also reported to the monitor as a
                                                        ' lost device, after the client has received its
                                                        ' data.
                                                        If rx(0) = 129 Then
                                                            If Not IsNothing(myMonitor) Then
                                                                myMonitor.MonitorDeviceLost(Nothing)
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Else
                                                ' A reply for another station fails the request with
                                                ' WrongAddress and is reported as a lost device, but
                                                ' the state stays RUN.
                                                If Not IsNothing(myMonitor) Then
                                                    myMonitor.MonitorDeviceLost(Nothing)
                                                End If
                                                t.RX(Nothing, e_ErrorType.WrongAddress)
                                            End If
                                            t = Nothing
                                        Else
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If
                    ' Silence still counts down the monitor while waiting; its expiry is the only
                    ' exit from WAITRES other than a SERVICERES, and incoming IDLEREQ frames keep
                    ' resetting it.
                    ConnectionMonitor -= 1
                    If ConnectionMonitor = 0 Then
                        Dim r() As Byte = {Frame.ABORTREQ, myStation \ 256, myStation And 255}
                        Receiver.Send(r, r.Length, myEndPointSend)
                        myWait = eTimes.TIM_RESTART
                        ComState = eCOMState.CS_CLOSED
                        If Not IsNothing(WaitingClient) Then
                            Mut.WaitOne()
                            t = WaitingClient
                            WaitingData = Nothing
                            WaitingClient = Nothing
                            Mut.ReleaseMutex()
                            t.RX(Nothing, e_ErrorType.Timeout)
                            t = Nothing
                        End If
                        If Not IsNothing(myMonitor) Then            ' melden Verloren
                            myMonitor.MonitorDeviceLost(Nothing)
                        End If
                    Else
                        myWait -= 1
                        ' IDLEREQ frames keep going out every TIM_WAITRES ticks while the reply is
                        ' pending.
                        If myWait = 0 Then
                            Dim b() As Byte = {Frame.IDLEREQ, myStation \ 256, myStation And 255}
                            Receiver.Send(b, b.Length, myEndPointSend)
                            myWait = eTimes.TIM_WAITRES
                        End If
                    End If
            End Select
            ' This sleep is the tick in which every count above is measured.
            System.Threading.Thread.Sleep(10)

        End While

        ' Cleanup shared by every way out of the loop; Close also removes the handle it saved.
        If Not IsNothing(Receiver) Then
            Receiver.RemoveClient(myHandle)
        End If
        myHandle = ""
        ComState = eCOMState.CS_DEACTIVATED
        If Not IsNothing(WaitingClient) Then
            Mut.WaitOne()
            t = WaitingClient
            WaitingData = Nothing
            WaitingClient = Nothing
            Mut.ReleaseMutex()
            t.RX(Nothing, e_ErrorType.Timeout)
            t = Nothing
        End If
        If Not IsNothing(myMonitor) Then            ' melden Verloren
            myMonitor.MonitorDeviceLost(Nothing)
        End If
        ' Close polls for this value to know the worker has finished.
        ThreadState = 0
        System.Threading.Thread.Sleep(100)
    End Sub
End Class
