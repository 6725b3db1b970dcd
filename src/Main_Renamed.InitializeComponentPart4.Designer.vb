Partial Friend Class Main_Renamed
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Label23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Label23.Location = New System.Drawing.Point(7, 55)
        Label23.Name = "Label23"
        Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label23.Size = New System.Drawing.Size(140, 22)
        Label23.TabIndex = 144
        Label23.Text = "Select which board to use:"
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        RamAddress.AcceptsReturn = True
        RamAddress.BackColor = System.Drawing.SystemColors.Window
        RamAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        RamAddress.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RamAddress.ForeColor = System.Drawing.SystemColors.WindowText
        RamAddress.Location = New System.Drawing.Point(540, 232)
        RamAddress.MaxLength = 0
        RamAddress.Name = "RamAddress"
        RamAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        RamAddress.Size = New System.Drawing.Size(70, 20)
        RamAddress.TabIndex = 204
        RamAddress.Text = "0"
        RamAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        RamAddress.Visible = False
        CLKCONVSkew.AcceptsReturn = True
        CLKCONVSkew.BackColor = System.Drawing.SystemColors.Window
        CLKCONVSkew.Cursor = System.Windows.Forms.Cursors.IBeam
        CLKCONVSkew.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CLKCONVSkew.ForeColor = System.Drawing.SystemColors.WindowText
        CLKCONVSkew.Location = New System.Drawing.Point(151, 236)
        CLKCONVSkew.MaxLength = 0
        CLKCONVSkew.Name = "CLKCONVSkew"
        CLKCONVSkew.RightToLeft = System.Windows.Forms.RightToLeft.No
        CLKCONVSkew.Size = New System.Drawing.Size(50, 20)
        CLKCONVSkew.TabIndex = 164
        CLKCONVSkew.Text = "16"
        CLKCONVSkew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        WriteRegsGoNonCont.BackColor = System.Drawing.SystemColors.Control
        WriteRegsGoNonCont.Cursor = System.Windows.Forms.Cursors.Default
        WriteRegsGoNonCont.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        WriteRegsGoNonCont.ForeColor = System.Drawing.SystemColors.ControlText
        WriteRegsGoNonCont.Location = New System.Drawing.Point(61, 256)
        WriteRegsGoNonCont.Name = "WriteRegsGoNonCont"
        WriteRegsGoNonCont.RightToLeft = System.Windows.Forms.RightToLeft.No
        WriteRegsGoNonCont.Size = New System.Drawing.Size(140, 42)
        WriteRegsGoNonCont.TabIndex = 170
        WriteRegsGoNonCont.Text = "Write and go into Non-Continuous mode"
        WriteRegsGoNonCont.UseVisualStyleBackColor = False
        RamAddressLabel.BackColor = System.Drawing.SystemColors.Control
        RamAddressLabel.Cursor = System.Windows.Forms.Cursors.Default
        RamAddressLabel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RamAddressLabel.ForeColor = System.Drawing.SystemColors.ControlText
        RamAddressLabel.Location = New System.Drawing.Point(410, 232)
        RamAddressLabel.Name = "RamAddressLabel"
        RamAddressLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        RamAddressLabel.Size = New System.Drawing.Size(130, 20)
        RamAddressLabel.TabIndex = 208
        RamAddressLabel.Text = "RAM Address"
        RamAddressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        RamAddressLabel.Visible = False
        ConvHighWaitLbl.BackColor = System.Drawing.SystemColors.Control
        ConvHighWaitLbl.Cursor = System.Windows.Forms.Cursors.Default
        ConvHighWaitLbl.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ConvHighWaitLbl.ForeColor = System.Drawing.SystemColors.ControlText
        ConvHighWaitLbl.Location = New System.Drawing.Point(201, 170)
        ConvHighWaitLbl.Name = "ConvHighWaitLbl"
        ConvHighWaitLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        ConvHighWaitLbl.Size = New System.Drawing.Size(50, 20)
        ConvHighWaitLbl.TabIndex = 175
        ConvHighWaitLbl.Text = "1551"
        ConvHighWaitLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        DCLKGapBox.Controls.Add(DCLKGap)
        DCLKGapBox.Controls.Add(Label26)
        DCLKGapBox.Controls.Add(Label27)
        DCLKGapBox.Controls.Add(DCLKGapStart)
        DCLKGapBox.Location = New System.Drawing.Point(231, 10)
        DCLKGapBox.Name = "DCLKGapBox"
        DCLKGapBox.Size = New System.Drawing.Size(216, 63)
        DCLKGapBox.TabIndex = 203
        DCLKGapBox.TabStop = False
        DCLKGapBox.Text = "DCLK Gap"
        DCLKGap.AcceptsReturn = True
        DCLKGap.BackColor = System.Drawing.SystemColors.Window
        DCLKGap.Cursor = System.Windows.Forms.Cursors.IBeam
        DCLKGap.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DCLKGap.ForeColor = System.Drawing.SystemColors.WindowText
        DCLKGap.Location = New System.Drawing.Point(138, 36)
        DCLKGap.MaxLength = 0
        DCLKGap.Name = "DCLKGap"
        DCLKGap.RightToLeft = System.Windows.Forms.RightToLeft.No
        DCLKGap.Size = New System.Drawing.Size(70, 20)
        DCLKGap.TabIndex = 85
        DCLKGap.Text = "0"
        DCLKGap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Label26.BackColor = System.Drawing.SystemColors.Control
        Label26.Cursor = System.Windows.Forms.Cursors.Default
        Label26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Label26.Location = New System.Drawing.Point(8, 16)
        Label26.Name = "Label26"
        Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label26.Size = New System.Drawing.Size(130, 20)
        Label26.TabIndex = 187
        Label26.Text = "DCLK gap start (MCLK)"
        Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label27.BackColor = System.Drawing.SystemColors.Control
        Label27.Cursor = System.Windows.Forms.Cursors.Default
        Label27.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Label27.Location = New System.Drawing.Point(8, 36)
        Label27.Name = "Label27"
        Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label27.Size = New System.Drawing.Size(130, 20)
        Label27.TabIndex = 187
        Label27.Text = "DCLK gap (MCLK)"
        Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        DCLKGapStart.AcceptsReturn = True
        DCLKGapStart.BackColor = System.Drawing.SystemColors.Window
        DCLKGapStart.Cursor = System.Windows.Forms.Cursors.IBeam
        DCLKGapStart.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DCLKGapStart.ForeColor = System.Drawing.SystemColors.WindowText
        DCLKGapStart.Location = New System.Drawing.Point(138, 16)
        DCLKGapStart.MaxLength = 0
        DCLKGapStart.Name = "DCLKGapStart"
        DCLKGapStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        DCLKGapStart.Size = New System.Drawing.Size(70, 20)
        DCLKGapStart.TabIndex = 84
        DCLKGapStart.Text = "0"
        DCLKGapStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ConvLowWaitLbl.BackColor = System.Drawing.SystemColors.Control
        ConvLowWaitLbl.Cursor = System.Windows.Forms.Cursors.Default
        ConvLowWaitLbl.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ConvLowWaitLbl.ForeColor = System.Drawing.SystemColors.ControlText
        ConvLowWaitLbl.Location = New System.Drawing.Point(201, 150)
        ConvLowWaitLbl.Name = "ConvLowWaitLbl"
        ConvLowWaitLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        ConvLowWaitLbl.Size = New System.Drawing.Size(50, 20)
        ConvLowWaitLbl.TabIndex = 174
        ConvLowWaitLbl.Text = "1551"
        ConvLowWaitLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        CLKCONVSkewBox.Controls.Add(CurrentSkewText)
        CLKCONVSkewBox.Controls.Add(NSkewText)
        CLKCONVSkewBox.Controls.Add(Label25)
        CLKCONVSkewBox.Controls.Add(Label13)
        CLKCONVSkewBox.Controls.Add(SkewDownN)
        CLKCONVSkewBox.Controls.Add(ResetSkew)
        CLKCONVSkewBox.Controls.Add(SkewDown1)
        CLKCONVSkewBox.Controls.Add(SkewUpN)
        CLKCONVSkewBox.Controls.Add(SkewUp1)
        CLKCONVSkewBox.Location = New System.Drawing.Point(21, 25)
        CLKCONVSkewBox.Name = "CLKCONVSkewBox"
        CLKCONVSkewBox.Size = New System.Drawing.Size(200, 110)
        CLKCONVSkewBox.TabIndex = 178
        CLKCONVSkewBox.TabStop = False
        CLKCONVSkewBox.Text = "CLK/CONV Skew (Fine)"
        CurrentSkewText.Enabled = False
        CurrentSkewText.Location = New System.Drawing.Point(99, 18)
        CurrentSkewText.Name = "CurrentSkewText"
        CurrentSkewText.Size = New System.Drawing.Size(90, 20)
        CurrentSkewText.TabIndex = 66
        CurrentSkewText.Text = "0"
        CurrentSkewText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NSkewText.Location = New System.Drawing.Point(40, 81)
        NSkewText.Name = "NSkewText"
        NSkewText.Size = New System.Drawing.Size(60, 20)
        NSkewText.TabIndex = 71
        NSkewText.Text = "10"
        NSkewText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Label25.Location = New System.Drawing.Point(10, 18)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(90, 20)
        Label25.TabIndex = 2
        Label25.Text = "Current Skew:"
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label13.Location = New System.Drawing.Point(9, 81)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(30, 20)
        Label13.TabIndex = 2
        Label13.Text = "N:"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        SkewDownN.Location = New System.Drawing.Point(9, 60)
        SkewDownN.Name = "SkewDownN"
        SkewDownN.Size = New System.Drawing.Size(90, 21)
        SkewDownN.TabIndex = 69
        SkewDownN.Text = "Skew down N"
        SkewDownN.UseVisualStyleBackColor = True
        ResetSkew.Location = New System.Drawing.Point(99, 81)
        ResetSkew.Name = "ResetSkew"
        ResetSkew.Size = New System.Drawing.Size(90, 21)
        ResetSkew.TabIndex = 72
        ResetSkew.Text = "Reset Skew"
        ResetSkew.UseVisualStyleBackColor = True
        SkewDown1.Location = New System.Drawing.Point(9, 39)
        SkewDown1.Name = "SkewDown1"
        SkewDown1.Size = New System.Drawing.Size(90, 21)
        SkewDown1.TabIndex = 67
        SkewDown1.Text = "Skew down 1"
        SkewDown1.UseVisualStyleBackColor = True
        SkewUpN.Location = New System.Drawing.Point(99, 60)
        SkewUpN.Name = "SkewUpN"
        SkewUpN.Size = New System.Drawing.Size(90, 21)
        SkewUpN.TabIndex = 70
        SkewUpN.Text = "Skew up N"
        SkewUpN.UseVisualStyleBackColor = True
        SkewUp1.Location = New System.Drawing.Point(99, 39)
        SkewUp1.Name = "SkewUp1"
        SkewUp1.Size = New System.Drawing.Size(90, 21)
        SkewUp1.TabIndex = 68
        SkewUp1.Text = "Skew up 1"
        SkewUp1.UseVisualStyleBackColor = True
        Label6.BackColor = System.Drawing.SystemColors.Control
        Label6.Cursor = System.Windows.Forms.Cursors.Default
        Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Label6.Location = New System.Drawing.Point(3, 236)
        Label6.Name = "Label6"
        Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label6.Size = New System.Drawing.Size(150, 20)
        Label6.TabIndex = 176
        Label6.Text = "CLK/CONV Skew (Course)"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ResetCONV.Location = New System.Drawing.Point(2, 256)
        ResetCONV.Name = "ResetCONV"
        ResetCONV.Size = New System.Drawing.Size(60, 42)
        ResetCONV.TabIndex = 169
        ResetCONV.Text = "Reset CONV"
        ResetCONV.UseVisualStyleBackColor = True
        SummaryList3.BackColor = System.Drawing.SystemColors.Window
        SummaryList3.Cursor = System.Windows.Forms.Cursors.Default
        SummaryList3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SummaryList3.ForeColor = System.Drawing.SystemColors.WindowText
        SummaryList3.ItemHeight = 14
        SummaryList3.Location = New System.Drawing.Point(6, 13)
        SummaryList3.Name = "SummaryList3"
        SummaryList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        SummaryList3.Size = New System.Drawing.Size(675, 452)
        SummaryList3.TabIndex = 94
        _MainTab_TapPage4.Controls.Add(GraphControlFrame)
        _MainTab_TapPage4.Controls.Add(zg1)
        _MainTab_TapPage4.ForeColor = System.Drawing.Color.Black
        _MainTab_TapPage4.Location = New System.Drawing.Point(4, 22)
        _MainTab_TapPage4.Name = "_MainTab_TapPage4"
        _MainTab_TapPage4.Size = New System.Drawing.Size(686, 560)
        _MainTab_TapPage4.TabIndex = 4
        _MainTab_TapPage4.Text = "Graph"
        _MainTab_TapPage4.UseVisualStyleBackColor = True
        GraphControlFrame.Controls.Add(SingleChannelOutputCodeHistogramButton)
        GraphControlFrame.Controls.Add(GroupBox2)
        GraphControlFrame.Controls.Add(UseGraph)
        GraphControlFrame.Controls.Add(zFFTPlot)
        GraphControlFrame.Controls.Add(CB2)
        GraphControlFrame.Controls.Add(FFTon)
        GraphControlFrame.Controls.Add(NoiseBarPlot)
        GraphControlFrame.Controls.Add(zNoiseBarPlot)
        GraphControlFrame.Controls.Add(zSingleChannelOutputCodeHistogram)
        GraphControlFrame.Controls.Add(zSingleChannelLinePlot)
        GraphControlFrame.Controls.Add(zAllChannelsCandlestick)
        GraphControlFrame.Controls.Add(SingleChannelLinePlotButton)
        GraphControlFrame.Controls.Add(RepopulateButton)
        GraphControlFrame.Controls.Add(Label24)
        GraphControlFrame.Controls.Add(ABoverlay)
        GraphControlFrame.Controls.Add(zChannelCombo)
        GraphControlFrame.Controls.Add(AllChannelsCandlestickButton)
        GraphControlFrame.Location = New System.Drawing.Point(8, 404)
        GraphControlFrame.Name = "GraphControlFrame"
        GraphControlFrame.Size = New System.Drawing.Size(670, 130)
        GraphControlFrame.TabIndex = 10
        GraphControlFrame.TabStop = False
        SingleChannelOutputCodeHistogramButton.Location = New System.Drawing.Point(26, 55)
        SingleChannelOutputCodeHistogramButton.Name = "SingleChannelOutputCodeHistogramButton"
        SingleChannelOutputCodeHistogramButton.Size = New System.Drawing.Size(214, 22)
        SingleChannelOutputCodeHistogramButton.TabIndex = 9
        SingleChannelOutputCodeHistogramButton.Text = "Single Channel Output Code Histogram:"
        SingleChannelOutputCodeHistogramButton.UseVisualStyleBackColor = True
        GroupBox2.Controls.Add(NoisePlotPkPkRadio)
        GroupBox2.Controls.Add(NoisePlotRMSRadio)
        GroupBox2.Location = New System.Drawing.Point(104, 74)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(104, 26)
        GroupBox2.TabIndex = 119
        GroupBox2.TabStop = False
        NoisePlotPkPkRadio.Location = New System.Drawing.Point(52, 8)
        NoisePlotPkPkRadio.Name = "NoisePlotPkPkRadio"
        NoisePlotPkPkRadio.Size = New System.Drawing.Size(48, 16)
        NoisePlotPkPkRadio.TabIndex = 118
        NoisePlotPkPkRadio.Text = "PkPk"
        NoisePlotPkPkRadio.UseVisualStyleBackColor = True
        NoisePlotRMSRadio.Checked = True
        NoisePlotRMSRadio.Location = New System.Drawing.Point(4, 8)
        NoisePlotRMSRadio.Name = "NoisePlotRMSRadio"
        NoisePlotRMSRadio.Size = New System.Drawing.Size(48, 16)
        NoisePlotRMSRadio.TabIndex = 118
        NoisePlotRMSRadio.TabStop = True
        NoisePlotRMSRadio.Text = "RMS"
        NoisePlotRMSRadio.UseVisualStyleBackColor = True
        UseGraph.BackColor = System.Drawing.SystemColors.Control
        UseGraph.Checked = True
        UseGraph.CheckState = System.Windows.Forms.CheckState.Checked
        UseGraph.Cursor = System.Windows.Forms.Cursors.Default
        UseGraph.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UseGraph.ForeColor = System.Drawing.SystemColors.ControlText
        UseGraph.Location = New System.Drawing.Point(577, 14)
        UseGraph.Name = "UseGraph"
        UseGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        UseGraph.Size = New System.Drawing.Size(79, 17)
        UseGraph.TabIndex = 117
        UseGraph.Text = "Use Graph"
        UseGraph.UseVisualStyleBackColor = False
        zFFTPlot.AutoSize = True
        zFFTPlot.Location = New System.Drawing.Point(7, 105)
        zFFTPlot.Name = "zFFTPlot"
        zFFTPlot.Size = New System.Drawing.Size(14, 13)
        zFFTPlot.TabIndex = 116
        zFFTPlot.TabStop = True
        zFFTPlot.UseVisualStyleBackColor = True
        CB2.BackColor = System.Drawing.SystemColors.Window
        CB2.Cursor = System.Windows.Forms.Cursors.Default
        CB2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB2.ForeColor = System.Drawing.SystemColors.WindowText
        CB2.Location = New System.Drawing.Point(71, 101)
        CB2.Name = "CB2"
        CB2.RightToLeft = System.Windows.Forms.RightToLeft.No
        CB2.Size = New System.Drawing.Size(437, 22)
        CB2.TabIndex = 115
        CB2.Text = "What to display"
        FFTon.BackColor = System.Drawing.SystemColors.Control
        FFTon.Cursor = System.Windows.Forms.Cursors.Default
        FFTon.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FFTon.ForeColor = System.Drawing.SystemColors.ControlText
        FFTon.Location = New System.Drawing.Point(26, 100)
        FFTon.Name = "FFTon"
        FFTon.RightToLeft = System.Windows.Forms.RightToLeft.No
        FFTon.Size = New System.Drawing.Size(44, 23)
        FFTon.TabIndex = 107
        FFTon.Text = "FFT"
        FFTon.UseVisualStyleBackColor = False
        NoiseBarPlot.Location = New System.Drawing.Point(26, 78)
        NoiseBarPlot.Name = "NoiseBarPlot"
        NoiseBarPlot.Size = New System.Drawing.Size(75, 22)
        NoiseBarPlot.TabIndex = 14
        NoiseBarPlot.Text = "Noise Bar Plot"
        NoiseBarPlot.UseVisualStyleBackColor = True
        zNoiseBarPlot.AutoSize = True
        zNoiseBarPlot.Location = New System.Drawing.Point(8, 82)
        zNoiseBarPlot.Name = "zNoiseBarPlot"
        zNoiseBarPlot.Size = New System.Drawing.Size(14, 13)
        zNoiseBarPlot.TabIndex = 13
        zNoiseBarPlot.TabStop = True
        zNoiseBarPlot.UseVisualStyleBackColor = True
        zSingleChannelOutputCodeHistogram.AutoSize = True
        zSingleChannelOutputCodeHistogram.Location = New System.Drawing.Point(8, 58)
        zSingleChannelOutputCodeHistogram.Name = "zSingleChannelOutputCodeHistogram"
        zSingleChannelOutputCodeHistogram.Size = New System.Drawing.Size(14, 13)
        zSingleChannelOutputCodeHistogram.TabIndex = 12
        zSingleChannelOutputCodeHistogram.UseVisualStyleBackColor = True
        zSingleChannelLinePlot.AutoSize = True
        zSingleChannelLinePlot.Location = New System.Drawing.Point(8, 37)
        zSingleChannelLinePlot.Name = "zSingleChannelLinePlot"
        zSingleChannelLinePlot.Size = New System.Drawing.Size(14, 13)
        zSingleChannelLinePlot.TabIndex = 11
        zSingleChannelLinePlot.UseVisualStyleBackColor = True
        zAllChannelsCandlestick.AutoSize = True
        zAllChannelsCandlestick.Checked = True
        zAllChannelsCandlestick.Location = New System.Drawing.Point(8, 16)
        zAllChannelsCandlestick.Name = "zAllChannelsCandlestick"
        zAllChannelsCandlestick.Size = New System.Drawing.Size(14, 13)
        zAllChannelsCandlestick.TabIndex = 10
        zAllChannelsCandlestick.TabStop = True
        zAllChannelsCandlestick.UseVisualStyleBackColor = True
        SingleChannelLinePlotButton.Location = New System.Drawing.Point(26, 32)
        SingleChannelLinePlotButton.Name = "SingleChannelLinePlotButton"
        SingleChannelLinePlotButton.Size = New System.Drawing.Size(132, 22)
        SingleChannelLinePlotButton.TabIndex = 8
        SingleChannelLinePlotButton.Text = "Single Channel Line Plot:"
        SingleChannelLinePlotButton.UseVisualStyleBackColor = True
        RepopulateButton.Location = New System.Drawing.Point(336, 30)
        RepopulateButton.Name = "RepopulateButton"
        RepopulateButton.Size = New System.Drawing.Size(74, 22)
        RepopulateButton.TabIndex = 7
        RepopulateButton.Text = "Repopulate"
        RepopulateButton.UseVisualStyleBackColor = True
        Label24.AutoSize = True
        Label24.Location = New System.Drawing.Point(4, 29)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(0, 14)
        Label24.TabIndex = 6
        ABoverlay.Location = New System.Drawing.Point(338, 11)
        ABoverlay.Name = "ABoverlay"
        ABoverlay.Size = New System.Drawing.Size(92, 18)
        ABoverlay.TabIndex = 5
        ABoverlay.Text = "AB overlayed"
        ABoverlay.UseVisualStyleBackColor = True
        zChannelCombo.FormattingEnabled = True
        zChannelCombo.Location = New System.Drawing.Point(410, 30)
        zChannelCombo.Name = "zChannelCombo"
        zChannelCombo.Size = New System.Drawing.Size(61, 22)
        zChannelCombo.TabIndex = 3
        AllChannelsCandlestickButton.Location = New System.Drawing.Point(26, 8)
        AllChannelsCandlestickButton.Name = "AllChannelsCandlestickButton"
        AllChannelsCandlestickButton.Size = New System.Drawing.Size(139, 23)
        AllChannelsCandlestickButton.TabIndex = 2
        AllChannelsCandlestickButton.Text = "All Channels Candlestick"
        AllChannelsCandlestickButton.UseVisualStyleBackColor = True
        zg1.Location = New System.Drawing.Point(3, 5)
        zg1.Name = "zg1"
        zg1.ScrollGrace = 0
        zg1.ScrollMaxX = 0
        zg1.ScrollMaxY = 0
        zg1.ScrollMaxY2 = 0
        zg1.ScrollMinX = 0
        zg1.ScrollMinY = 0
        zg1.ScrollMinY2 = 0
        zg1.Size = New System.Drawing.Size(676, 392)
        zg1.TabIndex = 0
        HardResetDDC.BackColor = System.Drawing.SystemColors.Control
        HardResetDDC.Cursor = System.Windows.Forms.Cursors.Default
        HardResetDDC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        HardResetDDC.ForeColor = System.Drawing.SystemColors.ControlText
        HardResetDDC.Location = New System.Drawing.Point(696, 96)
        HardResetDDC.Name = "HardResetDDC"
        HardResetDDC.RightToLeft = System.Windows.Forms.RightToLeft.No
        HardResetDDC.Size = New System.Drawing.Size(100, 22)
        HardResetDDC.TabIndex = 40
        HardResetDDC.Text = "Hard Reset DDC"
        HardResetDDC.UseVisualStyleBackColor = False
        non_cont_label.BackColor = System.Drawing.SystemColors.Control
        non_cont_label.Cursor = System.Windows.Forms.Cursors.Default
        non_cont_label.Font = New System.Drawing.Font("Arial", 13.5!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        non_cont_label.ForeColor = System.Drawing.SystemColors.ControlText
        non_cont_label.Location = New System.Drawing.Point(117, 633)
        non_cont_label.Name = "non_cont_label"
        non_cont_label.RightToLeft = System.Windows.Forms.RightToLeft.No
        non_cont_label.Size = New System.Drawing.Size(496, 25)
        non_cont_label.TabIndex = 85
        non_cont_label.Text = "Warning!  You could be in Non-Continuous Mode!"
        non_cont_label.TextAlign = System.Drawing.ContentAlignment.TopCenter
        non_cont_label.Visible = False
        DaughterCardSelectLabel.BackColor = System.Drawing.SystemColors.Control
        DaughterCardSelectLabel.Cursor = System.Windows.Forms.Cursors.Default
        DaughterCardSelectLabel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DaughterCardSelectLabel.ForeColor = System.Drawing.SystemColors.ControlText
        DaughterCardSelectLabel.Location = New System.Drawing.Point(6, 27)
        DaughterCardSelectLabel.Name = "DaughterCardSelectLabel"
        DaughterCardSelectLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        DaughterCardSelectLabel.Size = New System.Drawing.Size(91, 15)
        DaughterCardSelectLabel.TabIndex = 47
        DaughterCardSelectLabel.Text = "Daughter Card"
        DaughterCardSelectLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        OpenFileDialog1.FileName = "OpenFileDialog1"
        DoneOption1.BackColor = System.Drawing.SystemColors.Control
        DoneOption1.Cursor = System.Windows.Forms.Cursors.Default
        DoneOption1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DoneOption1.ForeColor = System.Drawing.SystemColors.ControlText
        DoneOption1.Location = New System.Drawing.Point(783, 642)
        DoneOption1.Name = "DoneOption1"
        DoneOption1.RightToLeft = System.Windows.Forms.RightToLeft.No
        DoneOption1.Size = New System.Drawing.Size(13, 13)
        DoneOption1.TabIndex = 145
        DoneOption1.TabStop = True
        DoneOption1.UseVisualStyleBackColor = False
        SimData.ForeColor = System.Drawing.Color.Black
        SimData.Location = New System.Drawing.Point(696, 264)
        SimData.Name = "SimData"
        SimData.Size = New System.Drawing.Size(100, 20)
        SimData.TabIndex = 21
        SimData.Text = "Simulate Data"
        SimData.UseVisualStyleBackColor = True
        GroupBox1.Controls.Add(UnitNumberText)
        GroupBox1.Location = New System.Drawing.Point(696, 283)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(100, 42)
        GroupBox1.TabIndex = 147
        GroupBox1.TabStop = False
        GroupBox1.Text = "Unit Number"
        UnitNumberText.Location = New System.Drawing.Point(5, 16)
        UnitNumberText.Name = "UnitNumberText"
        UnitNumberText.Size = New System.Drawing.Size(90, 20)
        UnitNumberText.TabIndex = 14
        UnitNumberText.Text = "1"
        UnitNumberText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(796, 686)
        Me.Controls.Add(LoopDataCheck)
        Me.Controls.Add(HardResetDDC)
        Me.Controls.Add(GroupBox1)
        Me.Controls.Add(SimData)
        Me.Controls.Add(CancelRead)
        Me.Controls.Add(non_cont_label)
        Me.Controls.Add(AverageOnlyTakeDataButton)
        Me.Controls.Add(DoneOption1)
        Me.Controls.Add(RefreshAllButton)
        Me.Controls.Add(CalOffset)
        Me.Controls.Add(FastData)
        Me.Controls.Add(MainStatusBar)
        Me.Controls.Add(TakeAndPlotDataButton)
        Me.Controls.Add(FormattingFrame)
        Me.Controls.Add(DaughterCardCombo)
        Me.Controls.Add(CalvirelFrame)
        Me.Controls.Add(MainTab)
        Me.Controls.Add(DaughterCardSelectLabel)
        Me.Controls.Add(MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Location = New System.Drawing.Point(4, 45)
        Me.Name = "Main_Renamed"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DDC232 revB Evaluation"
        MainMenu1.ResumeLayout(False)
        MainMenu1.PerformLayout()
        MainStatusBar.ResumeLayout(False)
        MainStatusBar.PerformLayout()
        FormattingFrame.ResumeLayout(False)
        FormattingFrame.PerformLayout()
        CalvirelFrame.ResumeLayout(False)
        CalvirelFrame.PerformLayout()
        MainTab.ResumeLayout(False)
        _MainTab_TabPage0.ResumeLayout(False)
        FPGARegisterBox.ResumeLayout(False)
        FPGARegisterBox.PerformLayout()
        DDC264CFGRegBox.ResumeLayout(False)
        DDC264CFGRegBox.PerformLayout()
        _MainTab_TabPage1.ResumeLayout(False)
        SummaryFrame.ResumeLayout(False)
        _MainTab_TabPage2.ResumeLayout(False)
        AdvancedConfigGroupBox.ResumeLayout(False)
        AdvancedConfigGroupBox.PerformLayout()
        InputRelayBox.ResumeLayout(False)
        WorkingDirBox.ResumeLayout(False)
        WorkingDirBox.PerformLayout()
        Frame1.ResumeLayout(False)
        DCLKGapBox.ResumeLayout(False)
        DCLKGapBox.PerformLayout()
        CLKCONVSkewBox.ResumeLayout(False)
        CLKCONVSkewBox.PerformLayout()
        _MainTab_TapPage4.ResumeLayout(False)
        GraphControlFrame.ResumeLayout(False)
        GraphControlFrame.PerformLayout()
        GroupBox2.ResumeLayout(False)
        CType(RangeOpt, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
