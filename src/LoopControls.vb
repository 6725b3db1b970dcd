''' <summary>
''' Lets the user sweep hardware settings from a form: it previews how many steps a start/step/end
''' range covers, creates a delimited data file, and runs sweeps that write each setting to the main
''' form and trigger a capture. Every sweep step follows the same order: set text fields on
''' Main_Renamed, call its register-write handler, call TakeAndPlotDataButton_Click, then append a
''' row with AddDataRow to the file named in SaveFileText. SetupSaveFile_Click should run before a
''' sweep, because it truncates the chosen file and writes the header that later rows follow. The
''' range boxes for CONV and DCLKWait are each read by a matching Calculate method, whose result the
''' change handlers show.
''' </summary>
Public Class LoopControls

    ''' <summary>
    ''' Each input is read with Val and truncated with Int, so non-numeric text counts as 0 and
    ''' "2.7" counts as 2.
    ''' </summary>
    Public Function CalculateConvIterations() As Double
        CalculateConvIterations = 0

        ' The empty branches are the rejected cases: start or end below 1, a zero step, equal
        ' ends, or a step pointing away from the end; each leaves the result at 0.
        If Int(Val(StartCONVText.Text)) < 1 Then
        ElseIf Int(Val(StepCONVText.Text)) = 0 Then
        ElseIf Int(Val(EndCONVText.Text)) < 1 Then
        ElseIf Int(Val(EndCONVText.Text)) = Int(Val(StartCONVText.Text)) Then
        ElseIf Int(Val(EndCONVText.Text)) > Int(Val(StartCONVText.Text)) And Int(Val(StepCONVText.Text)) < 0 Then
        ElseIf Int(Val(EndCONVText.Text)) < Int(Val(StartCONVText.Text)) And Int(Val(StepCONVText.Text)) > 0 Then
        Else
            ' Start 10, end 100, step 20 gives Int(90 / 20) = 4; start 100, end 10, step -20 gives
            ' Int(-90 / -20) = 4 as well.
            Return Int((Int(Val(EndCONVText.Text)) - Int(Val(StartCONVText.Text))) / Int(Val(StepCONVText.Text)))
        End If
    End Function

    ''' <summary>
    ''' Applies the same rules and formula as CalculateConvIterations to the three DCLKWait boxes.
    ''' </summary>
    Public Function CalculateDCLKWaitIterations() As Double
        CalculateDCLKWaitIterations = 0

        If Int(Val(StartDCLKWaitText.Text)) < 1 Then
        ElseIf Int(Val(StepDCLKWaitText.Text)) = 0 Then
        ElseIf Int(Val(EndDCLKWaitText.Text)) < 1 Then
        ElseIf Int(Val(EndDCLKWaitText.Text)) = Int(Val(StartDCLKWaitText.Text)) Then
        ElseIf Int(Val(EndDCLKWaitText.Text)) > Int(Val(StartDCLKWaitText.Text)) And Int(Val(StepDCLKWaitText.Text)) < 0 Then
        ElseIf Int(Val(EndDCLKWaitText.Text)) < Int(Val(StartDCLKWaitText.Text)) And Int(Val(StepDCLKWaitText.Text)) > 0 Then
        Else
            Return Int((Int(Val(EndDCLKWaitText.Text)) - Int(Val(StartDCLKWaitText.Text))) / Int(Val(StepDCLKWaitText.Text)))
        End If
    End Function

    ''' <summary>
    ''' Overwrites the chosen file with a two-line header: the selected daughter card, then the
    ''' current date and time.
    ''' </summary>
    Private Sub SetupSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupSaveFile.Click

        SaveFileDialog1.InitialDirectory = InitialWorkingDir
        On Error GoTo ErrHandler
        SaveFileDialog1.Filter = "(*.csv)|*.csv|(*.tab)|*.tab|(*.*)|*.*"
        SaveFileDialog1.Title = "Save Loop Data File as..."
        SaveFileDialog1.DefaultExt = "csv"
        SaveFileDialog1.InitialDirectory = InitialWorkingDir
        SaveFileDialog1.FileName = "LoopData"
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        SaveFileText.Text = SaveFileDialog1.FileName
        InitialWorkingDir = CurDir()
        Dim RightFileExt As String
        ' Only the last three characters of the path are checked, and only "tab", "TAB" and "Tab"
        ' select a tab delimiter; every other name, including "x.tAb", falls back to commas.
        RightFileExt = Microsoft.VisualBasic.Right(SaveFileDialog1.FileName, 3)
        Dim Delim As String
        If RightFileExt = "tab" Or RightFileExt = "TAB" Or RightFileExt = "Tab" Then
            Delim = vbTab
        Else
            Delim = ","
        End If
        ' OpenMode.Output truncates an existing file, so picking a file that already holds data
        ' discards it.
        FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)
        PrintLine(1, "Board:" & Delim & Main_Renamed.DaughterCardCombo.SelectedItem.ToString & Delim)
        PrintLine(1, DateString & Delim & TimeString & Delim)
        FileClose(1)
        Exit Sub
' Resume Next continues with the statement after the one that failed, so the remaining header
' writes and FileClose are still attempted after the message is shown.
ErrHandler:
        Dim ErrMsg As String
        ErrMsg = GetErrMsgTxt(Err.Number)
        Main_Renamed.MainStatusBar.Items(0).Text = "Error Saving Data"
        MsgBox(ErrMsg)
        Resume Next

    End Sub

    ''' <summary>
    ''' Each text change recalculates and shows the projection; Str puts a leading space before
    ''' non-negative numbers.
    ''' </summary>
    Private Sub StartCONVText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartCONVText.TextChanged
        ProjectedCONVIterationsText.Text = Str(CalculateConvIterations)
    End Sub

    Private Sub StepCONVText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StepCONVText.TextChanged
        ProjectedCONVIterationsText.Text = Str(CalculateConvIterations)
    End Sub

    Private Sub EndCONVText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndCONVText.TextChanged
        ProjectedCONVIterationsText.Text = Str(CalculateConvIterations)
    End Sub

    ''' <summary>
    ''' The checkbox is not read by the calculation, so toggling it redraws the same count.
    ''' </summary>
    Private Sub LoopCONV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoopCONV.CheckedChanged
        ProjectedCONVIterationsText.Text = Str(CalculateConvIterations)
    End Sub

    Private Sub StartDCLKWaitText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartDCLKWaitText.TextChanged
        ProjectedDCLKWaitIterationsText.Text = Str(CalculateDCLKWaitIterations)
    End Sub

    Private Sub StepDCLKWaitText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StepDCLKWaitText.TextChanged
        ProjectedDCLKWaitIterationsText.Text = Str(CalculateDCLKWaitIterations)
    End Sub

    Private Sub EndDCLKWaitText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndDCLKWaitText.TextChanged
        ProjectedDCLKWaitIterationsText.Text = Str(CalculateDCLKWaitIterations)
    End Sub

    Private Sub LoopDCLKWait_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoopDCLKWait.CheckedChanged
        ProjectedDCLKWaitIterationsText.Text = Str(CalculateDCLKWaitIterations)
    End Sub

    ''' <summary>
    ''' Steps the CONV count from start to end, and for each value writes the registers, captures a
    ''' dataset and appends a row.
    ''' </summary>
    Private Sub StartLoopTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartLoopTest.Click

        Dim SaveDataRow As Boolean = True

        Dim ConvValue As Double
        Dim Cnt1, CntStep1, CntStop1 As Double

        Cnt1 = Int(Val(StartCONVText.Text))
        CntStep1 = Int(Val(StepCONVText.Text))
        CntStop1 = Int(Val(EndCONVText.Text))

        ' A zero step would keep a For loop on the same value indefinitely, so the sweep runs only
        ' when the box is checked and the step is non-zero.
        If LoopCONV.Checked And CntStep1 <> 0 Then
            For ConvValue = Cnt1 To CntStop1 Step CntStep1
                'Write Conv Count Registers
                Main_Renamed.ConvLowInt.Text = Str(ConvValue)
                ' Low and high fields get the same value, so each pass programs a single fixed
                ' count.
                Main_Renamed.ConvHighInt.Text = Str(ConvValue)

                Main_Renamed.WriteRegs_Click(sender, e)

                'Do Take and Plot
                Main_Renamed.TakeAndPlotDataButton_Click(sender, e)

                'Calculate the file name and increment it...
                AddDataRow(SaveFileText.Text, SaveDataRow)


                ' With start 10, end 100 and step 20, this leaves the loop after 90, since the
                ' next value 110 is past the end.
                If CntStep1 > 0 And ConvValue + CntStep1 > CntStop1 Then
                    Exit For
                End If
            Next ConvValue
        End If

    End Sub

    ''' <summary>
    ''' Each checked mode runs its own eight-step sweep, in the order TM0, TM1, TM6, so one click
    ''' can append up to 24 rows.
    ''' </summary>
    Private Sub DoRangeNoiseSweep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoRangeNoiseSweep.Click
        Dim SaveDataRow As Boolean = True
        Dim Index As Integer

        ' Bits 2..0 hold a fixed pattern per mode: 000 here, 001 for TM1 and 110 for TM6.
        If TM0Noise.Checked Then
            Main_Renamed.Bit2Text.Text = "0"
            Main_Renamed.Bit1Text.Text = "0"
            Main_Renamed.Bit0Text.Text = "0"

            ' Index is spread across bits 11..9 in binary; for Index 5, Floor(5/4) = 1, Floor(5/2)
            ' Mod 2 = 0 and 5 Mod 2 = 1, giving 101.
            For Index = 0 To 7
                Main_Renamed.Bit11Text.Text = Format(Math.Floor(Index / 4), "0")
                Main_Renamed.Bit10Text.Text = Format(Math.Floor(Index / 2) Mod 2, "0")
                Main_Renamed.Bit9Text.Text = Format(Index Mod 2, "0")

                ' The new bit fields are written before the capture, so each data row matches the
                ' setting just written.
                Main_Renamed.WriteVerfCFGFast_Click(sender, e)
                Main_Renamed.TakeAndPlotDataButton_Click(sender, e)

                'Save data to the file
                AddDataRow(SaveFileText.Text, SaveDataRow)

            Next
        End If

        If TM1Noise.Checked Then
            Main_Renamed.Bit2Text.Text = "0"
            Main_Renamed.Bit1Text.Text = "0"
            Main_Renamed.Bit0Text.Text = "1"

            For Index = 0 To 7
                Main_Renamed.Bit11Text.Text = Format(Math.Floor(Index / 4), "0")
                Main_Renamed.Bit10Text.Text = Format(Math.Floor(Index / 2) Mod 2, "0")
                Main_Renamed.Bit9Text.Text = Format(Index Mod 2, "0")

                Main_Renamed.WriteVerfCFGFast_Click(sender, e)
                Main_Renamed.TakeAndPlotDataButton_Click(sender, e)

                'Save data to the file
                AddDataRow(SaveFileText.Text, SaveDataRow)

            Next
        End If

        If TM6Noise.Checked Then
            Main_Renamed.Bit2Text.Text = "1"
            Main_Renamed.Bit1Text.Text = "1"
            Main_Renamed.Bit0Text.Text = "0"

            For Index = 0 To 7
                Main_Renamed.Bit11Text.Text = Format(Math.Floor(Index / 4), "0")
                Main_Renamed.Bit10Text.Text = Format(Math.Floor(Index / 2) Mod 2, "0")
                Main_Renamed.Bit9Text.Text = Format(Index Mod 2, "0")

                Main_Renamed.WriteVerfCFGFast_Click(sender, e)
                Main_Renamed.TakeAndPlotDataButton_Click(sender, e)

                'Save data to the file
                AddDataRow(SaveFileText.Text, SaveDataRow)

            Next
        End If

    End Sub
End Class
