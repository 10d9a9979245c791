Imports System.IO
Imports BCU560
Imports LorleZo
Imports BCU560.modBCU500.DFU10
Imports TalriZo
Imports Xunit

''' <summary>
''' The BCU560 plug-in offline: device file, data types, the window from project data and
''' the hardware configuration of a new device.
''' </summary>
Public Class BCU560Tests

    ''' <summary>
    ''' Builds a device file to load in the tests. The parameter list gets two entries and the HW
    ''' parameter list gets eight. The device is saved under a unique temporary name and the path is
    ''' returned. The caller deletes the file in a Finally block.
    ''' </summary>
    Private Shared Function DeviceFile(dev As clsDeviceBCU560) As String
        ' Init_ListInfonumbers sizes and tags the list. It has to run before InitViewItem1 fills
        ' slots in it, and the HW list below follows the same order.
        dev.Init_ListInfonumbers(dev.K5Paras, clsDeviceBCU560.AnzParas, clsDeviceBCU560.Listtag.Paras)
        ' 36000 is the raw word, which is above Int16's range. The window test expects it to show
        ' as 3600.0 in Userdata.
        dev.K5Paras.InitViewItem1(0, &HEEC, 36000)          ' P56 = 3600 s
        dev.K5Paras.InitViewItem1(1, 3110, 5)
        dev.Init_ListInfonumbers(dev.K5HWParas, clsDeviceBCU560.AnzHWParas, clsDeviceBCU560.Listtag.HWParas)
        ' hw and values are parallel arrays: slot i gets infonumber hw(i) with value values(i).
        ' The loop is bounded by hw alone, so both arrays must keep the same length.
        Dim hw = {3167, 3176, 3826, 3827, 3828, 4265, 3165, 3166}
        Dim values = {560, 1, 3, 1, 0, 0, 0, 0}
        For i = 0 To hw.Length - 1
            dev.K5HWParas.InitViewItem1(i, hw(i), values(i))
        Next
        ' The "N" format gives the GUID as 32 hex digits without hyphens, so each call writes a
        ' file no other test uses.
        Dim file = Path.Combine(Path.GetTempPath(), "bcu" & Guid.NewGuid.ToString("N") & ".dev")
        ' The save result is checked here, so a failed save stops the test before anything tries
        ' to load the file.
        Assert.Equal(Types.e_ErrorType.OK, dev.SaveContent(file))
        Return file
    End Function

    <Fact>
    Public Sub DeviceFileKeepsParametersAndHWParas()
        ' The identification comes from a fresh plug-in device, so the saved file carries the same
        ' identification a newly created device has.
        Dim file = DeviceFile(New clsDeviceBCU560 With {.Identification = New clsDeviceTool().GetNewDevice(0).Identification})
        Try
            Dim loaded = CType(New clsDeviceTool().GetNewDevice(0), clsDeviceBCU560)
            Assert.Equal(Types.e_ErrorType.OK, loaded.LoadContent(file))
            ' And, not AndAlso, evaluates both flags; both lists must report that their project
            ' data came from the file.
            Assert.True(loaded.K5Paras.ProjectdataLoaded And loaded.K5HWParas.ProjectdataLoaded)
            ' 36000 comes back as the same unsigned 16-bit word, not clipped or turned negative.
            Assert.Equal(CUShort(36000), loaded.K5Paras.ViewItemInfonumber(0).ProjectData)
            Assert.Equal(CUShort(5), loaded.K5Paras.ViewItemInfonumber(1).ProjectData)
            ' Slot 3 holds 3827, the fourth entry of the hw array, so the HW list keeps the order
            ' it was saved in.
            Assert.Equal(CUShort(3827), loaded.K5HWParas.ViewItemInfonumber(3).InfoNumber)
            Assert.Equal("BCU560 Fw-01 W C1 F0 U0 H0 Kx", loaded.Identification.HWConfigStr)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub SixteenBitWordsAtAndAbove32768DoNotOverflow()
        ' A list of one item is enough here, because ConvertDataType is called on the list object
        ' and does not read its items.
        Dim dev As New clsDeviceBCU560
        dev.Init_ListInfonumbers(dev.K5Paras, 1, clsDeviceBCU560.Listtag.Paras)
        ' As UInt16 and as Int16, 36000 converts to the same positive value, so 36000 times 0.1
        ' gives 3600.0 to six decimals in both cases.
        Assert.Equal(3600.0, dev.K5Paras.ConvertDataType(36000, DatenTyp.UInt16) * 0.1, 6)
        Assert.Equal(3600.0, dev.K5Paras.ConvertDataType(36000, DatenTyp.Int16) * 0.1, 6)
        ' The signed types: a byte and a word.
        Assert.Equal(-10, dev.K5Paras.ConvertDataType(&HF6, 1))
        ' With the numeric type codes 1 and 3, &HF6 and &HFFF6 both give -10, so the sign is taken
        ' from the byte or word width respectively.
        Assert.Equal(-10, dev.K5Paras.ConvertDataType(&HFFF6, 3))
    End Sub

    <Fact>
    Public Sub WindowShowsTheHardwareAndTabsOfASavedDevice()
        Dim file = DeviceFile(New clsDeviceBCU560 With {.Identification = New clsDeviceTool().GetNewDevice(0).Identification})
        Try
            Dim tool As New clsDeviceTool
            Dim fw As New RecordingFramework
            tool.ConnectedFramework = fw
            Dim dev As iDevice = tool.GetNewDevice(0)
            ' The same IdentNr as in HWConfigIsRefusedWhileAComboIsUnset, for the same reason.
            dev.Identification.IdentNr = 7
            ' LoadContent's result is not asserted here; the window checks below depend on the
            ' load having worked.
            dev.LoadContent(file)
            Using frm = CType(tool.GetNewForm("dev1", dev), frmDeviceBCU560)
                frm.Show()
                ' The title ends with the configuration string in parentheses. Its token reads D0
                ' where HWConfigStr after loading reads H0.
                Assert.EndsWith("(BCU560 Fw-01 W C1 F0 U0 D0 Kx)", frm.Text)
                ' Message id 5 must be among the messages the framework recorded while the form
                ' showed. Other messages may come with it.
                Assert.Contains(5, fw.Messages)
                ' For this hardware the TC page stays in the parameter tabs and the Busmodul page
                ' is removed.
                Assert.True(frm.TCParameter.TabPages.Contains(frm.TbPgTC))
                Assert.False(frm.TCParameter.TabPages.Contains(frm.TbPgBusmodul))
                Assert.Equal(3600.0, CType(dev, clsDeviceBCU560).K5Paras.ViewItemInfonumber(0).Userdata, 6)
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub HWConfigIsRefusedWhileAComboIsUnset()
        Dim tool As New clsDeviceTool
        tool.ConnectedFramework = New RecordingFramework
        Dim dev As iDevice = tool.GetNewDevice(0)
        dev.Identification.IdentNr = 7          ' not new: Shown's modal message box stays away
        ' The project folder and the unique key decide where a .devt file would go. That lets the
        ' last assert look at a file only this test could have written.
        dev.Identification.sProjectFolder = Path.GetTempPath()
        dev.Identification.sDeviceKey = "bcu" & Guid.NewGuid.ToString("N")
        Using frm = CType(tool.GetNewForm("dev1", dev), frmDeviceBCU560)
            frm.Show()
            ' The outer tab and then the Extras page are selected, so the HW combos and the button
            ' are on the page that shows.
            frm.TC.SelectedTab = frm.Parameters
            frm.TCParameter.SelectedTab = frm.TbPgExtras
            ' What Shown opens for a new device.
            frm.BtnHWConfig.Visible = True
            ' All six combos are enabled and set to their first entry. Then only CbBxHWPara7 is
            ' cleared to -1, meaning no selection.
            For Each cb In {frm.CbBxHWPara2, frm.CbBxHWPara3, frm.CbBxHWPara4, frm.CbBxHWPara5, frm.CbBxHWPara6, frm.CbBxHWPara7}
                cb.Enabled = True
                cb.SelectedIndex = 0
            Next
            frm.CbBxHWPara7.SelectedIndex = -1
            ' PerformClick runs the button's Click handler at once, on this thread.
            frm.BtnHWConfig.PerformClick()
            ' The refusal moves the focus to the combo that is unset.
            Assert.Same(frm.CbBxHWPara7, frm.ActiveControl)
            ' After the refusal, nothing is taken over: the HW list is still not loaded, the
            ' firmware string is still the new device's, and no .devt file exists.
            Assert.False(CType(dev, clsDeviceBCU560).K5HWParas.ProjectdataLoaded)
            Assert.Equal("KS01AA560A", dev.Identification.FWString)
            Assert.False(IO.File.Exists(Path.Combine(Path.GetTempPath(), dev.Identification.sDeviceKey & ".devt")))
        End Using
    End Sub

    <Fact>
    Public Sub StatisticsProtocolGoesToTheMainProgram()
        Dim tool As New clsDeviceTool
        Dim fw As New RecordingFramework
        tool.ConnectedFramework = fw
        Dim dev As iDevice = tool.GetNewDevice(0)
        dev.Identification.IdentNr = 7
        Using frm = CType(tool.GetNewForm("dev1", dev), frmDeviceBCU560)
            frm.Show()
            ' The overall page of the statistics tabs has to be the selected one when the save
            ' button is clicked.
            frm.TC.SelectedTab = frm.Statistics
            frm.TCStat.SelectedTab = frm.TbPgStat_ges
            frm.BtnSaveStat.PerformClick()
            ' The array comparison fails on any extra message, so saving must send exactly one
            ' message, SAVE_PROTOCOL_FILE.
            Assert.Equal({Types.e_MessageId.SAVE_PROTOCOL_FILE}, fw.Messages.Select(Function(m) CType(m, Types.e_MessageId)).ToArray())
            ' The protocol handed over carries the window title as its first parameter content.
            ' Its statistics content includes the history page's tab text.
            Assert.Equal(frm.Text, dev.ParameterContent(0))
            Assert.Contains(frm.TbPgStat_Hist.Text, dev.StatisticsContent)
        End Using
    End Sub

    ''' <summary>
    ''' The device as the topology joins it online: found by the Ethernet monitor at the stand-in,
    ''' recognised by the plug-in, its data interface on the monitor's serializer. One parameter
    ''' (3110) is read first, as the window does before a write.
    ''' </summary>
    Private Shared Function OnlineDevice(ByVal m As ClsMonitorEthernet, ByVal events As EthernetTests.Events, ByVal address As String) As clsDeviceBCU560
        ' Only the report for this test's own address counts. Other reports taken meanwhile are
        ' dropped, since WaitFor consumes them.
        Dim id = EthernetTests.WaitFor(events.Found, Function(i) i.CommParameters(0) = address)
        Assert.NotNull(id)
        Threading.Thread.Sleep(1000)    ' the monitor frees the link for other clients after it reports the device
        Dim info As iDeviceTool.s_Variant = Nothing
        ' The cast throws if the identification is matched to a plug-in device of another class.
        Dim dev = CType(New clsDeviceTool().GetNewDeviceByIdent(id, info), clsDeviceBCU560)
        Dim di As New clsDataInterfaceChipCom
        di.CommInterface = m.Serializer(id)
        ' The device gets its data interface before that interface is added as a client of the
        ' serializer for this identification.
        dev.ConnectedDataInterface = di
        di.CommInterface.AddClient(di)
        dev.InterfaceTyp = 1
        dev.K1Data = New clsDeviceBCU560.clsK1Data     ' as the window's Load does
        ' A one-item list with infonumber 3110 as UInt16 over 0..65535 is the only parameter read
        ' and written in the online tests.
        dev.Init_ListInfonumbers(dev.K5Paras, 1, clsDeviceBCU560.Listtag.Paras)
        dev.K5Paras.InitViewItem(0, 3110, DatenTyp.UInt16, 1, 0, 0, 65535, dFg.dez, 0)
        ' StartReadParas only starts the read and returns True for that. The read runs on the
        ' link, and Until waits for the state to reach ReadingReady.
        Assert.True(dev.StartReadParas())
        Assert.True(Until(Function() dev.StateParaRW = clsDeviceBCU560.eStatePara.ReadingReady))
        Return dev
    End Function

    ''' <summary>
    ''' Until polls the condition every 20 ms for up to 15 s. It then returns one last evaluation,
    ''' so a condition met at the deadline still counts.
    ''' </summary>
    Private Shared Function Until(ByVal done As Func(Of Boolean)) As Boolean
        Dim t As Date = Now.AddSeconds(15)
        While Not done() And Now < t
            Threading.Thread.Sleep(20)
        End While
        Return done()
    End Function

    <Fact>
    Public Sub ParametersWrittenWithThePinAreReadBack()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("BCU560", "127.0.0.212")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim dev = OnlineDevice(m, events, "127.0.0.212")
            ' The write value of infonumber 3110 becomes 7. The final read checks that value in
            ' Busdata.
            dev.K5Paras.ConvertToWritedata(3110, 7)
            dev.DevicePin = 1234
            dev.StartWriteParas()
            ' Over Ethernet the chain waits for the window's station-address confirmation.
            Assert.True(Until(Function() dev.StateParaRW = clsDeviceBCU560.eStatePara.EthernetRequest))
            ' The test answers for the window: it sets the state to Ethernet_OK, then reports the
            ' programming-mode result so the write chain goes on.
            dev.StateParaRW = clsDeviceBCU560.eStatePara.Ethernet_OK
            dev.SetProgrammingModeResult(Types.e_ErrorType.OK, &H81)
            Assert.True(Until(Function() dev.StateParaRW = clsDeviceBCU560.eStatePara.WritingReady))

            ' After the write the link goes quiet and the monitor identifies the device anew; the
            ' window reads again once it is reported (IDENTIFICATION_OK).
            Assert.NotNull(EthernetTests.WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.212"))
            ' The same pause after the device is reported as in OnlineDevice, before the link is
            ' used again.
            Threading.Thread.Sleep(1000)
            Assert.True(dev.StartReadParas())
            Assert.True(Until(Function() dev.StateParaRW = clsDeviceBCU560.eStatePara.ReadingReady))
            Assert.Equal(CUShort(7), dev.K5Paras.ViewItemInfonumber(0).Busdata)
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub WrongPinIsRefusedAndEndsTheWrite()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("BCU560", "127.0.0.213")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim dev = OnlineDevice(m, events, "127.0.0.213")
            dev.K5Paras.ConvertToWritedata(3110, 7)
            dev.DevicePin = 1111
            dev.StartWriteParas()
            ' The refused PIN raises bWrongPin; the short sleep then gives the chain time to wind
            ' down.
            Assert.True(Until(Function() dev.bWrongPin))
            Threading.Thread.Sleep(500)
            Assert.Equal(clsDeviceBCU560.eStatePara.None, dev.StateParaRW)
            ' A refused write drops the write value, which falls back to the value last read from
            ' the bus.
            Assert.Equal(dev.K5Paras.ViewItemInfonumber(0).Busdata, dev.K5Paras.ViewItemInfonumber(0).Writedata)
            ' A reset ends the same way.
            dev.bWrongPin = False
            dev.StartResetUserStat()
            Assert.True(Until(Function() dev.bWrongPin))
            Threading.Thread.Sleep(500)
            Assert.Equal(clsDeviceBCU560.eStatePara.None, dev.StateUserStatRW)
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub

    ''' <summary>
    ''' The window's display online: the stand-in reports its history's first fault (code 8) with
    ''' the fault output until the history is reset; the display shows the code in red with the
    ''' fault lamp, then the device status (1) again.
    ''' </summary>
    <Fact>
    Public Sub DisplayShowsTheFaultCodeInRedUntilTheHistoryIsReset()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("BCU560", "127.0.0.215")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim dev = OnlineDevice(m, events, "127.0.0.215")
            Dim tool As New clsDeviceTool With {.ConnectedFramework = New RecordingFramework}
            Dim frm = CType(tool.GetNewForm("dev1", dev), frmDeviceBCU560)
            frm.Show()
            Try
                ' The display is updated through the form's own messages, so DoEvents pumps them
                ' while waiting up to 15 s. SelectAll makes SelectionColor report the colour of
                ' the whole text.
                Dim shows = Function(text As String) As Boolean
                                Dim until As Date = Now.AddSeconds(15)
                                While frm.RTBxAnzeige.Text <> text And Now < until
                                    Windows.Forms.Application.DoEvents()
                                End While
                                frm.RTBxAnzeige.SelectAll()
                                Return frm.RTBxAnzeige.Text = text
                            End Function
                Assert.True(shows("08"))
                Assert.Equal(Drawing.Color.Red.ToArgb, frm.RTBxAnzeige.SelectionColor.ToArgb)
                Assert.True(frm.ChckBxStoermeldung.Checked)

                dev.DevicePin = 1234
                dev.StartResetHistory()
                Assert.True(shows("01"))
                Assert.Equal(Drawing.Color.Black.ToArgb, frm.RTBxAnzeige.SelectionColor.ToArgb)
                Assert.False(frm.ChckBxStoermeldung.Checked)
            Finally
                frm.Close()     ' as its close box does: FormClosing stops the polling timer
            End Try
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub CustomerNameWrittenWithThePinIsReadBack()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("BCU560", "127.0.0.214")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim dev = OnlineDevice(m, events, "127.0.0.214")
            ' The name list as the window's Load sets it up: 3886-3895, two characters a word.
            dev.Init_ListInfonumbers(dev.K5KundenName, 10, clsDeviceBCU560.Listtag.KdName)
            For i As Integer = 0 To 9
                ' Ten consecutive infonumbers from &HF2E, as 16-bit words shown in hex.
                dev.K5KundenName.InitViewItem(i, CUShort(&HF2E + i), DatenTyp.Int16, 1, 0, 0, UInt16.MaxValue, dFg.hex, 0)
            Next
            dev.DevicePin = 1234
            ' "Ofen 3" fills only part of the ten words. That is why the read-back below is
            ' checked with StartsWith rather than Equal.
            dev.StartWriteKdName("Ofen 3")
            Assert.True(Until(Function() dev.StateKdNameRW = clsDeviceBCU560.eStatePara.WritingReady))

            ' As with parameters, the write makes the monitor report the device again before a new
            ' read is started.
            Assert.NotNull(EthernetTests.WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.214"))
            Threading.Thread.Sleep(1000)
            Assert.True(dev.StartReadKdName())
            Assert.True(Until(Function() dev.StateKdNameRW = clsDeviceBCU560.eStatePara.ReadingReady))
            Assert.StartsWith("Ofen 3", dev.GetKdName)
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub DeviceWithoutHardwareStaysUnconfiguredThroughItsDeviceFile()
        ' A device with no parameters or HW parameters set is saved, loaded and saved again. A
        ' second fresh device then loads that file.
        Dim file = Path.Combine(Path.GetTempPath(), "bcu" & Guid.NewGuid.ToString("N") & ".dev")
        Dim dev = CType(New clsDeviceTool().GetNewDevice(0), clsDeviceBCU560)
        dev.SaveContent(file)
        dev.LoadContent(file)
        dev.SaveContent(file)
        Dim loaded = CType(New clsDeviceTool().GetNewDevice(0), clsDeviceBCU560)
        loaded.LoadContent(file)
        ' The file is deleted before the assert, so a failing assert does not leave it behind.
        IO.File.Delete(file)
        ' Or evaluates both flags; neither list may claim project data after the round trip.
        Assert.False(loaded.K5Paras.ProjectdataLoaded Or loaded.K5HWParas.ProjectdataLoaded)
    End Sub

End Class
