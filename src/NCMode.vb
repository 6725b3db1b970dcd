' Adjusts the conversion interval and wait fields on Main_Renamed, derives the waits from the
' intervals, and logs the result of a register write plus capture to NClist; all state lives in
' those text boxes, so each click reads what earlier clicks left.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class NCMode
	Inherits System.Windows.Forms.Form
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Val reads blank or non-numeric text as 0, so such a field becomes -1.
		Main_Renamed.ConvLowInt.Text = VB6.Format(Val(Main_Renamed.ConvLowInt.Text) - 1, "0")
		Main_Renamed.ConvHighInt.Text = VB6.Format(Val(Main_Renamed.ConvHighInt.Text) - 1, "0")
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		' Each wait is half the remainder below 3052, e.g. interval 52 gives (3052 - 52) / 2 =
		' 1500; the "0" format rounds odd remainders to a whole number.
		Main_Renamed.CONVHighWait.Text = VB6.Format(((3052 - Val(Main_Renamed.ConvHighInt.Text)) / 2), "0")
		Main_Renamed.CONVLowWait.Text = VB6.Format(((3052 - Val(Main_Renamed.ConvLowInt.Text)) / 2), "0")
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		' Both waits move together, so the gap between them is kept.
		Main_Renamed.CONVHighWait.Text = VB6.Format(Val(Main_Renamed.CONVHighWait.Text) + 1, "0")
		Main_Renamed.CONVLowWait.Text = VB6.Format(Val(Main_Renamed.CONVLowWait.Text) + 1, "0")
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		' The fields are written to the board and data is taken, as Loop Controls does. Only the
		' low-side settings are logged, paired with SummaryList row 0 of that capture.
		Main_Renamed.WriteRegs_Click(eventSender, eventArgs)
		Main_Renamed.TakeAndPlotDataButton_Click(eventSender, eventArgs)
		NClist.Items.Add("CONV," & Main_Renamed.ConvLowInt.Text & ",Wait," & Main_Renamed.CONVLowWait.Text & "," & VB6.GetItemString(Main_Renamed.SummaryList, 0))
	End Sub
	
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		' Only the log is cleared; the Main_Renamed fields keep their values.
		NClist.Items.Clear()
	End Sub
End Class
