' Fills the shared ddcData array with one graph data set per half-channel, 2 × the channel count
' chosen on the main form, either from synthetic noise (FakeData with RN2SBS) or from an averaged
' hardware read driven by USB command strings (TakeAVGData). Both routines read their settings
' from Main_Renamed controls, set bit width and scaling, size the per-set X/Y arrays, name sets
' "nnA"/"nnB", then raise GraphableData and clear TakingData. TakeAVGData uses TakingData to
' refuse a second concurrent run and treats CancelRead.Enabled turning False, polled after each
' DoEvents, as the cancel request. Its hardware path must run in order: drain stale packets,
' repeat a conversion handshake until a status value appears, then do two bulk reads, the first
' filling the A sets and the second the B sets.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module DataManagement

#Region "Data and Graph Output from Module"

    ''' <summary>
    ''' Produces ReadDvalid/2 noisy samples per set around TargetCodeOutput and reports ErrCode 0
    ''' only on reaching the end; ErrCode starts at "-1" so an exception partway leaves it marked as
    ''' an error.
    ''' </summary>
    Function FakeData(ByRef XilinxTakeDataTimeOut As Double, Optional ByRef UseProgressBar As Boolean = False, Optional ByVal TargetCodeOutput As Double = 4096, Optional ByVal TargetRMS As Double = 5.3) As GlobalVars.FunctionReturn
        FakeData.FunctionName = "DataManagement.FakeData()"
        FakeData.ErrMessage = "Error before even starting to FAKE data"
        FakeData.ErrCode = "-1"         'Default to error

        Dim rng As New Random
        Dim dBits As Integer

        Dim ReadDvalid As Integer
        Dim IgnoreDvalid As Integer
        Dim IgnoreCounter As Integer
        Dim nChannels As Integer
        Dim Depth As Double
        Dim CatchDvalidTime As Double

        Dim ChannelLoop As Integer
        Dim SampleCounter As Integer

        IgnoreDvalid = Int(Val(Main_Renamed.nDvalidIgnore.Text))
        ' Val returns 0 for non-numeric text, so an empty box gives zero samples per set rather
        ' than an exception.
        ReadDvalid = Int(Val(Main_Renamed.nDvalidRead.Text))
        nChannels = Int(Val(VB6.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex)))

        ' One data set per A half and one per B half of each channel, e.g. 32 channels → 64 sets.
        NumDataSets = 2 * nChannels

        ' Format index 0 gives 16 bits, index 1 gives 20, and so on in steps of 4.
        dBits = 16 + Main_Renamed.FormatCombo.SelectedIndex * 4
        Depth = 1

        If UseProgressBar Then
            Main_Renamed.ProgressBar1.Maximum = nChannels * ReadDvalid
        End If

        For ChannelLoop = 0 To nChannels * 2 - 1
            ' Lets the form repaint and process clicks while the arrays are rebuilt.
            System.Windows.Forms.Application.DoEvents()
            ddcData(ChannelLoop).Ybits = dBits
            ddcData(ChannelLoop).Ycal = FormatYcal(dBits)
            ddcData(ChannelLoop).Xaddr = Nothing
            ddcData(ChannelLoop).Xdat = Nothing
            ddcData(ChannelLoop).Ydat = Nothing

            ' Upper bound Int(ReadDvalid/2)+1 leaves slack past the filled samples; e.g.
            ' ReadDvalid 512 → bound 257, 258 slots, of which 0..255 get data.
            ReDim ddcData(ChannelLoop).Xaddr(0 To Int((ReadDvalid / 2)) + 1)
            ReDim ddcData(ChannelLoop).Xdat(0 To Int((ReadDvalid / 2)) + 1)
            ReDim ddcData(ChannelLoop).Ydat(0 To Int((ReadDvalid / 2)) + 1)
        Next

#Region "Names Block: Sets the names of the channels (not the graph labels"

        ' Both halves count down: with 4 channels, sets 0..3 are named 04A..01A and sets 4..7 are
        ' named 04B..01B.
        For ChannelLoop = 0 To nChannels * 2 - 1
            If ChannelLoop < nChannels Then
                ddcData(ChannelLoop).Name = VB6.Format(nChannels - ChannelLoop, "00") & "A"
            Else
                ddcData(ChannelLoop).Name = VB6.Format(nChannels * 2 - ChannelLoop, "00") & "B"
            End If
        Next
#End Region

#Region "Xilinx to USB: Gets the data and stores it here"

        For ChannelLoop = 0 To ((nChannels * 2) - 1)
            ' Int floors odd counts, e.g. ReadDvalid 511 → 255 samples, indices 0..254.
            For SampleCounter = 0 To CInt(Int(ReadDvalid / 2) - 1)

                ' Gives each sample the position it would have in a round-robin stream over all
                ' sets: with 4 channels, set 2 sample 3 → 3*8+2 = 26.
                CatchDvalidTime = CDbl(SampleCounter * (nChannels * 2) + ChannelLoop)
                If ChannelLoop < nChannels Then
                    ' Adding 0.5 before Int rounds to the nearest code; the noise passed in scales
                    ' with 2.5 × TargetRMS.
                    ddcData(ChannelLoop).Ydat(SampleCounter) = Int(TargetCodeOutput + 0.5 + RN2SBS(TargetRMS * 2.5, rng))
                Else
                    ' B sets are centred 20 codes above A sets so the two halves are
                    ' distinguishable on the graph.
                    ddcData(ChannelLoop).Ydat(SampleCounter) = Int(TargetCodeOutput + 20.5 + RN2SBS(TargetRMS * 2.5, rng))
                End If

                ddcData(ChannelLoop).Xdat(SampleCounter) = SampleCounter
                ddcData(ChannelLoop).Xaddr(SampleCounter) = CatchDvalidTime
            Next SampleCounter


            ' Items is the highest filled index here, e.g. 255 for ReadDvalid 512.
            ddcData(ChannelLoop).Items = Int((ReadDvalid / 2) - 1)

        Next ChannelLoop
#End Region

        If UseProgressBar Then
            Main_Renamed.ProgressBar1.Value = Main_Renamed.ProgressBar1.Maximum
            Main_Renamed.DoneOption1.Checked = True
        End If
        ' Clears the read-in-progress state and marks the data ready for graphing, leaving the
        ' Cancel button off.
        ReadingDataFromXilinx = False

        FakeData.ErrCode = 0
        FakeData.ErrMessage = "Done faking data"
        GraphableData = True
        TakingData = False
        Main_Renamed.CancelRead.Enabled = False

    End Function

    ''' <summary>
    ''' Returns a noise offset that is zero-centred and scales linearly with Boundary; the caller's
    ''' Random is passed in so one generator serves every call instead of new instances created in
    ''' quick succession.
    ''' </summary>
    Function RN2SBS(ByVal Boundary As Double, ByRef OutsideRand As Random) As Double
        Dim Random As Double    'Random number between -boundary and +boundary
        Dim PI As Double        'Need for conversion from [0,1] -> [0,2*PI] -> [-PI,+PI]
        Dim AllOfIt As Double   'Huge formula

        Random = 0
        PI = 3.1415926
        AllOfIt = 0
        ' Maps NextDouble in [0,1) onto an angle range symmetric about zero: 0.2π..0.8π shifted
        ' down by π/2.
        AllOfIt = PI * (OutsideRand.NextDouble * 0.6 + 0.2) - PI / 2
        ' Worked case: NextDouble 0.5 → angle 0 → sin³ = 0 → 0.5/0.529508479 ≈ 0.9443, minus
        ' 0.4443 = 0.5. Because sin³ is odd, draws mirrored about 0.5 land mirrored about 0.5, and
        ' its flat slope at zero bunches results near the centre.
        AllOfIt = (Math.Pow(Math.Sin(AllOfIt), 3) + 1) / 2 / 0.529508479 - (0.444271943)
        ' Shifts the 0.5 centre to 0 and scales, so the example above yields exactly 0.
        Random = (AllOfIt - 0.5) * 2 * Boundary
        RN2SBS = Random

    End Function

    ''' <summary>
    ''' Reports the average of ReadDvalid/2 samples per set, copied into every sample slot so the
    ''' graph shows a flat line; SimData skips all USB traffic and uses fixed averages.
    ''' </summary>
    Function TakeAVGData(ByRef XilinxTakeDataTimeOut As Double, Optional ByRef UseProgressBar As Boolean = False, Optional ByVal SimData As Boolean = False) As GlobalVars.FunctionReturn
        TakeAVGData.FunctionName = "DataManagement.Takedata()"
        TakeAVGData.ErrMessage = "Error before even starting to take data"
        TakeAVGData.ErrCode = "-1"         'Default to error


        Dim Depth As Double

        Dim Return_ErrorCheck As Short
        Dim ByteCount As Short
        Dim Return_Message As String
        Dim Return_Length As String

        Dim dBits As Integer

        Dim Counter As Integer
        Dim ReadDvalid As Integer
        Dim IgnoreDvalid As Integer
        Dim IgnoreCounter As Integer
        Dim nChannels As Integer
        Dim PacketByteCount As Integer
        Dim Returned_Length_of_PacketString As Short
        Dim WhereDidWeStop As Short
        Dim Returned_Length_of_DashSeparatedArray As Short

        Dim ChannelLoop As Integer
        Dim SampleCounter As Integer


        Const PingForCounter As Short = 3
        Dim ReturnString As String
        ByteCount = 0


        ' CancelRead doubles as the cancel signal: when other code disables it, the polling checks
        ' below jump to Cancel_TakingData.
        Main_Renamed.CancelRead.Enabled = True
        ' DoEvents calls below let UI events run mid-read, so a second call could arrive; it
        ' returns with ErrCode still "-1".
        If TakingData = True Then
            TakeAVGData.ErrMessage = "Already trying to take data."
            Exit Function
        End If
        TakingData = True

        If UseProgressBar = True Then
            Main_Renamed.ProgressBar1.Value = 0
            Main_Renamed.DoneOption1.Checked = False
        End If

        ' VB bounds are inclusive: RealData has 2049 elements, ShortData and ShortIndex 1026 each.
        Dim RealData(4 * 512) As Integer 'The readdata function needs this.
        Dim ShortData(1024 + 1) As Short 'Used to decode one packet
        Dim ShortIndex(1024 + 1) As Short  'Used to decode the shorts from one part
        Dim Print_This_Data As String
        PacketByteCount = 0
        ' Keeps graph code off ddcData while its arrays are cleared and refilled.
        GraphableData = False

        IgnoreDvalid = Int(Val(Main_Renamed.nDvalidIgnore.Text))
        ReadDvalid = Int(Val(Main_Renamed.nDvalidRead.Text))
        nChannels = Int(Val(VB6.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex)))

        NumDataSets = 2 * nChannels

        dBits = 16 + Main_Renamed.FormatCombo.SelectedIndex * 4
        Depth = 1

        For ChannelLoop = 0 To nChannels * 2 - 1
            System.Windows.Forms.Application.DoEvents()
            ddcData(ChannelLoop).Ybits = dBits
            ddcData(ChannelLoop).Ycal = FormatYcal(dBits)
            ' Items 0 marks each set empty until the averages below refill it.
            ddcData(ChannelLoop).Items = 0
            ddcData(ChannelLoop).Xaddr = Nothing
            ddcData(ChannelLoop).Xdat = Nothing
            ddcData(ChannelLoop).Ydat = Nothing
        Next


