Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Module DataManagement


    Public Function CalcNoise(Optional ByRef Scalar1 As ScaleType = ScaleType.RawIntegerCodes) As GlobalVars.FunctionReturn

        With CalcNoise
            .ErrCode = -1
            .ErrMessage = "Error calculating noise readings"
            .FunctionName = "DataManagement.CalcNoise()"
        End With

        Dim i As Short
        Dim FullScaleInInts As Double
        Dim NumberChannels As Double = 0.0
        Dim RefVoltInFemptoCouls As Double

        'the actual number twiddling
        If Main_Renamed.FormatCombo.SelectedIndex = 0 Then
            FullScaleInInts = (2 ^ 16) - ddcData(i).Ycal - 1    '1 is lsb
        Else
            FullScaleInInts = (2 ^ 20) - ddcData(i).Ycal - 1    '1 is lsb
        End If

        'accumulate the A channel values
        ddcNoise.Anoise = 0
        NumberChannels = 0
        For i = 0 To CDbl(NumDataSets) - 1
            ' CalcNoise reads Yrms, which only CalcDDCDataInfo fills, so that function must run
            ' first.
            If Right(ddcData(i).Name, 1) = "A" Then
                NumberChannels = NumberChannels + 1
                ddcNoise.Anoise = ddcNoise.Anoise + ddcData(i).Yrms
            End If
        Next
        ' If no name ends in A, this is 0 / 0 and Anoise becomes NaN. The same applies to the
        ' other three groups.
        ddcNoise.Anoise = ddcNoise.Anoise / NumberChannels

        'accumulate the B channel values
        ddcNoise.Bnoise = 0
        NumberChannels = 0
        For i = 0 To CDbl(NumDataSets) - 1
            If Right(ddcData(i).Name, 1) = "B" Then
                NumberChannels = NumberChannels + 1
                ddcNoise.Bnoise = ddcNoise.Bnoise + ddcData(i).Yrms
            End If
        Next
        ddcNoise.Bnoise = ddcNoise.Bnoise / NumberChannels

        'accumulate the Odd channel values
        ddcNoise.OddNoise = 0
        NumberChannels = 0
        For i = 0 To CDbl(NumDataSets) - 1
            ' The second-to-last character is the units digit of the channel number, so "03A"
            ' counts as odd. Every set lands in either the A or the B group and also in either the
            ' odd or the even group. CInt throws if that character is not a digit.
            If CInt(Left(Right(ddcData(i).Name, 2), 1)) Mod 2 = 1 Then
                NumberChannels = NumberChannels + 1
                ddcNoise.OddNoise = ddcNoise.OddNoise + ddcData(i).Yrms
            End If
        Next
        ddcNoise.OddNoise = ddcNoise.OddNoise / NumberChannels

        'accumulate the Even channel values
        ddcNoise.EvenNoise = 0
        NumberChannels = 0
        For i = 0 To CDbl(NumDataSets) - 1
            If CInt(Left(Right(ddcData(i).Name, 2), 1)) Mod 2 = 0 Then
                NumberChannels = NumberChannels + 1
                ddcNoise.EvenNoise = ddcNoise.EvenNoise + ddcData(i).Yrms
            End If
        Next
        ddcNoise.EvenNoise = ddcNoise.EvenNoise / NumberChannels


        ' Raw codes leave ddcNoiseCat unwritten, so it keeps the values from the previous call.
        If Scalar1 = ScaleType.RawIntegerCodes Then
        ElseIf Scalar1 = ScaleType.PPMofFullScale Then
            ' With a 16-bit full scale of 65535 (Ycal 0), an average rms of 6.5535 codes gives 100
            ' ppm.
            ddcNoiseCat.Anoise = (ddcNoise.Anoise / FullScaleInInts) * (10 ^ 6)
            ddcNoiseCat.Bnoise = (ddcNoise.Bnoise / FullScaleInInts) * (10 ^ 6)
            ddcNoiseCat.OddNoise = (ddcNoise.OddNoise / FullScaleInInts) * (10 ^ 6)
            ddcNoiseCat.EvenNoise = (ddcNoise.EvenNoise / FullScaleInInts) * (10 ^ 6)
        ElseIf Scalar1 = ScaleType.PercentFullScale Then
            ddcNoiseCat.Anoise = (ddcNoise.Anoise / FullScaleInInts) * (100)
            ddcNoiseCat.Bnoise = (ddcNoise.Bnoise / FullScaleInInts) * (100)
            ddcNoiseCat.OddNoise = (ddcNoise.OddNoise / FullScaleInInts) * (100)
            ddcNoiseCat.EvenNoise = (ddcNoise.EvenNoise / FullScaleInInts) * (100)
        ElseIf Scalar1 = ScaleType.pC_ScaledToVref Then
            'check if this ddc data is determined by the bipolar range or the vref
            'this is a kludge.  This is looking at one dataset from the ddcData array to determine its range when an average value is requested

            If ddcData(0).Yrange = 0 Then
                ' With Yvref 4.096 this is 4.096 * 0.96 * 3e-12, about 1.18e-11.
                RefVoltInFemptoCouls = (ddcData(0).Yvref * 0.96) * 3.0E-12    'pC on the integrator cap at full positive analog input
            Else
                RefVoltInFemptoCouls = (ddcData(0).Yvref * 0.96) * 1.25E-11 * ddcData(0).Yrange
            End If

            ddcNoiseCat.Anoise = (ddcNoise.Anoise / FullScaleInInts) * RefVoltInFemptoCouls
            ddcNoiseCat.Bnoise = (ddcNoise.Bnoise / FullScaleInInts) * RefVoltInFemptoCouls
            ddcNoiseCat.OddNoise = (ddcNoise.OddNoise / FullScaleInInts) * RefVoltInFemptoCouls
            ddcNoiseCat.EvenNoise = (ddcNoise.EvenNoise / FullScaleInInts) * RefVoltInFemptoCouls
        End If

        CalcNoise.ErrCode = 0
        CalcNoise.ErrMessage = "Success"

    End Function

    Public Function CalcDDCDataInfo(Optional ByRef Scalar1 As ScaleType = ScaleType.RawIntegerCodes, Optional ByRef VrefVal As Double = 4.096, Optional ByRef RangeVal As Short = 7, Optional ByRef Bits As Integer = 20, Optional ByVal DropFirstPoint As Boolean = False) As GlobalVars.FunctionReturn
        With CalcDDCDataInfo
            .ErrCode = -1
            .ErrMessage = "Error loading function"
            .FunctionName = "DataManagement.CalcDDCDataInfo()"
        End With
        Dim i As Integer
        Dim j As Integer
        If DropFirstPoint = False Then
            'Phase 1a: Vref and bipolar range used during this particular data sequence
            For i = 0 To CDbl(NumDataSets) - 1
                ddcData(i).Yvref = VrefVal
                ddcData(i).Yrange = RangeVal
            Next i


            'Phase 1b: average and range of data determination
            'find the Yavg, max, min, total
            For i = 0 To CDbl(NumDataSets) - 1
                ddcData(i).Yavg = 0
                For j = 0 To ddcData(i).Items - 1
                    ddcData(i).Yavg = ddcData(i).Yavg + ddcData(i).Ydat(j)

                    ' With Items 0 this loop never runs, and Xmin, Xmax, Ymin and Ymax keep their
                    ' old values.
                    If j = 0 Then
                        ddcData(i).Xmin = ddcData(i).Xdat(j)
                        ddcData(i).Xmax = ddcData(i).Xdat(j)
                        ddcData(i).Ymin = ddcData(i).Ydat(j)
                        ddcData(i).Ymax = ddcData(i).Ydat(j)
                    Else
                        If ddcData(i).Xdat(j) < ddcData(i).Xmin Then ddcData(i).Xmin = ddcData(i).Xdat(j)
                        If ddcData(i).Xdat(j) > ddcData(i).Xmax Then ddcData(i).Xmax = ddcData(i).Xdat(j)
                        If ddcData(i).Ydat(j) < ddcData(i).Ymin Then ddcData(i).Ymin = ddcData(i).Ydat(j)
                        If ddcData(i).Ydat(j) > ddcData(i).Ymax Then ddcData(i).Ymax = ddcData(i).Ydat(j)
                    End If
                Next j

                If ddcData(i).Items <> 0 Then
                    ddcData(i).Yavg = ddcData(i).Yavg / ddcData(i).Items
                Else
                    ddcData(i).Yavg = 0
                End If
            Next i

            'Phase 2: the ENOB of the system with respect to this current input
            'Phase 2a: ENOB of the sytem bases on input P2P range.  This is "best case" scenario.  If the input was high frequency and constant,
            '          it would "bounce" between ymin and ymax on each sample
            For i = 0 To CDbl(NumDataSets) - 1
                ddcData(i).Yp2p = ddcData(i).Ymax - ddcData(i).Ymin
                ' A spread under one code counts as full resolution. For example, with Bits 20 and
                ' Yp2p 16 the result is 20 - 4 = 16.
                If ddcData(i).Yp2p < 1 Then
                    ddcData(i).Yenobp2p = Bits
                Else
                    ddcData(i).Yenobp2p = Bits - Math.Log(ddcData(i).Yp2p) / Math.Log(2)
                End If
            Next
            'Phase 2b: ENOB of the system based on Yrms.  
            '   less variance in the reads means better performance by the 
            '   convertor/system in response to the current input
            For i = 0 To CDbl(NumDataSets) - 1
                ddcData(i).Yrms = 0
                If ddcData(i).Items > 1 Then
                    For j = 0 To ddcData(i).Items - 1
                        ddcData(i).Yrms = ddcData(i).Yrms + Math.Pow((ddcData(i).Yavg - ddcData(i).Ydat(j)), 2)
                    Next j
                    ' This is the population deviation, dividing by Items rather than Items - 1.
                    ddcData(i).Yrms = (ddcData(i).Yrms / ddcData(i).Items) ^ 0.5
                Else
                    ' With one or no samples, Yrms is forced to 1, which makes Yenobrms equal
                    ' Bits.
                    ddcData(i).Yrms = 1
                End If
                If ddcData(i).Yrms < 1 Then
                    ddcData(i).Yenobrms = Bits
                Else
                    ' For example, Bits 20 with Yrms 8 gives 17.
                    ddcData(i).Yenobrms = Bits - Math.Log(ddcData(i).Yrms) / Math.Log(2)
                End If
            Next


        Else
            'the first point is dropped
            For i = 0 To CDbl(NumDataSets) - 1
                ddcData(i).Xdat(0) = ddcData(i).Xdat(1)
                ddcData(i).Ydat(0) = ddcData(i).Ydat(1)
            Next i

            'Phase 1c: Internal Vref and Bipolar Range Used During this particular data sequence
            '         we need this to convert ints to currents
            For i = 0 To CDbl(NumDataSets) - 1
                ddcData(i).Yvref = VrefVal
                ddcData(i).Yrange = RangeVal
            Next i


            'Phase 1b: average and range of data determination
            'find the Yavg, max, min, total
            For i = 0 To CDbl(NumDataSets) - 1
                ddcData(i).Yavg = 0
                For j = 0 To ddcData(i).Items - 1
                    ddcData(i).Yavg = ddcData(i).Yavg + ddcData(i).Ydat(j)

                    If j = 0 Then
                        ddcData(i).Xmin = ddcData(i).Xdat(j)
                        ddcData(i).Xmax = ddcData(i).Xdat(j)
                        ddcData(i).Ymin = ddcData(i).Ydat(j)
                        ddcData(i).Ymax = ddcData(i).Ydat(j)
                    Else
                        If ddcData(i).Xdat(j) < ddcData(i).Xmin Then ddcData(i).Xmin = ddcData(i).Xdat(j)
                        If ddcData(i).Xdat(j) > ddcData(i).Xmax Then ddcData(i).Xmax = ddcData(i).Xdat(j)
                        If ddcData(i).Ydat(j) < ddcData(i).Ymin Then ddcData(i).Ymin = ddcData(i).Ydat(j)
                        If ddcData(i).Ydat(j) > ddcData(i).Ymax Then ddcData(i).Ymax = ddcData(i).Ydat(j)
                    End If
                Next j

                If ddcData(i).Items <> 0 Then
                    ddcData(i).Yavg = ddcData(i).Yavg / ddcData(i).Items
                Else
                    ddcData(i).Yavg = 0
                End If
            Next i

            'Phase 2: the ENOB of the system with respect to this current input
            'Phase 2a: ENOB of the sytem bases on input P2P range.  This is "best case" scenario.  If the input was high frequency and constant,
            '          it would "bounce" between ymin and ymax on each sample
            For i = 0 To CDbl(NumDataSets) - 1
                ddcData(i).Yp2p = ddcData(i).Ymax - ddcData(i).Ymin

                If ddcData(i).Yp2p < 1 Then
                    ddcData(i).Yenobp2p = Bits
                Else
                    ddcData(i).Yenobp2p = Bits - Math.Log(ddcData(i).Yp2p) / Math.Log(2)
                End If
            Next
            'Phase 2b: ENOB of the system based on Yrms.  
            '   less variance in the reads means better performance by the 
            '   convertor/system in response to the current input
            For i = 0 To CDbl(NumDataSets) - 1
                ddcData(i).Yrms = 0
                If ddcData(i).Items > 1 Then
                    For j = 0 To ddcData(i).Items - 1
                        ddcData(i).Yrms = ddcData(i).Yrms + Math.Pow((ddcData(i).Yavg - ddcData(i).Ydat(j)), 2)
                    Next j
                    ddcData(i).Yrms = (ddcData(i).Yrms / ddcData(i).Items) ^ 0.5
                Else
                    ddcData(i).Yrms = 1
                End If
                If ddcData(i).Yrms < 1 Then
                    ddcData(i).Yenobrms = Bits
                Else
                    ddcData(i).Yenobrms = Bits - Math.Log(ddcData(i).Yrms) / Math.Log(2)
                End If
            Next


        End If


        CalcDDCDataInfo.ErrCode = 0
        CalcDDCDataInfo.ErrMessage = "Calculated all additional Info for data sets"
    End Function


    Public Function SoftUnformat(ByRef InputInt As Double) As Double
        Dim ADCCount As Double
        Dim InnerCount As Double
        Dim PhaserCount As Double
        Dim DummyOffset As Double = -1

        ' Removes the 12 offset and counts whole groups of 69. InnerCount is the position 0 to 68
        ' within the group. For an input of 150 the result is ADCCount 2 and InnerCount 0.
        ADCCount = Int((InputInt - 12) / 69)
        InnerCount = Int((((InputInt - 12) / 69) - ADCCount) * 69)

        ' The five bands map InnerCount to 0 through 4.
        If InnerCount <= 11 Then
            PhaserCount = 0
        End If
        If InnerCount > 11 And InnerCount <= 26 Then
            PhaserCount = 1
        End If
        If InnerCount > 26 And InnerCount <= 40 Then
            PhaserCount = 2
        End If
        If InnerCount > 40 And InnerCount <= 54 Then
            PhaserCount = 3
        End If
        If InnerCount > 54 Then
            PhaserCount = 4
        End If
        ' Subtracts 5 per group plus the band. For an input of 150 this gives 150 - 10 = 140.
        SoftUnformat = InputInt - (ADCCount * 5 + PhaserCount)
    End Function


    Public Function TakeData(ByRef XilinxTakeDataTimeOut As Double, Optional ByRef UseProgressBar As Boolean = False) As GlobalVars.FunctionReturn
        With TakeData
            .FunctionName = "DataManagement.Takedata()"
            .ErrMessage = "Error before even starting to take data"
            .ErrCode = "-1"
        End With

        Const Amaxretries As Short = 3
        Dim RetryCount As Short = 0
        Dim Bcount As Short

        Dim NumXferInts As Integer
        Dim NumChannels As Integer

        Dim k As Integer
        Dim Tempy As Double

        Dim i As Integer
        Dim Bx As Integer
        Dim Acount As Integer
        Dim ByteCount As Integer
        Dim Dummy As String

        Dim Data() As Integer
        Dim ConvData() As Long
        Dim PhasersShort() As Short
        Dim i3 As Integer
        Dim XaddrTemp As Double
        Dim ArraySizeEstimate As Integer
        Dim RetVal As Short
        ' DoEvents in the loops below can let the form call TakeData again. This flag turns that
        ' second call away.
        If TakingData = True Then
            TakeData.ErrMessage = "Already trying to take data."
            Exit Function
        End If
        TakingData = True

