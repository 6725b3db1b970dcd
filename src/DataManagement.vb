Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Partial Module DataManagement
	
    ' Public Declarations Here
	
    Public ddcData(2049) As DataSet ' data array to hold datasets
	
	Public TakingData As Boolean ' True if taking data.  
	
	''' <summary>
	''' Only slots 0 to NumDataSets-1 of ddcData are current. Higher slots may still hold data from
	''' an earlier load.
	''' </summary>
	Public NumDataSets As Double ' total number of data sets in the data array
	
	Public TempDataSet As DataSet ' temp data set holder - used for sorting
	
	Public GraphMinY, GraphMaxY As Double ' Minimum and maximum Y values for graph (auto-scaling)
	
	Public GraphMinX, GraphMaxX As Double ' Minimum and maximum X values for graph (auto-scaling)
	
	Public CapBoardAVGArr(7) As Double ' arrays to hold AVG/rms and P2P values of up to 7 cap boards
	Public CapBoardRMSArr(7) As Double
	Public CapBoardP2PArr(7) As Double
	Public CapBoardMAXArr(7) As Double
	Public CapBoardMINArr(7) As Double
	
	Public ddcNoise As AvgNoiseSet ' holder for single noise data set
	Public ddcNoiseCat As AvgNoiseSet ' holder for noise as function of category (like Input cap value)
	
	Public MainSS01Row As Long ' Spread Sheet Row counter (For capcomp tests)
	
	
	
	''' <summary>
	''' Exchanges two slots of ddcData by copying each listed field through TempDataSet. A field not
	''' listed here is not swapped. Each array gets upper bound Items, and only the first Items
	''' entries are copied. I1 = I2 is allowed: the slot is cleared while copying onto itself, but
	''' TempDataSet restores it. This always returns NOERROR.
	''' </summary>
	Function SwapDataSets(ByRef I1 As Short, ByRef I2 As Short) As Integer
        ' This function swaps the orger of two data sets
        ' inputs:  I1 - an interger
        '         I2 - a second interger
        ' outputs:  swaps datasets between those locations in the DataSet array.

        SwapDataSets = FunctionReturnStatus.NOERROR

        Dim TempIntL As Integer

        TempDataSet.Xaddr = Nothing
        ReDim TempDataSet.Xaddr(ddcData(I1).Items)
        TempDataSet.Xdat = Nothing
        ReDim TempDataSet.Xdat(ddcData(I1).Items)
        TempDataSet.Ydat = Nothing
        ReDim TempDataSet.Ydat(ddcData(I1).Items)

        For TempIntL = 0 To ddcData(I1).Items - 1
            TempDataSet.Xaddr(TempIntL) = ddcData(I1).Xaddr(TempIntL)
            TempDataSet.Xdat(TempIntL) = ddcData(I1).Xdat(TempIntL)
            TempDataSet.Ydat(TempIntL) = ddcData(I1).Ydat(TempIntL)
        Next TempIntL

        TempDataSet.Name = ddcData(I1).Name
        TempDataSet.Items = ddcData(I1).Items
        TempDataSet.Xmin = ddcData(I1).Xmin
        TempDataSet.Xmax = ddcData(I1).Xmax
        TempDataSet.Ymin = ddcData(I1).Ymin
        TempDataSet.Ymax = ddcData(I1).Ymax
        TempDataSet.Yavg = ddcData(I1).Yavg
        TempDataSet.Yrms = ddcData(I1).Yrms
        TempDataSet.Yp2p = ddcData(I1).Yp2p
        TempDataSet.Yenobrms = ddcData(I1).Yenobrms
        TempDataSet.Yenobp2p = ddcData(I1).Yenobp2p
        TempDataSet.Yvref = ddcData(I1).Yvref
        TempDataSet.Yrange = ddcData(I1).Yrange
        TempDataSet.Ybits = ddcData(I1).Ybits

        ddcData(I1).Xaddr = Nothing
        ReDim ddcData(I1).Xaddr(ddcData(I2).Items)
        ddcData(I1).Xdat = Nothing
        ReDim ddcData(I1).Xdat(ddcData(I2).Items)
        ddcData(I1).Ydat = Nothing
        ReDim ddcData(I1).Ydat(ddcData(I2).Items)

        For TempIntL = 0 To ddcData(I2).Items - 1
            ddcData(I1).Xaddr(TempIntL) = ddcData(I2).Xaddr(TempIntL)
            ddcData(I1).Xdat(TempIntL) = ddcData(I2).Xdat(TempIntL)
            ddcData(I1).Ydat(TempIntL) = ddcData(I2).Ydat(TempIntL)
        Next TempIntL

        ddcData(I1).Name = ddcData(I2).Name
        ddcData(I1).Items = ddcData(I2).Items
        ddcData(I1).Xmin = ddcData(I2).Xmin
        ddcData(I1).Xmax = ddcData(I2).Xmax
        ddcData(I1).Ymin = ddcData(I2).Ymin
        ddcData(I1).Ymax = ddcData(I2).Ymax
        ddcData(I1).Yavg = ddcData(I2).Yavg
        ddcData(I1).Yrms = ddcData(I2).Yrms
        ddcData(I1).Yp2p = ddcData(I2).Yp2p
        ddcData(I1).Yenobrms = ddcData(I2).Yenobrms
        ddcData(I1).Yenobp2p = ddcData(I2).Yenobp2p
        ddcData(I1).Yvref = ddcData(I2).Yvref
        ddcData(I1).Yrange = ddcData(I2).Yrange
        ddcData(I1).Ybits = ddcData(I2).Ybits

        ddcData(I2).Xaddr = Nothing
        ReDim ddcData(I2).Xaddr(TempDataSet.Items)
        ddcData(I2).Xdat = Nothing
        ReDim ddcData(I2).Xdat(TempDataSet.Items)
        ddcData(I2).Ydat = Nothing
        ReDim ddcData(I2).Ydat(TempDataSet.Items)

        For TempIntL = 0 To TempDataSet.Items - 1
            ddcData(I2).Xaddr(TempIntL) = TempDataSet.Xaddr(TempIntL)
            ddcData(I2).Xdat(TempIntL) = TempDataSet.Xdat(TempIntL)
            ddcData(I2).Ydat(TempIntL) = TempDataSet.Ydat(TempIntL)
        Next TempIntL

        ddcData(I2).Name = TempDataSet.Name
        ddcData(I2).Items = TempDataSet.Items
        ddcData(I2).Xmin = TempDataSet.Xmin
        ddcData(I2).Xmax = TempDataSet.Xmax
        ddcData(I2).Ymin = TempDataSet.Ymin
        ddcData(I2).Ymax = TempDataSet.Ymax
        ddcData(I2).Yavg = TempDataSet.Yavg
        ddcData(I2).Yrms = TempDataSet.Yrms
        ddcData(I2).Yp2p = TempDataSet.Yp2p
        ddcData(I2).Yenobrms = TempDataSet.Yenobrms
        ddcData(I2).Yenobp2p = TempDataSet.Yenobp2p
        ddcData(I2).Yvref = TempDataSet.Yvref
        ddcData(I2).Yrange = TempDataSet.Yrange
        ddcData(I2).Ybits = TempDataSet.Ybits

        ' TempDataSet is shared at module level. Releasing its arrays here means no copy is kept
        ' between calls.
        TempDataSet.Xaddr = Nothing
        TempDataSet.Xdat = Nothing
        TempDataSet.Ydat = Nothing

    End Function



    Function SortDataSet() As Integer
        ' This function sorts the data set array in alphabeti order.
        ' inputs:  none
        ' outputs:  a sorted data array.
        '  returns error flag.

        SortDataSet = FunctionReturnStatus.NOERROR
        Dim NStr As String
        Dim I, J As Short

        For I = 0 To (NumDataSets - 2) Step 2
            NStr = VB6.Format((Int(I / 2) + 1), "00") & "A"
            ' The scan continues after a swap. If a name occurs twice, the later match ends up in
            ' slot I.
            For J = I To NumDataSets - 1
                If ddcData(J).Name = NStr Then
                    SwapDataSets(I, J)
                End If
            Next J

            NStr = VB6.Format((Int(I / 2) + 1), "00") & "B"

            For J = I + 1 To NumDataSets - 1
                If ddcData(J).Name = NStr Then
                    SwapDataSets(I + 1, J)
                End If
            Next J
        Next I
    End Function


    Function LoadDataFromFile() As GlobalVars.FunctionReturn
        ' here we do not pass any variables, and we return a standard 
        '  function return structure.
        ' Don't neet to input anything as all the data needed here can
        ' be selected or returned by the load process.  Thus we do not have
        '  variables to pass in.
        Dim FileIP As String
        Dim CharIP As String

        LoadDataFromFile.ErrCode = -1
        LoadDataFromFile.ErrMessage = "Error starting function"
        LoadDataFromFile.FunctionName = "DataManagement.LoadDataFromFile()"

        ' Why are we passing back to the MAIN form here?if the LoadData was 
        ' attached to the main form, then you wouldn't need MAIN.
        Main_Renamed.MainStatusBar.Items.Item(1).Text = "Loading Data from a file" ' Status Bar Output

        Dim DS_Name As String
        Dim DS_Xdat As Double
        Dim DS_Ydat As Double
        Dim DS_Rng As Short
        Dim DS_Vref As Double
        Dim DS_Bits As Integer
        Dim DS_Index As Short

        DS_Name = ""

        ' Each ErrMessage set before a step names that step if a run-time error then sends control
        ' to LfileErr.
        LoadDataFromFile.ErrMessage = "Error using common dialog control to open file"
        
        ' this is probably done via an Open File Dialog class.
        On Error GoTo LfileErr

        ' Cancel raises 32755, the user-cancel error that LfileErr handles.
        If Main_Renamed.OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Err.Raise(32755)
        FileIP = Main_Renamed.OpenFileDialog1.FileName
        CharIP = Dir(FileIP) ' I have this to avoid FileNotFound ERror 

        Dim ForDialogFile As String
        ' Only a file name ending in "tab" is read as tab-delimited. Every other file is read with
        ' commas.
        If VB.Right(FileIP, 3) = "tab" Then
            ForDialogFile = vbTab
        Else
            ForDialogFile = ","
        End If

        GraphableData = False ' set to false until data is actually ready to be plotted... 
        LoadDataFromFile.ErrMessage = "Error opening file"

        ' If the load aborts after this, NumDataSets keeps whatever count the first pass reached
        ' and GraphableData stays False.
        NumDataSets = 0

        FileOpen(1, FileIP, OpenMode.Input)

        ' first pass at loading the file, only get line counts 
        Main_Renamed.MainStatusBar.Items.Item(1).Text = "counting data for channel:" ' Status Bar Output

        Dim MaxRows As Double = 0
        Dim tempstr As String
        ' This sentinel is not expected to match any dataset name, so the first line always runs
        ' the search instead of using CurrIndex = -1.
        Dim CurrName As String = "kuy82nd89jq"
        Dim CurrIndex As Double = -1
        Dim ColCount As Double
        Dim IPLen As Short
        Dim CharCount As Double
        Dim Found As Boolean

        Dim i As Integer

        While Not EOF(1)
            CharIP = LineInput(1) ' input a single line
            MaxRows = MaxRows + 1
            ColCount = 1
            IPLen = Len(CharIP)

            If (IPLen >= 1) Then ' parse input
                CharCount = 0
                For i = 1 To IPLen
                    CharCount = CharCount + 1
                    ' A field is the text before a delimiter, or the rest of the line when the
                    ' line's last character is not a delimiter.
                    tempstr = VB.Right(VB.Left(CharIP, CharCount), 1)
                    If ((tempstr = ForDialogFile) Or (i = IPLen)) Then
                        tempstr = VB.Left(CharIP, IIf(tempstr = ForDialogFile, CharCount - 1, CharCount))
                        Select Case ColCount
                            Case 1
                                DS_Name = tempstr
                            Case 2
                                DS_Xdat = Val(tempstr)
                            Case 3
                                DS_Ydat = Val(tempstr)
                            Case 4
                                DS_Rng = Val(tempstr)
                            Case 5
                                DS_Vref = Val(tempstr)
                            Case 6
                                DS_Bits = Val(tempstr)
                            Case Else
                                LoadDataFromFile.ErrMessage = "Too many line items found"
                                FileClose(1)
                                GoTo quit
                        End Select
                        ColCount = ColCount + 1
                        CharIP = VB.Right(CharIP, Len(CharIP) - CharCount)
                        CharCount = 0
                        ' Pushing i past IPLen ends the loop after the first field. The counting
                        ' pass therefore reads only the name column.
                        i = IPLen + 1
                    End If
                Next i
            Else
                ' An empty line aborts the whole load, including a blank line at the end of the
                ' file.
                LoadDataFromFile.ErrMessage = "Undecodable String Found"
                FileClose(1)
                GoTo quit
            End If

            ' now we have a datum (ydat) Name and address... 
            '  check to see if this datum name has an assigned data set...
            Found = False
            ' Consecutive rows with the same name use the cached CurrIndex and skip the linear
            ' search over all sets.
            If Not DS_Name = CurrName Then
                For j As Integer = 0 To (NumDataSets - 1)
                    If DS_Name = ddcData(j).Name Then
                        ddcData(j).Items = ddcData(j).Items + 1 ' incriment the count for that data set
                        CurrIndex = j
                        CurrName = DS_Name
                        Found = True
                    End If
                Next j
            Else
                ddcData(CurrIndex).Items = ddcData(CurrIndex).Items + 1 ' incriment the count for that data set
                Found = True
            End If ' currname

            ' if folks have been found, then we drop down here... 
            '  if this is the first time this datum has been seen, then 
            '  do some housekeeping to add it into the data set
            If (Found = False) Then
                ' NumDataSets can reach 2048 here, so slot 2048 is the last one filled. The
                ' array's upper bound of 2049 covers it.
                If (NumDataSets <= 2048) Then
                    ddcData(NumDataSets).Name = DS_Name
                    ddcData(NumDataSets).Items = 1
                    CurrIndex = NumDataSets
                    CurrName = DS_Name
                    NumDataSets = NumDataSets + 1
                    ' The status bar shows the name of every 16th new set (the 16th, 32nd, and so
                    ' on).
                    If (Int(NumDataSets / 16) = (NumDataSets / 16)) Then
                        ' Status Bar Output
                        Main_Renamed.MainStatusBar.Items.Item(2).Text = DS_Name
                    End If
                Else
                    LoadDataFromFile.ErrMessage = "More than 2048 data sets detected; cannot read data.  Abandoning."
                    FileClose(1)
                    GoTo quit
                End If
                Found = True
            End If
        End While

        ' close file;
        FileClose(1)

        ' Each array gets upper bound Items+1. Items is reset to 0 so it can serve as the write
        ' cursor in pass two. Pass two relies on the file having the same rows per name as counted
        ' here.
        For DS_Index = 0 To (NumDataSets - 1)
            ddcData(DS_Index).Xaddr = Nothing
            ddcData(DS_Index).Xdat = Nothing
            ddcData(DS_Index).Ydat = Nothing
            ReDim ddcData(DS_Index).Xaddr(ddcData(DS_Index).Items + 1)
            ReDim ddcData(DS_Index).Xdat(ddcData(DS_Index).Items + 1)
            ReDim ddcData(DS_Index).Ydat(ddcData(DS_Index).Items + 1)
            ddcData(DS_Index).Items = 0
        Next DS_Index

        ' part two of the load process - load data in to memory.
        FileOpen(1, FileIP, OpenMode.Input)

        Main_Renamed.DoneOption1.Checked = False

        ' intitialize an update progress bar
        Dim TLine As Double
        TLine = 0
        Main_Renamed.ProgressBar1.Minimum = 0
        ' MaxRows counts every line read in pass one, so the bar ends full at the end of the load.
        Main_Renamed.ProgressBar1.Maximum = MaxRows
        Main_Renamed.ProgressBar1.Value = TLine

        '   initailize the varaiables for reading the file
        '       we really only HAVE to re-initialize 
        '           CurrName, CurrIndex
        ' in each loop

        CurrName = "ll1l1l10987213mn93a939jfafgESDFs3"
        ' Together with the new CurrName sentinel, this makes the first row run a search. The
        ' cached index from pass one is not reused because Items were reset.
        CurrIndex = -1

        While Not EOF(1)
            ' read the new data from the file
            CharIP = LineInput(1) ' input a single line

            ' update TLine and the progress bar.
            TLine = TLine + 1
            If ((Int(TLine / 128)) = (TLine / 128)) Then
                ' we know that the number of lines should
                ' be greater than or equal to 128, (or the value pre-scanned
                ' as count of TLine) thus it is only worth checking this event
                ' every 128 lines of data.

                If (Main_Renamed.ProgressBar1.Maximum >= TLine) Then
                    Main_Renamed.ProgressBar1.Value = TLine
                End If

                System.Windows.Forms.Application.DoEvents()
            End If


            ColCount = 1
            IPLen = Len(CharIP)

            If (IPLen >= 1) Then ' parse input
                CharCount = 0
                For i = 1 To IPLen
                    CharCount = CharCount + 1
                    tempstr = VB.Right(VB.Left(CharIP, CharCount), 1)
                    ' Same field rule as the counting pass, but here the loop runs on and reads
                    ' all six columns. A seventh column aborts the load.
                    If ((tempstr = ForDialogFile) Or (i = IPLen)) Then
                        tempstr = VB.Left(CharIP, IIf(tempstr = ForDialogFile, CharCount - 1, CharCount))
                        Select Case ColCount
                            Case 1
                                DS_Name = tempstr
                            Case 2
                                DS_Xdat = Val(tempstr)
                            Case 3
                                DS_Ydat = Val(tempstr)
                            Case 4
                                DS_Rng = Val(tempstr)
                            Case 5
                                DS_Vref = Val(tempstr)
                            Case 6
                                DS_Bits = Val(tempstr)
                            Case Else
                                LoadDataFromFile.ErrMessage = "Too many line items found"
                                FileClose(1)
                                GoTo quit
                        End Select
                        ColCount = ColCount + 1
                        CharIP = VB.Right(CharIP, Len(CharIP) - CharCount)
                        CharCount = 0
                    End If
                Next i
            Else
                LoadDataFromFile.ErrMessage = "Undecodable String Found"
                FileClose(1)
                GoTo quit
            End If

            ' now we have a datum (ydat) Name and address... 
            '  check to see if this datum name has an assigned data set...
            If Not (DS_Name = CurrName) Then
                For j As Integer = 0 To (NumDataSets - 1)
                    If (DS_Name = ddcData(j).Name) Then
                        ddcData(j).Xaddr(ddcData(j).Items) = 0
                        ddcData(j).Xdat(ddcData(j).Items) = DS_Xdat
                        ddcData(j).Ydat(ddcData(j).Items) = DS_Ydat
                        ddcData(j).Items = ddcData(j).Items + 1 ' incriment the count for that data set
                        ' Range, vref and bits are stored only when a row starts a new run of its
                        ' name. Later rows in the same run keep the values from the run's first
                        ' row.
                        ddcData(j).Yrange = DS_Rng
                        ddcData(j).Yvref = DS_Vref
                        ddcData(j).Ybits = DS_Bits
                        ddcData(j).Ycal = FormatYcal(DS_Bits)
                        CurrName = DS_Name
                        CurrIndex = j
                        ' Setting j to NumDataSets stops the search once the name is found. A row
                        ' whose name was not counted in pass one is dropped without error.
                        j = NumDataSets
                    End If
                Next j
            Else
                ddcData(CurrIndex).Xaddr(ddcData(CurrIndex).Items) = 0
                ddcData(CurrIndex).Xdat(ddcData(CurrIndex).Items) = DS_Xdat
                ddcData(CurrIndex).Ydat(ddcData(CurrIndex).Items) = DS_Ydat

                ddcData(CurrIndex).Items = ddcData(CurrIndex).Items + 1 ' incriment the count for that data set
            End If ' currname

            '   All datasets are created during the pre-scan, so no new ones are added here.

        End While
        Main_Renamed.DoneOption1.Checked = True
        Main_Renamed.ProgressBar1.Minimum = 0
        Main_Renamed.ProgressBar1.Maximum = MaxRows
        Main_Renamed.ProgressBar1.Value = MaxRows

        FileClose(1)

        LoadDataFromFile.ErrMessage = "Data Loaded."
        LoadDataFromFile.ErrCode = FunctionReturnStatus.NOERROR
        GraphableData = True
        Main_Renamed.MainStatusBar.Items.Item(1).Text = "Data Loaded." ' Status Bar Output
        Exit Function

