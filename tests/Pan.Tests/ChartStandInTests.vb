' Tests for the stand-ins in stubs/Charting (charts drawn into PNG images) and stubs/PdfiumViewer (page count).
' Chart is a WinForms Control: under Mono the tests need an X display (run them with xvfb-run).
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Public Class ChartStandInTests

    ''' <summary>Saves the chart through SaveImage(Stream, Png) and counts the pixels of exactly the given colour.</summary>
    Private Shared Function PixelsOf(chart As Chart, col As Color) As Integer
        Using ms As New MemoryStream
            chart.SaveImage(ms, ChartImageFormat.Png)
            ms.Position = 0
            Using bmp As New Bitmap(ms)
                Assert.Equal(chart.Width, bmp.Width)
                Dim n = 0
                For x = 0 To bmp.Width - 1
                    For y = 0 To bmp.Height - 1
                        If bmp.GetPixel(x, y).ToArgb = col.ToArgb Then n += 1
                    Next
                Next
                Return n
            End Using
        End Using
    End Function

    Private Shared Function NewChart(type As SeriesChartType, col As Color) As Chart
        Dim c As New Chart With {.Width = 400, .Height = 250}
        c.ChartAreas.Add(New ChartArea)
        c.Legends.Add(New Legend With {.Docking = Docking.Top, .LegendStyle = LegendStyle.Row})
        Dim s = c.Series.Add("serie")
        s.ChartType = type
        s.Color = col
        s.BorderWidth = 3
        For i = 1 To 12
            s.Points.AddXY(CDbl(i), 10 + 5 * Math.Sin(i))
        Next
        Return c
    End Function

    <Fact>
    Public Sub LineSeriesIsDrawnInItsColour()
        Dim c = NewChart(SeriesChartType.Line, Color.Red)
        Assert.Equal("ChartArea1", c.ChartAreas(0).Name)
        Assert.Equal(12, c.Series("serie").Points.Count)
        ' 11 segments 3 px wide across about 350 px of plot.
        Assert.True(PixelsOf(c, Color.Red) > 300)
        c.Series.Clear()
        Assert.Equal(0, PixelsOf(c, Color.Red))
    End Sub

    <Fact>
    Public Sub ColumnSeriesIsDrawnInItsColour()
        Dim c = NewChart(SeriesChartType.Column, Color.Blue)
        ' 12 filled columns: thousands of pixels.
        Assert.True(PixelsOf(c, Color.Blue) > 3000)
    End Sub

    <Fact>
    Public Sub PdfDocumentLoadReadsThePageCount()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "pan-test-" & Guid.NewGuid.ToString("N") & ".pdf")
        Using d As New PdfSharp.Pdf.PdfDocument
            d.AddPage() : d.AddPage() : d.AddPage()
            d.Save(path)
        End Using
        Try
            Assert.Equal(3, PdfiumViewer.PdfDocument.Load(path).PageCount)
        Finally
            File.Delete(path)
        End Try
    End Sub
End Class
