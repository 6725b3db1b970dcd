' Shows lines in a list box; one button empties it, and resizing keeps the list box filling the
' form minus fixed twip margins.
Option Strict Off
Option Explicit On 
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class USBoutput
	Inherits System.Windows.Forms.Form
	
	Private Sub ClearButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ClearButton.Click
		List1.Items.Clear()
	End Sub
	
	'resize form
	Private Sub USBoutput_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		'scale listbox on change of form size
		List1.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 250)
		' The 1265-twip margin leaves space for controls above and below the list.
		List1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 1265)
		'move listbox
		List1.Top = VB6.TwipsToPixelsY(765)
		' The position stays fixed, so a resize changes only the list's size.
		List1.Left = VB6.TwipsToPixelsX(60)
	End Sub
End Class