#Region "AVG Pseudo Code"
        'FPGA Clear FIFO
        'FPGA Set conversion
        'FPGA Perform Conversion
        'DDC264AllChan ReadCodes
        'FPGA Clear FIFO
        'FPGA Set ReadData
        'FPGA Perform Conversion
        'USB Read Samples (256 samples) converting to volts
        'Average Samples
        'Find Min, Max, p2p, rms
#End Region


#Region "AVG ReadADC Return_ErrorCheck for and remove Byte Count Block: This loop reads out old values of dvalid and 'a/d values. The A/D does six conversions when reset to convert on command."

        If SimData = False Then
            Do
                ' Discards stale packets by reading until one arrives with zero bytes, checking
                ' for cancel between reads.
                Return_ErrorCheck = ReadOneBulkPacketFromUSB2(RealData, ByteCount)
                If ByteCount = 0 Then Exit Do

                System.Windows.Forms.Application.DoEvents()
                If Main_Renamed.CancelRead.Enabled = False Then GoTo Cancel_TakingData
            Loop

            ReturnString = "0000 0000 DE00 0000 1000 0000 1001"
            ' Any nonzero status jumps to ErrorTakingData, which reports "USB error".
            Return_ErrorCheck = SendCommandToUSB(ReturnString)
            If Return_ErrorCheck <> 0 Then GoTo ErrorTakingData

            ' Repeats start, clear-start, read and stop until the parsed packet shows
            ' ShortIndex(16) = 3; there is no iteration limit, so only that value, a cancel or a
            ' USB error ends it. Errors inside jump to ErrorTakeData, which keeps the initial
            ' error message.
            Do
                'Send the start conversion command
                ReturnString = "0000 0000 0000 1E00 0000 D000"
                Return_ErrorCheck = SendCommandToUSB(ReturnString)
                If Return_ErrorCheck <> 0 Then GoTo ErrorTakeData

                Main_Renamed.Wait_Time(5)

                'Set the start bit to zero
                ReturnString = "0000 0000 0000 D001"
                Return_ErrorCheck = SendCommandToUSB(ReturnString)
                If Return_ErrorCheck <> 0 Then GoTo ErrorTakeData

                Main_Renamed.Wait_Time(5)


                'Read the A/D data left by the start conversion command
                Print_This_Data = ReadOnePacketInFromEndPoint6()
                Main_Renamed.Wait_Time(5)

                'Stop the conversion
                ReturnString = "0000 0000 0000 D000"
                Return_ErrorCheck = SendCommandToUSB(ReturnString)
                If Return_ErrorCheck <> 0 Then GoTo ErrorTakeData

                'Convert the ASCII string from the FPGA into decimal numbers and store in the ShortData variable


                Returned_Length_of_PacketString = Len(Print_This_Data)

                'Convert ascii data to numbers
                WhereDidWeStop = 0
                Returned_Length_of_DashSeparatedArray = 0
                ' Splits the packet text on commas: each comma closes the field begun after the
                ' previous one. Example "16,3,": the comma at 3 yields "16", the comma at 5 yields
                ' "3". Text after the last comma is dropped.
                For Counter = 1 To Returned_Length_of_PacketString
                    If Right(Left(Print_This_Data, Counter), 1) = "," Then
                        ShortData(Returned_Length_of_DashSeparatedArray) = Int(Val(Right(Left(Print_This_Data, (Counter - 1)), ((Counter - WhereDidWeStop) - 1))))
                        WhereDidWeStop = Counter
                        Returned_Length_of_DashSeparatedArray = Returned_Length_of_DashSeparatedArray + 1
                    End If
                Next Counter


                'This reshuffles the shorts into the right order
                PacketByteCount = 0
                ' Fields come as (index, value) pairs, so "16,3," sets ShortIndex(16) = 3 and ends
                ' the handshake loop.
                For Counter = 0 To Returned_Length_of_DashSeparatedArray - 1 Step 2
                    IgnoreCounter = ShortData(Counter)
                    ShortIndex(IgnoreCounter) = ShortData(Counter + 1)
                    PacketByteCount = PacketByteCount + 1
                Next Counter


                If ShortIndex(16) = 3 Then Exit Do

                'This handles timeout
                System.Windows.Forms.Application.DoEvents()
                If Main_Renamed.CancelRead.Enabled = False Then GoTo Cancel_TakingData
            Loop

            ' Sent once after the handshake succeeds; its failure is reported as a USB error.
            ReturnString = "0000 0000 1000 0000 DE01"
            Return_ErrorCheck = SendCommandToUSB(ReturnString)
            If Return_ErrorCheck <> 0 Then GoTo ErrorTakingData
        End If    'End if not sim data

