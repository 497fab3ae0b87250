Imports System.Text

''' <summary>
''' The silent send from the command line, run as a child process against the local SMTP server.
''' </summary>
Public Class SilentSendTests

    ''' <summary>
    ''' A GUID as 32 hex digits, unique to each run, put into the subject so Mailbox.Find picks out
    ''' this message only.
    ''' </summary>
    Private Shared Function Token() As String
        Return Guid.NewGuid().ToString("N")
    End Function

    <Fact>
    Public Sub SwitchesShowInTheMessageReceived()
        Dim dir As String = Program.NewWorkDir()
        File.WriteAllText(Path.Combine(dir, "report.txt"), "attached content")
        Dim id As String = Token()
        ' The switches use a space, "=" and ":" between name and value. %Param1% takes PONE from
        ' /p1 wherever it appears, and the attachment path is relative to the working directory.
        Dim code As Integer = Program.Run(dir, "/s /from sender@example.com /name ""Sender %Param1%"" /to ""one@example.com; two@example.com"" /cc=cc@example.com /bcc bcc@example.com " &
                                          "/rt:reply@example.com /sub """ & id & " %Param1% %computername%"" /b ""Body: %Param1%"" /p1 PONE /a report.txt /priority high /rr /mid " & Mailbox.Server)
        Assert.Equal(0, code)
        Dim message As String = Mailbox.Find(id)
        Assert.NotNull(message)
        Assert.Contains("From: ""Sender PONE"" <sender@example.com>", message)
        ' The recipients given with ";" come out in the header separated by ", ".
        Assert.Contains("To: one@example.com, two@example.com", message)
        Assert.Contains("Cc: cc@example.com", message)
        ' X-RcptTo is stored by the local server and lists every envelope recipient, Bcc included,
        ' while the headers carry no Bcc line.
        Assert.Contains("X-RcptTo: one@example.com, two@example.com, cc@example.com, bcc@example.com", message)
        Assert.DoesNotContain("Bcc:", message)
        Assert.Contains("Reply-To: reply@example.com", message)
        Assert.Contains("Subject: " & id & " PONE " & Environment.MachineName, message)
        Assert.Contains("Body: PONE", message)
        Assert.Contains("filename=report.txt", message)
        Assert.Contains(Convert.ToBase64String(Encoding.ASCII.GetBytes("attached content")), message)
        Assert.Contains("X-priority: 1 (Highest)", message)
        Assert.Contains("Disposition-Notification-To: sender@example.com", message)
        ' /mid gives a Message-Id made of a hyphenated GUID and the server's host.
        Assert.Matches("Message-Id: <[0-9a-f-]{36}@127\.0\.0\.1>", message)
    End Sub

    <Fact>
    Public Sub SettingsFileIsFollowedAndASwitchOverridesIt()
        Dim dir As String = Program.NewWorkDir()
        Dim id As String = Token()
        File.WriteAllText(Path.Combine(dir, "a.txt"), "first")
        File.WriteAllText(Path.Combine(dir, "b.txt"), "second")
        File.WriteAllText(Path.Combine(dir, "body.html"), "<p>From the file</p>" & vbCrLf & "next line")
        ' The form that frmSetSettings.CreateXML writes.
        File.WriteAllText(Path.Combine(dir, "settings.xml"),
            "<?xml version=""1.0"" encoding=""utf-8"" standalone=""yes""?>" & vbCrLf &
            "<SwithMailSettings><ServerSettings><FromName>Xml Sender</FromName><FromAddress>xml@example.com</FromAddress><Username />" &
            "<Password>" & New SwithMail.Security().encryptString("secret") & "</Password><ObscurePassword>True</ObscurePassword>" &
            "<MailServer>127.0.0.1</MailServer><MailServerPort>2525</MailServerPort><SSL>False</SSL><Encoding /><RequestReceipt>False</RequestReceipt>" &
            "<MessageID>False</MessageID></ServerSettings><EmailAddresses><To>to@example.com</To><CC /><BCC /><ReplyTo /></EmailAddresses>" &
            "<Attachments><AttachmentPath>a.txt</AttachmentPath><AttachmentPath>b.txt</AttachmentPath></Attachments>" &
            "<EmailContent><HTML>True</HTML><DontReplaceNewLine>False</DontReplaceNewLine><Subject>From the file</Subject><Body>typed body</Body>" &
            "<BodyTxtFile>body.html</BodyTxtFile></EmailContent><Logging><Log>sent.log</Log></Logging></SwithMailSettings>")
        ' /sub on the command line overrides the subject in the file. Every other value, the
        ' server included, comes from the file.
        Assert.Equal(0, Program.Run(dir, "/s /x settings.xml /sub """ & id & """"))
        ' The HTML body arrives quoted-printable, so it is decoded before the text is searched.
        Dim message As String = Mailbox.Unquote(Mailbox.Find(id))
        Assert.Contains("Subject: " & id, message)
        Assert.Contains("From: ""Xml Sender"" <xml@example.com>", message)
        Assert.Contains("To: to@example.com", message)
        Assert.Contains("filename=a.txt", message)
        Assert.Contains("filename=b.txt", message)
        ' The body file replaces the typed body. With HTML on, its CRLF becomes "<br />".
        Assert.Contains("<p>From the file</p><br />next line", message)
        Assert.DoesNotContain("typed body", message)
        ' The log path from the file resolves in the working directory. Its line lists the
        ' attachments joined by ", ".
        Assert.Matches(" - Success - SendTo: ""to@example.com"" - CC: """" - BCC: """" - Subject: """ & id & """ - Attachments: ""a.txt, b.txt""", File.ReadAllText(Path.Combine(dir, "sent.log")))
    End Sub

    <Fact>
    Public Sub HtmlBodyFromAFileGetsAPlainTextAndAnHtmlPart()
        Dim dir As String = Program.NewWorkDir()
        Dim id As String = Token()
        File.WriteAllText(Path.Combine(dir, "body.html"), "<head><title>x</title></head><p>Hello <b>" & id & "</b></p>" & vbCrLf & "<div>Next&nbsp;part</div>")
        Assert.Equal(0, Program.Run(dir, "/s /from a@example.com /to b@example.com /sub html /html /btxt body.html " & Mailbox.Server))
        Dim message As String = Mailbox.Unquote(Mailbox.Find(id))
        ' The plain part is the text between the text/plain and text/html markers, which requires
        ' the plain part to come first.
        Dim plain As String = message.Substring(message.IndexOf("text/plain"), message.IndexOf("text/html") - message.IndexOf("text/plain"))
        ' In the plain part the tags are removed, &nbsp; becomes a space, and the line break
        ' becomes an empty line: "Hello <id> ", LF, LF, "Next part".
        Assert.Contains("Hello " & id & " " & vbLf & vbLf & "Next part", plain)
        Assert.DoesNotContain("<", plain)
        Dim html As String = message.Substring(message.IndexOf("text/html"))
        ' The HTML part wraps the file's markup in a doctype, html and body, each on its own
        ' LF-ended line.
        Assert.Contains("<!doctype html public ""-//w3c//dtd html 4.0 transitional//en"">" & vbLf & "<html>" & vbLf & "<body bgcolor=""#FFFFFF"">" & vbLf & "<head><title>x</title></head><p>Hello <b>" & id, html)
        Assert.Contains("</div></body>" & vbLf & "</html>", html)
    End Sub

    <Fact>
    Public Sub LogGetsALineAndRotatesPast128KiB()
        Dim dir As String = Program.NewWorkDir()
        Dim id As String = Token()
        File.WriteAllText(Path.Combine(dir, "att.txt"), "x")
        Assert.Equal(0, Program.Run(dir, "/s /from a@example.com /to ""b@example.com;c@example.com"" /cc d@example.com /sub " & id & " /b body /a att.txt /l " & Mailbox.Server))
        ' /l with no path writes SwithMailLog.txt in the working directory.
        Dim line As String = File.ReadAllText(Path.Combine(dir, "SwithMailLog.txt"))
        ' The log holds one line, a date, a time and the fields, ending in CRLF. SendTo keeps the
        ' recipients as typed, with ";".
        Assert.Matches("^\S+ \S+ - Success - SendTo: ""b@example.com;c@example.com"" - CC: ""d@example.com"" - BCC: """" - Subject: """ & id & """ - Attachments: ""att.txt""\r\n$", line)

        Dim log As String = Path.Combine(dir, "rotating.log")
        ' 128 * 1024 + 1 = 131073 characters, one past 128 KiB, so the next write rotates the log.
        Dim full As New String("x"c, 128 * 1024 + 1)
        File.WriteAllText(log, full)
        File.WriteAllText(log & ".1", "one")
        File.WriteAllText(log & ".2", "two")
        File.WriteAllText(log & ".3", "three")
        Assert.Equal(0, Program.Run(dir, "/s /from a@example.com /to b@example.com /sub " & id & " /b body /l rotating.log " & Mailbox.Server))
        ' Each file moves up one: the log becomes .1, .1 becomes .2, .2 becomes .3. The old .3 is
        ' dropped, so no .4 appears.
        Assert.Equal({full, "one", "two"}, {File.ReadAllText(log & ".1"), File.ReadAllText(log & ".2"), File.ReadAllText(log & ".3")})
        Assert.Contains(" - Success - ", File.ReadAllText(log))
        Assert.False(File.Exists(log & ".4"))
    End Sub

    <Fact>
    Public Sub FailuresExitWithOneDeliverNothingAndLogTheError()
        ' Three failures are tried: an invalid recipient, a missing attachment, and port 1, where
        ' the test expects no SMTP server to answer.
        For Each failing As String In {"/to ""not an address"" " & Mailbox.Server, "/to b@example.com /a missing.txt " & Mailbox.Server, "/to b@example.com /server 127.0.0.1 /p 1"}
            Dim dir As String = Program.NewWorkDir()
            Dim id As String = Token()
            Assert.Equal(1, Program.Run(dir, "/s /from a@example.com /sub " & id & " /b body /l failed.log " & failing))
            ' Only 2 seconds are waited, since nothing should arrive.
            Assert.Null(Mailbox.Find(id, 2))
            ' The failure line ends with a non-empty text after its last " - ".
            Assert.Matches("^\S+ \S+ - Failure - SendTo: .* - Subject: """ & id & """.* - \S.*", File.ReadAllText(Path.Combine(dir, "failed.log")))
        Next
        ' A file that is not a settings file ends the run too.
        Dim notSettings As String = Program.NewWorkDir()
        Dim notSent As String = Token()
        File.WriteAllText(Path.Combine(notSettings, "other.xml"), "<Settings><To>b@example.com</To></Settings>")
        ' The switches alone could send, yet the rejected /x file ends the run with 1.
        Assert.Equal(1, Program.Run(notSettings, "/s /x other.xml /from a@example.com /to b@example.com /sub " & notSent & " " & Mailbox.Server))
        Assert.Null(Mailbox.Find(notSent, 2))
    End Sub

    <Fact>
    Public Sub LogPathNotFoundShowsTheErrorWindowUntilTheCountdownEnds()
        Dim dir As String = Program.NewWorkDir()
        Dim id As String = Token()
        Using p As Process = Program.Start(dir, "/s /from a@example.com /to b@example.com /sub " & id & " /b body /l nofolder/mail.log " & Mailbox.Server)
            ' The mail is sent even though the log folder does not exist.
            Assert.NotNull(Mailbox.Find(id))
            ' The pause gives the error window time to appear, and the process must still be
            ' running with it open.
            Threading.Thread.Sleep(3000)
            Dim windows As String = Desktop.Windows()
            Assert.False(p.HasExited)
            Assert.Contains("""Error - Path to Log File not found."":", windows)
            Assert.Matches("""[^""]*nofolder/mail.log[^""]*""[.]\s+The program will end when this window is closed.", windows)
            ' The countdown (frmMsgBox.SecondsToWait, 10 seconds) ends the program.
            Assert.True(p.WaitForExit(15000))
            ' The send succeeded, so ending by the countdown exits with 0.
            Assert.Equal(0, p.ExitCode)
        End Using
        ' After a failed send, its OK button ends the program with the failure's exit code.
        Using p As Process = Program.Start(dir, "/s /from a@example.com /to ""not an address"" /sub " & id & " /b body /l nofolder/mail.log " & Mailbox.Server)
            Assert.NotNull(Desktop.WaitFor("""Error - Path to Log File not found."))
            Threading.Thread.Sleep(1000)
            ' Return presses the window's OK button.
            Desktop.Xdotool("key Return")
            Assert.True(p.WaitForExit(5000))
            ' The exit code is 1, from the failed send, not 0 as in the countdown case above.
            Assert.Equal(1, p.ExitCode)
        End Using
    End Sub
End Class
