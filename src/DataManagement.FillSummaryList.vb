' Builds text summaries of per-channel statistics in the three summary list boxes on Main_Renamed.
' For each entry of ddcData it formats the average, RMS and peak-to-peak values in the scale
' chosen by Scalar1: raw codes, percent of full scale, PPM of full scale, or a charge figure built
' from Yvref and Yrange. The first half of the data sets goes to SummaryList and the rest to
' SummaryList2. It then inserts the mean of all channel RMS values at the top, plus eight
' capacitor rows from the CapBoard arrays when the cap board box is checked, adding a blank line
' to SummaryList2 for each. Finally it calls CalcNoise for the scale picked by the ScaleOption
' radio buttons and lists side and odd/even noise in SummaryList3.
Option Strict Off
Option Explicit On

Imports NationalInstruments.NI4882
Imports Microsoft.VisualBasic.Compatibility

Partial Module DataManagement

#Region "Public Procedures"

    ''' <summary>
    ''' Scalar1 picks the unit for the two upper lists only. The lower list follows the radio
    ''' buttons, so the two can differ. On a normal finish the returned ErrCode is 0.
    ''' </summary>
    Public Function FillSummaryList(Optional ByRef Scalar1 As ScaleType = ScaleType.RawIntegerCodes) As FunctionReturn

        Dim FxnRetVal As New FunctionReturn
        ' Mult1 holds the value whose magnitude sets the padding. Mult2 is the charge multiplier.
        ' It is set inside the loop only on the charge branch and is read again after the loop, so
        ' it keeps the value of the last data set processed. If the loop never runs, it stays 0.
        Dim Mult1, Mult2, Vref, VrefPC As Double
        Dim idx As Integer
        Dim TempString As String

        ' Fills the summary ListBox with the average, rms noise, and peak to peak noise values for each channel.

        ' Initialize Fxn Retrun
        FxnRetVal.ErrCode = -1
        FxnRetVal.ErrMessage = "error loading function"
        FxnRetVal.FunctionName = "DataManagement.FillSummaryList()"

        ' Clear the list box
        Main_Renamed.SummaryList.Items.Clear()
        ' The header goes in first, but the average and cap board rows are later inserted at index
        ' 0, so they end up above it.
        Main_Renamed.SummaryList.Items.Add("Channel , Average , RMS Noise , P2P Noise")
        Main_Renamed.SummaryList2.Items.Clear()
        Main_Renamed.SummaryList2.Items.Add("Channel , Average , RMS Noise , P2P Noise")


        Dim ListIdx As Integer = 0
        ' Running sum of every channel's Yrms, divided by the channel count after the loop to give
        ' the average noise line.
        Dim ChanNoise As Double = 0.0
        ' Loop over every data set
        For idx = 0 To NumDataSets - 1
            ' Insert a mid-point between side A and side B
            If idx = (NumDataSets / 4) Then
                Main_Renamed.SummaryList.Items.Add("")
            End If
            If idx = ((3 * NumDataSets) / 4) Then
                Main_Renamed.SummaryList2.Items.Add("")
            End If

            ' (Big mass of logic that formats the listbox and the averaging math)
            TempString = ""

            ' Right-aligns the channel name in four characters. A one-character name (or an empty
            ' one) gets three spaces, a two-character name gets two, a three-character name gets
            ' one, and longer names get none.
            If Len(ddcData(idx).Name) < 2 Then
                TempString = TempString & "   "
            ElseIf Len(ddcData(idx).Name) < 3 Then
                TempString = TempString & "  "
            ElseIf Len(ddcData(idx).Name) < 4 Then
                TempString = TempString & " "
            Else
                TempString = TempString & ""
            End If
            TempString = TempString & ddcData(idx).Name & ","
            ' Raw-code branch. Each value is left-padded by decade so the columns line up.
            ' Negative bands are shifted one decade so the minus sign takes a column. For example,
            ' 50 gets six spaces, -50 gets five, 1234.5 gets four, and 0 gets six. Values in
            ' (0,10) get seven, and values at or below -1000000 fall through with no padding.
            If (Scalar1 = ScaleType.RawIntegerCodes) Then
                Mult1 = ddcData(idx).Yavg
                If (Mult1 >= 1000000 Or (Mult1 > -1000000 And Mult1 <= -100000)) Then
                    TempString = TempString & " "
                ElseIf (Mult1 >= 100000 Or (Mult1 > -100000 And Mult1 <= -10000)) Then
                    TempString = TempString & "  "
                ElseIf (Mult1 >= 10000 Or (Mult1 > -10000 And Mult1 <= -1000)) Then
                    TempString = TempString & "   "
                ElseIf (Mult1 >= 1000 Or (Mult1 > -1000 And Mult1 <= -100)) Then
                    TempString = TempString & "    "
                ElseIf (Mult1 >= 100 Or (Mult1 > -100 And Mult1 <= -10)) Then
                    TempString = TempString & "     "
                ElseIf (Mult1 >= 10 Or (Mult1 > -10 And Mult1 <= 0)) Then
                    TempString = TempString & "      "
                ElseIf (Mult1 >= 0) Then
                    TempString = TempString & "       "
                Else
                    TempString = TempString
                End If
                ' Average and RMS print with two decimals. The peak-to-peak value is the last
                ' column, so it has no trailing comma.
                TempString = TempString & VB6.Format(ddcData(idx).Yavg, "0.00") & ","
                Mult1 = ddcData(idx).Yrms
                If (Mult1 >= 1000000 Or (Mult1 > -1000000 And Mult1 <= -100000)) Then
                    TempString = TempString & " "
                ElseIf (Mult1 >= 100000 Or (Mult1 > -100000 And Mult1 <= -10000)) Then
                    TempString = TempString & "  "
                ElseIf (Mult1 >= 10000 Or (Mult1 > -10000 And Mult1 <= -1000)) Then
                    TempString = TempString & "   "
                ElseIf (Mult1 >= 1000 Or (Mult1 > -1000 And Mult1 <= -100)) Then
                    TempString = TempString & "    "
                ElseIf (Mult1 >= 100 Or (Mult1 > -100 And Mult1 <= -10)) Then
                    TempString = TempString & "     "
                ElseIf (Mult1 >= 10 Or (Mult1 > -10 And Mult1 <= 0)) Then
                    TempString = TempString & "      "
                ElseIf (Mult1 >= 0) Then
                    TempString = TempString & "       "
                Else
                    TempString = TempString
                End If
                TempString = TempString & VB6.Format(ddcData(idx).Yrms, "0.00") & ","
                Mult1 = ddcData(idx).Yp2p
                If (Mult1 >= 1000000 Or (Mult1 > -1000000 And Mult1 <= -100000)) Then
                    TempString = TempString & " "
                ElseIf (Mult1 >= 100000 Or (Mult1 > -100000 And Mult1 <= -10000)) Then
                    TempString = TempString & "  "
                ElseIf (Mult1 >= 10000 Or (Mult1 > -10000 And Mult1 <= -1000)) Then
                    TempString = TempString & "   "
                ElseIf (Mult1 >= 1000 Or (Mult1 > -1000 And Mult1 <= -100)) Then
                    TempString = TempString & "    "
                ElseIf (Mult1 >= 100 Or (Mult1 > -100 And Mult1 <= -10)) Then
                    TempString = TempString & "     "
                ElseIf (Mult1 >= 10 Or (Mult1 > -10 And Mult1 <= 0)) Then
                    TempString = TempString & "      "
                ElseIf (Mult1 >= 0) Then
                    TempString = TempString & "       "
                Else
                    TempString = TempString
                End If
                ' Peak-to-peak prints as a whole number but is padded with the same decade bands
                ' as the two-decimal columns.
                TempString = TempString & VB6.Format(ddcData(idx).Yp2p, "0")
            ElseIf (Scalar1 = ScaleType.PercentFullScale) Then
                If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                    TempString = TempString & VB6.Format(((ddcData(idx).Yavg - ddcData(idx).Ycal) / (&H100000 - ddcData(idx).Ycal - 1)) * 100, "0.000000") & ","
                    TempString = TempString & VB6.Format((ddcData(idx).Yrms / (&H100000 - ddcData(idx).Ycal - 1)) * 100, "0.000000") & ","
                    TempString = TempString & VB6.Format((ddcData(idx).Yp2p / (&H100000 - ddcData(idx).Ycal - 1)) * 100, "0.000000")
                Else
                    TempString = TempString & VB6.Format(((ddcData(idx).Yavg - ddcData(idx).Ycal) / (65536 - ddcData(idx).Ycal - 1)) * 100, "0.000000") & ","
                    TempString = TempString & VB6.Format((ddcData(idx).Yrms / (65536 - ddcData(idx).Ycal - 1)) * 100, "0.000000") & ","
                    TempString = TempString & VB6.Format((ddcData(idx).Yp2p / (65536 - ddcData(idx).Ycal - 1)) * 100, "0.000000") & ", % of Full Scale"
                End If
            ElseIf (Scalar1 = ScaleType.PPMofFullScale) Then
                ' PPM uses the same ratio times 1000000. The 20-bit path pads each value with the
                ' decade bands used for raw codes, while the 16-bit path writes the values
                ' unpadded.
                If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                    Mult1 = (ddcData(idx).Yavg - ddcData(idx).Ycal) / (&H100000 - ddcData(idx).Ycal - 1) * 1000000
                    If (Mult1 >= 1000000 Or (Mult1 > -1000000 And Mult1 <= -100000)) Then
                        TempString = TempString & " "
                    ElseIf (Mult1 >= 100000 Or (Mult1 > -100000 And Mult1 <= -10000)) Then
                        TempString = TempString & "  "
                    ElseIf (Mult1 >= 10000 Or (Mult1 > -10000 And Mult1 <= -1000)) Then
                        TempString = TempString & "   "
                    ElseIf (Mult1 >= 1000 Or (Mult1 > -1000 And Mult1 <= -100)) Then
                        TempString = TempString & "    "
                    ElseIf (Mult1 >= 100 Or (Mult1 > -100 And Mult1 <= -10)) Then
                        TempString = TempString & "     "
                    ElseIf (Mult1 >= 10 Or (Mult1 > -10 And Mult1 <= 0)) Then
                        TempString = TempString & "      "
                    ElseIf (Mult1 >= 0) Then
                        TempString = TempString & "       "
                    Else
                        TempString = TempString
                    End If
                    TempString = TempString & VB6.Format(((ddcData(idx).Yavg - ddcData(idx).Ycal) / (&H100000 - ddcData(idx).Ycal - 1)) * 1000000, "0.00") & ","
                    Mult1 = (ddcData(idx).Yrms / (&H100000 - ddcData(idx).Ycal - 1)) * 1000000
                    If (Mult1 >= 1000000 Or (Mult1 > -1000000 And Mult1 <= -100000)) Then
                        TempString = TempString & " "
                    ElseIf (Mult1 >= 100000 Or (Mult1 > -100000 And Mult1 <= -10000)) Then
                        TempString = TempString & "  "
                    ElseIf (Mult1 >= 10000 Or (Mult1 > -10000 And Mult1 <= -1000)) Then
                        TempString = TempString & "   "
                    ElseIf (Mult1 >= 1000 Or (Mult1 > -1000 And Mult1 <= -100)) Then
                        TempString = TempString & "    "
                    ElseIf (Mult1 >= 100 Or (Mult1 > -100 And Mult1 <= -10)) Then
                        TempString = TempString & "     "
                    ElseIf (Mult1 >= 10 Or (Mult1 > -10 And Mult1 <= 0)) Then
                        TempString = TempString & "      "
                    ElseIf (Mult1 >= 0) Then
                        TempString = TempString & "       "
                    Else
                        TempString = TempString
                    End If
                    TempString = TempString & VB6.Format((ddcData(idx).Yrms / (&H100000 - ddcData(idx).Ycal - 1)) * 1000000, "0.00") & ","
                    Mult1 = (ddcData(idx).Yp2p / (&H100000 - ddcData(idx).Ycal - 1)) * 1000000
                    If (Mult1 >= 1000000 Or (Mult1 > -1000000 And Mult1 <= -100000)) Then
                        TempString = TempString & " "
                    ElseIf (Mult1 >= 100000 Or (Mult1 > -100000 And Mult1 <= -10000)) Then
                        TempString = TempString & "  "
                    ElseIf (Mult1 >= 10000 Or (Mult1 > -10000 And Mult1 <= -1000)) Then
                        TempString = TempString & "   "
                    ElseIf (Mult1 >= 1000 Or (Mult1 > -1000 And Mult1 <= -100)) Then
                        TempString = TempString & "    "
                    ElseIf (Mult1 >= 100 Or (Mult1 > -100 And Mult1 <= -10)) Then
                        TempString = TempString & "     "
                    ElseIf (Mult1 >= 10 Or (Mult1 > -10 And Mult1 <= 0)) Then
                        TempString = TempString & "      "
                    ElseIf (Mult1 >= 0) Then
                        TempString = TempString & "       "
                    Else
                        TempString = TempString
                    End If
                    TempString = TempString & VB6.Format((ddcData(idx).Yp2p / (&H100000 - ddcData(idx).Ycal - 1)) * 1000000, "0.00")
                Else
                    TempString = TempString & VB6.Format(((ddcData(idx).Yavg - ddcData(idx).Ycal) / (65536 - ddcData(idx).Ycal - 1)) * 1000000, "0.00") & ","
                    TempString = TempString & VB6.Format((ddcData(idx).Yrms / (65536 - ddcData(idx).Ycal - 1)) * 1000000, "0.00") & ","
                    TempString = TempString & VB6.Format((ddcData(idx).Yp2p / (65536 - ddcData(idx).Ycal - 1)) * 1000000, "0.00") & ",PPM of Full Scale"
                End If
            Else
                ' Charge scale: the full-scale fraction is multiplied by Mult2 = Yvref * 0.96 *
                ' 1.25e-11 * Yrange. Example: Yvref 4 and Yrange 3 give Vref 3.84, VrefPC 4.8e-11
                ' and Mult2 1.44e-10. Results are written in exponent notation.
                Vref = ddcData(idx).Yvref * 0.96
                VrefPC = Vref * 0.0000000000125
                Mult2 = VrefPC * ddcData(idx).Yrange
                If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                    TempString = TempString & VB6.Format(((ddcData(idx).Yavg - ddcData(idx).Ycal) / (&H100000 - ddcData(idx).Ycal - 1)) * Mult2, "##0.000000e+00") & ","
                    TempString = TempString & VB6.Format((ddcData(idx).Yrms / (&H100000 - ddcData(idx).Ycal - 1)) * Mult2, "##0.000000e+00") & ","
                    TempString = TempString & VB6.Format((ddcData(idx).Yp2p / (&H100000 - ddcData(idx).Ycal - 1)) * Mult2, "##0.000000e+00")
                Else
                    TempString = TempString & VB6.Format(((ddcData(idx).Yavg - ddcData(idx).Ycal) / (65536 - ddcData(idx).Ycal - 1)) * Mult2, "##0.000000e+00") & ","
                    TempString = TempString & VB6.Format((ddcData(idx).Yrms / (65536 - ddcData(idx).Ycal - 1)) * Mult2, "##0.000000e+00") & ","
                    TempString = TempString & VB6.Format((ddcData(idx).Yp2p / (65536 - ddcData(idx).Ycal - 1)) * Mult2, "##0.000000e+00") & ",pC"
                End If
            End If
            ' Splits the rows between the two lists. With 32 data sets, indexes 0 to 15 go to
            ' SummaryList and 16 to 31 to SummaryList2. With 5 data sets the test is idx < 2.5, so
            ' indexes 0 to 2 go left and 3 to 4 go right.
            If idx < (NumDataSets / 2) Then
                Main_Renamed.SummaryList.Items.Add(TempString)
            Else
                Main_Renamed.SummaryList2.Items.Add(TempString)
            End If
            ChanNoise = ChanNoise + CDbl(ddcData(idx).Yrms)
        Next
        ' Average RMS noise in codes. If NumDataSets is 0 the loop body never runs and the Double
        ' division 0 / 0 gives NaN rather than an error.
        ChanNoise = ChanNoise / NumDataSets
        
        ' Add the average noise to the list box
        If (Scalar1 = ScaleType.RawIntegerCodes) Then
            TempString = VB6.Format(ChanNoise, "0.000000") & " , Codes"
        ElseIf (Scalar1 = ScaleType.PercentFullScale) Then
            If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                TempString = VB6.Format(ChanNoise / (&H100000 - 4096 - 1) * 100, "0.000000000") & ",% of Full Scale"
            Else
                TempString = VB6.Format(ChanNoise / (65536 - 256 - 1) * 100, "0.000000000")
            End If
        ElseIf (Scalar1 = ScaleType.PPMofFullScale) Then
            If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                TempString = VB6.Format(ChanNoise / (&H100000 - 4096 - 1) * 1000000, "0.000") & ",PPM of Full Scale"
            Else
                TempString = VB6.Format(ChanNoise / (65536 - 256 - 1) * 1000000, "0.000")
            End If
        Else
            If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                TempString = VB6.Format((ChanNoise / (&H100000 - 4096 - 1)) * Mult2, "##0.000000e+00") & ",pC"
            Else
                TempString = VB6.Format((ChanNoise / (65536 - 256 - 1)) * Mult2, "##0.000000e+00")
            End If
        End If
        ' Inserting at index 0 puts the average line above the header. The blank inserted in
        ' SummaryList2 keeps both lists the same number of rows above their headers.
        Main_Renamed.SummaryList.Items.Insert(0, TempString)
        Main_Renamed.SummaryList2.Items.Insert(0, "")
        ' Each cap row is inserted at index 0 while idx counts down from 7. The final order from
        ' the top is 1000pF, 470pF and so on down to 0pF, then the average line, then the header.
        ' The three CapBoard arrays must hold at least eight entries (indexes 0 to 7).
        If (Main_Renamed.UsingCapBoard.Checked = True) Then
            For idx = 7 To 0 Step -1
                TempString = ""
                If (idx = 7) Then
                    ' Each label is padded to seven characters, so the value columns start at the
                    ' same place on every cap row.
                    TempString = "0pF,   "
                End If
                If (idx = 6) Then
                    TempString = "20pF,  "
                End If
                If (idx = 5) Then
                    TempString = "33pF,  "
                End If
                If (idx = 4) Then
                    TempString = "47pF,  "
                End If
                If (idx = 3) Then
                    TempString = "100pF, "
                End If
                If (idx = 2) Then
                    TempString = "270pF, "
                End If
                If (idx = 1) Then
                    TempString = "470pF, "
                End If
                If (idx = 0) Then
                    TempString = "1000pF,"
                End If
                ' Cap rows use the same fixed 4096 or 256 offsets as the average line. The charge
                ' case multiplies by the Mult2 left over from the last data set, as the average
                ' line does.
                If (Scalar1 = ScaleType.RawIntegerCodes) Then
                    TempString = TempString & VB6.Format(CapBoardAVGArr(idx), "0.000000") & ", "
                    TempString = TempString & VB6.Format(CapBoardRMSArr(idx), "0.000000") & ", "
                    TempString = TempString & VB6.Format(CapBoardP2PArr(idx), "0.000000") & ", Codes"
                ElseIf (Scalar1 = ScaleType.PercentFullScale) Then
                    If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                        TempString = TempString & VB6.Format(((CapBoardAVGArr(idx) - 4096) / (&H100000 - 4096 - 1)) * 100, "0.000000000") & ", "
                        TempString = TempString & VB6.Format((CapBoardRMSArr(idx) / (&H100000 - 4096 - 1)) * 100, "0.000000000") & ", "
                        TempString = TempString & VB6.Format((CapBoardP2PArr(idx) / (&H100000 - 4096 - 1)) * 100, "0.000000000") & ", % of Full Scale"
                    Else
                        TempString = TempString & VB6.Format(((CapBoardAVGArr(idx) - 256) / (65536 - 256 - 1)) * 100, "0.000000000") & ", "
                        TempString = TempString & VB6.Format((CapBoardRMSArr(idx) / (65536 - 256 - 1)) * 100, "0.000000000") & ", "
                        TempString = TempString & VB6.Format((CapBoardP2PArr(idx) / (65536 - 256 - 1)) * 100, "0.000000000") & ", % of Full Scale"
                    End If
                ElseIf (Scalar1 = ScaleType.PPMofFullScale) Then
                    If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                        TempString = TempString & VB6.Format(((CapBoardAVGArr(idx) - 4096) / (&H100000 - 4096 - 1)) * 1000000, "0.000") & ", "
                        TempString = TempString & VB6.Format((CapBoardRMSArr(idx) / (&H100000 - 4096 - 1)) * 1000000, "0.000") & ", "
                        TempString = TempString & VB6.Format((CapBoardP2PArr(idx) / (&H100000 - 4096 - 1)) * 1000000, "0.000") & ", PPM of Full Scale"
                    Else
                        TempString = TempString & VB6.Format(((CapBoardAVGArr(idx) - 256) / (65536 - 256 - 1)) * 1000000, "0.000") & ", "
                        TempString = TempString & VB6.Format((CapBoardRMSArr(idx) / (65536 - 256 - 1)) * 1000000, "0.000") & ", "
                        TempString = TempString & VB6.Format((CapBoardP2PArr(idx) / (65536 - 256 - 1)) * 1000000, "0.000") & ", PPM of Full Scale"
                    End If
                Else
                    If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                        TempString = TempString & VB6.Format(((CapBoardAVGArr(idx) - 4096) / (&H100000 - 4096 - 1)) * Mult2, "##0.000000e+00") & ", "
                        TempString = TempString & VB6.Format((CapBoardRMSArr(idx) / (&H100000 - 4096 - 1)) * Mult2, "##0.000000e+00") & ", "
                        TempString = TempString & VB6.Format((CapBoardP2PArr(idx) / (&H100000 - 4096 - 1)) * Mult2, "##0.000000e+00") & ", pC"
                    Else
                        TempString = TempString & VB6.Format(((CapBoardAVGArr(idx) - 256) / (65536 - 256 - 1)) * Mult2, "##0.000000e+00") & ", "
                        TempString = TempString & VB6.Format((CapBoardRMSArr(idx) / (65536 - 256 - 1)) * Mult2, "##0.000000e+00") & ", "
                        TempString = TempString & VB6.Format((CapBoardP2PArr(idx) / (65536 - 256 - 1)) * Mult2, "##0.000000e+00") & ", pC"
                    End If
                End If
                Main_Renamed.SummaryList.Items.Insert(0, TempString)
                Main_Renamed.SummaryList2.Items.Insert(0, "")
            Next idx
        End If

        ' Clear the lower box with noise calculcations
        Main_Renamed.SummaryList3.Items.Clear()
        ' ddcNoise is read only after CalcNoise has run with the scale of the checked radio
        ' button, so each branch makes that call before adding any noise lines.
        If (Main_Renamed._ScaleOption_0.Checked = True) Then
            CalcNoise(ScaleType.RawIntegerCodes)
            Main_Renamed.SummaryList3.Items.Add("Codes")
            ' Raw noise prints in codes with three decimals and no full-scale conversion.
            Main_Renamed.SummaryList3.Items.Add(" A side noise: " & Format(ddcNoise.Anoise, "0.000"))
            Main_Renamed.SummaryList3.Items.Add(" B side noise: " & Format(ddcNoise.Bnoise, "0.000"))
            Main_Renamed.SummaryList3.Items.Add(" Odd ch noise: " & Format(ddcNoise.OddNoise, "0.000"))
            Main_Renamed.SummaryList3.Items.Add("Even ch noise: " & Format(ddcNoise.EvenNoise, "0.000"))
        ElseIf (Main_Renamed._ScaleOption_1.Checked = True) Then
            CalcNoise(ScaleType.PercentFullScale)
            Main_Renamed.SummaryList3.Items.Add("Percent Full Scale")
            ' Percent lines are added only in 20-bit mode. Otherwise SummaryList3 holds just the
            ' heading. The divisor uses the fixed 4096 offset, the same as the average line.
            If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                Main_Renamed.SummaryList3.Items.Add(" A side noise: " & VB6.Format(ddcNoise.Anoise / (&H100000 - 4096 - 1) * 100, "0.000000000"))
                Main_Renamed.SummaryList3.Items.Add(" B side noise: " & VB6.Format(ddcNoise.Bnoise / (&H100000 - 4096 - 1) * 100, "0.000000000"))
                Main_Renamed.SummaryList3.Items.Add(" Odd ch noise: " & VB6.Format(ddcNoise.OddNoise / (&H100000 - 4096 - 1) * 100, "0.000000000"))
                Main_Renamed.SummaryList3.Items.Add("Even ch noise: " & VB6.Format(ddcNoise.EvenNoise / (&H100000 - 4096 - 1) * 100, "0.000000000"))
            End If
        ElseIf (Main_Renamed._ScaleOption_2.Checked = True) Then
            CalcNoise(ScaleType.PPMofFullScale)
            Main_Renamed.SummaryList3.Items.Add("PPM of FS")
            ' PPM follows the percent case with a factor of 1000000 in place of 100. As there,
            ' lines appear only in 20-bit mode.
            If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                Main_Renamed.SummaryList3.Items.Add(" A side noise: " & VB6.Format(ddcNoise.Anoise / (&H100000 - 4096 - 1) * 1000000, "0.000"))
                Main_Renamed.SummaryList3.Items.Add(" B side noise: " & VB6.Format(ddcNoise.Bnoise / (&H100000 - 4096 - 1) * 1000000, "0.000"))
                Main_Renamed.SummaryList3.Items.Add(" Odd ch noise: " & VB6.Format(ddcNoise.OddNoise / (&H100000 - 4096 - 1) * 1000000, "0.000"))
                Main_Renamed.SummaryList3.Items.Add("Even ch noise: " & VB6.Format(ddcNoise.EvenNoise / (&H100000 - 4096 - 1) * 1000000, "0.000"))
            End If
        ElseIf (Main_Renamed._ScaleOption_3.Checked = True) Then
            CalcNoise(ScaleType.pC_ScaledToVref)
            Main_Renamed.SummaryList3.Items.Add("PC scaled to Vref")
            ' The range number treats the Bit11, Bit10 and Bit9 text boxes as binary weights 4, 2
            ' and 1. For example, "1", "0", "1" gives 5. Val returns 0 for text that is not
            ' numeric.
            Main_Renamed.SummaryList3.Items.Add("Range " & Format(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text), "0"))
            If (VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex) = "20 bit") Then
                ' Mult2 is recomputed here from the first data set instead of reusing the value
                ' left by the loop. When Yrange is not positive, a fixed factor of 3e-12 replaces
                ' 1.25e-11 * Yrange. The divisor uses ddcData(0).Ycal, not the fixed 4096, and
                ' ddcData must have at least one entry.
                If (ddcData(0).Yrange > 0) Then
                    VrefPC = ddcData(0).Yvref * 0.96 * 0.0000000000125
                    Mult2 = VrefPC * ddcData(0).Yrange
                Else
                    Mult2 = ddcData(0).Yvref * 0.96 * 0.000000000003
                End If
                Main_Renamed.SummaryList3.Items.Add(" A side noise: " & VB6.Format(ddcNoise.Anoise / (&H100000 - ddcData(0).Ycal - 1) * Mult2, "##0.000000e+00"))
                Main_Renamed.SummaryList3.Items.Add(" B side noise: " & VB6.Format(ddcNoise.Bnoise / (&H100000 - ddcData(0).Ycal - 1) * Mult2, "##0.000000e+00"))
                Main_Renamed.SummaryList3.Items.Add(" Odd ch noise: " & VB6.Format(ddcNoise.OddNoise / (&H100000 - ddcData(0).Ycal - 1) * Mult2, "##0.000000e+00"))
                Main_Renamed.SummaryList3.Items.Add("Even ch noise: " & VB6.Format(ddcNoise.EvenNoise / (&H100000 - ddcData(0).Ycal - 1) * Mult2, "##0.000000e+00"))
            End If
        Else
            ' Reached when none of the four scale radio buttons is checked. No noise values are
            ' listed then.
            Main_Renamed.SummaryList3.Items.Add("Unrecognized Scale Type")
        End If

        ' Marks success after all three lists are filled. The caller gets ErrCode 0 and the
        ' completion message.
        FxnRetVal.ErrCode = 0
        FxnRetVal.ErrMessage = "FillSummaryList completed"

        Return FxnRetVal

    End Function


#End Region

End Module
