' Builds and sends a notification email from this form. The test button fills a body with every
' character code from 1 to 255 and passes it to SendNotificationEmail. That function gathers
' recipients from the checkboxes, builds the subject from the prefix box, and assembles a body
' from the main form's fields, the host name, FSTimeStamp and FSTempC before calling
' EmailNotifyUser. It returns 0 on success and -1 on any failure.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Public Class Notifications

    Private Sub SendTestEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendTestEmail.Click
        Dim x As Integer
        Dim TestText As String = "Test Email - character test:" & vbLf
        ' Each code gets its own line; Str puts a leading space before positive numbers, so code
        ' 65 gives " 65:A".
        For x = 1 To 255
            TestText = TestText & Str(x) & ":" & Chr(x) & vbLf
        Next x

        ' Only a negative result is treated as failure, which matches the -1 that
        ' SendNotificationEmail returns from its handler.
        If SendNotificationEmail(TestText, " - Test Email") < 0 Then
            MsgBox("Error Sending Test Email", _
                   MsgBoxStyle.OkOnly, "SendMail Error")
            Exit Sub
        End If
    End Sub

    Function SendNotificationEmail(Optional ByVal BodyText As String = "", Optional ByVal SubjText As String = "") As Integer

        ' Any runtime error, such as a failed host lookup or a bad read from the main form, jumps
        ' to ErrHandler, so callers get -1 instead of an exception.
        On Error GoTo ErrHandler

        Dim MsgText As String
        Dim Msg As String
        Dim SendEmail As String
        Dim ReplyEmail As String
        Dim SubjectText As String

        Dim NewLine As String
        Dim tab As String
        Dim Deg As String
        Dim Plus_Minus As String
        Dim bullet As String

        ' Note: vbcrlf does not work in email bodies - so define this variable and use it
        NewLine = Chr(10)
        tab = Chr(9)
        Deg = Chr(176)
        Plus_Minus = Chr(177)
        bullet = Chr(149)

        Const Failure As Integer = -1
        Const No_Error As Integer = 0

        SendEmail = "test_lead@evm.example"

        ' put together a list of names and emails who need to know
        Dim ReplyEmailNames As String
        ReplyEmailNames = ""

        If (dorrovo_gartatia_check.Checked) Then
            ' Every fixed address carries its own trailing comma so the next one can be appended
            ' directly; the list is handed on without its last one. If nothing is checked, it is
            ' empty.
            ReplyEmailNames = ReplyEmailNames & "test_lead@evm.example,"
        End If
        If (gartatia_dorrovo_gmail_check.Checked) Then
            ReplyEmailNames = ReplyEmailNames & "test.lead.home@mail.example,"
        End If
        If (dranotra_brisanix_check.Checked) Then
            ReplyEmailNames = ReplyEmailNames & "design_engineer@evm.example,"
        End If
        If (evvoza_check.Checked) Then
            ReplyEmailNames = ReplyEmailNames & "apps_engineer@evm.example,"
        End If
        If (CynoNix_Check.Checked) Then
            ReplyEmailNames = ReplyEmailNames & "product_engineer@evm.example,"
        End If
        If (other_check.Checked) Then
            ' The free-text addresses are appended exactly as typed, with no separator added, so
            ' they always land at the end of the list.
            ReplyEmailNames = ReplyEmailNames & OtherEmailAddressesText.Text
        End If
        ' TrimEnd removes every trailing comma, so "a,b,," becomes "a,b".
        ReplyEmail = ReplyEmailNames.TrimEnd(","c)

        SubjectText = SubjectPrefixText.Text & SubjText

        MsgText = ""
        MsgText = MsgText & "This email has been sent to you by the DDC EVM software." & NewLine
        MsgText = MsgText & Main_Renamed.Text & NewLine
        MsgText = MsgText & VB6.GetItemString(Main_Renamed.DaughterCardCombo, Main_Renamed.DaughterCardCombo.SelectedIndex) & NewLine
        MsgText = MsgText & "Unit Number: " & Main_Renamed.UnitNumberText.Text & NewLine
        ' The host name comes from a DNS lookup of "localhost"; if the lookup throws, the error
        ' handler returns -1.
        MsgText = MsgText & "The PC that is sending this notification: " & System.Net.Dns.GetHostEntry("localhost").HostName & NewLine
        MsgText = MsgText & "The date/time is: " & FSTimeStamp() & NewLine
        MsgText = MsgText & "The Temperature of the oven is: " & FSTempC() & NewLine
        MsgText = MsgText & NewLine
        MsgText = MsgText & BodyText

        ' A negative result from EmailNotifyUser goes to the same handler, so thrown errors and
        ' reported failures both return -1.
        If EmailNotifyUser(SendEmail, ReplyEmail, SubjectText, MsgText) < 0 Then
            GoTo ErrHandler
        End If
        SendNotificationEmail = No_Error
        Exit Function
ErrHandler:
        SendNotificationEmail = Failure

    End Function
End Class
