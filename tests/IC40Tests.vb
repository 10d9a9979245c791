Imports System.IO
Imports IC40
Imports LorleZo
Imports TalriZo
Imports Xunit

''' <summary>
''' The IC40 plug-in as the main program joins it: the loader and the firmware recognition, the
''' parameter sets read from configparas.ini, the value check of the parameter boxes, the
''' device file; online against the device stand-in on a loopback address (EthernetTests' link).
''' </summary>
Public Class IC40Tests

    ''' <summary>
    ''' Takes the IC40 plug-in from the tools found in the output folder and checks that a firmware
    ''' string picks its device class and variant key, while a firmware string of another kind
    ''' yields no device at all.
    ''' </summary>
    <Fact>
    Public Sub LoaderFindsIC40AndRecognisesItsFirmwareOnly()
        Dim tool = clsDeviceToolEnumerator.GetDeviceTools(TalriZoTests.OutputFolder).Single(Function(t) t.Info.Name = "IC40")
        Assert.Equal("Sensor", tool.Info.Family)
        Dim ident As New clsIdentifikation With {.FWString = "KS11AA0400"}
        Dim found As iDeviceTool.s_Variant = Nothing
        ' GetNewDeviceByIdent fills found through its ByRef argument, so the variant key can be
        ' checked after the call.
        Dim device = tool.GetNewDeviceByIdent(ident, found)
        Assert.Equal("clsDeviceIC40", device.GetType.Name)
        Assert.Equal("NC_Sensor_IC40", found.key)
        ' found is reused here; only the returned Nothing matters, since no device should come
        ' back for this firmware.
        Assert.Null(tool.GetNewDeviceByIdent(New clsIdentifikation With {.FWString = "KS01AA560A"}, found))
    End Sub

    <Fact>
    Public Sub ParameterSetsAreReadFromTheIniFile()
        Dim ini = Path.GetTempFileName()
        ' The file mixes the spellings a reader must tolerate: spaces around "=", a comment line,
        ' the section [ic4001] in lower case and a later [IC4002] that holds the same key BA. The
        ' value 3 for IC4001's BA shows that a lookup stays inside its own section and does not
        ' pick up the 7 below.
        File.WriteAllLines(ini, {"[Combo]", "Anzahl = 1", "0=IC4001", "; note", "[ic4001]", "BA=3", "ST1 = 90.5", "[IC4002]", "BA=7"})
        Using f As New frmDeviceIC40
            f.Pfad = ini
            Assert.Equal("1", f.WertLesen("Combo", "Anzahl"))
            Assert.Equal("3", f.WertLesen("IC4001", "BA"))
            ' Key lookup ignores case as well: "st1" finds the line written as "ST1 = 90.5", with
            ' the spaces trimmed.
            Assert.Equal("90.5", f.WertLesen("IC4001", "st1"))
            ' A key the section lacks returns the default given as third argument.
            Assert.Equal("none", f.WertLesen("IC4001", "T1", "none"))
            ' With 2 as the fourth argument, the stored 90.5 comes back as "9".
            Assert.Equal("9", f.WertLesen("IC4001", "ST1", "", 2))
        End Using
        ' The ini file is removed only after the window is disposed.
        File.Delete(ini)
    End Sub

    <Fact>
    Public Sub ParameterBoxesAcceptOnlyNumbersInRange()
        ' Setting a box's Text runs the window's check at once, and the verdict is left in the
        ' box's Tag: 0 for accepted text, 1 for refused text.
        Using f As New frmDeviceIC40
            f.myDevice = New clsDeviceIC40
            f.txtBxHigh.Text = "50 %"
            Assert.Equal(0, CInt(f.txtBxHigh.Tag))
            ' 50 % lies in the high box's range and 5 % does not, so the Tag goes from 0 to 1.
            f.txtBxHigh.Text = "5 %"
            Assert.Equal(1, CInt(f.txtBxHigh.Tag))
            ' Text that is not a number keeps the box refused.
            f.txtBxHigh.Text = "5x %"
            Assert.Equal(1, CInt(f.txtBxHigh.Tag))
            ' The same text in another box does not lend it that box's range.
            f.txtBxMid.Text = "5 %"
            f.txtBxHigh.Text = "5 %"
            Assert.Equal(1, CInt(f.txtBxHigh.Tag))
            ' The t1 box refuses 26 s.
            f.txtBx_t1.Text = "26 s"
            Assert.Equal(1, CInt(f.txtBx_t1.Tag))
        End Using
    End Sub

    <Fact>
    Public Sub DeviceFileKeepsTheParameters()
        ' One parameter list and one hardware list are filled. Each parameter gets project data
        ' 100 plus its list index, so a value read back shows which slot it came from.
        Dim dev As New clsDeviceIC40
        dev.setInfoNrDataInit(1, dev.K5Paras)
        dev.Init_ListInfonumbers(dev.K5HWParas, 1)
        ' A single hardware item, infonumber &HC5F (3167).
        dev.K5HWParas.InitViewItem(0, &HC5F, 2, 1, 0, 0, 1000, 4, 0)
        For i As Integer = 0 To dev.K5Paras.getanz - 1
            dev.K5Paras.ViewItemInfonumber(i).ProjectData = CUShort(100 + i)
        Next
        Dim file = Path.GetTempFileName()
        Assert.Equal(Types.e_ErrorType.OK, dev.SaveContent(file))
        Dim loaded As New clsDeviceIC40
        ' The loaded device carries the same firmware string that the loader recognises as an
        ' IC40.
        loaded.Identification.FWString = "KS11AA0400"
        Assert.Equal(Types.e_ErrorType.OK, loaded.LoadContent(file))
        IO.File.Delete(file)
        Assert.True(loaded.K5Paras.ProjectdataLoaded)
        ' The list is set up on the loaded device only after LoadContent. ConvertLoadedData then
        ' turns the stored project data into values.
        loaded.setInfoNrDataInit(1, loaded.K5Paras)
        loaded.ConvertLoadedData(loaded.K5Paras)
        ' 104 = 100 + 4 puts infonumber 4456 at index 4 of the list, and 141 = 100 + 41 puts 4516
        ' at index 41.
        Assert.Equal(104.0, loaded.K5Paras.GetValue(4456))
        Assert.Equal(141.0, loaded.K5Paras.GetValue(4516))
    End Sub

    <Fact>
    Public Sub K1AnswerIsDecodedAndAcknowledged()
        Dim dev As New clsDeviceIC40
        ' Words are read high byte first. Bytes 0, 120 give the analog input 120, shown as 12.0
        ' after dividing by 10. &HFF, &H38 as a signed word give xIST -200. 19, 136 give xSOLL 19
        ' × 256 + 136 = 5000. 0, 25 give the temperature 25.
        dev.DataExchangeResult(Types.e_ErrorType.OK, New Byte() {0, 2, &H51, 4, 2, &HED, 7, &H21, 1, 0, 120, &HFF, &H38, 19, 136, 0, 25, 0})
        Assert.Equal(1, dev.LogData.K1Data(0))
        Assert.Equal(CByte(&HED), dev.K1Data.WCodeShort)
        Assert.Equal(12.0, dev.K1Data.analogEingang / 10)
        Assert.Equal(CShort(-200), dev.K1Data.xIST)
        Assert.Equal(CShort(5000), dev.K1Data.xSOLL)
        Assert.Equal(25.0, dev.K1Data.Temperature)
        ' An answer of only two bytes is too short to decode, so the K1 data is marked invalid.
        dev.DataExchangeResult(Types.e_ErrorType.OK, New Byte() {0, 2})
        Assert.False(dev.K1Data.DataValid)
    End Sub

    ''' <summary>The found stand-in as the program takes it: the plug-in's device on its data interface.</summary>
    Private Shared Function Connect(ByVal m As ClsMonitorEthernet, ByVal id As clsIdentifikation) As clsDeviceIC40
        ' Fails at once when the scan found no device at the address.
        Assert.NotNull(id)
        Dim found As iDeviceTool.s_Variant = Nothing
        Dim dev As clsDeviceIC40 = New IC40.clsDeviceTool().GetNewDeviceByIdent(id, found)
        Dim di As New clsDataInterfaceChipCom
        ' The data interface talks through the monitor's link for this identification. It is
        ' attached to the device first and then added as a client of that link. InterfaceTyp 1 is
        ' the Ethernet setting frmMain uses.
        di.CommInterface = CType(m, iConnectionMonitor).Item(id)
        dev.ConnectedDataInterface = di
        di.CommInterface.AddClient(di)
        dev.InterfaceTyp = 1
        Return dev
    End Function

    ''' <summary>
    ''' Polls every 300 ms for up to 15 s and returns True as soon as done holds. The optional poll
    ''' runs first on each round; Application.DoEvents passed there lets a window on the test thread
    ''' keep working. done is checked only after a sleep, so every call waits at least 300 ms.
    ''' </summary>
    Private Shared Function WaitUntil(ByVal done As Func(Of Boolean), Optional ByVal poll As Action = Nothing) As Boolean
        Dim until As Date = Now.AddSeconds(15)
        While Now < until
            If Not IsNothing(poll) Then poll()
            Threading.Thread.Sleep(300)
            If done() Then Return True
        End While
        Return False
    End Function

    <Fact>
    Public Sub ManualPositioningFromTheWindowReachesTheDevice()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("IC40", "127.0.0.141")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim dev = Connect(m, EthernetTests.WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.141"))
            Using f As New frmDeviceIC40
                f.myDevice = dev
                f.Show()
                Application.DoEvents()
                ' The clicks follow a user's order: manual mode, then the target, then go.
                f.btnManPos.PerformClick()
                ' 50 % in units of 0.01 % is 50 × 100 = 5000, the xIST that the wait expects.
                f.txtBxManPos.Text = "50 %"
                f.btnManPosGoToPos.PerformClick()
                ' The device reports manual positioning (step 2) and the position (0.01 %) in K1.
                Assert.True(WaitUntil(Function() dev.K1Data.DataValid AndAlso dev.K1Data.Handbetriebsschritt = 2 AndAlso dev.K1Data.xIST = 5000,
                                      AddressOf Application.DoEvents))
                f.Close()
                Application.DoEvents()
            End Using
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub ParametersWrittenAreReadBack()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("IC40", "127.0.0.142")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim dev = Connect(m, EthernetTests.WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.142"))
            dev.setInfoNrDataInit(1, dev.K5Paras)
            Assert.True(dev.StartReadParas())
            Assert.True(WaitUntil(Function() dev.StateParaRW = clsDeviceIC40.eStatePara.ReadingReady))
            ' Every item's write data is set to what was just read, so the write sends the
            ' device's own values apart from the single edit below.
            For Each item In dev.K5Paras.ViewItemInfonumber
                item.Writedata = item.Busdata
            Next
            ' A wrong PIN is refused once and ends the write (its edit dropped); the next write
            ' with the right PIN goes through.
            dev.K5Paras.ConvertToWritedata(4453, 9000)
            dev.DevicePin = 1
            dev.StartWriteParas()
            Assert.True(WaitUntil(Function() dev.bWrongPin AndAlso dev.StateParaRW = clsDeviceIC40.eStatePara.None))
            dev.K5Paras.ConvertToWritedata(4453, 9000)
            dev.DevicePin = 4660
            dev.StartWriteParas()
            ' Over Ethernet the write waits for the programming-mode confirmation the window asks for.
            Assert.True(WaitUntil(Function() dev.StateParaRW = clsDeviceIC40.eStatePara.EthernetRequest))
            ' The test plays the window's part: it confirms the Ethernet request and reports the
            ' programming-mode answer itself.
            dev.StateParaRW = clsDeviceIC40.eStatePara.Ethernet_OK
            dev.SetProgrammingModeResult(Types.e_ErrorType.OK, &H81)
            Assert.True(WaitUntil(Function() dev.StateParaRW = clsDeviceIC40.eStatePara.WritingReady))
            ' Programming mode off ends the write; the link then reports the device lost (clsComEthernet)
            ' and serves the monitor only until the device is found again.
            Assert.NotNull(EthernetTests.WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.142"))
            ' The read-back starts only once the monitor has found the device again.
            Assert.True(dev.StartReadParas())
            Assert.True(WaitUntil(Function() dev.StateParaRW = clsDeviceIC40.eStatePara.ReadingReady))
            Assert.Equal(9000.0, dev.K5Paras.GetValue(4453))
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub WarnResetDatesWrittenAreReadBackSlotBySlot()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("IC40", "127.0.0.143")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim dev = Connect(m, EthernetTests.WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.143"))
            ' The bytes 1 to 36 differ from one another, so any slot read back into the wrong
            ' place fails the comparison.
            Dim written(35) As Byte
            For i As Integer = 0 To 35
                written(i) = CByte(i + 1)
            Next
            ' As the maintenance reset writes stream 35: 36 bytes in 12-byte telegrams.
            dev.myDataInterface.WriteK10_1_bytes(dev, 35, 0, 12, written, 36)
            ' 36 bytes in 12-byte telegrams make three telegrams, given a second to be written.
            ' The buffer is then cleared so that the comparison sees only what is read back.
            Threading.Thread.Sleep(1000)
            Array.Clear(dev.K9WarnResetDate, 0, 36)
            Assert.True(dev.StartReadWarnResetDate())
            Assert.True(WaitUntil(Function() dev.WarnResetDate_ready))
            Assert.Equal(written, dev.K9WarnResetDate)
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub RelaySwitchingPointsKeepTheComparator()
        Dim tool As New clsDeviceTool
        tool.ConnectedFramework = New RecordingFramework
        Using frm = CType(tool.GetNewForm("dev1", tool.GetNewDevice(0)), frmDeviceIC40)
            frm.Show()
            ' The parameter tab is brought to the front and its defaults are set before any box is
            ' changed.
            frm.TabMain.SelectedTab = frm.TbPgParameters
            frm.BtnSetDefaultParas.PerformClick()
            ' A switching point without a comparator leaves the comparator as it is (written as 4463/4467).
            For i As Integer = 0 To frm.cbBxIORO1SwitchingPoint.Items.Count - 1
                frm.cbBxIORO1SwitchingPoint.SelectedIndex = i
                frm.cbBxIORO2SwitchingPoint.SelectedIndex = i
                Assert.Equal(0, frm.cbBxIORO1Comp.SelectedIndex)
                Assert.Equal(0, frm.cbBxIORO2Comp.SelectedIndex)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub OperatingModeShowsItsCurves()
        Dim tool As New clsDeviceTool
        tool.ConnectedFramework = New RecordingFramework
        Using frm = CType(tool.GetNewForm("dev1", tool.GetNewDevice(0)), frmDeviceIC40)
            frm.Show()
            frm.TabMain.SelectedTab = frm.TbPgParameters
            ' Operating mode 25 enables curve 2 and shows both curve groups. Mode 3 hides curve 2
            ' and keeps curve 1.
            frm.cbBxOpBehave.SelectedItem = "Betriebsart 25"
            Assert.True(frm.curve2isEnabled And frm.grpBxCurve2.Visible And frm.grpBxCurve1.Visible)
            frm.cbBxOpBehave.SelectedItem = "Betriebsart 3"
            Assert.False(frm.curve2isEnabled Or frm.grpBxCurve2.Visible)
            Assert.True(frm.grpBxCurve1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub OfflineWindowOffersNoDeviceReadOrWrite()
        Dim tool As New clsDeviceTool
        tool.ConnectedFramework = New RecordingFramework
        ' A device from GetNewDevice(0) has no data interface, so the window is offline: device
        ' read, write and commissioning stay disabled while the defaults button works.
        Using frm = CType(tool.GetNewForm("dev1", tool.GetNewDevice(0)), frmDeviceIC40)
            frm.Show()
            frm.TabMain.SelectedTab = frm.TbPgParameters
            frm.BtnSetDefaultParas.PerformClick()
            Assert.False(frm.BtnParasRead.Enabled Or frm.BtnParasWrite.Enabled Or frm.btnCommissioning.Enabled)
            Assert.True(frm.BtnSetDefaultParas.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub WindowOpensOnAProjectSavedBeforeItWasEverOpened()
        Dim dir = Path.Combine(Path.GetTempPath(), "prj" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            ' The project saved with a new IC40: its device file holds the section headers only.
            DeviceTools.LoadDeviceTools()
            Dim p As New clsProject
            ' The IC40 is inserted under this PLC through its ParentKey.
            Dim plc As New clsDevice With {.Key = "PLC", .VariantNumber = DeviceCategory.PLC, .Position = Types.e_CommStructure.V2_Major}
            plc.DeviceTool = DeviceTools.GetDeviceToolByName("PLC", DeviceCategory.PLC)
            plc.Instance = plc.DeviceTool.GetNewDevice(plc.VariantNumber)
            p.InsertDevice(plc, True)
            Dim ic As New clsDevice With {.Key = "PLC_NC_Sensor_IC40#1", .ParentKey = "PLC", .Position = Types.e_CommStructure.C0b}
            ' The tool is found from the variant key that the loader reported for IC40 firmware.
            ic.DeviceTool = DeviceTools.GetDeviceToolVariantFromKey("NC_Sensor_IC40", ic.VariantNumber).DeviceTool
            ic.Instance = ic.DeviceTool.GetNewDevice(ic.VariantNumber)
            p.InsertDevice(ic, True)
            ' Writing dir/plant.xml also writes each device's file into dir/plant, named by device
            ' key plus ".dev". That is the path loaded below.
            Assert.True(p.WriteProjectFile(dir & "/plant.xml"))
            ' Opened again (LoadContent), then the window opened: OpenNewForm loads the file once more.
            p = New clsProject
            Assert.True(p.LoadProjectFile(dir & "/plant.xml"))
            ic = p.SearchDeviceByKey("PLC_NC_Sensor_IC40#1")
            ' A device file holding only section headers must still load with OK.
            Assert.Equal(Types.e_ErrorType.OK, ic.Instance.LoadContent(dir & "/plant/PLC_NC_Sensor_IC40#1.dev"))
            ic.DeviceTool.ConnectedFramework = New RecordingFramework
            Using frm = CType(ic.DeviceTool.GetNewForm(ic.Key, ic.Instance), frmDeviceIC40)
                frm.Show()
                ' Visible holds only if the window's Load got through the headers-only file.
                Assert.True(frm.Visible)
            End Using
        Finally
            ' The project folder is removed even when an assertion failed.
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
