Imports TalriZo

''' <summary>
''' Ethernet view for tests of the link: the answers of the device scan as the Ethernet monitor
''' holds them (reached only through the hidden Options → Simulation menu).
''' </summary>
Public Class frmEthernetSimulation
    Implements iSetLanguage

    Public Id As String = ""
    Public myFramework As iFrameworkCallback

    Private Sub frmEthernetSimulation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetLanguage()
        ShowScan()
    End Sub

    Private Sub ShowScan()
        TbScan.Clear()
        If IsNothing(Monitor) OrElse IsNothing(Monitor.GetNetworkDevices()) Then Exit Sub
        For Each s As ClsScanDeviceIdent In Monitor.GetNetworkDevices()
            TbScan.AppendText(String.Join(vbCrLf, s.GetData()) & vbCrLf & vbCrLf)
        Next
    End Sub

    Private Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        ShowScan()
    End Sub

    Private Sub frmEthernetSimulation_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not IsNothing(myFramework) Then myFramework.frmClosing(Id)
    End Sub

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en) Implements iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, {}, lang)
    End Sub
End Class
