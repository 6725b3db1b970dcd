''' <summary>
''' Sweeps a skew setting over a range, taking a fast capture at each step and writing each
''' channel's average and RMS noise to two CSV files. StartSweep_Click drives the main form by
''' setting its shared NSkewText box and calling its skew and capture handlers in order.
''' StopSweep_Click only clears its own Enabled flag, which the sweep loop polls after DoEvents to
''' stop early. ZeroCrossButton_Click copies the current skew reading into the zero-cross box.
''' </summary>
Public Class CLKCONVSkewForm

    ''' <summary>
    ''' Clearing this flag ends a running sweep at its next step, because the loop checks
    ''' StopSweep.Enabled after DoEvents.
    ''' </summary>
    Private Sub StopSweep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopSweep.Click
        StopSweep.Enabled = False
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub StartSweep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartSweep.Click

        On Error GoTo ErrHandler

        Dim I As Integer
        Dim N As Integer
        Dim J As Integer
        Dim K As Integer
        Dim Msg As String
        Dim StartSkew As Integer
        Dim StepSize As Integer
        Dim EndSkew As Integer
        Dim InputName As String
        Dim RMSName As String

        StartSweep.Enabled = False
        StopSweep.Enabled = True
        System.Windows.Forms.Application.DoEvents()

        'Set up the progress bar
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 100
        'Get a file to save the data DDC264
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.Title = "Save File As"
        SaveFileDialog1.DefaultExt = "csv"
        SaveFileDialog1.InitialDirectory = "C"
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then GoTo Done
        InputName = SaveFileDialog1.FileName
        ' The last four characters of the chosen name are replaced, so "run.csv" becomes
        ' "run_noise.csv".
        RMSName = Microsoft.VisualBasic.Left(SaveFileDialog1.FileName, Len(SaveFileDialog1.FileName) - 4) & "_noise.csv"

        ' Output mode truncates both files and writes a first header line, and every later write
        ' appends.
        FileOpen(1, InputName, OpenMode.Output)
        PrintLine(1, "Skew,Channel,")
        FileClose(1)
        FileOpen(1, RMSName, OpenMode.Output)
        PrintLine(1, "Skew,Channel,")
        FileClose(1)


        Dim Skew() As Double
        Dim iSkew() As Integer
        Dim StartnS As Double
        Dim EndnS As Double
        Dim Step1nS As Double
        Dim NumSteps As Integer
        Dim PosDir As Boolean
        Dim ZeroCross As Double

        StartSkew = CInt(Val(StartBox.Text))
        StepSize = CInt(Val(StepBox.Text))
        EndSkew = CInt(Val(EndBox.Text))

        StartnS = (Val(StartnSBox.Text))
        ZeroCross = (Val(ZeroCrossBox.Text))
        EndnS = (Val(EndnSBox.Text))

        ' A zero step would divide by zero when the point count is computed.
        If StepSize = 0 Then
            GoTo Done
        End If

        ' The step's sign must point from start toward end, or the sweep exits without measuring.
        If StartSkew >= EndSkew And StepSize >= 0 Then
            GoTo Done
        ElseIf StartSkew <= EndSkew And StepSize <= 0 Then
            GoTo Done
        End If

        ' Counts the points including both ends, so start -10, end 10 and step 5 give 20/5+1 = 5.
        ' CInt rounds a ratio that is not whole, and fewer than three points are rejected.
        NumSteps = CInt((EndSkew - StartSkew) / StepSize) + 1
        If NumSteps <= 2 Then
            GoTo Done
        End If

        ReDim iSkew(NumSteps)
        ReDim Skew(NumSteps)

        iSkew(0) = StartSkew
        iSkew(NumSteps - 1) = EndSkew

        Skew(0) = StartnS
        Skew(NumSteps - 1) = EndnS

        ' Nanosecond values are spread evenly between the two entered ends and do not depend on
        ' the integer step. For example, 0 to 2 nS over 5 points gives 0.5 nS per step.
        Step1nS = (EndnS - StartnS) / (NumSteps - 1)

        K = 0
        For I = 1 To NumSteps - 2
            iSkew(I) = iSkew(I - 1) + StepSize
            Skew(I) = Skew(I - 1) + Step1nS
        Next I

        ProgressBar1.Maximum = NumSteps

        ' Skew is reset, then moved to the start value with one N-step click. The absolute value
        ' goes in NSkewText, and the sign chooses down or up.
        Call Main_Renamed.ResetSkew_Click(sender, e)

        If StartSkew < 0 Then
            Main_Renamed.NSkewText.Text = Format(System.Math.Abs(StartSkew), "0")
            Main_Renamed.SkewDownN_Click(sender, e)
        Else
            Main_Renamed.NSkewText.Text = Format(System.Math.Abs(StartSkew), "0")
            Main_Renamed.SkewUpN_Click(sender, e)
        End If

        ' NSkewText is then left at the step size, so each later SkewUpN or SkewDownN call moves
        ' one step, and PosDir keeps the direction.
        If StepSize < 0 Then
            Main_Renamed.NSkewText.Text = Format(System.Math.Abs(StepSize), "0")
            PosDir = False
        Else
            Main_Renamed.NSkewText.Text = Format(System.Math.Abs(StepSize), "0")
            PosDir = True
        End If

        ' This capture fills ddcData before the loop, so the header row can list the channel
        ' names.
        Call Main_Renamed.FastData_Click(sender, e)

        FileOpen(1, InputName, OpenMode.Append)
        Msg = "Skew (Num),Skew (nS),Channels...,"
        PrintLine(1, Msg)
        Msg = ",,"
        For J = 0 To DataManagement.NumDataSets - 1
            Msg = Msg & DataManagement.ddcData(J).Name & ","
        Next J
        PrintLine(1, Msg)
        FileClose(1)

        FileOpen(1, RMSName, OpenMode.Append)
        Msg = "Skew (Num),Skew (nS),Channels...,"
        PrintLine(1, Msg)
        Msg = ",,"
        For J = 0 To DataManagement.NumDataSets - 1
            Msg = Msg & DataManagement.ddcData(J).Name & ","
        Next J
        PrintLine(1, Msg)
        FileClose(1)


        ' Each pass checks the stop flag and captures. It then appends the reported skew, the nS
        ' value and each channel's Yavg to the data file and Yrms to the noise file, and finally
        ' steps the skew.
        For N = 0 To NumSteps - 1
            If N < ProgressBar1.Maximum Then
                ProgressBar1.Value = N
            End If
            System.Windows.Forms.Application.DoEvents()
            If StopSweep.Enabled = False Then
                GoTo Done
            End If

            Call Main_Renamed.FastData_Click(sender, e)

            FileOpen(1, InputName, OpenMode.Append)
            Msg = Main_Renamed.CurrentSkewText.Text & ","
            Msg = Msg & CStr(Skew(N)) & ","
            For J = 0 To DataManagement.NumDataSets - 1
                Msg = Msg & CStr(DataManagement.ddcData(J).Yavg) & ","
            Next J
            PrintLine(1, Msg)
            FileClose(1)
            FileOpen(1, RMSName, OpenMode.Append)
            Msg = Main_Renamed.CurrentSkewText.Text & ","
            Msg = Msg & CStr(Skew(N)) & ","
            For J = 0 To DataManagement.NumDataSets - 1
                Msg = Msg & CStr(DataManagement.ddcData(J).Yrms) & ","
            Next J
            PrintLine(1, Msg)
            FileClose(1)

            If PosDir = True Then
                Call Main_Renamed.SkewUpN_Click(sender, e)
            Else
                Call Main_Renamed.SkewDownN_Click(sender, e)
            End If

        Next N

        ProgressBar1.Value = ProgressBar1.Maximum
Done:

        StartSweep.Enabled = True
        StopSweep.Enabled = False

        Exit Sub

' Runtime errors land here, where file 1 is closed and both buttons are restored before the
' message is shown.
ErrHandler:
        'The file could not be opened
        FileClose(1)
        StartSweep.Enabled = True
        StopSweep.Enabled = False
        Msg = GetErrMsgTxt(Err.Number)
        Main_Renamed.MainStatusBar.Items(1).Text = "Error Saving Data"
        MsgBox(Msg)

    End Sub

    Private Sub ZeroCrossButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZeroCrossButton.Click
        ZeroCrossBox.Text = Main_Renamed.CurrentSkewText.Text
    End Sub
End Class