#End Region


#Region "AVG Setup Conversion and dump results Block (the data depth is based on how many channels are being used"

        ' Encodes the last set index 2n−1 as a page byte plus a two-digit hex low byte: 64
        ' channels → 127 → "00","7F"; 200 channels → 399 → "01","8F". Indices from 511 up jump to
        ' ErrorTakeData.
        If (Int((Val(VB6.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex)) * 2 - 1)) < 256) Then
            Return_Message = "00"
            Return_Length = Hex(Int((Val(VB6.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex)) * 2 - 1)))
        ElseIf (Int((Val(VB6.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex)) * 2 - 1))) >= 256 And (Int((Val(VB6.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex)) * 2 - 1))) < 511 Then
            Return_Message = "01"
            Return_Length = Hex(Int(((Val(VB6.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex)) * 2 - 1))) - 256)
        Else
            GoTo ErrorTakeData
        End If
        ' Pads single digits, e.g. 4 channels → 7 → "07".
        If Len(Return_Length) = 1 Then
            Return_Length = "0" & Return_Length
        ElseIf Len(Return_Length) > 2 Then
            Return_Length = Right(Return_Length, 2)
        End If

        If UseProgressBar Then
            ' The bar has two steps, one per bulk read.
            Main_Renamed.ProgressBar1.Maximum = 2
            If UseProgressBar Then Main_Renamed.ProgressBar1.Value = 0
            System.Windows.Forms.Application.DoEvents()
        End If


