' Runs a fixed series of captures from the main window and saves a summary file for each one. The
' series puts settings into the main window's text boxes, then calls SaveStep, which runs the main
' window's handlers in turn and writes the summary. The main window's text boxes are the only
' state shared between steps, so each step keeps every value that an earlier step set. The
' AllCheck box only copies its state onto the three test boxes.
Option Strict Off
Option Explicit On
Imports DDC264_Evaluation.DataManagement


Friend Class MPForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Any state other than Checked, including Indeterminate, falls to the Else branch and clears
    ''' all three boxes.
    ''' </summary>
    Private Sub AllCheck_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AllCheck.CheckStateChanged

        If AllCheck.CheckState = System.Windows.Forms.CheckState.Checked Then
            OffsetCheck.CheckState = System.Windows.Forms.CheckState.Checked
            GainCheck.CheckState = System.Windows.Forms.CheckState.Checked
            LinearityCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            OffsetCheck.CheckState = System.Windows.Forms.CheckState.Unchecked
            GainCheck.CheckState = System.Windows.Forms.CheckState.Unchecked
            LinearityCheck.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Runs seven captures in a fixed order. Because each step changes only a few fields, the order
    ''' matters: for example, ShortTint_TM6 still uses 0.0 V and bits 1,1,0 from the steps before
    ''' it.
    ''' </summary>
    Private Sub RunTests2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RunTests2.Click
        Dim filename As String
        Dim tempFilename As String

        ' These are the baseline values that every later step starts from, and they are set before
        ' any capture is taken.
        Main_Renamed.CalvirelVoltageText.Text = "10.0"
        Main_Renamed.ConvLowInt.Text = "1667"
        Main_Renamed.ConvHighInt.Text = "1667"
        Main_Renamed.ClkCountHigh.Text = "7"
        Main_Renamed.ClkCountLow.Text = "7"
        Main_Renamed.DclkHigh.Text = "1"
        Main_Renamed.DclkLow.Text = "1"
        Main_Renamed.nDvalidIgnore.Text = "255"
        Main_Renamed.nDvalidRead.Text = "1024"
        Main_Renamed.DclkWait.Text = "52"
        Main_Renamed.ClkCfgHigh.Text = "3"
        Main_Renamed.ClkCfgLow.Text = "3"
        Main_Renamed.Bit11Text.Text = "1"
        Main_Renamed.Bit10Text.Text = "1"
        Main_Renamed.Bit9Text.Text = "1"
        Main_Renamed.Bit2Text.Text = "0"
        Main_Renamed.Bit1Text.Text = "0"
        Main_Renamed.Bit0Text.Text = "0"


        ' DoEvents handles pending window messages, so the changed text boxes are processed before
        ' the handlers run.
        Application.DoEvents()
        ' A trailing backslash is added so the file names below join onto the folder: "C:\data"
        ' gives "C:\data\gain_10V.csv". If the box is empty, the files get bare relative names.
        If Len(FilePathText.Text) > 0 Then
            If Strings.Right(FilePathText.Text, 1) <> "\" Then FilePathText.Text += "\"
        End If

        filename = FilePathText.Text
        Application.DoEvents()
        tempFilename = filename + "gain_10V.csv"
        SaveStep(eventSender, eventArgs, tempFilename)
        Application.DoEvents()
        Main_Renamed.CalvirelVoltageText.Text = "0.0"
        Application.DoEvents()

        tempFilename = filename + "offset_0V.csv"
        SaveStep(eventSender, eventArgs, tempFilename)
        Application.DoEvents()

        ' Bits 2 to 0 become 0,0,1, the pattern that the TM1 file is named after.
        Main_Renamed.Bit2Text.Text = "0"
        Main_Renamed.Bit1Text.Text = "0"
        Main_Renamed.Bit0Text.Text = "1"
        Application.DoEvents()
        tempFilename = filename + "offset_TM1.csv"
        SaveStep(eventSender, eventArgs, tempFilename)
        Application.DoEvents()

        ' Bits 2 to 0 become 1,1,0. Later steps keep this pattern until it is reset below.
        Main_Renamed.Bit2Text.Text = "1"
        Main_Renamed.Bit1Text.Text = "1"
        Main_Renamed.Bit0Text.Text = "0"



        Application.DoEvents()
        tempFilename = filename + "offset_TM6.csv"
        SaveStep(eventSender, eventArgs, tempFilename)
        Application.DoEvents()


        ' Only the conversion intervals change, first to 8000 and then to 16000. The voltage and
        ' bits stay as in the TM6 step.
        Main_Renamed.ConvLowInt.Text = "8000"
        Main_Renamed.ConvHighInt.Text = "8000"
        Application.DoEvents()
        tempFilename = filename + "ShortTint_TM6.csv"
        SaveStep(eventSender, eventArgs, tempFilename)
        Application.DoEvents()

        Main_Renamed.ConvLowInt.Text = "16000"
        Main_Renamed.ConvHighInt.Text = "16000"
        Application.DoEvents()
        tempFilename = filename + "LongTint_TM6.csv"
        SaveStep(eventSender, eventArgs, tempFilename)
        Application.DoEvents()

        ' The bits return to 0,0,0 while the interval stays at 16000, which gives the LongTint_TM0
        ' capture.
        Main_Renamed.Bit2Text.Text = "0"
        Main_Renamed.Bit1Text.Text = "0"
        Main_Renamed.Bit0Text.Text = "0"
        Application.DoEvents()
        tempFilename = filename + "LongTint_TM0.csv"
        SaveStep(eventSender, eventArgs, tempFilename)
        Application.DoEvents()

        ' No capture follows these values. They return the intervals to the baseline but set
        ' nDvalidRead to 8192 instead of 1024, and they only affect later use of the main window.
        Main_Renamed.ConvLowInt.Text = "1667"
        Main_Renamed.ConvHighInt.Text = "1667"
        Main_Renamed.nDvalidRead.Text = "8192"

    End Sub

    ''' <summary>
    ''' Saves one step's summary of a capture taken with that step's settings, which reach the
    ''' board and the Calvirel through the main window's own handlers.
    ''' </summary>
    Private Sub SaveStep(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs, ByVal FileName As String)
        ' The settings are sent before the capture, and the summary is saved after it, so each
        ' file reflects the values that were set for this step.
        Main_Renamed.WriteRegs_Click(eventSender, eventArgs)
        Main_Renamed.WriteVerfCFGFast_Click(eventSender, eventArgs)
        Main_Renamed.SetVCalvirel_Click(eventSender, eventArgs)
        Main_Renamed.TakeAndPlotDataButton_Click(eventSender, eventArgs)
        MainFileSaveSummaryData(FileName)
    End Sub
End Class
