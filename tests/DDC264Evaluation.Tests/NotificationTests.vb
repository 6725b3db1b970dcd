Imports System.Diagnostics
Imports System.Net.Sockets
Imports DDC264_Evaluation

''' <summary>
''' Each test starts a local SMTP server, drives the Notifications form, and inspects the text the
''' server prints for each message it receives.
''' </summary>
Public Class NotificationTests
    ''' <summary>
    ''' Debian's aiosmtpd on the loopback port that the program's App.config names; its debugging
    ''' handler prints each message it receives.
    ''' </summary>
    Private Shared Function StartSmtpServer(ByVal Received As Text.StringBuilder) As Process
        ' The -u flag makes Python's output unbuffered, so each line the server prints reaches
        ' OutputDataReceived as soon as it is written.
        Dim p = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:8025") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' The handler runs off the test thread, so both the appends here and the reads in Messages
        ' lock the same StringBuilder.
        AddHandler p.OutputDataReceived, Sub(s, e)
                                             SyncLock Received
                                                 Received.AppendLine(e.Data)
                                             End SyncLock
                                         End Sub
        p.BeginOutputReadLine()
        ' The loop polls up to 100 times at 100 ms, about 10 seconds in all. It returns as soon as
        ' a TCP connect succeeds, and Using closes that probe connection at once. A refused
        ' connect throws SocketException, which is caught so the loop can retry.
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

    ''' <summary>Ticks recipients on a fresh Notifications form, presses Send Test Email and returns the count of messages shown.</summary>
    Private Shared Function Send(ByVal Tick As Action(Of Notifications)) As Integer
        Return Ui.Run(
            Function()
                ' Counting before and after the click keeps messages left over from earlier tests
                ' out of the returned number.
                Dim before = Ui.Messages.Count
                Dim form = Global.DDC264_Evaluation.My.MyProject.Forms.Notifications
                form.Show()
                Tick(form)
                form.SendTestEmail.PerformClick()
                ' Closing the form lets the next call get a fresh default Notifications form, so
                ' ticks from one send do not carry over to the next.
                form.Close()
                Return Ui.Messages.Count - before
            End Function)
    End Function

    ''' <summary>What the server printed once it has received Count messages.</summary>
    Private Shared Function Messages(ByVal Received As Text.StringBuilder, ByVal Count As Integer) As String
        Dim text = ""
        For i = 1 To 100
            SyncLock Received
                text = Received.ToString()
            End SyncLock
            ' Split gives one more piece than there are markers, so "a END MESSAGE b" has 2 pieces
            ' and counts as 1 message. Polling stops once Count messages have been printed, or
            ' after about 10 seconds, and returns whatever text has arrived.
            If Split(text, "END MESSAGE").Length - 1 >= Count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return text
    End Function

    <Fact>
    Public Sub SendTestEmailDeliversOneMessageToTheTickedRecipients()
        Dim received As New Text.StringBuilder
        Using server = StartSmtpServer(received)
            Try
                Dim caption = Ui.Run(Function() Ui.Main.Text)
                Assert.Equal(0, Send(Sub(form)
                                         form.dorrovo_gartatia_check.Checked = True
                                         form.other_check.Checked = True
                                         form.OtherEmailAddressesText.Text = "operator@lab.example"
                                         form.SubjectPrefixText.Text = "Oven A"
                                     End Sub))
                Dim text = Messages(received, 1)
                Assert.Equal(1, Split(text, "MESSAGE FOLLOWS").Length - 1)
                ' The first blank line, two line feeds, ends the first message's headers in the
                ' printed text.
                Dim headers = text.Substring(0, text.IndexOf(vbLf & vbLf))
                Assert.Matches("(?m)^To: test_lead@evm\.example, ?operator@lab\.example", headers)
                Assert.Contains("Subject: Oven A - Test Email", headers)
                Assert.Contains("Content-Transfer-Encoding: base64", headers)
                Dim encoded = text.Substring(headers.Length, text.IndexOf("------------ END MESSAGE") - headers.Length)
                ' The base64 body runs from the end of the headers up to the end marker. Its line
                ' breaks are removed before decoding, because the encoded text is wrapped over
                ' several lines.
                Dim body = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(encoded.Replace(vbLf, "").Trim()))
                Assert.Contains(caption, body)
                Assert.Contains("Unit Number: " & Ui.Run(Function() Ui.Main.UnitNumberText.Text), body)
                Assert.Contains("Test Email - character test:", body)

                Assert.Equal(0, Send(Sub(form)
                                         form.dorrovo_gartatia_check.Checked = True
                                         form.evvoza_check.Checked = True
                                     End Sub))
                text = Messages(received, 2)
                Assert.Equal(2, Split(text, "MESSAGE FOLLOWS").Length - 1)
                ' Only the last message's To line is checked. The line must end after the two
                ' expected recipients, so nothing from the first send's Other box may appear in
                ' it.
                Assert.Matches("(?m)^To: test_lead@evm\.example, ?apps_engineer@evm\.example\r?$", text.Substring(text.LastIndexOf("MESSAGE FOLLOWS")))
            Finally
                ' Kill stops the server even when an assertion fails; Using then disposes the
                ' Process.
                server.Kill()
            End Try
        End Using
    End Sub
End Class