#End Region

#Region "AVG A/D Get Conversion Results"

        'read first 25 table entries, with conversion enabled
        If SimData = False Then
            ' Requests the A-half results built from the page and length bytes, reads one bulk
            ' packet into RealData, then sends a follow-up command before decoding.
            ReturnString = "0000 0000 DB" & Return_Message & "0000 DC" & Return_Length & "0000 DD01 0000 DA01"
            Return_ErrorCheck = SendCommandToUSB(ReturnString)
            If Return_ErrorCheck <> 0 Then GoTo ErrorTakingData


            Return_ErrorCheck = ReadOneBulkPacketFromUSB2(RealData, ByteCount)
            If Return_ErrorCheck <> 0 Then GoTo ErrorTakingData
            ReturnString = "0000 0000 DA00"
            'Switch Readdvalid.
            Return_ErrorCheck = SendCommandToUSB(ReturnString)
            If Return_ErrorCheck <> 0 Then GoTo ErrorTakingData
        End If    'End if not sim data

        ' RealData holds four entries per channel, so ChannelLoop steps by 4 and ChannelLoop/4 is
        ' the set index; channel 1 uses entries 4..7.
        For ChannelLoop = 0 To Int((Val(VB6.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex)) * 4) - 1) Step 4
            ' Bound Int(ReadDvalid/2) gives one slot beyond the filled samples.
            ReDim ddcData(ChannelLoop / 4).Ydat(0 To Int(Val(Main_Renamed.nDvalidRead.Text) / 2))
            ReDim ddcData(ChannelLoop / 4).Xdat(0 To Int(Val(Main_Renamed.nDvalidRead.Text) / 2))
            ReDim ddcData(ChannelLoop / 4).Xaddr(0 To Int(Val(Main_Renamed.nDvalidRead.Text) / 2))

            If SimData = False Then
                ' Entries 2 and 3 are the high bytes, 0 and 1 the low: entry 3 = 16, others 0 →
                ' 1,048,576; divided by 512/2 = 256 → average 4096.
                ddcData(ChannelLoop / 4).Yavg = ((RealData(ChannelLoop + 2) * (16777216.0)) + (RealData(ChannelLoop + 3) * (65536.0)) + (RealData(ChannelLoop + 0) * (256)) + (RealData(ChannelLoop + 1) * (1))) / (ReadDvalid / 2)
            Else    'make up some data
                ddcData(ChannelLoop / 4).Yavg = 4096.4
            End If

            For SampleCounter = 0 To Int(Val(Main_Renamed.nDvalidRead.Text) / 2) - 1
                ddcData(ChannelLoop / 4).Ydat(SampleCounter) = ddcData(ChannelLoop / 4).Yavg
                ddcData(ChannelLoop / 4).Xdat(SampleCounter) = SampleCounter
                ' ChannelLoop is four times the set index, so with 4 channels set 1 sample 0 gets
                ' 4*8+0 = 32.
                ddcData(ChannelLoop / 4).Xaddr(SampleCounter) = ChannelLoop * (nChannels * 2) + SampleCounter
            Next

            ' Every sample equals the average, so spread, RMS and noise-based resolution collapse
            ' to 0 / full bit width.
            ddcData(ChannelLoop / 4).Yp2p = 0
            ddcData(ChannelLoop / 4).Yrms = 0
            ddcData(ChannelLoop / 4).Xmin = 0
            ddcData(ChannelLoop / 4).Xmax = Int(Val(Main_Renamed.nDvalidRead.Text) / 2) - 1
            ddcData(ChannelLoop / 4).Items = Int(Val(Main_Renamed.nDvalidRead.Text) / 2)
            ddcData(ChannelLoop / 4).Ymin = ddcData(ChannelLoop / 4).Yavg
            ddcData(ChannelLoop / 4).Ymax = ddcData(ChannelLoop / 4).Yavg
            ddcData(ChannelLoop / 4).Yenobp2p = ddcData(ChannelLoop / 4).Ybits
            ddcData(ChannelLoop / 4).Yenobrms = ddcData(ChannelLoop / 4).Ybits
            ddcData(ChannelLoop / 4).Yvref = Val(Main_Renamed.VrefTextBox.Text)
            ' Combines three bit text boxes into a range code, e.g. 1, 0, 1 → 5.
            ddcData(ChannelLoop / 4).Yrange = Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text)

        Next ChannelLoop

        If UseProgressBar Then Main_Renamed.ProgressBar1.Value = 1
        System.Windows.Forms.Application.DoEvents()


        'read first 25 table entries, with conversion enabled
        If SimData = False Then
            ' Same read as above but with a different flag value, and results land in the B sets.
            ReturnString = "0000 0000 DA00 0000 DB" & Return_Message & "0000 DC" & Return_Length & "0000 DD00 0000 DA01"
            Return_ErrorCheck = SendCommandToUSB(ReturnString)
            If Return_ErrorCheck <> 0 Then GoTo ErrorTakingData

            Return_ErrorCheck = ReadOneBulkPacketFromUSB2(RealData, ByteCount)
            If Return_ErrorCheck <> 0 Then GoTo ErrorTakingData

            ReturnString = "0000 0000 DA00"
            Return_ErrorCheck = SendCommandToUSB(ReturnString)
            If Return_ErrorCheck <> 0 Then GoTo ErrorTakingData
        End If    'End if not sim data

        For ChannelLoop = 0 To Int((Val(VB6.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex)) * 4) - 1) Step 4
            ' B sets start at NumDataSets/2 = nChannels, e.g. sets 4..7 with 4 channels.
            ReDim ddcData(ChannelLoop / 4 + NumDataSets / 2).Ydat(0 To Int(Val(Main_Renamed.nDvalidRead.Text) / 2))
            ReDim ddcData(ChannelLoop / 4 + NumDataSets / 2).Xdat(0 To Int(Val(Main_Renamed.nDvalidRead.Text) / 2))
            ReDim ddcData(ChannelLoop / 4 + NumDataSets / 2).Xaddr(0 To Int(Val(Main_Renamed.nDvalidRead.Text) / 2))

            If SimData = False Then
                ddcData(ChannelLoop / 4 + NumDataSets / 2).Yavg = ((RealData(ChannelLoop + 2) * (16777216.0)) + (RealData(ChannelLoop + 3) * (65536.0)) + (RealData(ChannelLoop + 0) * (256)) + (RealData(ChannelLoop + 1) * (1))) / (ReadDvalid / 2)
            Else    ' made up the data
                ddcData(ChannelLoop / 4 + NumDataSets / 2).Yavg = 4096.3
            End If

            For SampleCounter = 0 To Int(Val(Main_Renamed.nDvalidRead.Text) / 2) - 1
                ddcData(ChannelLoop / 4 + NumDataSets / 2).Ydat(SampleCounter) = ddcData(ChannelLoop / 4 + NumDataSets / 2).Yavg
                ddcData(ChannelLoop / 4 + NumDataSets / 2).Xdat(SampleCounter) = SampleCounter
                ddcData(ChannelLoop / 4 + NumDataSets / 2).Xaddr(SampleCounter) = ChannelLoop * (nChannels * 2) + SampleCounter
            Next

            ddcData(ChannelLoop / 4 + NumDataSets / 2).Yp2p = 0
            ddcData(ChannelLoop / 4 + NumDataSets / 2).Yrms = 0
            ddcData(ChannelLoop / 4 + NumDataSets / 2).Xmin = 0
            ddcData(ChannelLoop / 4 + NumDataSets / 2).Xmax = Int(Val(Main_Renamed.nDvalidRead.Text) / 2) - 1
            ddcData(ChannelLoop / 4 + NumDataSets / 2).Items = Int(Val(Main_Renamed.nDvalidRead.Text) / 2)
            ddcData(ChannelLoop / 4 + NumDataSets / 2).Ymin = ddcData(ChannelLoop / 4 + NumDataSets / 2).Yavg
            ddcData(ChannelLoop / 4 + NumDataSets / 2).Ymax = ddcData(ChannelLoop / 4 + NumDataSets / 2).Yavg
            ddcData(ChannelLoop / 4 + NumDataSets / 2).Yenobp2p = ddcData(ChannelLoop / 4 + NumDataSets / 2).Ybits
            ddcData(ChannelLoop / 4 + NumDataSets / 2).Yenobrms = ddcData(ChannelLoop / 4 + NumDataSets / 2).Ybits
            ddcData(ChannelLoop / 4 + NumDataSets / 2).Yvref = Val(Main_Renamed.VrefTextBox.Text)
            ddcData(ChannelLoop / 4 + NumDataSets / 2).Yrange = Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text)
        Next ChannelLoop

        If UseProgressBar Then Main_Renamed.ProgressBar1.Value = 1
        System.Windows.Forms.Application.DoEvents()

        If UseProgressBar Then Main_Renamed.ProgressBar1.Value = Main_Renamed.ProgressBar1.Maximum

        If SimData = False Then
            ' Final command sent after both reads; failure is reported as a USB error.
            ReturnString = "0000 0000 DA00"
            Return_ErrorCheck = SendCommandToUSB(ReturnString)
            If Return_ErrorCheck <> 0 Then GoTo ErrorTakingData
        End If

