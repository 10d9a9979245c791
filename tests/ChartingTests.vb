Imports System.Windows.Forms.DataVisualization.Charting
Imports Xunit

''' <summary>
''' The chart stand-in (stubs/Charting) as the IC40 and UVC windows build it: a window holding a
''' chart opens under Mono, and a series given points is drawn in its colour.
''' </summary>
Public Class ChartingTests

    <Fact>
    Public Sub FormWithChartOpensAndDrawsTheSeries()
        Dim chart As New Chart With {.Dock = DockStyle.Fill}
        Dim area As New ChartArea With {.Name = "ChartArea1"}
        Dim series As New Series With {.Name = "Curve1", .ChartArea = "ChartArea1", .ChartType = SeriesChartType.Line, .Color = Color.Red, .BorderWidth = 3}
        CType(chart, System.ComponentModel.ISupportInitialize).BeginInit()
        area.AxisX.Minimum = 4
        area.AxisX.Maximum = 20
        area.AxisY.Minimum = 0
        area.AxisY.Maximum = 100
        chart.ChartAreas.Add(area)
        chart.Series.Add(series)
        CType(chart, System.ComponentModel.ISupportInitialize).EndInit()
        Using f As New Form With {.ClientSize = New Size(300, 200)}
            f.Controls.Add(chart)
            f.Show()
            Application.DoEvents()
            chart.Series("Curve1").Points.AddXY(4, 0)
            chart.Series("Curve1").Points.AddXY(20, 100)
            Using bmp As New Bitmap(chart.Width, chart.Height)
                chart.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                Dim red As Integer = 0
                For x As Integer = 0 To bmp.Width - 1
                    For y As Integer = 0 To bmp.Height - 1
                        Dim c As Color = bmp.GetPixel(x, y)
                        If c.R > 200 AndAlso c.G < 60 AndAlso c.B < 60 Then red += 1
                    Next
                Next
                Assert.True(red > 100, "series pixels: " & red)
            End Using
        End Using
    End Sub

End Class
