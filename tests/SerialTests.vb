Imports System.IO
Imports System.Windows.Forms
Imports LorleZo
Imports TalriZo
Imports Xunit

''' <summary>
''' The serial (optical) link as SetComInterface starts it for INI SerialPort, against the device
''' stand-in on a socat pseudo-terminal pair: the device is found and identified through the
''' plug-ins, and lost when the line goes.
''' </summary>
Public Class SerialTests
    Implements iConnectionMonitorEvent, IDisposable

    Private ReadOnly DeviceEnd As String = "/tmp/ttyTestDevice" & Process.GetCurrentProcess.Id
    Private ReadOnly AppEnd As String = "/tmp/ttyTestApp" & Process.GetCurrentProcess.Id
    Private ReadOnly Line As Process
    Private ReadOnly StandIn As Process
    Private ReadOnly Monitor As ClsMonitorSerial
    Private Found As clsIdentifikation = Nothing
    Private Lost As Boolean = False

    Public Sub New()
        Line = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & DeviceEnd & " pty,raw,echo=0,link=" & AppEnd) With {.UseShellExecute = False})
        Assert.True(WaitFor(Function() File.Exists(AppEnd) And File.Exists(DeviceEnd)))
        StandIn = Process.Start(New ProcessStartInfo("mono", Path.Combine(TalriZoTests.OutputFolder, "DeviceStandIn.exe") & " UVC --serial " & DeviceEnd) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        StandIn.BeginOutputReadLine()
        ' The program's UI thread: the serializer answers and the poll timer run on it.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        modCommon.INI("SerialPort") = AppEnd
        Monitor = New ClsMonitorSerial With {.Framework = Me}
        Monitor.StartMonitor()
    End Sub

    <Fact>
    Public Sub DeviceOnTheLineIsIdentifiedThroughThePlugins()
        Assert.True(WaitFor(Function() Not IsNothing(Found)))
        Assert.Equal(AppEnd, Monitor.COMStr)
        Assert.True(Found.isComplete)
        DeviceTools.LoadDeviceTools()
        Dim info As s_Variant = Nothing
        Assert.IsType(Of UVC.clsDeviceUVC)(DeviceTools.SearchDevice(Found, info))
        Assert.Same(Found, Monitor.GetOnlineDevices()(0))
    End Sub

    <Fact>
    Public Sub PullingTheLineLosesTheDevice()
        Assert.True(WaitFor(Function() Not IsNothing(Found)))
        PullLine()
        Assert.True(WaitFor(Function() Lost))
        Assert.Null(Monitor.GetOnlineDevices())
    End Sub

    ''' <summary>
    ''' A project loaded while the device is on the line starts the running monitor again: the
    ''' device is reported found once more, for the project's devices to go online.
    ''' </summary>
    <Fact>
    Public Sub StartingTheRunningMonitorReportsTheDeviceAgain()
        Assert.True(WaitFor(Function() Not IsNothing(Found)))
        Found = Nothing
        Monitor.StartMonitor()
        Assert.True(WaitFor(Function() Not IsNothing(Found)))
    End Sub

    ''' <summary>
    ''' SetComInterface drops the monitor and makes a new one when the same port is chosen again:
    ''' the stopped monitor reads the line no more, so the new one gets the answers.
    ''' </summary>
    <Fact>
    Public Sub ANewMonitorOnTheSamePortFindsTheDevice()
        Assert.True(WaitFor(Function() Not IsNothing(Found)))
        Monitor.StopMonitor()
        Found = Nothing
        Dim second As New ClsMonitorSerial With {.Framework = Me}
        second.StartMonitor()
        Try
            Assert.True(WaitFor(Function() Not IsNothing(Found)))
        Finally
            second.StopMonitor()
        End Try
    End Sub

    Private Shared Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        Dim until As Date = Now.AddSeconds(15)
        While Not done() And Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return done()
    End Function

    ''' <summary>Stops socat as by hand (SIGTERM), so that it removes its links.</summary>
    Private Sub PullLine()
        If Not Line.HasExited Then Process.Start("kill", Line.Id.ToString).WaitForExit()
        Line.WaitForExit(5000)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Monitor.StopMonitor()
        If Not StandIn.HasExited Then StandIn.Kill()
        PullLine()
    End Sub

    Public Sub MonitorDeviceFound(identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceFound
        Found = identification
    End Sub
    Public Sub MonitorDeviceLost(identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceLost
        Lost = True
    End Sub
    Public Sub MonitorDeviceBlinkON(bBlink As Boolean, identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceBlinkON
    End Sub
    Public Sub MonitorRenamed(identification As clsIdentifikation) Implements iConnectionMonitorEvent.MonitorRenamed
    End Sub
End Class
