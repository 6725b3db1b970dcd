' Event handlers for the main form, covering five areas. The scale radio buttons redraw whichever
' plot mode is selected, then recompute the noise figures and the summary list in the chosen
' scale. The browse button uses a save dialog to pick a working directory. The skew buttons send
' hex command strings over USB and keep a running skew count in CurrentSkewText. The bit text
' boxes flip between "0" and "1" on double-click. The scale handlers share NumDataSets and
' LastFunction, and they must run CalcNoise before FillSummaryList, stopping as soon as either
' returns a negative ErrCode.
Option Strict On
Option Explicit On

Imports System.Math
Imports ZedGraph
Imports System.Drawing.Color

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D

Imports System.IO
Imports System.IO.File
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Friend Class Main_Renamed
    Inherits System.Windows.Forms.Form

#Region " Digital Output Selection "

    ''' <summary>
    ''' CheckedChanged fires both when this button becomes checked and when it becomes unchecked, so
    ''' the plot refresh and recalculation below run on either change.
    ''' </summary>
    Private Sub _ScaleOption_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ScaleOption_2.CheckedChanged
        If zAllChannelsCandlestick.Checked Then
            AllChannelsCandlestickButton_Click(sender, e)
        ElseIf zSingleChannelLinePlot.Checked Then
            SingleChannelLinePlotButton_Click(sender, e)
        ElseIf zSingleChannelOutputCodeHistogram.Checked Then
            SingleChannelOutputCodeHistogramButton_Click(sender, e)
        Else ' First have to clear the data source and the data source combo
            ' When no plot mode is selected, the graph curves and the channel list are emptied so
            ' no plot stays on screen in the old scale.
            ZedGCtrl.ClearAllCurves(zg1)
            zChannelCombo.Items.Clear()
        End If

        ' With no data sets loaded there is nothing to recompute, so only the plot refresh above
        ' takes effect.
        If NumDataSets < 1 Then Exit Sub

        ' Options 0, 1 and 2 are tested in order, so the Else branch covers option 3 and any state
        ' where none of the first three is checked.
        If _ScaleOption_0.Checked Then
            LastFunction = CalcNoise(ScaleType.RawIntegerCodes)
        ElseIf _ScaleOption_1.Checked Then
            LastFunction = CalcNoise(ScaleType.PercentFullScale)
        ElseIf _ScaleOption_2.Checked Then
            LastFunction = CalcNoise(ScaleType.PPMofFullScale)
        Else
            LastFunction = CalcNoise(ScaleType.pC_ScaledToVref)
        End If
        ' A negative ErrCode stops here, so the summary list is never rebuilt from a failed noise
        ' calculation.
        If LastFunction.ErrCode < 0 Then Exit Sub
        ' DoEvents lets the form repaint and handle pending input between the two long steps.
        System.Windows.Forms.Application.DoEvents()

        ' The same scale test is repeated, so the summary list always uses the scale CalcNoise
        ' just used.
        If _ScaleOption_0.Checked Then
            LastFunction = FillSummaryList(ScaleType.RawIntegerCodes)
        ElseIf _ScaleOption_1.Checked Then
            LastFunction = FillSummaryList(ScaleType.PercentFullScale)
        ElseIf _ScaleOption_2.Checked Then
            LastFunction = FillSummaryList(ScaleType.PPMofFullScale)
        Else
            LastFunction = FillSummaryList(ScaleType.pC_ScaledToVref)
        End If
        If LastFunction.ErrCode < 0 Then Exit Sub
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Same body as the option 2 handler, so both buttons refresh the plot and recompute in the
    ''' scale that is checked when the event fires.
    ''' </summary>
    Private Sub _ScaleOption_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ScaleOption_3.CheckedChanged
        If zAllChannelsCandlestick.Checked Then
            AllChannelsCandlestickButton_Click(sender, e)
        ElseIf zSingleChannelLinePlot.Checked Then
            SingleChannelLinePlotButton_Click(sender, e)
        ElseIf zSingleChannelOutputCodeHistogram.Checked Then
            SingleChannelOutputCodeHistogramButton_Click(sender, e)
        Else ' First have to clear the data source and the data source combo
            ZedGCtrl.ClearAllCurves(zg1)
            zChannelCombo.Items.Clear()
        End If

        If NumDataSets < 1 Then Exit Sub

        If _ScaleOption_0.Checked Then
            LastFunction = CalcNoise(ScaleType.RawIntegerCodes)
        ElseIf _ScaleOption_1.Checked Then
            LastFunction = CalcNoise(ScaleType.PercentFullScale)
        ElseIf _ScaleOption_2.Checked Then
            LastFunction = CalcNoise(ScaleType.PPMofFullScale)
        Else
            LastFunction = CalcNoise(ScaleType.pC_ScaledToVref)
        End If
        If LastFunction.ErrCode < 0 Then Exit Sub
        System.Windows.Forms.Application.DoEvents()

        If _ScaleOption_0.Checked Then
            LastFunction = FillSummaryList(ScaleType.RawIntegerCodes)
        ElseIf _ScaleOption_1.Checked Then
            LastFunction = FillSummaryList(ScaleType.PercentFullScale)
        ElseIf _ScaleOption_2.Checked Then
            LastFunction = FillSummaryList(ScaleType.PPMofFullScale)
        Else
            LastFunction = FillSummaryList(ScaleType.pC_ScaledToVref)
        End If
        If LastFunction.ErrCode < 0 Then Exit Sub
        System.Windows.Forms.Application.DoEvents()

    End Sub

    Private Sub _ScaleOption_4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ScaleOption_4.CheckedChanged
        ' Checking option 2 raises its CheckedChanged whenever the value actually changes, which
        ' runs the full refresh in _ScaleOption_2_CheckedChanged.
        _ScaleOption_2.Checked = True
    End Sub

