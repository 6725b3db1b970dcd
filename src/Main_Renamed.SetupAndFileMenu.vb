' Handles the main form's setup and file menu work: choosing the daughter card and USB board,
' saving the on-screen setup to a delimited text file, reading back one line of such a file,
' loading and summarizing data, and opening tool windows. StoreSetup writes each setting as a
' name, a separator, the value and a closing separator, and ParseLine splits a line at its commas
' to set the SimData checkbox. DataLoad_Click runs a fixed chain: load the data, compute its info
' for the chosen scale, compute noise, then fill the summary. RefreshAllButton_Click resets and
' reprograms the hardware in a set order, pausing between steps with Wait_Time, which keeps
' processing UI events while it waits.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO
Imports DDC264_Evaluation.FileIO


Partial Friend Class Main_Renamed
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Tells the USB board which daughter card is in use and returns 0 when the command's reply is
	''' 0, or -1 for any other reply. The label colour is reset to black before the command is sent,
	''' whatever the outcome.
	''' </summary>
	Public Function SendDesiredDaughterCardID(ByVal DaughterCardType As String) As Integer
		Dim CommandStr As String
		Dim CardID As Short

		SendDesiredDaughterCardID = -1 'Send Error Return Value Unless Changed Below

		DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Black

		' Only the exact text "DDC264" selects the first command. Any other card name, including
		' an empty one, falls through to the second command.
		Select Case DaughterCardType
			Case "DDC264"
				CommandStr = "0000 0000 2201"

			Case Else
                CommandStr = "0000 0000 2202"
        End Select

        ' SendCommandToUSB's return value is read as a status here: 0 counts as success and any
        ' other value leaves the function's -1.
        CardID = USBmod.SendCommandToUSB(CommandStr)

		If CardID <> 0 Then
			Exit Function
		End If

		SendDesiredDaughterCardID = 0

	End Function

	''' <summary>
	''' Shows the non-continuous warning label when either conversion time box holds a value below
	''' 1599, and hides it only when both are 1599 or more. Val reads only the leading number, so
	''' text that does not start with a number counts as 0 and shows the label. For example, high
	''' "1600" and low "1500" show it because 1500 &lt; 1599. The return value is always 0.
	''' </summary>
	Public Function NonContFlagShow() As Object
		NonContFlagShow = 0

		If Val(ConvHighInt.Text) < 1599 Or Val(ConvLowInt.Text) < 1599 Then
			non_cont_label.Visible = True
		Else
			non_cont_label.Visible = False
		End If
	End Function


    Private Sub DaughterCardCombo_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles DaughterCardCombo.SelectedIndexChanged

        ' Any change of daughter card refreshes which controls are shown, through
        ' DisplayAppropriateFeatures.
        DisplayAppropriateFeatures()

    End Sub

    Private Sub MotherboardCombo_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MotherboardCombo.SelectedIndexChanged
        ' The selected item's text itself, not its index, becomes the USB device number that
        ' USBmod uses for later commands.
        USBmod.USBdev = CShort(VB6.GetItemString(MotherboardCombo, MotherboardCombo.SelectedIndex))
    End Sub

    ''' <summary>
    ''' Waits IntervalVal milliseconds without freezing the form. It starts WaitTimerOnly and calls
    ''' DoEvents until the timer's Enabled flag turns False, then returns 0. IntervalVal must be at
    ''' least 1, because a Windows Forms Timer rejects smaller intervals.
    ''' </summary>
    Public Function Wait_Time(ByRef IntervalVal As Integer) As Object

		Dim Tstop As Double

		Wait_Time = 0

        WaitTimerOnly.Interval = IntervalVal
        WaitTimerOnly.Enabled = True
        ' DoEvents lets other events run during the wait, so clicks and timer handlers can run in
        ' the middle of whichever routine called Wait_Time.
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until WaitTimerOnly.Enabled = False
    End Function

    ''' <summary>
    ''' Asks the user for a file name, picks the separator from the file extension, and writes the
    ''' setup through StoreSetup. A status message is shown only when StoreSetup returns 0 or more.
    ''' </summary>
    Private Sub SaveSetupAsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveSetupAsToolStripMenuItem.Click
        'Attemppt to Save Setup Information to a user selected file

        Dim FileSpec As String
        Dim Spcer As String
        Dim Result As Long
        Dim ErrMsg As String
        Dim TempStr As String

        SaveFileDialog1.InitialDirectory = InitialWorkingDir
        SaveFileDialog1.DefaultExt = "csv"
        SaveFileDialog1.Filter = "(*.csv)|*.csv|(*.*)|*.*"
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        FileSpec = SaveFileDialog1.FileName
        ' Stores the process's current directory as the starting folder for the next dialog.
        InitialWorkingDir = CurDir() 'Save Directory Path for Next Time

        On Error GoTo ErrHandler
        'See If File Name Exists
        TempStr = Dir(FileSpec)

        ' Only the endings "tab", "TAB" and "Tab" select a tab separator; every other name, such
        ' as "run1.csv", gets commas. ParseLine splits only at commas, so it can read back only
        ' the comma form.
        If VB.Right(FileSpec, 3) = "tab" Or VB.Right(FileSpec, 3) = "TAB" Or VB.Right(FileSpec, 3) = "Tab" Then
            Spcer = VB.vbTab
        Else
            Spcer = ","
        End If
        Result = StoreSetup(FileSpec, Spcer)
        If Result < 0 Then
            Exit Sub
        End If
        MainStatusBar.Items(1).Text = "Setup Saved."

        Exit Sub
