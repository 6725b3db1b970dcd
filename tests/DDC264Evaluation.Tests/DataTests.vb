Imports System.IO
Imports System.Reflection
Imports DDC264_Evaluation

''' <summary>A capture as the program holds it, and the figures the tests derive from its samples.</summary>
Friend Module Captured
    ''' <summary>Writes the board (Refresh All) and takes a Fast Data capture, as a user would.</summary>
    Public Sub Take()
        ' Refresh All is pressed before Fast Data so that the capture runs on the settings just
        ' written to the board. Each control is fetched through Ui.Run and then pressed with
        ' Ui.Click.
        Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
        Ui.Click(Ui.Run(Function() Ui.Main.FastData))
    End Sub

    ''' <summary>The samples of data set i; call inside Ui.Run.</summary>
    Public Function Samples(ByVal i As Integer) As Double()
        ' Only the first Items values of Ydat are taken. Any further entries in the array stay out
        ' of every figure the tests compare.
        Return DataManagement.ddcData(i).Ydat.Take(CInt(DataManagement.ddcData(i).Items)).ToArray()
    End Function

    ''' <summary>
    ''' Population RMS about the mean: the squared deviations are divided by n, not n − 1. For
    ''' example, {1, 3} has mean 2, squared deviations 1 and 1, a sum of 2, and 2 / 2 = 1, so the
    ''' RMS is 1.
    ''' </summary>
    Public Function Rms(ByVal y As Double()) As Double
        Return Math.Sqrt(y.Sum(Function(v) (v - y.Average()) ^ 2) / y.Length)
    End Function

    ''' <summary>Name → the numbers of its row in the two summary lists.</summary>
    Public Function SummaryRows() As Dictionary(Of String, Double())
        ' A row counts only if it has at least four comma fields and its trimmed first field
        ' matches Like "#*[AB]", that is, a leading digit and a final A or B, as in "12A". Fields
        ' 1 to 3 are parsed with the invariant culture. A repeated name keeps the later row.
        Dim rows As New Dictionary(Of String, Double())
        For Each item In Ui.Main.SummaryList.Items.Cast(Of String).Concat(Ui.Main.SummaryList2.Items.Cast(Of String))
            Dim f = item.Split(","c)
            If f.Length >= 4 AndAlso f(0).Trim() Like "#*[AB]" Then rows(f(0).Trim()) = f.Skip(1).Take(3).Select(Function(s) Double.Parse(s, Globalization.CultureInfo.InvariantCulture)).ToArray()
        Next
        Return rows
    End Function
End Module

''' <summary>The main window's data jobs: Fast Data, scale options, saving and loading data, About.</summary>
Public Class DataTests

    <Fact>
    Public Sub FastDataListsEachChannelsAverageRmsAndP2pAndPlotsItsCandle()
        ' Scale option 0 makes the lists show raw codes, so they can be compared with the samples
        ' directly. Finally puts option 2 back.
        Ui.Run(Sub() Ui.Main._ScaleOption_0.Checked = True)
        Try
            Captured.Take()
            Assert.Equal("Done taking data", Ui.Status)
            Ui.Run(Sub()
                       Dim rows = Captured.SummaryRows()
                       Dim candles = DirectCast(Ui.Main.zg1.GraphPane.CurveList.Single(), ZedGraph.JapaneseCandleStickItem)
                       ' There are two data sets per channel, an A and a B. The summary lists and
                       ' the candlestick curve each need exactly one entry per set.
                       Assert.Equal(2 * CInt(Ui.Main.ChannelCount.Text), CInt(DataManagement.NumDataSets))
                       Assert.Equal(CInt(DataManagement.NumDataSets), rows.Count)
                       Assert.Equal(CInt(DataManagement.NumDataSets), candles.Points.Count)
                       For i = 0 To CInt(DataManagement.NumDataSets) - 1
                           Dim y = Captured.Samples(i)
                           Dim row = rows(DataManagement.ddcData(i).Name)
                           ' Each set holds half of the /DVALID reads. Integer division is used,
                           ' so an odd count rounds down.
                           Assert.Equal(CInt(Ui.Main.nDvalidRead.Text) \ 2, y.Length)
                           ' Average and RMS get a tolerance of 0.006, but peak-to-peak must match
                           ' exactly, because it is a difference of whole codes.
                           Assert.Equal(y.Average(), row(0), 0.006)
                           Assert.Equal(Captured.Rms(y), row(1), 0.006)
                           Assert.Equal(y.Max() - y.Min(), row(2))
                           Dim c = DirectCast(candles.Points(i), ZedGraph.StockPt)
                           Assert.Equal(y.Max(), c.High)
                           Assert.Equal(y.Min(), c.Low)
                           ' The candle's body spans one RMS, while High and Low are the extremes.
                           ' The order of Open and Close is not checked, only the size of the gap.
                           Assert.Equal(Captured.Rms(y), Math.Abs(c.Close - c.Open), 6)
                       Next
                       ' The grouped noise: the mean RMS of the A side, B side, odd and even channels.
                       Dim sets = Enumerable.Range(0, CInt(DataManagement.NumDataSets)).Select(Function(i) (Name:=DataManagement.ddcData(i).Name, Rms:=Captured.Rms(Captured.Samples(i)))).ToList()
                       ' The four groups are the names ending in A, those ending in B, odd
                       ' channels and even channels. The channel number is the name with A and B
                       ' trimmed off, so "7B" gives 7, which is odd.
                       Dim groups = {sets.Where(Function(d) d.Name.EndsWith("A")), sets.Where(Function(d) d.Name.EndsWith("B")),
                                     sets.Where(Function(d) CInt(d.Name.TrimEnd("A"c, "B"c)) Mod 2 = 1), sets.Where(Function(d) CInt(d.Name.TrimEnd("A"c, "B"c)) Mod 2 = 0)}
                       Dim lines = Ui.Main.SummaryList3.Items.Cast(Of String).ToList()
                       ' The first line is the "Codes" heading, followed by the four noise lines
                       ' in a fixed order. The text before the colon is compared including its
                       ' leading spaces.
                       Assert.Equal({"Codes", " A side noise", " B side noise", " Odd ch noise", "Even ch noise"}, lines.Select(Function(l) l.Split(":"c)(0)))
                       For g = 0 To 3
                           ' lines(g + 1) skips the heading. The value after the colon is read
                           ' with CDbl, so it uses the current culture.
                           Assert.Equal(groups(g).Average(Function(d) d.Rms), CDbl(lines(g + 1).Split(":"c)(1)), 0.0006)
                       Next
                   End Sub)
        Finally
            ' Option 2 is restored, which is the state the other tests assume.
            Ui.Run(Sub() Ui.Main._ScaleOption_2.Checked = True)
        End Try
    End Sub

    <Fact>
    Public Sub FastDataReturnsAtOnceWhenReadsTimesChannelsReach524288()
        ' The array reference itself is kept so that Assert.Same can show that no new sample array
        ' was put in place.
        Dim before = Ui.Run(Function() DataManagement.ddcData(0).Ydat)
        Dim reads = Ui.Run(Function() Ui.Main.nDvalidRead.Text)
        ' The reads are set so that reads × channels is exactly 524288; for example, 64 channels
        ' gives 8192 reads. At this product the click must return with the status still "Taking
        ' Data..." and no new data.
        Ui.Run(Sub() Ui.Main.nDvalidRead.Text = CStr(524288 \ CInt(Ui.Main.ChannelCount.Text)))
        Try
            Ui.Click(Ui.Run(Function() Ui.Main.FastData))
            Assert.Equal("Taking Data...", Ui.Status)
            Assert.Same(before, Ui.Run(Function() DataManagement.ddcData(0).Ydat))
        Finally
            Ui.Run(Sub() Ui.Main.nDvalidRead.Text = reads)
        End Try
    End Sub

    <Fact>
    Public Sub SavedDataLoadsBackAsTheSameSetsAndSummary()
        ' A GUID in "N" form (32 hex digits, no hyphens) keeps parallel or repeated runs from
        ' sharing a file.
        Dim file = Path.Combine(Path.GetTempPath(), "ddc264-data-" & Guid.NewGuid().ToString("N") & ".csv")
        Dim reads = Ui.Run(Function() Ui.Main.nDvalidRead.Text)
        ' The fewest reads a capture of 256 channels takes, so that the file loads back quickly.
        Ui.Run(Sub() Ui.Main.nDvalidRead.Text = "64")
        Try
            Captured.Take()
            ' Both snapshots are lambdas so they can be taken again after the load. Each set is
            ' rendered as Name/Ybits:samples, so the name, the bit count and every value must
            ' survive the round trip.
            Dim held = Function() Ui.Run(Function() Enumerable.Range(0, CInt(DataManagement.NumDataSets)).Select(Function(i) DataManagement.ddcData(i).Name & "/" & DataManagement.ddcData(i).Ybits & ":" & String.Join(" ", Captured.Samples(i))).ToList())
            Dim shown = Function() Ui.Run(Function() Ui.Main.SummaryList.Items.Cast(Of String).Concat(Ui.Main.SummaryList2.Items.Cast(Of String)).ToList())
            Dim sets = held()
            Dim summary = shown()
            Ui.Files.Enqueue(file)
            Ui.Fire(Ui.Main, "DataSave_Click")
            Assert.Equal("Data Saved.", Ui.Status)
            Dim lines = IO.File.ReadAllLines(file)
            ' The file has one line per sample, summed over all sets.
            Assert.Equal(Ui.Run(Function() Enumerable.Range(0, CInt(DataManagement.NumDataSets)).Sum(Function(i) Captured.Samples(i).Length)), lines.Length)
            ' Every line has six fields: the name, 0.000000000, a whole code with nine zero
            ' decimals, one digit, 4.096000000 and 20.
            Assert.All(lines, Sub(l) Assert.Matches("^\d+[AB],0\.0{9},\d+\.0{9},\d,4\.096000000,20$", l))
            Ui.Files.Enqueue(file)
            Assert.Empty(Ui.Fire(Ui.Main, "DataLoad_Click"))
            Assert.Equal("Data Loaded.", Ui.Status)
            Assert.Equal(sets, held())
            Assert.Equal(summary, shown())
            ' With the file deleted and nothing queued, the Save dialog is cancelled. It must not
            ' quietly reuse the last file name.
            IO.File.Delete(file)
            Ui.Fire(Ui.Main, "DataSave_Click")
            Assert.False(IO.File.Exists(file), "a cancelled Save Data wrote the last file again")
        Finally
            Ui.Run(Sub()
                       ' The reads are restored and Refresh All writes them back to the board for
                       ' later tests.
                       Ui.Main.UseGraph.Checked = True
                       Ui.Main.nDvalidRead.Text = reads
                   End Sub)
            Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub AOneChannelFileLoadsWithTheSamePpmSummaryOnAFreshStartAndAfterFastDataAndTheGraphAgrees()
        Dim file = Path.Combine(Path.GetTempPath(), "ddc264-data-" & Guid.NewGuid().ToString("N") & ".csv")
        ' The file holds two sets, 1A and 1B, each with codes 528384 and 528388, so each set
        ' averages 528386.
        IO.File.WriteAllLines(file, From name In {"1A", "1B"} From y In {528384, 528388} Select name & ",0.000000000," & y & ".000000000,7,4.096000000,20")
        Dim load = Function()
                       Ui.Files.Enqueue(file)
                       Assert.Empty(Ui.Fire(Ui.Main, "DataLoad_Click"))
                       Return Ui.Run(Function() Captured.SummaryRows())
                   End Function
        Try
            ' As a fresh start holds the sets: no offset yet.
            Ui.Run(Sub() Array.ForEach(Enumerable.Range(0, DataManagement.ddcData.Length).ToArray(), Sub(i) DataManagement.ddcData(i).Ycal = 0))
            Dim fresh = load()
            Captured.Take()
            Dim afterFastData = load()
            ' Loading the same file after a capture must give the same 1A row, so nothing left by
            ' Fast Data may shift a loaded summary.
            Assert.Equal(fresh("1A"), afterFastData("1A"))
            ' PPM of full scale: (528386 − 4096) / (2^20 − 4097) × 10^6 = 524290 / 1044479 × 10^6,
            ' about 501963.
            Assert.Equal((528386 - 4096) / (2 ^ 20 - 4097) * 1000000.0, fresh("1A")(0), 0.006)
            Ui.Run(Sub() Ui.Main.UseGraph.Checked = True)
            Ui.Fire(Ui.Main, "AllChannelsCandlestickButton_Click")
            Dim candle = Ui.Run(Function() DirectCast(Ui.Main.zg1.GraphPane.CurveList(0).Points(0), ZedGraph.StockPt))
            ' The midpoint of the candle body must equal the listed average.
            Assert.Equal(fresh("1A")(0), (candle.Open + candle.Close) / 2, 0.006)
        Finally
            Ui.Run(Sub() Ui.Main.UseGraph.Checked = True)
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub GenerateRandomDataFillsTheSetsItNamesAndRefusesTooFewParts()
        ' The preference is kept because setting it to "0" makes Generate Random refuse to run.
        ' Finally puts it back.
        Dim parts = GlobalVars.PreferenceValues(1)
        Try
            Assert.Empty(Ui.Fire(Ui.Main, "DataGenRand_Click"))
            Assert.Equal("Random Data Generated.", Ui.Status)
            Ui.Run(Sub()
                       ' The result is 64 sets named "Channel 01A" to "Channel 32B". Each holds
                       ' 1024 values in [0, 1), and more than 1000 distinct values rules out
                       ' constant fill.
                       Assert.Equal(64, CInt(DataManagement.NumDataSets))
                       Assert.Equal({"Channel 01A", "Channel 01B", "Channel 32B"}, {DataManagement.ddcData(0).Name, DataManagement.ddcData(1).Name, DataManagement.ddcData(63).Name})
                       For i = 0 To 63
                           Dim y = Captured.Samples(i)
                           Assert.Equal(1024, y.Length)
                           Assert.All(y, Sub(v) Assert.True(v >= 0 AndAlso v < 1))
                           Assert.True(y.Distinct().Count() > 1000)
                       Next
                   End Sub)
            GlobalVars.PreferenceValues(1) = "0"
            ' Fire returns the messages the handler showed; here it is a single refusal.
            Assert.Equal({"Too few parts.  Aborting."}, Ui.Fire(Ui.Main, "DataGenRand_Click"))
        Finally
            GlobalVars.PreferenceValues(1) = parts
        End Try
    End Sub

    <Fact>
    Public Sub ACancelledLoadKeepsTheDataAndAFailedLoadLeavesNoneToSave()
        Dim file = Path.Combine(Path.GetTempPath(), "ddc264-data-" & Guid.NewGuid().ToString("N") & ".csv")
        Dim sets = Ui.Run(Function() DataManagement.NumDataSets)
        Dim graphable = Ui.Run(Function() GlobalVars.GraphableData)
        Try
            ' With nothing queued the load is cancelled, and the set count and the graphable flag
            ' must stay as they were.
            Assert.Empty(Ui.Fire(Ui.Main, "DataLoad_Click"))
            Assert.Equal("Load Data Cancelled.", Ui.Status)
            Assert.Equal({sets, graphable}, Ui.Run(Function() New Object() {DataManagement.NumDataSets, GlobalVars.GraphableData}))
            ' A file holding only a line break cannot be decoded, and the loader reports it by
            ' name.
            IO.File.WriteAllText(file, Environment.NewLine)
            Ui.Files.Enqueue(file)
            Assert.Equal({"DataManagement.LoadDataFromFile():Undecodable String Found"}, Ui.Fire(Ui.Main, "DataLoad_Click"))
            ' After the failed load there is nothing to save. Even with a name queued, the status
            ' must report it and no file may appear.
            IO.File.Delete(file)
            Ui.Files.Enqueue(file)
            Assert.Empty(Ui.Fire(Ui.Main, "DataSave_Click"))
            Assert.Equal("Error saving non-existent data", Ui.Status)
            Assert.False(IO.File.Exists(file))
        Finally
            ' The failed load changed the set count and the flag, so both are put back for later
            ' tests.
            Ui.Run(Sub()
                       DataManagement.NumDataSets = sets
                       GlobalVars.GraphableData = graphable
                       Ui.Main.UseGraph.Checked = True
                   End Sub)
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub SaveSummaryDataWritesTheBoardTheRegistersAndARowAChannel()
        Dim file = Path.Combine(Path.GetTempPath(), "ddc264-summary-" & Guid.NewGuid().ToString("N") & ".csv")
        ' InitialWorkingDir is put back in Finally, so whatever the summary dialogs do to it does
        ' not reach later tests.
        Dim dir = GlobalVars.InitialWorkingDir
        Try
            Captured.Take()
            Ui.Files.Enqueue(file)
            Assert.Empty(Ui.Fire(Ui.Main, "SaveSummaryData_Click"))
            Dim lines = IO.File.ReadAllLines(file)
            Ui.Run(Sub()
                       Dim m = Ui.Main
                       Assert.Equal("Board,DDC264 Daughter Card", lines(0))
                       Assert.Contains("/DVALID read," & m.nDvalidRead.Text, lines)
                       Assert.Contains("Channel Count," & m.ChannelCount.Text, lines)
                       Assert.Contains("Format (FPGA)," & m.FormatCombo.Text, lines)
                       Assert.Contains(m.Bit4Label.Text & "," & m.Bit4Name.Text & "," & m.Bit4Text.Text & ",", lines)
                       ' The channel rows are the lines after the "Channel,Average," header, up to
                       ' the first blank line.
                       Dim rows = lines.SkipWhile(Function(l) Not l.StartsWith("Channel,Average,")).Skip(1).TakeWhile(Function(l) l <> "").ToList()
                       Assert.Equal(CInt(DataManagement.NumDataSets), rows.Count)
                       For i = 0 To rows.Count - 1
                           Dim f = rows(i).Split(","c)
                           Dim y = Captured.Samples(i)
                           Assert.Equal(DataManagement.ddcData(i).Name, f(0))
                           Assert.Equal(y.Average(), CDbl(f(1)), 0.000001)
                           Assert.Equal(Captured.Rms(y), CDbl(f(2)), 0.000001)
                           ' Columns 3 to 6 are peak-to-peak, minimum, maximum and 20. Column 12
                           ' is PPM of full scale after the 4096 offset.
                           Assert.Equal({y.Max() - y.Min(), y.Min(), y.Max(), 20}, {CDbl(f(3)), CDbl(f(4)), CDbl(f(5)), CDbl(f(6))})
                           Assert.Equal((y.Average() - 4096) / (2 ^ 20 - 4097) * 1000000.0, CDbl(f(12)), 0.000001)
                       Next
                   End Sub)
            Ui.Fire(Ui.Main, "SaveSummaryData_Click")
            ' With nothing queued the dialog is cancelled, and the default SummaryData.csv must
            ' not be written in the current directory.
            Assert.False(IO.File.Exists(Path.Combine(CurDir(), "SummaryData.csv")), "a cancelled Save Summary wrote its default file")
        Finally
            GlobalVars.InitialWorkingDir = dir
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductCompanyAndVersion()
        ' The company is read from the program assembly's attribute, so the expected text follows
        ' the build rather than a fixed string.
        Dim company = GetType(Main_Renamed).Assembly.GetCustomAttribute(Of AssemblyCompanyAttribute)().Company
        Assert.Equal({"DDC264 Evaluation" & vbLf & "by" & vbLf & company & vbLf & vbLf & "Version" & vbLf & "v1.0.0"},
                     Ui.Fire(Ui.Main, "AboutToolStripMenuItem_Click"))
    End Sub

    <Fact>
    Public Sub ScaleOptionsRescaleTheSummaryAndTheCandlesticks()
        Captured.Take()
        Try
            Dim m = Ui.Main
            ' Three register fields weighted 4, 2 and 1 give a range from 0 to 7; for example, 1,
            ' 0, 1 gives 5.
            Dim range = Ui.Run(Function() Val(m.Bit11Text.Text) * 4 + Val(m.Bit10Text.Text) * 2 + Val(m.Bit9Text.Text))
            ' Codes 4096 and 2^20 - 1 are the ends of the 20-bit full scale; pC [VREF] takes the
            ' charge of full scale, 0.96 Vref on 12.5 pF a range step, in the list and 50 pC a
            ' range step on the graph.
            Dim fs = 2 ^ 20 - 4096 - 1
            ' Electrons (hidden in shipped mode) shows PPM of FS.
            Dim scales As (Radio As RadioButton, List As Double, Graph As Double, Tolerance As Double)() = {
                (m._ScaleOption_0, 1.0, 1.0, 0.006),
                (m._ScaleOption_1, 100 / fs, 100 / fs, 0.000001),
                (m._ScaleOption_2, 1000000.0 / fs, 1000000.0 / fs, 0.006),
                (m._ScaleOption_3, 0.96 * 4.096 * 0.0000000000125 * range / fs, 50 * range / fs, 1.0E-17),
                (m._ScaleOption_4, 1000000.0 / fs, 1000000.0 / fs, 0.006)}
            For Each scale In scales
                Ui.Run(Sub() scale.Radio.Checked = True)
                Ui.Run(Sub()
                           Dim y = Captured.Samples(0)
                           ' Only raw codes (option 0) skip the 4096 offset. RMS and peak-to-peak
                           ' are differences, so the offset does not apply to them.
                           Dim offset = If(scale.Radio Is m._ScaleOption_0, 0, 4096)
                           Dim row = Captured.SummaryRows()(DataManagement.ddcData(0).Name)
                           Assert.Equal((y.Average() - offset) * scale.List, row(0), scale.Tolerance)
                           Assert.Equal(Captured.Rms(y) * scale.List, row(1), scale.Tolerance)
                           Assert.Equal((y.Max() - y.Min()) * scale.List, row(2), scale.Tolerance)
                           Dim c = DirectCast(m.zg1.GraphPane.CurveList.Single().Points(0), ZedGraph.StockPt)
                           ' The graph uses its own factor. Only pC differs from the list, at 50
                           ' pC per range step.
                           Assert.Equal((y.Average() - offset) * scale.Graph, (c.Open + c.Close) / 2, 0.000001)
                           Assert.Equal((y.Max() - offset) * scale.Graph, c.High, 0.000001)
                       End Sub)
            Next
            ' Although option 4 was checked last, option 2 must end up checked. Option 4 scales
            ' exactly as option 2 does.
            Assert.True(Ui.Run(Function() m._ScaleOption_2.Checked))
        Finally
            Ui.Run(Sub() Ui.Main._ScaleOption_2.Checked = True)
        End Try
    End Sub
End Class
