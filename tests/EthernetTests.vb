Imports System.Collections.Concurrent
Imports System.IO
Imports LorleZo
Imports TalriZo
Imports TalriZo.Types
Imports Xunit

''' <summary>
''' The Ethernet link as the program joins it (ClsMonitorEthernet, ClsMonitorEthernetSingle,
''' clsComEthernet, the shared ClsComUDPReceiver, clsSerializer, clsDataInterfaceChipCom) against
''' the device stand-in process on a loopback address; the scan goes to the INI default
''' 127.255.255.255:1998.
''' </summary>
Public Class EthernetTests

    ''' <summary>What the monitor reports to the main program.</summary>
    Friend Class Events
        Implements iConnectionMonitorEvent
        ''' <summary>
        ''' BlockingCollection lets the monitor's threads add reports while the test thread takes
        ''' them with a timeout.
        ''' </summary>
        Public Found As New BlockingCollection(Of clsIdentifikation)
        Public Lost As New BlockingCollection(Of clsIdentifikation)
        Public Renamed As New BlockingCollection(Of clsIdentifikation)
        Public Blink As New BlockingCollection(Of Boolean)
        ''' <summary>
        ''' Each callback only queues what it is given, so the test thread can wait for it; Blink
        ''' keeps only the flag.
        ''' </summary>
        Public Sub MonitorDeviceFound(identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceFound
            Found.Add(identification)
        End Sub
        Public Sub MonitorDeviceLost(identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceLost
            Lost.Add(identification)
        End Sub
        Public Sub MonitorDeviceBlinkON(bBlink As Boolean, identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceBlinkON
            Blink.Add(bBlink)
        End Sub
        Public Sub MonitorRenamed(identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorRenamed
            Renamed.Add(identification)
        End Sub
    End Class

    ''' <summary>The first report within 20 s that fits, else Nothing.</summary>
    Friend Shared Function WaitFor(ByVal reports As BlockingCollection(Of clsIdentifikation), ByVal fits As Func(Of clsIdentifikation, Boolean)) As clsIdentifikation
        ' TryTake waits at most 200 ms each round until the 20 s are up. Reports that are Nothing
        ' or do not fit are taken and lost, so a later WaitFor on the same collection will not see
        ' them.
        Dim id As clsIdentifikation = Nothing
        Dim until As Date = Now.AddSeconds(20)
        While Now < until
            If reports.TryTake(id, 200) AndAlso Not IsNothing(id) AndAlso fits(id) Then Return id
        End While
        Return Nothing
    End Function

    ''' <summary>Starts bin/DeviceStandIn.exe and waits until it listens.</summary>
    Friend Shared Function StartStandIn(ByVal type As String, ByVal address As String) As Process
        Dim exe As String = Path.Combine(TalriZoTests.OutputFolder, "DeviceStandIn.exe")
        Dim p As New Process With {.StartInfo = New ProcessStartInfo("mono", """" & exe & """ " & type & " " & address) With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        Dim listening As New Threading.ManualResetEvent(False)
        AddHandler p.OutputDataReceived, Sub(s, e) If Not IsNothing(e.Data) AndAlso e.Data.Contains("stand-in on") Then listening.Set()
        p.Start()
        p.BeginOutputReadLine()
        Assert.True(listening.WaitOne(15000), "stand-in did not start")
        Return p
    End Function

    ''' <summary>
    ''' Starts the monitor and the receiver as frmMain.SetComInterface does for Ethernet. Without a
    ''' UI thread the answers come on the link threads, in order.
    ''' </summary>
    Friend Shared Function StartMonitor(ByVal events As Events) As ClsMonitorEthernet
        ' Clearing the calling thread's SynchronizationContext means code that captures the
        ' current context finds none.
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        Dim m As New ClsMonitorEthernet
        m.Framework = events
        m.StartMonitor()
        ' The receiver is kept in the shared Receiver member so StopAll can stop it; each
        ' StartMonitor replaces it.
        Receiver = New ClsComUDPReceiver
        Receiver.StartReceiver()
        Return m
    End Function

    Friend Shared Sub StopAll(ByVal m As ClsMonitorEthernet, ByVal standIn As Process)
        If Not IsNothing(m) Then m.StopMonitor()
        If Not IsNothing(Receiver) Then Receiver.StopReceiver()
        Receiver = Nothing
        If Not IsNothing(standIn) AndAlso Not standIn.HasExited Then standIn.Kill()
    End Sub

    <Fact>
    Public Sub ScanFindsTheStandInAndItsPluginRecognisesTheIdentification()
        Dim events As New Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = StartStandIn("UVC", "127.0.0.21")
        Try
            m = StartMonitor(events)
            Dim id = WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.21")
            Assert.NotNull(id)
            Assert.True(id.isComplete())
            Assert.Equal("KS01AA071A", id.FWString)
            Assert.Equal("02:4C:00:00:15:03", id.CommParameters(3))
            Assert.Equal("UVC stand-in", id.Anzeigename())
            Assert.Equal("uvc-21", id.NetzwerkName)
            Assert.Equal(1, CInt(id.CodierschalterAdr))

            ' The plug-ins have to be loaded before SearchDevice can match the identification and
            ' fill info with the variant.
            DeviceTools.LoadDeviceTools()
            Dim info As iDeviceTool.s_Variant = Nothing
            Assert.NotNull(DeviceTools.SearchDevice(id, info))
            Assert.Equal("UVC", info.Name)
        Finally
            StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub BlinkCommandShowsInTheMonitorsBlinkState()
        Dim events As New Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = StartStandIn("UVC", "127.0.0.26")
        Try
            m = StartMonitor(events)
            Dim id = WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.26")
            Assert.NotNull(id)
            ' Blinking is switched on by the device's hardware address string and off by its IP
            ' address. Each switch has to come back as a Blink report within 5 s.
            Assert.Equal(e_ErrorType.er_none, m.SendBlinkCommand(False, True, id.CommParameters(3)))
            Dim b As Boolean = False
            Assert.True(events.Blink.TryTake(b, 5000) AndAlso b)
            m.SendBlinkCommand(True, False, id.CommParameters(0))
            Assert.True(events.Blink.TryTake(b, 5000) AndAlso Not b)
        Finally
            StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub RenameWithThePinChangesTheNameTheDeviceReports()
        Dim events As New Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = StartStandIn("BCU560", "127.0.0.22")
        Try
            m = StartMonitor(events)
            Dim id = WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.22")
            Assert.NotNull(id)
            ' The new name is set in Geraetename_copy, then sent with PIN 1234. The rename must be
            ' answered with a Renamed report.
            id.Geraetename_copy = "Ofen 7"
            Assert.Equal(e_ErrorType.NoError, CType(m, iConnectionMonitor).ChangeMidafenDeviceName(id, 1234, ""))
            Assert.NotNull(WaitFor(events.Renamed, Function(i) True))
            ' A new search reads the identification from the device again.
            m.StartMonitor()
            Assert.NotNull(WaitFor(events.Found, Function(i) i.Anzeigename() = "Ofen 7"))

        Finally
            StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub NetworkChangeMovesTheDeviceToItsNewAddress()
        Dim events As New Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = StartStandIn("UVC", "127.0.0.23")
        Try
            m = StartMonitor(events)
            Dim id = WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.23")
            Assert.NotNull(id)
            Dim target As New ClsScanDeviceIdent({"127.0.0.24", "255.0.0.0", "127.0.0.1", id.CommParameters(3)})
            target.StationAddress = 1
            target.DefaultDeviceName = "uvc-neu"
            Assert.Equal(e_ErrorType.OK, m.ChangeNetworkDevice(id.CommParameters(3), target))
            Dim moved = WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.24")
            Assert.NotNull(moved)
            Assert.Equal("uvc-neu", moved.NetzwerkName)
            ' A stopped monitor answers a network change at once, with an error.
            m.StopMonitor()
            ' The call runs as a task, so a hang would fail at Wait(5000) instead of blocking the
            ' test.
            Dim change = Task.Run(Function() m.ChangeNetworkDevice(id.CommParameters(3), target))
            Assert.True(change.Wait(5000))
            Assert.Equal(e_ErrorType.er_ComPortUnknownDefective, change.Result)
        Finally
            StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub DeviceIsLostWhenTheStandInStops()
        Dim events As New Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = StartStandIn("UVC", "127.0.0.25")
        Try
            m = StartMonitor(events)
            Assert.NotNull(WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.25"))
            standIn.Kill()
            Assert.NotNull(WaitFor(events.Lost, Function(i) i.CommParameters(0) = "127.0.0.25"))
            ' Once the device is lost, the monitor's online list must be empty.
            Assert.Empty(m.GetOnlineDevices())
        Finally
            StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub DeviceIsFoundWhenTheFirstIdleRequestTimedOut()
        Dim events As New Events, m As ClsMonitorEthernet = Nothing
        ' It answers the scan at once but the link's CONNECT after 2.5 s, later than the link waits.
        Dim standIn As Process = StartStandIn("BCU560", "127.0.0.27 --delay 2500")
        Dim connected As New Threading.ManualResetEvent(False)
        AddHandler standIn.OutputDataReceived, Sub(s, e) If Not IsNothing(e.Data) AndAlso e.Data.Contains("connect from") Then connected.Set()
        Try
            m = StartMonitor(events)
            Assert.True(connected.WaitOne(20000))
            Threading.Thread.Sleep(3000)
            standIn.Kill()
            standIn.WaitForExit()
            standIn = StartStandIn("BCU560", "127.0.0.27")
            Assert.NotNull(WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.27"))
        Finally
            StopAll(m, standIn)
        End Try
    End Sub
End Class
