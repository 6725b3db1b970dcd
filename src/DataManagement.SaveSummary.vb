' Writes a delimited text summary of the board's current settings and per-channel results, reading
' everything straight from controls on Main_Renamed and from the ddcData array. The user picks a
' path in the shared save dialog, and the last three characters of the chosen name decide between
' a tab and a comma delimiter. Lines go out in a fixed order through file number 1: a board and
' timestamp header, then register, clock and DCLK settings, then the visible DDC configuration
' bits, then a two-row column header and one row per data set with raw and PPM figures.
' InitialWorkingDir is updated from the current directory so later dialogs start there.
Option Strict Off
Option Explicit On

Partial Module DataManagement

#Region "File Menu Functions"

    ''' <summary>
    ''' Save the summary of the current configuration and channel data to a file
    ''' </summary>
    ''' <param name="FilePath">
    ''' Path to the file 
    ''' </param>
    ''' <remarks>
    ''' If a filepath is not provided the save dialog starts in the initial working directory.
    ''' </remarks>
    Public Function MainFileSaveSummaryData(Optional ByRef FilePath As String = "") As Object
        Dim I As Integer
        Dim FileExtension As String
        Dim LineString As String
        Dim Delim As String

        ' The return value is set to 0 here and is not changed on any path below, including cancel
        ' and failure.
        MainFileSaveSummaryData = 0
        ' Apart from opening the file, any failing statement jumps to DataSaveErr, which shows a
        ' message and resumes at the following statement. So one bad control loses only its own
        ' line and the rest of the file is still written.
        On Error GoTo DataSaveErr
        ' The filter entries are, in order, csv, tab and all files. DefaultExt adds csv when the
        ' user types a name without an extension.
        Main_Renamed.SaveFileDialog1.Filter = "(*.csv)|*.csv|(*.tab)|*.tab|(*.*)|*.*"
        Main_Renamed.SaveFileDialog1.Title = "Save Summary Data as..."
        Main_Renamed.SaveFileDialog1.DefaultExt = "csv"

        ' A caller-supplied FilePath is used as a starting directory, not as a file name. An empty
        ' string falls back to the shared working directory.
        If FilePath <> "" Then
            Main_Renamed.SaveFileDialog1.InitialDirectory = FilePath
        Else
            Main_Renamed.SaveFileDialog1.InitialDirectory = GlobalVars.InitialWorkingDir
        End If
        Main_Renamed.SaveFileDialog1.FileName = "SummaryData.csv"
        ' If the dialog is cancelled or closed, the function returns without touching any file and
        ' leaves FilePath unchanged.
        If Main_Renamed.SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Function
        End If
        ' After a successful choice, the process current directory becomes the new working
        ' directory. Because FilePath is ByRef, the caller receives the same value.
        InitialWorkingDir = CurDir()
        FilePath = InitialWorkingDir

        'Determine the delimiter to use based on the file extension chosen.
        FileExtension = Strings.Right(Main_Renamed.SaveFileDialog1.FileName, 3)
        ' Only the last three characters are compared, and only these three spellings select a
        ' tab. Anything else gets a comma, including csv, a name saved under the all-files filter,
        ' or "TaB". For example, "Run1.tab" gives Chr(9), while "Run1.txt" gives ",".
        If FileExtension = "tab" Or FileExtension = "TAB" Or FileExtension = "Tab" Then
            Delim = Chr(9)  'Tab
        Else
            Delim = ","     'Comma
        End If

        'Start writing data to a file
        On Error Resume Next
        ' File number 1 is fixed. If that number is already open elsewhere, this open fails and
        ' takes the branch below.
        FileOpen(1, Main_Renamed.SaveFileDialog1.FileName, OpenMode.Output)
        ' An open failure reports the error and exits at once. Routing it to DataSaveErr would
        ' resume into every PrintLine against a file that never opened.
        If Err.Number <> 0 Then
            Main_Renamed.MainStatusBar.Items(0).Text = "Error Saving Data"
            MsgBox(GetErrMsgTxt(Err.Number))
            Exit Function
        End If
        ' From here on, every statement is covered by DataSaveErr again.
        On Error GoTo DataSaveErr

        ' SelectedItem.ToString raises an error when a combo has no selection. The handler then
        ' reports it, and that line is simply absent from the file. The same holds for each combo
        ' read below.
        PrintLine(1, "Board" & Delim & Main_Renamed.DaughterCardCombo.SelectedItem.ToString)
        ' DateString and TimeString come from the system clock at the moment of saving. The
        ' trailing delimiter leaves an empty third field.
        PrintLine(1, DateAndTime.DateString & Delim & DateAndTime.TimeString & Delim)
        PrintLine(1, "")
        '************register tab data
        PrintLine(1, "FPGA Configuration" & Delim)
        PrintLine(1, "")
        PrintLine(1, "Register Tab" & Delim)
        ' Text boxes are written exactly as shown on screen. This is the only line that adds a
        ' unit suffix, and it is joined without a separator.
        PrintLine(1, "Master CLK" & Delim & Main_Renamed.MasterClkFreq.Text & "MHz")
        PrintLine(1, "CONV Low Int" & Delim & Main_Renamed.ConvLowInt.Text & Delim & Main_Renamed.ConvLowIntTime.Text)
        PrintLine(1, "CONV High Int" & Delim & Main_Renamed.ConvHighInt.Text & Delim & Main_Renamed.ConvHighIntTime.Text)
        PrintLine(1, "CONV selection" & Delim & Main_Renamed.ConvConfigCombo.SelectedItem.ToString & Delim & Main_Renamed.ConvSampleFreq.Text)
        ' The raw count from the box is written unchanged. The note in the third field tells the
        ' reader to add 1, so the file never holds the adjusted value.
        PrintLine(1, "CLK High" & Delim & Main_Renamed.ClkCountHigh.Text & Delim & "remember to add 1 for true value")
        PrintLine(1, "CLK Low" & Delim & Main_Renamed.ClkCountLow.Text & Delim & "remember to add 1 for true value")
        PrintLine(1, "CLK Freq" & Delim & Main_Renamed.CLKfreq.Text)
        PrintLine(1, "CLK Duty" & Delim & Main_Renamed.CLKduty.Text)
        PrintLine(1, "CLK Cfg" & Delim & Main_Renamed.DDCCLKConfigCombo.SelectedItem.ToString)
        PrintLine(1, "Format (FPGA)" & Delim & Main_Renamed.FormatCombo.SelectedItem.ToString)
        PrintLine(1, "Channel Count" & Delim & Main_Renamed.ChannelCount.SelectedItem.ToString)
        PrintLine(1, "/DVALID ignore" & Delim & Main_Renamed.nDvalidIgnore.Text)
        PrintLine(1, "/DVALID read" & Delim & Main_Renamed.nDvalidRead.Text)
        '--------08-10-05 if not a customer board show ram add dat and skew stuff for customer boards
        If CustomerBoard = False Then
            ' Rows guarded by CustomerBoard = False are dropped entirely rather than written
            ' blank. Row positions therefore differ between the two board kinds, so a reader must
            ' match rows by label, not by position.
            PrintLine(1, "RAM Address" & Delim & Main_Renamed.RamAddress.Text)
        End If
        '--------28-10-05 to include harware trigger setting
        PrintLine(1, "Hardware Trigger" & Delim & Main_Renamed.HardwareTriggerCombo.SelectedItem.ToString)


        PrintLine(1, "CLK CFG High" & Delim & Main_Renamed.ClkCfgHigh.Text & Delim & "remember to add 1 for true value")
        PrintLine(1, "CLK CFG Low" & Delim & Main_Renamed.ClkCfgLow.Text & Delim & "remember to add 1 for true value")
        PrintLine(1, "CLK CFG Freq" & Delim & Main_Renamed.CLKCFGfreq.Text)
        PrintLine(1, "")

        PrintLine(1, "CLK Tab" & Delim)
        If CustomerBoard = False Then
            PrintLine(1, "Current Skew" & Delim & Main_Renamed.CurrentSkewText.Text)
        End If

        If CustomerBoard = False Then
            PrintLine(1, Chr(34) & "N" & Chr(34) & Delim & Main_Renamed.NSkewText.Text)    'chr (34) = "
        End If

        If CustomerBoard = False Then
            PrintLine(1, "CLK/CONV Skew Course" & Delim & Main_Renamed.CLKCONVSkew.Text)
        End If
        If CustomerBoard = False Then
            PrintLine(1, "CONV Low Wait" & Delim & Main_Renamed.CONVLowWait.Text & Delim & Main_Renamed.ConvLowWaitLbl.Text)
        End If
        If CustomerBoard = False Then
            PrintLine(1, "CONV High Wait" & Delim & Main_Renamed.CONVHighWait.Text & Delim & Main_Renamed.ConvHighWaitLbl.Text)
        End If
        If CustomerBoard = False Then
            PrintLine(1, "Non-Cont Mode" & Delim & Main_Renamed.NonContSel.SelectedItem.ToString)
        End If
        If CustomerBoard = False Then
            PrintLine(1, "CLKs around CONV" & Delim & Main_Renamed.CLKsAroundCONV.Text)
        End If
        PrintLine(1, "")
        PrintLine(1, "DCLK Tab" & Delim)
        PrintLine(1, "DCLK High" & Delim & Main_Renamed.DclkHigh.Text)
        PrintLine(1, "DCLK Low" & Delim & Main_Renamed.DclkLow.Text)
        PrintLine(1, "DCLK Freq" & Delim & Main_Renamed.DCLKfreq.Text)
        PrintLine(1, "DCLK Duty" & Delim & Main_Renamed.DCLKduty.Text)
        PrintLine(1, "DCLK Cfg" & Delim & Main_Renamed.DCLKConfigCombo.SelectedItem.ToString)
        PrintLine(1, "DCLK Wait" & Delim & Main_Renamed.DclkWait.Text)
        If CustomerBoard = False Then
            PrintLine(1, "DCLK Gap Start (MCLK)" & Delim & Main_Renamed.DCLKGapStart.Text)
        End If
        If CustomerBoard = False Then
            PrintLine(1, "DCLK Gap (MCLK)" & Delim & Main_Renamed.DCLKGap.Text)
        End If
        PrintLine(1, "")

        PrintLine(1, "DDC Configuration" & Delim)
        ' Each DDC bit row is written only when its BitNV flag on the form is true, going from bit
        ' 15 down to bit 0. Each row holds the label, name and value text followed by a trailing
        ' delimiter.
        If Main_Renamed.Bit15V Then
            LineString = Main_Renamed.Bit15Label.Text & Delim & Main_Renamed.Bit15Name.Text & Delim & Main_Renamed.Bit15Text.Text & Delim
            PrintLine(1, LineString)

        End If
        If Main_Renamed.Bit14V Then
            LineString = Main_Renamed.Bit14Label.Text & Delim & Main_Renamed.Bit14Name.Text & Delim & Main_Renamed.Bit14Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit13V Then
            LineString = Main_Renamed.Bit13Label.Text & Delim & Main_Renamed.Bit13Name.Text & Delim & Main_Renamed.Bit13Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit12V Then
            LineString = Main_Renamed.Bit12Label.Text & Delim & Main_Renamed.Bit12Name.Text & Delim & Main_Renamed.Bit12Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit11V Then
            LineString = Main_Renamed.Bit11Label.Text & Delim & Main_Renamed.Bit11Name.Text & Delim & Main_Renamed.Bit11Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit10V Then
            LineString = Main_Renamed.Bit10Label.Text & Delim & Main_Renamed.Bit10Name.Text & Delim & Main_Renamed.Bit10Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit9V Then
            LineString = Main_Renamed.Bit9Label.Text & Delim & Main_Renamed.Bit9Name.Text & Delim & Main_Renamed.Bit9Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit8V Then
            LineString = Main_Renamed.Bit8Label.Text & Delim & Main_Renamed.Bit8Name.Text & Delim & Main_Renamed.Bit8Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit7V Then
            LineString = Main_Renamed.Bit7Label.Text & Delim & Main_Renamed.Bit7Name.Text & Delim & Main_Renamed.Bit7Text.Text & Delim
            PrintLine(1, LineString)
        End If

        '------------13-02-06 included bit 6-0
        If Main_Renamed.Bit6V Then
            LineString = Main_Renamed.Bit6Label.Text & Delim & Main_Renamed.Bit6Name.Text & Delim & Main_Renamed.Bit6Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit5V Then
            LineString = Main_Renamed.Bit5Label.Text & Delim & Main_Renamed.Bit5Name.Text & Delim & Main_Renamed.Bit5Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit4V Then
            LineString = Main_Renamed.Bit4Label.Text & Delim & Main_Renamed.Bit4Name.Text & Delim & Main_Renamed.Bit4Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit3V Then
            LineString = Main_Renamed.Bit3Label.Text & Delim & Main_Renamed.Bit3Name.Text & Delim & Main_Renamed.Bit3Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit2V Then
            LineString = Main_Renamed.Bit2Label.Text & Delim & Main_Renamed.Bit2Name.Text & Delim & Main_Renamed.Bit2Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit1V Then
            LineString = Main_Renamed.Bit1Label.Text & Delim & Main_Renamed.Bit1Name.Text & Delim & Main_Renamed.Bit1Text.Text & Delim
            PrintLine(1, LineString)
        End If
        If Main_Renamed.Bit0V Then
            LineString = Main_Renamed.Bit0Label.Text & Delim & Main_Renamed.Bit0Name.Text & Delim & Main_Renamed.Bit0Text.Text & Delim
            PrintLine(1, LineString)
        End If
        '--------------------------13-02-06

        PrintLine(1, "")
        ' This first header row holds units. It puts "Codes" over the eleven raw columns, then an
        ' empty spacer column, then "PPM" over the three scaled columns, lining up with the names
        ' in the next row.
        LineString = "Codes" & Delim & "Codes" & Delim & "Codes" & Delim & "Codes" & Delim & "Codes" & Delim & "Codes" & Delim & _
            "Codes" & Delim & "Codes" & Delim & "Codes" & Delim & "Codes" & Delim & _
            "Codes" & Delim & "" & Delim & "PPM" & Delim & "PPM" & Delim & "PPM" & Delim
        PrintLine(1, LineString) 'line 1 line 2 in results

        ' The doubled delimiter after ENOB[P2P] creates the same empty spacer column as in the row
        ' above.
        LineString = "Channel" & Delim & "Average" & Delim & "RMS Noise" & Delim & "P2P Noise" & Delim & "Min Code" & _
            Delim & "Max Code" & Delim & "Bits/Chan" & Delim & "Vref[V]" & Delim & "Range" & Delim & "ENOB[RMS]" & Delim & "ENOB[P2P]" & Delim & Delim & "Average" & Delim & "RMS Noise" & Delim & "P2P Noise"
        PrintLine(1, LineString)  'line 3 in results

        'print each channels data
        For I = 0 To (NumDataSets - 1)
            ' One row is written per data set, from index 0 to NumDataSets - 1. With NumDataSets
            ' of 0 the loop body never runs and only the headers appear. Numbers become text
            ' through & using the current culture's formatting.
            LineString = ""
            LineString = LineString & ddcData(I).Name & Delim
            LineString = LineString & ddcData(I).Yavg & Delim
            LineString = LineString & ddcData(I).Yrms & Delim
            LineString = LineString & ddcData(I).Yp2p & Delim
            LineString = LineString & ddcData(I).Ymin & Delim
            LineString = LineString & ddcData(I).Ymax & Delim
            LineString = LineString & ddcData(I).Ybits & Delim
            LineString = LineString & ddcData(I).Yvref & Delim
            LineString = LineString & ddcData(I).Yrange & Delim
            LineString = LineString & ddcData(I).Yenobrms & Delim
            ' The extra delimiter after the ENOB[P2P] value fills the spacer column, so the PPM
            ' values fall under the PPM headers.
            LineString = LineString & ddcData(I).Yenobp2p & Delim & Delim
            ' The average is offset by 4096, divided by 2^20 - 4097 = 1044479, and scaled to parts
            ' per million. For example, a Yavg of 4096 gives 0, and a Yavg of 526335.5 (4096 +
            ' 522239.5) gives 500000.
            LineString = LineString & ((ddcData(I).Yavg - 4096) / (2 ^ 20 - 4097)) * 1000000 & Delim
            ' RMS and peak-to-peak noise use the same divisor but no offset. For example, a Yrms
            ' of 10.44479 gives 10.
            LineString = LineString & (ddcData(I).Yrms / (2 ^ 20 - 4097)) * 1000000 & Delim
            LineString = LineString & (ddcData(I).Yp2p / (2 ^ 20 - 4097)) * 1000000 & Delim
            PrintLine(1, LineString) 'print ddc data - line 4 and up
        Next
        PrintLine(1, "")
        PrintLine(1, "")

        ' Closing file number 1 flushes the output and frees the number for other file routines.
        FileClose(1)
        ' This status is set even when the handler reported errors for single lines earlier,
        ' because the handler resumes rather than aborting.
        Main_Renamed.MainStatusBar.Items(0).Text = "Data Saved."
        Exit Function

' This block is reached only by a raised error. The code above leaves through Exit Function, so a
' normal run never falls into it.
DataSaveErr:
        Dim errmsg As String
        errmsg = GetErrMsgTxt(Err.Number)

        Main_Renamed.MainStatusBar.Items(0).Text = "Error Saving Data"
        MsgBox(errmsg)
        ' Resume Next continues at the statement after the one that failed. A failure inside the
        ' loop therefore carries on with the next part of that same row.
        Resume Next
    End Function


#End Region


End Module
