Imports System.IO
Imports LorleZo
Imports LorleZo.ClsIni.clsUserManagement
Imports TalriZo
Imports TalriZo.Types
Imports Xunit

''' <summary>
''' The main program's settings file, user check and project file, as frmMain uses them.
''' </summary>
Public Class LorleZoTests

    ''' <summary>The program's shared plug-in list (modCommon.DeviceTools), filled with the given tools.</summary>
    Private Shared Function LoadTools(ParamArray tools() As iDeviceTool) As clsDeviceTools
        Dim dt As clsDeviceTools = GetType(ClsIni).Assembly.GetType("LorleZo.modCommon").GetField("DeviceTools").GetValue(Nothing)
        dt.DeviceToolList = tools
        dt.Tools = tools.SelectMany(Function(t) t.Info.Variants.Select(Function(v) New iDeviceTool.clsDeviceToolInfo With {.Name = t.Info.Name, .Family = t.Info.Family, .DLL = t.Info.DLL, .Variants = {v}, .DeviceTool = t})).ToArray
        Return dt
    End Function

    Private Shared Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "lorlezo" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    <Fact>
    Public Sub IniIsWrittenAndReadBackThroughItsFile()
        Dim folder = NewFolder()
        Try
            Dim ini As New ClsIni With {.FileName = Path.Combine(folder, "BCSoft4 INI.xml")}
            ini.Init(False)
            Assert.False(ini.Variables.bIniFound)
            ini("ComInterface") = "Offline"
            For Each p In {"a.xml", "b.xml", "c.xml", "d.xml", "b.xml"}
                ini.AddLastOpen(p)
            Next
            ini.UserManagement.CurrentUser = ini.UserManagement.GetUser("Project-Manager", e_UserRole.OperatingEngineer)
            ini.Write_Ini()

            Dim again As New ClsIni With {.FileName = ini.FileName}
            again.Init(False)
            Assert.True(again.Variables.bIniFound)
            Assert.Equal("Offline", again("ComInterface"))
            Assert.Equal("500", again("MainWidth_normal", "500"))
            Assert.Equal({"b.xml", "d.xml", "c.xml"}, again.Variables.ProjectsLastOpen)
            Assert.Equal(e_UserRole.OperatingEngineer, again.UserManagement.CurrentUser.Role)
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub UserCheckAcceptsTheRightPasswordOnly()
        Dim users As New ClsIni.clsUserManagement
        Assert.Equal(e_CheckPassword.ok, users.CheckPassword("Project-Manager", ""))
        Assert.Equal(e_CheckPassword.wrongPassword, users.CheckPassword("Project-Manager", "x"))
        Assert.Equal(e_CheckPassword.unknownUser, users.CheckPassword("Nobody", ""))
        users.SetUser("Service", e_UserRole.serviceTechnican, "1234")
        Assert.Equal(e_CheckPassword.ok, users.CheckPassword("Service", "1234"))
        Assert.Equal(e_CheckPassword.wrongPassword, users.CheckPassword("Service", ""))
    End Sub

    <Fact>
    Public Sub ProjectSavedThenOpenedKeepsDevicesAndContent()
        Dim dt = LoadTools(New PLC.clsDeviceTool, New ContentTool)
        Dim folder = NewFolder()
        Try
            Dim p As New clsProject
            Dim root As New clsDevice With {.Key = "PLC", .ParentKey = "", .VariantNumber = 3, .Position = e_CommStructure.PLC}
            root.DeviceTool = dt.GetDeviceToolByName("PLC", 3)
            root.Instance = root.DeviceTool.GetNewDevice(3)
            p.InsertDevice(root, True)
            Dim oven As New clsDevice With {.Key = "PLC_OVEN#1", .ParentKey = "PLC", .VariantNumber = 0, .Position = 2, .Name = "Oven 1"}
            oven.DeviceTool = dt.GetDeviceToolByName("Content", 0)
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
    Public Sub CatalogListsEveryVariantOfTheLoadedPlugIns()
        Dim tool As New PLC.clsDeviceTool
        LoadTools(tool, New ContentTool)
        Using cat As New ucCatalog
            cat.ShowCatalog(ucCatalog.e_CatalogView.NC)
            Dim tv = CType(cat.Controls("TV"), TreeView)
            Dim keys = tv.Nodes.Cast(Of TreeNode).SelectMany(Function(f) f.Nodes.Cast(Of TreeNode)).Select(Function(n) n.Name).ToArray
            Assert.Equal(tool.Info.Variants.Select(Function(v) v.key).Concat({"OVEN"}).ToArray, keys)
            Assert.Equal(tool.Info.Family, tv.Nodes(0).Text)
        End Using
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
End Class
