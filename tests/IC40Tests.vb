Imports System.IO
Imports IC40
Imports TalriZo
Imports Xunit

''' <summary>
''' The IC40 plug-in as the main program joins it: the loader and the firmware recognition, the
''' parameter sets read from configparas.ini, the value check of the parameter boxes, the
''' device file.
''' </summary>
Public Class IC40Tests

    <Fact>
    Public Sub LoaderFindsIC40AndRecognisesItsFirmwareOnly()
        Dim tool = clsDeviceToolEnumerator.GetDeviceTools(TalriZoTests.OutputFolder).Single(Function(t) t.Info.Name = "IC40")
        Assert.Equal("Sensor", tool.Info.Family)
        Dim ident As New clsIdentifikation With {.FWString = "KS11AA0400"}
        Dim found As iDeviceTool.s_Variant = Nothing
        Dim device = tool.GetNewDeviceByIdent(ident, found)
        Assert.Equal("clsDeviceIC40", device.GetType.Name)
        Assert.Equal("NC_Sensor_IC40", found.key)
        Assert.Null(tool.GetNewDeviceByIdent(New clsIdentifikation With {.FWString = "KS01AA560A"}, found))
    End Sub

    <Fact>
    Public Sub ParameterSetsAreReadFromTheIniFile()
        Dim ini = Path.GetTempFileName()
        File.WriteAllLines(ini, {"[Combo]", "Anzahl = 1", "0=IC4001", "; note", "[ic4001]", "BA=3", "ST1 = 90.5", "[IC4002]", "BA=7"})
        Using f As New frmDeviceIC40
            f.Pfad = ini
            Assert.Equal("1", f.WertLesen("Combo", "Anzahl"))
            Assert.Equal("3", f.WertLesen("IC4001", "BA"))
            Assert.Equal("90.5", f.WertLesen("IC4001", "st1"))
            Assert.Equal("none", f.WertLesen("IC4001", "T1", "none"))
            Assert.Equal("9", f.WertLesen("IC4001", "ST1", "", 2))
        End Using
        File.Delete(ini)
    End Sub

    <Fact>
    Public Sub ParameterBoxesAcceptOnlyNumbersInRange()
        Using f As New frmDeviceIC40
            f.myDevice = New clsDeviceIC40
            f.txtBxHigh.Text = "50 %"
            Assert.Equal(0, CInt(f.txtBxHigh.Tag))
            f.txtBxHigh.Text = "5 %"
            Assert.Equal(1, CInt(f.txtBxHigh.Tag))
            f.txtBxHigh.Text = "5x %"
            Assert.Equal(1, CInt(f.txtBxHigh.Tag))
            f.txtBx_t1.Text = "26 s"
            Assert.Equal(1, CInt(f.txtBx_t1.Tag))
        End Using
    End Sub

    <Fact>
    Public Sub DeviceFileKeepsTheParameters()
        Dim dev As New clsDeviceIC40
        dev.setInfoNrDataInit(1, dev.K5Paras)
        dev.Init_ListInfonumbers(dev.K5HWParas, 1)
        dev.K5HWParas.InitViewItem(0, &HC5F, 2, 1, 0, 0, 1000, 4, 0)
        For i As Integer = 0 To dev.K5Paras.getanz - 1
            dev.K5Paras.ViewItemInfonumber(i).ProjectData = CUShort(100 + i)
        Next
        Dim file = Path.GetTempFileName()
        Assert.Equal(Types.e_ErrorType.OK, dev.SaveContent(file))
        Dim loaded As New clsDeviceIC40
        loaded.Identification.FWString = "KS11AA0400"
        Assert.Equal(Types.e_ErrorType.OK, loaded.LoadContent(file))
        IO.File.Delete(file)
        Assert.True(loaded.K5Paras.ProjectdataLoaded)
        loaded.setInfoNrDataInit(1, loaded.K5Paras)
        loaded.ConvertLoadedData(loaded.K5Paras)
        Assert.Equal(104.0, loaded.K5Paras.GetValue(4456))
        Assert.Equal(141.0, loaded.K5Paras.GetValue(4516))
    End Sub

    <Fact>
    Public Sub K1AnswerIsDecodedAndAcknowledged()
        Dim dev As New clsDeviceIC40
        dev.DataExchangeResult(Types.e_ErrorType.OK, New Byte() {0, 2, &H51, 4, 2, &HED, 7, &H21, 1, 0, 120, &HFF, &H38, 19, 136, 0, 25, 0})
        Assert.Equal(1, dev.LogData.K1Data(0))
        Assert.Equal(CByte(&HED), dev.K1Data.WCodeShort)
        Assert.Equal(12.0, dev.K1Data.analogEingang / 10)
        Assert.Equal(CShort(-200), dev.K1Data.xIST)
        Assert.Equal(CShort(5000), dev.K1Data.xSOLL)
        Assert.Equal(25.0, dev.K1Data.Temperature)
        dev.DataExchangeResult(Types.e_ErrorType.OK, New Byte() {0, 2})
        Assert.False(dev.K1Data.DataValid)
    End Sub

    <Fact>
    Public Sub OfflineWindowOffersNoDeviceReadOrWrite()
        Dim tool As New clsDeviceTool
        tool.ConnectedFramework = New RecordingFramework
        Using frm = CType(tool.GetNewForm("dev1", tool.GetNewDevice(0)), frmDeviceIC40)
            frm.Show()
            frm.TabMain.SelectedTab = frm.TbPgParameters
            frm.BtnSetDefaultParas.PerformClick()
            Assert.False(frm.BtnParasRead.Enabled Or frm.BtnParasWrite.Enabled Or frm.btnCommissioning.Enabled)
            Assert.True(frm.BtnSetDefaultParas.Enabled)
        End Using
    End Sub

End Class
