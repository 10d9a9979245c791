Imports System.IO
Imports TalriZo
Imports UVC
Imports Xunit

''' <summary>
''' The UVC plug-in's device class as its window drives it: the device file, the K1 telegram,
''' the K1 logger's CSV and the flame histogram stream.
''' </summary>
Public Class UVCTests

    Private Shared Function K1Telegram() As Byte()
        ' Echo, 230 V, device state 2, operating state 11, -5 °C, inputs 1, outputs 3,
        ' UV signal 456 (45.6 %), current 789, FCode 8, StatusCom 0.
        Return New Byte() {5, 0, 230, 2, 11, &HFF, &HFB, 1, 3, 1, 200, 3, 21, 0, 8, 0}
    End Function

    <Fact>
    Public Sub DeviceFileKeepsTheThreshold()
        Dim dev = CType(New clsDeviceTool().GetNewDevice(0), clsDeviceUVC)
        dev.Init_ListInfonumbers(dev.K5Paras, 1, clsDeviceUVC.Listtag.Paras)
        dev.K5Paras.InitViewItem(0, 4366, 2, 1, 0, 2000, 8000, 4, 0)
        dev.K5Paras.ViewItemInfonumber(0).Busdata = 5000
        Dim file = Path.GetTempFileName()
        Assert.Equal(Types.e_ErrorType.OK, dev.SaveContent(file))

        Dim loaded As New clsDeviceUVC
        Assert.Equal(Types.e_ErrorType.OK, loaded.LoadContent(file))
        Assert.True(loaded.K5Paras.ProjectdataLoaded)
        Assert.Equal(4366US, loaded.K5Paras.ViewItemInfonumber(0).InfoNumber)
        Assert.Equal(5000.0, CDbl(loaded.K5Paras.ViewItemInfonumber(0).ProjectData))
        IO.File.Delete(file)
    End Sub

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
    Public Sub OutputStreamFillsTheFlameHistogram()
        Dim dev As New clsDeviceUVC
        For bin As Integer = 0 To clsDeviceUVC.AnzOutputBins - 1
            Assert.NotEqual(clsDeviceUVC.eStatePara.ReadingReady, dev.StateOutputRW)
            dev.ReadK9_1_ResponseResult(Types.e_ErrorType.OK, 24, CUShort(bin * 4), New Byte() {CByte(bin), 1, 0, 0})
        Next
        Assert.Equal(clsDeviceUVC.eStatePara.ReadingReady, dev.StateOutputRW)
        Assert.Equal(256UI + 70UI, dev.K9_Output_Stream(70))
    End Sub

End Class
