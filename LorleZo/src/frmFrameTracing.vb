Imports TalriZo

''' <summary>
''' Telegram monitor: registers with CentralTrace for the senders below and for each link's
''' sender (the serializers trace under the serial port, "Offline" or the device's IP address;
''' devices come and go, so the registration is renewed every second), switches DoTrace on while
''' it is open and lists every frame sent (TX) and received (RX) in hex.
''' </summary>
Public Class frmFrameTracing
    Implements iTrace
    Implements iSetLanguage

    ''' <summary>
    ''' The sender names the link classes trace under; "" stands for every other sender (the
    ''' serializers trace under their device's IP address or serial port).
    ''' </summary>
    Public Shared ReadOnly TraceSenders() As String = {"DeviceSearch:", "DeviceConfig:", "Telegram:", ""}
    Private Const c_MaxLines As Integer = 2000

    Public Id As String = ""
    Public myFramework As iFrameworkCallback

    Private Delegate Sub AddLineDelegate(ByVal sLine As String)

    Private Sub frmFrameTracing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RegisterSenders()
        CentralTrace.DoTrace = ChkBxTrace.Checked
        TmrRegister.Enabled = True
        SetLanguage()
    End Sub

    Private Sub RegisterSenders()
        Dim senders As New List(Of String)(TraceSenders)
        senders.Add("Offline")
        senders.Add(INI("SerialPort", ""))
        If Not IsNothing(Monitor) Then
            If Not IsNothing(Monitor.GetOnlineDevices()) Then
                For Each id As clsIdentifikation In Monitor.GetOnlineDevices()
                    If Not IsNothing(id) AndAlso Not IsNothing(id.CommParameters) Then senders.Add(id.CommParameters(0))
                Next
            End If
            If Not IsNothing(Monitor.GetNetworkDevices()) Then
                For Each s As ClsScanDeviceIdent In Monitor.GetNetworkDevices()
                    senders.Add(s.IPAddress)
                Next
            End If
        End If
        For Each s As String In senders
            If s <> "" Then CentralTrace.addTracerInstance(s, Me)
        Next
    End Sub

    Private Sub TmrRegister_Tick(sender As Object, e As EventArgs) Handles TmrRegister.Tick
        RegisterSenders()
    End Sub

    Public Sub TraceFrame(ByVal Sender As String, ByVal bReceive As Boolean, ByVal Daten() As Byte) Implements iTrace.TraceFrame
        Dim sLine As String = Now.ToString("HH:mm:ss.fff") & " " & Sender & If(bReceive, " RX: ", " TX: ") & BitConverter.ToString(Daten).Replace("-", " ")
        ' Frames come from the link threads: the list is changed on the UI thread only.
        If IsDisposed Then Exit Sub
        If InvokeRequired Then
            BeginInvoke(New AddLineDelegate(AddressOf AddLine), sLine)
        Else
            AddLine(sLine)
        End If
    End Sub

    Private Sub AddLine(ByVal sLine As String)
        If IsDisposed Then Exit Sub
        LbTrace.Items.Add(sLine)
        If LbTrace.Items.Count > c_MaxLines Then LbTrace.Items.RemoveAt(0)
        LbTrace.TopIndex = LbTrace.Items.Count - 1
    End Sub

    Private Sub ChkBxTrace_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBxTrace.CheckedChanged
        CentralTrace.DoTrace = ChkBxTrace.Checked
    End Sub

    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        LbTrace.Items.Clear()
    End Sub

    Private Sub frmFrameTracing_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TmrRegister.Enabled = False
        CentralTrace.DoTrace = False
        If Not IsNothing(myFramework) Then myFramework.frmClosing(Id)
    End Sub

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en) Implements iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, {}, lang)
    End Sub
End Class
