Imports System.IO
Imports DDC264_Evaluation

''' <summary>The tool forms that the shipped mode's menus hide, each opened from its menu handler.</summary>
Public Class FormTests

    ''' <summary>
    ''' My.Forms holds the application's default form instances, the same objects the main window's
    ''' handlers show. VB keeps that collection per thread, so every lookup through it in these
    ''' tests is made inside Ui.Run.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.DDC264_Evaluation.My.MyProject.MyForms
        Get
            Return Global.DDC264_Evaluation.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Calls a main-window menu handler, then returns the form it opened.</summary>
    Private Shared Function Open(Of T As Form)(ByVal Handler As String, ByVal Opened As Func(Of T)) As T
        Ui.Fire(Ui.Main, Handler)
        ' The accessor runs on the UI thread after the handler has finished, so it returns the
        ' instance the handler opened instead of creating a new one on the test thread.
        Return Ui.Run(Opened)
    End Function

    ''' <summary>
    ''' A random name under the temp folder gives each test its own folder. Every test that makes
    ''' one deletes it, with its contents, in its Finally block.
    ''' </summary>
    Private Shared Function NewTempDir() As String
        Dim d = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' Reads the items as text on the UI thread, so assertions can compare plain strings after the
    ''' call returns.
    ''' </summary>
    Private Shared Function Items(ByVal List As ListBox) As String()
        Return Ui.Run(Function() List.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
    End Function

    Private Shared Function Texts(ByVal Boxes As Control()) As String()
        Return Ui.Run(Function() Boxes.Select(Function(c) c.Text).ToArray())
    End Function

    ''' <summary>
    ''' Pairs boxes and values by index in a single UI-thread call. Values needs at least as many
    ''' entries as Boxes.
    ''' </summary>
    Private Shared Sub SetTexts(ByVal Boxes As Control(), ByVal Values As String())
        Ui.Run(Sub()
                   For i = 0 To Boxes.Length - 1
                       Boxes(i).Text = Values(i)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub OutputPatternDrawsTheConvertLinesInTheProportionOfTheTimingFields()
        ' The original text is kept for the Finally block. Doubling the high value makes the
        ' pattern's low segment twice as long as the high one.
        Dim convLow = Ui.Run(Function() Ui.Main.ConvLowInt.Text)
        Ui.Run(Sub() Ui.Main.ConvLowInt.Text = CStr(2 * Val(Ui.Main.ConvHighInt.Text)))
        Dim f = Open("ShowForm_Click", Function() Forms.OutputPatternForm)
        Try
            Ui.Run(Sub()
                       ' The segments must join end to end: high 1 ends where low 2 starts, and
                       ' low 2 ends where high 3 starts.
                       Assert.Equal(f.ConvertHigh1.X2, f.ConvertLow2.X1)
                       Assert.Equal(f.ConvertLow2.X2, f.ConvertHigh3.X1)
                       Dim high = f.ConvertHigh1.X2 - f.ConvertHigh1.X1
                       ' The range lets the low segment be one pixel off twice the high one. With
                       ' a high segment 40 wide, a low segment of 79 to 81 passes.
                       Assert.InRange(f.ConvertLow2.X2 - f.ConvertLow2.X1, 2 * high - 1, 2 * high + 1)
                       ' Screen Y grows downward, so the high level must have the smaller Y.
                       Assert.True(f.ConvertHigh1.Y1 < f.ConvertLow2.Y1)
                       Assert.True(f.DCLK1.X1 > f.DVALIDn1.X1)
                   End Sub)
            ' Each line's midpoint is also sampled from what the shape container painted. A line
            ' that has the right coordinates but is not drawn, or is drawn in another colour,
            ' fails here.
            For Each line In {f.ConvertHigh1, f.ConvertLow2, f.DVALIDn1, f.DCLK1}
                Dim middle As New Point((line.X1 + line.X2) \ 2, (line.Y1 + line.Y2) \ 2)
                Assert.Equal(line.BorderColor.ToArgb(), Ui.Seen(f.ShapeContainer1, middle).ToArgb())
            Next
        Finally
            Ui.Run(Sub()
                       ' The field is restored and the form closed in one UI-thread call.
                       Ui.Main.ConvLowInt.Text = convLow
                       f.Close()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub VoltboxConfiguresAndRunTestWritesOneTabFilePerVoltage()
        Dim dir = NewTempDir()
        Dim volts = Path.Combine(dir, "volts.txt")
        ' The last line has one tab, as a two-column file without a trailing tab.
        File.WriteAllText(volts, "1" & vbTab & "1.5" & vbTab & vbCrLf & "2" & vbTab & "-0.25" & vbTab & vbCrLf & "3" & vbTab & "0.5" & vbCrLf)
        Dim f = Open("VoltboxCommands_Click", Function() Forms.VoltBoxForm)
        Try
            ' Ui.Click returns the messages the click produced, so an empty result means the
            ' initialise step raised none. The next check requires it to leave a positive device
            ' number.
            Assert.Empty(Ui.Click(f.InitializeVoltbox))
            Assert.True(VoltBox1.Device > 0)
            Ui.Run(Sub()
                       ' The option indexes 2, 3 and 0 and the 2.5 entry must reach VoltBox1's
                       ' fields unchanged.
                       f.FunktionOpt(2).Checked = True
                       f.AusgabeberichOpt(3).Checked = True
                       f.AusgangOpt(0).Checked = True
                       f.DCVinput.Text = "2.5"
                   End Sub)
            Assert.Empty(Ui.Click(f.ConfigureVoltbox))
            ' The 2.0 makes this a Double array, so the integer settings are compared as doubles.
            Assert.Equal({2.0, 3, 0, 2.5}, {VoltBox1.Funktion, VoltBox1.Ausgabegereich, VoltBox1.Ausgang, VoltBox1.Voltage})

            ' Run Test opens two file dialogs in turn, first for the voltage list and then for the
            ' output base name, so two paths are queued in that order.
            Ui.Files.Enqueue(volts)
            Ui.Files.Enqueue(Path.Combine(dir, "out.tab"))
            ' A 1 ms settling time keeps the three steps short.
            Ui.Run(Sub() f.SettlingTimeText.Text = "0.001")
            Assert.Empty(Ui.Click(f.RunTest))
            ' Each voltage line gives one file. The base name gets a six-digit step index, p or n
            ' for the sign, and the magnitude to six decimals with an underscore for the point.
            ' For example, -0.25 on step 1 becomes out_000001_n0_250000.tab.
            Assert.Equal({"out_000000_p1_500000.tab", "out_000001_n0_250000.tab", "out_000002_p0_500000.tab"},
                         Directory.GetFiles(dir, "*.tab").Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n))
            ' The voltage in the status text comes from Str, which drops the leading zero and puts
            ' a space before a positive value, hence the two spaces before ".5".
            Assert.Contains("step(3 of 3) applied  .5 and waited 0.001 seconds.", Items(f.StatusList).Last())
            ' Cancel in either file dialog stops the test without a message.
            Assert.Empty(Ui.Click(f.RunTest))
            ' With the queue empty, the first dialog behaves as cancelled and the status shows the
            ' cancel text.
            Assert.Equal("Load Data Cancelled.", Ui.Status)
            Ui.Files.Enqueue(volts)
            ' The status is blanked first. This proves that cancelling the second dialog, after
            ' the voltage file was accepted, writes the same text again.
            Ui.Run(Sub() Ui.Main.MainStatusBar.Items(1).Text = "")
            Assert.Empty(Ui.Click(f.RunTest))
            Assert.Equal("Load Data Cancelled.", Ui.Status)
        Finally
            Ui.Run(Sub() f.Close())
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub UsbIoListsDescriptorsSendsAndReadsPacketsAndSavesTheList()
        Dim dir = NewTempDir()
        Dim saved = Path.Combine(dir, "list.csv")
        Dim f = Open("USBIOControlMenuItem_Click", Function() Forms.USBIO)
        Try
            ' Each descriptor request fills the output list with "name  value" lines, and the test
            ' checks one field from each.
            Ui.Fire(f, "GetUSBDeviceDescriptors_Click")
            Assert.Contains("idVendor  4617", Items(f.USBOutputList))
            Ui.Fire(f, "GetUSBInterfaceDescriptors_Click")
            Assert.Contains("bNumEndpoints  3", Items(f.USBOutputList))
            Ui.Fire(f, "GetUSBEndPointDescriptors_Click")
            Assert.Contains("bEndpointAddress  134", Items(f.USBOutputList))

            ' Empty the IN queue, then ask for the register dump: address, value pairs from 0.
            Ui.Run(Sub() f.EP2DataOutText.Text = "1E00 D001")
            Ui.Fire(f, "send_recv_Click")
            Assert.StartsWith("0,0,1,", Ui.Run(Function() f.EP6DataInText.Text))

            ' One 16-bit channel, 4 DVALIDs, started: 4 readings of 4 values each.
            Ui.Run(Sub() f.EP2DataOutText.Text = "0900 0D04 0E00 0F00 1001")
            ' Sending only writes the packet and leaves the status at idle.
            Ui.Fire(f, "SendOutToEndPoint2_Click")
            Assert.Equal("Packet sent; idle", Ui.Run(Function() f.StatusLabel.Text))
            Ui.Fire(f, "SlowCapture_Click")
            Assert.Equal("Packet Count = 1  Total Readings = 8", Ui.Run(Function() f.EP6DataInText.Text))
            ' The trial capture puts a count line and a blank line before its data, so 4 readings
            ' make six list lines.
            Ui.Fire(f, "CaptureDataTrial_Click")
            Dim list = Items(f.DataOutList)
            Assert.Equal({"Actual Reading Count:  4", ""}, list.Take(2))
            Assert.Equal(6, list.Length)

            ' Save As writes each list item as a line of the chosen file, which the next assertion
            ' compares item for item.
            Ui.Files.Enqueue(saved)
            Assert.Empty(Ui.Fire(f, "SaveDataAs_Click"))
            Assert.Equal(list, File.ReadAllLines(saved))

            Ui.Run(Sub() f.NumDoubles.Text = "16")
            Ui.Fire(f, "RequestDataButton_Click")
            ' Requesting 16 doubles must end with Done, and passing the array must leave the
            ' driver idle.
            Assert.Equal("Done", Ui.Run(Function() f.DriverStatus.Text))
            Ui.Fire(f, "PassArrayButton_Click")
            Assert.Equal("Driver Idle", Ui.Run(Function() f.DriverStatus.Text))
        Finally
            Ui.Run(Sub() f.Close())
            ' Refresh All runs after the raw packets sent here, the same click the other tests
            ' make before relying on the board.
            Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub LoopControlsAppendARowPerConvValueAndEightPerNoiseMode()
        Dim dir = NewTempDir()
        Dim csv = Path.Combine(dir, "loop.csv")
        Dim m = Ui.Main
        ' The loop and the sweeps change these fields, so they are saved here and written back in
        ' the same order in Finally, along with the working directory.
        Dim fields As Control() = {m.ConvLowInt, m.ConvHighInt, m.Bit0Text, m.Bit1Text, m.Bit2Text, m.Bit9Text, m.Bit10Text, m.Bit11Text, m.nDvalidRead}
        Dim before = Texts(fields)
        Dim workingDir = InitialWorkingDir
        Ui.Click(Ui.Run(Function() m.RefreshAllButton))
        Dim f = Open("LoopControlsToolStripMenuItem_Click", Function() Forms.LoopControls)
        Try
            Ui.Files.Enqueue(csv)
            ' The setup click takes its path from the dialog, shows it, and starts the file with
            ' two lines of board information ahead of any loop header.
            Assert.Empty(Ui.Click(f.SetupSaveFile))
            Assert.Equal(csv, Ui.Run(Function() f.SaveFileText.Text))
            Assert.StartsWith("Board:,DDC264 Daughter Card,", File.ReadAllLines(csv)(0))

            Ui.Run(Sub()
                       f.EndCONVText.Text = "1610"
                       ' Looping CONV only, with the noise test off, gives one row per CONV value
                       ' up to 1610. The fields set up here give two rows, 1600 and 1610.
                       f.LoopCONV.Checked = True
                       f.TM1Noise.Checked = False
                   End Sub)
            Assert.Empty(Ui.Click(f.StartLoopTest))
            ' Skipping the two board lines puts the loop header at rows(0). The column helper
            ' finds a column by its header title, so the checks don't depend on column order.
            Dim rows = File.ReadAllLines(csv).Skip(2).Select(Function(r) r.Split(","c)).ToArray()
            Dim column = Function(title As String) rows.Skip(1).Select(Function(r) r(Array.IndexOf(rows(0), title)))
            ' Values are written with Str, which puts a space before a positive number, hence "
            ' 1600".
            Assert.Equal({" 1600", " 1610"}, column("CONV Low Int"))
            ' Every row repeats the main window's current CLK High and DCLK Cfg text, so each
            ' expected array is that text twice.
            Assert.Equal(Texts({m.ClkCountHigh, m.ClkCountHigh}), column("CLK High"))
            Assert.Equal(Texts({m.DCLKConfigCombo, m.DCLKConfigCombo}), column("DCLK Cfg"))

            Assert.Empty(Ui.Click(f.DoRangeNoiseSweep))
            ' The file so far has 5 lines (two board lines, a header and two rows); the noise
            ' sweep's header and eight rows make 14.
            Assert.Equal(5 + 1 + 8, File.ReadAllLines(csv).Length)
            ' The sweep leaves its last bit setting in the three low bit fields, shown here as
            ' Bit2, Bit1, Bit0.
            Assert.Equal("1,1,0", Ui.Run(Function() m.Bit2Text.Text & "," & m.Bit1Text.Text & "," & m.Bit0Text.Text))

            ' A descending sweep adds a header and a row for each value down to its end; 64 reads keep
            ' it short.
            SetTexts({f.StartCONVText, f.StepCONVText, f.EndCONVText, m.nDvalidRead}, {"1620", "-10", "1600", "64"})
            Assert.Empty(Ui.Click(f.StartLoopTest))
            ' The descending run adds no board lines, so its rows follow the 14 earlier lines and
            ' its own header, hence Skip(15). The column index comes from the first header.
            Dim low = Array.IndexOf(rows(0), "CONV Low Int")
            Assert.Equal({" 1620", " 1610", " 1600"}, File.ReadAllLines(csv).Skip(5 + 1 + 8 + 1).Select(Function(r) r.Split(","c)(low)))
        Finally
            Ui.Run(Sub() f.Close())
            SetTexts(fields, before)
            InitialWorkingDir = workingDir
            Ui.Click(Ui.Run(Function() m.RefreshAllButton))
            Directory.Delete(dir, True)
        End Try
    End Sub
    <Fact>
    Public Sub FreqSweepSetsTheGeneratorAndTakesAndSavesAStep()
        Dim dir = NewTempDir()
        Dim csv = Path.Combine(dir, "sweep.csv")
        Dim unit = Ui.Run(Function() Ui.Main.UnitNumberText.Text)
        Dim workingDir = InitialWorkingDir
        Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
        ' The instrument form opens first so its generator can be initialised. The sweep then
        ' drives that generator and shows the frequency in the form's text box.
        Dim gen = Open("InstrumentsToolStripMenuItem_Click", Function() Forms.Instruments)
        Dim f = Open("FreqSweepToolStripMenuItem_Click", Function() Forms.FreqSweep)
        Try
            Ui.Click(gen.HP33120AInitialize)
            Ui.Run(Sub() f.FreqEnd.Text = "200")
            Ui.Files.Enqueue(csv)
            ' The linear run to 200 writes a header and a single row at 100, and leaves 100 set on
            ' the generator.
            Assert.Empty(Ui.Click(f.RunFreqSweepTest))
            Assert.Equal("100", Ui.Run(Function() gen.FreqText.Text))
            Assert.Equal(100, GPIBf.HP33120A01Obj.Frequency)
            Dim rows = File.ReadAllLines(csv)
            Assert.Equal(2, rows.Length)
            Assert.StartsWith("Unit #,", rows(0))
            Assert.StartsWith("100,", rows(1))

            ' A log sweep from a decade value steps by that decade.
            Ui.Run(Sub()
                       f.LogTest.Checked = True
                       f.FreqEnd.Text = "300"
                   End Sub)
            ' No path is queued this time. The second run appends to the same file without a new
            ' header, so Skip(2) leaves only its rows. A log sweep stepping by the decade 100
            ' gives 100, 200, 300.
            Ui.Click(f.RunFreqSweepTest)
            Assert.Equal({"100", "200", "300"}, File.ReadAllLines(csv).Skip(2).Select(Function(r) r.Split(","c)(0)))
        Finally
            Ui.Click(gen.HP33120ALocal)
            Ui.Run(Sub()
                       Ui.Main.UnitNumberText.Text = unit
                       f.Close()
                       gen.Close()
                   End Sub)
            ' The save path and working directory the sweep left behind are cleared or restored
            ' for the tests that follow.
            TakeSaveDataPath = ""
            InitialWorkingDir = workingDir
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub MeasureParametersSavesASummaryPerStepOfACaptureWithThatStepsSettings()
        Dim dir = NewTempDir()
        Dim m = Ui.Main
        Dim fields As Control() = {m.CalvirelVoltageText, m.ConvLowInt, m.ConvHighInt, m.ClkCountHigh, m.ClkCountLow, m.DclkHigh, m.DclkLow, m.nDvalidIgnore, m.nDvalidRead, m.DclkWait, m.ClkCfgHigh, m.ClkCfgLow, m.Bit11Text, m.Bit10Text, m.Bit9Text, m.Bit2Text, m.Bit1Text, m.Bit0Text}
        Dim before = Texts(fields)
        Dim workingDir = InitialWorkingDir
        ' The steps run in this order, and each asks the dialog for its own csv, so the queue
        ' holds the seven paths in the same order.
        Dim steps = {"gain_10V", "offset_0V", "offset_TM1", "offset_TM6", "ShortTint_TM6", "LongTint_TM6", "LongTint_TM0"}
        Dim f = Open("MParam_Click", Function() Forms.MPForm)
        Try
            For Each s In steps
                Ui.Files.Enqueue(Path.Combine(dir, s & ".csv"))
            Next
            Ui.Run(Sub() f.FilePathText.Text = dir)
            ' The main window's Calvirel initialisation runs before the measurement.
            Ui.Fire(Ui.Main, "InitializeCalvirel_Click")
            Assert.Empty(Ui.Fire(f, "RunTests2_Click"))
            Dim files = steps.Select(Function(s) File.ReadAllLines(Path.Combine(dir, s & ".csv"))).ToArray()
            ' Each saved file records its step's own CONV Low Int. The first four steps use 1667,
            ' then 8000, 16000 and 16000.
            Dim conv = files.Select(Function(l) l.First(Function(x) x.StartsWith("CONV Low Int,")).Split(","c)).ToArray()
            Assert.Equal({"1667", "1667", "1667", "1667", "8000", "16000", "16000"}, conv.Select(Function(c) c(1)))
            ' The data block starts at the "Channel,Average," header. Step offset_TM6 must have
            ' data, and it must differ from ShortTint_TM6's.
            Dim data = files.Select(Function(l) l.SkipWhile(Function(x) Not x.StartsWith("Channel,Average,")).ToArray()).ToArray()
            Assert.NotEmpty(data(3))
            Assert.NotEqual(data(3), data(4))
            ' After the run, the fields hold 1667 and 8192, the folder ends with a backslash, and
            ' the Calvirel voltage reads 0.0.
            Assert.Equal({"1667", "8192", dir & "\", "0.0"}, Texts({m.ConvLowInt, m.nDvalidRead, f.FilePathText, Ui.Run(Function() Forms.Instruments.Calvirel01Vtext)}))
        Finally
            SetTexts(fields, before)
            InitialWorkingDir = workingDir
            Ui.Run(Sub()
                       f.Close()
                       Forms.Instruments.Close()
                   End Sub)
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub NonContinuousModeStepsTheTimingFieldsAndLogsACaptureTakenWithThem()
        Dim m = Ui.Main
        Dim fields As Control() = {m.ConvLowInt, m.ConvHighInt, m.CONVLowWait, m.CONVHighWait}
        Dim before = Texts(fields)
        Dim f = Open("NonContModeMenuItem_Click", Function() Forms.NCMode)
        Try
            ' Starting from equal CONV values of 2953 and zero waits, Commands 1 to 3 must leave
            ' 2952 for both and waits of 51.
            SetTexts(fields, {"2953", "2953", "0", "0"})
            Ui.Click(f.Command1)
            Ui.Click(f.Command2)
            Ui.Click(f.Command3)
            Assert.Equal({"2952", "2952", "51", "51"}, Texts(fields))
            Ui.Click(f.Command4)
            Assert.Equal("Done Taking Data.", Ui.Status)
            ' Command 4 logs a single line: the CONV and wait values followed by the main window's
            ' first summary row.
            Assert.Equal("CONV,2952,Wait,51," & Items(m.SummaryList)(0), Items(f.NClist).Single())
            Ui.Click(f.Command5)
            ' Command 5 empties the log.
            Assert.Empty(Items(f.NClist))
        Finally
            SetTexts(fields, before)
            Ui.Run(Sub() f.Close())
        End Try
    End Sub

    <Fact>
    Public Sub FpgaDiagnosticsMemoryTestRunsToPassed()
        Dim f = Open("FPGADiagnostics_Click", Function() Forms.DiagnosticForm)
        Try
            Ui.Click(f.RunMemoryTest)
            Assert.Equal("Memory Test Passed", Items(f.ErrorList).First())
            ' A full memory test leaves the progress bar at 2400.
            Assert.Equal(2400, Ui.Run(Function() f.MemPB.Value))
        Finally
            Ui.Run(Sub() f.Close())
        End Try
    End Sub

    <Fact>
    Public Sub DdcHardwareInfoListsTheConnectorOnce()
        Dim f = Open("DDCHardwareInfoToolStripMenuItem_Click", Function() Forms.DDCHardwareInfoForm)
        Try
            Ui.Click(f.DisplayDDC232HeaderInfo)
            ' A second click still leaves 30 lines, from DCIO3 to DCIO49, so the list is replaced
            ' rather than appended to.
            Ui.Click(f.DisplayDDC232HeaderInfo)
            Dim list = Items(f.ListBox1)
            Assert.Equal(30, list.Length)
            Assert.Equal({"DCIO3,  // 114-TESTMODE3", "DCIO49, // 114-232-CLK"}, {list.First(), list.Last()})
        Finally
            Ui.Run(Sub() f.Close())
        End Try
    End Sub

    <Fact>
    Public Sub NewDigitalTimingPlotsTheSignalsWithTheSlewBitsEdgesAndFitsThemAll()
        Dim f = Open("NewDigitalTimingToolStripMenuItem_Click", Function() Forms.FPGA_Output)
        Dim pane = Ui.Run(Function() f.ZGfos.GraphPane)
        ' The DVALIDn falling edge is the X distance between its second and third points. It is
        ' read again on the UI thread at each call.
        Dim dvalidFall = Function() Ui.Run(Function() pane.CurveList("DVALIDn").Points(2).X - pane.CurveList("DVALIDn").Points(1).X)
        Try
            Ui.Click(f.PlotFPGASignals)
            Assert.Equal({"CONV", "DVALIDn", "CLK", "DCLK"}, Ui.Run(Function() pane.CurveList.Select(Function(c) c.Label.Text).ToArray()))
            ' The edge is 8.4 ns with the slew bit on and 3.4 ns with it off, compared to 12
            ' decimals.
            Assert.Equal(0.0000000084, dvalidFall(), 12)
            Ui.Run(Sub() f.SlewBitCheck.Checked = False)
            Ui.Click(f.PlotFPGASignals)
            Assert.Equal(0.0000000034, dvalidFall(), 12)

            ' Shrinking the axis to 1 ns hides most of the curves, so Zoom Fit All must widen it
            ' at least to the last CONV point.
            Ui.Run(Sub() pane.XAxis.Scale.Max = 0.000000001)
            Ui.Click(f.ZoomFitAll)
            Ui.Run(Sub()
                       Dim conv = pane.CurveList("CONV")
                       Assert.True(pane.XAxis.Scale.Max >= conv.Points(conv.Points.Count - 1).X)
                   End Sub)
        Finally
            Ui.Run(Sub() f.Close())
        End Try
    End Sub

    <Fact>
    Public Sub SpotfireNewFileWritesItsTitleAndTypeRows()
        Dim dir = NewTempDir()
        Dim sf = Path.Combine(dir, "spot.csv")
        Dim workingDir = InitialWorkingDir
        Dim f = Open("SpotfireFeaturesToolStripMenuItem_Click", Function() Forms.SpotfireFeatures)
        Try
            Ui.Files.Enqueue(sf)
            Ui.Click(f.NewSpotfireOutputFile)
            Assert.Equal(sf, Ui.Run(Function() f.SpotfireText.Text))
            Assert.True(Spotfire.SpotfireFileActive)
            Dim rows = File.ReadAllLines(sf)
            Assert.Equal(2, rows.Length)
            Assert.StartsWith("Test Name,Unit Name,Channel Name,Channel Number,", rows(0))
            Assert.StartsWith("String,String,String,Integer,", rows(1))
            ' Each title column must have a matching type column.
            Assert.Equal(rows(0).Split(","c).Length, rows(1).Split(","c).Length)
        Finally
            Spotfire.SpotfireFileActive = False
            InitialWorkingDir = workingDir
            Ui.Run(Sub() f.Close())
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub SpotfireAddAndRemoveKeepTheTitleTypeAndValueListsInStep()
        Dim f = Open("SpotfireFeaturesToolStripMenuItem_Click", Function() Forms.SpotfireFeatures)
        Try
            Ui.Run(Sub()
                       f.TabControl1.SelectedTab = f.TabPage2
                       f.TitleText.Text = "Lot"
                       ' The first row is added with combo index 1, which must list as Integer.
                       ' The second row, added without touching the combo again, must list as
                       ' String.
                       f.DataTypeCombo.SelectedIndex = 1
                       f.DataValueText.Text = "7"
                   End Sub)
            Ui.Click(f.AddRow)
            Ui.Run(Sub()
                       f.TitleText.Text = "Site"
                       f.DataValueText.Text = "3"
                   End Sub)
            Ui.Click(f.AddRow)
            Assert.Equal({"Lot", "Site", "Integer", "String", "7", "3"}, Items(f.TitleBox).Concat(Items(f.DataTypeBox)).Concat(Items(f.DataValueBox)))
            Ui.Run(Sub() f.TitleBox.SelectedIndex = 0)
            ' Removing the selected title must remove the entry at the same index from the type
            ' and value lists as well.
            Ui.Click(f.RemoveRow)
            Assert.Equal({"Site", "String", "3"}, Items(f.TitleBox).Concat(Items(f.DataTypeBox)).Concat(Items(f.DataValueBox)))
        Finally
            Ui.Run(Sub() f.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ClkConvSkewSweepWritesAnAverageAndANoiseRowPerSkew()
        Dim dir = NewTempDir()
        Dim nSkew = Ui.Run(Function() Ui.Main.NSkewText.Text)
        Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
        Dim f = Open("OffsetVsCLKCONVSkewToolStripMenuItem_Click", Function() Forms.CLKCONVSkewForm)
        Try
            ' A step of zero sweeps nothing and leaves Start Sweep usable.
            SetTexts({f.StartBox, f.EndBox, f.StepBox, f.StartnSBox, f.EndnSBox}, {"0", "2", "0", "0", "1"})
            Ui.Files.Enqueue(Path.Combine(dir, "zero.csv"))
            Ui.Click(f.StartSweep)
            ' The zero-step run must leave Start Sweep enabled so the next run can start.
            Assert.True(Ui.Run(Function() f.StartSweep.Enabled))

            Ui.Run(Sub() f.StepBox.Text = "1")
            Ui.Files.Enqueue(Path.Combine(dir, "skew.csv"))
            Assert.Empty(Ui.Click(f.StartSweep))
            ' The sweep writes an average file and a noise file with "_noise" added to the name,
            ' and both are checked the same way.
            For Each name In {"skew.csv", "skew_noise.csv"}
                Dim rows = File.ReadAllLines(Path.Combine(dir, name))
                Assert.Equal(6, rows.Length)
                ' Each file has three header lines and then one row per skew 0, 1, 2. The second
                ' column spreads the 0 to 1 range evenly over them: 0, 0.5, 1. The substring keeps
                ' each row up to and including its second comma.
                Assert.Equal({"0,0,", "1,0.5,", "2,1,"}, rows.Skip(3).Select(Function(r) r.Substring(0, r.IndexOf(","c, r.IndexOf(","c) + 1) + 1)))
                ' Every data row must have as many columns as the title line above the data.
                Assert.All(rows.Skip(3), Sub(r) Assert.Equal(rows(2).Split(","c).Length, r.Split(","c).Length))
            Next
        Finally
            Ui.Run(Sub() f.Close())
            ' The skew is reset and the step count restored so later tests start at zero skew.
            Ui.Fire(Ui.Main, "ResetSkew_Click")
            Ui.Run(Sub() Ui.Main.NSkewText.Text = nSkew)
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