' Every path that jumps here has already closed file 1.
quit:
        ' write error to screen
        LoadDataFromFile.ErrCode = FunctionReturnStatus.ErrFunctionHadUnexpectedError
        MsgBox(LoadDataFromFile.FunctionName & ":" & LoadDataFromFile.ErrMessage)
        Main_Renamed.MainStatusBar.Items.Item(1).Text = "Load Aborted / Error."
        Exit Function

LfileErr:
        Dim X As String
        ' The number is kept first: GetErrMsgTxt has its own handler, and calling it clears Err.
        Dim ErrNum As Integer = Err.Number
        X = GetErrMsgTxt(ErrNum)
        ' 32755 is treated as a user cancel and gets no message box. Any other run-time error
        ' shows the current ErrMessage, which names the step that failed.
        If (ErrNum = 32755) Then
            LoadDataFromFile.ErrCode = FunctionReturnStatus.ErrUserCancel
            LoadDataFromFile.ErrMessage = "Load Data Cancelled."
            Main_Renamed.MainStatusBar.Items.Item(1).Text = "Load Data Cancelled."
        Else
            MsgBox(LoadDataFromFile.ErrMessage & ": " & X)
        End If
        FileClose(1)
        Exit Function

    End Function

    ''' <summary>
    ''' Fills 128 sets of 128 samples each from USB_Arr_Data. X is the sample number 1 to 128, and
    ''' Xaddr is always 0.
    ''' </summary>
    Function LoadDataFromUSB() As GlobalVars.FunctionReturn
        ' here we do not pass any variables, and we return a standard 
        '  function return structure.
        ' Don't neet to input anything as all the data needed here can
        ' be selected or returned by the load process.  Thus we do not have
        '  variables to pass in.

        LoadDataFromUSB.ErrCode = -1
        LoadDataFromUSB.ErrMessage = "Error starting function"
        LoadDataFromUSB.FunctionName = "DataManagement.LoadDataFromUSB()"

        ' Why are we passing back to the MAIN form here?if the LoadData was 
        ' attached to the main form, then you wouldn't need MAIN.
        Main_Renamed.MainStatusBar.Items.Item(1).Text = "Loading Data from a usb" ' Status Bar Output

        Dim DS_Name As String
        Dim DS_Item As Integer

        DS_Name = ""

        DS_Item = 128

        LoadDataFromUSB.ErrMessage = "Error using common dialog control to open file"

        GraphableData = False ' set to false until data is actually ready to be plotted... 
        LoadDataFromUSB.ErrMessage = "Error opening file"

        ' Sets above index 127 from an earlier file load keep their data but fall outside
        ' NumDataSets.
        NumDataSets = DS_Item

        Dim llcounter As Double

        Dim i_ As Double


        ddcData(0).Items = DS_Item

        For i_ = NumDataSets - 1 To 0 Step -1
            ' Str puts a leading space before positive numbers, so names run from " 1" to " 128".
            ' They match none of the names SortDataSet looks for.
            ddcData(i_).Name = Str(i_ + 1)
        Next i_

        For llcounter = 0 To NumDataSets - 1
            ' first set all of the storage around to NULL which is the easiest way to free the memory
            ddcData(llcounter).Xaddr = Nothing
            ddcData(llcounter).Xdat = Nothing
            ddcData(llcounter).Ydat = Nothing
            ' now set them to the ACTUAL memory allocated.
            ReDim ddcData(llcounter).Xaddr(DS_Item + 1)
            ReDim ddcData(llcounter).Xdat(DS_Item + 1)
            ReDim ddcData(llcounter).Ydat(DS_Item + 1)
        Next llcounter

        For i_ = 0 To NumDataSets - 1
            For llcounter = 0 To DS_Item - 1
                ddcData(i_).Xaddr(llcounter) = 0
                ddcData(i_).Xdat(llcounter) = llcounter + 1
                ' Sample k of set c comes from index c + 128*k; for example, set 3, sample 2 reads
                ' index 259. The highest index read is 127 + 127*128 = 16383, so the buffer must
                ' reach that index.
                ddcData(i_).Ydat(llcounter) = USB_Arr_Data(i_ + (llcounter * NumDataSets))
            Next llcounter

            ddcData(i_).Items = DS_Item

            ' now set some assumed data
            ddcData(i_).Yrange = 7
            ddcData(i_).Yvref = 4.096
            ddcData(i_).Ybits = 20
        Next i_


        LoadDataFromUSB.ErrMessage = "Data Loaded From USB."
        LoadDataFromUSB.ErrCode = FunctionReturnStatus.NOERROR
        GraphableData = True
        Main_Renamed.MainStatusBar.Items.Item(1).Text = "Data Loaded From USB." ' Status Bar Output

    End Function
End Module
