' Acquires a data set, either from TakeData or, when SimData is checked, from FakeData, then runs
' CalcDDCDataInfo, CalcNoise and FillSummaryList for the selected scale option and redraws the
' chart in whichever plot mode is checked. The z* check boxes hold the current plot mode,
' zChannelCombo holds the channel names copied from ddcData, and NumDataSets says how many entries
' are valid. The _ScaleOption_ radio buttons pick both the ScaleType for the calculations and the
' index 0 to 3 passed to ZedGCtrl. The plot-mode, overlay and scale handlers call one another to
' redraw, so changing one control can trigger several redraws through the events it raises.
Option Strict Off
Option Explicit On

Partial Friend Class Main_Renamed
    Inherits System.Windows.Forms.Form

#Region "Take Data Button"
    ''' <summary>
    ''' Runs the acquisition pipeline in a fixed order: size check, duration estimate, acquire,
    ''' scaling info, noise, summary, then plot. Any step that fails jumps to TakeDataError, which
    ''' reports the failure and re-enables the buttons.
    ''' </summary>
    Public Sub TakeAndPlotDataButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TakeAndPlotDataButton.Click
        Dim Y As Double
        Dim sT As ScaleType
        Dim ybits As Short

        ' Cleared first so that an early exit or a failed step leaves point data marked
        ' unavailable. It is set back to True only after the summary succeeds.
        PointDataAvailable = False
        ' Reads times channels must stay below 2^19 = 524288. For example, 4096 reads on 128
        ' channels gives exactly 524288 and returns here with no message or status change.
        If CDbl(nDvalidRead.Text) * CDbl(ChannelCount.SelectedItem) >= 2 ^ 19 Then
            Exit Sub
        End If

        ' Builds a duration estimate for the acquisition call. Clock frequency times 10^6 is
        ' divided by the clock counts of one conversion, inverted to get a time per conversion,
        ' then scaled by the clock count plus 2 and by the ignored plus read samples. Example: 10,
        ' integrate counts 1000 and 1000, clock counts 0 and 0, read 1000 and ignore 0 gives
        ' 1e7/2000 = 5000, then 1/5000 = 0.0002, times 2 = 0.0004, times 1000 = 0.4.
        Y = 10 ^ 6 * Val(MasterClkFreq.Text)
        ' Selection 0 counts only the integrate times. Any other selection also adds both wait
        ' times to the conversion cycle.
        If NonContSel.SelectedIndex = 0 Then
            Y = Y / (Val(ConvHighInt.Text) + Val(ConvLowInt.Text))
        Else
            Y = Y / (Val(ConvHighInt.Text) + Val(ConvLowInt.Text) + Val(CONVHighWait.Text) + Val(CONVLowWait.Text))
        End If
        Y = 1.0# / Y
        Y = Y * (Val(ClkCountHigh.Text) + Val(ClkCountLow.Text) + 2)
        Y = Y * (Val(nDvalidIgnore.Text) + Val(nDvalidRead.Text))


        ' Disabled because the DoEvents calls below let clicks through, and a second acquisition
        ' must not start mid-run. Both exit paths re-enable the buttons.
        TakeAndPlotDataButton.Enabled = False
        AverageOnlyTakeDataButton.Enabled = False
        Application.DoEvents()

        If SimData.Checked = False Then
            ' LastFunction keeps the result record, so the error exit can show which function
            ' failed and why.
            LastFunction = TakeData(Y + 1.0#, True) 'Put in a little pad just to be safe
            If LastFunction.ErrCode <> 0 Then GoTo TakeDataError

        Else
            LastFunction = FakeData(Y + 1.0#, True, 4096, 5.3)
            If LastFunction.ErrCode <> 0 Then GoTo TakeDataError

        End If


        ' Each scale option sets the ScaleType and a reference value: 4.096 for the three digital
        ' scales and VrefTextBox for pC. ybits packs the three bit boxes as a 3-bit number; for
        ' example, bits 1, 0, 1 give 4 + 0 + 1 = 5.
        If _ScaleOption_0.Checked Then
            sT = ScaleType.RawIntegerCodes
            Y = 4.096
            ybits = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)
            LastFunction = CalcDDCDataInfo(sT, Y, ybits, ddcData(0).Ybits, False)
        ElseIf _ScaleOption_1.Checked Then
            sT = ScaleType.PercentFullScale
            Y = 4.096
            ybits = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)
            LastFunction = CalcDDCDataInfo(sT, Y, ybits, ddcData(0).Ybits, False)
        ElseIf _ScaleOption_2.Checked Then
            sT = ScaleType.PPMofFullScale
            Y = 4.096
            ybits = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)
            LastFunction = CalcDDCDataInfo(sT, Y, ybits, ddcData(0).Ybits, False)
        Else
            sT = ScaleType.pC_ScaledToVref
            Y = Val(VrefTextBox.Text)
            ybits = Val(Bit11Text.Text) * 4 + Val(Bit10Text.Text) * 2 + Val(Bit9Text.Text)
            LastFunction = CalcDDCDataInfo(sT, Y, ybits, ddcData(0).Ybits, False)
        End If
        ' Any nonzero code is fatal at this step. After CalcNoise and FillSummaryList only
        ' negative codes abort, so a positive code from those two lets the run continue.
        If LastFunction.ErrCode <> 0 Then GoTo TakeDataError

        ' Uses the same option-to-ScaleType mapping as above, so noise is computed in the units
        ' just set up.
        If _ScaleOption_0.Checked Then
            sT = ScaleType.RawIntegerCodes
            LastFunction = CalcNoise(sT)
        ElseIf _ScaleOption_1.Checked Then
            sT = ScaleType.PercentFullScale
            LastFunction = CalcNoise(sT)
        ElseIf _ScaleOption_2.Checked Then
            sT = ScaleType.PPMofFullScale
            LastFunction = CalcNoise(sT)
        Else
            sT = ScaleType.pC_ScaledToVref
            LastFunction = CalcNoise(sT)
        End If

        If LastFunction.ErrCode < 0 Then GoTo TakeDataError
        Application.DoEvents()


        If _ScaleOption_0.Checked Then
            sT = ScaleType.RawIntegerCodes
            LastFunction = FillSummaryList(sT)
        ElseIf _ScaleOption_1.Checked Then
            sT = ScaleType.PercentFullScale
            LastFunction = FillSummaryList(sT)
        ElseIf _ScaleOption_2.Checked Then
            sT = ScaleType.PPMofFullScale
            LastFunction = FillSummaryList(sT)
        Else
            sT = ScaleType.pC_ScaledToVref
            LastFunction = FillSummaryList(sT)
        End If


        If LastFunction.ErrCode < 0 Then GoTo TakeDataError
        Application.DoEvents()

        ' Reached only when acquisition, scaling info, noise and summary have all succeeded.
        PointDataAvailable = True

        ' Plotting happens only with UseGraph checked. The first checked mode in this chain wins,
        ' and if none is checked nothing is drawn.
        If UseGraph.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' Candlestick mode always rebuilds the channel list, because it plots every channel.
            If zAllChannelsCandlestick.Checked Then
                RepopulateButton_Click(eventSender, eventArgs)
                If zChannelCombo.Items.Count < 1 Then GoTo DoneNoErr
                ZedGCtrl.ClearAllCurves(zg1)
                ' The scale index passed to the plotting code follows the radio order: 0 raw
                ' codes, 1 percent, 2 PPM, 3 pC.
                If _ScaleOption_0.Checked Then
                    ZedGCtrl.AllChannelCandlestickPlot(zg1, 0, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_1.Checked Then
                    ZedGCtrl.AllChannelCandlestickPlot(zg1, 1, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_2.Checked Then
                    ZedGCtrl.AllChannelCandlestickPlot(zg1, 2, ABoverlay.Checked, ddcData(0).Ybits)
                Else
                    ZedGCtrl.AllChannelCandlestickPlot(zg1, 3, ABoverlay.Checked, ddcData(0).Ybits)
                End If
            ElseIf zSingleChannelLinePlot.Checked Then
                ' The list is rebuilt only when its size disagrees with the data, so the channel
                ' the user picked stays selected between runs. The "No Data" placeholder (one item
                ' when NumDataSets is 0) also counts as a mismatch.
                If zChannelCombo.Items.Count <> NumDataSets Then
                    RepopulateButton_Click(eventSender, eventArgs)
                End If
                If zChannelCombo.Items.Count < 1 Then GoTo DoneNoErr
                ZedGCtrl.ClearAllCurves(zg1)
                If _ScaleOption_0.Checked Then
                    ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 0, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_1.Checked Then
                    ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 1, ABoverlay.Checked, ddcData(0).Ybits)
                ElseIf _ScaleOption_2.Checked Then
                    ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 2, ABoverlay.Checked, ddcData(0).Ybits)
                Else
                    ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 3, ABoverlay.Checked, ddcData(0).Ybits)
                End If
            ElseIf zSingleChannelOutputCodeHistogram.Checked Then
                zSingleChannelOutputCodeHistogram.Checked = True
                ' Rebuilds when the count differs from NumDataSets or the list is empty.
                If Not (zChannelCombo.Items.Count = NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
                    RepopulateButton_Click(eventSender, eventArgs)
                End If
                If zChannelCombo.Items.Count = 0 Then GoTo DoneNoErr
                ZedGCtrl.ClearAllCurves(zg1)
                ' The histogram is always in raw codes. If this radio was not already checked, its
                ' CheckedChanged handler runs here, redraws the histogram and recomputes noise and
                ' summary before the plot call below.
                _ScaleOption_0.Checked = True
                ZedGCtrl.SingleChannelOutputCodeHistogramPlot(zg1, zChannelCombo.SelectedItem.ToString, ABoverlay.Checked)
            ElseIf zNoiseBarPlot.Checked Then
                zNoiseBarPlot.Checked = True
                If Not (zChannelCombo.Items.Count = NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
                    RepopulateButton_Click(eventSender, eventArgs)
                End If
                If zChannelCombo.Items.Count = 0 Then GoTo DoneNoErr
                ZedGCtrl.ClearAllCurves(zg1)
                _ScaleOption_0.Checked = True
                ZedGCtrl.PlotNoiseBars(zg1, ABoverlay.Checked, NoisePlotRMSRadio.Checked, NoisePlotPkPkRadio.Checked)
            ElseIf zFFTPlot.Checked Then
                zFFTPlot.Checked = True
                If Not (zChannelCombo.Items.Count = NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
                    RepopulateButton_Click(eventSender, eventArgs)
                End If
                If zChannelCombo.Items.Count = 0 Then GoTo DoneNoErr
                ZedGCtrl.ClearAllCurves(zg1)
                ' FFT drawing is delegated to FFTon_Click, which reads the current combo selection
                ' and CB2.
                FFTon_Click(eventSender, eventArgs)
            Else
                'Assume time domain
            End If
        End If
' Normal exit, also taken when there is no channel to plot.
DoneNoErr:

        TakeAndPlotDataButton.Enabled = True
        AverageOnlyTakeDataButton.Enabled = True

        MainStatusBar.Items(1).Text = "Done Taking Data."

        Application.DoEvents()
        Exit Sub
' Shows the failing function's name and message from LastFunction and restores both buttons.
TakeDataError:
        MainStatusBar.Items(1).Text = "Error Taking Data."

        MsgBox(LastFunction.FunctionName & ": " & LastFunction.ErrMessage)
        TakeAndPlotDataButton.Enabled = True
        AverageOnlyTakeDataButton.Enabled = True
        Exit Sub
DoneErr:

    End Sub
#End Region


#Region "Loop Check Box"
    ''' <summary>
    ''' While the box stays checked, FastData_Click runs repeatedly. DoEvents lets the user uncheck
    ''' the box, which ends the loop. The nested CheckedChanged call raised by unchecking sees
    ''' Checked False and returns at once.
    ''' </summary>
    Private Sub LoopDataCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoopDataCheck.CheckedChanged


        Application.DoEvents()

        Do While LoopDataCheck.Checked
            Application.DoEvents()
            FastData_Click(sender, e)
            Application.DoEvents()

        Loop
        Application.DoEvents()

    End Sub