#End Region

        ' Same descending nnA/nnB naming as FakeData.
        For ChannelLoop = 0 To nChannels * 2 - 1
            If ChannelLoop < nChannels Then
                ddcData(ChannelLoop).Name = VB6.Format(nChannels - ChannelLoop, "00") & "A"
            Else
                ddcData(ChannelLoop).Name = VB6.Format(nChannels * 2 - ChannelLoop, "00") & "B"
            End If
        Next

        If UseProgressBar Then
            Main_Renamed.ProgressBar1.Value = Main_Renamed.ProgressBar1.Maximum
            Main_Renamed.DoneOption1.Checked = True
        End If
        ReadingDataFromXilinx = False

        TakeAVGData.ErrCode = 0
        TakeAVGData.ErrMessage = "Done reading back data from part and from motherboard"
        GraphableData = True
        TakingData = False
        Main_Renamed.CancelRead.Enabled = False

        ' Drops the packet buffers and forces a collection before returning success.
        ReDim RealData(0)
        RealData = Nothing

        ReDim ShortData(0)
        ShortData = Nothing

        ReDim ShortIndex(0)
        ShortIndex = Nothing

        System.GC.Collect()

        Exit Function
' TakingData is cleared so a new read can start; GraphableData stays False and ErrCode stays "-1".
Cancel_TakingData:
        TakingData = False
        TakeAVGData.ErrMessage = "Cancelled read"
        System.GC.Collect()
        Exit Function
' Reached when a USB command or bulk read returns nonzero; also turns Cancel off.
ErrorTakingData:
        TakingData = False

        TakeAVGData.ErrMessage = "USB error"
        System.GC.Collect()
        Main_Renamed.CancelRead.Enabled = False
        Exit Function
' Used for handshake command failures and for a channel count too large to encode; ErrMessage
' keeps its initial text and execution falls through to End Function.
ErrorTakeData:
        TakingData = False
        System.GC.Collect()
        Main_Renamed.CancelRead.Enabled = False
Exit_Function:
    End Function


#End Region

End Module
