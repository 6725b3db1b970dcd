Imports System.Diagnostics
Imports System.Net.Sockets
Imports DDC264_Evaluation

Public Class NotificationTests
    ''' <summary>
    ''' Debian's aiosmtpd on the loopback port that the program's App.config names; its debugging
    ''' handler prints each message it receives.
    ''' </summary>
    Private Shared Function StartSmtpServer(ByVal Received As Text.StringBuilder) As Process
        Dim p = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:8025") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler p.OutputDataReceived, Sub(s, e)
                                             SyncLock Received
                                                 Received.AppendLine(e.Data)
                                             End SyncLock
                                         End Sub
        p.BeginOutputReadLine()
        For i = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", 8025)
                    Return p
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New TimeoutException("The SMTP server did not start.")
    End Function

    <Fact>
    Public Sub SendTestEmailDeliversOneMessageToTheTickedRecipients()
        Dim received As New Text.StringBuilder
        Using server = StartSmtpServer(received)
            Try
                Dim caption = Ui.Run(Function() Ui.Main.Text)
                Dim failures = Ui.Run(
                    Function()
                        Dim before = Ui.Messages.Count
                        Dim form = Global.DDC264_Evaluation.My.MyProject.Forms.Notifications
                        form.Show()
                        form.dorrovo_gartatia_check.Checked = True
                        form.other_check.Checked = True
                        form.OtherEmailAddressesText.Text = "operator@lab.example"
                        form.SubjectPrefixText.Text = "Oven A"
                        form.SendTestEmail.PerformClick()
                        form.Close()
                        Return Ui.Messages.Count - before
                    End Function)
                Assert.Equal(0, failures)
                Dim text = ""
                For i = 1 To 100
                    SyncLock received
                        text = received.ToString()
                    End SyncLock
                    If text.Contains("END MESSAGE") Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.Equal(1, Split(text, "MESSAGE FOLLOWS").Length - 1)
                Dim headers = text.Substring(0, text.IndexOf(vbLf & vbLf))
                Assert.Matches("(?m)^To: test_lead@evm\.example, ?operator@lab\.example", headers)
                Assert.Contains("Subject: Oven A - Test Email", headers)
                Assert.Contains("Content-Transfer-Encoding: base64", headers)
                Dim encoded = text.Substring(headers.Length, text.IndexOf("------------ END MESSAGE") - headers.Length)
                Dim body = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(encoded.Replace(vbLf, "").Trim()))
                Assert.Contains(caption, body)
                Assert.Contains("Unit Number: " & Ui.Run(Function() Ui.Main.UnitNumberText.Text), body)
                Assert.Contains("Test Email - character test:", body)
            Finally
                server.Kill()
            End Try
        End Using
    End Sub
End Class
