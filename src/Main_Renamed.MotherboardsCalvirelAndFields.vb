' Handles a set of controls on the main form: it scans for USB devices into a selection list,
' turns the multi-board controls on or off, passes instrument actions on to the Instruments form,
' and sends fixed command strings over USB for reset and relay control. The FFT button windows the
' selected dataset from ddcData and transforms it in the shared FFTY array. It plots the lower
' half of the spectrum in relative dB on the zg1 ZedGraph pane. Each timing and configuration
' field re-runs EvaluateDerivedParameters when it is validated, and the conversion timing fields
' also re-check the non-continuous mode. The handlers share class-level state such as USBdev,
' ddcData, NumDataSets and FFTY.
Option Strict Off
Option Explicit On
Imports System.collections

Imports Microsoft.VisualBasic.Compatibility
Imports NationalInstruments

Partial Friend Class Main_Renamed
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists detected USB devices in MotherboardCombo and sets USBdev. It allocates one array per
    ''' descriptor field and passes the first element of each to ReadDeviceDescriptors. The return
    ''' value is the number of devices found, and zero or less counts as none.
    ''' </summary>
    Private Sub ScanForMotherboards_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ScanForMotherboards.Click
        Dim result As Short
        ' Dim x(18) in Visual Basic makes 19 elements, indexed 0 to 18, so each descriptor array
        ' below holds room for 19 devices.
        Dim ARRAY_DIMENSION As Short = 18
        Dim Index As Short
        Dim USBdevID(1) As Short
        Dim nUsbPortNumber(ARRAY_DIMENSION) As Short
        Dim nDeviceClassCode(ARRAY_DIMENSION) As Short
        Dim nDeviceSubClass(ARRAY_DIMENSION) As Integer
        Dim nDeviceProtocol(ARRAY_DIMENSION) As Short
        Dim nMaxPacketSize0(ARRAY_DIMENSION) As Short
        Dim nVendorID(ARRAY_DIMENSION) As Short
        Dim nProductID(ARRAY_DIMENSION) As Short
        Dim bcdDevice(ARRAY_DIMENSION) As Integer
        Dim iManufacturer(ARRAY_DIMENSION) As Integer
        Dim iProduct(ARRAY_DIMENSION) As Integer
        Dim iSerialNumber(ARRAY_DIMENSION) As Short
        Dim nNumberConfigurations(ARRAY_DIMENSION) As Short
        Dim nNumberInterfaces(ARRAY_DIMENSION) As Short
        Dim nResultCode(ARRAY_DIMENSION) As Short

        USBdevID(0) = 0

        'init the device arrays
        For Index = 0 To ARRAY_DIMENSION - 1
            nUsbPortNumber(Index) = 0
            nDeviceClassCode(Index) = 0
            nDeviceSubClass(Index) = 0
            nDeviceProtocol(Index) = 0
            nMaxPacketSize0(Index) = 0
            nVendorID(Index) = 0
            nProductID(Index) = 0
            bcdDevice(Index) = 0
            iManufacturer(Index) = 0
            iProduct(Index) = 0
            iSerialNumber(Index) = 0
            nNumberConfigurations(Index) = 0
            nNumberInterfaces(Index) = 0
            nResultCode(Index) = 0
        Next Index

        ' Each argument is a single element passed ByRef, so ReadDeviceDescriptors gets a
        ' reference to the start of each array.
        result = ReadDeviceDescriptors(USBdevID(0), nUsbPortNumber(0), nDeviceClassCode(0), nDeviceSubClass(0), nDeviceProtocol(0), nMaxPacketSize0(0), nVendorID(0), nProductID(0), bcdDevice(0), iManufacturer(0), iProduct(0), iSerialNumber(0), nNumberConfigurations(0), nNumberInterfaces(0), nResultCode(0))

        If result <= 0 Then
            MainStatusBar.Items.Item(1).Text = "No USB devices detected"
            MotherboardCombo.Items.Clear()
            ' -1 in USBdev marks that no device is selected.
            USBdev = -1
        Else
            MainStatusBar.Items.Item(1).Text = Str(result) & " USB devices detected"
            MotherboardCombo.Items.Clear()
            ' The combo holds only the position numbers as text. For example, a result of 3 gives
            ' the entries "0", "1" and "2".
            For Index = 0 To result - 1
                MotherboardCombo.Items.Add(VB6.Format(Index))
            Next Index
            MotherboardCombo.SelectedIndex = 0
            ' USBdev takes the item data of the selected entry, which is always the first one
            ' right after a scan.
            USBdev = VB6.GetItemData(MotherboardCombo, MotherboardCombo.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' The board list and the scan button can be used only while the multiple-motherboards box is
    ''' checked. Unchecking it disables both but leaves USBdev as it was.
    ''' </summary>
    Private Sub UsingMultipleMotherboards_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UsingMultipleMotherboards.CheckStateChanged

        If UsingMultipleMotherboards.CheckState = System.Windows.Forms.CheckState.Checked Then
            MotherboardCombo.Enabled = True
            ScanForMotherboards.Enabled = True
        Else
            MotherboardCombo.Enabled = False
            ScanForMotherboards.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The Instruments form is shown first if it is hidden, and then its own handler runs with the
    ''' same sender and event arguments. LocalCalvirel_Click below follows the same pattern.
    ''' </summary>
    Public Sub InitializeCalvirel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InitializeCalvirel.Click

        If Not Instruments.Visible Then Instruments.Show()

        Instruments.Calvirel01Initialize_Click(eventSender, eventArgs)
    End Sub

    Public Sub LocalCalvirel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LocalCalvirel.Click
        If Not Instruments.Visible Then Instruments.Show()

        Instruments.Calvirel01Local_Click(eventSender, eventArgs)
    End Sub

    Public Sub SetVCalvirel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetVCalvirel.Click
        ' The voltage text is copied into the Instruments form's field before the call, so that
        ' form shows the value even if setting it fails.
        Instruments.Calvirel01Vtext.Text = CalvirelVoltageText.Text

        ' "-999.999" is the value CalvirelSetV returns on failure. Val turns non-numeric text into
        ' 0, so that value is what gets sent.
        If CalvirelSetV(1, Val(CalvirelVoltageText.Text)) = "-999.999" Then
            MsgBox("Error setting voltage on calvirel")
        End If
    End Sub

    ''' <summary>
    ''' Plots the magnitude spectrum of the selected dataset. The sample count comes from
    ''' nDvalidRead, the window comes from CB2, and the bin width comes from the clock and
    ''' conversion fields.
    ''' </summary>
    Private Sub FFTon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FFTon.Click

        ' With no point data there is nothing to transform, so the graph and titles are left
        ' untouched.
        If PointDataAvailable = False Then Exit Sub

        zg1.GraphPane.Title.Text = "FFT"
        zg1.GraphPane.XAxis.Title.Text = "Frequency Bins (based on MClk MHz) [Hz]"
        zg1.GraphPane.YAxis.Title.Text = "[relative dB]"

        ' Setting Checked to True raises zFFTPlot_CheckedChanged, which fills CB2 with the same
        ' five entries. The list therefore ends the same either way, with the first entry
        ' selected.
        If zFFTPlot.Checked = False Then
            zFFTPlot.Checked = True
            CB2.Items.Clear()
            CB2.Items.Add("FFT, Rectangular Windowing")
            CB2.Items.Add("FFT, Hamming Windowing")
            CB2.Items.Add("FFT, Blackman Windowing")
            CB2.Items.Add("FFT, Blackman Harris Windowing")
            CB2.Items.Add("FFT, Continuous 5th Derivative Windowing")
            CB2.SelectedIndex = 0
        End If

        Dim i As Integer, logarg As Double
        Dim Masterfreq, y1, y2, m2, m1, overall As Double
        Dim samples As Short, findex As Integer, pointIndex As Integer

        Dim MyLineItem As ZedGraph.LineItem

        ' DoEvents lets the cleared graph repaint before the transform work begins.
        ZedGCtrl.ClearAllCurves(zg1)
        System.Windows.Forms.Application.DoEvents()

        'Check the Channel Listing
        If zChannelCombo.Items.Count = 0 Or (zChannelCombo.Items.Count <> NumDataSets) Then RepopulateButton_Click(eventSender, eventArgs)
        If zChannelCombo.Items.Count = 0 Then Exit Sub

        Dim plotdata As New ZedGraph.PointPairList

        Dim index As Integer = 0

        For i = 0 To NumDataSets - 1
            If VB6.GetItemString(zChannelCombo, zChannelCombo.SelectedIndex) = ddcData(i).Name Then index = i   'Here For Selected Dataset
        Next i

        ' These checks run in rising order, so the last one that passes wins. samples ends as the
        ' largest power of two that is at most half of nDvalidRead. For example, 3000 passes the
        ' 2048 check but not the 4096 check, so samples = 1024. Values below 4 leave samples at 0,
        ' and the largest result is 16384.
        If Val(nDvalidRead.Text) >= 4 Then
            samples = 2
        End If

        If Val(nDvalidRead.Text) >= 8 Then
            samples = 4
        End If

        If Val(nDvalidRead.Text) >= 16 Then
            samples = 8
        End If

        If Val(nDvalidRead.Text) >= 32 Then
            samples = 16
        End If

        If Val(nDvalidRead.Text) >= 64 Then
            samples = 32
        End If

        If Val(nDvalidRead.Text) >= 128 Then
            samples = 64
        End If

        If Val(nDvalidRead.Text) >= 256 Then
            samples = 128
        End If

        If Val(nDvalidRead.Text) >= 512 Then
            samples = 256
        End If

        If Val(nDvalidRead.Text) >= 1024 Then
            samples = 512
        End If

        If Val(nDvalidRead.Text) >= 2048 Then
            samples = 1024
        End If

        If Val(nDvalidRead.Text) >= 4096 Then
            samples = 2048
        End If

        If Val(nDvalidRead.Text) >= 8192 Then
            samples = 4096
        End If

        If Val(nDvalidRead.Text) >= 16384 Then
            samples = 8192
        End If

        If Val(nDvalidRead.Text) >= 32768 Then
            samples = 16384
        End If

        ' These arrays run from 0 to samples, one more than needed. myLabels holds one label for
        ' each plotted point, 0 to samples/2 - 1.
        Dim frequency(samples) As Double
        Dim fftWindow(samples) As Double
        Dim window(samples) As Double
        Dim origy(samples) As Double
        Dim myLabels(samples / 2 - 1) As String

        ' FFTY is resized to samples + 1 because FFT uses indices 1 to samples.
        ReDim FFTY(samples)

        ' The window is picked by comparing the selected CB2 text exactly. If no text matches,
        ' window stays all zeros and every input sample is multiplied by zero.
        If VB6.GetItemString(CB2, CB2.SelectedIndex) = "FFT, Rectangular Windowing" Then
            For i = 0 To samples - 1
                window(i) = 1
            Next i
        ElseIf VB6.GetItemString(CB2, CB2.SelectedIndex) = "FFT, Hamming Windowing" Then
            ' overall is the phase step 2π/N. For example, with N = 8 at i = 2 the cosine is
            ' cos(π/2) = 0, so the Hamming weight is 0.54.
            overall = 2 * PI / samples
            For i = 0 To samples - 1
                window(i) = 0.54 - 0.46 * Math.Cos(overall * i)
            Next i
        ElseIf VB6.GetItemString(CB2, CB2.SelectedIndex) = "FFT, Blackman Windowing" Then
            overall = 2 * PI / samples
            For i = 0 To samples - 1
                window(i) = 0.42 - 0.5 * Math.Cos(overall * i) + 0.08 * Math.Cos(2 * overall * i)
            Next i
        ElseIf VB6.GetItemString(CB2, CB2.SelectedIndex) = "FFT, Blackman Harris Windowing" Then
            overall = 2 * PI / samples
            For i = 0 To samples - 1
                window(i) = 0.35875 - 0.48829 * Math.Cos(overall * i) + 0.14128 * Math.Cos(2 * overall * i) - 0.01168 * Math.Cos(3 * overall * i)
            Next i
        ElseIf VB6.GetItemString(CB2, CB2.SelectedIndex) = "FFT, Continuous 5th Derivative Windowing" Then
            ' The coefficients cancel at the ends and add to one in the middle. At i = 0 the
            ' weight is 0.3125 - 0.46875 + 0.1875 - 0.03125 = 0, and at i = N/2 it is 0.3125 +
            ' 0.46875 + 0.1875 + 0.03125 = 1.
            For i = 0 To samples - 1
                window(i) = 0.3125 - 0.46875 * Math.Cos(2 * PI * i / samples) + 0.1875 * Math.Cos(4 * PI * i / samples) - 0.03125 * Math.Cos(6 * PI * i / samples)
            Next i
        End If

        ' findex is used directly as an index into ddcData. This relies on zChannelCombo listing
        ' the datasets in the same order as ddcData.
        findex = zChannelCombo.SelectedIndex    'Define Index for this Dataset

        If findex = -1 Then
            MsgBox("No Data, Exiting...")
            Exit Sub
        End If

        ' Each sample is multiplied by its window weight and stored as the real part, with the
        ' imaginary part set to zero. The index is shifted by one to fit the 1-based layout of
        ' FFTY.
        For i = 0 To samples - 1
            FFTY(i + 1).X = ddcData(findex).Ydat(i) * window(i)
            FFTY(i + 1).Y = 0
        Next i

        FFT(FFTY, samples)

        ' The sample rate is worked out here. overall is first the divided clock,
        ' Masterfreq/(m1+m2) in MHz. m1 and m2 are then reused as the low and high conversion
        ' periods in seconds, and overall becomes 1/(m1+m2) in Hz. logarg is the width of one bin.
        ' For example, Masterfreq 100 with both clock counts at 4 gives 10 MHz. Both conversion
        ' values at 9 then give 1 µs + 1 µs, which is 500000 Hz. With 1024 samples, each bin is
        ' 488.28125 Hz wide.
        Masterfreq = Val(MasterClkFreq.Text)
        m1 = Val(ClkCountLow.Text) + 1
        m2 = Val(ClkCountHigh.Text) + 1
        y1 = Val(ConvLowInt.Text) + 1
        y2 = Val(ConvHighInt.Text) + 1
        overall = Masterfreq / (m1 + m2)
        m1 = 1 / (overall * 1000000) * y1
        m2 = 1 / (overall * 1000000) * y2
        overall = 1 / (m2 + m1)
        logarg = overall / samples

        ' FFT works on FFTY(1) to FFTY(samples) and puts bin k in FFTY(k + 1). Bin 0 is plotted
        ' with scale 0.2 / samples, the others with 1 / (2.5 * samples), so plotted point i shows
        ' bin i. Values are 20 * log10 of the magnitude, which gives relative dB.
        origy(0) = 20 * ProMathLib.log10(0.2 * Math.Pow((Math.Pow(FFTY(1).X, 2) + Math.Pow(FFTY(1).Y, 2)), 0.5) / samples)
        frequency(0) = 0

        ' Only bins 1 to samples/2 - 1 are plotted, since the upper half of a real-input FFT
        ' mirrors the lower half. For example, 1024 samples give 512 plotted points, counting bin
        ' 0.
        For i = 1 To samples / 2 - 1
            origy(i) = 20 * ProMathLib.log10(Math.Pow((Math.Pow(FFTY(i + 1).X, 2) + Math.Pow(FFTY(i + 1).Y, 2)), 0.5) / (2.5 * samples))
            frequency(i) = i * logarg
            myLabels(i) = Format(i * logarg, "0.0")
        Next i

        For pointIndex = 0 To samples / 2 - 1
            plotdata.Add(frequency(pointIndex), origy(pointIndex))
        Next

        ' The X axis is set to text type, so its labels come from myLabels, each formatted as a
        ' frequency with one decimal place.
        zg1.GraphPane.XAxis.Type = ZedGraph.AxisType.Text
        zg1.GraphPane.XAxis.Scale.TextLabels = myLabels

        MyLineItem = zg1.GraphPane.AddCurve("FFT", plotdata, System.Drawing.Color.DarkMagenta)
        MyLineItem.Symbol.Fill = New ZedGraph.Fill(Color.DarkMagenta)
        MyLineItem.Symbol.Size = 3


        zg1.GraphPane.Chart.Fill = New ZedGraph.Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)
        zg1.GraphPane.Fill = New ZedGraph.Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)

        ' AxisChange recomputes the axis scales for the new curve, and Invalidate makes the
        ' control repaint.
        zg1.AxisChange()
        zg1.Invalidate()
        System.Windows.Forms.Application.DoEvents()

        ' Only the local arrays are erased. FFTY keeps the transformed data after the handler
        ' returns.
        Erase frequency
        Erase origy
        Erase fftWindow
        Erase window


    End Sub

    ''' <summary>
    ''' Rebuilds the window list with the first entry selected on every change of the checkbox,
    ''' whether it is being checked or unchecked.
    ''' </summary>
    Private Sub zFFTPlot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zFFTPlot.CheckedChanged
        CB2.Items.Clear()
        CB2.Items.Add("FFT, Rectangular Windowing")
        CB2.Items.Add("FFT, Hamming Windowing")
        CB2.Items.Add("FFT, Blackman Windowing")
        CB2.Items.Add("FFT, Blackman Harris Windowing")
        CB2.Items.Add("FFT, Continuous 5th Derivative Windowing")
        CB2.SelectedIndex = 0
    End Sub

    Private Sub ResetCONV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetCONV.Click
        Dim Command As String
        Dim res As Integer

        ' This fixed string of space-separated hexadecimal words is passed to SendCommandToUSB as
        ' it stands.
        Command = "0000 0000 0000 0000 5600 0000 5601 0000"
        res = SendCommandToUSB(Command)
    End Sub

    ''' <summary>
    ''' A return value of 0 from SendCommandToUSB counts as success. Only then does the code wait
    ''' Wait_Time(100) before reporting that the relay is set. OpenRelay_Click differs only in its
    ''' third word, EA00 instead of EA01.
    ''' </summary>
    Public Sub CloseRelay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseRelay.Click
        Dim Command As String
        Dim res As Integer

        Command = "0000 0000 EA01 0000 0000"
        res = SendCommandToUSB(Command)
        If res = 0 Then
            Wait_Time(100)

            Me._MainStatusBar_Panel2.Text = "Relay Set"
        Else
            Me._MainStatusBar_Panel2.Text = "Error Setting Relay"
        End If
    End Sub

    Public Sub OpenRelay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenRelay.Click
        Dim Command As String
        Dim res As Integer

        Command = "0000 0000 EA00 0000 0000"
        res = SendCommandToUSB(Command)
        If res = 0 Then
            Wait_Time(100)

            Me._MainStatusBar_Panel2.Text = "Relay Reset"
        Else
            Me._MainStatusBar_Panel2.Text = "Error Resetting Relay"
        End If
    End Sub

    ''' <summary>
    ''' For the conversion timing fields, the derived parameters are recomputed first.
    ''' Evaluate_Text_Change then re-checks the non-continuous mode using the updated values. The
    ''' other Validated handlers below only recompute the derived parameters.
    ''' </summary>
    Private Sub ConvLowInt_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConvLowInt.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)
        Evaluate_Text_Change()

    End Sub

    Private Sub ConvHighInt_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConvHighInt.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)
        Evaluate_Text_Change()

    End Sub

    Private Sub ConvConfigCombo_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConvConfigCombo.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Public Sub MasterClkFreq_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MasterClkFreq.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub ClkCountLow_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ClkCountLow.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub ClkCountHigh_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ClkCountHigh.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub DDCCLKConfigCombo_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DDCCLKConfigCombo.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Public Sub FormatCombo_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FormatCombo.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Public Sub ChannelCount_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChannelCount.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub nDvalidIgnore_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nDvalidIgnore.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub nDvalidRead_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nDvalidRead.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub DclkHigh_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DclkHigh.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub DclkLow_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DclkLow.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub DCLKConfigCombo_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DCLKConfigCombo.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub DclkWait_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DclkWait.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub HardwareTriggerCombo_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HardwareTriggerCombo.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Public Sub ClkCfgHigh_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ClkCfgHigh.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub ClkCfgLow_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ClkCfgLow.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Private Sub CONVHighWait_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CONVHighWait.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)
        Evaluate_Text_Change()

    End Sub

    Private Sub CONVLowWait_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CONVLowWait.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)
        Evaluate_Text_Change()

    End Sub

    Private Sub RamAddress_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RamAddress.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    Public Sub NonContSel_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NonContSel.Validated
        EvaluateDerivedParameters(eventSender, eventArgs)

    End Sub

    ''' <summary>
    ''' Keeps the two summary lists on the same row, whichever of them the user clicks.
    ''' </summary>
    Public Sub SummaryList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SummaryList.SelectedIndexChanged
        SummaryList2.SelectedIndex = SummaryList.SelectedIndex
        'This function does nothing but reflect the selection in a second list.
    End Sub
    Public Sub SummaryList2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SummaryList2.SelectedIndexChanged
        SummaryList.SelectedIndex = SummaryList2.SelectedIndex
        'This function does nothing but reflect the selection in a second list.

    End Sub
    ''' <summary>
    ''' Called only from the four conversion timing Validated handlers, each time after
    ''' EvaluateDerivedParameters has run.
    ''' </summary>
    Private Sub Evaluate_Text_Change()
        NonContFlagShow() 'just a check for the proper non-Continuous mode, this is enabled based on all these things.

    End Sub

End Class
