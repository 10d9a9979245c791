Imports LorleZo
Imports Xunit

''' <summary>
''' The protocol file: the text the header dialog writes from a device's identification,
''' parameters and statistics.
''' </summary>
Public Class PrintingTests

    <Fact>
    Public Sub ProtocolTextHoldsHeaderIdentificationParametersAndStatistics()
        ' GetProtocolText is called directly, without showing the dialog; sDeviceText supplies the
        ' "Device:" line.
        Dim dev As New clsDevice With {.Name = "UVC 1", .Instance = New UVC.clsDeviceUVC}
        ' A new UVC device starts with no parameter content until the test sets one.
        Assert.Null(dev.Instance.ParameterContent)
        ' The name ends in a NUL character and CommParameters is empty, so the identification
        ' section is built from edge input.
        dev.Instance.Identification.Geraetename = "UVC" & Chr(0)
        dev.Instance.Identification.CommParameters = {}
        dev.Instance.ParameterContent = New List(Of String) From {"Threshold: 50"}
        dev.Instance.StatisticsContent = New List(Of String) From {"Starts;12"}
        Dim dlg As New frmProtocolFileHeaderDlg With {.sDeviceText = "UVC 1 (UVS)"}
        Dim lines = dlg.GetProtocolText(dev, "Max", "Hall 2", "checked").Split({vbCrLf}, StringSplitOptions.None)
        Assert.Contains("Device: UVC 1 (UVS)", lines)
        Assert.Contains("Who: Max", lines)
        Assert.Contains("Where: Hall 2", lines)
        Assert.Contains("Remarks: checked", lines)
        ' Each section's content is expected on the line right after its header, in the order
        ' Identification, then Parameter.
        Dim p = Array.IndexOf(lines, "[Parameter]")
        Dim s = Array.IndexOf(lines, "[Statistics]")
        Assert.True(Array.IndexOf(lines, "[Identification]") < p)
        Assert.Equal("Threshold: 50", lines(p + 1))
        Assert.Equal("Starts;12", lines(s + 1))
    End Sub
End Class
