Public Class FreqSweep

    ''' <summary>
    ''' Sweeps the generator from FreqStart towards FreqEnd. At each frequency it sets the generator
    ''' through Instruments.HP33120ASet_Click, writes the frequency into
    ''' Main_Renamed.UnitNumberText, waits 500 and takes a save.
    ''' </summary>
    Private Sub RunFreqSweepTest_Click(ByVal sender As Object, _
                         ByVal e As System.EventArgs) Handles RunFreqSweepTest.Click
        ' The text boxes convert implicitly to Double, so non-numeric text throws an
        ' InvalidCastException.
        Dim StartFreq As Double = FreqStart.Text
        Dim IncrFreq As Double = FreqStep.Text
        Dim EndFreq As Double = FreqEnd.Text
        j = StartFreq
        ' j already holds StartFreq when this check skips the sweep.
        If Not HP33120A01Obj.Initialized Then Exit Sub
        If LogTest.Checked = False Then
            ' Linear mode uses a strict less-than, so EndFreq itself is never set; a step of zero
            ' or less skips the loop entirely. For example, 1 to 4 in steps of 1 sets 1, 2 and 3.
            While (j < EndFreq AndAlso IncrFreq > 0)
                Instruments.FreqText.Text = j
                Instruments.HP33120ASet_Click(sender, e)
                Main_Renamed.UnitNumberText.Text = j
                Main_Renamed.Wait_Time(500)
                Main_Renamed.TakeSave_Click(sender, e)
                j = j + CDbl(IncrFreq)
            End While
        Else
            ' Log mode ignores the entered step and includes EndFreq.
            While (j <= EndFreq)
                Instruments.FreqText.Text = j
                Instruments.HP33120ASet_Click(sender, e)
                Main_Renamed.UnitNumberText.Text = j
                Main_Renamed.Wait_Time(500)
                Main_Renamed.TakeSave_Click(sender, e)
                ' The step is the decade of j: from 2 it adds 1 up to 10, then 10 per step, and
                ' FreqStep shows the step in use.
                If j < 0.001 Then
                    j = j + 0.0001
                    FreqStep.Text = "0.0001"
                ElseIf j < 0.01 Then
                    j = j + 0.001
                    FreqStep.Text = "0.001"
                ElseIf j < 0.1 Then
                    j = j + 0.01
                    FreqStep.Text = "0.01"
                ElseIf j < 1.0 Then
                    j = j + 0.1
                    FreqStep.Text = "0.1"
                ElseIf j < 10.0 Then
                    j = j + 1
                    FreqStep.Text = "1"
                ElseIf j < 100.0 Then
                    j = j + 10
                    FreqStep.Text = "10"
                ElseIf j < 1000.0 Then
                    j = j + 100
                    FreqStep.Text = "100"
                ElseIf j < 10000.0 Then
                    j = j + 1000
                    FreqStep.Text = "1000"
                ElseIf j < 100000.0 Then
                    j = j + 10000
                    FreqStep.Text = "10000"
                ElseIf j < 1000000.0 Then
                    j = j + 100000
                    FreqStep.Text = "100000"
                ElseIf j <= 1500000.0 Then
                    j = j + 1000000
                    FreqStep.Text = "1000000"
                Else : Exit While
                End If
                ' Rounding to the smallest step keeps sums such as 0.1 + ... + 0.1 on the decade.
                j = Math.Round(j, 4)
            End While
        End If

    End Sub

End Class
