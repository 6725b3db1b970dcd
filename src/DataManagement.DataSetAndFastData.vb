' Captures DDC sample data over USB and splits the flat sample stream into per-channel A and B
' data sets in the shared ddcData array. stringTakeData does this in several steps. It drains
' stale packets and sends a start command, then waits on a timer for the first packet. It reads
' packets until an empty one arrives, decoding 4-byte records into values and layout flags, and
' then deals the records out to the sets. TakeDataFast instead makes one USBmod.FastAllDataCap
' call, which returns raw samples and per-set statistics, and maps them into the same sets,
' optionally summing them per cap board. Both read their settings from Main_Renamed controls,
' clear GraphableData before capturing and set it True only on success.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports DDC264_Evaluation.GlobalVars
Imports DDC264_Evaluation.USBmod
Partial Module DataManagement

    ''' <summary>
    ''' One A or B half of a channel. Ydat, Xdat and Xaddr are indexed in step, and Xaddr records
    ''' where each sample sat in the flat capture stream.
    ''' </summary>
    Structure DataSet
        ' Parameters that are measured with data
        Dim Name As String 'Descriptive name for the data set
        Dim Xaddr() As Double 'Double of the actual address read
        Dim Xdat() As Double 'timepoint in a series  (also used as address)
        Dim Ydat() As Double 'values of measurement
        ''' <summary>
        ''' stringTakeData stores total records divided by twice the channel count here, which can
        ''' be fractional. TakeDataFast stores nVals / 2.
        ''' </summary>
        Dim Items As Double
        Dim Xmin As Double
        Dim Xmax As Double
        Dim Ymin As Double 'values of measurement, smallest
        Dim Ymax As Double 'values of measurement, largest
        Dim Yavg As Double 'average
        Dim Yrms As Double 'standard deviation
        Dim Yp2p As Double 'peak to peak
        Dim Yenobrms As Double
        Dim Yenobp2p As Double
        Dim Yvref As Double 'set voltage at Vref pin for this data set
        ''' <summary>
        ''' TakeDataFast builds this as Bit11*4 + Bit10*2 + Bit9, so bit texts of 1, 0, 1 give 5.
        ''' </summary>
        Dim Yrange As Short 'range or Cdd input to DDC
        ''' <summary>
        ''' Holds the format code 16 + 4 × FormatCombo index, so index 1 gives 20, which is the
        ''' value FormatYcal tests for.
        ''' </summary>
        Dim Ybits As Integer 'number of bits in results
        Dim Ycal As Double 'Calibration factor for Yfull
    End Structure

    ''' <summary>
    ''' The zero-code offset, a DataSet's Ycal, of data in this format: 4096 for 20 bit, else 256.
    ''' </summary>
    Function FormatYcal(ByVal Bits As Integer) As Double
        ' Only an exact 20 gives 4096; 16, 24 or an unset 0 all give 256.
        Return If(Bits = 20, 4096, 256)
    End Function

    Structure AvgNoiseSet
        Dim Anoise As Double
        Dim Bnoise As Double
        Dim OddNoise As Double
        Dim EvenNoise As Double
    End Structure

    Enum ScaleType
        RawIntegerCodes
        PercentFullScale
        PPMofFullScale
        pC_ScaledToVref
    End Enum

    ''' <summary>
    ''' The timeout is in seconds and is turned into a timer interval in milliseconds. The shared
    ''' TakingData flag refuses re-entry, and every exit after it is set clears it again. ErrCode
    ''' stays at its failure default unless the capture runs to the end.
    ''' </summary>
    Function stringTakeData(ByRef XilinxTakeDataTimeOut As Double, Optional ByRef UseProgressBar As Boolean = False) As FunctionReturn

        Dim nComputerRead As Short
        Dim nInBuf0 As Short
        Dim nChannels As Integer 'Number of ADC channels for the DDC part
        Dim nDvalidIgnore As Integer 'Number of DVALID cycles to ignore at the start
        Dim nDvalidRead As Integer 'Number of DVALID cycles to read for each channel
        Dim nstringIndex As Integer

        Dim nIndex As Integer
        Dim nDataCounter As Integer
        Dim nCycleCounter As Integer

        Dim nextAddress As Double

        Dim fCodes() As Short
        Dim cyclePerResultloop As Double '1=single ADC, 2=anoise and bnoise
        Dim XilinxDataTypeCode As Integer

        Dim ResultData() As Object
        Dim ConsecutiveXilinxErrors As Short
        Dim xMaxConsecutiveErrors As Short

        ' These defaults are what the caller sees if any early exit or error jump is taken.
        With stringTakeData
            .FunctionName = "DataManagement.stringTakeData()"
            .ErrMessage = "Error before even starting to take data"
            .ErrCode = "-1" 'default
        End With

        ' Bad flag bytes 1 to 3 each restart the capture from TryTakingDataAgain. The fourth
        ' abandons it, because the counter is set before the retry label and so is never reset by
        ' a retry.
        xMaxConsecutiveErrors = 3
        ConsecutiveXilinxErrors = 0

        If TakingData = True Then
            stringTakeData.ErrMessage = "Already trying to take data."
            Exit Function
        End If

        TakingData = True
' A retry repeats the draining, the start command and the wait. TakingData stays True throughout,
' and nstringIndex is reset further down, so partial data from the failed pass is overwritten.
TryTakingDataAgain:
        If UseProgressBar = True Then
            Main_Renamed.ProgressBar1.Value = 0
            'reset the done button
            Main_Renamed.DoneOption1.Checked = False
        End If

        ' Each packet lands in this 1025-element buffer (indices 0 to 1024). The number of valid
        ' entries comes back in nInBuf0.
        Dim CaptureBuffer(1024) As Integer
        nComputerRead = 0

        GraphableData = False

        'Loop that continues until all data is read from the USB.
        While True
            ' Throws away packets left over from an earlier capture so they are not decoded as new
            ' data. The loop stops at the first empty read.
            nComputerRead = USBmod.ReadOneBulkPacketFromUSB2(CaptureBuffer, nInBuf0)
            If nInBuf0 = 0 Then Exit While
        End While

        Dim CommandString As String
        CommandString = "0000 1000 0000 10FF" 'reset buffer pointer - tell xilinx to write currect DDDC data to USB
        nComputerRead = USBmod.SendCommandToUSB(CommandString)

        ' A nonzero result from the send is treated as a USB failure and goes to the shared exit.
        If nComputerRead <> 0 Then
            GoTo BulktransferTimeout
        End If

        GlobalVars.XilinxTakingData = True 'signals capture is ocurring
        ' Seconds become milliseconds, so 2.5 gives 2500. An argument of 32768 or more sets the
        ' interval to 32768, and Math.Abs makes a negative argument positive.
        If XilinxTakeDataTimeOut >= 32768 Then
            Main_Renamed.TimeOutTimer.Interval = 32768
        Else
            Main_Renamed.TimeOutTimer.Interval = Math.Abs(Int(1000 * XilinxTakeDataTimeOut))
        End If
        ' The wait below reads the timer switching itself off as the timeout signal.
        Main_Renamed.TimeOutTimer.Enabled = True

        'Loops until data is read from USB
        While True
            If Compatibility.VB6.GetItemString(Main_Renamed.HardwareTriggerCombo, Main_Renamed.HardwareTriggerCombo.SelectedIndex) = "Disabled" Then
                Main_Renamed.MainStatusBar.Items(1).Text = "Sampling inputs now"
            Else
                Main_Renamed.MainStatusBar.Items(1).Text = "Hardware trigger/Sampling inputs..."
            End If

            ' The first non-empty packet ends the wait and is decoded as the start of the data.
            nComputerRead = USBmod.ReadOneBulkPacketFromUSB2(CaptureBuffer, nInBuf0)
            If nInBuf0 > 0 Then
                Exit While
            End If
            stringTakeData.ErrMessage = "Time Out Waiting for USB to send data"
            ' The loop gives up only when the timer has stopped and the hardware trigger is
            ' "Disabled". With a trigger selected, it keeps waiting for data with no limit.
            If Main_Renamed.TimeOutTimer.Enabled = False And CBool(Compatibility.VB6.GetItemString(Main_Renamed.HardwareTriggerCombo, Main_Renamed.HardwareTriggerCombo.SelectedIndex) = "Disabled") Then
                GoTo BulktransferTimeout
            End If
            ' DoEvents keeps the form responsive and lets the timer tick while the loop polls.
            System.Windows.Forms.Application.DoEvents()
        End While
        GlobalVars.XilinxTakingData = False
        Main_Renamed.TimeOutTimer.Enabled = False

        GlobalVars.ReadingDataFromXilinx = True 'Sets flag that data is being lifted from the USB bulk

        nDvalidIgnore = Int(Val(Main_Renamed.nDvalidIgnore.Text))
        nDvalidRead = Int(Val(Main_Renamed.nDvalidRead.Text))
        nChannels = Int(Val(Compatibility.VB6.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex))) 'number of ADCs
        ' Each ADC channel yields two data sets, A and B.
        NumDataSets = 2 * nChannels

        ' Combo indices 0, 1 and 2 give the format codes 16, 20 and 24.
        XilinxDataTypeCode = 16 + (Main_Renamed.FormatCombo.SelectedIndex * 4)

        cyclePerResultloop = 1.0#
        If UseProgressBar = True Then
            Main_Renamed.ProgressBar1.Maximum = nChannels * nDvalidRead
        End If
        ' ReDim takes the upper bound, so 4 channels × 1024 reads gives indices 0 to 4096.
        ReDim ResultData(nDvalidRead * nChannels)
        ReDim fCodes(nDvalidRead * nChannels)

        nstringIndex = 0 'Index is set to the number of held item, 0 initially
BackHere:

        Dim xReadBufferLength As Integer
        xReadBufferLength = 0

        ' Each 4-byte record holds a flag byte followed by a 3-byte value, high byte first. For
        ' example, bytes 0, 1, 2, 3 decode to 1×65536 + 2×256 + 3 = 66051 with flag 0.
        For nIndex = 0 To nInBuf0 - 1 Step 4

            ' Records beyond nChannels × nDvalidRead are not stored, but they are still counted in
            ' nstringIndex through xReadBufferLength.
            If Int(nIndex / 4 + nstringIndex) < nChannels * nDvalidRead Then

                ResultData(Int(nIndex / 4) + nstringIndex) = CaptureBuffer(nIndex + 1) * 65536 + CaptureBuffer(nIndex + 2) * 256 + CaptureBuffer(nIndex + 3)

                ' A flag of 128 becomes 1 and a flag of 0 becomes 0. Any other value counts as a
                ' USB error and triggers a retry.
                If CaptureBuffer(nIndex + 0) = 128 Then
                    fCodes(Int(nIndex / 4) + nstringIndex) = 1
                ElseIf CaptureBuffer(nIndex + 0) = 0 Then
                    fCodes(Int(nIndex / 4) + nstringIndex) = 0
                Else
                    If ConsecutiveXilinxErrors < xMaxConsecutiveErrors Then
                        ConsecutiveXilinxErrors = ConsecutiveXilinxErrors + 1
                        Main_Renamed.MainStatusBar.Items(1).Text = "Retesting, USB error!"
                        GoTo TryTakingDataAgain
                    Else
                        Main_Renamed.MainStatusBar.Items(1).Text = "Too many usb errors, exiting."
                        GoTo ExitFunctionWithOutSettingName
                    End If
                End If
            End If
            ' After the loop this holds the packet's record count: 512 entries give a last nIndex
            ' of 508, so the count is 128.
            xReadBufferLength = 1.0# + Int(nIndex / 4)
        Next 'this collects an entire string
        ' Moves the write position past this packet's records so the next packet is appended after
        ' them.
        nstringIndex = nstringIndex + xReadBufferLength
        If UseProgressBar = True And nstringIndex < Main_Renamed.ProgressBar1.Maximum Then
            Main_Renamed.ProgressBar1.Value = (nstringIndex)
        End If
        ' A non-empty packet loops back to decode it. The first empty read ends the capture.
        nComputerRead = USBmod.ReadOneBulkPacketFromUSB2(CaptureBuffer, nInBuf0)
        If nInBuf0 <> 0 Then
            System.Windows.Forms.Application.DoEvents()
            GoTo BackHere
        End If

        If UseProgressBar = True Then
            Main_Renamed.ProgressBar1.Value = Main_Renamed.ProgressBar1.Maximum
        End If
        CommandString = "0000 1000" 'reset buffer pointer to 1024, this does not change the timing of the CONV signal
        nComputerRead = USBmod.SendCommandToUSB(CommandString)

        If nComputerRead <> 0 Then
            GoTo BulktransferTimeout
        End If

        'at this point fCodes has information, and is 1 or 0 accordingly for each point

        For nDataCounter = 0 To nChannels * 2 - 1
            System.Windows.Forms.Application.DoEvents()
            ddcData(nDataCounter).Ybits = XilinxDataTypeCode
            ' For example, 4096 records across 4 channels (8 sets) give 512 items per set.
            ddcData(nDataCounter).Items = nstringIndex / (nChannels * 2)
            Erase ddcData(nDataCounter).Xaddr
            Erase ddcData(nDataCounter).Xdat
            Erase ddcData(nDataCounter).Ydat

            ' ReDim takes an upper bound of Int(items) + 1, so 512 items give 514 elements. Only
            ' Int(nDvalidRead / 2) of them are filled below.
            ReDim ddcData(nDataCounter).Xaddr(Int(nstringIndex / (nChannels * 2)) + 1)
            ReDim ddcData(nDataCounter).Xdat(Int(nstringIndex / (nChannels * 2)) + 1)
            ReDim ddcData(nDataCounter).Ydat(Int(nstringIndex / (nChannels * 2)) + 1)
        Next

        For nDataCounter = 0 To nChannels * 2 - 1
            If nDataCounter < nChannels Then
                ' With 4 channels, sets 0 to 3 are named 04A down to 01A, and sets 4 to 7 are
                ' named 04B down to 01B.
                ddcData(nDataCounter).Name = VB6.Format(nChannels - nDataCounter, "00") & "A"
            Else
                ddcData(nDataCounter).Name = VB6.Format(nChannels * 2 - nDataCounter, "00") & "B"
            End If
        Next

        For nDataCounter = 0 To nChannels * 2 - 1 'there are two sets of data, A and B
            ' The flag of the very first record decides the layout for the whole capture.
            If fCodes(0) = 1 Then
                'data is arranged as A0 B0 A1 B1 .... AN BN repeating
                For nCycleCounter = 0 To Int(nDvalidRead / 2) - 1
                    ' With 4 channels, set 5 at cycle 2 reads record 2×8 + 5 = 21.
                    nextAddress = nCycleCounter * (nChannels * 2) + nDataCounter
                    ddcData(nDataCounter).Ydat(nCycleCounter) = ResultData(nextAddress)
                    ddcData(nDataCounter).Xdat(nCycleCounter) = nCycleCounter
                    ddcData(nDataCounter).Xaddr(nCycleCounter) = nextAddress
                Next
            Else
                'data is arranged A0 A1 A2 ... AN repeating followed by B0 B1 ... BN repeating
                For nCycleCounter = 0 To Int(nDvalidRead / 2) - 1
                    ' This layout uses the same record address but swaps halves. With 4 channels,
                    ' record position 1 goes to set 5 and position 5 goes to set 1.
                    nextAddress = nCycleCounter * (nChannels * 2) + nDataCounter
                    If nDataCounter < nChannels Then
                        ddcData(nDataCounter + nChannels).Ydat(nCycleCounter) = ResultData(nextAddress)
                        ddcData(nDataCounter + nChannels).Xdat(nCycleCounter) = nCycleCounter
                        ddcData(nDataCounter + nChannels).Xaddr(nCycleCounter) = nextAddress
                    Else
                        ddcData(nDataCounter - nChannels).Ydat(nCycleCounter) = ResultData(nextAddress)
                        ddcData(nDataCounter - nChannels).Xdat(nCycleCounter) = nCycleCounter
                        ddcData(nDataCounter - nChannels).Xaddr(nCycleCounter) = nextAddress
                    End If
                Next
            End If
        Next

        Erase ResultData 'Do not delete this. This takes up alot of memory.

        If UseProgressBar = True Then
            Main_Renamed.ProgressBar1.Value = Main_Renamed.ProgressBar1.Maximum
            Main_Renamed.DoneOption1.Checked = True
        End If

        GlobalVars.ReadingDataFromXilinx = False 'sets flag that reading is no longer needed
        ' Success is reported only after every set has been filled. ErrCode 0 is the signal
        ' callers can test.
        stringTakeData.ErrCode = 0
        stringTakeData.ErrMessage = "Done reading back data from part and from motherboard"
        GlobalVars.GraphableData = True 'flags that there is data available to display

        TakingData = False
        Exit Function

' The send-failure and timeout paths set "USB error" and fall through to the shared cleanup. The
' bad-flag path jumps past that assignment and keeps whatever ErrMessage was set before.
BulktransferTimeout:
        stringTakeData.ErrMessage = "USB error"
ExitFunctionWithOutSettingName:
        Erase ResultData
        TakingData = False
        Exit Function

    End Function

    ''' <summary>
    ''' Captures with a single USBmod.FastAllDataCap call and builds ddcData from the arrays it
    ''' fills. Any runtime error goes to xERR and returns ErrCode -1. eSender and eArgs are only
    ''' passed on to WriteRegs_Click, and SimData replaces each set's average with 4096.4.
    ''' </summary>
    Function TakeDataFast(ByRef eSender As Object, ByRef eArgs As System.EventArgs, Optional ByVal SimData As Boolean = False, Optional ByVal UseProgressBar As Boolean = True) As FunctionReturn
        Dim xFunctionReturn As FunctionReturn
        xFunctionReturn.ErrCode = -1
        xFunctionReturn.ErrMessage = "Unknown Error"
        xFunctionReturn.FunctionName = "TakeDataFast"

        On Error GoTo xERR

        Dim xdddd(0) As Integer
        Dim nDataCounter As Integer
        Dim xifFormat As Integer
        Dim xxSeq As String = ""

        Dim nThisSet As Integer
        Dim nThisRange As Double
        Dim nCh As Integer
        Dim nVals As Integer
        Dim ADCvets() As Double
        Dim AVG() As Double
        Dim anoiseMin() As Double
        Dim anoiseMax() As Double
        Dim BnoiseMin() As Double
        Dim bnoiseMax() As Double
        Dim nVetLen As Integer
        Dim nFunctionReturn As Integer
        Dim index As Integer
        Dim nCapBoardCurrentBoard As Integer

        ' The maxima start at -5000 and the minima at 1100000, so the comparisons below let the
        ' first data set's values replace them.
        If Main_Renamed.UsingCapBoard.Checked Then

            For nDdataCounter As Integer = 0 To 7
                CapBoardAVGArr(nDdataCounter) = 0
                CapBoardRMSArr(nDdataCounter) = 0
                CapBoardP2PArr(nDdataCounter) = 0
                CapBoardMAXArr(nDdataCounter) = -5000
                CapBoardMINArr(nDdataCounter) = 1100000.0#
            Next

        End If

        nCh = CInt(Main_Renamed.ChannelCount.SelectedItem.ToString) 'number of ADCs
        nVals = CInt(Main_Renamed.nDvalidRead.Text) 'datasamples per ADC
        ' Rounds nVals up so that nCh × nVals × 4 bytes is a whole multiple of 65536. For example,
        ' 64 channels × 100 samples is 25600 bytes, which rounds up to 65536, giving nVals 256.
        ' The new count is written back to the form, and WriteRegs_Click sends it on.
        If ((nCh * nVals * 4 / 65536) <> Math.Floor(nCh * nVals * 4 / 65536)) Then
            nVals = Math.Ceiling(nCh * nVals * 4 / 65536) * 65536 / (4 * nCh)
            Main_Renamed.nDvalidRead.Text = Format(nVals, "0")
            Main_Renamed.WriteRegs_Click(eSender, eArgs)
        End If

        GraphableData = False
        Dim b1StartSampleIndex As Integer
        b1StartSampleIndex = Int(Val(Main_Renamed.nDvalidIgnore.Text)) 'Number of DVALID cycles to ignore at the start

        NumDataSets = 2 * nCh

        ' Same format code as stringTakeData: combo indices 0, 1 and 2 give 16, 20 and 24.
        xifFormat = 16 + (Main_Renamed.FormatCombo.SelectedIndex * 4)

        nThisRange = 1.0#

        For nDataCounter = 0 To nCh * 2 - 1
            System.Windows.Forms.Application.DoEvents()
            ddcData(nDataCounter).Ybits = xifFormat 'Results format
            ddcData(nDataCounter).Items = 0
            Erase ddcData(nDataCounter).Xaddr
            Erase ddcData(nDataCounter).Xdat
            Erase ddcData(nDataCounter).Ydat
        Next

        ' Holds one statistics entry per data set, two per channel.
        nVetLen = nCh * 2
        ReDim AVG(nVetLen - 1), anoiseMin(nVetLen - 1), anoiseMax(nVetLen - 1), BnoiseMin(nVetLen - 1), bnoiseMax(nVetLen - 1)

        ReDim ADCvets(nCh * nVals - 1)

        ' Pre-fills every array with -1 so that entries the capture does not write are visible as
        ' -1.
        For nDataCounter = 0 To nVetLen - 1
            AVG(nDataCounter) = -1.0#
            anoiseMin(nDataCounter) = -1.0#
            anoiseMax(nDataCounter) = -1.0#
            BnoiseMin(nDataCounter) = -1.0#
            bnoiseMax(nDataCounter) = -1.0#
        Next

        For nDataCounter = 0 To nCh * nVals - 1
            ADCvets(nDataCounter) = -1.0#
        Next
        ' The layout flag is read back from this element after the call, and only a value of 1
        ' selects the interleaved mapping.
        xdddd(0) = -1
        If UseProgressBar = True Then
            Main_Renamed.ProgressBar1.Maximum = 2
            Main_Renamed.ProgressBar1.Value = 0
            System.Windows.Forms.Application.DoEvents()
        End If
        ' Passes the first element of each array together with nVetLen, nCh and nVals. The code
        ' below reads the arrays and xdddd(0) as the results of this call.
        nFunctionReturn = USBmod.FastAllDataCap(AVG(0), anoiseMin(0), anoiseMax(0), BnoiseMin(0), bnoiseMax(0), nVetLen, nCh, nVals, ADCvets(0), xdddd(0))
        If UseProgressBar = True Then
            Main_Renamed.ProgressBar1.Value = 1
        End If

        ' The set indices run in reverse. With 4 channels, counters 0 to 3 fill sets 3 to 0, named
        ' 01A to 04A, and counters 4 to 7 fill sets 7 to 4, named 01B to 04B, matching
        ' stringTakeData's naming.
        For nDataCounter = 0 To nCh * 2 - 1
            If (nDataCounter < nCh) Then
                nThisSet = nCh - nDataCounter - 1
                ddcData(nThisSet).Name = VB6.Format(nDataCounter + 1, "00") & "A"
            Else
                nThisSet = nCh * 3 - nDataCounter - 1

                ddcData(nThisSet).Name = VB6.Format(nDataCounter - nCh + 1, "00") & "B"
            End If

            ' ReDim with nVals / 2 as the upper bound leaves one spare element beyond the samples
            ' filled below.
            ReDim ddcData(nThisSet).Ydat(nVals / 2)
            ReDim ddcData(nThisSet).Xdat(nVals / 2)
            ReDim ddcData(nThisSet).Xaddr(nVals / 2)
            If (Not SimData) Then
                ddcData(nThisSet).Yavg = AVG(nDataCounter)
            Else
                ddcData(nThisSet).Yavg = 4096.4#
            End If

            ' For layout 1 with 4 channels, counter 0 at sample 1 reads position 8 − 0 − 1 + 8 =
            ' 15.
            If (xdddd(0) = 1) Then
                For index = 0 To nVals / 2 - 1
                    ddcData(nThisSet).Ydat(index) = ADCvets(nCh * 2 - nDataCounter - 1 + index * nCh * 2)
                    ' Xdat stays 0 for every sample on this path; only Xaddr records where the
                    ' sample came from.
                    ddcData(nThisSet).Xdat(index) = 0
                    ddcData(nThisSet).Xaddr(index) = nCh * 2 - nDataCounter - 1 + index * nCh * 2
                Next
            Else
                For index = 0 To nVals / 2 - 1
                    ' Here the A sets read from the first half of each 2 × nCh block and the B
                    ' sets from the second half. With 4 channels at sample 0, counter 0 reads
                    ' position 3 and counter 4 reads position 7, which is the reverse of layout 1.
                    If (nDataCounter < nCh) Then
                        ddcData(nThisSet).Ydat(index) = ADCvets(nCh - nDataCounter - 1 + index * nCh * 2)
                        ddcData(nThisSet).Xdat(index) = 0
                        ddcData(nThisSet).Xaddr(index) = nCh - nDataCounter - 1 + index * nCh * 2
                    Else
                        ddcData(nThisSet).Ydat(index) = ADCvets(nCh * 2 - nDataCounter - 1 + nCh + index * nCh * 2)
                        ddcData(nThisSet).Xdat(index) = 0
                        ddcData(nThisSet).Xaddr(index) = nCh * 2 - nDataCounter - 1 + nCh + index * nCh * 2
                    End If
                Next
            End If

            ddcData(nThisSet).Yp2p = anoiseMax(nDataCounter)
            ddcData(nThisSet).Yrms = anoiseMin(nDataCounter)
            ddcData(nThisSet).Xmin = 0
            ' A set holds nVals / 2 samples, numbered from 0 to nVals / 2 − 1.
            ddcData(nThisSet).Xmax = nVals / 2 - 1 'The number of samples taken per capacitor values
            ddcData(nThisSet).Items = nVals / 2
            ddcData(nThisSet).Ymin = bnoiseMax(nDataCounter)
            ddcData(nThisSet).Ymax = BnoiseMin(nDataCounter)
            ddcData(nThisSet).Yenobp2p = ddcData(nThisSet).Ybits
            ddcData(nThisSet).Yenobrms = ddcData(nThisSet).Ybits

            ' Val gives 0 when the Vref text is not numeric.
            ddcData(nThisSet).Yvref = Val(Main_Renamed.VrefTextBox.Text)  'Assuming that Vref is always the same

            ddcData(nThisSet).Yrange = CShort(Val(Main_Renamed.Bit11Text.Text) * 4 + Val(Main_Renamed.Bit10Text.Text) * 2 + Val(Main_Renamed.Bit9Text.Text))

            ddcData(nThisSet).Ycal = FormatYcal(ddcData(nThisSet).Ybits)

            If Main_Renamed.UsingCapBoard.Checked = True Then
                ' Groups 32 consecutive sets per board and wraps after 8 boards. For example, set
                ' 40 goes to board 1 and set 256 goes back to board 0.
                nCapBoardCurrentBoard = CInt(Math.Floor(nThisSet / 32)) Mod 8
                CapBoardAVGArr(nCapBoardCurrentBoard) += ddcData(nThisSet).Yavg
                CapBoardRMSArr(nCapBoardCurrentBoard) += ddcData(nThisSet).Yrms
                CapBoardP2PArr(nCapBoardCurrentBoard) += ddcData(nThisSet).Yp2p

                If (CapBoardMAXArr(nCapBoardCurrentBoard) < ddcData(nThisSet).Ymax) Then
                    CapBoardMAXArr(nCapBoardCurrentBoard) = ddcData(nThisSet).Ymax
                End If

                If (CapBoardMINArr(nCapBoardCurrentBoard) > ddcData(nThisSet).Ymin) Then
                    CapBoardMINArr(nCapBoardCurrentBoard) = ddcData(nThisSet).Ymin
                End If

            End If
        Next

        For nDataCounter = 0 To 7
            If Main_Renamed.UsingCapBoard.Checked Then
                ' Each board's totals are divided by a fixed 64, whatever number of sets was added
                ' to it.
                CapBoardAVGArr(nDataCounter) = CapBoardAVGArr(nDataCounter) / 64
                CapBoardRMSArr(nDataCounter) = CapBoardRMSArr(nDataCounter) / 64
                CapBoardP2PArr(nDataCounter) = CapBoardP2PArr(nDataCounter) / 64

            End If
        Next
        If UseProgressBar = True Then
            Main_Renamed.ProgressBar1.Value = Main_Renamed.ProgressBar1.Maximum
        End If
        System.Windows.Forms.Application.DoEvents()
        GraphableData = True
        xFunctionReturn.ErrCode = 0
        xFunctionReturn.ErrMessage = "Completed Successfully."
        xFunctionReturn.FunctionName = "TakeDataFast"

' The success path falls through to here and returns the filled result.
xExit:
        TakeDataFast = xFunctionReturn
        Exit Function

' CInt on non-numeric form text also lands here. GraphableData stays False after a failure that
' follows the clearing of the data sets.
xERR:
        xFunctionReturn.ErrCode = -1
        xFunctionReturn.ErrMessage = "Unknown Error"
        xFunctionReturn.FunctionName = "TakeDataFast"

        TakeDataFast = xFunctionReturn
        Exit Function

    End Function

End Module