' Reports the error in the status bar and in a message box, then Resume Next carries on at the
' statement after the one that failed.
ErrHandler:
        ErrMsg = GetErrMsgTxt(Err.Number)
        MainStatusBar.Items(1).Text = "Error Saving Setup"
        MsgBox(ErrMsg)
        Resume Next
    End Sub

    Private Sub LoadSetupToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LoadSetupToolStripMenuItem.Click

    End Sub

	''' <summary>
	''' Writes every setup value to FileSpec, one line per setting, in the form name, separator,
	''' value, separator. It returns 0 after the file is closed, or -1 if any step raises an error.
	''' It uses fixed file number 1, so that number must not already be open when this runs.
	''' </summary>
	Public Function StoreSetup(ByVal FileSpec As String, ByVal Spcer As String) As Integer
		Dim ErrMsg As String

		StoreSetup = -1

		'Attempt to Save Setup Info
		On Error GoTo ErrHandler

		' OpenMode.Output creates the file, or empties it if it already exists, so an earlier
		' setup at this path is replaced.
		FileOpen(1, FileSpec, OpenMode.Output)
        ' Combo boxes are saved by SelectedIndex, not by text. With no item selected the index is
        ' -1 and is written as "-1". A loader must map these indexes back onto the same item lists
        ' in the same order.
        PrintLine(1, "DaughterCardCombo" & Spcer & VB.Format(DaughterCardCombo.SelectedIndex, "0") & Spcer)
        PrintLine(1, "ConvLowInt" & Spcer & ConvLowInt.Text & Spcer)
        PrintLine(1, "ConvHighInt" & Spcer & ConvHighInt.Text & Spcer)
        PrintLine(1, "ConvConfigCombo" & Spcer & VB.Format(ConvConfigCombo.SelectedIndex, "0") & Spcer)
        PrintLine(1, "ClkCountHigh" & Spcer & ClkCountHigh.Text & Spcer)
        PrintLine(1, "ClkCountlow" & Spcer & ClkCountLow.Text & Spcer)
        PrintLine(1, "DDCCLKConfigCombo" & Spcer & VB.Format(DDCCLKConfigCombo.SelectedIndex, "0") & Spcer)
        PrintLine(1, "FormatCombo" & Spcer & VB.Format(FormatCombo.SelectedIndex, "0") & Spcer)
        PrintLine(1, "ChannelCount" & Spcer & VB.Format(ChannelCount.SelectedIndex, "0") & Spcer)
        PrintLine(1, "DCLKHigh" & Spcer & DclkHigh.Text & Spcer)
        PrintLine(1, "DCLKLow" & Spcer & DclkLow.Text & Spcer)
        PrintLine(1, "DCLK" & Spcer & VB.Format(DCLKConfigCombo.SelectedIndex, "0") & Spcer)
        PrintLine(1, "nDvalidIgnore" & Spcer & nDvalidIgnore.Text & Spcer)
        PrintLine(1, "nDvalidRead" & Spcer & nDvalidRead.Text & Spcer)
        PrintLine(1, "DclkWait" & Spcer & DclkWait.Text & Spcer)
        PrintLine(1, "Hardware Trigger" & Spcer & VB.Format(HardwareTriggerCombo.SelectedIndex, "0") & Spcer)
        PrintLine(1, "ClkCfgHigh" & Spcer & ClkCfgHigh.Text & Spcer)
        PrintLine(1, "ClkCfgLow" & Spcer & ClkCfgLow.Text & Spcer)
        PrintLine(1, "CONVLowWait" & Spcer & CONVLowWait.Text & Spcer)
        PrintLine(1, "CONVHighWait" & Spcer & CONVHighWait.Text & Spcer)
        PrintLine(1, "NonContSel" & Spcer & VB.Format(NonContSel.SelectedIndex, "0") & Spcer)
        ' Each bit text line is written only when its BitNV flag is True, so the number of lines
        ' in the file changes with those flags. Readers should find settings by name, not by line
        ' position.
        If Bit15V Then
            PrintLine(1, "bit15text" & Spcer & Bit15Text.Text & Spcer)
        End If
        If Bit14V Then
            PrintLine(1, "bit14text" & Spcer & Bit14Text.Text & Spcer)
        End If
        If Bit13V Then
            PrintLine(1, "bit13text" & Spcer & Bit13Text.Text & Spcer)
        End If
        If Bit12V Then
            PrintLine(1, "bit12text" & Spcer & Bit12Text.Text & Spcer)
        End If
        If Bit11V Then
            PrintLine(1, "bit11text" & Spcer & Bit11Text.Text & Spcer)
        End If
        If Bit10V Then
            PrintLine(1, "bit10text" & Spcer & Bit10Text.Text & Spcer)
        End If
        If Bit9V Then
            PrintLine(1, "bit9text" & Spcer & Bit9Text.Text & Spcer)
        End If
        If Bit8V Then
            PrintLine(1, "bit8text" & Spcer & Bit8Text.Text & Spcer)
        End If
        If Bit7V Then
            PrintLine(1, "bit7text" & Spcer & Bit7Text.Text & Spcer)
        End If
        If Bit6V Then
            PrintLine(1, "bit6text" & Spcer & Bit6Text.Text & Spcer)
        End If
        If Bit5V Then
            PrintLine(1, "bit5text" & Spcer & Bit5Text.Text & Spcer)
        End If
        If Bit4V Then
            PrintLine(1, "bit4text" & Spcer & Bit4Text.Text & Spcer)
        End If
        If Bit3V Then
            PrintLine(1, "bit3text" & Spcer & Bit3Text.Text & Spcer)
        End If
        If Bit2V Then
            PrintLine(1, "bit2text" & Spcer & Bit2Text.Text & Spcer)
        End If
        If Bit1V Then
            PrintLine(1, "bit1text" & Spcer & Bit1Text.Text & Spcer)
        End If
        If Bit0V Then
            PrintLine(1, "bit0text" & Spcer & Bit0Text.Text & Spcer)
        End If
        If ResetEveryWriteCFG.Checked Then
            PrintLine(1, "ResetEveryWriteCFG" & Spcer & "True" & Spcer)
        Else
            PrintLine(1, "ResetEveryWriteCFG" & Spcer & "False" & Spcer)
        End If
        PrintLine(1, "MasterClkFreq" & Spcer & MasterClkFreq.Text & Spcer)
        PrintLine(1, "CalvirelVoltageText" & Spcer & CalvirelVoltageText.Text & Spcer)
        'New Run Settings
        PrintLine(1, "UnitNumberText" & Spcer & UnitNumberText.Text & Spcer)
        ' Exactly one ScaleOption line is written. If none of the first three buttons is checked,
        ' option 3 is written as checked.
        If (_ScaleOption_0.Checked) Then
            'Raw Codes
            PrintLine(1, "ScaleOption_0" & Spcer & "True" & Spcer)
        ElseIf (_ScaleOption_1.Checked) Then
            'Percent
            PrintLine(1, "ScaleOption_1" & Spcer & "True" & Spcer)
        ElseIf (_ScaleOption_2.Checked) Then
            'PPM
            PrintLine(1, "ScaleOption_2" & Spcer & "True" & Spcer)
        Else
            'pC
            PrintLine(1, "ScaleOption_3" & Spcer & "True" & Spcer)
        End If
        PrintLine(1, "VrefTextBox" & Spcer & VrefTextBox.Text & Spcer)
        If (UseGraph.Checked = True) Then
            PrintLine(1, "UseGraph" & Spcer & "True" & Spcer)
        Else
            PrintLine(1, "UseGraph" & Spcer & "False" & Spcer)
        End If
        If (SimData.Checked = True) Then
            PrintLine(1, "SimData" & Spcer & "True" & Spcer)
        Else
            PrintLine(1, "SimData" & Spcer & "False" & Spcer)
        End If
        ' Closing here flushes the file; until then the written lines may not all be on disk.
        FileClose(1)

        StoreSetup = 0
        Exit Function

        'Error Handling Code
ErrHandler:
        ErrMsg = GetErrMsgTxt(Err.Number)
        MainStatusBar.Items(1).Text = "Error Saving Setup"
        ' The message shows before the file is closed. The function returns -1 because its result
        ' was set to -1 at the start and is set to 0 only after a successful close.
        MsgBox(ErrMsg)
        ' The save stops here and returns -1; the setup file is closed if it was opened.
        FileClose(1)

    End Function
    ''' <summary>
    ''' Splits one setup line into a token and a value at its commas and applies the value when the
    ''' token is recognized. It returns 0 only for a "SimData" line; any other token leaves -1.
    ''' </summary>
    Public Function ParseLine(ByVal InputString As String) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim Len1 As Integer
        Dim Token As String
        Dim Value As String
        Dim ErrMsg As String

        ParseLine = -1

        'Attempt to Locate the Token and the Value
        On Error GoTo ErrHandler

        i = 0
        j = 0

        ' Scans the line one character at a time. i keeps the position of the first comma and j
        ' ends up at the position of the last comma after it. For "SimData,True," (13 characters)
        ' the commas are at 8 and 13, so i = 8 and j = 13.
        For Len1 = 1 To Len(InputString)
            If VB.Right(VB.Left(InputString, Len1), 1) = "," Then
                If i = 0 And j = 0 Then 'First Separator
                    i = Len1
                Else 'Over 2 seprators
                    j = Len1
                End If
            End If
        Next Len1

        ' Continuing that example: Token = the first 7 characters, "SimData". Value = the last 13
        ' - 8 = 5 characters, "True,". Then trimming to 13 - 8 - 1 = 4 characters gives "True".
        Token = VB.Left(InputString, i - 1)
        Value = VB.Right(InputString, Len(InputString) - i)
        Value = VB.Left(Value, j - i - 1)

        Select Case Token
            Case "SimData"
                ' Any value other than the exact text "True" unchecks SimData.
                If Value = "True" Then
                    SimData.Checked = True
                Else
                    SimData.Checked = False
                End If

            Case Else
                Exit Function

        End Select

        ParseLine = 0 'Good Return
        Exit Function

        'Error Handling Code
ErrHandler:
        ' Shows the error, then Resume Next continues with the statement after the one that
        ' failed, so the parse goes on after the message.
        ErrMsg = GetErrMsgTxt(Err.Number)
        MainStatusBar.Items(1).Text = "Error Saving Setup"
        MsgBox(ErrMsg)
        Resume Next

    End Function
    ''' <summary>
    ''' Loads a data file, then computes data info, noise and the summary list for the scale chosen
    ''' with the ScaleOption buttons. UseGraph is unchecked before the load starts.
    ''' </summary>
    Public Sub DataLoad_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles DataLoad.Click
        Dim Result As Long
        Dim ScaleOption As DataManagement.ScaleType
        Dim Yrange As Double
        Dim YBits As Short

        UseGraph.CheckState = System.Windows.Forms.CheckState.Unchecked

        'Attempt to Load Data Information
        LastFunction = DataManagement.LoadDataFromFile()
        ' A negative ErrCode from the load ends the handler with no further processing.
        If LastFunction.ErrCode < 0 Then Exit Sub

        ' Raw codes, percent and PPM all pass a 4.096 range and 7 Y bits, together with the loaded
        ' set's own Ybits. The pC scale instead passes the loaded set's Yvref, Yrange and Ybits.
        If _ScaleOption_0.Checked Then
            ScaleOption = DataManagement.ScaleType.RawIntegerCodes
            Yrange = 4.096
            YBits = 7
            LastFunction = DataManagement.CalcDDCDataInfo(ScaleOption, Yrange, YBits, DataManagement.ddcData(0).Ybits, False)
        ElseIf _ScaleOption_1.Checked Then
            ScaleOption = DataManagement.ScaleType.PercentFullScale
            Yrange = 4.096
            YBits = 7
            LastFunction = DataManagement.CalcDDCDataInfo(ScaleOption, Yrange, YBits, DataManagement.ddcData(0).Ybits, False)
        ElseIf _ScaleOption_2.Checked Then
            ScaleOption = DataManagement.ScaleType.PPMofFullScale
            Yrange = 4.096
            YBits = 7
            LastFunction = DataManagement.CalcDDCDataInfo(ScaleOption, Yrange, YBits, DataManagement.ddcData(0).Ybits, False)
        Else
            ScaleOption = DataManagement.ScaleType.pC_ScaledToVref
            LastFunction = DataManagement.CalcDDCDataInfo(ScaleOption, DataManagement.ddcData(0).Yvref, DataManagement.ddcData(0).Yrange, DataManagement.ddcData(0).Ybits, False)
        End If

        ' ErrHandler is the last line of the sub, so jumping there simply ends it with no message.
        If LastFunction.ErrCode < 0 Then GoTo ErrHandler

        ' Noise is always computed on the pC_ScaledToVref scale, whichever option is checked. Only
        ' the summary list uses the scale the user selected.
        If _ScaleOption_0.Checked Then
            ScaleOption = DataManagement.ScaleType.pC_ScaledToVref
            DataManagement.CalcNoise(ScaleOption)
            ScaleOption = DataManagement.ScaleType.RawIntegerCodes
            LastFunction = DataManagement.FillSummaryList(ScaleOption)
        ElseIf _ScaleOption_1.Checked Then
            ScaleOption = DataManagement.ScaleType.pC_ScaledToVref
            DataManagement.CalcNoise(ScaleOption)
            ScaleOption = DataManagement.ScaleType.PercentFullScale
            LastFunction = DataManagement.FillSummaryList(ScaleOption)
        ElseIf _ScaleOption_2.Checked Then
            ScaleOption = DataManagement.ScaleType.pC_ScaledToVref
            DataManagement.CalcNoise(ScaleOption)
            ScaleOption = DataManagement.ScaleType.PPMofFullScale
            LastFunction = DataManagement.FillSummaryList(ScaleOption)
        Else
            ScaleOption = DataManagement.ScaleType.pC_ScaledToVref
            DataManagement.CalcNoise(ScaleOption)
            ScaleOption = DataManagement.ScaleType.pC_ScaledToVref
            LastFunction = DataManagement.FillSummaryList(ScaleOption)
        End If

        If LastFunction.ErrCode < 0 Then GoTo ErrHandler
        Exit Sub

ErrHandler:
    End Sub

    Public Sub DataSave_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles DataSave.Click

        'Attempt to Save Information to current file
        Dim Result As Long

        ' Saving the data, including any file choice, is handled entirely by DataManagement.
        Call DataManagement.SaveDataToFile()

    End Sub

    Public Sub DataGenRand_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles DataGenRand.Click

        DataManagement.GenerateRandomData()

    End Sub

    Public Sub SaveSummaryData_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles SaveSummaryData.Click

        'Attempt to Save Most Recent Data To Summary Spreadsheet
        Dim FileSpec As String
        FileSpec = ""
        ' The empty FileSpec is passed unchanged; MainFileSaveSummaryData decides what to do with
        ' it.
        DataManagement.MainFileSaveSummaryData(FileSpec)

    End Sub

    Public Sub GraphPlot_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles GraphPlot.Click

        ' Plotting reuses the channel selector's change handler, so the graph is drawn exactly as
        ' it would be after picking a channel.
        zChannelCombo_SelectedIndexChanged(eventSender, eventArgs)

    End Sub

    Private Sub SpecialINL_Click(sender As System.Object, e As System.EventArgs) Handles SpecialINL.Click
    End Sub

    Public Sub VoltboxCommands_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles VoltboxCommands.Click

        ' My.Forms returns the project's default instance of each form, so repeated clicks act on
        ' the same form object rather than new ones.
        My.Forms.VoltBoxForm.Show()

    End Sub

    Public Sub FPGADiagnostics_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles FPGADiagnostics.Click

        My.Forms.DiagnosticForm.Show()

    End Sub

    Private Sub CtrlwinPPort_Click(sender As System.Object, e As System.EventArgs) Handles CtrlwinPPort.Click
    End Sub

    Public Sub Drift_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Drift.Click

    End Sub

    Private Sub AnalogInputRangeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnalogInputRangeToolStripMenuItem.Click
    End Sub

    Private Sub OffsetMatchesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OffsetMatchesToolStripMenuItem.Click
    End Sub

    Public Sub OffsetVsTintMenuItem_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles OffsetVsTintMenuItem.Click

    End Sub

    Private Sub OffsetVsCLKCONVSkewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OffsetVsCLKCONVSkewToolStripMenuItem.Click
        My.Forms.CLKCONVSkewForm.Show()
    End Sub

    Public Sub NonContModeMenuItem_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles NonContModeMenuItem.Click

        My.Forms.NCMode.Show()

    End Sub

    Public Sub Linearity_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Linearity.Click
    End Sub

    Private Sub NoiseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NoiseToolStripMenuItem.Click
    End Sub

    Public Sub PSRR_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles PSRR.Click
    End Sub

    Public Sub ReferenceToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ReferenceToolStripMenuItem.Click

    End Sub

    Private Sub DCLKWaitSweepToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DCLKWaitSweepToolStripMenuItem.Click
    End Sub

    Private Sub OffsetDriftStabilityvsTimeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OffsetDriftStabilityvsTimeToolStripMenuItem.Click
    End Sub

    Private Sub OffsetDriftvsTempToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OffsetDriftvsTempToolStripMenuItem.Click
    End Sub

    Private Sub IbVosDriftvsTempToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles IbVosDriftvsTempToolStripMenuItem.Click
    End Sub

    Private Sub RangeDriftMatchvsTempToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RangeDriftMatchvsTempToolStripMenuItem.Click
    End Sub

    Private Sub IaIdPowerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles IaIdPowerToolStripMenuItem.Click
    End Sub

    Public Sub MParam_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles MParam.Click

        My.Forms.MPForm.Show()

    End Sub

    Public Sub InputSweep_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles InputSweep.Click
    End Sub

    Private Sub RapidBenchTestMenu_Click(sender As System.Object, e As System.EventArgs) Handles RapidBenchTestMenu.Click
    End Sub

    Public Sub OpenTestmodeWindow_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles OpenTestmodeWindow.Click
    End Sub

    Public Sub USBIOControlMenuItem_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles USBIOControlMenuItem.Click

        My.Forms.USBIO.Show()

    End Sub

    Private Sub LoopControlsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LoopControlsToolStripMenuItem.Click

        My.Forms.LoopControls.Show()

    End Sub

    Private Sub DDCHardwareInfoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DDCHardwareInfoToolStripMenuItem.Click

        My.Forms.DDCHardwareInfoForm.Show()

    End Sub

    Private Sub TemperatureControlToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TemperatureControlToolStripMenuItem.Click
    End Sub


    Public Sub InstrumentsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InstrumentsToolStripMenuItem.Click
        My.Forms.Instruments.Show()

    End Sub

    Private Sub EmailNotificationsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EmailNotificationsToolStripMenuItem.Click

        My.Forms.Notifications.Show()

    End Sub

    Public Sub ChContinuityCheckToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ChContinuityCheckToolStripMenuItem.Click

        My.Forms.Galsalin.Show()

    End Sub

    Public Sub SregOTPControlWindow_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles SregOTPControlWindow.Click
    End Sub

    Private Sub SREGOTP264ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SREGOTP264ToolStripMenuItem.Click

    End Sub

    Private Sub ExcelInWebBrowserWinToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExcelInWebBrowserWinToolStripMenuItem.Click
    End Sub

    Public Sub ScriptingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ScriptingToolStripMenuItem.Click
    End Sub

    Private Sub FreqSweepToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FreqSweepToolStripMenuItem.Click

        My.Forms.FreqSweep.Show()

    End Sub

    Public Sub ShowForm_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles ShowForm.Click
        'Based on FPGA_Output Info Set Up Code, Digital Test Pattern is
        'Displayed

        My.Forms.OutputPatternForm.Show()

    End Sub

    Private Sub NewDigitalTimingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewDigitalTimingToolStripMenuItem.Click

        My.Forms.FPGA_Output.Show()

    End Sub

    ''' <summary>
    ''' With real hardware, this disables the data-taking controls, then resets skew, hard-resets
    ''' the DDC, writes the FPGA registers and then the DDC configuration, waiting between steps.
    ''' The controls are enabled again only if both register checks pass. In simulation mode it only
    ''' enables the two take-data buttons.
    ''' </summary>
    Public Sub RefreshAllButton_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles RefreshAllButton.Click

        Dim WaitTime_ms As Integer

        If SimData.Checked = False Then

            TakeAndPlotDataButton.Enabled = False
            AverageOnlyTakeDataButton.Enabled = False
            LoopDataCheck.Enabled = False
            TakeSave.Enabled = False
            FastData.Enabled = False
            ' changeState is cleared in both branches before "Refreshed" is shown.
            changeState = False

            ' Each hardware step is called as a click handler and waited on in turn. The FPGA
            ' registers are written after both resets, and the DDC configuration only after
            ' FPGARegsOk is True.
            Call ResetSkew_Click(eventSender, eventArgs)
            WaitTime_ms = 5
            Wait_Time(WaitTime_ms)

            Call HardResetDDC_Click(eventSender, eventArgs)
            WaitTime_ms = 10
            Wait_Time(WaitTime_ms)

            Call WriteRegsC_Click(eventSender, eventArgs)
            ' On this early exit, and on the DDCRegsOk exit below, the data buttons stay disabled
            ' and the status text does not change to "Refreshed".
            If FPGARegsOk = False Then
                Exit Sub
            End If

            WaitTime_ms = 10
            Wait_Time(WaitTime_ms)

            Call WriteVerfCFGFast_Click(eventSender, eventArgs)
            If DDCRegsOk = False Then
                Exit Sub
            End If

            WaitTime_ms = 10
            Wait_Time(WaitTime_ms)

            TakeAndPlotDataButton.Enabled = True
            AverageOnlyTakeDataButton.Enabled = True
            LoopDataCheck.Enabled = True
            FastData.Enabled = True
            TakeSave.Enabled = True
            ' Clearing TakingData lets data collection start again after a refresh.
            DataManagement.TakingData = False

        Else
            changeState = False
            TakeAndPlotDataButton.Enabled = True
            AverageOnlyTakeDataButton.Enabled = True
            DataManagement.TakingData = False
        End If

        MainStatusBar.Items(1).Text = "Refreshed"

    End Sub

    ''' <summary>
    ''' Sends a fixed reset command sequence to the DDC and reports in the status bar whether USBmod
    ''' returned 0 (done) or anything else (error).
    ''' </summary>
    Public Sub HardResetDDC_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles HardResetDDC.Click

        Dim DDCCmd As String
        Dim USBReturn As Short

        DDCCmd = "0000 0000 15FF 15FF 1500 1500 1500 1500 15FF 15FF 15FF 15FF"

        USBReturn = USBmod.SendCommandToUSB(DDCCmd)
        If USBReturn <> 0 Then
            GoTo ErrHandler
        End If

        MainStatusBar.Items(1).Text = "Hard Reset of DDC Done"
        Exit Sub


ErrHandler:
        MainStatusBar.Items(1).Text = "Error Resetting DDC"

    End Sub

End Class
