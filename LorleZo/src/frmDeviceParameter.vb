Imports TalriZo

''' <summary>
''' Name and network settings of a device (ucTopology: new device, rename, network). The new
''' name goes into Geraetename_copy (what the monitor sends to an online device; MonitorRenamed
''' takes it over) and, for a new or offline device, straight into Geraetename. The network
''' values go into CommParameters (IP, mask, gateway; the MAC stays) and into ScanDevice /
''' MacAddress for Monitor.ChangeNetworkDevice. bHasChanged tells whether anything changed.
''' </summary>
Public Class frmDeviceParameter
    Implements iSetLanguage

    ''' <summary>
    ''' E_NEW_DEVICE makes Load show the raw Geraetename and makes OK store the name even when it
    ''' equals Anzeigename.
    ''' </summary>
    Public Enum eParameterMode
        E_NEW_DEVICE = 0
        E_MODIFY_DEVICE = 1
    End Enum

    Public device As iDevice
    Public bBusdevice As Boolean = False
    Public bEditDeviceName As Boolean = True
    Public ParameterMode As eParameterMode = eParameterMode.E_MODIFY_DEVICE
    ''' <summary>
    ''' Load and Cancel reset this flag. Only OK sets it, when the name or a network value differs
    ''' from what is stored.
    ''' </summary>
    Public bHasChanged As Boolean = False
    ''' <summary>
    ''' MacAddress and ScanDevice are set only when OK finds changed network values. Load does not
    ''' reset them, so otherwise they keep their earlier contents, which starts as Nothing for
    ''' ScanDevice.
    ''' </summary>
    Public MacAddress As String = ""
    Public ScanDevice As ClsScanDeviceIdent = Nothing

    ''' <summary>
    ''' The entries are read as IP, mask, gateway and MAC at indexes 0 to 3. With CommParameters
    ''' Nothing, the And chain is already False and AndAlso never reads Length.
    ''' </summary>
    Private Function HasNetwork() As Boolean
        With device.Identification
            Return bBusdevice And Not bEditDeviceName And Not IsNothing(.CommParameters) AndAlso .CommParameters.Length >= 4
        End With
    End Function

    Private Sub frmDeviceParameter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bHasChanged = False
        With device.Identification
            TbName.Text = .Anzeigename()
            ' For a new device, the stored Geraetename replaces Anzeigename, and Nothing shows as
            ' "".
            If ParameterMode = eParameterMode.E_NEW_DEVICE Then TbName.Text = If(.Geraetename, "")
            TbName.Enabled = bEditDeviceName
            TbNetName.Text = If(.NetzwerkName, "")
            If HasNetwork() Then
                TbIP.Text = .CommParameters(0)
                TbMask.Text = .CommParameters(1)
                TbGateway.Text = .CommParameters(2)
                LblMacValue.Text = .CommParameters(3)
            End If
        End With
        ' One test enables all network controls together, the network name included.
        For Each c As Control In {LblNetName, TbNetName, LblIP, TbIP, LblMask, TbMask, LblGateway, TbGateway, LblMac, LblMacValue}
            c.Enabled = HasNetwork()
        Next
        SetLanguage()
    End Sub

    Private Function IsIP(ByVal s As String) As Boolean
        Dim ip As System.Net.IPAddress = Nothing
        Return s.Split("."c).Length = 4 AndAlso System.Net.IPAddress.TryParse(s, ip)
    End Function

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        With device.Identification
            If bEditDeviceName Then
                Dim sName As String = TbName.Text.Trim
                If sName = "" Then
                    MessageBox.Show(Trans.Msg("msgNameEmpty", "Please enter a name."))
                    Exit Sub
                End If
                ' Geraetename_copy always takes the new name. Geraetename takes it only for a new
                ' or offline device.
                If ParameterMode = eParameterMode.E_NEW_DEVICE Or sName <> .Anzeigename() Then
                    .Geraetename_copy = sName
                    If ParameterMode = eParameterMode.E_NEW_DEVICE Or Not .BeOnline Then .Geraetename = sName
                    bHasChanged = True
                End If
            End If
            If HasNetwork() Then
                ' This check runs after the name was written, so leaving here keeps the dialog
                ' open with the name changes already in Identification.
                If Not (IsIP(TbIP.Text) And IsIP(TbMask.Text) And IsIP(TbGateway.Text)) Then
                    MessageBox.Show(Trans.Msg("msgWrongAddress", "Please enter valid addresses (a.b.c.d)."))
                    Exit Sub
                End If
                ' The boxes are compared as text with the stored values, and identical text leaves
                ' MacAddress and ScanDevice untouched.
                If TbIP.Text <> .CommParameters(0) Or TbMask.Text <> .CommParameters(1) Or TbGateway.Text <> .CommParameters(2) Or TbNetName.Text <> If(.NetzwerkName, "") Then
                    .CommParameters(0) = TbIP.Text
                    .CommParameters(1) = TbMask.Text
                    .CommParameters(2) = TbGateway.Text
                    .NetzwerkName = TbNetName.Text
                    MacAddress = .CommParameters(3)
                    ' CommParameters was updated just above, so ScanDevice carries the new IP,
                    ' mask and gateway with the old MAC.
                    ScanDevice = New ClsScanDeviceIdent(.CommParameters)
                    ScanDevice.DefaultDeviceName = TbNetName.Text
                    ' The station address and interface type stay as the device reported them.
                    If Not IsNothing(Monitor) AndAlso Not IsNothing(Monitor.GetNetworkDevices()) Then
                        For Each s As ClsScanDeviceIdent In Monitor.GetNetworkDevices()
                            ' UCase makes the MAC match case-insensitive. If several devices
                            ' match, the last one wins, and with no match both fields stay as the
                            ' constructor set them.
                            If UCase(s.MacAddress) = UCase(MacAddress) Then
                                ScanDevice.StationAddress = s.StationAddress
                                ScanDevice.ComType = s.ComType
                            End If
                        Next
                    End If
                    bHasChanged = True
                End If
            End If
        End With
        Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Cancel writes nothing and reports no change to the caller.
        bHasChanged = False
        Close()
    End Sub

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en) Implements iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, {}, lang)
    End Sub
End Class
