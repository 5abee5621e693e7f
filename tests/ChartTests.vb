Imports System.IO

''' <summary>
''' The chart stand-in (stubs/Charting) through a form of the program: Scope_Chart's FFT view of a
''' signal the test hands it, saved as an image.
''' </summary>
Public Class ChartTests

    ''' <summary>
    ''' A spectrum of 1.5 at 125 Hz over an offset: in the PNG the chart saves, the highest pixel in
    ''' its series' colour (dimmed where the line is smoothed, on black) stands where the chart puts
    ''' 125 Hz and 1.5.
    ''' </summary>
    <Fact>
    Public Sub TheSavedImageDrawsTheSeriesPoints()
        Dim scope = ScopeTests.OpenScope()
        Try
            Dim chart = ScopeTests.NewPlot(scope, ScopeTests.IqRef)
            ScopeTests.FftOfGivenSine(chart)

            Dim file = Path.Combine(Dir, "FFT.png")
            Run(Sub() chart.chartDFT.SaveImage(file, Drawing.Imaging.ImageFormat.Png))
            Dim color = Run(Function() chart.chartDFT.Series(0).Color)
            Dim expected = Run(Function() New Drawing.Point(CInt(chart.chartDFT.ChartAreas(0).AxisX.ValueToPixelPosition(125)), CInt(chart.chartDFT.ChartAreas(0).AxisY.ValueToPixelPosition(1.5))))
            Using image As New Drawing.Bitmap(file)
                Dim top = (From y In Enumerable.Range(0, image.Height) From x In Enumerable.Range(0, image.Width)
                           Let c = image.GetPixel(x, y) Let k = Math.Max(c.R, Math.Max(c.G, c.B)) / Math.Max(color.R, Math.Max(color.G, color.B))
                           Where k > 0.25 AndAlso Math.Abs(c.R - k * color.R) + Math.Abs(c.G - k * color.G) + Math.Abs(c.B - k * color.B) < 40
                           Select New Drawing.Point(x, y)).First()
                Assert.InRange(top.X, expected.X - 2, expected.X + 2)
                Assert.InRange(top.Y, expected.Y - 2, expected.Y + 2)
            End Using
        Finally
            ScopeTests.CloseScope(scope)
        End Try
    End Sub

End Class
