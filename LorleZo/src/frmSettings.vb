Imports TalriZo

''' <summary>
''' Interface settings (default instance): Serial with a port of this machine, Ethernet or
''' Offline. OK writes the INI keys ComInterface and SerialPort that frmMain.SetComInterface reads.
''' iCloseResult: 0 = applied, 1 = cancelled.
''' </summary>
Public Class frmSettings
    Implements iSetLanguage

    Public iCloseResult As Integer = 0

    Private Sub frmSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        iCloseResult = 1
        CbBxPort.Items.Clear()
        CbBxPort.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        ' Pseudo-terminal links (socat's link=/tmp/tty...), e.g. to the device stand-in; Mono lists /dev only.
        If Environment.OSVersion.Platform = PlatformID.Unix Then CbBxPort.Items.AddRange(IO.Directory.GetFiles("/tmp", "tty*"))
        CbBxPort.Text = INI("SerialPort", "")
        Select Case INI("ComInterface", "")
            Case "Serial"
                RbSerial.Checked = True
            Case "Ethernet"
                RbEthernet.Checked = True
            Case Else
                RbOffline.Checked = True
        End Select
        CbBxPort.Enabled = RbSerial.Checked
        SetLanguage()
    End Sub

    Private Sub Rb_CheckedChanged(sender As Object, e As EventArgs) Handles RbSerial.CheckedChanged, RbEthernet.CheckedChanged, RbOffline.CheckedChanged
        CbBxPort.Enabled = RbSerial.Checked
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        If RbSerial.Checked Then
            If CbBxPort.Text = "" Then
                MessageBox.Show(Trans.Msg("msgSelectPort", "Please select a serial port."))
                Exit Sub
            End If
            INI("ComInterface") = "Serial"
            INI("SerialPort") = CbBxPort.Text
        ElseIf RbEthernet.Checked Then
            INI("ComInterface") = "Ethernet"
        Else
            INI("ComInterface") = "Offline"
        End If
        iCloseResult = 0
        Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Close()
    End Sub

    Private Sub frmSettings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelled while Serial has no port: nothing could be used, so the program goes on
        ' offline instead of asking again.
        If iCloseResult = 1 And INI("ComInterface", "") = "Serial" And INI("SerialPort", "") = "" Then
            INI("ComInterface") = "Offline"
        End If
    End Sub

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en) Implements iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, {}, lang)
    End Sub
End Class
