Imports System.IO
Imports System.IO.Compression
Imports IC40
Imports LorleZo
Imports TalriZo
Imports Xunit

''' <summary>
''' The main window's Options, View and Help jobs, through its own menu items (the window is
''' built, not shown): the settings it stores, the temperature unit reaching a device, the
''' language switch, the support file.
''' </summary>
Public Class OptionsTests

    ''' <summary>
    ''' Menu clicks on a built frmMain set the shared INI. The private PutWindowSettings is then
    ''' invoked before a second ClsIni reads the same file from disk, so the assertions check what
    ''' was stored rather than the shared object's memory.
    ''' </summary>
    <Fact>
    Public Sub ViewAndOptionSettingsAreWrittenToTheIniAndReadBack()
        ' The GUID-named temp folder keeps each run's ini file apart from others; the folder is
        ' removed at the end of the test.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "opt" & Guid.NewGuid.ToString("N"))
        INI.FileName = Path.Combine(folder, "BCSoft4 INI.xml")
        INI.Init(False)
        Using f As New frmMain
            Try
                ' The expected values tie these clicks to the stored keys: after the clicks,
                ' Topology_Pos is Left, Catalog_Visible is No and ProjectDialog_Visible is Yes.
                f.TSM_View_TopoLeft.PerformClick()
                f.TSM_View_Catalog.PerformClick()
                f.TSM_View_AutoTerminal.PerformClick()
                f.DlgProjektabfrageTSM.PerformClick()
                f.TSM_options_UnitTemperature_K.PerformClick()
                f.TSM_Options_Language_DE.PerformClick()
                ' PutWindowSettings is declared non-public on the instance, so reflection is the
                ' only way to reach it from here.
                GetType(frmMain).GetMethod("PutWindowSettings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
            Finally
                ' Switching back to English after the test keeps later tests in the same process
                ' on English texts, even if an assertion above throws.
                f.TSM_Options_Language_EN.PerformClick()
            End Try
        End Using

        Dim again As New ClsIni With {.FileName = INI.FileName}
        again.Init(False)
        ' Language reads "de" because the German choice is in the file that PutWindowSettings saw
        ' before the switch back.
        Assert.Equal({"Left", "Yes", "No", "No", "Yes", "K", "de"},
                     {again("Topology_Pos"), again("Topology_Visible"), again("Catalog_Visible"), again("TelegramMoni_Visible"), again("ProjectDialog_Visible"), again("Unit_Temp"), again("Language")})
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub TemperatureUnitReachesEveryDeviceOfTheProject()
        ' The IC40 plug-in is taken from the output folder and identified by its firmware string.
        ' The device is put into the shared Project so the main window's unit items can reach it,
        ' and Finally removes it again.
        Dim tool = clsDeviceToolEnumerator.GetDeviceTools(TalriZoTests.OutputFolder).Single(Function(t) t.Info.Name = "IC40")
        Dim found As iDeviceTool.s_Variant = Nothing
        Dim dev As New clsDevice With {.Instance = tool.GetNewDeviceByIdent(New clsIdentifikation With {.FWString = "KS11AA0400"}, found)}
        Project.Devices.Add(dev)
        Try
            Using f As New frmMain
                f.TSM_options_UnitTemperature_F.PerformClick()
                ' The unit text alone does not show conversion, so the next assertion checks a
                ' value.
                Assert.Equal("°F", dev.Instance.TempAnz.UnitText)
                ' The device word 100 °C as the device shows it.
                Assert.Equal(212.0, CType(dev.Instance, clsDeviceIC40).clc_temp(0, 100))
                f.TSM_options_UnitTemperature_K.PerformClick()
                ' In Kelvin the same 100 is expected as 100 + 273 = 373.0.
                Assert.Equal(373.0, CType(dev.Instance, clsDeviceIC40).clc_temp(0, 100))
                ' The unit items behave as one choice: picking K clears the check on F.
                Assert.True(f.TSM_options_UnitTemperature_K.Checked And Not f.TSM_options_UnitTemperature_F.Checked)
            End Using
        Finally
            Project.Devices.Remove(dev)
        End Try
    End Sub

    <Fact>
    Public Sub LanguageSwitchTranslatesTheMainWindowAndTheCatalog()
        Using f As New frmMain
            Try
                f.TSM_Options_Language_DE.PerformClick()
                ' SetLanguage is called directly after the click, and the asserted texts are read
                ' after it.
                f.SetLanguage()
                Assert.Equal({"Extras", "Katalog", "Technische Dokumentation"}, {f.TSM_Options.Text, f.UcCatalog1.lblCatalog.Text, f.TSP_Help_Documentation.Text})
                Assert.True(f.TSM_Options_Language_DE.Checked And Not f.TSM_Options_Language_EN.Checked)
            Finally
                f.TSM_Options_Language_EN.PerformClick()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SupportFileZipsTheSavedProjectBesideIt()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "sup" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "Plant"))
        File.WriteAllText(Path.Combine(folder, "Plant.xml"), "<Project/>")
        File.WriteAllText(Path.Combine(folder, "Plant", "PLC_1.dev"), "x")
        ' ProjectName is the device folder beside the project file, so both Plant.xml and
        ' Plant/PLC_1.dev are expected in the zip.
        Project.Info.ProjectPath = Path.Combine(folder, "Plant.xml")
        Project.Info.ProjectName = Path.Combine(folder, "Plant")
        Try
            Using f As New frmMain
                ClickAway(Sub() f.TSM_Help_Support.PerformClick())
            End Using
            Using zip = ZipFile.OpenRead(Path.Combine(folder, "support.zip"))
                ' Separators are made uniform and folder entries (ending in "/") are dropped, so
                ' only file names are compared.
                Assert.Equal({"Plant.xml", "Plant/PLC_1.dev"}.OrderBy(Function(n) n), zip.Entries.Select(Function(e) e.FullName.Replace("\", "/")).Where(Function(n) Not n.EndsWith("/")).OrderBy(Function(n) n))
            End Using
            ' No "support" folder may be left beside the project after the zip is made.
            Assert.False(Directory.Exists(Path.Combine(folder, "support")))
        Finally
            ' Clearing the shared project's paths keeps later tests from seeing this folder.
            Project.Info.ProjectPath = ""
            Project.Info.ProjectName = ""
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a menu job that shows a message box and then asks explorer.exe (the stand-in in the
    ''' program's working folder, bin/) to show its result: the box is closed as it opens.
    ''' </summary>
    Private Shared Sub ClickAway(ByVal job As Action)
        ' A Forms timer ticks through the message loop, and a modal box pumps its own loop, so the
        ' tick still fires while the box is open.
        Dim boxes As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler boxes.Tick, Sub()
                                   ' ToArray copies the list first, because closing a form changes
                                   ' OpenForms during the loop.
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray
                                       ' Only modal forms are closed, so a main window that is not
                                       ' modal stays open.
                                       If box.Modal Then box.Close()
                                   Next
                               End Sub
        boxes.Start()
        Dim folder As String = Environment.CurrentDirectory
        ' The job looks for explorer.exe in the working folder, so the working folder is set to
        ' the output folder for the job and restored afterwards.
        Environment.CurrentDirectory = TalriZoTests.OutputFolder
        Try
            job()
        Finally
            Environment.CurrentDirectory = folder
            ' Disposing the timer stops it, so it cannot close dialogs of later tests.
            boxes.Dispose()
        End Try
    End Sub
End Class
