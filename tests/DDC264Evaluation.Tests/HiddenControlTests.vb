Imports System.IO
Imports System.Reflection
Imports DDC264_Evaluation

''' <summary>
''' The main window's jobs whose controls the shipped mode hides: Take Data, AVG Data, Loop Data,
''' Take/Save, the board commands of the advanced box and Save Setup As.
''' </summary>
Public Class HiddenControlTests

    ''' <summary>Raises a hidden control's Click event, through the handler joined to it.</summary>
    Private Shared Function Press(ByVal Control As Control) As List(Of String)
        ' Only messages added after this count are returned, so earlier messages in the shared
        ' list don't count against this press.
        Dim before = Ui.Messages.Count
        ' OnClick is protected, so it is reached by reflection. Button.PerformClick does nothing
        ' for a control that can't be selected, and a hidden one can't.
        Ui.Run(Sub() Control.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Control, New Object() {EventArgs.Empty}))
        Return Ui.Messages.Skip(before).ToList()
    End Function

    ''' <summary>The board's registers, dumped and read back as WriteRegs reads them.</summary>
    Private Shared Function Registers() As Integer()
        Return Ui.Run(Function()
                          Dim regs(255) As Integer
                          USBmod.SendCommandToUSB("0000 0000 0000 1E00 0000 D000")
                          USBmod.SendCommandToUSB("0000 0000 0000 D001")
                          ' The reply is a comma list of address, value pairs with a trailing
                          ' comma. Trimming that comma keeps Split from adding an empty last
                          ' element.
                          Dim values = USBmod.ReadOnePacketInFromEndPoint6().TrimEnd(","c).Split(","c)
                          USBmod.SendCommandToUSB("0000 0000 0000 D000")
                          ' Stepping by 2 to Length-2 reads whole pairs only. Each address must
                          ' fall in 0 to 255 to fit regs.
                          For i = 0 To values.Length - 2 Step 2
                              regs(CInt(values(i))) = CInt(values(i + 1))
                          Next
                          Return regs
                      End Function)
    End Function

    Private Shared Function Averages() As Double()
        Return Ui.Run(Function() Enumerable.Range(0, CInt(DataManagement.NumDataSets)).Select(Function(k) DataManagement.ddcData(k).Yavg).ToArray())
    End Function

    ''' <summary>Set k's average as the summary lists show it in ppm of full scale, less its offset.</summary>
    Private Shared Function Ppm(ByVal k As Integer) As Double
        ' Example: with Yavg 5000 and Ycal 4096, the result is 904 / 1044479 × 10^6, rounded to
        ' 865.50.
        Return Ui.Run(Function() Math.Round((DataManagement.ddcData(k).Yavg - DataManagement.ddcData(k).Ycal) / (&H100000 - DataManagement.ddcData(k).Ycal - 1) * 1000000.0, 2))
    End Function

    ''' <summary>The average column of a summary list's row for one data set, e.g. "256A".</summary>
    Private Shared Function SummaryAverage(ByVal List As ListBox, ByVal Name As String) As Double
        ' Single requires exactly one row whose trimmed text starts with the name and a comma. Val
        ' reads the second field, so trailing text after the number is ignored.
        Return Ui.Run(Function() Val(List.Items.Cast(Of Object).Select(Function(o) o.ToString()).Single(Function(s) s.Trim().StartsWith(Name & ",")).Split(","c)(1)))
    End Function

    <Fact>
    Public Sub TakeDataDecodesTheCapturedWordsPerChannelAndSimulateDataFakesThem()
        Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
        Ui.Click(Ui.Run(Function() Ui.Main.FastData))
        ' Fast Data averages are the baseline; Take Data must land within 64 codes of each.
        Dim fast = Averages()
        Assert.Empty(Ui.Fire(Ui.Main, "TakeAndPlotDataButton_Click"))
        Assert.Equal("Done Taking Data.", Ui.Status)
        Dim taken = Averages()
        Assert.Equal(512, taken.Length)
        For k = 0 To taken.Length - 1
            Assert.InRange(taken(k), fast(k) - 64, fast(k) + 64)
        Next
        Ui.Run(Sub()
                   Assert.Equal(512, Ui.Main.zg1.GraphPane.CurveList(0).Points.Count)
                   ' The summary list must hold one A row for each of the 256 A sets.
                   Assert.Equal(256, Ui.Main.SummaryList.Items.Cast(Of Object).Count(Function(o) o.ToString() Like "*A,*"))
               End Sub)
        ' Set 0 appears in the summary as 256A.
        Assert.Equal(Ppm(0), SummaryAverage(Ui.Run(Function() Ui.Main.SummaryList), "256A"))

        Dim reads = Ui.Run(Function() Ui.Main.nDvalidRead.Text)
        Ui.Run(Sub() Ui.Main.SimData.Checked = True)
        Try
            Assert.Empty(Ui.Fire(Ui.Main, "TakeAndPlotDataButton_Click"))
            Dim faked = Averages()
            ' With simulated data, the A sets average within 13.25 of 4096 and the B sets within
            ' 13.25 of 4116.
            Assert.All(faked.Take(256), Sub(y) Assert.InRange(y, 4096 - 13.25, 4096 + 13.25))
            Assert.All(faked.Skip(256), Sub(y) Assert.InRange(y, 4116 - 13.25, 4116 + 13.25))
            Assert.Equal(Ppm(256), SummaryAverage(Ui.Run(Function() Ui.Main.SummaryList2), "256B"))
            Assert.Equal(512, Ui.Run(Function() Ui.Main.zg1.GraphPane.CurveList(0).Points.Count))
            ' An odd read count: each set holds the 32 whole samples it was given.
            Ui.Run(Sub()
                       Ui.Main.SimData.Checked = False
                       Ui.Main.nDvalidRead.Text = "65"
                   End Sub)
            ' WriteRegs sends the new read count to the board before the capture.
            Ui.Click(Ui.Run(Function() Ui.Main.WriteRegs))
            Assert.Empty(Ui.Fire(Ui.Main, "TakeAndPlotDataButton_Click"))
            Assert.Equal(32.0, Ui.Run(Function() DataManagement.ddcData(0).Items))
        Finally
            Ui.Run(Sub()
                       Ui.Main.SimData.Checked = False
                       Ui.Main.nDvalidRead.Text = reads
                   End Sub)
            ' The restored read count is written to the board as well.
            Ui.Click(Ui.Run(Function() Ui.Main.WriteRegs))
        End Try
    End Sub

    <Fact>
    Public Sub CancelStopsATakeDataRunWaitingForTheHardwareTriggerAndTheNextRunCompletes()
        ' Trigger option 1 makes the take wait. The timer, created on the UI thread, ticks there
        ' every 100 ms and clicks Cancel once it is enabled, as a user would.
        Ui.Run(Sub() Ui.Main.HardwareTriggerCombo.SelectedIndex = 1)
        Dim user = Ui.Run(Function()
                              Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
                              AddHandler t.Tick, Sub() If Ui.Main.CancelRead.Enabled Then Ui.Main.CancelRead.PerformClick()
                              t.Start()
                              Return t
                          End Function)
        Try
            Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
            ' A cancelled take reports exactly one message, sets the error status and stops the
            ' timeout timer.
            Assert.Equal({"DataManagement.Takedata(): Cancelled read"}, Ui.Fire(Ui.Main, "TakeAndPlotDataButton_Click"))
            Assert.Equal("Error Taking Data.", Ui.Status)
            Assert.False(Ui.Run(Function() Ui.Main.TimeOutTimer.Enabled))
            Ui.Run(Sub()
                       ' The clicker is disposed and the trigger reset before the next take, which
                       ' must then complete normally.
                       user.Dispose()
                       Ui.Main.HardwareTriggerCombo.SelectedIndex = 0
                   End Sub)
            Ui.Click(Ui.Run(Function() Ui.Main.WriteRegs))
            Assert.Empty(Ui.Fire(Ui.Main, "TakeAndPlotDataButton_Click"))
            Assert.Equal("Done Taking Data.", Ui.Status)
        Finally
            Ui.Run(Sub()
                       user.Dispose()
                       Ui.Main.HardwareTriggerCombo.SelectedIndex = 0
                   End Sub)
            Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
        End Try
    End Sub

    <Fact>
    Public Sub AvgDataAveragesEachChannelFromTheBoardsSums()
        Ui.Run(Sub() Ui.Main.ChannelCount.SelectedIndex = 6)
        Try
            Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
            Ui.Click(Ui.Run(Function() Ui.Main.FastData))
            Dim fast = Averages()
            Assert.Empty(Ui.Fire(Ui.Main, "AverageOnlyTakeDataButton_Click"))
            Assert.Equal("Done Taking Data.", Ui.Status)
            Dim averaged = Averages()
            ' Channel count index 6 gives 128 data sets, each within 64 codes of its Fast Data
            ' average.
            Assert.Equal(128, averaged.Length)
            For k = 0 To averaged.Length - 1
                Assert.InRange(averaged(k), fast(k) - 64, fast(k) + 64)
            Next
            ' Set 64, the first B set of 128, appears in the second summary list as "64B".
            Assert.Equal(Ppm(64), SummaryAverage(Ui.Run(Function() Ui.Main.SummaryList2), "64B"))
        Finally
            Ui.Run(Sub() Ui.Main.ChannelCount.SelectedIndex = 8)
            Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
        End Try
    End Sub

    <Fact>
    Public Sub LoopDataRepeatsFastDataUntilUnchecked()
        Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
        Dim runs As New List(Of String)
        Dim firstAverages As New List(Of Double)
        ' Counts only the finished-run status texts and records set 0's average for each. The
        ' third one unticks the loop box, which ends the loop.
        Dim count As EventHandler = Sub(s, e)
                                        Dim text = Ui.Main._MainStatusBar_Panel2.Text
                                        If text <> "Done taking data" AndAlso text <> "Error taking data" Then Return
                                        runs.Add(text)
                                        firstAverages.Add(DataManagement.ddcData(0).Yavg)
                                        If runs.Count = 3 Then Ui.Main.LoopDataCheck.Checked = False
                                    End Sub
        Ui.Run(Sub() AddHandler Ui.Main._MainStatusBar_Panel2.TextChanged, count)
        Try
            ' Ticking the box runs the whole loop before this call returns, so the three runs are
            ' recorded by the time Finally runs.
            Ui.Run(Sub() Ui.Main.LoopDataCheck.Checked = True)
        Finally
            Ui.Run(Sub()
                       RemoveHandler Ui.Main._MainStatusBar_Panel2.TextChanged, count
                       Ui.Main.LoopDataCheck.Checked = False
                   End Sub)
        End Try
        Assert.Equal({"Done taking data", "Done taking data", "Done taking data"}, runs)
        ' Three different averages show that each pass took new data.
        Assert.Equal(3, firstAverages.Distinct().Count())
    End Sub

    <Fact>
    Public Sub TakeSaveWritesAHeaderThenOneRowPerPressWithEachValueUnderItsTitle()
        Dim file = Path.Combine(Path.GetTempPath(), "takesave" & Guid.NewGuid().ToString("N") & ".csv")
        Dim workingDir = GlobalVars.InitialWorkingDir
        Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
        Ui.Run(Sub() Ui.Main.ConvHighInt.Text = "3200")
        ' Firing Validated recomputes the time fields from the new CONV High value, so the low and
        ' high times differ when checked below.
        Ui.Fire(Ui.Main, "ConvHighInt_Validated")
        Try
            Ui.Files.Enqueue(file)
            ' The first press takes the queued file and writes the header. Each press adds one
            ' row, so two presses give three lines.
            Assert.Empty(Press(Ui.Run(Function() Ui.Main.TakeSave)))
            Assert.Empty(Press(Ui.Run(Function() Ui.Main.TakeSave)))
            Dim lines = IO.File.ReadAllLines(file)
            Assert.Equal(3, lines.Length)
            Dim header = lines(0).Split(","c)
            Dim row = lines(2).Split(","c)
            Assert.Equal(header.Length, lines(1).Split(","c).Length)
            Assert.Equal(header.Length, row.Length)
            Ui.Run(Sub()
                       Dim m = Ui.Main
                       ' Values are compared with the fields' current text, and averages with Str
                       ' formatting, each looked up under its header title.
                       For Each column In {Tuple.Create("CONV Low Int", m.ConvLowInt.Text), Tuple.Create("CONV Low Time", m.ConvLowIntTime.Text),
                                           Tuple.Create("CONV High Int", m.ConvHighInt.Text), Tuple.Create("CONV High Time", m.ConvHighIntTime.Text),
                                           Tuple.Create("/DVALID ignore", m.nDvalidIgnore.Text), Tuple.Create("/DVALID read", m.nDvalidRead.Text),
                                           Tuple.Create("256A_AVG", Str(DataManagement.ddcData(0).Yavg)), Tuple.Create("01B_RMS", Str(DataManagement.ddcData(511).Yrms)),
                                           Tuple.Create(m.Bit11Name.Text, m.Bit11Text.Text), Tuple.Create(m.Bit4Name.Text, m.Bit4Text.Text)}
                           Assert.Equal(column.Item2, row(Array.IndexOf(header, column.Item1)))
                       Next
                       Assert.NotEqual(m.ConvLowIntTime.Text, m.ConvHighIntTime.Text)
                   End Sub)
        Finally
            Ui.Run(Sub()
                       Ui.Files.Clear()
                       GlobalVars.TakeSaveDataPath = ""
                       GlobalVars.InitialWorkingDir = workingDir
                       Ui.Main.ConvHighInt.Text = "1600"
                   End Sub)
            Ui.Fire(Ui.Main, "ConvHighInt_Validated")
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub WriteAndGoIntoNonContinuousModeLeavesTheBoardNonContinuousWithTheFieldsRestored()
        Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
        Ui.Run(Sub() Ui.Main.ConvLowInt.Text = "2000")
        Try
            ' The button writes the registers, switches the board to non-continuous mode and
            ' leaves 2000 in the field and its tooltip.
            Press(Ui.Run(Function() Ui.Main.WriteRegsGoNonCont))
            Assert.Equal("Wrote FPGA Register Data", Ui.Status)
            Ui.Run(Sub()
                       Dim m = Ui.Main
                       Assert.Equal("Non-Cont", m.NonContSel.Text)
                       Assert.Equal("Non-Cont", m.ToolTip1.GetToolTip(m.NonContSel))
                       Assert.Equal(0, m.ConvConfigCombo.SelectedIndex)
                       Assert.Equal("2000", m.ConvLowInt.Text)
                       Assert.Contains("2000", m.ToolTip1.GetToolTip(m.ConvLowInt))
                   End Sub)
        Finally
            Ui.Run(Sub()
                       Ui.Main.NonContSel.SelectedIndex = 0
                       Ui.Main.ConvLowInt.Text = "1600"
                   End Sub)
            Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
        End Try
    End Sub

    <Fact>
    Public Sub ResetConvAndTheRelayButtonsSetTheirRegisters()
        Ui.Run(Sub() USBmod.SendCommandToUSB("0000 5600"))
        Press(Ui.Run(Function() Ui.Main.ResetCONV))
        ' After ResetCONV, register 0x56 must read 1.
        Assert.Equal(1, Registers()(&H56))
        Press(Ui.Run(Function() Ui.Main.CloseRelay))
        Assert.Equal("Relay Set", Ui.Status)
        ' Closing the relay sets register 0xEA to 1, and opening it sets it back to 0.
        Assert.Equal(1, Registers()(&HEA))
        Press(Ui.Run(Function() Ui.Main.OpenRelay))
        Assert.Equal("Relay Reset", Ui.Status)
        Assert.Equal(0, Registers()(&HEA))
    End Sub

    <Fact>
    Public Sub SkewButtonsStepTheBoardAndCountTheSteps()
        Dim nSkew = Ui.Run(Function() Ui.Main.NSkewText.Text)
        Ui.Run(Sub() Ui.Main.NSkewText.Text = "7")
        Try
            Press(Ui.Run(Function() Ui.Main.ResetSkew))
            Dim buttons = Ui.Run(Function() New Button() {Ui.Main.SkewUp1, Ui.Main.SkewDownN, Ui.Main.SkewUpN, Ui.Main.SkewDown1, Ui.Main.SkewUpN, Ui.Main.ResetSkew})
            ' With a step of 7: Up1 gives 1, DownN gives -6, UpN gives 1, Down1 gives 0, UpN gives
            ' 7, and Reset gives 0.
            Dim counts = {"1", "-6", "1", "0", "7", "0"}
            For i = 0 To buttons.Length - 1
                Press(buttons(i))
                Assert.Equal(counts(i), Ui.Run(Function() Ui.Main.CurrentSkewText.Text))
                ' Register 0xEE reads 2 after each up press at the even positions, and 0 after the
                ' down and reset presses.
                Assert.Equal(If(i Mod 2 = 0, 2, 0), Registers()(&HEE))
            Next
        Finally
            Ui.Run(Sub() Ui.Main.NSkewText.Text = nSkew)
        End Try
    End Sub

    <Fact>
    Public Sub MultipleMotherboardsEnablesTheScanWhichListsTheBoardsFound()
        Try
            Ui.Run(Sub() Ui.Main.UsingMultipleMotherboards.CheckState = CheckState.Checked)
            Ui.Run(Sub() Assert.True(Ui.Main.ScanForMotherboards.Enabled AndAlso Ui.Main.MotherboardCombo.Enabled))
            Press(Ui.Run(Function() Ui.Main.ScanForMotherboards))
            ' The scan finds one device, lists it as "0", selects it and sets USBdev to 0.
            Assert.Equal(" 1 USB devices detected", Ui.Status)
            Ui.Run(Sub()
                       Assert.Equal({"0"}, Ui.Main.MotherboardCombo.Items.Cast(Of String)())
                       Assert.Equal(0, Ui.Main.MotherboardCombo.SelectedIndex)
                       Assert.Equal(0, USBmod.USBdev)
                   End Sub)
        Finally
            Ui.Run(Sub() Ui.Main.UsingMultipleMotherboards.CheckState = CheckState.Unchecked)
        End Try
        ' Unticking the box must disable both controls again.
        Ui.Run(Sub() Assert.False(Ui.Main.ScanForMotherboards.Enabled OrElse Ui.Main.MotherboardCombo.Enabled))
    End Sub

    <Fact>
    Public Sub BrowseTakesTheChosenFolderAsTheWorkingDirectory()
        Dim workingDir = GlobalVars.InitialWorkingDir
        Dim folder = Path.GetTempPath()
        Try
            ' Only the folder of the path chosen in the dialog is kept; the file name is dropped.
            Ui.Files.Enqueue(Path.Combine(folder, "SelectThis.Dir"))
            Press(Ui.Run(Function() Ui.Main.BrowseToNewWorkingDir))
            ' Path.Combine with an empty second part returns the folder unchanged.
            Assert.Equal(Path.Combine(folder, ""), GlobalVars.InitialWorkingDir)
            Assert.Equal(GlobalVars.InitialWorkingDir, Ui.Run(Function() Ui.Main.WorkingDirText.Text))
        Finally
            Ui.Files.Clear()
            Ui.Run(Sub()
                       GlobalVars.InitialWorkingDir = workingDir
                       Ui.Main.WorkingDirText.Text = workingDir
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub CapacitorBoardLocksTheCapacitanceField()
        Try
            Ui.Run(Sub() Ui.Main.UsingCapBoard.Checked = True)
            Assert.False(Ui.Run(Function() Ui.Main.CsenText.Enabled))
        Finally
            Ui.Run(Sub() Ui.Main.UsingCapBoard.Checked = False)
        End Try
        Assert.True(Ui.Run(Function() Ui.Main.CsenText.Enabled))
    End Sub

    <Fact>
    Public Sub SaveSetupAsWritesEachLowBitFromItsOwnLabel()
        Dim file = Path.Combine(Path.GetTempPath(), "setup" & Guid.NewGuid().ToString("N") & ".csv")
        Dim workingDir = GlobalVars.InitialWorkingDir
        ' Toggling bits 3 and 1 from their starting values must show as 1 in the saved file while
        ' bits 2 and 0 stay 0.
        Ui.Fire(Ui.Main, "Bit3Text_Toggle")
        Ui.Fire(Ui.Main, "Bit1Text_Toggle")
        Try
            Ui.Files.Enqueue(file)
            Assert.Empty(Ui.Fire(Ui.Main, "SaveSetupAsToolStripMenuItem_Click"))
            Assert.Equal("Setup Saved.", Ui.Status)
            Dim lines = IO.File.ReadAllLines(file)
            Assert.Equal({"bit3text,1,", "bit2text,0,", "bit1text,1,", "bit0text,0,"}, lines.Where(Function(l) l Like "bit[0-3]text,*"))
            ' A file that can't be written: one message, and no "Setup Saved."
            Ui.Files.Enqueue("/sys/ddc264-setup.csv")
            Assert.Single(Ui.Fire(Ui.Main, "SaveSetupAsToolStripMenuItem_Click"))
            Assert.Equal("Error Saving Setup", Ui.Status)
        Finally
            ' Toggling the same two bits again puts them back.
            Ui.Fire(Ui.Main, "Bit3Text_Toggle")
            Ui.Fire(Ui.Main, "Bit1Text_Toggle")
            Ui.Files.Clear()
            GlobalVars.InitialWorkingDir = workingDir
            IO.File.Delete(file)
        End Try
    End Sub
End Class
