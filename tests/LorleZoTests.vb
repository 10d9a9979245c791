Imports System.IO
Imports LorleZo
Imports TalriZo
Imports TalriZo.Types
Imports Xunit

''' <summary>
''' The main program's start: its settings file, the user check of the login, the catalog; the project file.
''' </summary>
Public Class LorleZoTests

    <Fact>
    Public Sub IniIsWrittenAndReadBackThroughItsFile()
        Dim ini As New ClsIni
        ini.FileName = Path.Combine(Path.GetTempPath(), "ini" & Guid.NewGuid.ToString("N"), "BCSoft4 INI.xml")
        Try
            ini.Init(False)
            Assert.False(ini.Variables.bIniFound)
            ini("ComInterface") = "Serial"
            ini.AddLastOpen("/tmp/a.xml")
            ini.AddLastOpen("/tmp/b.xml")
            ini.UserManagement.CurrentUser = ini.UserManagement.GetUser("Project-Manager", e_UserRole.ProjectManager)
            ini.Write_Ini()

            Dim again As New ClsIni With {.FileName = ini.FileName}
            again.Init(False)
            Assert.True(again.Variables.bIniFound)
            Assert.Equal("Serial", again("ComInterface"))
            Assert.Equal("C", again("Unit_Temp", "C"))
            Assert.Equal({"/tmp/b.xml", "/tmp/a.xml"}, again.Variables.ProjectsLastOpen)
            Assert.Equal("Project-Manager", again.UserManagement.CurrentUser.Name)
        Finally
            Directory.Delete(Path.GetDirectoryName(ini.FileName), True)
        End Try
    End Sub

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
    Public Sub ProjectSavedThenOpenedKeepsDevicesAndContent()
        Dim tools() As iDeviceTool = {New PLC.clsDeviceTool, New ContentTool}
        DeviceTools.DeviceToolList = tools
        DeviceTools.Tools = tools.SelectMany(Function(t) t.Info.Variants.Select(Function(v) New iDeviceTool.clsDeviceToolInfo With {.Name = t.Info.Name, .Family = t.Info.Family, .Variants = {v}, .DeviceTool = t})).ToArray
        Dim folder = Path.Combine(Path.GetTempPath(), "project" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim p As New clsProject
            Dim root As New clsDevice With {.Key = "PLC", .ParentKey = "", .VariantNumber = 3, .Position = e_CommStructure.PLC}
            root.DeviceTool = DeviceTools.GetDeviceToolByName("PLC", 3)
            root.Instance = root.DeviceTool.GetNewDevice(3)
            p.InsertDevice(root, True)
            Dim oven As New clsDevice With {.Key = "PLC_OVEN#1", .ParentKey = "PLC", .VariantNumber = 0, .Position = 2, .Name = "Oven 1"}
            oven.DeviceTool = DeviceTools.GetDeviceToolByName("Content", 0)
            oven.Instance = oven.DeviceTool.GetNewDevice(0)
            oven.Instance.Identification.Geraetename = "Oven 1" & Chr(0) & Chr(0)
            oven.Instance.Identification.CommParameters(3) = "00:11:22:33:44:55"
            CType(oven.Instance, ContentDevice).Content = "3153;42"
            p.InsertDevice(oven, True)
            p.Info.ProjectPath = Path.Combine(folder, "plant.xml")
            p.Info.ProjectName = p.Info.ProjectPath
            p.InsertProjectChange(New clsProjectChanges With {.Author = "me", .Description = "new"})
            Assert.True(p.WriteProjectFile(p.Info.ProjectPath))
            Assert.False(p.FlagEdited)

            Dim q As New clsProject
            Assert.True(q.LoadProjectFile(p.Info.ProjectPath))
            Assert.Equal({"PLC", "PLC_OVEN#1"}, q.Devices.Select(Function(d) d.Key).ToArray)
            Dim o = q.SearchDeviceByKey("PLC_OVEN#1")
            Assert.Equal("PLC", o.ParentKey)
            Assert.Equal(CType(2, e_CommStructure), o.Position)
            Assert.Equal("Oven 1", o.Name)
            Assert.Equal("Oven 1", o.Instance.Identification.Geraetename)
            Assert.Equal("3153;42", CType(o.Instance, ContentDevice).Content)
            Assert.Same(o, q.SearchDeviceByIdent(oven.Instance.Identification, False))
            Assert.Equal("new", q.Info.Changes.Single.Description)
            q.RemoveDeviceByKey("PLC")
            Assert.Empty(q.Devices)
        Finally
            Directory.Delete(folder, True)
        End Try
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

    <Fact>
    Public Sub UdpReceiverSortsDatagramsBySender()
        Dim device As New System.Net.Sockets.UdpClient(New System.Net.IPEndPoint(System.Net.IPAddress.Loopback, 0))
        Dim receiver As New ClsComUDPReceiver
        receiver.StartReceiver()
        Try
            Dim handle As String = receiver.AddClient(CType(device.Client.LocalEndPoint, System.Net.IPEndPoint))
            Dim frame() As Byte = {1, &H40, 0}
            Assert.Equal(3, receiver.Send(frame, frame.Length, CType(device.Client.LocalEndPoint, System.Net.IPEndPoint)))
            Dim from As New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0)
            Assert.Equal(frame, device.Receive(from))
            device.Send({2, &H40, 0}, 3, New System.Net.IPEndPoint(System.Net.IPAddress.Loopback, from.Port))
            For i As Integer = 1 To 100
                If receiver.Count(handle) > 0 Then Exit For
                Threading.Thread.Sleep(10)
            Next
            Assert.Equal(New Byte() {2, &H40, 0}, receiver.Receive(handle))
            Assert.Equal(0, receiver.Count("127.0.0.9:2000"))
        Finally
            receiver.StopReceiver()
            device.Close()
        End Try
    End Sub

    ''' <summary>A plug-in whose device content is one line of text (private: the loader skips it).</summary>
    Private Class ContentTool
        Inherits clsBaseDeviceTool
        Public Overrides Function Info() As iDeviceTool.clsDeviceToolInfo
            Return New iDeviceTool.clsDeviceToolInfo With {.Name = "Content", .Family = "Test", .Variants = {New iDeviceTool.s_Variant With {.Name = "Oven", .key = "OVEN", .VariantNumber = 0}}}
        End Function
        Public Overrides Function GetNewDevice(VariantNumber As Integer) As iDevice
            Return New ContentDevice
        End Function
    End Class

    Private Class ContentDevice
        Inherits clsBaseDevice
        Public Content As String = ""
        Public Overrides Function SaveContent(Filename As String) As e_ErrorType
            File.WriteAllText(Filename, Content)
            Return e_ErrorType.NoError
        End Function
        Public Overrides Function LoadContent(Filename As String) As e_ErrorType
            Content = File.ReadAllText(Filename)
            Return e_ErrorType.NoError
        End Function
    End Class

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

    ''' <summary>A link that answers every telegram at once with the telegram itself.</summary>
    Private Class EchoLink
        Implements iCommunication
        Public Function InterfaceType() As iCommunication.e_Connector Implements iCommunication.InterfaceType
            Return iCommunication.e_Connector.SERIAL
        End Function
        Public Function TX(client As iCallbackCommunication, daten() As Byte) As e_ErrorType Implements iCommunication.TX
            client.RX(daten, e_ErrorType.Ack)
            Return e_ErrorType.Ack
        End Function
        Public Sub Close() Implements iCommunication.Close
        End Sub
        Public Function Open() As e_ErrorType Implements iCommunication.Open
            Return e_ErrorType.Ack
        End Function
    End Class
End Class
