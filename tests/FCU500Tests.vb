Imports System.IO
Imports LorleZo
Imports TalriZo
Imports Xunit
Imports FCU500

' Windows are driven on one thread at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The FCU500 plug-in as the main program joins it: the tool from the output folder, its device
''' class and window offline, the device file, the temperatures, the K1 answer, the BCS3 file;
''' online against the device stand-in, a parameter write with the PIN.
''' </summary>
Public Class FCU500Tests

    ''' <summary>Seven HW parameters (FCU500, W, C1, F1, H1, no Ethernet), two parameters and the thermocouple limits.</summary>
    Private Const DevText As String = "[Parameter]" & vbCrLf & "3157;2" & vbCrLf & "4098;10232" & vbCrLf & "3875;12730" & vbCrLf & "3876;12730" & vbCrLf & "3877;18730" & vbCrLf &
        "[HWParas]" & vbCrLf & "3167;500" & vbCrLf & "3176;1" & vbCrLf & "3826;3" & vbCrLf & "3827;1" & vbCrLf &
        "3828;1" & vbCrLf & "3829;1" & vbCrLf & "3166;0" & vbCrLf & "[END]" & vbCrLf

    Private Shared Function FcuTool() As iDeviceTool
        Return clsDeviceToolEnumerator.GetDeviceTools(TalriZoTests.OutputFolder).Single(Function(t) t.Info.Name = "FCU500")
    End Function

    Private Shared Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "fcu" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>A user's click on a button, also on a tab page that is not in front.</summary>
    Private Shared Sub Click(frm As Form, name As String)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.Controls.Find(name, True)(0), {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub WindowShowsProjectDataOfflineAndSavesTheDeviceFile()
        Dim tool = FcuTool()
        Dim device = CType(tool.GetNewDevice(0), clsDeviceFCU500)
        Dim folder = NewFolder()
        Using dialogs As New DialogCloser
            device.Identification.sProjectFolder = folder
            device.Identification.sDeviceKey = "dev1"
            File.WriteAllText(Path.Combine(folder, "in.dev"), DevText)
            Assert.Equal(Types.e_ErrorType.OK, device.LoadContent(Path.Combine(folder, "in.dev")))
            Dim framework As New RecordingFramework
            tool.ConnectedFramework = framework
            Using frm = tool.GetNewForm("FCU500 1", device)
                frm.Show()
                Application.DoEvents()
                Assert.Equal("FCU500 Fw-03 W C1 F1 H1 Kx", device.Identification.HWConfigStr)
                Assert.Contains("(FCU500 Fw-03 W C1 F1 H1 Kx)", frm.Text)
                Click(frm, "BtnLoad")
                Assert.Equal(2, CType(frm.Controls.Find("CbBxP10", True)(0), ComboBox).SelectedIndex)
                Assert.Equal("750", frm.Controls.Find("TxtBxP24", True)(0).Text)
                Click(frm, "BtnSetDefaultParas")
                Click(frm, "BtnValidateParas")
                Assert.Equal("Parameter OK!", dialogs.Texts.Last)
                Click(frm, "BtnSave")
                Assert.Equal("File saved", dialogs.Texts.Last)
                frm.Close()
            End Using
            Assert.Equal({"FCU500 1"}, framework.Closed.ToArray())
        End Using
        Dim saved = File.ReadAllLines(Path.Combine(folder, "dev1.dev"))
        Assert.Equal(49 + 7 + 3, saved.Length)
        Assert.Contains("4098;10232", saved)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' A device of a reopened project offline: choosing a parameter page starts no read, which no
    ''' device would answer, so the parameter tools stay usable.
    ''' </summary>
    <Fact>
    Public Sub ReopenedDeviceOfflineStartsNoReadWhenAPageIsChosen()
        Dim tool = FcuTool()
        Dim device = CType(tool.GetNewDevice(0), clsDeviceFCU500)
        Dim folder = NewFolder()
        File.WriteAllText(Path.Combine(folder, "dev1.dev"), DevText)
        device.LoadContent(Path.Combine(folder, "dev1.dev"))
        ' As the project joins it offline: a data interface over a serializer without a link.
        device.ConnectedDataInterface = New clsDataInterfaceChipCom With {.CommInterface = New clsSerializer}
        tool.ConnectedFramework = New RecordingFramework
        Using frm = tool.GetNewForm("FCU500 1", device)
            frm.Show()
            CType(frm.Controls.Find("TC", True)(0), TabControl).SelectedIndex = 1
            Application.DoEvents()
            CType(frm.Controls.Find("TCParameter", True)(0), TabControl).SelectedIndex = 1
            Dim until As Date = Now.AddSeconds(1)
            While Now < until
                Application.DoEvents()
            End While
            Assert.True(frm.Controls.Find("BtnSetDefaultParas", True)(0).Enabled)
            frm.Close()
        End Using
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub NewDeviceGetsItsHardwareConfiguration()
        Dim tool = FcuTool()
        Dim device = CType(tool.GetNewDevice(3), clsDeviceFCU500)
        Dim folder = NewFolder()
        device.Identification.sProjectFolder = folder
        device.Identification.sDeviceKey = "dev2"
        tool.ConnectedFramework = New RecordingFramework
        Using New DialogCloser
            Using frm = tool.GetNewForm("FCU505 1", device)
                frm.Show()
                Application.DoEvents()
                For Each name In {"CbBxHWPara2", "CbBxHWPara3", "CbBxHWPara4", "CbBxHWPara5", "CbBxHWPara6"}
                    CType(frm.Controls.Find(name, True)(0), ComboBox).SelectedIndex = 1
                Next
                Click(frm, "BtnHWConfig")
                frm.Close()
            End Using
        End Using
        Assert.Contains("Q C1 F1 H1 Kx", device.Identification.HWConfigStr)
        Dim saved = File.ReadAllLines(Path.Combine(folder, "dev2.devt"))
        Assert.Contains("3827;1", saved)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' The first item of each hardware box (no Temperature and TC pages): the project data that
    ''' Apply writes hold no thermocouple limit 0, so the window's defaults pass its check.
    ''' </summary>
    <Fact>
    Public Sub FirstHardwareItemsKeepDefaultsThatPass()
        Dim tool = FcuTool()
        Dim device = CType(tool.GetNewDevice(0), clsDeviceFCU500)
        Dim folder = NewFolder()
        device.Identification.sProjectFolder = folder
        device.Identification.sDeviceKey = "dev3"
        tool.ConnectedFramework = New RecordingFramework
        Using dialogs As New DialogCloser
            Using frm = tool.GetNewForm("FCU500 1", device)
                frm.Show()
                Application.DoEvents()
                For Each name In {"CbBxHWPara2", "CbBxHWPara3", "CbBxHWPara4", "CbBxHWPara5", "CbBxHWPara6"}
                    CType(frm.Controls.Find(name, True)(0), ComboBox).SelectedIndex = 0
                Next
                Click(frm, "BtnHWConfig")
                Click(frm, "BtnLoad")
                Click(frm, "BtnSetDefaultParas")
                Click(frm, "BtnSave")
                Assert.Equal("File saved", dialogs.Texts.Last)
                frm.Close()
            End Using
        End Using
        Directory.Delete(folder, True)
    End Sub

    <Theory>
    <InlineData(Types.e_Temp_Unit.Celsius, 20.0, 50.0)>
    <InlineData(Types.e_Temp_Unit.Fahrenheit, 68.1, 90.0)>
    <InlineData(Types.e_Temp_Unit.Kelvin, 293.2, 50.0)>
    Public Sub TemperaturesGoIntoTheUnitAndBack(unit As Types.e_Temp_Unit, absolute As Double, delta As Double)
        Dim device As New clsDeviceFCU500
        device.TempAnz.Unit = unit
        ' 2932 = 293.2 K, 500 = 50.0 K difference
        Assert.Equal(absolute, device.clc_temp(2932 \ 256, 2932 Mod 256, False))
        Assert.Equal(delta, device.clc_temp(500 \ 256, 500 Mod 256, True))
        Assert.Equal(293.2, device.Re_clc_temp(absolute, False))
        Assert.Equal(50.0, device.Re_clc_temp(delta, True))
    End Sub

    ''' <summary>The window offline as Me.Load shows a device file, then its BtnLoad.</summary>
    Private Shared Function OfflineWindow(ByVal devText As String, ByRef device As clsDeviceFCU500) As Form
        Dim tool = FcuTool()
        device = CType(tool.GetNewDevice(0), clsDeviceFCU500)
        Dim folder = NewFolder()
        File.WriteAllText(Path.Combine(folder, "in.dev"), devText)
        device.LoadContent(Path.Combine(folder, "in.dev"))
        Directory.Delete(folder, True)
        tool.ConnectedFramework = New RecordingFramework
        Dim frm = tool.GetNewForm("FCU500 1", device)
        frm.Show()
        Application.DoEvents()
        Click(frm, "BtnLoad")
        Return frm
    End Function

    <Fact>
    Public Sub InvalidThermocoupleLimitsOfAnOfflineFileKeepTheWindowsOwn()
        Dim device As clsDeviceFCU500 = Nothing
        Using dialogs As New DialogCloser
            ' An offline device file holds the invalid marker (&H8000) for 3875-3877.
            Using frm = OfflineWindow(DevText.Replace(";12730", ";32768").Replace(";18730", ";32768"), device)
                Click(frm, "BtnSetDefaultParas")
                frm.Controls.Find("TxtBxP24", True)(0).Text = "1200"    ' °C, above type K's 999.8 °C
                Click(frm, "BtnValidateParas")
                Assert.Equal("Parameter not OK!", dialogs.Texts.Last)
                frm.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Text the window cannot take is refused with its message: a word in a temperature box, a
    ''' negative new PIN. A fault code's text is the one its own number starts.
    ''' </summary>
    <Fact>
    Public Sub WrongInputIsRefusedAndFaultCodesFindTheirOwnText()
        Dim device As clsDeviceFCU500 = Nothing
        Using dialogs As New DialogCloser
            Using frm = OfflineWindow(DevText, device)
                Click(frm, "BtnSetDefaultParas")
                frm.Controls.Find("TxtBxP24", True)(0).Text = "abc"
                Click(frm, "BtnValidateParas")
                Assert.Equal("Parameter not OK!", dialogs.Texts.Last)
                frm.Controls.Find("TxtBxNewPIN", True)(0).Text = "-1"
                frm.Controls.Find("TxtBxNewPIN2", True)(0).Text = "-1"
                Click(frm, "BtnChangePIN")
                Assert.Equal("New PIN is invalid", dialogs.Texts.Last)
                Assert.Equal("39;Sicherung defekt", CType(frm, frmDeviceFCU500).GetFcodeText(39))
                Assert.Equal("unknown 9", CType(frm, frmDeviceFCU500).GetFcodeText(9))
                frm.Close()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DifferenceEnteredInFahrenheitComesBackInKelvinAndCelsius()
        Dim device As clsDeviceFCU500 = Nothing
        Using New DialogCloser
            Using frm = OfflineWindow(DevText, device)
                Dim p23 = frm.Controls.Find("TxtBxP23", True)(0)
                ' As frmMain tells every device of a new unit.
                device.SendMessage2Device(0, Types.e_MessageId.TEMPERATURE_DISPLAY_CHANGED, Types.e_Temp_Unit.Fahrenheit, 0)
                p23.Text = "27"
                device.SendMessage2Device(0, Types.e_MessageId.TEMPERATURE_DISPLAY_CHANGED, Types.e_Temp_Unit.Kelvin, 0)
                Assert.Equal("15", p23.Text)
                device.SendMessage2Device(0, Types.e_MessageId.TEMPERATURE_DISPLAY_CHANGED, Types.e_Temp_Unit.Fahrenheit, 0)
                Assert.Equal("27", p23.Text)
                device.SendMessage2Device(0, Types.e_MessageId.TEMPERATURE_DISPLAY_CHANGED, Types.e_Temp_Unit.Celsius, 0)
                Assert.Equal("15", p23.Text)
                frm.Close()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub K1AnswerIsDecodedByItsLayout()
        Dim device As New clsDeviceFCU500
        device.K1Data = New clsDeviceFCU500.clsK1Data
        device.TempAnz.Unit = Types.e_Temp_Unit.Celsius
        Dim data As Byte() = {0, &H9, &H6, &H21, &H80, &H4, 0, 10, 0, 0, 4, 3, AscW("0"c), AscW("8"c), 0, 125, 2, 5, &H11, &H50, &H42, 0}
        device.DataExchangeResult(Types.e_ErrorType.OK, data)
        With device.K1Data
            Assert.True(.DataValid)
            Assert.True(.AusgangV1 And .AusgangBetrieb And Not .AusgangV2)
            Assert.True(.AusgangReglerfreigabe And .AusgangKlappeAuf And Not .AusgangLDS)
            Assert.True(.EingangStart And .EingangTC And Not .EingangReset)
            Assert.True(.EingangBetriebsbereit And .EingangSTW And Not .EingangSTB)
            Assert.Equal(10, .FCode)
            Assert.Equal(4, .StepHB)
            Assert.Equal(3, .ModusHB)
            Assert.Equal("08", ChrW(.Anzeige(0)) & ChrW(.Anzeige(1)))
            Assert.Equal(125, .Restlaufzeit)
            Assert.Equal(5, .StatusBetrieb)
            Assert.Equal(170.0, .Ofentemp)   ' &H1150 = 4432 = 443.2 K
            Assert.Equal(&H42, .Bus_Eingang_neu)
        End With
        device.DataExchangeResult(Types.e_ErrorType.OK, data.Take(21).ToArray)
        Assert.False(device.K1Data.DataValid)
    End Sub

    <Fact>
    Public Sub Bcs3FileGoesIntoTheProjectData()
        Dim folder = NewFolder()
        Dim device As New clsDeviceFCU500
        device.Init_ListInfonumbers(device.K5Paras, clsDeviceFCU500.AnzParas, clsDeviceFCU500.Listtag.Paras)
        device.K5Paras.InitViewItem(0, 3157, 2, 1, 0, 0, 3, 0, 0)
        device.K5Paras.InitViewItem(1, 3143, 2, 1, 0, 0, 65535, 0, 0)
        File.WriteAllLines(Path.Combine(folder, "old.epk"), {"BCSoft3x", "3157;1", "3143;250", "9999;7", ""})
        Assert.Equal(Types.e_ErrorType.OK, device.LoadBCS3Content(Path.Combine(folder, "old.epk")))
        Assert.True(device.K5Paras.ProjectdataLoaded)
        Assert.Equal(250, device.K5Paras.ViewItemInfonumber(1).ProjectData)
        device.ConvertLoadedData(device.K5Paras)
        Assert.Equal(1.0, device.K5Paras.GetValue(3157))
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' An FCU500 as the program joins it when its window opens online: found by the Ethernet scan
    ''' (EthernetTests' helpers), taken by its plug-in, its device class on a data interface
    ''' through the monitor's serializer, Ethernet as frmMain sets it, K1 data as the window's Load
    ''' gives it. Answers come on the link threads.
    ''' </summary>
    Private Shared Function OnlineDevice(ByVal m As iConnectionMonitor, ByVal events As EthernetTests.Events, ByVal address As String, ByRef info As iDeviceTool.s_Variant) As clsDeviceFCU500
        Dim id = EthernetTests.WaitFor(events.Found, Function(i) i.CommParameters(0) = address)
        Assert.NotNull(id)
        DeviceTools.LoadDeviceTools()
        Dim dev = CType(DeviceTools.SearchDevice(id, info), clsDeviceFCU500)
        Dim di As New clsDataInterfaceChipCom
        di.CommInterface = m(id)
        dev.ConnectedDataInterface = di
        di.CommInterface.AddClient(di)
        dev.InterfaceTyp = 1
        dev.K1Data = New clsDeviceFCU500.clsK1Data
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
    Public Sub ParameterWrittenWithThePinIsReadBackAndAWrongPinRefused()
        Dim events As New EthernetTests.Events, m As ClsMonitorEthernet = Nothing
        Dim standIn As Process = EthernetTests.StartStandIn("FCU500", "127.0.0.139")
        Try
            m = EthernetTests.StartMonitor(events)
            Dim info As iDeviceTool.s_Variant = Nothing
            Dim dev = OnlineDevice(m, events, "127.0.0.139", info)
            dev.Init_ListInfonumbers(dev.K5Paras, 1, clsDeviceFCU500.Listtag.Paras)
            dev.K5Paras.InitViewItem(0, 3143, 2, 1, 0, 0, 65535, 0, 0)
            Assert.True(dev.StartReadParas())
            Assert.True(WaitUntil(Function() dev.StateParaRW = clsDeviceFCU500.eStatePara.ReadingReady))
            Assert.Equal(0.0, dev.K5Paras.GetValue(3143))

            ' As the window writes: the changed item invalid, the PIN, then the chain (identity,
            ' access check, PIN level, programming mode, write, CRC, programming mode off).
            dev.K5Paras.ViewItemInfonumber(0).Writedata = 30
            dev.K5Paras.ViewItemInfonumber(0).DataValid = False
            dev.DevicePin = 1111
            dev.StartWriteParas()
            Assert.True(WaitUntil(Function() dev.bWrongPin), "wrong PIN not refused")
            ' The refused write is over: a K1 answer starts no new access check.
            Threading.Thread.Sleep(500)
            Assert.Equal(clsDeviceFCU500.eStatePara.None, dev.StateParaRW)
            dev.bWrongPin = False

            dev.K5Paras.ViewItemInfonumber(0).Writedata = 30
            dev.K5Paras.ViewItemInfonumber(0).DataValid = False
            dev.DevicePin = 1234
            dev.StartWriteParas()
            ' Over Ethernet the window asks the user to confirm the device, then goes on.
            Assert.True(WaitUntil(Function() dev.StateParaRW = clsDeviceFCU500.eStatePara.EthernetRequest), dev.StateParaRW.ToString)
            dev.StateParaRW = clsDeviceFCU500.eStatePara.Ethernet_OK
            dev.SetProgrammingModeResult(Types.e_ErrorType.OK, &H81)
            Assert.True(WaitUntil(Function() dev.StateParaRW = clsDeviceFCU500.eStatePara.WritingReady), dev.StateParaRW.ToString)
            ' Leaving programming mode over Ethernet restarts the device: the monitor finds it anew.
            Assert.NotNull(EthernetTests.WaitFor(events.Found, Function(i) i.CommParameters(0) = "127.0.0.139"))

            Assert.True(dev.StartReadParas())
            Assert.True(WaitUntil(Function() dev.StateParaRW = clsDeviceFCU500.eStatePara.ReadingReady))
            Assert.Equal(30.0, dev.K5Paras.GetValue(3143))
        Finally
            EthernetTests.StopAll(m, standIn)
        End Try
    End Sub
End Class

''' <summary>
''' Closes the modal message boxes a window opens while a test drives it, as a user would
''' confirm them.
''' </summary>
Public Class DialogCloser
    Implements IDisposable
    Private WithEvents Tick As New Timer With {.Interval = 200}
    ''' <summary>The texts of the closed boxes (Mono's message box keeps its text in msgbox_text).</summary>
    Public ReadOnly Texts As New List(Of String)

    Public Sub New()
        Tick.Start()
    End Sub

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles Tick.Tick
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            If f.Modal Then
                Dim fi = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Texts.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tick.Dispose()
    End Sub
End Class
