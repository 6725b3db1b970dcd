Option Strict Off
Option Explicit On

Imports ZedGraph

Module ZedGCtrl

    ''' <summary>
    ''' Removes every curve and every graph object from the pane. Titles, axis type, labels and
    ''' fills stay as the last plot left them, and each plotting function sets its own. The plotting
    ''' functions only add curves, so this must run before a new plot or the old curves stay on the
    ''' pane. Invalidate only queues a repaint; DoEvents processes it before this returns.
    ''' </summary>
    Function ClearAllCurves(ByRef ZGt As ZedGraphControl) As Integer

        Dim Result As Integer

        ' Clear curve list
        ZGt.GraphPane.CurveList.Clear()
        ZGt.GraphPane.GraphObjList.Clear()

        ' Refresh graph
        ZGt.Invalidate() : Application.DoEvents()

        Return Result

    End Function

    ''' <summary>
    ''' Plots one candle per channel from the statistics in ddcData. The body spans the RMS centred
    ''' on the average, and the wicks run from Ymin to Ymax. Formatting selects the unit: 0 raw
    ''' codes, 1 percent of full scale, 2 ppm, and any other value pC. Format20_or_16bits = 20
    ''' selects 20-bit scaling; any other value selects 16-bit.
    ''' </summary>
    Function AllChannelCandlestickPlot(ByRef ZGt As ZedGraphControl, Optional ByVal Formatting As Integer = 0, Optional ByVal A_B_OnTopOfEachOther As Boolean = False, Optional ByVal Format20_or_16bits As Integer = 20) As Integer

        Dim Result As Integer
        Dim Data0 As Double
        Dim Data1001 As Double
        Dim LSBs As Double

        ' Get reference to ZedGraphControl's graph pane
        Dim GPane As GraphPane = ZGt.GraphPane
        Dim Glist1 As Object = New StockPointList
        Dim Glist2 As Object = New StockPointList
        Dim Gen As New Random
        Dim StockPoint As New StockPt
        Dim DataSet As Integer
        Dim ConversionFactor As Double
        Dim Candle1 As JapaneseCandleStickItem
        Dim Candle2 As JapaneseCandleStickItem
        Dim DummyString() As String
        Dim DataRms As Double
        Dim CurrentOpen As Double
        Dim CurrentClose As Double
        Dim CurrentHigh As Double
        Dim CurrentLow As Double

        '-- Use OnTopOfEachOther when A and B on top of each other.
        '-- Use SideBySide when all data sets shown in sequence of channels.

        ' Set the graph title and axis label
        GPane.XAxis.Title.Text = "Channel"
        ' The title is reset here before the unit suffix is appended, so repeated calls do not
        ' stack suffixes.
        GPane.Title.Text = "Candlestick Plot of all channels (A side white, B side black)"
        If Formatting = 0 Then
            GPane.Title.Text = GPane.Title.Text & " in Raw Codes"
            GPane.YAxis.Title.Text = "Raw Codes"
        ElseIf Formatting = 1 Then
            GPane.Title.Text = GPane.Title.Text & " in % of Full Scale"
            GPane.YAxis.Title.Text = "% of Full Scale"
        ElseIf Formatting = 2 Then
            GPane.Title.Text = GPane.Title.Text & " in PPM"
            GPane.YAxis.Title.Text = "PPM"
        Else
            GPane.Title.Text = GPane.Title.Text & " in pC"
            GPane.YAxis.Title.Text = "pC"
        End If

        ' Conversion factors.
        If Format20_or_16bits = 20 Then
            ' Data1001 is the code treated as zero and LSBs is the span from it to the top code.
            ' For 20 bits the span is 4096*256 - 4097 = 1044479. Code 4096 then maps to 0 % and
            ' code 1048575 maps to (1048575 - 4096) / 1044479 = 100 %.
            Data1001 = 4096
            LSBs = 4096 * 256 - 4097
        Else
            ' For 16 bits the span is 65536 - 257 = 65279, so code 256 maps to 0 % and code 65535
            ' maps to 100 %.
            Data1001 = 256
            LSBs = 65536 - 257
        End If

        ' Side-by-side mode plots every data set in ddcData order in one candlestick item. On-top
        ' mode pairs the first half of the data sets with the second half in two items.
        If A_B_OnTopOfEachOther = False Then

            ReDim DummyString(0 To NumDataSets)

            ' We shall do a side by side display of the two channels, we shall first display
            ' all A channels and then all the B channels, in the same order as in the first
            ' set of channels.
            For DataSet = 0 To NumDataSets - 1

                ' Get data
                Data0 = ddcData(DataSet).Yavg
                ' RMS is a width, so it is scaled by the span with no offset subtracted. The
                ' average, minimum and maximum are levels and get both the offset and the scaling.
                DataRms = ddcData(DataSet).Yrms
                CurrentLow = ddcData(DataSet).Ymin
                CurrentHigh = ddcData(DataSet).Ymax
                ' Post-processing
                If (Formatting = 0) Then
                    ' Keep the raw ADC codes.
                ElseIf Formatting = 1 Then
                    ' Convert to % of full scale.
                    Data0 = (Data0 - Data1001) / LSBs * 100
                    DataRms = DataRms / LSBs * 100
                    CurrentLow = (CurrentLow - Data1001) / LSBs * 100
                    CurrentHigh = (CurrentHigh - Data1001) / LSBs * 100
                ElseIf Formatting = 2 Then
                    ' Convert to ppm.
                    Data0 = (Data0 - Data1001) / LSBs * 1000000
                    DataRms = DataRms / LSBs * 1000000
                    CurrentLow = (CurrentLow - Data1001) / LSBs * 1000000
                    CurrentHigh = (CurrentHigh - Data1001) / LSBs * 1000000
                Else
                    ' Convert to pC.
                    If Format(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text), "0") = "0" Then
                        ' The Bit11, Bit10 and Bit9 fields are read as a three-bit number, 4*Bit11
                        ' + 2*Bit10 + Bit9, and non-numeric text reads as 0 through Val. A zero
                        ' sum gives a factor of 12.5 pC for full scale. Any other sum n gives
                        ' 50*n, e.g. 3 gives 150.
                        ConversionFactor = 12.5
                    Else
                        ConversionFactor = 50 * Val(Format(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text), "0"))
                    End If
                    ' Worked example with factor 50 and 20 bits: code 526336 gives (526336 - 4096)
                    ' / 1044479 * 50, which is about 25.00 pC.
                    Data0 = (Data0 - Data1001) / LSBs * ConversionFactor
                    DataRms = DataRms / LSBs * ConversionFactor
                    CurrentLow = (CurrentLow - Data1001) / LSBs * ConversionFactor
                    CurrentHigh = (CurrentHigh - Data1001) / LSBs * ConversionFactor
                End If
                DummyString(DataSet) = ddcData(DataSet).Name
                ' The side is taken from the last character of the name: "A" is the A side and
                ' anything else is treated as B. ZedGraph draws a candle whose Close is above its
                ' Open in Stick.Color and one whose Close is below its Open in FallingColor.
                ' Swapping Open and Close is therefore what makes A candles blue and B candles red
                ' within this single item. The body height is DataRms either way.
                If Right$(DummyString(DataSet), 1) = "A" Then
                    ' Extract the RMS (and have the Candlestick centered around data0):
                    CurrentOpen = Data0 - DataRms / 2
                    CurrentClose = Data0 + DataRms / 2
                Else
                    ' Extract the RMS (and have the Candlestick centered around data0):
                    CurrentOpen = Data0 + DataRms / 2
                    CurrentClose = Data0 - DataRms / 2
                End If
                ' Append new point. Append channel name as a value.
                StockPoint.Date = Val(Str(DataSet))
                StockPoint.High = CurrentHigh
                StockPoint.Low = CurrentLow
                StockPoint.Open = CurrentOpen
                StockPoint.Close = CurrentClose
                StockPoint.Vol = 0.0#
                Glist1.Add(StockPoint)
            Next DataSet

            ' Add a Candlestick graph to the GraphPane
            Candle1 = GPane.AddJapaneseCandleStick("A (blue) and B (red) side data", Glist1)
            ' IsAutoSize sizes each candle from the spacing between points, so the width follows
            ' the number of channels.
            Candle1.Stick.IsAutoSize = True

            ' Change the colors
            Candle1.Stick.Color = Color.Blue
            Candle1.Stick.FallingColor = Color.Red

            ' Set the XAxis to a text type
            GPane.XAxis.Type = AxisType.Text
            ' On a text axis the points are placed by their order in the list and label i names
            ' point i, so DummyString must be filled in the same order as the points.
            GPane.XAxis.Scale.TextLabels = DummyString

            ' Fill the axis background with a gradient
            GPane.Chart.Fill = New Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)

            ' Fill the pane background with a color gradient
            GPane.Fill = New Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)

        Else

            ' On-top mode requires an even NumDataSets. Data set i on the A side is matched with
            ' data set i + NumDataSets/2 on the B side, in the same order; with 8 data sets, data
            ' set 2 pairs with data set 6. Each label is the A name minus its last character, so
            ' names must be at least one character long, or Left throws.
            ReDim DummyString(0 To NumDataSets / 2)

            ' We shall do a side by side display of the two channels.
            For DataSet = 0 To NumDataSets / 2 - 1

                ' Get first channel name. Avoid the A at the right end.
                ' Append the name once. We can then look at two channels at the same absise.
                DummyString(DataSet) = Left(ddcData(DataSet).Name, Len(ddcData(DataSet).Name) - 1)

                ' Get data
                Data0 = ddcData(DataSet).Yavg
                DataRms = ddcData(DataSet).Yrms
                CurrentLow = ddcData(DataSet).Ymin
                CurrentHigh = ddcData(DataSet).Ymax
                ' Post-processing
                If (Formatting = 0) Then
                    ' Keep the raw ADC codes.
                ElseIf Formatting = 1 Then
                    ' Convert to % of full scale.
                    Data0 = (Data0 - Data1001) / LSBs * 100
                    DataRms = DataRms / LSBs * 100
                    CurrentLow = (CurrentLow - Data1001) / LSBs * 100
                    CurrentHigh = (CurrentHigh - Data1001) / LSBs * 100
                ElseIf Formatting = 2 Then
                    ' Convert to ppm.
                    Data0 = (Data0 - Data1001) / LSBs * 1000000
                    DataRms = DataRms / LSBs * 1000000
                    CurrentLow = (CurrentLow - Data1001) / LSBs * 1000000
                    CurrentHigh = (CurrentHigh - Data1001) / LSBs * 1000000
                Else
                    ' Convert to pC.
                    If Format(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text), "0") = "0" Then
                        ConversionFactor = 12.5
                    Else
                        ConversionFactor = 50 * Val(Format(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text), "0"))
                    End If
                    Data0 = (Data0 - Data1001) / LSBs * ConversionFactor
                    DataRms = DataRms / LSBs * ConversionFactor
                    CurrentLow = (CurrentLow - Data1001) / LSBs * ConversionFactor
                    CurrentHigh = (CurrentHigh - Data1001) / LSBs * ConversionFactor
                End If
                ' Assign RMS (and have the Candlestick centered around data0):
                CurrentOpen = Data0 - DataRms / 2
                CurrentClose = Data0 + DataRms / 2
                ' Append new point. Append channel name as a value.
                StockPoint.Date = Val(Str(DataSet))
                StockPoint.High = CurrentHigh
                StockPoint.Low = CurrentLow
                StockPoint.Open = CurrentOpen
                StockPoint.Close = CurrentClose
                StockPoint.Vol = 0.0#
                Glist1.Add(StockPoint)

                ' Get data
                Data0 = ddcData(DataSet + NumDataSets / 2).Yavg
                ' The B partner gets the same x position as its A point, so the two candles
                ' overlap on one label.
                DataRms = ddcData(DataSet + NumDataSets / 2).Yrms
                CurrentLow = ddcData(DataSet + NumDataSets / 2).Ymin
                CurrentHigh = ddcData(DataSet + NumDataSets / 2).Ymax
                ' Post-processing
                If (Formatting = 0) Then
                    ' Keep the raw ADC codes.
                ElseIf Formatting = 1 Then
                    ' Convert to % of full scale.
                    Data0 = (Data0 - Data1001) / LSBs * 100
                    DataRms = DataRms / LSBs * 100
                    CurrentLow = (CurrentLow - Data1001) / LSBs * 100
                    CurrentHigh = (CurrentHigh - Data1001) / LSBs * 100
                ElseIf Formatting = 2 Then
                    ' Convert to ppm.
                    Data0 = (Data0 - Data1001) / LSBs * 1000000
                    DataRms = DataRms / LSBs * 1000000
                    CurrentLow = (CurrentLow - Data1001) / LSBs * 1000000
                    CurrentHigh = (CurrentHigh - Data1001) / LSBs * 1000000
                Else
                    ' Convert to pC.
                    If Format(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text), "0") = "0" Then
                        ConversionFactor = 12.5
                    Else
                        ConversionFactor = 50 * Val(Format(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text), "0"))
                    End If
                    Data0 = (Data0 - Data1001) / LSBs * ConversionFactor
                    DataRms = DataRms / LSBs * ConversionFactor
                    CurrentLow = (CurrentLow - Data1001) / LSBs * ConversionFactor
                    CurrentHigh = (CurrentHigh - Data1001) / LSBs * ConversionFactor
                End If
                ' Extract the RMS (and have the Candlestick centered around data0):
                CurrentOpen = Data0 + DataRms / 2
                ' Open is kept above Close here, as for B candles in side-by-side mode. Each item
                ' in this mode sets Color and FallingColor to the same value, so the direction
                ' does not change the colour.
                CurrentClose = Data0 - DataRms / 2
                ' Append new point. Append channel name as a value.
                StockPoint.Date = Val(Str(DataSet))
                StockPoint.High = CurrentHigh
                StockPoint.Low = CurrentLow
                StockPoint.Open = CurrentOpen
                StockPoint.Close = CurrentClose
                StockPoint.Vol = 0.0#
                Glist2.Add(StockPoint)

            Next DataSet

            ' Add a Candlestick graph to the GraphPane
            Candle1 = GPane.AddJapaneseCandleStick("A side data", Glist1)
            Candle1.Stick.IsAutoSize = True

            ' Change the colors
            Candle1.Stick.Color = Color.Blue
            Candle1.Stick.FallingColor = Color.Blue

            ' Add a Candlestick graph to the GraphPane
            Candle2 = GPane.AddJapaneseCandleStick("B side data", Glist2)
            Candle2.Stick.IsAutoSize = True

            ' Change the colors
            Candle2.Stick.Color = Color.Red
            Candle2.Stick.FallingColor = Color.Red

            ' Set the XAxis to a text type
            GPane.XAxis.Type = AxisType.Text
            GPane.XAxis.Scale.TextLabels = DummyString

            ' Fill the axis background with a gradient
            GPane.Chart.Fill = New Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)

            ' Fill the pane background with a color gradient
            GPane.Fill = New Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)

        End If

        ' Tell ZedGraph to calculate the axis ranges
        ZGt.AxisChange()

        ' Make sure the Graph gets redrawn
        ZGt.Invalidate() : Application.DoEvents()

        Return Result

    End Function

    ''' <summary>
    ''' Plots every sample of one channel against its sample index. In on-top mode the partner
    ''' channel, whose name differs only in the final A/B letter, is plotted as a second curve. The
    ''' sample count is taken from the selected channel, so the partner must have at least that many
    ''' samples.
    ''' </summary>
    Function SingleChannelLinePlot(ByRef ZGt As ZedGraphControl, ByVal SelectedChannelName As String, Optional ByVal Formatting As Integer = 0, Optional ByVal A_B_OnTopOfEachOther As Boolean = False, Optional ByVal Format20_or_16bits As Integer = 20) As Integer

        Dim Result As Integer
        Dim LSBs As Double
        Dim Data1001 As Double
        Dim DataSet As Integer
        Dim OtherDataSet As Integer
        Dim Gen As Random
        Dim PointCounter As Integer
        Dim ConversionFactor As Double
        Dim LinePoints As PointPairList
        Dim LinePoints2 As PointPairList
        Dim DummyString() As String
        Dim NewCurve As LineItem
        Dim NewCurve2 As LineItem
        Dim GPane As GraphPane

        ' Get the GraphPane
        GPane = ZGt.GraphPane
        LinePoints = New PointPairList()
        LinePoints2 = New PointPairList()
        Gen = New Random

        ' Set the graph title and axis label
        GPane.XAxis.Title.Text = "Sample #"
        GPane.Title.Text = "Single Channel Line Plot"
        If Formatting = 0 Then
            GPane.Title.Text = GPane.Title.Text & " in Raw Codes"
            GPane.YAxis.Title.Text = "Raw Codes"
        ElseIf Formatting = 1 Then
            GPane.Title.Text = GPane.Title.Text & " in % of Full Scale"
            GPane.YAxis.Title.Text = "% of Full Scale"
        ElseIf Formatting = 2 Then
            GPane.Title.Text = GPane.Title.Text & " in PPM"
            GPane.YAxis.Title.Text = "PPM"
        Else
            GPane.Title.Text = GPane.Title.Text & " in pC"
            GPane.YAxis.Title.Text = "pC"
        End If

        If A_B_OnTopOfEachOther = False Then

            ' Locate data set of interest.
            For DataSet = 0 To NumDataSets - 1
                ' If no name matches, PointCounter stays 0 and the first data set is plotted. If
                ' several names match, the last one wins.
                If SelectedChannelName = ddcData(DataSet).Name Then
                    PointCounter = DataSet
                End If
            Next DataSet

            ' Conversion factors.
            If Format20_or_16bits = 20 Then
                Data1001 = 4096
                LSBs = 4096 * 256 - 4097
            Else
                Data1001 = 256
                LSBs = 65536 - 257
            End If

            ' Get data from the selected channel:
            ReDim DummyString(0 To ddcData(PointCounter).Items)
            ' The x labels are the sample numbers 0 to Items - 1 written as text.
            For DataSet = 0 To ddcData(PointCounter).Items - 1

                DummyString(DataSet) = Format(DataSet, "0")

                If Formatting = 0 Then
                    LinePoints.Add(DataSet, ddcData(PointCounter).Ydat(DataSet))
                ElseIf Formatting = 1 Then
                    LinePoints.Add(DataSet, (ddcData(PointCounter).Ydat(DataSet) - Data1001) / LSBs * 100)
                ElseIf Formatting = 2 Then
                    LinePoints.Add(DataSet, (ddcData(PointCounter).Ydat(DataSet) - Data1001) / LSBs * 1000000)
                Else
                    If Format(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text), "0") = "0" Then
                        ConversionFactor = 12.5
                    Else
                        ConversionFactor = 50 * Val(Format(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text), "0"))
                    End If
                    LinePoints.Add(DataSet, (ddcData(PointCounter).Ydat(DataSet) - Data1001) / LSBs * ConversionFactor)
                End If
            Next DataSet

            ' Set the XAxis to a text type
            GPane.XAxis.Type = AxisType.Text
            GPane.XAxis.Scale.TextLabels = DummyString

            ' Generate a dark green curve with circle symbols
            NewCurve = GPane.AddCurve(SelectedChannelName, LinePoints, Color.DarkGreen, SymbolType.Circle)
            NewCurve.Symbol.Fill = New Fill(Color.DarkGreen)
            NewCurve.Symbol.Size = 3

        Else

            ' Locate data set of interest.
            For DataSet = 0 To NumDataSets - 1
                If SelectedChannelName = ddcData(DataSet).Name Then
                    PointCounter = DataSet
                End If
            Next DataSet

            ' Locate data set A, if requested data set is B, and B if requested data set is A.
            ' OtherDataSet was initialised to the first channel data set, A.
            If Right$(SelectedChannelName, 1) = "A" Then
                ' Try to find a pair of A/B (or B/A).
                For DataSet = 0 To NumDataSets - 1
                    ' Left(..., Len - 1) drops the final side letter, so an empty
                    ' SelectedChannelName makes Left throw. A name ending in anything but "A" is
                    ' treated as B and paired with its A partner. Without a match OtherDataSet
                    ' stays 0, and the first data set is plotted as the partner.
                    If Left(SelectedChannelName, Len(SelectedChannelName) - 1) & "B" = ddcData(DataSet).Name Then
                        OtherDataSet = DataSet
                    End If
                Next DataSet
            Else
                ' Try to find a pair of A/B (or B/A).
                For DataSet = 0 To NumDataSets - 1
                    If Left(SelectedChannelName, Len(SelectedChannelName) - 1) & "A" = ddcData(DataSet).Name Then
                        OtherDataSet = DataSet
                    End If
                Next DataSet
            End If

            ' Conversion factors.
            If Format20_or_16bits = 20 Then
                Data1001 = 4096
                LSBs = 4096 * 256 - 4097
            Else
                Data1001 = 256
                LSBs = 65536 - 257
            End If

            If ddcData(OtherDataSet).Items >= ddcData(PointCounter).Items Then

                ' Get data from the selected channel and from the other channel. Investigate common points.
                ReDim DummyString(0 To ddcData(PointCounter).Items)
                For DataSet = 0 To ddcData(PointCounter).Items - 1

                    DummyString(DataSet) = Format(DataSet, "0")

                    If Formatting = 0 Then
                        LinePoints.Add(DataSet, ddcData(PointCounter).Ydat(DataSet))
                        LinePoints2.Add(DataSet, ddcData(OtherDataSet).Ydat(DataSet))
                    ElseIf Formatting = 1 Then
                        LinePoints.Add(DataSet, (ddcData(PointCounter).Ydat(DataSet) - Data1001) / LSBs * 100)
                        LinePoints2.Add(DataSet, (ddcData(OtherDataSet).Ydat(DataSet) - Data1001) / LSBs * 100)
                    ElseIf Formatting = 2 Then
                        LinePoints.Add(DataSet, (ddcData(PointCounter).Ydat(DataSet) - Data1001) / LSBs * 1000000)
                        LinePoints2.Add(DataSet, (ddcData(OtherDataSet).Ydat(DataSet) - Data1001) / LSBs * 1000000)
                    Else
                        If Format(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text), "0") = "0" Then
                            ConversionFactor = 12.5
                        Else
                            ConversionFactor = 50 * Val(Format(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text), "0"))
                        End If
                        LinePoints.Add(DataSet, (ddcData(PointCounter).Ydat(DataSet) - Data1001) / LSBs * ConversionFactor)
                        LinePoints2.Add(DataSet, (ddcData(OtherDataSet).Ydat(DataSet) - Data1001) / LSBs * ConversionFactor)
                    End If

                Next DataSet

                ' Set the XAxis to a text type
                GPane.XAxis.Type = AxisType.Text
                GPane.XAxis.Scale.TextLabels = DummyString

                ' Generate a dark green curve with circle symbols
                NewCurve = GPane.AddCurve(ddcData(PointCounter).Name, LinePoints, Color.DarkGreen, SymbolType.Circle)
                NewCurve.Symbol.Fill = New Fill(Color.DarkGreen)
                NewCurve.Symbol.Size = 3

                ' Address other curve.
                NewCurve2 = GPane.AddCurve(ddcData(OtherDataSet).Name, LinePoints2, Color.DarkRed, SymbolType.Triangle)
                NewCurve2.Symbol.Fill = New Fill(Color.DarkRed)
                NewCurve2.Symbol.Size = 3

            Else

                Return Result

            End If

        End If

        ' Fill the axis background with a gradient
        GPane.Chart.Fill = New Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)

        ' Fill the pane background with a color gradient
        GPane.Fill = New Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)

        ' Tell ZedGraph to calculate the axis ranges
        ZGt.AxisChange()

        ' Make sure the Graph gets redrawn
        ZGt.Invalidate() : Application.DoEvents()

        Return Result

    End Function

    ''' <summary>
    ''' Counts how often each output code occurs. There is one bin per code from Ymin to Ymax, and
    ''' bin index = code - Ymin; e.g. Ymin 1000 and Ymax 1003 give four bins labelled 1000 to 1003.
    ''' A wide spread of codes gives one bar and one label per code.
    ''' </summary>
    Function SingleChannelOutputCodeHistogramPlot(ByRef ZGt As ZedGraphControl, ByVal SelectedChannelName As String, Optional ByVal A_B_OnTopOfEachOther As Boolean = False) As Integer

        Dim Result As Integer
        Dim Minimum As Double
        Dim Maximum As Double
        Dim DataSet As Integer
        Dim Gen As Random
        Dim Cha1 As Integer
        Dim Cha2 As Integer
        Dim Bin As Integer
        Dim LinePoints As PointPairList
        Dim LinePoints2 As PointPairList
        Dim DummyString() As String
        Dim Hist1() As Integer
        Dim Hist2() As Integer
        Dim NewCurve As BarItem
        Dim NewCurve2 As BarItem
        Dim GPane As GraphPane

        ' Get the GraphPane
        GPane = ZGt.GraphPane
        LinePoints = New PointPairList()
        LinePoints2 = New PointPairList()
        Gen = New Random

        ' Set the graph title and axis label
        GPane.XAxis.Title.Text = "Bin [Codes]"
        GPane.Title.Text = "Single Channel Output Code Histogram"
        GPane.YAxis.Title.Text = "Occurances"

        If A_B_OnTopOfEachOther = False Then

            ' Locate data set of interest.
            For DataSet = 0 To NumDataSets - 1
                If SelectedChannelName = ddcData(DataSet).Name Then
                    Cha1 = DataSet
                End If
            Next DataSet

            ' The arrays hold one slot more than the bin count, and the loops use only 0 to Ymax -
            ' Ymin.
            ReDim DummyString(0 To ddcData(Cha1).Ymax - ddcData(Cha1).Ymin + 1)
            ReDim Hist1(0 To ddcData(Cha1).Ymax - ddcData(Cha1).Ymin + 1)
            For Bin = 0 To ddcData(Cha1).Ymax - ddcData(Cha1).Ymin
                DummyString(Bin) = Format(ddcData(Cha1).Ymin + Bin, "0")
                Hist1(Bin) = 0
            Next Bin

            ' Get data from the selected channel.
            For DataSet = 0 To ddcData(Cha1).Items - 1
                ' Samples outside the channel's own Ymin..Ymax are skipped rather than used as an
                ' index past the histogram.
                If (ddcData(Cha1).Ydat(DataSet) - ddcData(Cha1).Ymin >= 0) And (ddcData(Cha1).Ymax - ddcData(Cha1).Ydat(DataSet) >= 0) Then
                    Hist1(ddcData(Cha1).Ydat(DataSet) - ddcData(Cha1).Ymin) = Hist1(ddcData(Cha1).Ydat(DataSet) - ddcData(Cha1).Ymin) + 1
                End If
            Next DataSet

            For Bin = 0 To ddcData(Cha1).Ymax - ddcData(Cha1).Ymin
                LinePoints.Add(Bin, Hist1(Bin))
            Next Bin

            ' Set the XAxis to a text type
            GPane.XAxis.Type = AxisType.Text
            GPane.XAxis.Scale.TextLabels = DummyString

            ' Generate dark green bars for the selected channel
            NewCurve = GPane.AddBar(SelectedChannelName, LinePoints, Color.DarkGreen)

            ' Fill the axis background with a gradient
            GPane.Chart.Fill = New Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)

            ' Fill the pane background with a color gradient
            GPane.Fill = New Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)

        Else

            ' Locate data set of interest.
            For DataSet = 0 To NumDataSets - 1
                If SelectedChannelName = ddcData(DataSet).Name Then
                    Cha1 = DataSet
                End If
            Next DataSet
            ' Locate data set A, if requested data set is B, and B if requested data set is A.
            ' Cha2 was initialised to the first channel data set, A.
            If Right$(SelectedChannelName, 1) = "A" Then
                ' Try to find a pair of A/B (or B/A).
                For DataSet = 0 To NumDataSets - 1
                    If Left(SelectedChannelName, Len(SelectedChannelName) - 1) & "B" = ddcData(DataSet).Name Then
                        Cha2 = DataSet
                    End If
                Next DataSet
            Else
                ' Try to find a pair of A/B (or B/A).
                For DataSet = 0 To NumDataSets - 1
                    If Left(SelectedChannelName, Len(SelectedChannelName) - 1) & "A" = ddcData(DataSet).Name Then
                        Cha2 = DataSet
                    End If
                Next DataSet
            End If

            ' Both channels share one bin range, from the lower Ymin to the higher Ymax, so equal
            ' codes land in the same bin for both bar sets.
            Minimum = ddcData(Cha2).Ymin
            If ddcData(Cha1).Ymin < ddcData(Cha2).Ymin Then
                Minimum = ddcData(Cha1).Ymin
            End If
            Maximum = ddcData(Cha2).Ymax
            If ddcData(Cha1).Ymax > ddcData(Cha2).Ymax Then
                Maximum = ddcData(Cha1).Ymax
            End If

            ReDim DummyString(0 To Maximum - Minimum + 1)
            ReDim Hist1(0 To Maximum - Minimum + 1)
            ReDim Hist2(0 To Maximum - Minimum + 1)
            For Bin = 0 To Maximum - Minimum
                DummyString(Bin) = Format(Minimum + Bin, "0")
                Hist1(Bin) = 0
                Hist2(Bin) = 0
            Next Bin

            ' Get data from the selected channel and from the other channel. Investigate common points.
            For DataSet = 0 To ddcData(Cha1).Items - 1
                ' There is no range check here. Each sample must lie within its own channel's
                ' Ymin..Ymax, which lies inside the shared range; otherwise the index falls
                ' outside the array.
                Hist1(ddcData(Cha1).Ydat(DataSet) - Minimum) = Hist1(ddcData(Cha1).Ydat(DataSet) - Minimum) + 1
            Next DataSet
            For DataSet = 0 To ddcData(Cha2).Items - 1
                Hist2(ddcData(Cha2).Ydat(DataSet) - Minimum) = Hist2(ddcData(Cha2).Ydat(DataSet) - Minimum) + 1
            Next DataSet
            For Bin = 0 To Maximum - Minimum
                LinePoints.Add(Bin, Hist1(Bin))
                LinePoints2.Add(Bin, Hist2(Bin))
            Next Bin

            ' Set the XAxis to a text type
            GPane.XAxis.Type = AxisType.Text
            GPane.XAxis.Scale.TextLabels = DummyString

            ' Generate dark green bars for the selected channel
            NewCurve = GPane.AddBar(ddcData(Cha1).Name, LinePoints, Color.DarkGreen)

            ' Address other curve.
            NewCurve2 = GPane.AddBar(ddcData(Cha2).Name, LinePoints2, Color.DarkRed)

            ' Fill the axis background with a gradient
            GPane.Chart.Fill = New Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)

            ' Fill the pane background with a color gradient
            GPane.Fill = New Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)

        End If

        ' Tell ZedGraph to calculate the axis ranges
        ZGt.AxisChange()

        ' Make sure the Graph gets redrawn
        ZGt.Invalidate() : Application.DoEvents()

        Return Result

    End Function

    ''' <summary>
    ''' Draws one noise bar per channel in ppm. Exactly one of PlotRMS and PlotPkPk must be True;
    ''' otherwise the function returns without touching the graph.
    ''' </summary>
    Function PlotNoiseBars(ByRef ZGt As ZedGraphControl, Optional ByVal A_B_OnTopOfEachOther As Boolean = False, Optional ByVal PlotRMS As Boolean = True, Optional ByVal PlotPkPk As Boolean = False) As Integer

        Dim Result As Integer
        Dim DataSet As Integer
        Dim Gen As Random
        Dim BarPoints As PointPairList
        Dim BarPoints2 As PointPairList
        Dim DummyString() As String
        Dim DummyRMS() As Double
        Dim DummyRMS2() As Double
        Dim NewBars As BarItem
        Dim NewBars2 As BarItem
        Dim GPane As GraphPane

        ' And binds tighter than Or, so this condition reads (both set) Or (neither set).
        If (PlotRMS And PlotPkPk) Or (Not PlotRMS) And (Not PlotPkPk) Then
            GoTo ErrHandler
        End If

        ' Get the GraphPane
        GPane = ZGt.GraphPane
        BarPoints = New PointPairList()
        BarPoints2 = New PointPairList()
        Gen = New Random

        ' Set the graph title and axis label
        GPane.XAxis.Title.Text = "[Channel Name]"

        If PlotRMS Then
            GPane.Title.Text = "RMS Noise vs. Channel"
            GPane.YAxis.Title.Text = "Noise [RMS PPM]"
        ElseIf PlotPkPk Then
            GPane.Title.Text = "PkPk Noise vs. Channel"
            GPane.YAxis.Title.Text = "Noise [PPM Peak-to-Peak]"
        Else
            GoTo ErrHandler
        End If

        If A_B_OnTopOfEachOther = False Then

            ReDim DummyString(0 To NumDataSets)
            ReDim DummyRMS(0 To NumDataSets)
            For DataSet = 0 To NumDataSets - 1
                DummyString(DataSet) = ddcData(DataSet).Name
                If PlotRMS Then
                    ' Noise is always scaled by the 20-bit span of 1044479 codes, whatever
                    ' resolution the data has. No offset is subtracted, since noise is a width: an
                    ' RMS of 10.44479 codes is 10 ppm.
                    DummyRMS(DataSet) = ddcData(DataSet).Yrms * 1000000 / (4096 * 256 - 4097)
                ElseIf PlotPkPk Then
                    DummyRMS(DataSet) = ddcData(DataSet).Yp2p * 1000000 / (4096 * 256 - 4097)
                Else
                    GoTo ErrHandler
                End If
            Next DataSet

            ' Get data from all channels.
            For DataSet = 0 To NumDataSets - 1
                BarPoints.Add(DataSet, DummyRMS(DataSet))
            Next DataSet

            ' Set the XAxis to a text type
            GPane.XAxis.Type = AxisType.Text
            GPane.XAxis.Scale.TextLabels = DummyString

            ' Generate dark green bars for all channels
            NewBars = GPane.AddBar("All Channels", BarPoints, Color.DarkGreen)

            ' Fill the axis background with a gradient
            GPane.Chart.Fill = New Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)

            ' Fill the pane background with a color gradient
            GPane.Fill = New Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)

        Else

            ReDim DummyString(0 To NumDataSets / 2)
            ReDim DummyRMS(0 To NumDataSets / 2)
            ReDim DummyRMS2(0 To NumDataSets / 2)
            ' This uses the same pairing as the on-top candlestick plot: data set i is the A side
            ' and i + NumDataSets/2 is the B side. NumDataSets must therefore be even.
            For DataSet = 0 To NumDataSets / 2 - 1
                DummyString(DataSet) = Left(ddcData(DataSet).Name, Len(ddcData(DataSet).Name) - 1)
                If PlotRMS Then
                    DummyRMS(DataSet) = ddcData(DataSet).Yrms * 1000000 / (4096 * 256 - 4097)
                    DummyRMS2(DataSet) = ddcData(DataSet + NumDataSets / 2).Yrms * 1000000 / (4096 * 256 - 4097)
                ElseIf PlotPkPk Then
                    DummyRMS(DataSet) = ddcData(DataSet).Yp2p * 1000000 / (4096 * 256 - 4097)
                    DummyRMS2(DataSet) = ddcData(DataSet + NumDataSets / 2).Yp2p * 1000000 / (4096 * 256 - 4097)
                Else
                    GoTo ErrHandler
                End If
            Next DataSet

            ' Get data from the A side and from the B side channels.
            For DataSet = 0 To NumDataSets / 2 - 1
                BarPoints.Add(DataSet, DummyRMS(DataSet))
                BarPoints2.Add(DataSet, DummyRMS2(DataSet))
            Next DataSet

            ' Set the XAxis to a text type
            GPane.XAxis.Type = AxisType.Text
            GPane.XAxis.Scale.TextLabels = DummyString

            ' Generate dark green bars for the A side
            NewBars = GPane.AddBar("A side", BarPoints, Color.DarkGreen)

            ' Address other curve.
            NewBars2 = GPane.AddBar("B side", BarPoints2, Color.DarkRed)

            ' Fill the axis background with a gradient
            GPane.Chart.Fill = New Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)

            ' Fill the pane background with a color gradient
            GPane.Fill = New Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)

        End If

        ' Tell ZedGraph to calculate the axis ranges
        ZGt.AxisChange()

        ' Make sure the Graph gets redrawn
        ZGt.Invalidate() : Application.DoEvents()

' This point is reached both after a normal plot and from the parameter checks. Result is never
' assigned, so the return value is 0 either way.
ErrHandler:

        Return Result

    End Function

End Module