#End Region ' Digital Output Selection
#Region " Browse to working dir "

    ''' <summary>
    ''' A save dialog with a placeholder file name lets the user move to a folder and press OK; only
    ''' the directory part of the returned path is kept.
    ''' </summary>
    Public Sub BrowseToNewWorkingDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseToNewWorkingDir.Click
        SaveFileDialog1.DefaultExt = "*"
        SaveFileDialog1.InitialDirectory = InitialWorkingDir
        SaveFileDialog1.FileName = "SelectThis.Dir"
        SaveFileDialog1.Title = "Browse to new working directory..."
        Select Case SaveFileDialog1.ShowDialog()
        Case System.Windows.Forms.DialogResult.OK, System.Windows.Forms.DialogResult.Yes
            ' An empty file name leaves InitialWorkingDir and WorkingDirText unchanged.
            If Len(SaveFileDialog1.FileName) >= 1 Then
                Dim Ind As Integer
                ' Ind counts characters from the right until it reaches the last directory separator
                ' (a backslash on Windows).
                For Ind = 1 To Len(SaveFileDialog1.FileName)
                    If Strings.Left(Strings.Right(SaveFileDialog1.FileName, Ind), 1) = IO.Path.DirectorySeparatorChar Then Exit For
                Next Ind
                ' Keeps the path up to and including the last separator. For
                ' "C:\Data\SelectThis.Dir" (22 characters), Ind stops at 15 and 22-15+1 = 8 gives
                ' "C:\Data\". If no separator exists, the loop ends with Ind = Len+1 and the
                ' result is an empty string.
                InitialWorkingDir = Strings.Left(SaveFileDialog1.FileName, CInt(Len(SaveFileDialog1.FileName) - Ind + 1))
                WorkingDirText.Text = InitialWorkingDir
            End If
        End Select
    End Sub

