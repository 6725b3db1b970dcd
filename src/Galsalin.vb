''' <summary>
''' The window that the "128ch continuity check" menu item opens. The first commit holds no code
''' for the check itself, so this is a placeholder that shows only its caption.
''' </summary>
Friend Class Galsalin
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "128ch continuity check"
    End Sub
End Class
