''' <summary>
''' Draws a timing diagram of four digital signals (CONV, DVALIDn, CLK and DCLK) on the ZedGraph
''' control ZGfos, stacked at separate heights, over a span of 2*ConvHigh+ConvLow clock periods. The
''' plot handler reads edge times in nanoseconds from this form's text boxes and counter settings
''' from Main_Renamed, then converts everything to seconds. It builds each trace as a
''' piecewise-linear list of (time, level) corners in the scratch arrays Temp6 (time) and Temp5
''' (level), then adds the list as a curve. The load and check-box handlers only fill the edge-time
''' boxes with preset values, which the plot handler later parses. The zoom handler refits the axes
''' to the curves last drawn.
''' </summary>
Public Class FPGA_Output

    ''' <summary>
    ''' Every trace is measured in periods of (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq seconds.
    ''' For example, a 40 MHz master clock with both counts entered as 1 gives (2+2)/40e6 = 100 ns.
    ''' CDbl throws on an empty or non-numeric box, and a zero master frequency makes every time
    ''' infinite.
    ''' </summary>
    Private Sub PlotFPGASignals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlotFPGASignals.Click
        Dim ConvRise As Double, ConvFall As Double, DclkRise As Double, DclkFall As Double, _
            ClkRise As Double, ClkFall As Double, DoutRise As Double, DoutFall As Double, Master_Clk_Freq As Double, _
            Clks_Around_CONV As Double, Dvalidn_High_Ctr As Double, ClockSt_Delay As Double, CLKCOUNTHi As Double, _
            CLKCOUNTLOW As Double, DVALID_HIGH As Double, DVALID_Low As Double, DCLK_wait As Double, CONV_Low As Double, Conv_High As Double, CLKs_To_DVALIDn As Double, CLKs As Integer
        Dim Channel_Cnt As Double, Format_Word_Length As Double, Flag As Boolean, DVALIDn_Fall, DVALIDn_Rise As Double
        Dim DCLK As New ZedGraph.PointPairList, CONV As New ZedGraph.PointPairList, Temp5() As Double, Temp6() As Double, DOUT() As Double, Temp1 As Double, Temp2 As Double, Temp3 As Double, Temp4 As Double, ManInt As Integer, CLK As New ZedGraph.PointPairList, DVALIDn As New ZedGraph.PointPairList
        Dim ManInt2 As Long
        Dim CONVCurve As ZedGraph.LineItem, DCLKCurve As ZedGraph.LineItem, DOUTCurve As ZedGraph.LineItem, CLKCurve As ZedGraph.LineItem, DVALIDnCurve As ZedGraph.LineItem

        Dim CLKQTY As Double, DVALIDn_High As Double, DCLKYOFFSET As Double, DOUTYOFFSET As Double, DVALIDnYOFFSET As Double, CLKYOFFSET As Double, CONVYOFFSET As Double, Lambda As Double
        Dim CLKPOINTSPERCONV As Double, CONVYSPREAD As Double
        ' Base levels stack the traces from top to bottom as CLK, DCLK, CONV, DVALIDn, DOUT. Each
        ' trace rises CONVYSPREAD above its base, so a swing of 0.8 inside a spacing of 1.0 keeps
        ' the traces from overlapping.
        CLKYOFFSET = 5.1
        DCLKYOFFSET = 4.1
        CONVYOFFSET = 3.1
        DVALIDnYOFFSET = 2.1
        DOUTYOFFSET = 1.1
        CONVYSPREAD = 0.8
        Flag = False
        ' Edge times are entered in nanoseconds and scaled to seconds to match the x axis.
        ConvRise = CDbl(CONVRiseTime.Text) * 1.0E-09
        ConvFall = CDbl(CONVFallTime.Text) * 1.0E-09
        DclkRise = CDbl(DCLKRiseTime.Text) * 1.0E-09
        DclkFall = CDbl(DCLKFallTime.Text) * 1.0E-09
        ClkRise = CDbl(CLKRiseTime.Text) * 1.0E-09
        ClkFall = CDbl(CLKFallTime.Text) * 1.0E-09
        DoutRise = CDbl(DOUTRiseTime.Text) * 1.0E-09
        DoutFall = CDbl(DOUTFallTime.Text) * 1.0E-09
        DVALIDn_Rise = CDbl(DVALIDnRiseTime.Text) * 1.0E-09
        DVALIDn_Fall = CDbl(DVALIDnFallTime.Text) * 1.0E-09
        CLKs_To_DVALIDn = CDbl(CLKstoDVALIDn.Text)

        ZedGCtrl.ClearAllCurves(ZGfos)
        ZGfos.GraphPane.Title.Text = "DCLK, CLK, CONV, DVALIDn"
        ZGfos.GraphPane.XAxis.Type = ZedGraph.AxisType.Linear
        ZGfos.GraphPane.XAxis.Title.Text = "Time [S]"
        ZGfos.GraphPane.YAxis.Title.Text = "Signals" & vbLf & "DVALIDn" & " " & "CONV" & " " & "DCLK" & " " & "CLK"

        ''''' All variables should be declared as a double in order to do Math operations
        Master_Clk_Freq = Main_Renamed.MasterClkFreq.Text * 1.0E+06
        ' Each count is taken as entered plus one, so a high count of 1 lasts 2 master-clock
        ' ticks.
        CLKCOUNTHi = CDbl(Main_Renamed.ClkCountHigh.Text) + 1
        CLKCOUNTLOW = CDbl(Main_Renamed.ClkCountLow.Text) + 1
        DVALID_HIGH = CDbl(Main_Renamed.DclkHigh.Text) + 1
        DVALID_Low = CDbl(Main_Renamed.DclkLow.Text) + 1
        DCLK_wait = CDbl(Main_Renamed.DclkWait.Text)
        Conv_High = CDbl(Main_Renamed.ConvHighInt.Text)
        CONV_Low = CDbl(Main_Renamed.ConvLowInt.Text)
        Channel_Cnt = CDbl(Main_Renamed.ChannelCount.SelectedItem)
        ' The word length is the first two characters of the selected format, so an item starting
        ' with "16" gives 16. Only 16 and 20 later trigger the per-word delay.
        Format_Word_Length = CDbl(Microsoft.VisualBasic.Left(Main_Renamed.FormatCombo.SelectedItem, 2))
        Clks_Around_CONV = CDbl(Main_Renamed.CLKsAroundCONV.Text)

        ' Lambda and ClockSt_Delay are counted in master-clock ticks. Lambda is added ahead of the
        ' first DCLK pulse, and ClockSt_Delay is added once per completed word.
        Lambda = 16.0
        ClockSt_Delay = 3
        ManInt = 0

        ' CONV uses eight corners (indices 0-7): low at 0, high after ConvRise, falling at
        ' Conv_High periods, rising at Conv_High+CONV_Low periods and falling at
        ' 2*Conv_High+CONV_Low periods. With 100 ns periods, Conv_High 10 and CONV_Low 5, the
        ' edges fall at 1.0 µs, rise at 1.5 µs and fall at 2.5 µs.
        ReDim Temp6(10), Temp5(10)

        Temp6(ManInt) = 0
        Temp5(ManInt) = CONVYOFFSET
        ManInt += 1
        Temp6(ManInt) = Temp6(0) + ConvRise  '0-1 Convstart
        Temp5(ManInt) = CONVYOFFSET + CONVYSPREAD
        ManInt += 1
        Temp6(ManInt) = Temp6(0) + Conv_High * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq  '1-2
        Temp5(ManInt) = CONVYOFFSET + CONVYSPREAD
        ManInt += 1
        Temp6(ManInt) = Temp6(ManInt - 1) + ConvFall  '2-3
        Temp5(ManInt) = CONVYOFFSET
        ManInt += 1
        Temp6(ManInt) = Temp6(0) + (CONV_Low) * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq + Conv_High * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq  '3-4
        Temp5(ManInt) = CONVYOFFSET
        ManInt += 1
        Temp6(ManInt) = Temp6(ManInt - 1) + ConvRise  '4-5
        Temp5(ManInt) = CONVYOFFSET + CONVYSPREAD
        ManInt += 1
        Temp6(ManInt) = Temp6(0) + 2 * (Conv_High * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq) + (CONV_Low) * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq  '5-6
        Temp5(ManInt) = CONVYOFFSET + CONVYSPREAD
        ManInt += 1
        Temp6(ManInt) = Temp6(ManInt - 1) + ConvFall  '6-7
        Temp5(ManInt) = CONVYOFFSET
        For Temp4 = 0 To ManInt
            CONV.Add(Temp6(Temp4), Temp5(Temp4))
        Next Temp4

        CONVCurve = ZGfos.GraphPane.AddCurve("CONV", CONV, System.Drawing.Color.Red)
        CONVCurve.Symbol.Type = ZedGraph.SymbolType.None
        CONVCurve.Symbol.Size = 2.0F
        CONVCurve.Label.IsVisible = True

        ManInt = 0

        ' DVALIDn starts high and has eleven corners. It falls CLKs_To_DVALIDn periods in, stays
        ' low for Lambda + DCLK_wait + DVALID_HIGH ticks, repeats that pulse shifted by Conv_High
        ' periods, and falls once more at Conv_High+CONV_Low+CLKs_To_DVALIDn periods.
        ReDim Temp6(16), Temp5(16)

        Temp6(ManInt) = 0
        Temp5(ManInt) = DVALIDnYOFFSET + CONVYSPREAD
        ManInt += 1
        Temp6(ManInt) = Temp6(0) + CLKs_To_DVALIDn * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq  '0-1
        Temp5(ManInt) = DVALIDnYOFFSET + CONVYSPREAD
        ManInt += 1
        Temp6(ManInt) = Temp6(ManInt - 1) + DVALIDn_Fall  '1-2
        Temp5(ManInt) = DVALIDnYOFFSET
        ManInt += 1
        Temp6(ManInt) = Temp6(0) + CLKs_To_DVALIDn * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq + Lambda / Master_Clk_Freq + DCLK_wait / Master_Clk_Freq + DVALID_HIGH / Master_Clk_Freq '2-3
        Temp5(ManInt) = DVALIDnYOFFSET
        ManInt += 1
        Temp6(ManInt) = Temp6(ManInt - 1) + DVALIDn_Rise  '3-4
        Temp5(ManInt) = DVALIDnYOFFSET + CONVYSPREAD
        ManInt += 1
        Temp6(ManInt) = Temp6(0) + Conv_High * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq + CLKs_To_DVALIDn * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq  '4-5
        Temp5(ManInt) = DVALIDnYOFFSET + CONVYSPREAD
        ManInt += 1
        Temp6(ManInt) = Temp6(ManInt - 1) + DVALIDn_Fall  '5-6
        Temp5(ManInt) = DVALIDnYOFFSET
        ManInt += 1
        Temp6(ManInt) = Temp6(0) + Conv_High * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq + CLKs_To_DVALIDn * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq + Lambda / Master_Clk_Freq + DCLK_wait / Master_Clk_Freq + DVALID_HIGH / Master_Clk_Freq  '6-7
        Temp5(ManInt) = DVALIDnYOFFSET
        ManInt += 1
        Temp6(ManInt) = Temp6(ManInt - 1) + DVALIDn_Rise   '7-8
        Temp5(ManInt) = DVALIDnYOFFSET + CONVYSPREAD
        ManInt += 1
        Temp6(ManInt) = Temp6(0) + Conv_High * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq + CONV_Low * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq + CLKs_To_DVALIDn * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq '8-9
        Temp5(ManInt) = DVALIDnYOFFSET + CONVYSPREAD
        ManInt += 1
        Temp6(ManInt) = Temp6(ManInt - 1) + DVALIDn_Fall  '9-10
        Temp5(ManInt) = DVALIDnYOFFSET

        For Temp4 = 0 To ManInt
            DVALIDn.Add(Temp6(Temp4), Temp5(Temp4))
        Next Temp4

        DVALIDnCurve = ZGfos.GraphPane.AddCurve("DVALIDn", DVALIDn, System.Drawing.Color.Green)
        DVALIDnCurve.Symbol.Type = ZedGraph.SymbolType.None
        DVALIDnCurve.Symbol.Size = 2.0F
        DVALIDnCurve.Label.IsVisible = True

        ManInt = 0
        ' CLK gets four corners per period for 2*Conv_High+CONV_Low periods, and ManInt is the
        ' last index. For example, Conv_High 10 and CONV_Low 5 give 25 periods, so ManInt is 99
        ' and there are 100 points.
        ReDim Temp6(((2 * Conv_High) + CONV_Low) * 4 + 16), Temp5(((2 * Conv_High) + CONV_Low) * 4 + 16)
        ManInt = (4 * (2 * CInt(Main_Renamed.ConvHighInt.Text) + CInt(Main_Renamed.ConvLowInt.Text))) - 1
        For Temp4 = 0 To ManInt Step 4
            ' Period k (Temp4/4) starts low at k periods, rises after ClkRise, and stays high for
            ' CLKCOUNTHi ticks before falling. The remaining CLKCOUNTLOW ticks stay low until the
            ' next period's first corner.
            Temp6(Temp4 + 0) = ((Temp4 / 4) * ((CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq))
            Temp5(Temp4 + 0) = CLKYOFFSET
            Temp6(Temp4 + 1) = Temp6(Temp4) + ClkRise
            Temp5(Temp4 + 1) = CLKYOFFSET + CONVYSPREAD
            Temp6(Temp4 + 2) = Temp6(Temp4) + CLKCOUNTHi / Master_Clk_Freq
            Temp5(Temp4 + 2) = CLKYOFFSET + CONVYSPREAD
            Temp6(Temp4 + 3) = Temp6(Temp4) + CLKCOUNTHi / Master_Clk_Freq + ClkFall '3-4
            Temp5(Temp4 + 3) = CLKYOFFSET
        Next Temp4

        For Temp4 = 0 To ManInt
            CLK.Add(Temp6(Temp4), Temp5(Temp4))
        Next Temp4

        CLKCurve = ZGfos.GraphPane.AddCurve("CLK", CLK, System.Drawing.Color.Purple)
        CLKCurve.Symbol.Type = ZedGraph.SymbolType.None
        CLKCurve.Symbol.Size = 2.0F
        CLKCurve.Label.IsVisible = True

        'Redim the array for DCLK
        ManInt = 0
        ' DCLK gets one pulse per data bit, Channel_Cnt * Format_Word_Length per conversion, so 4
        ' channels of 16 bits give 64 pulses; CLKPOINTSPERCONV counts them down. m counts
        ' completed words, and each word adds ClockSt_Delay ticks to every later pulse. The fixed
        ' 32768-entry array limits how many corners can be written.
        CLKPOINTSPERCONV = Channel_Cnt * Format_Word_Length
        ReDim Temp6(32767), Temp5(32767)
        Dim m As Double = 0
        Temp6(0) = 0
        Temp5(0) = DCLKYOFFSET
        ManInt += 1
        ' The first pulse starts CLKs_To_DVALIDn periods plus Lambda and DCLK_wait ticks in. Pulse
        ' n, where n = (ManInt-1)/4, starts n DCLK periods of DVALID_HIGH+DVALID_Low ticks later.
        Temp6(ManInt) = Temp6(0) + CLKs_To_DVALIDn * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq + Lambda / Master_Clk_Freq + DCLK_wait / Master_Clk_Freq + ((ManInt - 1) / 4) * ((DVALID_HIGH + DVALID_Low) / Master_Clk_Freq) + m * ClockSt_Delay / Master_Clk_Freq
        ' The window ends Clks_Around_CONV periods after CONV's first falling edge. If the first
        ' pulse would start after that point, no pulse is kept before it: control reaches the Flag
        ' label with Flag False, and the second loop places all pulses.
        If (Conv_High + Clks_Around_CONV) * ((CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq) < Temp6(ManInt) Then
            Flag = False
        Else
            ' Each pulse is written as four corners: low at its start, high after DclkRise, held
            ' for DVALID_HIGH ticks, and low again after DclkFall.
            Do
                Temp6(ManInt) = Temp6(0) + CLKs_To_DVALIDn * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq + Lambda / Master_Clk_Freq + DCLK_wait / Master_Clk_Freq + ((ManInt - 1) / 4) * ((DVALID_HIGH + DVALID_Low) / Master_Clk_Freq) + m * ClockSt_Delay / Master_Clk_Freq
                Temp5(ManInt) = DCLKYOFFSET
                ManInt += 1
                Temp6(ManInt) = Temp6(ManInt - 1) + DclkRise
                Temp5(ManInt) = DCLKYOFFSET + CONVYSPREAD
                ManInt += 1
                ' A pulse whose rising edge lands past Conv_High - Clks_Around_CONV periods is
                ' interrupted. Only its low and rising corners are kept, and Flag True tells the
                ' code after the label to stretch it.
                If (Conv_High - Clks_Around_CONV) * ((CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq) < Temp6(ManInt - 1) Then
                    Flag = True
                    GoTo Flag

                End If
                Temp6(ManInt) = Temp6(ManInt - 2) + DVALID_HIGH / Master_Clk_Freq
                Temp5(ManInt) = DCLKYOFFSET + CONVYSPREAD
                ManInt += 1
                Temp6(ManInt) = Temp6(ManInt - 1) + DclkFall
                Temp5(ManInt) = DCLKYOFFSET

                ManInt += 1
                ' This is the word-boundary test: the remaining count is divisible by the word
                ' length. With 64 bits of 16, the count reaches 48 after 16 pulses, so m becomes 1
                ' and pulse 17 onward moves 3 ticks later.
                CLKPOINTSPERCONV = CLKPOINTSPERCONV - 1
                If (Format_Word_Length = 20.0 And (CLKPOINTSPERCONV / 20.0) = CInt(CLKPOINTSPERCONV / 20.0)) Or (Format_Word_Length = 16.0 And (CLKPOINTSPERCONV / 16.0) = CInt(CLKPOINTSPERCONV / 16.0)) Then
                    m += 1
                End If

                ' A pulse that finished whole but ends past the window start closes the first
                ' group with Flag False. The remaining pulses then resume after the window.
                If (Conv_High - Clks_Around_CONV) * ((CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq) < Temp6(ManInt - 1) Then       'Adding the offset of Change of position of DVALIDn and CONV
                    Flag = False
                    GoTo Flag
                End If

                ' When every pulse fits before the window, the loop exits and the jump below skips
                ' the second group entirely.
                If Not (CLKPOINTSPERCONV > 0) Then
                    Exit Do
                End If
            Loop
            GoTo NoFlag
        End If
Flag:
        ' m restarts at 0, so the second group counts its word delays from its own start.
        m = 0


        If Flag Then
            ' The interrupted pulse stays high until Conv_High + Clks_Around_CONV periods and then
            ' falls, counting as one bit. ManInt2 keeps the index of that held corner as the time
            ' reference for the pulses that follow.
            ManInt2 = ManInt
            Temp6(ManInt2) = Temp6(0) + (Conv_High + Clks_Around_CONV) * ((CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq)
            Temp5(ManInt2) = DCLKYOFFSET + CONVYSPREAD
            ManInt += 1
            Temp6(ManInt) = Temp6(ManInt - 1) + DclkFall

            Temp5(ManInt) = DCLKYOFFSET

            ManInt += 1
            CLKPOINTSPERCONV = CLKPOINTSPERCONV - 1
            If (Format_Word_Length = 20.0 And (CLKPOINTSPERCONV / 20.0) = CInt(CLKPOINTSPERCONV / 20.0)) Or (Format_Word_Length = 16.0 And (CLKPOINTSPERCONV / 16.0) = CInt(CLKPOINTSPERCONV / 16.0)) Then
                m += 1
            End If

        Else
            ' Without an interrupted pulse, ManInt2 is the first free index, so (ManInt -
            ' ManInt2)/4 numbers the following pulses from 0.
            ManInt2 = ManInt
        End If
        If (CLKPOINTSPERCONV = 0) Then
            GoTo NoFlag
        End If
        Do
            If Flag Then
                ' After the stretched pulse, the next one starts DclkFall plus DVALID_Low ticks
                ' past the held corner. ManInt2 + 2 is the first index after its falling corner,
                ' so the first following pulse gets an offset of 0.
                Temp6(ManInt) = Temp6(ManInt2) + DclkFall + DVALID_Low / Master_Clk_Freq + (ManInt - (ManInt2 + 2)) / 4 * ((DVALID_HIGH + DVALID_Low) / Master_Clk_Freq) + m * ClockSt_Delay / Master_Clk_Freq
                Temp5(ManInt) = DCLKYOFFSET
                ManInt += 1
                Temp6(ManInt) = Temp6(ManInt - 1) + DclkRise
                Temp5(ManInt) = DCLKYOFFSET + CONVYSPREAD
                ManInt += 1
                Temp6(ManInt) = Temp6(ManInt - 2) + DVALID_HIGH / Master_Clk_Freq
                Temp5(ManInt) = DCLKYOFFSET + CONVYSPREAD
                ManInt += 1
                Temp6(ManInt) = Temp6(ManInt - 1) + DclkFall
                Temp5(ManInt) = DCLKYOFFSET
                ManInt += 1

            ElseIf (Conv_High + Clks_Around_CONV) * ((CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq) < Temp6(0) + CLKs_To_DVALIDn * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq + Lambda / Master_Clk_Freq + DCLK_wait / Master_Clk_Freq Then
                Temp6(ManInt) = Temp6(0) + CLKs_To_DVALIDn * ((CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq) + Lambda / Master_Clk_Freq + DCLK_wait / Master_Clk_Freq + (ManInt - ManInt2) / 4 * ((DVALID_HIGH + DVALID_Low) / Master_Clk_Freq) + m * ClockSt_Delay / Master_Clk_Freq
                Temp5(ManInt) = DCLKYOFFSET
                ManInt += 1
                Temp6(ManInt) = Temp6(ManInt - 1) + DclkRise
                Temp5(ManInt) = DCLKYOFFSET + CONVYSPREAD
                ManInt += 1
                Temp6(ManInt) = Temp6(ManInt - 2) + DVALID_HIGH / Master_Clk_Freq
                Temp5(ManInt) = DCLKYOFFSET + CONVYSPREAD
                ManInt += 1
                Temp6(ManInt) = Temp6(ManInt - 1) + DclkFall
                Temp5(ManInt) = DCLKYOFFSET
                ManInt += 1
            Else
                ' Otherwise the remaining pulses begin at Conv_High + Clks_Around_CONV periods and
                ' follow at DCLK-period spacing.
                Temp6(ManInt) = Temp6(0) + (Conv_High + Clks_Around_CONV) * ((CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq) + (ManInt - ManInt2) / 4 * ((DVALID_HIGH + DVALID_Low) / Master_Clk_Freq) + m * ClockSt_Delay / Master_Clk_Freq
                Temp5(ManInt) = DCLKYOFFSET
                ManInt += 1
                Temp6(ManInt) = Temp6(ManInt - 1) + DclkRise
                Temp5(ManInt) = DCLKYOFFSET + CONVYSPREAD
                ManInt += 1
                Temp6(ManInt) = Temp6(ManInt - 2) + DVALID_HIGH / Master_Clk_Freq
                Temp5(ManInt) = DCLKYOFFSET + CONVYSPREAD
                ManInt += 1
                Temp6(ManInt) = Temp6(ManInt - 1) + DclkFall
                Temp5(ManInt) = DCLKYOFFSET
                ManInt += 1
            End If

            CLKPOINTSPERCONV = CLKPOINTSPERCONV - 1
            If (Format_Word_Length = 20.0 And (CLKPOINTSPERCONV / 20.0) = CInt(CLKPOINTSPERCONV / 20.0)) Or (Format_Word_Length = 16.0 And (CLKPOINTSPERCONV / 16.0) = CInt(CLKPOINTSPERCONV / 16.0)) Then
                m += 1
            End If

            If (CLKPOINTSPERCONV <= 0) Then
                Exit Do
            End If
        Loop
NoFlag:
        ' A final low corner at 2*Conv_High+CONV_Low periods plus ConvFall ends DCLK at the same
        ' right edge as CONV. The loop then adds corners 0 through this one.
        Temp6(ManInt) = Temp6(0) + 2 * (Conv_High * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq) + (CONV_Low) * (CLKCOUNTHi + CLKCOUNTLOW) / Master_Clk_Freq + ConvFall
        Temp5(ManInt) = DCLKYOFFSET
        ManInt += 1
        For Temp4 = 0 To ManInt - 1
            DCLK.Add(Temp6(Temp4), Temp5(Temp4))
        Next Temp4

        DCLKCurve = ZGfos.GraphPane.AddCurve("DCLK", DCLK, System.Drawing.Color.Blue)
        DCLKCurve.Symbol.Type = ZedGraph.SymbolType.None
        DCLKCurve.Symbol.Size = 2.0F
        DCLKCurve.Label.IsVisible = True

        ' Invalidate requests a repaint, and DoEvents lets the pending paint run before the
        ' handler returns.
        ZGfos.Invalidate()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' When checked, slower DVALIDn and DOUT edge times are chosen; the DCLK, CLK and CONV values
    ''' are the same in both states. All values are in nanoseconds, as the plot handler reads them.
    ''' </summary>
    Private Sub SlewBitCheck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlewBitCheck.CheckedChanged
        If SlewBitCheck.Checked = True Then
            DVALIDnRiseTime.Text = "10.6"
            DVALIDnFallTime.Text = "8.4"
            DOUTRiseTime.Text = "12.8"
            DOUTFallTime.Text = "14.8"
        Else
            DVALIDnRiseTime.Text = "3.4"
            DVALIDnFallTime.Text = "3.4"
            DOUTRiseTime.Text = "6.4"
            DOUTFallTime.Text = "7.6"
        End If
        DCLKFallTime.Text = "3.4"
        DCLKRiseTime.Text = "4.2"
        CLKFallTime.Text = "3.4"
        CLKRiseTime.Text = "3.4"
        CONVFallTime.Text = "3.4"
        CONVRiseTime.Text = "3.4"
    End Sub

    ''' <summary>
    ''' These are the same edge times as the checked slew state, plus a default CLKs_To_DVALIDn of
    ''' 1382 periods. The check box's own state is not set here.
    ''' </summary>
    Private Sub FPGA_Output_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DVALIDnRiseTime.Text = "10.6"
        DVALIDnFallTime.Text = "8.4"
        DOUTRiseTime.Text = "12.8"
        DOUTFallTime.Text = "14.8"
        DCLKFallTime.Text = "3.4"
        DCLKRiseTime.Text = "4.2"
        CLKFallTime.Text = "3.4"
        CLKRiseTime.Text = "3.4"
        CONVFallTime.Text = "3.4"
        CONVRiseTime.Text = "3.4"
        CLKstoDVALIDn.Text = "1382"


    End Sub

    ''' <summary>
    ''' Turning auto-scale back on for both axes and calling AxisChange recomputes the ranges from
    ''' the current curves, which undoes any zoom.
    ''' </summary>
    Private Sub ZoomFitAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomFitAll.Click
        ZGfos.GraphPane.XAxis.Scale.MinAuto = True
        ZGfos.GraphPane.XAxis.Scale.MaxAuto = True
        ZGfos.GraphPane.YAxis.Scale.MinAuto = True
        ZGfos.GraphPane.YAxis.Scale.MaxAuto = True
        ZGfos.AxisChange()
        ZGfos.Invalidate()
        Application.DoEvents()
    End Sub
End Class