DoOverAgain:

        If UseProgressBar Then Main_Renamed.ProgressBar1.Value = 0
        If UseProgressBar Then Main_Renamed.DoneOption1.Checked = False

        ReDim Data(2048)
        ByteCount = 0

        GlobalVars.GraphableData = False

        Main_Renamed.CancelRead.Enabled = True
        ' Reads and discards packets until an empty read, so leftover packets are not mixed into
        ' this acquisition.
        Do

            ReDim Data(2048)
            RetVal = USBmod.ReadOneBulkPacketFromUSB2(Data, Bcount)
            If Bcount = 0 Then Exit Do
            System.Windows.Forms.Application.DoEvents()

            ' Cancellation is detected when CancelRead has been disabled while DoEvents let the
            ' form run.
            If Main_Renamed.CancelRead.Enabled = False Then GoTo CancelRead
        Loop


        '***************issue a initialize command with zeros.
        '0000 0000 0000 5600 5600 5600 0000 0000 5601 5601 -->this sets the active edges on the command and look back patterns
        Dummy = "0000 0000 0000 5600 5600 5600 0000 0000 5601 5601"
        RetVal = USBmod.SendCommandToUSB(Dummy)
        If RetVal <> 0 Then GoTo OHNO

        '*******************send the global clock reset to the device
        Dummy = "0000 1000 0000 DE01 0000 1001"
        RetVal = USBmod.SendCommandToUSB(Dummy)
        If RetVal <> 0 Then GoTo USBError

        'load the timeout
        GlobalVars.XilinxTakingData = True

        ' Converts seconds to milliseconds and caps the result at 32768. A value that rounds to 0
        ' ms also becomes 32768. A negative value uses its magnitude, so 2.5 or -2.5 both give
        ' 2500.
        If XilinxTakeDataTimeOut >= 32768 Then
            Main_Renamed.TimeOutTimer.Interval = 32768
        ElseIf Math.Abs(Int(1000 * XilinxTakeDataTimeOut)) = 0 Then
            Main_Renamed.TimeOutTimer.Interval = 32768
        Else
            Main_Renamed.TimeOutTimer.Interval = CInt(Math.Abs(Int(1000 * XilinxTakeDataTimeOut)))
        End If

        Main_Renamed.TimeOutTimer.Enabled = True

