Imports System.IO
Imports LorleZo
Imports TalriZo
Imports TalriZo.Types
Imports Xunit

''' <summary>
''' The main program's start: the user check of the login, the catalog; the serializer's refusals.
''' </summary>
Public Class LorleZoTests

    <Fact>
    Public Sub UserCheckAcceptsTheRightPasswordAndRefusesOthers()
        Dim users As New ClsIni.clsUserManagement
        users.SetUser("Service", e_UserRole.serviceTechnican, "geheim")
        Assert.Equal(ClsIni.clsUserManagement.e_CheckPassword.ok, users.CheckPassword("Service", "geheim"))
        Assert.Equal(ClsIni.clsUserManagement.e_CheckPassword.wrongPassword, users.CheckPassword("Service", "Geheim"))
        Assert.Equal(ClsIni.clsUserManagement.e_CheckPassword.unknownUser, users.CheckPassword("Nobody", "geheim"))
    End Sub

    <Fact>
    Public Sub StoredDeveloperRoleDoesNotPassTheLogin()
        Dim ini As New ClsIni With {.FileName = Path.GetTempFileName()}
        File.WriteAllText(ini.FileName, "<BCSoft4><Key Name=""UserName"">Dev</Key><Key Name=""UserRole"">5</Key><User Name=""Dev"" Role=""5"" Password="""" /></BCSoft4>")
        ini.Init(False)
        File.Delete(ini.FileName)
        Assert.Equal("Dev", ini.UserManagement.GetUserName(e_UserRole.Developer))
        ' frmMain skips the login for the Developer user only where this role equals the registered one.
        Assert.Equal(e_UserRole.NotAccepted, ini.UserManagement.CurrentUser.Role)
    End Sub

    <Fact>
    Public Sub CatalogListsTheLoadedPluginsVariants()
        DeviceTools.LoadDeviceTools()
        Dim catalog As New ucCatalog
        catalog.ShowCatalog(ucCatalog.e_CatalogView.NC)
        Dim keys = catalog.TV.Nodes.Cast(Of TreeNode).SelectMany(Function(f) f.Nodes.Cast(Of TreeNode)).Select(Function(n) n.Name).ToArray
        Assert.Contains("NC_PLC_PLCSPS", keys)
        Assert.Equal(DeviceTools.Tools.Select(Function(t) t.Variants(0).key).OrderBy(Function(k) k).ToArray, keys.OrderBy(Function(k) k).ToArray)
    End Sub
    <Fact>
    Public Sub SerializerRefusesWithoutLinkAndOutsideTheMonitorAndAnswersTheIdleService()
        Dim client As New RecordingClient
        Dim serializer As New clsSerializer
        Assert.Equal(e_ErrorType.NoDeviceID, serializer.ServiceRequest(client, {2, &H11, 0}, 99, 4))
        serializer.CommInterface = New EchoLink
        serializer.RestrictCommunicationToMonitor(New RecordingClient)
        Assert.Equal(e_ErrorType.Busy, serializer.ServiceRequest(client, {2, &H11, 0}, 99, 4))
        serializer.RestrictCommunicationToMonitor(Nothing)
        Assert.Equal(e_ErrorType.Ack, serializer.ServiceRequest(client, {2, &H11, 0}, 99, 4))
        Assert.Equal(e_ErrorType.Ack, serializer.ServiceRequest(client, {1, &H81}, 0, 1000))
        ' Answers are posted to the creating thread's context; wait for them.
        For i As Integer = 1 To 100
            If client.Answers.Count = 2 Then Exit For
            Threading.Thread.Sleep(10)
        Next
        ' xunit's context runs posted answers on worker threads, in no fixed order.
        Assert.Equal({"idle 4", "service 1000"}, client.Answers.OrderBy(Function(a) a).ToArray)
    End Sub

    ''' <summary>Records which callback answered which request.</summary>
    Private Class RecordingClient
        Implements iCallbackService
        Public Answers As New List(Of String)
        Public Sub ServiceResponse(ID As Integer, TXDaten() As Byte, RXDaten() As Byte, Result As e_ErrorType) Implements iCallbackService.ServiceResponse
            Answers.Add("service " & ID)
        End Sub
        Public Sub IdleServiceResponse(ID As Integer, TXDaten() As Byte, RXDaten() As Byte, Result As e_ErrorType) Implements iCallbackService.IdleServiceResponse
            Answers.Add("idle " & ID)
        End Sub
    End Class

    ''' <summary>
    ''' The device link's telegrams through the data interface: EEPROM addresses by page and
    ''' offset; a K9 answer reaches the client that asked; a text shorter than its chunk, whose
    ''' failed answer leaves the next write free; a reply shorter than the idle request.
    ''' </summary>
    <Fact>
    Public Sub DataInterfaceAddressesTheEepromAndAnswersFailedRequests()
        Dim link As New EchoLink
        Dim di As New clsDataInterfaceChipCom
        di.CommInterface = New clsSerializer With {.CommInterface = link}
        Dim dev As New RecordingDevice
        Dim answered = Function(a As String) As Boolean
                           For i As Integer = 1 To 100
                               If dev.Answers.Contains(a) Then Return True
                               Threading.Thread.Sleep(10)
                           Next
                           Return False
                       End Function
        ' The echo is no answer, so each request fails.
        di.ReadK9_1(dev, 3, 0, 20, 20)
        Assert.True(answered("K9_1 " & e_ErrorType.WrongResult))
        di.DirectReadRequest(dev, Asc("R"), &H123, 1)
        di.DirectWriteRequest(dev, Asc("W"), &H123, {7})
        Assert.Equal({&H81, &H23}, link.Sent(1).Skip(2).Take(2).Select(Function(b) CInt(b)))
        Assert.Equal({&H81, &H23}, link.Sent(2).Skip(2).Take(2).Select(Function(b) CInt(b)))
        Assert.Equal(e_ErrorType.OK, di.WriteK10_1(dev, 1, 0, 16, "abc", 32))
        Assert.True(answered("response " & e_ErrorType.WrongResult))
        Assert.Equal(e_ErrorType.OK, di.WriteK10_1(dev, 1, 0, 16, "abc", 32))
        link.Reply = {1, 0}
        di.StartIdleService(dev)
        Assert.True(answered("idle " & e_ErrorType.TXRX_Mismatch))
    End Sub

    ''' <summary>Records the data interface's answers.</summary>
    Private Class RecordingDevice
        Inherits clsBaseDevice
        Public Answers As New Concurrent.ConcurrentQueue(Of String)
        Public Overrides Sub ReadK9_1_ResponseResult(Result As e_ErrorType, ID As UShort, offset As UShort, Data() As Byte)
            Answers.Enqueue("K9_1 " & Result)
        End Sub
        Public Overrides Sub ServiceRequestResponseResult(Result As e_ErrorType, TelType As Byte, Cmd As UShort, Para1 As Byte, Para2 As Byte, Data1 As Byte, Data2 As Byte, Data3 As Byte)
            Answers.Enqueue("response " & Result)
        End Sub
        Public Overrides Sub GetIdleServiceResult(Result As e_ErrorType, Progmode As Boolean, AccessLevel As Byte, Testmode As Byte, Timeout As Byte)
            Answers.Enqueue("idle " & Result)
        End Sub
    End Class

    ''' <summary>A link that answers every telegram at once with the telegram itself, or with Reply.</summary>
    Private Class EchoLink
        Implements iCommunication
        Public Sent As New List(Of Byte())
        Public Reply() As Byte
        Public Function InterfaceType() As iCommunication.e_Connector Implements iCommunication.InterfaceType
            Return iCommunication.e_Connector.SERIAL
        End Function
        Public Function TX(client As iCallbackCommunication, daten() As Byte) As e_ErrorType Implements iCommunication.TX
            Sent.Add(daten)
            client.RX(If(Reply, daten), e_ErrorType.Ack)
            Return e_ErrorType.Ack
        End Function
        Public Sub Close() Implements iCommunication.Close
        End Sub
        Public Function Open() As e_ErrorType Implements iCommunication.Open
            Return e_ErrorType.Ack
        End Function
    End Class
End Class