#End Region ' Browse to working dir
#Region " Skew Buttons "

    Public Sub SkewDown1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkewDown1.Click
        Dim retVal As Integer
        Dim CommandString As String

        ' A fixed command string for one step down, sent in a single call.
        CommandString = "0000 0000 0000 0000 EE00 0000 0000 EE01 0000 0000 EE00"
        retVal = USBmod.SendCommandToUSB(CommandString)
        ' The displayed count changes whatever retVal holds. Val of non-numeric text is 0, so the
        ' display would then read -1; the "0" format shows a whole number.
        CurrentSkewText.Text = Format(Val(CurrentSkewText.Text) - 1, "0")
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Public Sub SkewUp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkewUp1.Click
        Dim retVal As Integer
        Dim CommandString As String

        ' Mirrors SkewDown1 with the up-step codes; the count rises by one.
        CommandString = "0000 0000 0000 0000 EE02 0000 0000 EE03 0000 0000 EE02"
        retVal = USBmod.SendCommandToUSB(CommandString)
        CurrentSkewText.Text = Format(Val(CurrentSkewText.Text) + 1, "0")
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Sends N down steps in batches of five through oldSendCommandToUSB, then any remainder in one
    ''' last string. For N = 12, two batches lower the count by 10 and a final string with two step
    ''' blocks lowers it by 2.
    ''' </summary>
    Public Sub SkewDownN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkewDownN.Click
        Dim Ind As Integer
        Dim retVal As Integer
        Dim CommandString As String
        Dim i As Integer

        ' Val turns non-numeric text into 0, and CInt rounds fractional input to a whole step
        ' count.
        i = CInt(Val(NSkewText.Text))
        While i >= 5
            ' Each batch starts with the same prefix as the single-step command, followed by five
            ' repeated step blocks.
            CommandString = "0000 0000 0000 0000 EE00"
            For Ind = 1 To 5
                CommandString = CommandString & " 0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 EE01 0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 EE00"
            Next Ind
            retVal = USBmod.oldSendCommandToUSB(CommandString)
            ' The display is updated after every batch, and DoEvents repaints it, so long runs
            ' show progress.
            CurrentSkewText.Text = Format(Val(CurrentSkewText.Text) - 5, "0")
            System.Windows.Forms.Application.DoEvents()
            i = i - 5
        End While
        ' Zero, negative or empty N, or an exact multiple of five, ends here without sending a
        ' remainder string.
        If i <= 0 Then Exit Sub
        CommandString = "0000 0000 0000 0000 EE00"
        For Ind = 1 To i
            CommandString = CommandString & "  0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 EE01 0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 EE00"
        Next Ind
        retVal = USBmod.oldSendCommandToUSB(CommandString)
        CurrentSkewText.Text = Format(Val(CurrentSkewText.Text) - i, "0")
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Mirrors SkewDownN with the up-step codes: batches of five, then a remainder, with the count
    ''' raised after each send.
    ''' </summary>
    Public Sub SkewUpN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkewUpN.Click
        Dim Ind As Integer
        Dim retVal As Integer
        Dim CommandString As String
        Dim i As Integer

        i = CInt(Val(NSkewText.Text))
        While i >= 5
            CommandString = "0000 0000 0000 0000 EE02"
            For Ind = 1 To 5
                CommandString = CommandString & " 0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 EE03 0000 0000 0000 0000 0000 0000 0000 0000 0000 0000 EE02"
            Next Ind
            retVal = USBmod.oldSendCommandToUSB(CommandString)
            CurrentSkewText.Text = Format(Val(CurrentSkewText.Text) + 5, "0")
            System.Windows.Forms.Application.DoEvents()
            i = i - 5
        End While
        If i <= 0 Then Exit Sub
        CommandString = "0000 0000 0000 0000 EE02"
        For Ind = 1 To i
            ' Each remaining step appends a short block that matches the tail of the SkewUp1
            ' command.
            CommandString = CommandString & " 0000 0000 EE03 0000 0000 EE02"
        Next Ind
        retVal = USBmod.oldSendCommandToUSB(CommandString)
        CurrentSkewText.Text = Format(Val(CurrentSkewText.Text) + i, "0")
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Sends one reset command and sets the displayed count to "0" without reading any value back
    ''' from the device.
    ''' </summary>
    Public Sub ResetSkew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetSkew.Click
        Dim retVal As Integer
        Dim CommandString As String

        CommandString = "0000 0000 0000 0000 EE04 0000 0000 0000 0000 EE00"
        retVal = USBmod.SendCommandToUSB(CommandString)
        CurrentSkewText.Text = "0"
    End Sub

#End Region ' Skew Buttons
#Region " Digital Pin Status "

    ''' <summary>
    ''' Double-clicking flips the box between "0" and "1". Any text other than "0", including an
    ''' empty box, becomes "0". The handlers for bits 14 down to 0 repeat this pattern, each on its
    ''' own box.
    ''' </summary>
    Private Sub Bit15Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit15Text.MouseDoubleClick
        If Bit15Text.Text = "0" Then : Bit15Text.Text = "1" : Else : Bit15Text.Text = "0"
        End If
    End Sub
    Private Sub Bit14Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit14Text.MouseDoubleClick
        If Bit14Text.Text = "0" Then : Bit14Text.Text = "1" : Else : Bit14Text.Text = "0"
        End If
    End Sub
    Private Sub Bit13Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit13Text.MouseDoubleClick
        If Bit13Text.Text = "0" Then : Bit13Text.Text = "1" : Else : Bit13Text.Text = "0"
        End If
    End Sub
    Private Sub Bit12Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit12Text.MouseDoubleClick
        If Bit12Text.Text = "0" Then : Bit12Text.Text = "1" : Else : Bit12Text.Text = "0"
        End If
    End Sub
    Private Sub Bit11Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit11Text.MouseDoubleClick
        If Bit11Text.Text = "0" Then : Bit11Text.Text = "1" : Else : Bit11Text.Text = "0"
        End If
    End Sub
    Private Sub Bit10Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit10Text.MouseDoubleClick
        If Bit10Text.Text = "0" Then : Bit10Text.Text = "1" : Else : Bit10Text.Text = "0"
        End If
    End Sub
    Private Sub Bit9Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit9Text.MouseDoubleClick
        If Bit9Text.Text = "0" Then : Bit9Text.Text = "1" : Else : Bit9Text.Text = "0"
        End If
    End Sub
    Private Sub Bit8Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit8Text.MouseDoubleClick
        If Bit8Text.Text = "0" Then : Bit8Text.Text = "1" : Else : Bit8Text.Text = "0"
        End If
    End Sub
    Private Sub Bit7Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit7Text.MouseDoubleClick
        If Bit7Text.Text = "0" Then : Bit7Text.Text = "1" : Else : Bit7Text.Text = "0"
        End If
    End Sub
    Private Sub Bit6Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit6Text.MouseDoubleClick
        If Bit6Text.Text = "0" Then : Bit6Text.Text = "1" : Else : Bit6Text.Text = "0"
        End If
    End Sub
    Private Sub Bit5Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit5Text.MouseDoubleClick
        If Bit5Text.Text = "0" Then : Bit5Text.Text = "1" : Else : Bit5Text.Text = "0"
        End If
    End Sub
    Private Sub Bit4Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit4Text.MouseDoubleClick
        If Bit4Text.Text = "0" Then : Bit4Text.Text = "1" : Else : Bit4Text.Text = "0"
        End If
    End Sub
    Private Sub Bit3Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit3Text.MouseDoubleClick
        If Bit3Text.Text = "0" Then : Bit3Text.Text = "1" : Else : Bit3Text.Text = "0"
        End If
    End Sub
    Private Sub Bit2Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit2Text.MouseDoubleClick
        If Bit2Text.Text = "0" Then : Bit2Text.Text = "1" : Else : Bit2Text.Text = "0"
        End If
    End Sub
    Private Sub Bit1Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit1Text.MouseDoubleClick
        If Bit1Text.Text = "0" Then : Bit1Text.Text = "1" : Else : Bit1Text.Text = "0"
        End If
    End Sub
    Private Sub Bit0Text_Toggle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bit0Text.MouseDoubleClick
        If Bit0Text.Text = "0" Then : Bit0Text.Text = "1" : Else : Bit0Text.Text = "0"
        End If
    End Sub

#End Region ' Digital Pin Status
End Class
