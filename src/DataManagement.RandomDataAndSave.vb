Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Module DataManagement
	
	'******************************************************
	'This module sets up the high-level program objects that manage the
	'data to be acquired.
	
	'Variables used by graphing form and data saving function...
	
	'Generally speaking, here is what is going on in this part:
	'A dataset consists of a two-dimensional array of doubles and integers and
	'character strings describing those doubles and integers ("Xdat", "Ydat", channelname, etc).
	'
	'In setting up a large dataset, we will use two dimensional arrays,
	'which all get set up for the entire dataset at once.  But to populate
	'the arrays, we will typically use a 1-D arrays.  These arrays
	'contain one parameter from the datapoint, and are populated after
	'each data point is read back.

	'This simulates taking data, for use in testing...
	Public Function GenerateRandomData() As Object
        Dim X As Integer
		Dim i, J, k As Integer
		
		' The return value stays -1 on every abort below and becomes 0 only after all datasets are
		' filled.
		GenerateRandomData = -1
		
		' A zero or positive value here selects one channel by index, and only that channel gets a
		' dataset; a negative value generates every channel of every part.
		X = Int(Val(PreferenceValues(6)))
		i = Int(Val(PreferenceValues(0)))
		J = Int(Val(PreferenceValues(1)))
		
		If J < 1 Then
			MsgBox("Too few parts.  Aborting.")
			Exit Function
		End If
		
		' The part number sets the channels per part: 112 gives 4, 114 gives 8, 118 gives 16 and
		' 232 gives 64. Any other value falls back to the 112 count.
		If i = 112 Then
			k = 4
		ElseIf i = 114 Then 
			k = 8
		ElseIf i = 118 Then 
			k = 16
        ElseIf i = 232 Then
            k = 64
		Else
			MsgBox("Unrecognized DDC part, " & PreferenceValues(0) & ".  Using 112.")
			k = 4
		End If
		
		If X >= 0 Then
			k = 1
		Else
			' For example, three 114 parts give 8 * 3 = 24 datasets.
			k = k * J
		End If
		
		If k > 512 Then
			MsgBox("Too many [" & Str(k) & "] channels.  Using only the first 512.")
			k = 512
		End If
		
		
		
		'======================================================
		'All is OK so far; start dimensioning arrays and stuff
		
		
		GraphableData = False
		NumDataSets = k
		' ddcData is only indexed here, never resized, so it must already hold at least k
		' elements.
		If k > 1 Then
			For i = 0 To k - 1
				' Even indexes get A and odd indexes get B, with two indexes per channel number.
				' Index 0 gives "Channel 01A", 1 gives "Channel 01B" and 5 gives "Channel 03B".
				If ((i + 1) / 2) <> Int((i + 1) / 2) Then
					ddcData(i).Name = "Channel " & VB6.Format(Int(i / 2) + 1, "00") & "A"
				Else
					ddcData(i).Name = "Channel " & VB6.Format(Int(i / 2) + 1, "00") & "B"
				End If
			Next 
		ElseIf ((X + 1) / 2) <> Int((X + 1) / 2) Then 
			' A single selected channel uses the same rule, so X = 4 gives "Channel 03A".
			ddcData(0).Name = "Channel " & VB6.Format(Int(X / 2) + 1, "00") & "A"
		Else
			ddcData(0).Name = "Channel " & VB6.Format(Int(X / 2) + 1, "00") & "B"
		End If
		
		' The total point count across all datasets must fall between 1 and 524288. For example,
		' 512 datasets of 1024 points is exactly the limit. The names above are already changed
		' when either abort below is taken.
		i = NumDataSets * Int(Val(PreferenceValues(5)))
		If i <= 524288 And i > 0 Then
			For J = 0 To NumDataSets - 1
				With ddcData(J)
					.Items = Int(Val(PreferenceValues(5)))
					Erase .Xdat
					Erase .Ydat
					' The upper bound is Items + 1, so each array has two more slots than the
					' Items that the fill loop writes.
					ReDim .Xdat(Int(Val(PreferenceValues(5))) + 1)
					ReDim .Ydat(Int(Val(PreferenceValues(5))) + 1)
				End With
			Next J
		ElseIf i > 524288 Then
			MsgBox("Too many points, exceeds motherboard memory.  Aborting.")
			Exit Function
		Else
			MsgBox("Too few points [" & Str(i) & "].  Aborting.")
			Exit Function
		End If
		
		For J = 0 To NumDataSets - 1
			With ddcData(J)
				For i = 0 To .Items - 1
					.Xdat(i) = i
					' Rnd gives values from 0 up to, but not including, 1.
					.Ydat(i) = Rnd
				Next i
			End With
		Next J
		
		GraphableData = True
		Main_Renamed.MainStatusBar.Items.Item(1).Text = "Random Data Generated."
		GenerateRandomData = 0
	End Function
	
	'The following function controls the process of taking data from the part.
	'The part has an internal timer that triggers how *frequently* the part
	'takes new samples, but because of internal stage multiplexing, the actual
	'repetition rate on a single channel (the thing we deal with here) is N x
	'lower than the track-to-track rate.  The one exception is when the part is
	'powered up in singlestage mode.  In this case, the
	'part only takes data from the first channel and ignores the second
	'channel.  In this case, we don't need to do anything special with
	'the interleaved channels coming back from the part.

	Public Function TakeData_old(ByRef XilinxTakeDataTimeOut As Double, Optional ByRef UseProgressBar As Boolean = False) As GlobalVars.FunctionReturn
        Dim ChannelCount, DataPoint, DataBits, ChipNumber, nchips As Integer
        Dim XilinxNumReads, Posn As Integer
        Dim XilinxAddress As Double
        'XilinxNumReads is the number of samples in the RAM on the motherboard,
        'and nchips is the number of DDC chips in the PC, and datapoint is the
        'pointer of which datapoint we are writing to.  Xilinxnumchannels is the
        'number of channels that are being actively monitored from the part, which
        'changes depend upon whether the datagram is dual stage mode, and how many
        'idle addresses were issued by the motherboard after the last data sample
        'was read back from the part.
        'Note that the 'data' variables below are for describing the data structures.
        'The 'channel' variables are for counting activity on the motherboard and
        'the part.
        Dim XilinxNumChannels As Integer
        Dim SingleStageMode As Double

        ' Errors do not stop execution. ErrMessage is updated before each stage, so a failed call
        ' reports the last stage it reached.
        On Error Resume Next

        ' First, set up our return value in the event of a premature failure...

        TakeData_old.FunctionName = "DataManagement.Takedata()"
        TakeData_old.ErrMessage = "Error before even starting to take data"
        TakeData_old.ErrCode = "-1"

        ' This flag blocks a second take while one is running. It is reset at the successful
        ' end and on each board-error exit.
        If TakingData Then
            TakeData_old.ErrMessage = "Already trying to take data."
            Exit Function
        End If

        TakingData = True

        If UseProgressBar Then Main_Renamed.ProgressBar1.Value = 0
        If UseProgressBar Then Main_Renamed.DoneOption1.Checked = False

        'We don't want other modules, like "ShowDataScreens" or the timing
        'diagram module to try to scan through the dataset while we are practically
        'filling it up, so we need to scan GraphableData = False to prevent them
        'from interrupting and causing problems.

        GraphableData = False

        'With GraphableData = False, modules like "ShowDataScreens" and other
        'zedgraph modules will take a breather until XilinxTakingData = True.
        'But as soon as this subroutine starts, we want to tell those others
        'to keep their hands off the data until we are done.


        XilinxTakingData = True

        ' The timeout is given in seconds and the timer needs milliseconds, so 2.5 becomes 2500.
        Main_Renamed.TimeOutTimer.Interval = Math.Abs(Int(1000 * XilinxTakeDataTimeOut))
        Main_Renamed.TimeOutTimer.Enabled = True

        XilinxTakingData = False
        Main_Renamed.TimeOutTimer.Enabled = False
        ReadingDataFromXilinx = True

        'Read number of chips and number of DDC/ADC pairs-per-part from DDC's 'last function log'...
        SingleStageMode = BIN2DEC(VB.Left(VB.Right(LastFunction.ErrMessage, 3), 1), True)
        TakeData_old.ErrMessage = "Error Reading nDVALID ignores"
        nchips = BIN2DEC(LastFunction.ErrMessage, True)

        ' An even chip count always forces single-stage mode. An odd count clears a flag of 1.
        If isEven(nchips) = False Then ' I put in this hack for a single part that doesn't put out a valid second channel
            If SingleStageMode = 1 Then
                SingleStageMode = 0
            End If
        Else
            SingleStageMode = 1
        End If

        TakeData_old.ErrMessage = "Error issuing stop_read command to DUT"
        TakeData_old.ErrMessage = "Error reading how many reads it read"
        XilinxNumReads = BIN2DEC(LastFunction.ErrMessage, True) - 2
        TakeData_old.ErrMessage = "Error reading the number of channels it read"
        ' The board reports the channel count minus one. Each channel gives an A and a B dataset,
        ' so NumDataSets is twice the channel count.
        XilinxNumChannels = 1.0# + Val(CStr(BIN2DEC(LastFunction.ErrMessage, True)))
        NumDataSets = 2 * XilinxNumChannels

        'Cover ourselves for unforeseen problems in reading back from motherboard...

        If LastFunction.ErrCode <> 0 Then TakingData = False : Exit Function

        'Set the number of data bits based on the mode flag...
        If BIN2DEC(VB.Left(VB.Right(LastFunction.ErrMessage, 14), 1), True) = 1 Then
            DataBits = 20
        Else
            DataBits = 16
        End If

        'Enumerate all channels as "Channel X A" and "Channel X B", rename the data objects as necessary,
        'and set the global variable GraphableData = False to keep other processes from trying to graph this
        'data until we are through filling this shell of a dataset.

        For ChannelCount = 0 To XilinxNumChannels * 2 - 1
            System.Windows.Forms.Application.DoEvents()

            ddcData(ChannelCount).Ybits = DataBits

            ' An even read count splits equally between the two halves of the datasets. With an
            ' odd count, one half gets the extra sample: the first half in single-stage mode and
            ' the second half otherwise. For example, 7 reads give 4 and 3.
            If isEven(XilinxNumReads) = True Then
                ddcData(ChannelCount).Items = XilinxNumReads / 2
                Erase ddcData(ChannelCount).Xaddr
                Erase ddcData(ChannelCount).Xdat
                Erase ddcData(ChannelCount).Ydat
                ReDim ddcData(ChannelCount).Xaddr(XilinxNumReads / 2 + 1)
                ReDim ddcData(ChannelCount).Xdat(XilinxNumReads / 2 + 1)
                ReDim ddcData(ChannelCount).Ydat(XilinxNumReads / 2 + 1)
                'This next thing populates the names of all pairs of datasets to be channel A
                'in the first half of the array and channel B in the second half
                'of the array.
                If SingleStageMode = 1 Then
                    If ChannelCount < XilinxNumChannels Then
                        ddcData(ChannelCount).Name = VB6.Format(ChannelCount + 1, "00") & "A"
                    Else
                        ddcData(ChannelCount).Name = VB6.Format(ChannelCount + 1 - XilinxNumChannels, "00") & "B"
                    End If
                Else
                    ' In dual-stage mode with even reads, the first half is named B and the second
                    ' half A. With 4 channels, index 1 becomes "02B" and index 5 becomes "02A".
                    If ChannelCount < XilinxNumChannels Then
                        ddcData(ChannelCount).Name = VB6.Format(ChannelCount + 1, "00") & "B"
                    Else
                        ddcData(ChannelCount).Name = VB6.Format(ChannelCount + 1 - XilinxNumChannels, "00") & "A"
                    End If
                End If
            Else
                If SingleStageMode = 1 Then
                    Erase ddcData(ChannelCount).Xaddr
                    Erase ddcData(ChannelCount).Xdat
                    Erase ddcData(ChannelCount).Ydat
                    ReDim ddcData(ChannelCount).Xaddr(XilinxNumReads / 2 + 2)
                    ReDim ddcData(ChannelCount).Xdat(XilinxNumReads / 2 + 2)
                    ReDim ddcData(ChannelCount).Ydat(XilinxNumReads / 2 + 2)
                    If ChannelCount < XilinxNumChannels Then
                        ddcData(ChannelCount).Name = VB6.Format(ChannelCount + 1, "00") & "A"
                        ddcData(ChannelCount).Items = Int(XilinxNumReads / 2) + 1
                    Else
                        ddcData(ChannelCount).Name = VB6.Format(ChannelCount + 1 - XilinxNumChannels, "00") & "B"
                        ddcData(ChannelCount).Items = Int(XilinxNumReads / 2)
                    End If
                Else
                    Erase ddcData(ChannelCount).Xaddr
                    Erase ddcData(ChannelCount).Xdat
                    Erase ddcData(ChannelCount).Ydat
                    ReDim ddcData(ChannelCount).Xaddr(XilinxNumReads / 2 + 1)
                    ReDim ddcData(ChannelCount).Xdat(XilinxNumReads / 2 + 1)
                    ReDim ddcData(ChannelCount).Ydat(XilinxNumReads / 2 + 1)
                    If ChannelCount < XilinxNumChannels Then
                        ddcData(ChannelCount).Name = VB6.Format(ChannelCount + 1, "00") & "A"
                        ddcData(ChannelCount).Items = Int(XilinxNumReads / 2)
                    Else
                        ddcData(ChannelCount).Name = VB6.Format(ChannelCount + 1 - XilinxNumChannels, "00") & "B"
                        ddcData(ChannelCount).Items = Int(XilinxNumReads / 2) + 1
                    End If
                End If
            End If
        Next ChannelCount

        'Set up the progress bar if the flag is set...
        If UseProgressBar Then Main_Renamed.ProgressBar1.Maximum = XilinxNumChannels * XilinxNumReads

        'Store the xilinx address of the next datapoint
        'There are two of these, one to manage the address written
        'to the motherboard, which starts at XilinxNumChannels, and
        'the other the address *recorded* into the data object for
        'addressing.  The difference is that the FPGA's data memory is
        'an interleaved word structure, and the timing sequence
        'excludes the LSB bit (which is a don't-care).
        XilinxAddress = 2 * XilinxNumChannels

        'Now we are ready to start issuing data-reads to the motherboard...
        TakeData_old.ErrMessage = "Error shifting in RAM address to read back data"

        TakeData_old.ErrMessage = "Error issuing fetch_from_ram command to motherboard"

        ' ChipNumber starts at -1 because the first step of the loop always lands on the wrap
        ' point and raises it to 0.
        ChipNumber = -1
        If SingleStageMode = 1 Then
            ' The starting point is one above the first dataset to be filled. Single-stage mode
            ' begins at dataset N-1 and dual-stage mode at 2N-1, where N is XilinxNumChannels.
            DataPoint = XilinxNumChannels
        Else
            DataPoint = XilinxNumChannels * 2
        End If


        'Now, read the data from the board and read it into the array
        For Posn = 0 To XilinxNumChannels * XilinxNumReads - 1
            System.Windows.Forms.Application.DoEvents()

            ' Samples go to datasets in descending order, wrapping from 0 to 2N-1. The sample
            ' index advances once per full pass over all 2N datasets, so N * reads samples give
            ' about reads / 2 samples per dataset.
            DataPoint = DataPoint - 1
            If DataPoint = -1 Then DataPoint = XilinxNumChannels * 2 - 1
            'Update the scan variable for the correct datapoint when it wraps back around
            If SingleStageMode = 1 And DataPoint = XilinxNumChannels - 1 Then ChipNumber = ChipNumber + 1
            If SingleStageMode = 0 And DataPoint = 2 * XilinxNumChannels - 1 Then ChipNumber = ChipNumber + 1

            TakeData_old.ErrMessage = "Error reading back RAM data from shift reg on motherboard"
            System.Windows.Forms.Application.DoEvents()
            If LastFunction.ErrCode <> 0 Then TakingData = False : Exit Function
            System.Windows.Forms.Application.DoEvents()
            ' Only the last DataBits characters of the readback are kept as the sample.
            ddcData(DataPoint).Ydat(ChipNumber) = BIN2DEC(VB.Right(LastFunction.ErrMessage, DataBits), True)

            'This component populates the Xdat array.
            ddcData(DataPoint).Xdat(ChipNumber) = ChipNumber

            'Populate the addressing information
            ddcData(DataPoint).Xaddr(ChipNumber) = XilinxAddress
            ' Addresses start at 2N and rise by one for every sample read, whatever dataset it
            ' goes to.
            XilinxAddress = XilinxAddress + 1

            ' The cap stops Value from passing Maximum, which the progress bar would reject with
            ' an exception.
            If UseProgressBar And Main_Renamed.ProgressBar1.Value < Main_Renamed.ProgressBar1.Maximum Then Main_Renamed.ProgressBar1.Value = Main_Renamed.ProgressBar1.Value + 1
        Next Posn

        TakeData_old.ErrMessage = "Error issuing stop_fetch_from_ram command to motherboard"

        ' We used to issue the stop read command here, but the motherboard
        ' in version 3.0 firmware automatically detects the end of a data
        ' stream being sent back to the PC, so we don't need it.

        If LastFunction.ErrCode <> 0 Then TakingData = False : Exit Function

        'Sort the data out to the right channel so it comes out properly...

        SortDataSet()

        'Calculate the noise values and put them in the system...
        CalcNoise(ScaleType.RawIntegerCodes)

        If UseProgressBar Then Main_Renamed.ProgressBar1.Value = Main_Renamed.ProgressBar1.Maximum
        If UseProgressBar Then Main_Renamed.DoneOption1.Checked = True

        ReadingDataFromXilinx = False

        TakeData_old.ErrCode = 0
        TakeData_old.ErrMessage = "Done reading back data from part and from motherboard"

        ' Graphing is re-enabled only after sorting and noise calculation have finished, so other
        ' modules never see a half-filled set.
        GraphableData = True

        TakingData = False

        Exit Function
    End Function

    Public Function SaveDataToFile() As GlobalVars.FunctionReturn
        'This function saves all of the data to a file.

        Dim DataFile As String
        Dim TestChar As String
        Dim ErrMsg As String
        Dim DataSetNum As Integer
        Dim ChannelCount As Integer
        Dim cm As String

        SaveDataToFile.ErrCode = -1
        SaveDataToFile.ErrMessage = "error on function entry"
        SaveDataToFile.FunctionName = "DataManagement.SaveDataToFile()"

        If Main_Renamed.SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Function
        DataFile = Main_Renamed.SaveFileDialog1.FileName

        On Error GoTo ErrHandler
        TestChar = Dir(DataFile, FileAttribute.Normal)

        '***********************************************************
        'This code redefines what our comma-delimited file will look like...

        If VB.Right(DataFile, 3) = "tab" Or VB.Right(DataFile, 3) = "TAB" Or VB.Right(DataFile, 3) = "Tab" Then
            ' A tab delimiter is used only when the name ends in "tab", "TAB" or "Tab". Any other
            ' ending, including other casings, gives commas.
            cm = Chr(9)
        Else
            cm = ","
        End If

        ' This check comes before FileOpen, so no file is created or truncated when there is no
        ' graphable data.
        If GraphableData = False Then
            SaveDataToFile.ErrMessage = "no data available to save"
            Main_Renamed.MainStatusBar.Items(1).Text = "Error saving non-existent data"
            Exit Function
        End If

        'Open file...
        FileOpen(1, DataFile, OpenMode.Output)

        ' Each point is written as one line of name, X, Y, Yrange, Yvref and Ybits. X and Yvref
        ' get 9 to 12 decimals, and Y gets 9 to 15.
        For DataSetNum = 0 To NumDataSets - 1
            For ChannelCount = 0 To ddcData(DataSetNum).Items - 1
                PrintLine(1, ddcData(DataSetNum).Name & cm & VB6.Format(ddcData(DataSetNum).Xdat(ChannelCount), "#########0.000000000###") & cm _
                  & VB6.Format(ddcData(DataSetNum).Ydat(ChannelCount), "#########0.000000000######") & cm _
                  & VB6.Format(ddcData(DataSetNum).Yrange, "0") & cm _
                  & VB6.Format(ddcData(DataSetNum).Yvref, "##0.000000000###") & cm _
                  & VB6.Format(ddcData(DataSetNum).Ybits, "0"))
            Next
        Next DataSetNum

        FileClose(1)
        SaveDataToFile.ErrCode = 0
        SaveDataToFile.ErrMessage = "Data Saved."
        Main_Renamed.MainStatusBar.Items(1).Text = "Data Saved."
        Exit Function

ErrHandler: 
        ' On the error path ErrCode stays -1, and the error text is shown to the user instead of
        ' returned.
        ErrMsg = GetErrMsgTxt(Err.Number)
        FileClose(1)
        Main_Renamed.MainStatusBar.Items(1).Text = "Error Saving Data"
        MsgBox(ErrMsg)
        Exit Function
        Resume Next
    End Function


End Module
