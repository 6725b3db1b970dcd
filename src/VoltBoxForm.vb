' Steps a voltage source through set points read from a text file and saves measurement data after
' each step. RunTest_Click initializes the instrument and reads the second tab-separated field of
' each input line into an array. For each value it writes the value into DCVinput, calls
' ConfigureVoltbox_Click (which reads that box back), waits the settling time and appends the
' ddcData sets to a per-step file. Cancelling works by polling: CancelTest_Click disables
' CancelTest, and RunTest checks CancelTest.Enabled between steps, using DoEvents so the click can
' be handled mid-run. Load and Resize keep the status frame and list sized to the form.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class VoltBoxForm
	Inherits System.Windows.Forms.Form
	
		 ''' <summary>
		 ''' The disabled state is the stop flag that RunTest_Click polls, so a click only takes
		 ''' effect at RunTest's next check of CancelTest.Enabled.
		 ''' </summary>
		 Private Sub CancelTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelTest.Click
            CancelTest.Enabled = False
            CancelTest.Text = "Please Wait..."
        End Sub
	
		Public Sub RunTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RunTest.Click
			
            Dim i As Integer
            Dim SettlingTime As Double
            Dim Filename As String
            Dim File As String
            Dim Count As Integer
            Dim ValueBegin As Integer
            Dim ValueEnd As Integer
            Dim ErrDlgMsg As String
            Dim VinputCounts As Integer
            Dim LineData As String
            Dim VinputArray() As Double
            Dim VinputValue As Double

            ' Re-enabling the button arms the stop flag for this run, including after an earlier
            ' run left it disabled.
            CancelTest.Enabled = True
            CancelTest.Text = "Stop Test"

            On Error GoTo ErrHandler

            ' RunTest continues even if initialization reports an error, because
            ' InitializeVoltbox_Click only shows a message and returns.
            Call InitializeVoltbox_Click(eventSender, eventArgs)

            If CancelTest.Enabled = False Then GoTo CancelledExit

            CDvColorOpen.Filter = "Voltage Input File (*.txt)|*.txt|All Files(*.*)|*.*" 'Filterindex 1
            CDvColorSave.Filter = "Voltage Input File (*.txt)|*.txt|All Files(*.*)|*.*" 'Filterindex 1
            CDvColorOpen.FilterIndex = 1
            CDvColorSave.FilterIndex = 1

            CDvColorOpen.Title = "Load Preferences File..."
            CDvColorSave.Title = "Load Preferences File..."
            CDvColorOpen.DefaultExt = "txt"
            CDvColorSave.DefaultExt = "txt"
            CDvColorOpen.InitialDirectory = "C"
            CDvColorSave.InitialDirectory = "C"
            CDvColorOpen.FileName = "Lin_Soll_Sp_counts_01.txt"
            CDvColorSave.FileName = "Lin_Soll_Sp_counts_01.txt"

            ' Raising 32755 sends a dialog cancel to ErrHandler, which shows a status-bar note
            ' instead of a message box.
            If CDvColorOpen.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Err.Raise(32755)
            Filename = CDvColorOpen.FileName

            File = Dir(Filename)

            If CancelTest.Enabled = False Then GoTo CancelledExit
            ' The first pass only counts lines, blank ones included, so the array can be sized
            ' before the values are parsed.
            VinputCounts = 0
            'Count Number of inputs
            FileOpen(1, Filename, OpenMode.Input)
            Do Until EOF(1) = True
                LineData = LineInput(1)
                VinputCounts += 1
            Loop
            FileClose(1)
            StatusList.Items.Clear()
            StatusList.Items.Add(Str((StatusList.Items.Count + 1)) & ": I detected " & Str(VinputCounts) & " rows")
            StatusList.SelectedIndex = StatusList.Items.Count - 1

            If CancelTest.Enabled = False Then GoTo CancelledExit
            ' ReDim with VinputCounts gives indices 0 to VinputCounts, one more slot than there
            ' are lines.
            ReDim VinputArray(VinputCounts)
            VinputCounts = 0

            'fill VinputArray with inputs
            FileOpen(1, Filename, OpenMode.Input)
            Do Until EOF(1) = True
                LineData = LineInput(1)
                ValueBegin = 0
                ValueEnd = 0
                'loop through each charecter of the string to find the tabs
                For Count = 1 To Len(LineData)
                    ' ValueBegin takes the first tab position and ValueEnd the next tab after it.
                    ' For "1<tab>2.5<tab>3", ValueBegin is 2 and ValueEnd is 6.
                    If (Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(LineData, Count), 1) = Chr(9)) And (ValueBegin > 0) And (ValueEnd < ValueBegin) Then
                        ValueEnd = Count
                    End If
                    If (Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(LineData, Count), 1) = Chr(9)) And (ValueBegin = 0) Then
                        ValueBegin = Count
                    End If
                Next Count
                ' With only one tab the field runs to the line end. With no tab both positions
                ' stay 0, the extracted text is empty and the value is 0.
                If ValueEnd < ValueBegin Then ValueEnd = Len(LineData)
                ' This takes the characters after the first tab up to the second, e.g. "2.5<tab>"
                ' in the example above. Val reads the leading number and returns 0 for text it
                ' cannot parse.
                VinputValue = Val(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(LineData, ValueEnd), ValueEnd - ValueBegin))
                VinputArray(VinputCounts) = VinputValue
                StatusList.Items.Add(Str((StatusList.Items.Count + 1)) & ": VinputArray(" & VB6.Format(VinputCounts, "0") & ") = " & Str(VinputArray(VinputCounts)))
                StatusList.SelectedIndex = (StatusList.Items.Count - 1)
                VinputCounts = VinputCounts + 1
            Loop
            FileClose(1)

            If CancelTest.Enabled = False Then GoTo CancelledExit
            StatusList.Items.Add(Str((StatusList.Items.Count + 1)) & ":Starting Test...")
            StatusList.SelectedIndex = (StatusList.Items.Count - 1)
            ' DoEvents lets a pending Stop click and the status list repaint be processed before
            ' the save dialog opens.
            System.Windows.Forms.Application.DoEvents()

            Dim Delim As String = Chr(9)

            CDvColorOpen.Filter = "Output Data File (*.tab)|*.tab|All Files(*.*)|*.*" 'Filterindex 1
            CDvColorSave.Filter = "Output Data File (*.tab)|*.tab|All Files(*.*)|*.*" 'Filterindex 1
            CDvColorOpen.FilterIndex = 1
            CDvColorSave.FilterIndex = 1

            CDvColorOpen.Title = "Save Output Data File..."
            CDvColorSave.Title = "Save Output Data File..."
            CDvColorOpen.DefaultExt = "tab"
            CDvColorSave.DefaultExt = "tab"
            CDvColorOpen.InitialDirectory = "C"
            CDvColorSave.InitialDirectory = "C"
            CDvColorOpen.FileName = "DataOutput.tab"
            CDvColorSave.FileName = "DataOutput.tab"

            If CDvColorSave.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Err.Raise(32755)
            Filename = CDvColorSave.FileName
            File = Filename & "_"
            ' This drops the last four characters, so the default "DataOutput.tab" becomes the
            ' base name "DataOutput" for the per-step files.
            Filename = Microsoft.VisualBasic.Left(Filename, Len(Filename) - 4)

            ' VinputCounts now holds the line count from the second pass, so each parsed value is
            ' used once and the spare array slot is skipped.
            For i = 0 To VinputCounts - 1
                ' The voltage reaches the instrument only through this text box, which
                ' ConfigureVoltbox_Click parses. The format rounds to at most six decimals, e.g.
                ' 1.23456789 becomes "1.234568".
                DCVinput.Text = VB6.Format(VinputArray(i), "0.00000#")
                If CancelTest.Enabled = False Then GoTo CancelledExit
                System.Windows.Forms.Application.DoEvents()
                Call ConfigureVoltbox_Click(eventSender, eventArgs)
                If CancelTest.Enabled = False Then GoTo CancelledExit
                System.Windows.Forms.Application.DoEvents()
                ' The settling time is entered in seconds and converted to milliseconds, e.g. 0.5
                ' gives 500.
                SettlingTime = Val(SettlingTimeText.Text) * 1000
                Main_Renamed.Wait_Time(CInt(SettlingTime))

                If CancelTest.Enabled = False Then GoTo CancelledExit

                If CancelTest.Enabled = False Then GoTo CancelledExit

                System.Windows.Forms.Application.DoEvents()

                'update status
                If CancelTest.Enabled = False Then GoTo CancelledExit
                StatusList.Items.Add(Str((StatusList.Items.Count) + 1) & ": step(" & VB6.Format((i + 1), "0") & " of " & VB6.Format(VinputCounts, "0") & ") applied " & Str(VinputArray(i)) & " and waited " & SettlingTimeText.Text & " seconds.")
                StatusList.SelectedIndex = (StatusList.Items.Count - 1)
                System.Windows.Forms.Application.DoEvents()
                ' The name encodes the step, the sign, the integer part and six fraction digits.
                ' Step 3 at 2.5 gives "DataOutput_000003_p2_500000.tab", and -1.25 gives
                ' "_n1_250000". Append mode adds to a file of the same name left from an earlier
                ' run.
                If VinputArray(i) >= 0 Then
                    FileOpen(2, Filename & "_" & VB6.Format(i, "000000") & "_p" & VB6.Format(Int(VinputArray(i)), "0") & "_" & VB6.Format((VinputArray(i) - Int(VinputArray(i))) * 1000000, "000000") & ".tab", OpenMode.Append)
                Else
                    FileOpen(2, Filename & "_" & VB6.Format(i, "000000") & "_n" & VB6.Format(Int(-1.0# * VinputArray(i)), "0") & "_" & VB6.Format((-1.0# * (VinputArray(i)) - Int(-1.0# * (VinputArray(i)))) * 1000000, "000000") & ".tab", OpenMode.Append)
                End If
                ' Each row holds one point of a data set: name, X, Y, Yrange, Yvref and Ybits,
                ' separated by tabs.
                For k = 0 To NumDataSets - 1
                    For j = 0 To ddcData(k).Items - 1
                        PrintLine(2, ddcData(k).Name & Delim & VB6.Format(ddcData(k).Xdat(j), "#########0.000000000###") & Delim & VB6.Format(ddcData(k).Ydat(j), "#########0.000000000000###") & Delim & VB6.Format(ddcData(k).Yrange, "0") & Delim & VB6.Format(ddcData(k).Yvref, "##0.000000000###") & Delim & VB6.Format(ddcData(k).Ybits, "0"))
                        If CancelTest.Enabled = False Then GoTo CancelledExit
                    Next j
                Next k

                If CancelTest.Enabled = False Then GoTo CancelledExit
                FileClose(2)
                Main_Renamed.MainStatusBar.Items(1).Text = "Data Saved."
            Next i

            Exit Sub

' Reached only from a poll of the stop flag. File 2 may still be open from a partly written step,
' so it is closed here. The button stays disabled until the next run re-enables it.
CancelledExit:

            FileClose(2)
            CancelTest.Text = "Test Stopped."

            Exit Sub

ErrHandler: 'User pressed Cancel button
            ' The number is kept first: GetErrMsgTxt has its own handler, and calling it clears Err.
            Dim ErrNum As Integer = Err.Number
            ErrDlgMsg = GetErrMsgTxt(ErrNum)
            If ErrNum = 32755 Then 'CommonDialog cancelled
                Main_Renamed.MainStatusBar.Items(1).Text = "Load Data Cancelled."
            Else
                MsgBox(ErrDlgMsg)
            End If
            ' Both file numbers are closed because an error can arrive while either the input or
            ' the output file is open.
            FileClose(1)
            FileClose(2)
        End Sub
	
		Public Sub ConfigureVoltbox_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConfigureVoltbox.Click

            Dim i As Short
            Dim err_code As Short

            ' A non-numeric address becomes 0 through Val.
            VoltBox1.GPIBAddress = Int(Val(AdressenbereichText.Text))

            ' Each checked option overwrites the field, so the last checked index wins. If none is
            ' checked, the field keeps its previous value, which also applies to the range and
            ' output loops.
            For i = 0 To 5 'selects output function
                If FunktionOpt(i).Checked = True Then VoltBox1.Funktion = i
            Next i

            For i = 0 To 9 'selects output Range
                If (AusgabeberichOpt(i).Checked = True) Then VoltBox1.Ausgabegereich = i
            Next i

            For i = 0 To 1 'selects output enable
                If (AusgangOpt(i).Checked = True) Then VoltBox1.Ausgang = i
            Next i

            VoltBox1.Voltage = Val(DCVinput.Text)

            err_code = DatronVoltbox_Configure(VoltBox1.Voltage, VoltBox1.Funktion, VoltBox1.Ausgabegereich, VoltBox1.Ausgang, VoltBox1)
            ' On this error the sub shows a message and returns normally, so RunTest_Click goes on
            ' to its wait and data write for that step.
            If err_code = -999 Then
                MsgBox("Error setting up one or more parameters")
                Exit Sub
            End If

        End Sub
	
        Public Sub VoltBoxForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
            ' This procedure is executed when a form is loaded
            ' like Class_Initialize and runs the first time the form is referenced

            ' Arrange the controls when the form opens
            Me.Height = VB6.TwipsToPixelsY(8325)
            Me.Width = VB6.TwipsToPixelsX(9585)
            StatusFrame.Top = VB6.TwipsToPixelsY(4455)
            StatusFrame.Left = VB6.TwipsToPixelsX(90)
            StatusList.Top = VB6.TwipsToPixelsY(225)
            StatusList.Left = VB6.TwipsToPixelsX(90)

        End Sub

        ''' <summary>
        ''' All sizes are worked in twips and converted back to pixels.
        ''' </summary>
        Public Sub VoltBoxForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

            'Don't try to rearange the controls if the form is closing
            If VB6.PixelsToTwipsY(Me.Height) <= 5555 Then Exit Sub

            'Don't try to rearrange the controls if the form is minimized
            If VB6.PixelsToTwipsX(Me.Width) <= 345 Then Exit Sub
            ' Example: a form 8325 twips high with the frame at top 4455 gives a frame height of
            ' 8325 - 1110 - 4455 = 2760 twips. The list then gets 2760 - 135 - 225 = 2400 twips.
            StatusFrame.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 1110 - VB6.PixelsToTwipsY(StatusFrame.Top))
            StatusFrame.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 255 - VB6.PixelsToTwipsX(StatusFrame.Left))

            'Don't try to rearrange if the controls are completely covered by other controls
            If VB6.PixelsToTwipsY(StatusFrame.Height) <= 360 Then Exit Sub
            If VB6.PixelsToTwipsX(StatusFrame.Width) <= 180 Then Exit Sub
            StatusList.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(StatusFrame.Height) - 135 - VB6.PixelsToTwipsY(StatusList.Top))
            StatusList.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(StatusFrame.Width) - 90 - VB6.PixelsToTwipsX(StatusList.Left))

        End Sub
	
		Public Sub InitializeVoltbox_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InitializeVoltbox.Click
			
            Dim err_code As Short

            VoltBox1.GPIBAddress = Int(Val(AdressenbereichText.Text))

            ' The address is read again here because the instrument call uses VoltBox1, and
            ' initialization may run before any configure step has set it.
            err_code = DatronVoltbox_Initialize(VoltBox1)
            If err_code = -1 Then
                MsgBox("Error initializing voltbox")
                Exit Sub
            End If

        End Sub
	
End Class
