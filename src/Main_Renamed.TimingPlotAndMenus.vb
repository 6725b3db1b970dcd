' Draws an approximate timing diagram of four signals (CLK, DCLK, CONV, DVALIDn) on the ZGfosM
' graph, using the clock and count settings on the form, and handles a few menu and checkbox
' events. The plot handler reads the form fields and converts counts to seconds using the master
' clock frequency. It builds each waveform as a list of corner points with short fixed rise and
' fall times, and adds one curve per signal at its own vertical offset. The DCLK trace is built
' last because it depends on the CONV timing: its pulses are pushed past the CONV high window. The
' other handlers show an About box, open another form, and enable or disable a text box.
Imports ZedGraph

Partial Friend Class Main_Renamed
    Inherits System.Windows.Forms.Form

#Region "Plot Theoretical Fos values"

    ''' <summary>
    ''' Rebuilds the timing chart. Every x value is in seconds: counts of master clocks are divided
    ''' by M_Clk, and counts of CLK periods are multiplied by (H_Clk + D_Clk) / M_Clk.
    ''' </summary>
    Public Sub PlotFPGASignalsMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlotFPGASignalsMain.Click

        Dim ClkCount As Long
        Dim Dclk, Pattime, pattimelarge, Pause, Clk, temp, timeincrement, tcascbw, tresetl, treset As Double
        Dim tdclkfall, tclkrise, tclkfall, tdvalidrise As Double
        Dim M_Clk As Double
        Dim H_Clk As Double
        Dim D_Clk As Double
        Dim Dwait As Double
        Dim CONVHigh As Double
        Dim CONVLow As Double
        Dim Channel As Double
        Dim ClocksAroundCONV As Double
        Dim BitsPerClock As Double
        Dim smallavescript As Double
        Dim MustWait As Boolean
        Dim m As Double
        Dim XSignalsMaster As PointPairList = New PointPairList
        Dim ySignalsMaster As PointPairList = New PointPairList
        Dim CONV_Points As PointPairList = New PointPairList
        Dim DataValid_Points As PointPairList = New PointPairList
        Dim CONVArrayTimeValues As Double
        Dim XSignalsCONV As Double()
        Dim ySignalsCONV As Double()
        Dim LabelCurveCONV As LineItem
        Dim analog_height As Double = 5.1       'Signifies the distance that the analog signals should be plotted from the xaxis
        Dim analoglow As Double = 4.1
        Dim analoglowOrigin As Double = 3.1
        Dim digital_height As Double = 2.1

        Dim LabelCurveCLKanalog As LineItem
        Dim LabelCurveStream As LineItem

        ' timeincrement is the drawn height of a logic high. The baselines are spaced 1 apart (2.1
        ' to 5.1), so a 0.8 swing keeps neighbouring traces from touching.
        timeincrement = 0.8

        MustWait = False
        On Error GoTo eh
        '***DEFINE THE CONV INPUT WITH DVALIDN VALUES AND FREQ HZ
        tcascbw = 3.4 * (10 ^ (-9))
        tresetl = 3.4 * (10 ^ (-9))
        Pause = 4.2 * (10 ^ (-9))
        tdclkfall = 3.4 * (10 ^ (-9))
        tclkrise = 3.4 * (10 ^ (-9))
        tclkfall = 3.4 * (10 ^ (-9))
        tdvalidrise = 10.6 * (10 ^ (-9))
        Clk = 8.4 * (10 ^ (-9))
        ' Pattime is a number of CLK periods, measured from a reference edge to a DVALIDn fall,
        ' and from time zero to the first DCLK pulse.
        Pattime = 1382

        ZedGCtrl.ClearAllCurves(ZGfosM)
        'Set the Titles
        ZGfosM.GraphPane.Title.Text = "(Approximate) Timing for Reading Data from DDC"

        'Set the XAxis title
        ZGfosM.GraphPane.XAxis.Type = AxisType.Linear
        ZGfosM.GraphPane.XAxis.Title.Text = "Time [S]"

        'Set the YAxis titles
        ZGfosM.GraphPane.YAxis.Title.Text = "Signals" & vbLf & "DVALIDn   CONV   DCLK   CLK"
        ZGfosM.GraphPane.YAxis.Scale.IsVisible = False

        ' MasterClkFreq is in MHz, so an entry of 100 becomes 1e8 Hz. Every count field except
        ' DclkWait and the CONV counts gets +1. So counts 0 and 0 at 100 MHz give a CLK period of
        ' 2 / 1e8 = 20 ns. Dclk and temp are the DCLK high and low lengths in master clocks.
        M_Clk = (CDbl(MasterClkFreq.Text)) * 1000000.0
        H_Clk = (CDbl(ClkCountHigh.Text)) + 1
        D_Clk = (CDbl(ClkCountLow.Text)) + 1
        Dclk = (CDbl(DclkHigh.Text)) + 1
        temp = (CDbl(DclkLow.Text)) + 1
        treset = (CDbl(DclkWait.Text))
        CONVHigh = (CDbl(ConvHighInt.Text))
        CONVLow = (CDbl(ConvLowInt.Text))

        Channel = ChannelCount.SelectedItem
        ' This takes the first two characters of the format entry as a number. The later group
        ' counting only reacts to the values 16 and 20.
        m = Strings.Left(FormatCombo.SelectedItem, 2) 'Finds out the count for clock based on which type of data this pic is to represent
        ClocksAroundCONV = CLKsAroundCONV.Text
        BitsPerClock = 16
        Dwait = 0

        'Let's go crazy
        Dim i As Integer = 0
        ' The CONV trace is eight corner points (indices 0 to 7): high for CONVHigh periods, low
        ' until CONVHigh + CONVLow, then high until 2*CONVHigh + CONVLow. With 20 ns periods,
        ' CONVHigh 10 and CONVLow 5, it falls at 200 ns, rises at 300 ns and falls at 500 ns.
        ReDim XSignalsCONV(0 To 10)
        ReDim ySignalsCONV(0 To 10)

        XSignalsCONV(i) = 0
        ySignalsCONV(i) = analoglowOrigin
        i += 1

        XSignalsCONV(i) = XSignalsCONV(0) + tcascbw
        ySignalsCONV(i) = analoglowOrigin + timeincrement
        i += 1


        XSignalsCONV(i) = XSignalsCONV(0) + ((CONVHigh * (H_Clk + D_Clk) / M_Clk))
        ySignalsCONV(i) = analoglowOrigin + timeincrement
        i += 1

        XSignalsCONV(i) = XSignalsCONV(i - 1) + tresetl
        ySignalsCONV(i) = analoglowOrigin
        i += 1

        XSignalsCONV(i) = XSignalsCONV(0) + ((CONVLow * (H_Clk + D_Clk)) / M_Clk) + ((CONVHigh * (H_Clk + D_Clk) / M_Clk))
        ySignalsCONV(i) = analoglowOrigin
        i += 1
        XSignalsCONV(i) = XSignalsCONV(i - 1) + tcascbw
        ySignalsCONV(i) = analoglowOrigin + timeincrement
        i += 1

        XSignalsCONV(i) = XSignalsCONV(0) + 2 * ((CONVHigh * (H_Clk + D_Clk) / M_Clk)) + (CONVLow * (H_Clk + D_Clk) / M_Clk)
        ySignalsCONV(i) = analoglowOrigin + timeincrement
        i += 1
        XSignalsCONV(i) = XSignalsCONV(i - 1) + tresetl
        ySignalsCONV(i) = analoglowOrigin


        ' i is 7 here, so only indices 0 to 7 are plotted and slots 8 to 10 stay unwritten.
        For CONVArrayTimeValues = 0 To i
            CONV_Points.Add(XSignalsCONV(CONVArrayTimeValues), ySignalsCONV(CONVArrayTimeValues))
        Next

        'Set the curves
        LabelCurveCONV = ZGfosM.GraphPane.AddCurve("CONV", CONV_Points, Color.Red)
        LabelCurveCONV.Symbol.Type = SymbolType.None
        LabelCurveCONV.Symbol.Size = 2
        LabelCurveCONV.Label.IsVisible = True

        'DATAVALID STARTING HERE
        i = 0
        ' DVALIDn starts high and falls three times: at Pattime, CONVHigh + Pattime, and CONVHigh
        ' + CONVLow + Pattime CLK periods. The first two lows last 16 + treset + Dclk master
        ' clocks from the start of the fall, then rise over tdvalidrise. The trace ends low at
        ' index 9.
        ReDim XSignalsCONV(0 To 16)
        ReDim ySignalsCONV(0 To 16)

        XSignalsCONV(i) = 0
        ySignalsCONV(i) = digital_height + timeincrement
        i += 1

        XSignalsCONV(i) = XSignalsCONV(0) + ((Pattime * (H_Clk + D_Clk) / M_Clk))
        ySignalsCONV(i) = digital_height + timeincrement
        i += 1

        XSignalsCONV(i) = XSignalsCONV(i - 1) + Clk
        ySignalsCONV(i) = digital_height
        i += 1


        XSignalsCONV(i) = XSignalsCONV(0) + ((Pattime * (H_Clk + D_Clk) / M_Clk)) + (BitsPerClock / M_Clk) + (treset / M_Clk) + (Dclk / M_Clk)
        ySignalsCONV(i) = digital_height
        i += 1

        XSignalsCONV(i) = XSignalsCONV(i - 1) + tdvalidrise
        ySignalsCONV(i) = digital_height + timeincrement
        i += 1

        XSignalsCONV(i) = XSignalsCONV(0) + (CONVHigh * (H_Clk + D_Clk) / M_Clk) + ((Pattime * (H_Clk + D_Clk)) / M_Clk)
        ySignalsCONV(i) = digital_height + timeincrement
        i += 1

        XSignalsCONV(i) = XSignalsCONV(i - 1) + Clk
        ySignalsCONV(i) = digital_height
        i += 1

        XSignalsCONV(i) = XSignalsCONV(0) + (CONVHigh * (H_Clk + D_Clk) / M_Clk) + ((Pattime * (H_Clk + D_Clk)) / M_Clk) + (BitsPerClock / M_Clk) + (treset / M_Clk) + (Dclk / M_Clk)
        ySignalsCONV(i) = digital_height
        i += 1

        XSignalsCONV(i) = XSignalsCONV(i - 1) + tdvalidrise
        ySignalsCONV(i) = digital_height + timeincrement
        i += 1

        XSignalsCONV(i) = XSignalsCONV(0) + (CONVHigh * (H_Clk + D_Clk) / M_Clk) + (CONVLow * (H_Clk + D_Clk) / M_Clk) + ((Pattime * (H_Clk + D_Clk)) / M_Clk)
        ySignalsCONV(i) = digital_height + timeincrement
        i += 1

        XSignalsCONV(i) = XSignalsCONV(i - 1) + Clk
        ySignalsCONV(i) = digital_height


        For CONVArrayTimeValues = 0 To i
            DataValid_Points.Add(XSignalsCONV(CONVArrayTimeValues), ySignalsCONV(CONVArrayTimeValues))
        Next

        'Set the curves
        LabelCurveStream = ZGfosM.GraphPane.AddCurve("DVALIDn", DataValid_Points, Color.Green)
        LabelCurveStream.Symbol.Type = SymbolType.None
        LabelCurveStream.Symbol.Size = 2
        LabelCurveStream.Label.IsVisible = True

        'CLK ARRAY OF POITNS STARTING

        If CONVHigh + CONVLow > 20000 Then
            ReDim XSignalsCONV(0 To 11)
            ReDim ySignalsCONV(0 To 11)
            i = 11
        Else
            i = 0
            ' Four points per pulse: with CONVHigh 10 and CONVLow 5 that is 25 pulses, and i = 99
            ' is the last index written and plotted.
            ReDim XSignalsCONV(0 To ((2 * CONVHigh) + CONVLow) * (4) + 16)
            ReDim ySignalsCONV(0 To ((2 * CONVHigh) + CONVLow) * (4) + 16)
            i = ((2 * CInt(ConvHighInt.Text)) + CInt(ConvLowInt.Text)) * 4 - 1

        End If


        ' Pulse k starts at k CLK periods and rises over tclkrise. It stays high until H_Clk
        ' master clocks after its start, then falls over tclkfall.
        For CONVArrayTimeValues = 0 To i Step 4
            XSignalsCONV(CONVArrayTimeValues + 0) = (CONVArrayTimeValues / 4) * ((H_Clk + D_Clk) / M_Clk)
            ySignalsCONV(CONVArrayTimeValues + 0) = analog_height
            XSignalsCONV(CONVArrayTimeValues + 1) = XSignalsCONV(CONVArrayTimeValues) + tclkrise
            ySignalsCONV(CONVArrayTimeValues + 1) = analog_height + timeincrement
            XSignalsCONV(CONVArrayTimeValues + 2) = XSignalsCONV(CONVArrayTimeValues) + H_Clk / M_Clk
            ySignalsCONV(CONVArrayTimeValues + 2) = analog_height + timeincrement
            XSignalsCONV(CONVArrayTimeValues + 3) = XSignalsCONV(CONVArrayTimeValues) + H_Clk / M_Clk + tclkfall
            ySignalsCONV(CONVArrayTimeValues + 3) = analog_height
        Next
        For CONVArrayTimeValues = 0 To i
            ySignalsMaster.Add(XSignalsCONV(CONVArrayTimeValues), ySignalsCONV(CONVArrayTimeValues))
        Next


        'Set the curves
        If ((CONVLow + CONVHigh) > 20000) Then
            LabelCurveCLKanalog = ZGfosM.GraphPane.AddCurve("CLK (Not completely populated)", ySignalsMaster, Color.Purple)
        Else
            LabelCurveCLKanalog = ZGfosM.GraphPane.AddCurve("CLK", ySignalsMaster, Color.Purple)
        End If


        LabelCurveCLKanalog.Symbol.Type = SymbolType.None
        LabelCurveCLKanalog.Symbol.Size = 2
        LabelCurveCLKanalog.Label.IsVisible = True

        'This Paragraph is for making more room for the CLK signal to be expanded upon
        'WAITCYCLE
        'This is setting the variables up for dclk, smallavescript is just a counter to discount 4 each time there is an analog signal that must be created
        i = Nothing

        ' smallavescript is the number of DCLK pulses still to draw: the channel count times the
        ' format number. For example, 2 channels in a 16 format gives 32 pulses, each written as
        ' four points.
        smallavescript = Channel * m

        ' The 32768-entry buffers hold roughly 8190 pulses. A larger count indexes out of range
        ' and ends in the eh handler.
        ReDim XSignalsCONV(0 To 32767)
        ReDim ySignalsCONV(0 To 32767)
        pattimelarge = 0
        XSignalsCONV(0) = 0
        ySignalsCONV(0) = analoglow
        i = i + 1
        ' The first DCLK pulse comes Pattime CLK periods plus 16 + treset master clocks after
        ' zero. Each later pulse adds (i - 1) / 4 DCLK periods of Dclk + temp master clocks, so
        ' index 5 is exactly one period later. Dwait is 0, so the pattimelarge term adds nothing.
        XSignalsCONV(i) = XSignalsCONV(0) + (Pattime * (H_Clk + D_Clk) / M_Clk) + (BitsPerClock / M_Clk) + (treset / M_Clk) + ((i - 1) / 4 * ((Dclk + temp) / M_Clk)) + (pattimelarge * Dwait / M_Clk)

        ' If the first pulse already falls after the CONV high window plus ClocksAroundCONV
        ' periods, no pulses are drawn before CONV and the loop below is skipped.
        If ((CONVHigh + ClocksAroundCONV) * ((H_Clk + D_Clk) / M_Clk)) < XSignalsCONV(i) Then  'This is asking if the time of the high CONV period plus the number of clocks around the CONV is less than the next data value. If it is this means no data value will be between the end of the data and the rising edge of the CONV period
            MustWait = False
        Else
            'If its not, and therefore the program must add additional data points between the last data point and the rising edge of CONV
            Do
                ' Each pass writes a pulse's low start and its rising edge. It then either
                ' completes the pulse, or stops with the pulse still high because it reaches into
                ' the CONV window.
                XSignalsCONV(i) = XSignalsCONV(0) + (Pattime * (H_Clk + D_Clk) / M_Clk) + (BitsPerClock / M_Clk) + (treset / M_Clk) + ((i - 1) / 4 * ((Dclk + temp) / M_Clk)) + (pattimelarge * Dwait / M_Clk)
                ySignalsCONV(i) = analoglow
                i = i + 1
                XSignalsCONV(i) = XSignalsCONV(i - 1) + (Pause)
                ySignalsCONV(i) = analoglow + timeincrement
                i = i + 1

                If ((CONVHigh - ClocksAroundCONV) * ((H_Clk + D_Clk) / M_Clk)) < XSignalsCONV(i - 1) Then 'If the time period of high conv + the number of datavalues around CONV is less than the time after the last data vallue
                    'all right to insert conv high in the next timevalue in the array
                    MustWait = True
                    Exit Do
                Else
                    ' The high time is Dclk master clocks counted from the start of the rise, not
                    ' from its end.
                    XSignalsCONV(i) = XSignalsCONV(i - 2) + (Dclk / M_Clk)
                    ySignalsCONV(i) = analoglow + timeincrement
                    i = i + 1
                    XSignalsCONV(i) = XSignalsCONV(i - 1) + (tdclkfall)
                    ySignalsCONV(i) = analoglow
                    i = i + 1
                End If
                ' Only a completed pulse is counted; the early Exit Do above skips this decrement.
                smallavescript = smallavescript - 1

                ' pattimelarge counts finished groups of m pulses. The remaining count divided by
                ' 16 or 20 is whole only at multiples, e.g. 32, then 16, then 0 for m = 16.
                If ((m = 20 And CDbl(smallavescript / 20) = CInt((smallavescript / 20))) Or (m = 16 And CDbl(smallavescript / 16) = CInt((smallavescript / 16)))) Then
                    pattimelarge += 1
                End If
                ' This is the same test, applied to the falling edge just written. Once it is past
                ' the window, the remaining pulses are placed after CONV by the final Else branch,
                ' with MustWait False.
                If ((CONVHigh - ClocksAroundCONV) * ((H_Clk + D_Clk) / M_Clk)) < XSignalsCONV(i - 1) Then 'If the time period of high conv + the number of datavalues around CONV is less than the time after the last data vallue
                    'all right to insert conv high in the next timevalue in the array
                    MustWait = False
                    Exit Do
                End If
            Loop While smallavescript > 0
        End If
        ' pattimelarge restarts at 0, so any group offsets below count only the pulses drawn after
        ' CONV.
        pattimelarge = 0
        If MustWait = True Then
            ' ClkCount marks where the numbering of after-CONV pulses restarts. Here the held
            ' pulse falls at CONVHigh + ClocksAroundCONV periods and counts as one pulse.
            ClkCount = i
            XSignalsCONV(ClkCount) = XSignalsCONV(0) + ((CONVHigh + ClocksAroundCONV) * ((H_Clk + D_Clk) / M_Clk))
            ySignalsCONV(ClkCount) = analoglow + timeincrement
            i = i + 1
            XSignalsCONV(i) = XSignalsCONV(i - 1) + (tdclkfall)
            ySignalsCONV(i) = analoglow
            i = i + 1
            smallavescript = smallavescript - 1

            If ((m = 20 And CDbl(smallavescript / 20) = CInt((smallavescript / 20))) Or (m = 16 And CDbl(smallavescript / 16) = CInt((smallavescript / 16)))) Then
                pattimelarge += 1
            End If

        Else
            ClkCount = i
        End If
        ' Do...Loop While always runs its body once, so a zero remaining count must be filtered
        ' out here.
        If smallavescript = 0 Then

        Else
            Do
                If MustWait = True Then

                    ' After a held pulse, i starts at ClkCount + 2, so the first offset is 0. The
                    ' new pulse begins temp master clocks after the held pulse has fallen, and
                    ' each later pulse is one DCLK period further on.
                    XSignalsCONV(i) = XSignalsCONV(ClkCount) + (tdclkfall) + (temp / M_Clk) + ((i - (ClkCount + 2)) / 4 * ((Dclk + temp) / M_Clk)) + (pattimelarge * Dwait / M_Clk)
                    ySignalsCONV(i) = analoglow
                    i = i + 1
                    XSignalsCONV(i) = XSignalsCONV(i - 1) + Pause
                    ySignalsCONV(i) = analoglow + timeincrement
                    i = i + 1
                    XSignalsCONV(i) = XSignalsCONV(i - 2) + (Dclk / M_Clk)
                    ySignalsCONV(i) = analoglow + timeincrement
                    i = i + 1
                    XSignalsCONV(i) = XSignalsCONV(i - 1) + tdclkfall
                    ySignalsCONV(i) = analoglow
                    i = i + 1


                ElseIf (((CONVHigh + ClocksAroundCONV) * ((H_Clk + D_Clk) / M_Clk)) < (XSignalsCONV(0) + (Pattime * (H_Clk + D_Clk) / M_Clk) + (BitsPerClock / M_Clk) + (treset / M_Clk))) Then

                    ' This branch is reached only when no pulse came before CONV (the same test as
                    ' the first check). ClkCount is 1, so the pulses start at the first pulse
                    ' time, one DCLK period apart.
                    XSignalsCONV(i) = XSignalsCONV(0) + (Pattime * ((H_Clk + D_Clk) / M_Clk)) + (BitsPerClock / M_Clk) + (treset / M_Clk) + ((i - ClkCount) / 4 * ((Dclk + temp) / M_Clk)) + (pattimelarge * Dwait / M_Clk)
                    ySignalsCONV(i) = analoglow
                    i = i + 1
                    XSignalsCONV(i) = XSignalsCONV(i - 1) + (Pause)
                    ySignalsCONV(i) = analoglow + timeincrement
                    i = i + 1
                    XSignalsCONV(i) = XSignalsCONV(i - 2) + (Dclk / M_Clk)
                    ySignalsCONV(i) = analoglow + timeincrement
                    i = i + 1
                    XSignalsCONV(i) = XSignalsCONV(i - 1) + (tdclkfall)
                    ySignalsCONV(i) = analoglow
                    i = i + 1

                Else
                    ' This branch is reached when every pulse before CONV finished inside the
                    ' window. The remaining pulses restart at CONVHigh + ClocksAroundCONV periods,
                    ' one DCLK period apart.
                    XSignalsCONV(i) = XSignalsCONV(0) + ((CONVHigh + ClocksAroundCONV) * ((H_Clk + D_Clk) / M_Clk)) + ((i - ClkCount) / 4 * ((Dclk + temp) / M_Clk)) + (pattimelarge * Dwait / M_Clk)
                    ySignalsCONV(i) = analoglow
                    i = i + 1
                    XSignalsCONV(i) = XSignalsCONV(i - 1) + (Pause)
                    ySignalsCONV(i) = analoglow + timeincrement
                    i = i + 1
                    XSignalsCONV(i) = XSignalsCONV(i - 2) + (Dclk / M_Clk)
                    ySignalsCONV(i) = analoglow + timeincrement
                    i = i + 1
                    XSignalsCONV(i) = XSignalsCONV(i - 1) + (tdclkfall)
                    ySignalsCONV(i) = analoglow
                    i = i + 1

                End If
                smallavescript = smallavescript - 1

                If ((m = 20 And CDbl(smallavescript / 20) = CInt((smallavescript / 20))) Or (m = 16 And CDbl(smallavescript / 16) = CInt((smallavescript / 16)))) Then
                    pattimelarge += 1
                End If


            Loop While smallavescript > 0

        End If
        ' The closing low point sits on the CONV trace's last falling edge (2*CONVHigh + CONVLow
        ' periods + tresetl), so DCLK ends where CONV does. i is then one past it, so the loop
        ' below goes to i - 1.
        XSignalsCONV(i) = XSignalsCONV(0) + (2 * (CONVHigh * (H_Clk + D_Clk) / M_Clk)) + (CONVLow * (H_Clk + D_Clk) / M_Clk) + tresetl
        ySignalsCONV(i) = analoglow
        i = i + 1
        For CONVArrayTimeValues = 0 To i - 1
            XSignalsMaster.Add(XSignalsCONV(CONVArrayTimeValues), ySignalsCONV(CONVArrayTimeValues))

        Next

        'Set the curves
        Dim LabelCurveDCLKanalog As LineItem = ZGfosM.GraphPane.AddCurve("DCLK", XSignalsMaster, Color.Blue)
        LabelCurveDCLKanalog.Symbol.Type = SymbolType.None
        LabelCurveDCLKanalog.Symbol.Size = 2
        LabelCurveDCLKanalog.Label.IsVisible = True

        ' Auto scaling is switched on after all four curves exist. AxisChange then fits the ranges
        ' to them before the final repaint.
        ZGfosM.Invalidate()
        Application.DoEvents()
        ZGfosM.GraphPane.XAxis.Scale.MinAuto = True
        ZGfosM.GraphPane.XAxis.Scale.MaxAuto = True
        ZGfosM.GraphPane.YAxis.Scale.MinAuto = True
        ZGfosM.GraphPane.YAxis.Scale.MaxAuto = True
        ZGfosM.AxisChange()
        ' Refresh the graph
        ZGfosM.Invalidate()
        Application.DoEvents()

        Exit Sub
' Any runtime error ends here. The handler returns without rescaling the axes, and any curves
' already added stay on the pane.
eh:
        Application.DoEvents()
    End Sub

#End Region


#Region "List of Features"
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        ' The product name, company and version shown are read from the application's assembly
        ' information.
        MsgBox(Application.ProductName & vbLf & "by" & vbLf & Application.CompanyName & vbLf & vbLf & "Version" & _
               vbLf & "v" & Application.ProductVersion, MsgBoxStyle.Information, "About...")

    End Sub

    Private Sub SpotfireFeaturesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpotfireFeaturesToolStripMenuItem.Click
        ' This shows the default SpotfireFeatures instance non-modally, so the main form stays
        ' usable.
        My.Forms.SpotfireFeatures.Show()
    End Sub

#End Region

#Region "Pulse Timing with CapBoard"
    Private Sub UsingCapBoard_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsingCapBoard.CheckedChanged
        ' CsenText can be edited only while UsingCapBoard is unchecked.
        If UsingCapBoard.Checked = True Then
            'box is checked

            CsenText.Enabled = False

        Else
            'box is unchecked
            CsenText.Enabled = True

        End If
    End Sub
#End Region

    Private Sub CrosstalkToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrosstalkToolStripMenuItem.Click

    End Sub

End Class