#End Region

#Region "CandleStick"
    ''' <summary>
    ''' Switches to the candlestick mode, sets CB2 to its single description and plots all channels
    ''' in the current scale.
    ''' </summary>
    Private Sub AllChannelsCandlestickButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllChannelsCandlestickButton.Click

        zAllChannelsCandlestick.Checked = True
        CB2.Items.Clear()
        CB2.Items.Add("Offset Average and Noise vs Channel")
        CB2.SelectedIndex = 0

        ZedGCtrl.ClearAllCurves(zg1)
        If _ScaleOption_0.Checked Then
            ZedGCtrl.AllChannelCandlestickPlot(zg1, 0, ABoverlay.Checked, ddcData(0).Ybits)
        ElseIf _ScaleOption_1.Checked Then
            ZedGCtrl.AllChannelCandlestickPlot(zg1, 1, ABoverlay.Checked, ddcData(0).Ybits)
        ElseIf _ScaleOption_2.Checked Then
            ZedGCtrl.AllChannelCandlestickPlot(zg1, 2, ABoverlay.Checked, ddcData(0).Ybits)
        Else
            ZedGCtrl.AllChannelCandlestickPlot(zg1, 3, ABoverlay.Checked, ddcData(0).Ybits)
        End If


    End Sub
#End Region

