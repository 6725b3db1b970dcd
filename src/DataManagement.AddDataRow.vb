' Appends one delimited row of the current form settings and of each data set's average and RMS
' results to a text file, with an optional header row before it. When no path is given, the user
' picks one in the main form's save dialog. The chosen path goes back through the ByRef parameter,
' so later calls append to the same file. The header and the data row are built from the same
' visibility flags and data-set count, so their columns line up when both come from one call. Any
' run-time error jumps to a single handler, which reports it on the status bar and in a message
' box.
Partial Module DataManagement

    ''' <summary>
    ''' The result is always 0, whether the row was written, the dialog was cancelled or an error
    ''' was handled. Callers see the outcome through FilePath and WriteHeader instead, since both
    ''' are ByRef and are updated here.
    ''' </summary>
    Function AddDataRow(Optional ByRef FilePath As String = "", Optional ByRef WriteHeader As Boolean = False)

        Dim StrLn As String
        Dim Delim, FileExt, ErrMsg As String
        ' True only when the path came from the dialog in this call. The first write then creates
        ' or overwrites the file, and every later write appends.
        Dim NewFile As Boolean = False
        AddDataRow = 0


        On Error GoTo CatchError

        If FilePath = "" Then

            Main_Renamed.SaveFileDialog1.Filter = "(*.csv)|*.csv|(*.tab)|*.tab|(*.*)|*.*"
            Main_Renamed.SaveFileDialog1.Title = "Save Loop Data as..."
            Main_Renamed.SaveFileDialog1.DefaultExt = "csv"

            '================= Set initial directory path =================
            If FilePath <> "" Then
                Main_Renamed.SaveFileDialog1.InitialDirectory = FilePath
            Else
                Main_Renamed.SaveFileDialog1.InitialDirectory = InitialWorkingDir
            End If
            Main_Renamed.SaveFileDialog1.FileName = "LoopData"
            ' Cancelling leaves FilePath empty and returns 0 without touching any file.
            If Main_Renamed.SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Function
            FilePath = Main_Renamed.SaveFileDialog1.FileName
            '================= Retrieve and save current selected directory path as the initial directory path. =================
            InitialWorkingDir = CurDir()
            NewFile = True

        End If

        '================= Detect file extension and use appropriate delimiter
        FileExt = Right(FilePath, 3)
        ' Only the last three characters are checked, and only these three spellings match. So
        ' "Run1.tab" gets tabs, while "Run1.csv", "Run1.txt" or "Run1.tAb" get commas.
        If FileExt = "tab" Or FileExt = "TAB" Or FileExt = "Tab" Then
            Delim = vbTab
        Else
            Delim = ","
        End If

        '================= Write a header row if requested. =================
        If WriteHeader = True Then

            StrLn = ""
            '================= Global information =================
            StrLn = StrLn & "Unit #" & Delim
            StrLn = StrLn & "Date" & Delim
            StrLn = StrLn & "Time" & Delim
            StrLn = StrLn & "Master CLK MHz" & Delim

            '================= FPGA CONV configuration =================
            StrLn = StrLn & "CONV Low Int" & Delim
            StrLn = StrLn & "CONV Low Time" & Delim
            StrLn = StrLn & "CONV High Int" & Delim
            StrLn = StrLn & "CONV High Time" & Delim
            StrLn = StrLn & "CONV selection" & Delim
            StrLn = StrLn & "CONV Freq Avg" & Delim
            StrLn = StrLn & "CLK High" & Delim
            StrLn = StrLn & "CLK Low" & Delim
            StrLn = StrLn & "CLK Freq" & Delim
            StrLn = StrLn & "CLK Duty" & Delim
            StrLn = StrLn & "CLK Cfg" & Delim
            StrLn = StrLn & "Format (FPGA)" & Delim
            StrLn = StrLn & "Channel Count" & Delim
            StrLn = StrLn & "DCLK High" & Delim
            StrLn = StrLn & "DCLK Low" & Delim
            StrLn = StrLn & "DCLK Freq" & Delim
            StrLn = StrLn & "DCLK Duty" & Delim
            StrLn = StrLn & "DCLK Cfg" & Delim
            StrLn = StrLn & "/DVALID ignore" & Delim
            StrLn = StrLn & "/DVALID read" & Delim
            StrLn = StrLn & "DCLK Wait" & Delim

            '================= Visible bit labels =================
            If Main_Renamed.Bit15V = True Then StrLn = StrLn & Main_Renamed.Bit15Name.Text & Delim
            ' Names of visible bits go out from bit 15 down to bit 0. The data row below tests the
            ' same flags in the same order, so each value falls under its name.
            If Main_Renamed.Bit14V = True Then StrLn = StrLn & Main_Renamed.Bit14Name.Text & Delim
            If Main_Renamed.Bit13V = True Then StrLn = StrLn & Main_Renamed.Bit13Name.Text & Delim
            If Main_Renamed.Bit12V = True Then StrLn = StrLn & Main_Renamed.Bit12Name.Text & Delim
            If Main_Renamed.Bit11V = True Then StrLn = StrLn & Main_Renamed.Bit11Name.Text & Delim
            If Main_Renamed.Bit10V = True Then StrLn = StrLn & Main_Renamed.Bit10Name.Text & Delim
            If Main_Renamed.Bit9V = True Then StrLn = StrLn & Main_Renamed.Bit9Name.Text & Delim
            If Main_Renamed.Bit8V = True Then StrLn = StrLn & Main_Renamed.Bit8Name.Text & Delim
            If Main_Renamed.Bit7V = True Then StrLn = StrLn & Main_Renamed.Bit7Name.Text & Delim
            If Main_Renamed.Bit6V = True Then StrLn = StrLn & Main_Renamed.Bit6Name.Text & Delim
            If Main_Renamed.Bit5V = True Then StrLn = StrLn & Main_Renamed.Bit5Name.Text & Delim
            If Main_Renamed.Bit4V = True Then StrLn = StrLn & Main_Renamed.Bit4Name.Text & Delim
            If Main_Renamed.Bit3V = True Then StrLn = StrLn & Main_Renamed.Bit3Name.Text & Delim
            If Main_Renamed.Bit2V = True Then StrLn = StrLn & Main_Renamed.Bit2Name.Text & Delim
            If Main_Renamed.Bit1V = True Then StrLn = StrLn & Main_Renamed.Bit1Name.Text & Delim
            If Main_Renamed.Bit0V = True Then StrLn = StrLn & Main_Renamed.Bit0Name.Text & Delim

            ' Each data set gets its own column names only when NumDataSets equals twice the
            ' selected channel count. For example, channel count "4" with 8 data sets gives a
            ' blank column, 8 "_AVG" names, another blank column and 8 "_RMS" names. Otherwise a
            ' blank column and single "AVG" and "RMS" labels are written, while the data row still
            ' writes NumDataSets values in each block.
            If NumDataSets = 2 * Val(Main_Renamed.ChannelCount.SelectedItem.ToString) Then 'Default
                ' This empty column matches the extra delimiter that the data row places before
                ' its averages.
                StrLn = StrLn & Delim
                For i = 0 To NumDataSets - 1
                    StrLn = StrLn & ddcData(i).Name & "_AVG" & Delim
                Next i

                StrLn = StrLn & Delim
                For i = 0 To NumDataSets - 1
                    StrLn = StrLn & ddcData(i).Name & "_RMS" & Delim
                Next i
            Else
                StrLn = StrLn & Delim & "AVG" & Delim & "RMS" & Delim
            End If


            If NewFile = True Then
                ' Output mode creates or truncates the file. NewFile is cleared right away, so the
                ' data row below appends under the header instead of overwriting it.
                FileOpen(1, FilePath, OpenMode.Output)
                NewFile = False
            Else
                ' With a path passed in by the caller, the header is appended after any rows
                ' already in the file.
                FileOpen(1, FilePath, OpenMode.Append)
            End If
            ' PrintLine adds the line ending. Like every row written here, the header keeps a
            ' trailing delimiter after its last column.
            PrintLine(1, StrLn)
            FileClose(1)
            ' Cleared through ByRef, so a caller that keeps passing the same variable gets the
            ' header only once.
            WriteHeader = False
        End If


        '======================= file data =====================================
        StrLn = ""

        StrLn = StrLn & Main_Renamed.UnitNumberText.Text & Delim
        ' The system's current date and time at the moment of writing, not the time the data was
        ' measured.
        StrLn = StrLn & DateString & Delim
        StrLn = StrLn & TimeString & Delim
        StrLn = StrLn & Main_Renamed.MasterClkFreq.Text & Delim


        StrLn = StrLn & Main_Renamed.ConvLowInt.Text & Delim & Main_Renamed.ConvLowIntTime.Text & Delim
        StrLn = StrLn & Main_Renamed.ConvHighInt.Text & Delim & Main_Renamed.ConvHighIntTime.Text & Delim

        ' Combo settings are recorded as the text of the selected item.
        StrLn = StrLn & Main_Renamed.ConvConfigCombo.SelectedItem.ToString() & Delim
        StrLn = StrLn & Main_Renamed.ConvSampleFreq.Text & Delim

        StrLn = StrLn & Main_Renamed.ClkCountHigh.Text & Delim
        StrLn = StrLn & Main_Renamed.ClkCountLow.Text & Delim
        StrLn = StrLn & Main_Renamed.CLKfreq.Text & Delim
        StrLn = StrLn & Main_Renamed.CLKduty.Text & Delim

        StrLn = StrLn & Main_Renamed.DDCCLKConfigCombo.SelectedItem.ToString() & Delim
        StrLn = StrLn & Main_Renamed.FormatCombo.SelectedItem.ToString() & Delim
        StrLn = StrLn & Main_Renamed.ChannelCount.SelectedItem.ToString() & Delim

        StrLn = StrLn & Main_Renamed.DclkHigh.Text & Delim
        StrLn = StrLn & Main_Renamed.DclkLow.Text & Delim
        StrLn = StrLn & Main_Renamed.DCLKfreq.Text & Delim
        StrLn = StrLn & Main_Renamed.DCLKduty.Text & Delim

        StrLn = StrLn & Main_Renamed.DCLKConfigCombo.SelectedItem.ToString() & Delim

        StrLn = StrLn & Main_Renamed.nDvalidIgnore.Text & Delim
        StrLn = StrLn & Main_Renamed.nDvalidRead.Text & Delim
        StrLn = StrLn & Main_Renamed.DclkWait.Text & Delim

        '================= Visible bit labels =================
        If Main_Renamed.Bit15V = True Then StrLn = StrLn & Main_Renamed.Bit15Text.Text & Delim
        If Main_Renamed.Bit14V = True Then StrLn = StrLn & Main_Renamed.Bit14Text.Text & Delim
        If Main_Renamed.Bit13V = True Then StrLn = StrLn & Main_Renamed.Bit13Text.Text & Delim
        If Main_Renamed.Bit12V = True Then StrLn = StrLn & Main_Renamed.Bit12Text.Text & Delim
        If Main_Renamed.Bit11V = True Then StrLn = StrLn & Main_Renamed.Bit11Text.Text & Delim
        If Main_Renamed.Bit10V = True Then StrLn = StrLn & Main_Renamed.Bit10Text.Text & Delim
        If Main_Renamed.Bit9V = True Then StrLn = StrLn & Main_Renamed.Bit9Text.Text & Delim
        If Main_Renamed.Bit8V = True Then StrLn = StrLn & Main_Renamed.Bit8Text.Text & Delim
        If Main_Renamed.Bit7V = True Then StrLn = StrLn & Main_Renamed.Bit7Text.Text & Delim
        If Main_Renamed.Bit6V = True Then StrLn = StrLn & Main_Renamed.Bit6Text.Text & Delim
        If Main_Renamed.Bit5V = True Then StrLn = StrLn & Main_Renamed.Bit5Text.Text & Delim
        If Main_Renamed.Bit4V = True Then StrLn = StrLn & Main_Renamed.Bit4Text.Text & Delim
        If Main_Renamed.Bit3V = True Then StrLn = StrLn & Main_Renamed.Bit3Text.Text & Delim
        If Main_Renamed.Bit2V = True Then StrLn = StrLn & Main_Renamed.Bit2Text.Text & Delim
        If Main_Renamed.Bit1V = True Then StrLn = StrLn & Main_Renamed.Bit1Text.Text & Delim
        If Main_Renamed.Bit0V = True Then StrLn = StrLn & Main_Renamed.Bit0Text.Text & Delim


        StrLn = StrLn & Delim

        For i = 0 To NumDataSets - 1
            ' Str always uses a period as the decimal point, whatever the locale, and puts a
            ' leading space before non-negative values. For example, 1.5 becomes " 1.5".
            StrLn = StrLn & Str(ddcData(i).Yavg) & Delim
        Next i

        ' The second empty column separates the averages from the RMS block, matching the header
        ' layout.
        StrLn = StrLn & Delim

        For i = 0 To NumDataSets - 1
            StrLn = StrLn & Str(ddcData(i).Yrms) & Delim
        Next i


        ' NewFile is still True here only when the dialog chose the path and no header was written
        ' in this call, so that file is created by this write.
        If NewFile = True Then
            FileOpen(1, FilePath, OpenMode.Output)
            NewFile = False
        Else
            FileOpen(1, FilePath, OpenMode.Append)
        End If
        PrintLine(1, StrLn)
        ' File number 1 is closed after every write, so nothing stays open between calls.
        FileClose(1)

        '================= Error handling code. =================
        Exit Function
CatchError:
        ' The error number is turned into readable text for the message box, while the status bar
        ' shows a fixed message.
        ErrMsg = GetErrMsgTxt(Err.Number)
        Main_Renamed.MainStatusBar.Items(0).Text = "Error Saving Data"
        MsgBox(ErrMsg)
        ' Resume Next continues at the statement after the failing one, so the remaining steps
        ' still run. For example, a failed FileOpen is followed by PrintLine and FileClose on the
        ' same file number, and each of them can enter this handler again.
        Resume Next

    End Function

End Module
