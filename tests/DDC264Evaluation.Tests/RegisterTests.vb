Imports DDC264_Evaluation

''' <summary>The main window's board jobs: start, Refresh All, resets, register and CFG writes.</summary>
Public Class RegisterTests

    <Fact>
    Public Sub StartSelectsTheCardSendsItsIdAndFillsTheDerivedLabelsAndTimingPlot()
        ' No click is made here, so every value checked must already be on the main window when
        ' the test starts. The figures agree with a 5 MHz clock and two conversions per CONV
        ' period of 1600 + 1600 cycles: 2 × 5 MHz / 3200 = 3.125 kHz.
        Ui.Run(Sub()
                   Dim m = Ui.Main
                   Assert.Equal("DDC264 Daughter Card", m.DaughterCardCombo.Text)
                   Assert.NotEqual(Color.Red, m.DaughterCardSelectLabel.ForeColor)
                   Assert.Equal("5.000 MHz", m.CLKfreq.Text)
                   Assert.Equal("Avg: 3.125 kHz", m.ConvSampleFreq.Text)
                   Assert.Equal("40.000 MHz", m.DCLKfreq.Text)
                   Assert.Equal(4, m.ZGfosM.GraphPane.CurveList.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub RefreshAllWritesEverythingAndEnablesFastData()
        ' Refresh All must show nothing and set the status to "Refreshed". It must also set both
        ' Ok flags, enable FastData, and add the firmware version to the window caption.
        Assert.Empty(Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton)))
        Assert.Equal("Refreshed", Ui.Status)
        Ui.Run(Sub()
                   Assert.True(Ui.Main.FastData.Enabled)
                   Assert.True(GlobalVars.FPGARegsOk)
                   Assert.True(GlobalVars.DDCRegsOk)
                   Assert.Matches("^DDC264 Evaluation v.* Firmware version: \d+$", Ui.Main.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub HardResetReportsDone()
        Ui.Click(Ui.Run(Function() Ui.Main.HardResetDDC))
        ' The hard reset is checked only by the status text it leaves.
        Assert.Equal("Hard Reset of DDC Done", Ui.Status)
    End Sub

    <Fact>
    Public Sub WriteReadsEachFieldBackAndResetsAnOutOfRangeEntry()
        Ui.Run(Sub()
                   ' The low box is left empty and the high box is set to 2000. After Write, the
                   ' empty low box must read 1600, while 2000 must be kept and appear in the high
                   ' box's tooltip.
                   Ui.Main.ConvLowInt.Text = ""
                   Ui.Main.ConvHighInt.Text = "2000"
               End Sub)
        Try
            Assert.Empty(Ui.Click(Ui.Run(Function() Ui.Main.WriteRegs)))
            Assert.Equal("Wrote FPGA Register Data", Ui.Status)
            Ui.Run(Sub()
                       Dim m = Ui.Main
                       Assert.Equal("1600", m.ConvLowInt.Text)
                       Assert.Contains("2000", m.ToolTip1.GetToolTip(m.ConvHighInt))
                       Assert.Contains("1024", m.ToolTip1.GetToolTip(m.nDvalidRead))
                       Assert.NotEqual(ColorTranslator.FromOle(192), m.ConvHighInt.ForeColor)
                   End Sub)
        Finally
            ' Only the high box needs restoring, because the write has already put 1600 into the
            ' low box.
            Ui.Run(Sub() Ui.Main.ConvHighInt.Text = "1600")
        End Try
    End Sub

    <Fact>
    Public Sub WriteCfgReadsTheToggledWordBackFromBothDies()
        ' Bit 4 is toggled before the fast CFG write and toggled back in Finally, so later tests
        ' find the register as it was.
        Ui.Fire(Ui.Main, "Bit4Text_Toggle")
        Try
            Ui.Click(Ui.Run(Function() Ui.Main.WriteVerfCFGFast))
            Assert.Equal("Wrote Config Register Data", Ui.Status)
            Ui.Run(Sub()
                       Dim m = Ui.Main
                       Assert.Equal("1", m.Bit4Text.Text)
                       Assert.True(GlobalVars.DDCRegsOk)
                       ' The die ID must hold one four-digit ID for each die: T and four digits,
                       ' then ;B and four digits.
                       Assert.Matches("^T\d{4};B\d{4}$", m.DieIDText.Text)
                       For Each bit In {m.Bit15Text, m.Bit8Text, m.Bit4Text, m.Bit0Text}
                           Assert.Equal(Color.Black, bit.ForeColor)
                       Next
                       ' Bit 4's tooltip must show 1 for the input and for both dies, while
                       ' untouched bit 3 must show 0 for all three.
                       Assert.Equal("In:1" & vbLf & "T:1" & vbLf & "B:1", m.ToolTip1.GetToolTip(m.Bit4Text))
                       Assert.Equal("In:0" & vbLf & "T:0" & vbLf & "B:0", m.ToolTip1.GetToolTip(m.Bit3Text))
                   End Sub)
        Finally
            Ui.Fire(Ui.Main, "Bit4Text_Toggle")
        End Try
    End Sub

    <Fact>
    Public Sub WriteCfgSlowShiftsEachBitThroughBothDiesOfA12BitAnd16BitCardAndReadsItBack()
        ' bit4ReadBack runs the slow write and returns bit 4's tooltip. Its "Input: Top: Bottom:"
        ' form differs from the fast write's "In:/T:/B:" lines.
        Dim bit4ReadBack = Function()
                               Ui.Fire(Ui.Main, "WriteVerfCFG_Click")
                               Assert.Equal("Wrote Config Register Data", Ui.Status)
                               Return Ui.Run(Function() Ui.Main.ToolTip1.GetToolTip(Ui.Main.Bit4Text))
                           End Function
        Ui.Run(Sub()
                   ' The added entry makes index 1 the DDC232-1 card. ConvConfigCombo is set to
                   ' index 1, and that index must still be selected after the slow write.
                   Ui.Main.DaughterCardCombo.Items.Add("DDC232-1 Daughter Card")
                   Ui.Main.DaughterCardCombo.SelectedIndex = 1
                   Ui.Main.ConvConfigCombo.SelectedIndex = 1
               End Sub)
        Try
            Ui.Fire(Ui.Main, "Bit4Text_Toggle")
            Assert.Equal("Input:1 Top:1 Bottom:1", bit4ReadBack())
            Ui.Run(Sub()
                       Dim m = Ui.Main
                       Assert.Equal("Input:0 Top:0 Bottom:0", m.ToolTip1.GetToolTip(m.Bit3Text))
                       Assert.Equal(1, m.ConvConfigCombo.SelectedIndex)
                       For Each bit In {m.Bit11Text, m.Bit8Text, m.Bit4Text, m.Bit3Text, m.Bit0Text}
                           Assert.Equal(ColorTranslator.FromOle(&H80000012), bit.ForeColor)
                       Next
                   End Sub)
            Ui.Fire(Ui.Main, "Bit4Text_Toggle")
            ' Toggling bit 4 back and writing again must read 0 from both dies, so the read-back
            ' follows each write rather than holding the earlier 1.
            Assert.Equal("Input:0 Top:0 Bottom:0", bit4ReadBack())
            ' The DDC264 card's 16-bit (TM) chain: Bit15 to Bit12 come first.
            Ui.Run(Sub() Ui.Main.DaughterCardCombo.SelectedIndex = 0)
            Ui.Fire(Ui.Main, "Bit4Text_Toggle")
            ' On the DDC264 card, the same toggle must read back 1 on both dies through the longer
            ' chain.
            Assert.Equal("Input:1 Top:1 Bottom:1", bit4ReadBack())
            ' This toggle is not written, so the Bit15 tooltip still shows the last write's
            ' read-back.
            Ui.Fire(Ui.Main, "Bit4Text_Toggle")
            Ui.Run(Sub()
                       Dim m = Ui.Main
                       Assert.Equal("Input:0 Top:0 Bottom:0", m.ToolTip1.GetToolTip(m.Bit15Text))
                       For Each bit In {m.Bit15Text, m.Bit12Text, m.Bit11Text, m.Bit0Text}
                           Assert.Equal(ColorTranslator.FromOle(&H80000012), bit.ForeColor)
                       Next
                   End Sub)
        Finally
            Ui.Run(Sub()
                       ' Index 0 is selected again before RemoveAt(1), so the item being removed
                       ' is never the selected one.
                       Ui.Main.DaughterCardCombo.SelectedIndex = 0
                       Ui.Main.DaughterCardCombo.Items.RemoveAt(1)
                       Ui.Main.ConvConfigCombo.SelectedIndex = 0
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub WriteCfgSlowWithNoBoardAnsweringEndsInItsErrorExit()
        ' With USBdev set to 1, no board answers. The slow write must end with its error status
        ' and leave ConvConfigCombo at index 0.
        Ui.Run(Sub() USBmod.USBdev = 1)
        Try
            Ui.Fire(Ui.Main, "WriteVerfCFG_Click")
            Assert.Equal("Error Writing Config Register", Ui.Status)
            Assert.Equal(0, Ui.Run(Function() Ui.Main.ConvConfigCombo.SelectedIndex))
        Finally
            Ui.Run(Sub()
                       USBmod.USBdev = 0
                       Ui.Main.ConvConfigCombo.SelectedIndex = 0
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub ResetBitSetStopsWriteCfgAndRefreshAllThenLeavesFastDataDisabled()
        ' Setting bit 14 makes the fast write fail its read-back. Refresh All then clears
        ' DDCRegsOk and leaves FastData disabled. Finally toggles the bit back and refreshes, so
        ' later tests find both set again.
        Ui.Fire(Ui.Main, "Bit14Text_Toggle")
        Try
            Ui.Click(Ui.Run(Function() Ui.Main.WriteVerfCFGFast))
            Assert.Equal("Error Writing/Reading Config Register", Ui.Status)
            Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
            Ui.Run(Sub()
                       Assert.False(GlobalVars.DDCRegsOk)
                       Assert.False(Ui.Main.FastData.Enabled)
                   End Sub)
        Finally
            Ui.Fire(Ui.Main, "Bit14Text_Toggle")
            Ui.Click(Ui.Run(Function() Ui.Main.RefreshAllButton))
        End Try
    End Sub

    <Fact>
    Public Sub LeavingATimingFieldRecomputesTheLabelsAndFlagsShortIntegrations()
        Ui.Run(Sub() Ui.Main.ConvLowInt.Text = "1000")
        Try
            Ui.Fire(Ui.Main, "ConvLowInt_Validated")
            Ui.Run(Sub()
                       ' The labels agree with a 5 MHz clock: 1000 cycles give 200 uS, and 2 × 5
                       ' MHz / (1000 + 1600) = 3.846 kHz. The low box is set to "1000" in every
                       ' case here, and non_cont_label must be visible.
                       Assert.Equal("200.000 uS", Ui.Main.ConvLowIntTime.Text)
                       Assert.Equal("Avg: 3.846 kHz", Ui.Main.ConvSampleFreq.Text)
                       Assert.True(Ui.Main.non_cont_label.Visible)
                   End Sub)
        Finally
            Ui.Run(Sub() Ui.Main.ConvLowInt.Text = "1600")
            Ui.Fire(Ui.Main, "ConvLowInt_Validated")
        End Try
        ' This check sits after Finally, so it verifies that restoring 1600 hides the label again.
        Assert.False(Ui.Run(Function() Ui.Main.non_cont_label.Visible))
    End Sub

    <Fact>
    Public Sub UpdatePlotRedrawsTheTimingFromTheFields()
        ' convEnd returns the X of the last point of the CONV curve, which is where the drawn
        ' timing ends.
        Dim convEnd = Function() Ui.Run(Function() Ui.Main.ZGfosM.GraphPane.CurveList("CONV").Points(Ui.Main.ZGfosM.GraphPane.CurveList("CONV").Points.Count - 1).X)
        Dim before = convEnd()
        Ui.Run(Sub() Ui.Main.ConvHighInt.Text = "3200")
        Try
            Ui.Click(Ui.Run(Function() Ui.Main.PlotFPGASignalsMain))
            ' Raising the high count from 1600 to 3200 lengthens the CONV trace, so its last X
            ' must grow, and the plot must still hold four curves.
            Assert.True(convEnd() > before)
            Assert.Equal(4, Ui.Run(Function() Ui.Main.ZGfosM.GraphPane.CurveList.Count))
        Finally
            Ui.Run(Sub() Ui.Main.ConvHighInt.Text = "1600")
            ' Restoring the field and redrawing makes the plot match the default fields again.
            Ui.Click(Ui.Run(Function() Ui.Main.PlotFPGASignalsMain))
        End Try
    End Sub
End Class