WaitForDREADY:

        ' This loop ends only on a non-empty packet or on cancel. A disabled timer just shows a
        ' status note and polling continues.
        Do
            If Support.GetItemString(Main_Renamed.HardwareTriggerCombo, Main_Renamed.HardwareTriggerCombo.SelectedIndex) = "Disabled" Then
                Main_Renamed.MainStatusBar.Items(1).Text = "Sampling inputs now"   ' no timeout, if triggering is not enabled
            Else
                Main_Renamed.MainStatusBar.Items(1).Text = "Hardware trigger/Sampling inputs..."  ' timeout enabled, if triggering is enabled
            End If

            RetVal = USBmod.ReadOneBulkPacketFromUSB2(Data, Bcount)
            If Bcount > 0 Then Exit Do
            TakeData.ErrMessage = "Time Out Waiting for USB to send data"
            If Not Main_Renamed.TimeOutTimer.Enabled Then
                Main_Renamed.MainStatusBar.Items(2).Text = "potential timeout"
            End If

            System.Windows.Forms.Application.DoEvents()

            If Main_Renamed.CancelRead.Enabled = False Then GoTo CancelRead
        Loop

        GlobalVars.XilinxTakingData = False
        Main_Renamed.TimeOutTimer.Enabled = False
        GlobalVars.ReadingDataFromXilinx = True

        NumXferInts = CInt(Int(Val(Main_Renamed.nDvalidIgnore.Text)))
        Acount = CInt(Int(Val(Main_Renamed.nDvalidRead.Text)))
        NumChannels = CInt(Int(Val(Support.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex))))
        NumDataSets = 2 * NumChannels


        ' Format index 0 gives 16 bits and index 1 gives 20 bits. This matches the 2^16 and 2^20
        ' full scales in CalcNoise.
        ByteCount = 16 + (Main_Renamed.FormatCombo.SelectedIndex * 4)
        Tempy = 1

        If UseProgressBar Then Main_Renamed.ProgressBar1.Maximum = NumChannels * Acount

        ReDim ConvData(Acount * NumChannels)
        ReDim PhasersShort(Acount * NumChannels)
        ArraySizeEstimate = 0