#Region "RepopulateButton_Click"
    ''' <summary>
    ''' Fills the combo with ddcData names for indices 0 to NumDataSets-1, or with a single "No
    ''' Data" entry, so it is never empty afterward. Setting SelectedIndex after Clear raises
    ''' zChannelCombo_SelectedIndexChanged, which redraws in single-channel, histogram or FFT mode.
    ''' </summary>
    Public Sub RepopulateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepopulateButton.Click
        Dim i As Integer
        zChannelCombo.Items.Clear()
        If NumDataSets > 0 Then
            For i = 0 To (NumDataSets - 1)
                zChannelCombo.Items.Add(ddcData(i).Name)
            Next
        Else
            zChannelCombo.Items.Add("No Data")
        End If

        zChannelCombo.SelectedIndex = 0
        Application.DoEvents()

    End Sub
#End Region

#Region "Select By Cursor Lablel or Button"
    ''' <summary>
    ''' Switches to the single-channel time-domain plot for the channel selected in the combo.
    ''' </summary>
    Private Sub SingleChannelLinePlotButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SingleChannelLinePlotButton.Click

        zSingleChannelLinePlot.Checked = True
        CB2.Items.Clear()
        CB2.Items.Add("Time Domain, X is sample number")
        CB2.SelectedIndex = 0

        ' Rebuilds only when the list has more items than data sets, such as a stale longer list,
        ' or when it is empty. A shorter list is kept as is.
        If (zChannelCombo.Items.Count > NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
            RepopulateButton_Click(sender, e)
        End If
        If zChannelCombo.Items.Count = 0 Then Exit Sub
        ZedGCtrl.ClearAllCurves(zg1)
        If _ScaleOption_0.Checked Then
            ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 0, ABoverlay.Checked, ddcData(0).Ybits)
        ElseIf _ScaleOption_1.Checked Then
            ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 1, ABoverlay.Checked, ddcData(0).Ybits)
        ElseIf _ScaleOption_2.Checked Then
            ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 2, ABoverlay.Checked, ddcData(0).Ybits)
        Else
            ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 3, ABoverlay.Checked, ddcData(0).Ybits)
        End If

    End Sub

    ''' <summary>
    ''' Redraws for the newly selected channel in the modes that plot one channel. Candlestick and
    ''' noise-bar modes ignore the selection.
    ''' </summary>
    Public Sub zChannelCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zChannelCombo.SelectedIndexChanged
        If zSingleChannelLinePlot.Checked Then
            If (zChannelCombo.Items.Count > NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
                RepopulateButton_Click(sender, e)
            End If
            If zChannelCombo.Items.Count = 0 Then Exit Sub
            ZedGCtrl.ClearAllCurves(zg1)
            If _ScaleOption_0.Checked Then
                ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 0, ABoverlay.Checked, ddcData(0).Ybits)
            ElseIf _ScaleOption_1.Checked Then
                ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 1, ABoverlay.Checked, ddcData(0).Ybits)
            ElseIf _ScaleOption_2.Checked Then
                ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 2, ABoverlay.Checked, ddcData(0).Ybits)
            Else
                ZedGCtrl.SingleChannelLinePlot(zg1, zChannelCombo.SelectedItem.ToString, 3, ABoverlay.Checked, ddcData(0).Ybits)
            End If
        ElseIf zSingleChannelOutputCodeHistogram.Checked Then
            If (zChannelCombo.Items.Count > NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
                RepopulateButton_Click(sender, e)
            End If
            If zChannelCombo.Items.Count = 0 Then Exit Sub
            ZedGCtrl.ClearAllCurves(zg1)
            ' Forces raw codes to match the histogram, with the same CheckedChanged side effect as
            ' in the take-data path.
            _ScaleOption_0.Checked = True
            ZedGCtrl.SingleChannelOutputCodeHistogramPlot(zg1, zChannelCombo.SelectedItem.ToString, ABoverlay.Checked)
        ElseIf zFFTPlot.Checked Then
            zFFTPlot.Checked = True
            If Not (zChannelCombo.Items.Count = NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
                RepopulateButton_Click(sender, e)
            End If
            If zChannelCombo.Items.Count = 0 Then Exit Sub
            ZedGCtrl.ClearAllCurves(zg1)
            FFTon_Click(sender, e)
        End If
    End Sub

#End Region

#Region "SingleChannelOutputCodeHistogramButton_Click"
    ''' <summary>
    ''' Switches to the code-occurrence histogram for the selected channel, always in raw codes.
    ''' </summary>
    Private Sub SingleChannelOutputCodeHistogramButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SingleChannelOutputCodeHistogramButton.Click

        zSingleChannelOutputCodeHistogram.Checked = True
        CB2.Items.Clear()
        CB2.Items.Add("Occurance of Code vs. Code")
        CB2.SelectedIndex = 0

        If (zChannelCombo.Items.Count > NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
            RepopulateButton_Click(sender, e)
        End If
        If zChannelCombo.Items.Count = 0 Then Exit Sub
        ZedGCtrl.ClearAllCurves(zg1)
        _ScaleOption_0.Checked = True
        ZedGCtrl.SingleChannelOutputCodeHistogramPlot(zg1, zChannelCombo.SelectedItem.ToString, ABoverlay.Checked)

    End Sub

    ''' <summary>
    ''' Redraws the current mode with the new overlay setting. In noise-bar, FFT or no mode, it
    ''' instead clears the chart and the channel list, so the next plot call rebuilds the list
    ''' because its count is 0.
    ''' </summary>
    Private Sub ABoverlay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABoverlay.CheckedChanged

        If zAllChannelsCandlestick.Checked Then
            AllChannelsCandlestickButton_Click(sender, e)
        ElseIf zSingleChannelLinePlot.Checked Then
            SingleChannelLinePlotButton_Click(sender, e)
        ElseIf zSingleChannelOutputCodeHistogram.Checked Then
            SingleChannelOutputCodeHistogramButton_Click(sender, e)
        Else
            ZedGCtrl.ClearAllCurves(zg1)
            zChannelCombo.Items.Clear()
        End If


    End Sub
#End Region

#Region "FFT Control"

    ''' <summary>
    ''' In FFT mode, a change in CB2 reruns the FFT plot for the selected channel. In other modes
    ''' the handler does nothing, so filling CB2 from the mode buttons does not replot.
    ''' </summary>
    Private Sub CB2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB2.SelectedIndexChanged
        If zFFTPlot.Checked Then 'redo the FFT if the CB selection changes
            If Not (zChannelCombo.Items.Count = NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
                RepopulateButton_Click(sender, e)
            End If
            If zChannelCombo.Items.Count = 0 Then Exit Sub
            ZedGCtrl.ClearAllCurves(zg1)
            FFTon_Click(sender, e)
        End If

    End Sub
#End Region

#Region "NoiseBarPlot Control"
    ''' <summary>
    ''' Switches to the noise-bar mode. The RMS and peak-to-peak radio states are passed through to
    ''' choose what the bars show.
    ''' </summary>
    Private Sub NoiseBarPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoiseBarPlot.Click

        zNoiseBarPlot.Checked = True

        CB2.Items.Clear()
        CB2.Items.Add("RMS Noise vs. Channel")
        CB2.SelectedIndex = 0

        ' The combo is checked only so the plot is skipped when there is no list. The noise bars
        ' themselves do not use the selected channel.
        If (zChannelCombo.Items.Count > NumDataSets) Or (zChannelCombo.Items.Count = 0) Then
            RepopulateButton_Click(sender, e)
        End If
        If zChannelCombo.Items.Count = 0 Then Exit Sub
        ZedGCtrl.ClearAllCurves(zg1)
        ZedGCtrl.PlotNoiseBars(zg1, ABoverlay.Checked, NoisePlotRMSRadio.Checked, NoisePlotPkPkRadio.Checked)

    End Sub
#End Region

#Region "Digital Sensitivity Scaling Check Box"
    ''' <summary>
    ''' Runs whenever this radio's checked state changes in either direction, and reads whichever
    ''' option is checked now. It redraws the current mode first, then recomputes noise and the
    ''' summary in the new units.
    ''' </summary>
    Private Sub _ScaleOption_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ScaleOption_0.CheckedChanged

        If zAllChannelsCandlestick.Checked Then
            AllChannelsCandlestickButton_Click(sender, e)
        ElseIf zSingleChannelLinePlot.Checked Then
            SingleChannelLinePlotButton_Click(sender, e)
        ElseIf zSingleChannelOutputCodeHistogram.Checked Then
            SingleChannelOutputCodeHistogramButton_Click(sender, e)
        Else
            ZedGCtrl.ClearAllCurves(zg1)
            zChannelCombo.Items.Clear()
        End If

        ' With no data sets, only the redraw above happens; there is nothing to recompute.
        If NumDataSets < 1 Then Exit Sub
        Dim sT As ScaleType
        If _ScaleOption_0.Checked Then
            sT = ScaleType.RawIntegerCodes
            LastFunction = CalcNoise(sT)
        ElseIf _ScaleOption_1.Checked Then
            sT = ScaleType.PercentFullScale
            LastFunction = CalcNoise(sT)
        ElseIf _ScaleOption_2.Checked Then
            sT = ScaleType.PPMofFullScale
            LastFunction = CalcNoise(sT)
        Else
            sT = ScaleType.pC_ScaledToVref
            LastFunction = CalcNoise(sT)
        End If
        ' A negative code just skips the rest; nothing is shown to the user from this handler.
        If LastFunction.ErrCode < 0 Then GoTo DoneErr
        Application.DoEvents()

        If _ScaleOption_0.Checked Then
            sT = ScaleType.RawIntegerCodes
            LastFunction = FillSummaryList(sT)
        ElseIf _ScaleOption_1.Checked Then
            sT = ScaleType.PercentFullScale
            LastFunction = FillSummaryList(sT)
        ElseIf _ScaleOption_2.Checked Then
            sT = ScaleType.PPMofFullScale
            LastFunction = FillSummaryList(sT)
        Else
            sT = ScaleType.pC_ScaledToVref
            LastFunction = FillSummaryList(sT)
        End If
        If LastFunction.ErrCode < 0 Then GoTo DoneErr
        Application.DoEvents()
DoneErr:
    End Sub

    ''' <summary>
    ''' Mirrors the option 0 handler, so the same redraw and recalculation run when this option
    ''' changes.
    ''' </summary>
    Private Sub _ScaleOption_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ScaleOption_1.CheckedChanged
        'Same as the above
        If zAllChannelsCandlestick.Checked Then
            AllChannelsCandlestickButton_Click(sender, e)
        ElseIf zSingleChannelLinePlot.Checked Then
            SingleChannelLinePlotButton_Click(sender, e)
        ElseIf zSingleChannelOutputCodeHistogram.Checked Then
            SingleChannelOutputCodeHistogramButton_Click(sender, e)
        Else
            ZedGCtrl.ClearAllCurves(zg1)
            zChannelCombo.Items.Clear()
        End If

        If NumDataSets < 1 Then Exit Sub
        Dim sT As ScaleType
        If _ScaleOption_0.Checked Then
            sT = ScaleType.RawIntegerCodes
            LastFunction = CalcNoise(sT)
        ElseIf _ScaleOption_1.Checked Then
            sT = ScaleType.PercentFullScale
            LastFunction = CalcNoise(sT)
        ElseIf _ScaleOption_2.Checked Then
            sT = ScaleType.PPMofFullScale
            LastFunction = CalcNoise(sT)
        Else
            sT = ScaleType.pC_ScaledToVref
            LastFunction = CalcNoise(sT)
        End If
        If LastFunction.ErrCode < 0 Then GoTo DoneErr
        Application.DoEvents()
        If _ScaleOption_0.Checked Then
            sT = ScaleType.RawIntegerCodes
            LastFunction = FillSummaryList(sT)
        ElseIf _ScaleOption_1.Checked Then
            sT = ScaleType.PercentFullScale
            LastFunction = FillSummaryList(sT)
        ElseIf _ScaleOption_2.Checked Then
            sT = ScaleType.PPMofFullScale
            LastFunction = FillSummaryList(sT)
        Else
            sT = ScaleType.pC_ScaledToVref
            LastFunction = FillSummaryList(sT)
        End If

        If LastFunction.ErrCode < 0 Then GoTo DoneErr
        Application.DoEvents()
' Shared exit for both the failure and success paths of the recalculation.
DoneErr:


    End Sub

#End Region


End Class
