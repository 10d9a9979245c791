Imports System.IO
Imports LorleZo
Imports TalriZo.Types
Imports UVC
Imports Xunit

''' <summary>
''' Projects as the main program keeps them: the project file with its device folder, the drop
''' rule of the topology, a file that is no project.
''' </summary>
Public Class ProjectTests

    ''' <summary>A project as File → New and a drop of the UVC under the PLC root leave it.</summary>
    Private Shared Function NewProject() As clsProject
        DeviceTools.LoadDeviceTools()
        Dim p As New clsProject
        Dim plc As New clsDevice With {.Key = "PLC", .VariantNumber = DeviceCategory.PLC, .Position = e_CommStructure.V2_Major}
        plc.DeviceTool = DeviceTools.GetDeviceToolByName("PLC", DeviceCategory.PLC)
        plc.Instance = plc.DeviceTool.GetNewDevice(plc.VariantNumber)
        p.InsertDevice(plc, True)
        Dim uvc As New clsDevice With {.Key = "PLC_NC_Sensor_UVC#1", .ParentKey = "PLC", .Position = e_CommStructure.C0b, .Name = "Burner1"}
        uvc.DeviceTool = DeviceTools.GetDeviceToolVariantFromKey("NC_Sensor_UVC", uvc.VariantNumber).DeviceTool
        uvc.Instance = uvc.DeviceTool.GetNewDevice(uvc.VariantNumber)
        uvc.Instance.Identification.Geraetename = "Burner1"
        Dim d = CType(uvc.Instance, clsDeviceUVC)
        d.Init_ListInfonumbers(d.K5Paras, 1, clsDeviceUVC.Listtag.Paras)
        d.K5Paras.InitViewItem(0, 4366, 2, 1, 0, 2000, 8000, 4, 0)
        d.K5Paras.ViewItemInfonumber(0).Busdata = 6000
        p.InsertDevice(uvc, True)
        Return p
    End Function

    ''' <summary>A drop of the FCU500 under the PLC root.</summary>
    Private Shared Function AddFCU500(p As clsProject) As clsDevice
        Dim fcu As New clsDevice With {.Key = "PLC_NC_System500_FCU500#1", .ParentKey = "PLC", .Position = e_CommStructure.C0b, .Name = "FCU"}
        fcu.DeviceTool = DeviceTools.GetDeviceToolVariantFromKey("NC_System500_FCU500", fcu.VariantNumber).DeviceTool
        fcu.Instance = fcu.DeviceTool.GetNewDevice(fcu.VariantNumber)
        p.InsertDevice(fcu, True)
        Return fcu
    End Function

    <Fact>
    Public Sub SaveThenOpenKeepsDevicesKeysNamesPositionsAndContent()
        Dim dir = Path.Combine(Path.GetTempPath(), "prj" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim file = dir & "/plant.xml"
            Assert.True(NewProject().WriteProjectFile(file))
            Assert.True(System.IO.File.Exists(dir & "/plant/PLC_NC_Sensor_UVC#1.dev"))

            Dim p As New clsProject
            Assert.True(p.LoadProjectFile(file))
            Assert.Equal({"PLC", "PLC_NC_Sensor_UVC#1"}, p.Devices.Select(Function(x) x.Key).ToArray)
            Assert.Equal("PLC/SPS", p.Devices(0).Instance.Identification.Geraetename)
            Dim uvc = p.SearchDeviceByKey("PLC_NC_Sensor_UVC#1")
            Assert.Equal({"PLC", "Burner1", "Burner1"}, {uvc.ParentKey, uvc.Name, uvc.Instance.Identification.Geraetename})
            Assert.Equal(e_CommStructure.C0b, uvc.Position)
            Assert.Equal(6000US, CType(uvc.Instance, clsDeviceUVC).K5Paras.ViewItemInfonumber(0).ProjectData)
            Assert.NotNull(uvc.DataInterface)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>
    ''' File → Save project after the FCU500 window's Save (P62 = 7) keeps the device file that
    ''' Save wrote; a Save As to another folder takes it along.
    ''' </summary>
    <Fact>
    Public Sub ProjectSaveKeepsTheFileTheDeviceWindowSaved()
        Dim dir = Path.Combine(Path.GetTempPath(), "prj" & Guid.NewGuid.ToString("N"))
        Dim p = NewProject()
        Dim fcu = AddFCU500(p)
        Try
            Directory.CreateDirectory(dir & "/plant")
            ' The device file as the window's hardware configuration left it, loaded as the window's opening does.
            File.WriteAllText(dir & "/plant/" & fcu.Key & ".dev", "[Parameter]" & vbLf & "3127;0" & vbLf & "3875;12730" & vbLf & "3876;12730" & vbLf & "3877;18730" & vbLf & "[HWParas]" & vbLf & "3167;500" & vbLf &
                "3176;1" & vbLf & "3826;3" & vbLf & "3827;1" & vbLf & "3828;1" & vbLf & "3829;1" & vbLf & "3166;0" & vbLf & "[END]")
            fcu.Instance.Identification.sProjectFolder = dir & "/plant"
            fcu.Instance.Identification.sDeviceKey = fcu.Key
            fcu.Instance.LoadContent(dir & "/plant/" & fcu.Key & ".dev")
            fcu.DeviceTool.ConnectedFramework = New RecordingFramework
            Using dialogs As New DialogCloser, frm = fcu.DeviceTool.GetNewForm("FCU500 1", fcu.Instance)
                frm.Show()
                Application.DoEvents()
                Dim click = Sub(name As String) GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.Controls.Find(name, True)(0), {EventArgs.Empty})
                click("BtnLoad")
                click("BtnSetDefaultParas")
                frm.Controls.Find("TxtBxP62", True)(0).Text = "7"
                click("BtnSave")
                Assert.Equal("File saved", dialogs.Texts.Last)
                frm.Close()
            End Using
            Assert.True(p.WriteProjectFile(dir & "/plant.xml"))
            Assert.Contains("3127;7", File.ReadAllLines(dir & "/plant/" & fcu.Key & ".dev"))
            Assert.True(p.WriteProjectFile(dir & "/copy.xml"))
            Assert.Contains("3127;7", File.ReadAllLines(dir & "/copy/" & fcu.Key & ".dev"))
            Assert.True(File.Exists(dir & "/copy/PLC_NC_Sensor_UVC#1.dev"))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>
    ''' A project saved, opened and saved again before its FCU500 window was ever opened: the
    ''' window opens as a new device's and asks for the hardware configuration.
    ''' </summary>
    <Fact>
    Public Sub FCU500WindowOpensOnAProjectSavedTwiceBeforeItWasEverOpened()
        Dim dir = Path.Combine(Path.GetTempPath(), "prj" & Guid.NewGuid.ToString("N"))
        Dim p = NewProject()
        Dim fcu = AddFCU500(p)
        Try
            Directory.CreateDirectory(dir)
            Assert.True(p.WriteProjectFile(dir & "/plant.xml"))
            Assert.True(Reopen(dir).WriteProjectFile(dir & "/plant.xml"))
            Assert.Equal("Please select Hardware-configuration.", OpenFCU500Window(Reopen(dir), dir, fcu.Key))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>
    ''' A reopened project saved after its FCU500 window was opened and closed without Apply: the
    ''' device file takes no empty slots, and the window opens again asking for the hardware.
    ''' </summary>
    <Fact>
    Public Sub FCU500WindowOpensOnAProjectSavedAfterTheWindowWasOpenedAndClosed()
        Dim dir = Path.Combine(Path.GetTempPath(), "prj" & Guid.NewGuid.ToString("N"))
        Dim p = NewProject()
        Dim fcu = AddFCU500(p)
        Try
            Directory.CreateDirectory(dir)
            Assert.True(p.WriteProjectFile(dir & "/plant.xml"))
            p = Reopen(dir)
            Assert.Equal("Please select Hardware-configuration.", OpenFCU500Window(p, dir, fcu.Key))
            Assert.True(p.WriteProjectFile(dir & "/plant.xml"))
            Assert.Equal("Please select Hardware-configuration.", OpenFCU500Window(Reopen(dir), dir, fcu.Key))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    Private Shared Function Reopen(dir As String) As clsProject
        Reopen = New clsProject
        Assert.True(Reopen.LoadProjectFile(dir & "/plant.xml"))
    End Function

    ''' <summary>Opens and closes the FCU500's window of a loaded project; the last message it showed.</summary>
    Private Shared Function OpenFCU500Window(p As clsProject, dir As String, key As String) As String
        Dim fcu = p.SearchDeviceByKey(key)
        ' OpenNewForm loads the file once more.
        fcu.Instance.LoadContent(dir & "/plant/" & fcu.Key & ".dev")
        fcu.DeviceTool.ConnectedFramework = New RecordingFramework
        Using dialogs As New DialogCloser, frm = fcu.DeviceTool.GetNewForm("FCU500 1", fcu.Instance)
            frm.Show()
            Application.DoEvents()
            frm.Close()
            Return dialogs.Texts.Last
        End Using
    End Function

    <Fact>
    Public Sub TopologyRefusesADropWhereTheVariantIsNotAllowed()
        Project = NewProject()
        Dim host As New Form
        Dim topo As New ucTopology With {.Dock = DockStyle.Fill}
        host.Controls.Add(topo)
        host.Show()
        Try
            topo.ShowTopology()
            Assert.Equal("PLC/SPS", topo.TV.Nodes(0).Text)
            Assert.Equal(DragDropEffects.Copy, DragOver(topo, "NC_Sensor_UVC", topo.TV.Nodes(0)))
            Assert.Equal(DragDropEffects.None, DragOver(topo, "NC_PLC_PLCSPS", topo.TV.Nodes(0)))
            Assert.Equal(DragDropEffects.None, DragOver(topo, "NC_Sensor_UVC", topo.TV.Nodes(0).Nodes(0)))
        Finally
            host.Close()
            Project = New clsProject
        End Try
    End Sub

    ''' <summary>What the topology answers to a catalog variant dragged over a node.</summary>
    Private Shared Function DragOver(topo As ucTopology, key As String, target As TreeNode) As DragDropEffects
        Dim pt = topo.TV.PointToScreen(New Point(target.Bounds.X + 3, target.Bounds.Y + 3))
        Dim e As New DragEventArgs(New DataObject(New TreeNode With {.Name = key}), 0, pt.X, pt.Y, DragDropEffects.Copy, DragDropEffects.None)
        GetType(Control).GetMethod("OnDragOver", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(topo.TV, {e})
        Return e.Effect
    End Function

    <Fact>
    Public Sub FileThatIsNoProjectIsRefusedAndNotRemembered()
        Dim file = Path.GetTempFileName()
        IO.File.WriteAllText(file, "<Other/>")
        ' The program's message is closed as soon as it shows.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                   If f.Modal Then f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            Dim p = NewProject()
            p.Info.ProjectPath = file
            Assert.False(p.LoadProjectFile(file))
            Assert.Empty(p.Devices)
            Dim ini As New ClsIni
            ini.AddLastOpen("/tmp/a.xml")
            ini.AddLastOpen(p.Info.ProjectPath)
            Assert.Equal({"/tmp/a.xml"}, ini.Variables.ProjectsLastOpen)
        Finally
            t.Stop()
            IO.File.Delete(file)
        End Try
    End Sub
End Class