NextRead:

        i3 = 0
        For i = 0 To Bcount - 1 Step 4
            ' Words beyond NumChannels * Acount are not stored, so ConvData stays in bounds.
            If Int((i / 4) + ArraySizeEstimate) < (NumChannels * Acount) Then

                ' Each 4-byte word holds a flag byte followed by a 24-bit big-endian sample. For
                ' example, bytes 0, 1, 2, 3 give 65536 + 512 + 3 = 66051.
                ConvData(Int(i / 4) + ArraySizeEstimate) = (Data(i + 1) * 65536) + (Data(i + 2) * 256) + Data(i + 3)

                'test to find out about phaser written to array
                If Data(i + 0) = 128 Then
                    PhasersShort(Int(i / 4) + ArraySizeEstimate) = 1
                ElseIf Data(i + 0) = 0 Then
                    PhasersShort(Int(i / 4) + ArraySizeEstimate) = 0
                Else
                    'if the bytes from USB were messed up, we just re bring the data down, try at least 3 times
                    If RetryCount < Amaxretries Then
                        RetryCount = CShort(RetryCount + 1)
                        Main_Renamed.MainStatusBar.Items(1).Text = "Retesting, USB error!"
                        GoTo DoOverAgain
                    Else
                        Main_Renamed.MainStatusBar.Items(1).Text = "Too many usb errors, exiting."
                        GoTo OHNO
                    End If

                End If


            End If
            ' i3 counts every word in the packet, including words past the capacity check.
            ' ArraySizeEstimate is therefore the total number of words received and can exceed
            ' NumChannels * Acount.
            i3 = CInt(1 + Int(i / 4))

        Next
        ArraySizeEstimate = CInt(ArraySizeEstimate + i3)
        If (UseProgressBar) And (ArraySizeEstimate < Main_Renamed.ProgressBar1.Maximum) Then Main_Renamed.ProgressBar1.Value = ArraySizeEstimate

        ReDim Data(2048)
        RetVal = USBmod.ReadOneBulkPacketFromUSB2(Data, Bcount)
        If Bcount = 0 Then GoTo EndOfLoop

        System.Windows.Forms.Application.DoEvents()
        GoTo NextRead

