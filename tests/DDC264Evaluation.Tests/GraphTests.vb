Imports DDC264_Evaluation
Imports ZedGraph

''' <summary>The Graph tab's views of a Fast Data capture.</summary>
Public Class GraphTests

    ''' <summary>Back to the views the window starts with: all channels, no overlay, PPM of FS.</summary>
    Private Shared Sub RestoreViews()
        Ui.Run(Sub() Ui.Main.ABoverlay.Checked = False)
        Ui.Fire(Ui.Main, "AllChannelsCandlestickButton_Click")
        Ui.Run(Sub()
                   Ui.Main._ScaleOption_2.Checked = True
                   Ui.Main.zChannelCombo.SelectedIndex = 0
               End Sub)
    End Sub

    ''' <summary>Each curve on the graph: its label and the Y of its points.</summary>
    Private Shared Function Drawn() As (Label As String, Ys As Double())()
        ' Each tuple holds a curve's label and its points' Y values, copied on the UI thread.
        Return Ui.Run(Function() Ui.Main.zg1.GraphPane.CurveList.Select(Function(c) (c.Label.Text, Enumerable.Range(0, c.Points.Count).Select(Function(k) c.Points(k).Y).ToArray())).ToArray())
    End Function

    <Fact>
    Public Sub SingleChannelViewsDrawTheSelectedChannelsSamples()
        Captured.Take()
        Try
            ' With scale option 0, the plotted Ys are the samples themselves, which the exact
            ' comparisons below rely on.
            Ui.Run(Sub() Ui.Main._ScaleOption_0.Checked = True)
            Ui.Fire(Ui.Main, "RepopulateButton_Click")
            Ui.Run(Sub()
                       ' The channel combo must list the data set names in set order, so index 3
                       ' selects set 3.
                       Assert.Equal(Enumerable.Range(0, CInt(DataManagement.NumDataSets)).Select(Function(i) DataManagement.ddcData(i).Name), Ui.Main.zChannelCombo.Items.Cast(Of String))
                       Ui.Main.zChannelCombo.SelectedIndex = 3
                   End Sub)
            Dim y = Ui.Run(Function() Captured.Samples(3))
            Dim name = Ui.Run(Function() DataManagement.ddcData(3).Name)

            Ui.Fire(Ui.Main, "SingleChannelLinePlotButton_Click")
            Assert.Equal(name, Drawn().Single().Label)
            Assert.Equal(y, Drawn().Single().Ys)

            ' After clearing the curves, Graph Plot must redraw the same single-channel view.
            Ui.Run(Sub() ZedGCtrl.ClearAllCurves(Ui.Main.zg1))
            Ui.Fire(Ui.Main, "GraphPlot_Click")
            Assert.Equal(y, Drawn().Single().Ys)

            Ui.Run(Sub() Ui.Main.ABoverlay.Checked = True)
            ' The B partner's name is the A name with its trailing A replaced, e.g. "256A" gives
            ' "256B". Ticking the overlay box redraws the graph without any other call.
            Dim partner = name.TrimEnd("A"c) & "B"
            Assert.Equal({name, partner}, Drawn().Select(Function(c) c.Label))
            Assert.Equal(Ui.Run(Function() Captured.Samples(Array.FindIndex(DataManagement.ddcData, Function(d) d.Name = partner))), Drawn()(1).Ys)
            Ui.Run(Sub() Ui.Main.ABoverlay.Checked = False)

            Ui.Fire(Ui.Main, "SingleChannelOutputCodeHistogramButton_Click")
            ' One bin per whole code from the lowest sample to the highest. Samples {3, 3, 5} give
            ' bins 3, 4, 5 with counts 2, 0, 1.
            Dim counts = Enumerable.Range(0, CInt(y.Max() - y.Min()) + 1).Select(Function(b) CDbl(y.Count(Function(v) v = y.Min() + b))).ToArray()
            Assert.Equal(counts, Drawn().Single().Ys)
        Finally
            RestoreViews()
        End Try
    End Sub

    <Fact>
    Public Sub AllChannelViewsDrawEveryChannel()
        Captured.Take()
        Try
            Ui.Run(Sub()
                       Ui.Main._ScaleOption_0.Checked = True
                       Ui.Main.ABoverlay.Checked = True
                   End Sub)
            Ui.Fire(Ui.Main, "AllChannelsCandlestickButton_Click")
            Ui.Run(Sub()
                       ' Sets 0 to half-1 are the A side, and set i's B partner sits at i + half,
                       ' e.g. 256 and 512 with 512 sets.
                       Dim half = CInt(DataManagement.NumDataSets) \ 2
                       Dim sides = Ui.Main.zg1.GraphPane.CurveList.Cast(Of JapaneseCandleStickItem).ToList()
                       Assert.Equal({"A side data", "B side data"}, sides.Select(Function(c) c.Label.Text))
                       For i = 0 To half - 1
                           Assert.Equal(DataManagement.ddcData(i).Name.TrimEnd("A"c) & "B", DataManagement.ddcData(i + half).Name)
                           For Each side In {0, 1}
                               Dim y = Captured.Samples(i + side * half)
                               Dim candle = DirectCast(sides(side).Points(i), StockPt)
                               ' A candle's high and low are the channel's max and min. The middle
                               ' of its open and close must be the mean, to 6 decimals.
                               Assert.Equal({y.Max(), y.Min()}, {candle.High, candle.Low})
                               Assert.Equal(y.Average(), (candle.Open + candle.Close) / 2, 6)
                           Next
                       Next
                       Ui.Main.ABoverlay.Checked = False
                   End Sub)

            Ui.Fire(Ui.Main, "NoiseBarPlot_Click")
            ' Each channel's RMS is divided by 2^20 - 4096 - 1 and scaled by a million. An RMS of
            ' 1.044479 gives 1 on the bar plot.
            Dim noise = Ui.Run(Function() Enumerable.Range(0, CInt(DataManagement.NumDataSets)).Select(Function(i) Captured.Rms(Captured.Samples(i)) / (2 ^ 20 - 4096 - 1) * 1000000.0).ToArray())
            Assert.Equal(noise, Drawn().Single().Ys, New Near)
        Finally
            RestoreViews()
        End Try
    End Sub

    ''' <summary>
    ''' The spectrum the FFT view draws of samples y through a window: bins 0 to n/2 - 1 in dB of
    ''' their magnitude, bin 0 scaled by 0.2 / n and the others by 1 / 2.5n.
    ''' </summary>
    Private Shared Function Spectrum(ByVal y As Double(), ByVal Window As Func(Of Integer, Double)) As Double()
        Dim n = y.Length
        ' A direct O(n²) DFT over the first n/2 bins. A bin of magnitude 2.5n, for b > 0, comes
        ' out at 0 dB.
        Return Enumerable.Range(0, n \ 2).Select(
            Function(b)
                Dim bin As Numerics.Complex = 0
                For i = 0 To n - 1
                    bin += y(i) * Window(i) * Numerics.Complex.FromPolarCoordinates(1, -2 * Math.PI * b * i / n)
                Next
                Return 20 * Math.Log10(bin.Magnitude * If(b = 0, 0.2, 1 / 2.5) / n)
            End Function).ToArray()
    End Function

    <Fact>
    Public Sub FftDrawsTheDbSpectrumOfTheSelectedChannelThroughTheChosenWindowAndFastDataRedrawsIt()
        Captured.Take()
        Try
            Ui.Fire(Ui.Main, "FFTon_Click")
            Ui.Run(Sub() Ui.Main.zChannelCombo.SelectedIndex = 5)
            Dim y = Ui.Run(Function() Captured.Samples(5))
            Dim n = y.Length
            Dim blackman = Function(i As Integer) 0.42 - 0.5 * Math.Cos(2 * Math.PI * i / n) + 0.08 * Math.Cos(4 * Math.PI * i / n)
            ' The FFT view starts with the rectangular window, so the first spectrum uses a window
            ' of 1.
            Assert.Equal("FFT, Rectangular Windowing", Ui.Run(Function() Ui.Main.CB2.Text))
            Assert.Equal(Spectrum(y, Function(i) 1), Drawn().Single().Ys, New Near)
            Ui.Run(Sub() Ui.Main.CB2.SelectedIndex = Ui.Main.CB2.Items.IndexOf("FFT, Hamming Windowing"))
            Assert.Equal(Spectrum(y, Function(i) 0.54 - 0.46 * Math.Cos(2 * Math.PI * i / n)), Drawn().Single().Ys, New Near)
            Ui.Run(Sub() Ui.Main.CB2.SelectedIndex = Ui.Main.CB2.Items.IndexOf("FFT, Blackman Windowing"))
            Assert.Equal(Spectrum(y, blackman), Drawn().Single().Ys, New Near)
            ' Fast Data takes new samples, and the view must redraw them through the Blackman
            ' window still selected.
            Ui.Click(Ui.Run(Function() Ui.Main.FastData))
            Dim taken = Ui.Run(Function() Captured.Samples(Ui.Main.zChannelCombo.SelectedIndex))
            Assert.NotEqual(y, taken)
            Assert.Equal(Spectrum(taken, blackman), Drawn().Single().Ys, New Near)
        Finally
            RestoreViews()
        End Try
    End Sub

    ''' <summary>Values equal to 6 decimals.</summary>
    Private Class Near
        Implements IEqualityComparer(Of Double)
        Public Overloads Function Equals(ByVal a As Double, ByVal b As Double) As Boolean Implements IEqualityComparer(Of Double).Equals
            ' The tolerance is absolute, so it suits dB values and ppm figures of moderate size.
            Return Math.Abs(a - b) < 0.000001
        End Function
        Public Overloads Function GetHashCode(ByVal v As Double) As Integer Implements IEqualityComparer(Of Double).GetHashCode
            ' Returning 0 for every value sends each comparison to Equals; a real hash would
            ' disagree with a tolerance-based Equals.
            Return 0
        End Function
    End Class
End Class
