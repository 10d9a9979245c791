Imports System.IO
Imports LorleZo
Imports TalriZo.Types
Imports Xunit

''' <summary>
''' The main program's start: its settings file, the user check of the login, the catalog.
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
    Public Sub CatalogListsTheLoadedPluginsVariants()
        DeviceTools.LoadDeviceTools()
        Dim catalog As New ucCatalog
        catalog.ShowCatalog(ucCatalog.e_CatalogView.NC)
        Dim keys = catalog.TV.Nodes.Cast(Of TreeNode).SelectMany(Function(f) f.Nodes.Cast(Of TreeNode)).Select(Function(n) n.Name).ToArray
        Assert.Contains("NC_PLC_PLCSPS", keys)
        Assert.Equal(DeviceTools.Tools.Select(Function(t) t.Variants(0).key).ToArray, keys)
    End Sub
End Class
