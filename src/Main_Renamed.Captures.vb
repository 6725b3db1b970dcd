' Runs the form's data-capture buttons: an averaging capture, a fast point capture that retries
' and can power-cycle two supplies, a capture-and-save, and a cancel button. Each capture step
' stores its result in LastFunction, and a failing ErrCode sends control to a status or error
' label. The data is then scaled by CalcDDCDataInfo and summarised by FillSummaryList, using the
' ScaleType picked by the four _ScaleOption radio buttons. When UseGraph is checked, the checked
' z* radio button chooses which ZedGraph plot is redrawn on zg1, after RepopulateButton_Click
' refreshes zChannelCombo. ddcData, NumDataSets and GlobalVars.PointDataAvailable are read or set
' across these handlers.
Option Strict Off
Option Explicit On
Imports ZedGraph
Imports NationalInstruments.NI4882
Partial Friend Class Main_Renamed
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Averaging capture: estimates a duration from the clock fields, calls TakeAVGData, then
	''' scales, computes noise, fills both summary lists and redraws the selected graph, in that
	''' order.
	''' </summary>
	Public Sub AverageOnlyTakeDataButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AverageOnlyTakeDataButton.Click

        Dim d0 As Double
        Dim ScaleType As DataManagement.ScaleType
        Dim VrefFSpC As Double
        Dim chop As Short


        ' Set False on this averaging path; FastData_Click sets it True, so later code can tell
        ' which kind of capture produced ddcData.
        GlobalVars.PointDataAvailable = False

        ' d0 is the period of 1e6*MasterClkFreq/(ConvHighInt+ConvLowInt), times
        ' (ClkCountHigh+ClkCountLow+2), times (nDvalidIgnore+nDvalidRead). Example: 10 gives 1e7,
        ' over 100 gives 1e5, period 1e-5; times 8+8+2=18 gives 1.8e-4; times 10+990 samples gives
        ' 0.18.
        d0 = 1000000 * Val(MasterClkFreq.Text)
        d0 = d0 / (Val(ConvHighInt.Text) + Val(ConvLowInt.Text))
        d0 = 1 / d0
        d0 = d0 * (Val(ClkCountHigh.Text) + Val(ClkCountLow.Text) + 2)
        d0 = d0 * (Val(nDvalidIgnore.Text) + Val(nDvalidRead.Text))
        ' Both capture buttons are disabled so a click handled during DoEvents cannot start a
        ' second capture; the finished and finishedErr paths each re-enable them.
        TakeAndPlotDataButton.Enabled = False
        AverageOnlyTakeDataButton.Enabled = False
        Application.DoEvents()


        ' d0 is padded by 1 before being handed to TakeAVGData; SimData selects simulated data.
        LastFunction = TakeAVGData(d0 + 1, True, SimData.Checked)

        ' Any nonzero ErrCode from the capture aborts here, unlike the later checks, which abort
        ' only on negative codes.
        If LastFunction.ErrCode <> 0 Then
            GoTo finishedErr
        End If

        ' Both summary lists are reset to a blank line and a "Channel , Average" header before any
        ' results are computed.
        SummaryList.Items.Clear()
        SummaryList.Items.Add("")
        SummaryList.Items.Add("Channel , Average")

        SummaryList2.Items.Clear()
        SummaryList2.Items.Add("")
        SummaryList2.Items.Add("Channel , Average")


        For j = 0 To NumDataSets / 2 - 1

        Next j


        ' The four branches differ only in ScaleType and in where VrefFSpC comes from; three use
        ' the fixed 4.096 and the last reads VrefTextBox.
        If _ScaleOption_0.Checked = True Then

            ScaleType = ScaleType.RawIntegerCodes
            VrefFSpC = 4.096

            ' chop packs three bit fields into 0 to 7. Example: Bit11=1, Bit10=0, Bit9=1 gives
            ' 4+0+1 = 5.
            chop = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            ' The averaging path always passes False as the last argument; FastData_Click also
            ' makes a call with True first.
            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, chop, ddcData(0).Ybits, False)

        ElseIf _ScaleOption_1.Checked = True Then

            ScaleType = ScaleType.PercentFullScale
            VrefFSpC = 4.096

            chop = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, chop, ddcData(0).Ybits, False)

        ElseIf _ScaleOption_2.Checked = True Then

            ScaleType = ScaleType.PPMofFullScale
            VrefFSpC = 4.096

            chop = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, chop, ddcData(0).Ybits, False)

        Else

            ScaleType = ScaleType.pC_ScaledToVref
            ' Val returns 0 for non-numeric text, so an empty or invalid Vref field reaches
            ' CalcDDCDataInfo as 0.
            VrefFSpC = Val((VrefTextBox.Text))

            chop = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, chop, ddcData(0).Ybits, False)

        End If

        If LastFunction.ErrCode <> 0 Then
            GoTo finishedErr
        End If

        ' CalcNoise runs after scaling with the same ScaleType, so it works on data
        ' CalcDDCDataInfo has already processed.
        If _ScaleOption_0.Checked = True Then
            ScaleType = ScaleType.RawIntegerCodes
            LastFunction = CalcNoise(ScaleType)
        ElseIf _ScaleOption_1.Checked = True Then
            ScaleType = ScaleType.PercentFullScale
            LastFunction = CalcNoise(ScaleType)
        ElseIf _ScaleOption_2.Checked = True Then
            ScaleType = ScaleType.PPMofFullScale
            LastFunction = CalcNoise(ScaleType)
        Else
            ScaleType = ScaleType.pC_ScaledToVref
            LastFunction = CalcNoise(ScaleType)
        End If

        ' Only negative codes abort; a positive ErrCode from CalcNoise lets the summary and
        ' plotting continue.
        If LastFunction.ErrCode < 0 Then
            GoTo finishedErr
        End If
        Application.DoEvents()

        If _ScaleOption_0.Checked = True Then
            ScaleType = ScaleType.RawIntegerCodes
            LastFunction = FillSummaryList(ScaleType)
        ElseIf _ScaleOption_1.Checked = True Then
            ScaleType = ScaleType.PercentFullScale
            LastFunction = FillSummaryList(ScaleType)
        ElseIf _ScaleOption_2.Checked = True Then
            ScaleType = ScaleType.PPMofFullScale
            LastFunction = FillSummaryList(ScaleType)
        Else
            ScaleType = ScaleType.pC_ScaledToVref
            LastFunction = FillSummaryList(ScaleType)
        End If

        If LastFunction.ErrCode < 0 Then
            GoTo finishedErr
        End If
        Application.DoEvents()

        Application.DoEvents()

        ' Graphing is optional; if UseGraph is unchecked, the method goes straight to finished
        ' with the lists filled.
        If UseGraph.CheckState = CheckState.Checked Then

            If zAllChannelsCandlestick.Checked = True Then

                ' The candlestick view always repopulates the channel combo, even when its item
                ' count already matches NumDataSets.
                RepopulateButton_Click(eventSender, eventArgs)

                If zChannelCombo.Items.Count < 1 Then
                    GoTo finished
                End If

                ClearAllCurves(zg1)

                If _ScaleOption_0.Checked = True Then
                    ' The second argument 0 to 3 mirrors the index of the checked _ScaleOption
                    ' radio button.
                    AllChannelCandlestickPlot(zg1, 0, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_1.Checked = True Then
                    AllChannelCandlestickPlot(zg1, 1, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_2.Checked = True Then
                    AllChannelCandlestickPlot(zg1, 2, ABoverlay.Checked, ddcData(0).Ybits)
                Else
                    AllChannelCandlestickPlot(zg1, 3, ABoverlay.Checked, ddcData(0).Ybits)
                End If

            ElseIf zSingleChannelLinePlot.Checked = True Then

                ' The line plot repopulates only when the combo's count differs from NumDataSets,
                ' which keeps the user's current selection otherwise.
                If zChannelCombo.Items.Count <> NumDataSets Then
                    RepopulateButton_Click(eventSender, eventArgs)
                End If

                If zChannelCombo.Items.Count < 1 Then
                    GoTo finished
                End If

                ClearAllCurves(zg1)

                If _ScaleOption_0.Checked = True Then
                    ' Relies on zChannelCombo having a selected item, because
                    ' SelectedItem.ToString names the channel to draw.
                    SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 0, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_1.Checked = True Then
                    SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 1, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_2.Checked = True Then
                    SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 2, ABoverlay.Checked, ddcData(0).Ybits)
                Else
                    SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 3, ABoverlay.Checked, ddcData(0).Ybits)
                End If

            ElseIf zSingleChannelOutputCodeHistogram.Checked = True Then

                zSingleChannelOutputCodeHistogram.Checked = True

                ' Repopulates when the count disagrees with NumDataSets or the combo is empty; if
                ' it is still empty afterwards, nothing is drawn.
                If (zChannelCombo.Items.Count <> NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
                    RepopulateButton_Click(eventSender, eventArgs)
                End If

                If (zChannelCombo.Items.Count = 0) Then
                    GoTo finished
                End If


                ClearAllCurves(zg1)
                ' The histogram forces the raw-code scale option, and that choice stays checked
                ' for later captures and summaries.
                _ScaleOption_0.Checked = True
                SingleChannelOutputCodeHistogramPlot(zg1, zChannelCombo.SelectedItem.ToString, ABoverlay.Checked)
				
			ElseIf zFFTPlot.Checked = True Then
				
				zFFTPlot.Checked = True
				
				If (zChannelCombo.Items.Count <> NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
					RepopulateButton_Click(eventSender, eventArgs)
				End If
				
				If (zChannelCombo.Items.Count = 0) Then
					GoTo finished
				End If
				
				
				ClearAllCurves(zg1)
				
            Else
				
				
			End If
			
        End If

' Normal exit, reached after plotting or from an empty combo; the buttons come back on here.
finished:
		
		
        TakeAndPlotDataButton.Enabled = True
        AverageOnlyTakeDataButton.Enabled = True

        MainStatusBar.Items(1).Text = "Done Taking Data."
        Application.DoEvents()

        Exit Sub

' Error exit: shows the failing function's name and message from LastFunction, then re-enables
' both buttons.
finishedErr:

        MainStatusBar.Items(1).Text = "Error Taking Data."

        MsgBox(LastFunction.FunctionName + ": " + LastFunction.ErrMessage)

        TakeAndPlotDataButton.Enabled = True
        AverageOnlyTakeDataButton.Enabled = True

	End Sub
	
	''' <summary>
	''' Only disables the CancelRead button itself; nothing else is changed in this handler.
	''' </summary>
	Public Sub CancelRead_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelRead.Click
		
		CancelRead.Enabled = False
		
	End Sub
	
	
	
	
	''' <summary>
	''' Fast capture: checks the buffer limit, calls TakeDataFast with retries, scales the data,
	''' fills the summary list and redraws the selected graph. Unlike the averaging path, it leaves
	''' the capture buttons enabled and shows no message box on error.
	''' </summary>
	Public Sub FastData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FastData.Click
		
        Dim p As Short
        Dim ScaleType As DataManagement.ScaleType
        Dim VrefFSpC As Double

        GlobalVars.PointDataAvailable = True
		
		_MainStatusBar_Panel2.Text = "Taking Data..."
		
		' The product of reads per channel and channel count must stay below 262144*2 = 524288.
		' Example: 65536 reads on 8 channels gives exactly 524288 and returns at once; on 4
		' channels it gives 262144 and proceeds.
		If CDbl(nDvalidRead.Text) * CDbl(ChannelCount.SelectedItem) >= 262144 * 2 Then
			
			Exit Sub
			
		End If
		
        LastFunction = TakeDataFast(sender, e, SimData.Checked, True)
		
		System.Windows.Forms.Application.DoEvents()
		
		Dim i, j As Integer
		
        ' i caps the retries at 3, so TakeDataFast runs at most four times in all; j counts the
        ' retries made.
        i = 3
        j = 0

st:


        ' A retry happens on a negative ErrCode or when channel 0's Yavg is exactly -1.
        If (LastFunction.ErrCode < 0 Or ddcData(0).Yavg = -1) And j < i Then

            j = j + 1

            ' Power cycling is tried only when recovery is checked and both HPE3631A supplies
            ' report Initialized; otherwise the retry simply calls TakeDataFast again.
            If UsePowerCycleRecovery.Checked = True And HPE3631A01Obj.Initialized = True And HPE3631A02Obj.Initialized = True Then

                My.Forms.Instruments.HPE3631A01OutputsOff_Click(sender, e)
                My.Forms.Instruments.HPE3631A02OutputsOff_Click(sender, e)

                ' The outputs stay off for Wait_Time(1000), then get Wait_Time(7000) after
                ' switching back on before the device is touched again.
                Call Wait_Time(1000)

                My.Forms.Instruments.HPE3631A01OutputsOn_Click(sender, e)
                My.Forms.Instruments.HPE3631A02OutputsOn_Click(sender, e)

                Call Wait_Time(7000)


                ' After the power cycle, the registers are written and all values refreshed,
                ' followed by one more wait before the retry.
                Call WriteRegs_Click(sender, e)
                Call RefreshAllButton_Click(sender, e)

                Call Wait_Time(1000)

            End If

            LastFunction = TakeDataFast(sender, e, SimData.Checked, True)
            System.Windows.Forms.Application.DoEvents()

            ' Jumps back to re-test the retry condition with the new LastFunction.
            GoTo st

        End If

        ' Once retries are used up, only a negative ErrCode aborts; a run that still has Yavg = -1
        ' but no error continues to scaling.
        If LastFunction.ErrCode < 0 Then GoTo error_Renamed


        ' First scaling pass, with True as the last argument. Its LastFunction is overwritten by
        ' the second pass below without being checked.
        If _ScaleOption_0.Checked = True Then

            ScaleType = ScaleType.RawIntegerCodes
            VrefFSpC = 4.096

            p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, True)

        ElseIf _ScaleOption_1.Checked = True Then

            ScaleType = ScaleType.PercentFullScale
            VrefFSpC = 4.096

            p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, True)

        ElseIf _ScaleOption_2.Checked = True Then

            ScaleType = ScaleType.PPMofFullScale
            VrefFSpC = 4.096

            p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, True)

        Else

            ScaleType = ScaleType.pC_ScaledToVref
            VrefFSpC = Val((VrefTextBox.Text))

            p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, True)

        End If


        ' Second scaling pass, identical except for False as the last argument; this is the result
        ' tested just after.
        If _ScaleOption_0.Checked = True Then

            ScaleType = ScaleType.RawIntegerCodes
            VrefFSpC = 4.096

            p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, False)

        ElseIf _ScaleOption_1.Checked = True Then

            ScaleType = ScaleType.PercentFullScale
            VrefFSpC = 4.096

            p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, False)

        ElseIf _ScaleOption_2.Checked = True Then

            ScaleType = ScaleType.PPMofFullScale
            VrefFSpC = 4.096

            p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, False)

        Else

            ScaleType = ScaleType.pC_ScaledToVref
            VrefFSpC = Val((VrefTextBox.Text))

            p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

            LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, False)

        End If

        If LastFunction.ErrCode <> 0 Then GoTo error_Renamed


        If (NonContSel.SelectedIndex = 1) And 0 Then

            If _ScaleOption_0.Checked = True Then

                ScaleType = ScaleType.RawIntegerCodes
                VrefFSpC = 4.096

                p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

                LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, False)

            ElseIf _ScaleOption_1.Checked = True Then

                ScaleType = ScaleType.PercentFullScale
                VrefFSpC = 4.096

                p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

                LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, False)

            ElseIf _ScaleOption_2.Checked = True Then

                ScaleType = ScaleType.PPMofFullScale
                VrefFSpC = 4.096

                p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

                LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, False)

            Else

                ScaleType = ScaleType.pC_ScaledToVref
                VrefFSpC = Val((VrefTextBox.Text))

                p = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)

                LastFunction = CalcDDCDataInfo(ScaleType, VrefFSpC, p, ddcData(0).Ybits, False)

            End If

            If LastFunction.ErrCode <> 0 Then GoTo error_Renamed

            If _ScaleOption_0.Checked = True Then
                ScaleType = ScaleType.RawIntegerCodes
                LastFunction = CalcNoise(ScaleType)
            ElseIf _ScaleOption_1.Checked = True Then
                ScaleType = ScaleType.PercentFullScale
                LastFunction = CalcNoise(ScaleType)
            ElseIf _ScaleOption_2.Checked = True Then
                ScaleType = ScaleType.PPMofFullScale
                LastFunction = CalcNoise(ScaleType)
            Else
                ScaleType = ScaleType.pC_ScaledToVref
                LastFunction = CalcNoise(ScaleType)
            End If

            If LastFunction.ErrCode < 0 Then GoTo error_Renamed

            System.Windows.Forms.Application.DoEvents()


        End If

        ' The summary list is filled with the same ScaleType rule as the scaling passes; only a
        ' negative ErrCode aborts.
        If _ScaleOption_0.Checked = True Then
            ScaleType = ScaleType.RawIntegerCodes
            LastFunction = FillSummaryList(ScaleType)
        ElseIf _ScaleOption_1.Checked = True Then
            ScaleType = ScaleType.PercentFullScale
            LastFunction = FillSummaryList(ScaleType)
        ElseIf _ScaleOption_2.Checked = True Then
            ScaleType = ScaleType.PPMofFullScale
            LastFunction = FillSummaryList(ScaleType)
        Else
            ScaleType = ScaleType.pC_ScaledToVref
            LastFunction = FillSummaryList(ScaleType)
        End If

        If LastFunction.ErrCode < 0 Then GoTo error_Renamed

        System.Windows.Forms.Application.DoEvents()

        If UseGraph.CheckState = CheckState.Checked Then

            If zAllChannelsCandlestick.Checked = True Then

                ' As in the averaging path, the candlestick view always repopulates, and the other
                ' views repopulate only on a count mismatch or an empty combo.
                RepopulateButton_Click(sender, e)

                If zChannelCombo.Items.Count < 1 Then
                    GoTo plotDone
                End If


                ClearAllCurves(zg1)


                If _ScaleOption_0.Checked = True Then
                    AllChannelCandlestickPlot(zg1, 0, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_1.Checked = True Then
                    AllChannelCandlestickPlot(zg1, 1, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_2.Checked = True Then
                    AllChannelCandlestickPlot(zg1, 2, ABoverlay.Checked, ddcData(0).Ybits)
                Else
                    AllChannelCandlestickPlot(zg1, 3, ABoverlay.Checked, ddcData(0).Ybits)
                End If

            ElseIf zSingleChannelLinePlot.Checked = True Then

                If zChannelCombo.Items.Count <> NumDataSets Then
                    RepopulateButton_Click(sender, e)
                End If

                If zChannelCombo.Items.Count < 1 Then
                    GoTo plotDone
                End If

                ClearAllCurves(zg1)



                If _ScaleOption_0.Checked = True Then
                    SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 0, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_1.Checked = True Then
                    SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 1, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_2.Checked = True Then
                    SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 2, ABoverlay.Checked, ddcData(0).Ybits)
                Else
                    SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 3, ABoverlay.Checked, ddcData(0).Ybits)
                End If

            ElseIf zSingleChannelOutputCodeHistogram.Checked = True Then

                zSingleChannelOutputCodeHistogram.Checked = True

                If zChannelCombo.Items.Count <> NumDataSets Or zChannelCombo.Items.Count = 0 Then
                    RepopulateButton_Click(sender, e)
                End If

                If zChannelCombo.Items.Count = 0 Then
                    GoTo plotDone
                End If


                ClearAllCurves(zg1)
                ' The histogram forces the raw-code scale option before drawing.
                _ScaleOption_0.Checked = True
                SingleChannelOutputCodeHistogramPlot(zg1, zChannelCombo.SelectedItem.ToString, ABoverlay.Checked)

            ElseIf zNoiseBarPlot.Checked = True Then

                zNoiseBarPlot.Checked = True

                If zChannelCombo.Items.Count <> NumDataSets Or zChannelCombo.Items.Count = 0 Then
                    RepopulateButton_Click(sender, e)
                End If

                If zChannelCombo.Items.Count = 0 Then
                    GoTo plotDone
                End If
                ClearAllCurves(zg1)
                ' The noise bar plot forces the PPM-of-full-scale option; the RMS and peak-to-peak
                ' radios choose which bars PlotNoiseBars shows.
                _ScaleOption_2.Checked = True
                PlotNoiseBars(zg1, ABoverlay.Checked, NoisePlotRMSRadio.Checked, NoisePlotPkPkRadio.Checked)

            ElseIf zFFTPlot.Checked = True Then

                zFFTPlot.Checked = True

                If zChannelCombo.Items.Count <> NumDataSets Or zChannelCombo.Items.Count = 0 Then
                    RepopulateButton_Click(sender, e)
                End If

                If zChannelCombo.Items.Count = 0 Then
                    GoTo plotDone
                End If


                ClearAllCurves(zg1)
                ' The FFT view clears the curves and then hands drawing to FFTon_Click with the
                ' same sender and arguments.
                FFTon_Click(sender, e)

            Else


            End If

        End If

plotDone:


        _MainStatusBar_Panel2.Text = "Done taking data"
        Exit Sub


' Sets only the status text; the buttons were never disabled on this path, so nothing needs
' restoring.
error_Renamed:

        _MainStatusBar_Panel2.Text = "Error taking data"

    End Sub

    ''' <summary>
    ''' Capture-and-save: runs FastData_Click and then appends a row through AddDataRow.
    ''' </summary>
    Public Sub TakeSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TakeSave.Click

        ' Repeats FastData_Click's buffer-size guard so nothing is captured or saved when the
        ' limit is reached.
        If CDbl(nDvalidRead.Text) * CDbl(ChannelCount.SelectedItem) >= 262144 * 2 Then

            Exit Sub

        End If

        ' FastData_Click reports no result, so AddDataRow runs even when the capture ended on its
        ' error label.
        Call FastData_Click(sender, e)

        ' The second argument to AddDataRow is True only when TakeSaveDataPath is empty.
        If TakeSaveDataPath = "" Then
            Call AddDataRow(TakeSaveDataPath, True)
        Else
            Call AddDataRow(TakeSaveDataPath, False)
        End If

    End Sub


End Class
