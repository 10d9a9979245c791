Imports System.IO
Imports LorleZo
Imports TalriZo
Imports UVC
Imports Xunit

''' <summary>
''' The UVC plug-in's device class as its window drives it: the K1 telegram, the K1 logger's
''' CSV and colours and the flame histogram stream; online against the device stand-in, the
''' statistics read, a parameter written and read back (a write with a wrong PIN after it
''' refused), the window's status lamps, a reset refused for a wrong PIN.
''' </summary>
Public Class UVCTests

    Private Shared Function K1Telegram() As Byte()
        ' Echo, 230 V, device state 2, operating state 11, -5 °C, inputs 1, outputs 3,
        ' UV signal 456 (45.6 %), current 789, FCode 8, StatusCom 0.
        Return New Byte() {5, 0, 230, 2, 11, &HFF, &HFB, 1, 3, 1, 200, 3, 21, 0, 8, 0}
    End Function

    <Fact>
    Public Sub K1TelegramFillsK1Data()
        Dim dev As New clsDeviceUVC
        dev.DataExchangeResult(Types.e_ErrorType.OK, K1Telegram())
        With dev.K1Data
            Assert.True(.DataValid)
            Assert.Equal(230US, .Netzspannung)
            Assert.Equal(CByte(2), .StatusGeraet)
            Assert.Equal(CByte(11), .StatusBetrieb)
            Assert.Equal(-5, .Temperature)
            Assert.Equal(CByte(1), .Inputs)
            Assert.Equal(CByte(3), .Outputs)
            Assert.Equal(456US, .UV_Signal)
            Assert.Equal(789US, .UV_Strom)
            Assert.Equal(8US, .FCode)
        End With
    End Sub

    <Fact>
    Public Sub ShortK1TelegramIsNotTakenNorLogged()
        Dim dev As New clsDeviceUVC
        dev.writeToFile = 1
        dev.DataExchangeResult(Types.e_ErrorType.OK, New Byte() {5, 0, 230, 2, 11})
        Assert.False(dev.K1Data.DataValid)
        Assert.Single(IO.File.ReadAllLines(dev.strTempFile))
        dev.writeToFile = 3
    End Sub

    <Fact>
    Public Sub LoggerCsvIsSavedAsTheLoggerReadsIt()
        Dim dev As New clsDeviceUVC
        dev.writeToFile = 1
        dev.DataExchangeResult(Types.e_ErrorType.OK, K1Telegram())
        dev.writeToFile = 4
        dev.DataExchangeResult(Types.e_ErrorType.OK, K1Telegram())
        dev.writeToFile = 1
        dev.DataExchangeResult(Types.e_ErrorType.OK, K1Telegram())
        dev.K1Data.Filename = Path.GetTempFileName()
        dev.writeToFile = 5

        ' The logger splits the whole file on ";": a header record, then 13 fields a record.
        Dim fields = IO.File.ReadAllText(dev.K1Data.Filename).Split(";"c)
        Assert.Equal(3 * 13 + 1, fields.Length)
        Assert.Equal(DateTime.Now.Date, Convert.ToDateTime(fields(13)).Date)
        Assert.Equal(230, Convert.ToInt32(fields(14)))
        Assert.Equal(456, Convert.ToInt32(fields(13 + 8)))

        Dim temp = dev.strTempFile
        dev.writeToFile = 3
        Assert.False(IO.File.Exists(temp))
        IO.File.Delete(dev.K1Data.Filename)
    End Sub

    <Fact>
    Public Sub LoggerDrawsTheUVValuesInTheirLegendColours()
        Dim dev As New clsDeviceUVC
        dev.DataExchangeResult(Types.e_ErrorType.OK, K1Telegram())
        Using logger As New UVC.frmK1Logger(dev.K1Data, dev, Nothing)
            logger.Show()
            Dim list = CType(logger.Controls.Find("CheckedListBox1", True)(0), Windows.Forms.CheckedListBox)
            Dim legend = CType(CType(logger.Controls.Find("pcbLegend", True)(0), Windows.Forms.PictureBox).Image, Drawing.Bitmap)
            Dim chart = CType(logger.Controls.Find("ChartK1Logger", True)(0), Windows.Forms.DataVisualization.Charting.Chart)
            ' As a click does: the item checked, then selected.
            For Each i In {5, 6}
                list.SetItemChecked(i, True)
                list.SelectedIndex = i
            Next
            CType(logger.Controls.Find("btnStart", True)(0), Windows.Forms.Button).PerformClick()
            Dim until As Date = Now.AddSeconds(5)
            While chart.Series("dummy").Points.Count = 0 And Now < until
                Windows.Forms.Application.DoEvents()
            End While
            ' Legend line i (y = 5 + 15 i) beside list item i: 5 UV signal, 6 current.
            For Each item In {New With {.Row = 5, .Value = 456.0}, New With {.Row = 6, .Value = 789.0}}
                Dim colour = legend.GetPixel(20, 5 + 15 * item.Row).ToArgb
                Dim drawn = chart.Series.Where(Function(x) x.Color.ToArgb = colour And x.Points.Count > 0).Single()
                Assert.Equal(item.Value, drawn.Points(0).YValues(0))
            Next
        End Using
        dev.writeToFile = 3
    End Sub

    <Fact>
    Public Sub OutputStreamFillsTheFlameHistogram()
        Dim dev As New clsDeviceUVC
        For bin As Integer = 0 To clsDeviceUVC.AnzOutputBins - 1
            Assert.NotEqual(clsDeviceUVC.eStatePara.ReadingReady, dev.StateOutputRW)
            dev.ReadK9_1_ResponseResult(Types.e_ErrorType.OK, 24, CUShort(bin * 4), New Byte() {CByte(bin), 1, 0, 0})
        Next
        Assert.Equal(clsDeviceUVC.eStatePara.ReadingReady, dev.StateOutputRW)
        Assert.Equal(256UI + 70UI, dev.K9_Output_Stream(70))
    End Sub

    ''' <summary>
    ''' A UVC device as the program joins it when its window opens online: found by the Ethernet
    ''' scan (EthernetTests' helpers), its plug-in's device class on a data interface through the
    ''' monitor's serializer. The answers come on the link threads.
    ''' </summary>
    Private Shared Function OnlineDevice(ByVal m As iConnectionMonitor, ByVal events As EthernetTests.Events, ByVal address As String) As clsDeviceUVC
        Dim id = EthernetTests.WaitFor(events.Found, Function(i) i.CommParameters(0) = address)
        Assert.NotNull(id)
        DeviceTools.LoadDeviceTools()
        Dim info As iDeviceTool.s_Variant = Nothing
        Dim dev = CType(DeviceTools.SearchDevice(id, info), clsDeviceUVC)
        Dim di As New clsDataInterfaceChipCom
        di.CommInterface = m(id)
        dev.ConnectedDataInterface = di
        di.CommInterface.AddClient(di)
        Return dev
    End Function

    Private Shared Function WaitUntil(ByVal done As Func(Of Boolean)) As Boolean
        Dim until As Date = Now.AddSeconds(15)
        While Not done() And Now < until
            Threading.Thread.Sleep(50)
        End While
        Return done()
    End Function

    <Fact>
    Public Sub StatisticsReadTakesOnlyTheStreamedCounters()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("UVC", "127.0.0.171")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim dev = OnlineDevice(m, events, "127.0.0.171")
            dev.Init_ListInfonumbers(dev.K5Stat, 0, clsDeviceUVC.Listtag.Stat)
            dev.Init_ListInfonumbers(dev.K5StatCounter, 0, clsDeviceUVC.Listtag.StatCounter)

            Assert.True(dev.StartReadCompleteRalravioStat())
            Assert.True(WaitUntil(Function() dev.StateStatCompleteRalravioStat = clsDeviceUVC.eStateStat.ReadingErrorsReady))

            ' Stream 17 has 100 bytes: four counters (low and high word), then free slots (0).
            Assert.Equal({3456US, 3457US, 4374US, 4375US, 4378US, 4379US, 4382US, 4383US},
                         dev.K5StatCounter.ViewItemInfonumber.Select(Function(v) v.InfoNumber).ToArray())
            Assert.True(dev.TransferReady(dev.K5StatCounter, True))
            Assert.Equal(100.0, dev.K5StatCounter.GetValue(3456))
            ' The fault bitmap (stream 3) names faults 2 and 8.
            Assert.Equal({3202US, 3208US}, dev.K5Stat.ViewItemInfonumber.Select(Function(v) v.InfoNumber).ToArray())
            Assert.Equal(4.0, dev.K5Stat.GetValue(3202))
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterWrittenOverEthernetIsReadBack()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("UVC", "127.0.0.172")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim dev = OnlineDevice(m, events, "127.0.0.172")
            dev.Init_ListInfonumbers(dev.K5Paras, 1, clsDeviceUVC.Listtag.Paras)
            dev.K5Paras.InitViewItem(0, 4366, 2, 1, 0, 2000, 8000, 4, 0)
            Assert.True(dev.StartReadParas())
            WaitUntil(Function() dev.StateParaRW = clsDeviceUVC.eStatePara.ReadingReady)
            Assert.Equal(clsDeviceUVC.eStatePara.ReadingReady, dev.StateParaRW)
            Assert.Equal(5000.0, dev.K5Paras.GetValue(4366))

            ' As the window writes: the changed item invalid, the PIN, then the chain (identity,
            ' K1 access check, PIN level, programming mode, write, CRC, programming mode off).
            dev.K5Paras.ViewItemInfonumber(0).Writedata = 7000
            dev.K5Paras.ViewItemInfonumber(0).DataValid = False
            dev.DevicePin = 1234
            dev.StartWriteParas()
            WaitUntil(Function() dev.StateParaRW = clsDeviceUVC.eStatePara.WritingReady)
            Assert.Equal(clsDeviceUVC.eStatePara.WritingReady, dev.StateParaRW)
            ' Leaving programming mode over Ethernet restarts the device: the monitor finds it anew.
            Assert.NotNull(EthernetTests.WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.172"))

            Assert.True(dev.StartReadParas())
            WaitUntil(Function() dev.StateParaRW = clsDeviceUVC.eStatePara.ReadingReady)
            Assert.Equal(clsDeviceUVC.eStatePara.ReadingReady, dev.StateParaRW)
            Assert.Equal(7000.0, dev.K5Paras.GetValue(4366))

            ' Leaving programming mode dropped the PIN's access level: the next write asks for
            ' the PIN again and a wrong one is refused.
            dev.K5Paras.ViewItemInfonumber(0).Writedata = 8000
            dev.K5Paras.ViewItemInfonumber(0).DataValid = False
            dev.DevicePin = 9999
            dev.StartWriteParas()
            Assert.True(WaitUntil(Function() dev.bWrongPin))
            Assert.Equal(clsDeviceUVC.eStatePara.None, dev.StateParaRW)
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub

    ''' <summary>
    ''' The window's process values online: the lit lamp pictures lie over the unlit ones and
    ''' show only while their output is on. The stand-in reports its history's last fault as
    ''' fault code (fault output on) until the history is reset.
    ''' </summary>
    <Fact>
    Public Sub StatusLampsFollowTheOutputs()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("UVC", "127.0.0.174")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim dev = OnlineDevice(m, events, "127.0.0.174")
            Using frm = CType(New clsDeviceTool().GetNewForm("dev1", dev), frmDeviceUVC)
                frm.Show()
                Dim find = Function(name As String) frm.Controls.Find(name, True)(0)
                Dim shown = Function(fault As Boolean) As Boolean
                                Dim until As Date = Now.AddSeconds(15)
                                While (find("CbbxGeraeteStatus").Text = "" Or (find("TxtBxFCode").Text <> "") <> fault) And Now < until
                                    Windows.Forms.Application.DoEvents()
                                End While
                                Return find("CbbxGeraeteStatus").Text <> "" And (find("TxtBxFCode").Text <> "") = fault
                            End Function
                Assert.True(shown(True))
                Assert.True(find("PicBxStoerung2").Visible)
                Assert.True(find("PicBxBetrieb2").Visible)

                dev.DevicePin = 1234
                dev.StartResetHistory()
                Assert.True(shown(False))
                Assert.False(find("PicBxStoerung2").Visible)
                Assert.True(find("PicBxBetrieb2").Visible)
            End Using
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub

    <Fact>
    Public Sub WrongPinEndsTheStatisticsReset()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("UVC", "127.0.0.173")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim dev = OnlineDevice(m, events, "127.0.0.173")
            dev.DevicePin = 9999
            dev.StartResetUserStat()
            Assert.True(WaitUntil(Function() dev.bWrongPin))
            ' The chain stops: no further login attempt keeps the reset pending.
            Assert.True(WaitUntil(Function() dev.StateUserStatRW = clsDeviceUVC.eStatePara.None))
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub

End Class