EndOfLoop:

        If UseProgressBar Then Main_Renamed.ProgressBar1.Value = Main_Renamed.ProgressBar1.Maximum
        '********************************************Insert a clobber command here
        Dummy = "0000 1000"      'this may not even be needed
        RetVal = USBmod.SendCommandToUSB(Dummy)
        If RetVal <> 0 Then GoTo USBError

        For k = 0 To (NumChannels * 2) - 1

            System.Windows.Forms.Application.DoEvents()


            ddcData(k).Ybits = ByteCount
            ddcData(k).Ycal = FormatYcal(ByteCount)

            ' Words past NumChannels * Acount were not stored, and a part frame gives no sample.
            ddcData(k).Items = Int(Math.Min(ArraySizeEstimate, NumChannels * Acount) / (NumChannels * 2))

            ddcData(k).Xaddr = Nothing      'Dispose of this arrays data.
            ddcData(k).Xdat = Nothing
            ddcData(k).Ydat = Nothing

            'extra 1 to hold Cscope data
            ReDim ddcData(k).Xaddr(Int((ArraySizeEstimate / (NumChannels * 2))) + 1)   'wastefull but hey
            ' The upper bound is at least 1, so index 1 always exists for the DropFirstPoint copy.
            ReDim ddcData(k).Xdat(Int((ArraySizeEstimate / (NumChannels * 2))) + 1)    'wastefull but hey
            ReDim ddcData(k).Ydat(Int((ArraySizeEstimate / (NumChannels * 2))) + 1)    'wastefull but hey

            Bx = CInt(Int(ArraySizeEstimate / (NumChannels * 2)) + 1)

        Next

        ' For N = 4 this yields 04A, 03A, 02A, 01A for k = 0 to 3 and 04B, 03B, 02B, 01B for k = 4
        ' to 7. CalcNoise depends on this two-digit-plus-letter form.
        For k = 0 To (NumChannels * 2) - 1
            If k < NumChannels Then
                ddcData(k).Name = Support.Format(NumChannels - k, "00") & "A"
            Else
                ddcData(k).Name = Support.Format((NumChannels * 2) - k, "00") & "B"
            End If
        Next

        ' Only the flag byte of the very first word decides the layout for every set. With flag 1,
        ' sample i3 of set k is word i3 * 2N + k. With flag 0, the first N words of each frame go
        ' to the B sets and the next N go to the A sets. For N = 4, word 0 goes to set 4 (04B) and
        ' word 4 goes to set 0 (04A).
        For k = 0 To (NumChannels * 2) - 1
            If PhasersShort(0) = 1 Then    'we have a clobbered or missing Xilinx packet
                ' Each set receives Acount / 2 samples, since 2N sets share N * Acount words.
                For i3 = 0 To CInt(Int(Acount / 2) - 1)
                    ' Bx is one more than the per-set sample count. Any i3 above it would read
                    ' past the per-set arrays.
                    If i3 > Bx Then  'This just makes certain we do not read out of bounds data from the ArraySizeEstimate.
                        GoTo OHNO
                    End If
                    XaddrTemp = (i3 * (NumChannels * 2)) + k
                    ddcData(k).Ydat(i3) = ConvData(XaddrTemp)
                    ddcData(k).Xdat(i3) = i3
                    ddcData(k).Xaddr(i3) = XaddrTemp
                Next
            Else                        'The xilinx packets all came through, reorganize the data to fit into the array that only contains ddc conversion data
                For i3 = 0 To CInt(Int(Acount / 2) - 1)
                    XaddrTemp = (i3 * (NumChannels * 2)) + k
                    If i3 > Bx Then  'This just makes certain we do not read out of bounds data from the ArraySizeEstimate.
                        GoTo OHNO
                    End If
                    If k < NumChannels Then    'data in the reverse order presented as A data
                        ddcData(k + NumChannels).Ydat(i3) = ConvData(XaddrTemp)
                        ddcData(k + NumChannels).Xdat(i3) = i3    'No real time clock info.
                        ddcData(k + NumChannels).Xaddr(i3) = XaddrTemp
                    Else
                        ddcData(k - NumChannels).Ydat(i3) = ConvData(XaddrTemp)
                        ddcData(k - NumChannels).Xdat(i3) = i3    'No real time clock info.
                        ddcData(k - NumChannels).Xaddr(i3) = XaddrTemp
                    End If
                Next
            End If
        Next

        If UseProgressBar Then Main_Renamed.ProgressBar1.Value = Main_Renamed.ProgressBar1.Maximum
        If UseProgressBar Then Main_Renamed.DoneOption1.Checked = True

        GlobalVars.ReadingDataFromXilinx = False

        TakeData.ErrCode = 0
        TakeData.ErrMessage = "Done reading back data from part and from motherboard"

        GlobalVars.GraphableData = True

        TakingData = False
        Main_Renamed.CancelRead.Enabled = False
        ReDim Data(0)
        Data = Nothing

        ReDim ConvData(0)
        ConvData = Nothing

        System.GC.Collect() 'send appropriate message to garbage collector
        Exit Function

CancelRead:
        TakingData = False
        GlobalVars.XilinxTakingData = False
        Main_Renamed.TimeOutTimer.Enabled = False
        TakeData.ErrMessage = "Cancelled read"

        Data = Nothing
        ConvData = Nothing

        System.GC.Collect() 'send appropriate message to garbage collector
        Exit Function

USBError:
        TakingData = False
        GlobalVars.ReadingDataFromXilinx = False
        TakeData.ErrMessage = "USB error"

        Data = Nothing
        ConvData = Nothing

        System.GC.Collect() 'send appropriate message to garbage collector
        Main_Renamed.CancelRead.Enabled = False
        Exit Function

OHNO:
        TakingData = False
        GlobalVars.ReadingDataFromXilinx = False
        Data = Nothing
        ConvData = Nothing
        System.GC.Collect() 'send appropriate message to garbage collector
        Main_Renamed.CancelRead.Enabled = False

    End Function


End Module
