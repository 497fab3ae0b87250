' Sends one e-mail over SMTP, either from a Windows form or, when a silent flag is on the command
' line, with no window at all. At load, ArgParse copies command-line options into the public CLI_
' fields and sets SilentMode. In silent mode, sSendSilentEmailFromCLI reads an optional XML
' settings file, lets non-empty command-line values override it, fills placeholders in subject,
' body and sender name, calls SendMail and ends the process with retCode as its exit code.
' SendMail builds and sends the message, sets retCode to 0 or 1, and can append a line through
' sWriteToLog, which rotates the log by size. Otherwise the form only sets its icons and opens
' other dialogs and web pages.
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml

Public Class frmMain
    Inherits Form
    ''' <summary>
    ''' Set only by ArgParse. It picks the path at load and also hides SendMail's error box, unless
    ''' the test option is given.
    ''' </summary>
    Public SilentMode As Boolean = False
    ''' <summary>
    ''' Each CLI_ field holds the raw text of one command-line option, or "" when it was absent.
    ''' Boolean-like options stay strings here and are read only as "true" or "false", ignoring
    ''' case, in sSendSilentEmailFromCLI.
    ''' </summary>
    Public CLI_XML As String = ""
    Public CLI_ToAddress As String = ""
    Public CLI_FromAddress As String = ""
    Public CLI_FromName As String = ""
    Public CLI_Subject As String = ""
    Public CLI_Body As String = ""
    Public CLI_BodyTxt As String = ""
    Public CLI_HTML As String = ""
    Public CLI_Attachment As String = ""
    Public CLI_CC As String = ""
    Public CLI_BCC As String = ""
    Public CLI_ReplyTo As String = ""
    Public CLI_Param1 As String = ""
    Public CLI_Param2 As String = ""
    Public CLI_Param3 As String = ""
    Public CLI_Param4 As String = ""
    Public CLI_Param5 As String = ""
    Public CLI_Param6 As String = ""
    Public CLI_Param7 As String = ""
    Public CLI_Param8 As String = ""
    Public CLI_Param9 As String = ""
    Public CLI_Server As String = ""
    Public CLI_Port As String = ""
    Public CLI_Username As String = ""
    Public CLI_Password As String = ""
    Public CLI_SSL As String = ""
    Public CLI_TEST As String = ""
    Public CLI_RequestReceipt As String = ""
    Public CLI_DontReplaceNewLine As String = ""
    Public CLI_Enc As String = ""
    Public CLI_Log As String = ""
    Public CLI_Priority As String = ""
    Public CLI_MessageID As String = ""
    ''' <summary>
    ''' Result of the last SendMail call: 0 after a send with no exception, 1 after any exception.
    ''' It becomes the process exit code in silent mode and on a logging failure.
    ''' </summary>
    Public retCode As Integer = 0
    ''' <summary>
    ''' Number of rotated log copies kept beside the log, named with suffixes .1 up to this count.
    ''' </summary>
    Dim LogFilesToKeep As Integer = 3
    ''' <summary>
    ''' Log size limit in bytes (128 KiB). Rotation happens only once the existing file is already
    ''' larger than this.
    ''' </summary>
    Dim LogFileSize As Integer = 131072
    ''' <summary>
    ''' Used only to turn an ObscurePassword-flagged password from the XML file back into the value
    ''' sent to the server.
    ''' </summary>
    Dim cryptoHelper As New Security
    ''' <summary>
    ''' Parses the command line first. In silent mode it sends at once; that path ends in
    ''' Environment.Exit, so the form is never shown. Otherwise it only prepares the visible form.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run before the branch below, which depends on SilentMode set here.
        ArgParse(System.Environment.GetCommandLineArgs)

        If SilentMode = True Then ' silent mode
            sSendSilentEmailFromCLI()
        Else     ' normal form to show
            ' Menu and button icons are assigned from embedded resources at run time, so they
            ' appear only on the interactive path.
            CheckForUpdatesToolStripMenuItem.Image = My.Resources.Updates
            AboutToolStripMenuItem.Image = My.Resources.About
            ExitToolStripMenuItem.Image = My.Resources._Exit
            SwithMailOnlineToolStripMenuItem.Image = My.Resources.Web
            btnClose.Image = My.Resources._Exit
            Me.btnClose.ImageAlign = ContentAlignment.MiddleCenter
            Me.btnClose.TextImageRelation = TextImageRelation.ImageBeforeText
            btnConfSettings.Image = My.Resources.settings
            btnConfSettings.ImageAlign = ContentAlignment.MiddleCenter
            btnConfSettings.TextImageRelation = TextImageRelation.ImageBeforeText
            lnkSellera.TabStop = False
        End If
    End Sub

    ''' <summary>
    ''' Reads every supported option through the Arguments helper, where a missing option reads as
    ''' Nothing. Each setting is checked under its long name first and then its alias, so when both
    ''' are given the alias wins. For example, "/subject A /sub B" leaves CLI_Subject as "B".
    ''' Options that are not listed are ignored.
    ''' </summary>
    Sub ArgParse(ByVal Args As String())
        '' parse all passed args/options
        Dim CLI As New CommandLine.Utility.Arguments(Args)
        '///////////////////////////////////////////////////////
        If Not (CLI("xml") Is Nothing) Then
            CLI_XML = CLI("xml")
        End If
        If Not (CLI("x") Is Nothing) Then
            CLI_XML = CLI("x")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("toAddress") Is Nothing) Then
            CLI_ToAddress = CLI("toAddress")
        End If
        If Not (CLI("to") Is Nothing) Then
            CLI_ToAddress = CLI("to")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("cc") Is Nothing) Then
            CLI_CC = CLI("cc")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("bcc") Is Nothing) Then
            CLI_BCC = CLI("bcc")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("replyto") Is Nothing) Then
            CLI_ReplyTo = CLI("replyto")
        End If
        If Not (CLI("rt") Is Nothing) Then
            CLI_ReplyTo = CLI("rt")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("fromAddress") Is Nothing) Then
            CLI_FromAddress = CLI("fromAddress")
        End If
        If Not (CLI("from") Is Nothing) Then
            CLI_FromAddress = CLI("from")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("fromName") Is Nothing) Then
            CLI_FromName = CLI("fromName")
        End If
        If Not (CLI("name") Is Nothing) Then
            CLI_FromName = CLI("name")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("subject") Is Nothing) Then
            CLI_Subject = CLI("subject")
        End If
        If Not (CLI("sub") Is Nothing) Then
            CLI_Subject = CLI("sub")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("body") Is Nothing) Then
            CLI_Body = CLI("body")
        End If
        If Not (CLI("b") Is Nothing) Then
            CLI_Body = CLI("b")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("bodytxt") Is Nothing) Then
            CLI_BodyTxt = CLI("bodytxt")
        End If
        If Not (CLI("btxt") Is Nothing) Then
            CLI_BodyTxt = CLI("btxt")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("attachment") Is Nothing) Then
            CLI_Attachment = CLI("attachment")
        End If
        If Not (CLI("a") Is Nothing) Then
            CLI_Attachment = CLI("a")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("readReceipt") Is Nothing) Then
            CLI_RequestReceipt = CLI("readReceipt")
        End If
        If Not (CLI("rr") Is Nothing) Then
            CLI_RequestReceipt = CLI("rr")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("dontReplace") Is Nothing) Then
            CLI_DontReplaceNewLine = CLI("dontReplace")
        End If
        If Not (CLI("drnl") Is Nothing) Then
            CLI_DontReplaceNewLine = CLI("drnl")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("HTML") Is Nothing) Then
            CLI_HTML = CLI("HTML")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("Param1") Is Nothing) Then
            CLI_Param1 = CLI("Param1")
        End If
        If Not (CLI("p1") Is Nothing) Then
            CLI_Param1 = CLI("p1")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("Param2") Is Nothing) Then
            CLI_Param2 = CLI("Param2")
        End If
        If Not (CLI("p2") Is Nothing) Then
            CLI_Param2 = CLI("p2")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("Param3") Is Nothing) Then
            CLI_Param3 = CLI("Param3")
        End If
        If Not (CLI("p3") Is Nothing) Then
            CLI_Param3 = CLI("p3")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("Param4") Is Nothing) Then
            CLI_Param4 = CLI("Param4")
        End If
        If Not (CLI("p4") Is Nothing) Then
            CLI_Param4 = CLI("p4")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("Param5") Is Nothing) Then
            CLI_Param5 = CLI("Param5")
        End If
        If Not (CLI("p5") Is Nothing) Then
            CLI_Param5 = CLI("p5")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("Param6") Is Nothing) Then
            CLI_Param6 = CLI("Param6")
        End If
        If Not (CLI("p6") Is Nothing) Then
            CLI_Param6 = CLI("p6")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("Param7") Is Nothing) Then
            CLI_Param7 = CLI("Param7")
        End If
        If Not (CLI("p7") Is Nothing) Then
            CLI_Param7 = CLI("p7")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("Param8") Is Nothing) Then
            CLI_Param8 = CLI("Param8")
        End If
        If Not (CLI("p8") Is Nothing) Then
            CLI_Param8 = CLI("p8")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("Param9") Is Nothing) Then
            CLI_Param9 = CLI("Param9")
        End If
        If Not (CLI("p9") Is Nothing) Then
            CLI_Param9 = CLI("p9")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("server") Is Nothing) Then
            CLI_Server = CLI("server")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("port") Is Nothing) Then
            CLI_Port = CLI("port")
        End If
        ' The port alias "p" is a separate key from "p1" to "p9", so each number selects a
        ' placeholder value and not the port.
        If Not (CLI("p") Is Nothing) Then
            CLI_Port = CLI("p")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("username") Is Nothing) Then
            CLI_Username = CLI("username")
        End If
        If Not (CLI("u") Is Nothing) Then
            CLI_Username = CLI("u")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("password") Is Nothing) Then
            CLI_Password = CLI("password")
        End If
        If Not (CLI("pass") Is Nothing) Then
            CLI_Password = CLI("pass")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("ssl") Is Nothing) Then
            CLI_SSL = CLI("ssl")
        End If
        ' Three names set the same TLS flag. When more than one is given, the later check wins, in
        ' the order ssl, tls, tsl.
        If Not (CLI("tls") Is Nothing) Then
            CLI_SSL = CLI("tls")
        End If
        If Not (CLI("tsl") Is Nothing) Then
            CLI_SSL = CLI("tsl")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("test") Is Nothing) Then
            CLI_TEST = CLI("test")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("encoding") Is Nothing) Then
            CLI_Enc = CLI("encoding")
        End If
        If Not (CLI("enc") Is Nothing) Then
            CLI_Enc = CLI("enc")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("log") Is Nothing) Then
            CLI_Log = CLI("log")
        End If
        If Not (CLI("l") Is Nothing) Then
            CLI_Log = CLI("l")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("priority") Is Nothing) Then
            CLI_Priority = CLI("priority")
        End If
        '///////////////////////////////////////////////////////
        If Not (CLI("messageid") Is Nothing) Then
            CLI_MessageID = CLI("messageid")
        End If
        If Not (CLI("mid") Is Nothing) Then
            CLI_MessageID = CLI("mid")
        End If
        '///////////////////////////////////////////////////////
        If (Not (CLI("silent") Is Nothing) Or Not (CLI("s") Is Nothing) Or Not (CLI("q") Is Nothing)) Then
            SilentMode = True
        End If
    End Sub
    ''' <summary>
    ''' Shows the message window without waiting for it to close.
    ''' </summary>
    Private Sub ShowMsgBox()
        frmMsgBox.Show()
    End Sub
    ''' <summary>
    ''' Builds one MailMessage from the arguments, sends it through a new SmtpClient, and records
    ''' the outcome in retCode. Any exception while building or sending is caught here, so callers
    ''' see failure only through retCode, an optional message box and the log. After the send, it
    ''' optionally logs, and then either offers to save settings (TestSettings) or confirms a
    ''' command-line test run. Both client and message are disposed whatever the outcome.
    ''' </summary>
    Sub SendMail(ByVal strTo As String, ByVal strCC As String, ByVal strBCC As String, ByVal strReplyTo As String, ByVal strAttachment As String, ByVal strFromAddress As String, ByVal strUsername As String, ByVal strPassword As String, ByVal strFromName As String, ByVal boolEnableSSL As Boolean, ByVal strSMTPServer As String, ByVal strServerPort As String, ByVal strSubject As String, ByVal strBody As String, ByVal HTMLEmail As Boolean, ByVal enc As String, ByVal RequestReceipt As Boolean, ByVal DontReplaceNewLine As Boolean, ByVal TestSettings As Boolean, ByVal LogPath As String, ByVal priority As String, ByVal messageid As Boolean)

        ' Stays empty on success. A non-empty value is both shown to the user and appended to the
        ' log line.
        Dim strError As String = ""

        Dim delimiters As String() = {";", ","}
        Dim arrTo As String() = strTo.Split(delimiters, StringSplitOptions.RemoveEmptyEntries)
        Dim arrCC As String() = strCC.Split(delimiters, StringSplitOptions.RemoveEmptyEntries)
        Dim arrBCC As String() = strBCC.Split(delimiters, StringSplitOptions.RemoveEmptyEntries)

        Dim delimiters2 As String() = {"|"}
        ' Attachments are separated only by "|", because file paths may contain commas or
        ' semicolons. The XML reader joins multiple AttachmentPath elements with the same
        ' character.
        Dim arrAtt As String() = strAttachment.Split(delimiters2, StringSplitOptions.RemoveEmptyEntries)

        Dim mail As New MailMessage
        Dim smtp As New SmtpClient
        Try
            ' enable/disable credentials for anon
            With smtp
                .EnableSsl = boolEnableSSL ' this determines if TLS is used or not
                ' Credentials are set only when a password is given; otherwise the client is left
                ' with its defaults. With a password but no username, the sender address is used
                ' as the login name.
                If Not strPassword.Equals(String.Empty) Then
                    If Not strUsername.Equals(String.Empty) Then
                        .Credentials = New NetworkCredential(strUsername, strPassword)
                    Else
                        .Credentials = New NetworkCredential(strFromAddress, strPassword)
                    End If
                End If
                .Host = strSMTPServer
                If Not strServerPort.Equals(String.Empty) Then
                    ' A non-numeric port makes CInt throw, which lands in the Catch below and
                    ' yields retCode 1. An empty port keeps the client's default.
                    .Port = CInt(strServerPort)
                End If
            End With


            With mail
                'use "High, Low" to set priority
                If priority.ToLower = "high" Then
                    .Priority = MailPriority.High
                    ' Besides MailPriority, three header forms are added so that mail programs
                    ' reading any one of them show the same importance.
                    .Headers.Add("X-priority", "1 (Highest)")
                    .Headers.Add("X-MSMail-Priority", "High")
                    .Headers.Add("Importance", "High")
                ElseIf priority.ToLower = "low" Then
                    .Priority = MailPriority.Low
                    .Headers.Add("X-priority", "5 (Low)")
                    .Headers.Add("X-MSMail-Priority", "Low")
                    .Headers.Add("Importance", "Low")
                End If

                .IsBodyHtml = HTMLEmail

                If Not (enc = "") Then
                    ' An unknown encoding name makes GetEncoding throw, so the whole send fails
                    ' with retCode 1.
                    mail.BodyEncoding = System.Text.Encoding.GetEncoding(enc)
                End If


                ' The sender address is always required: an empty or malformed address makes
                ' MailAddress throw before anything is sent.
                If Not strFromName.Equals(String.Empty) Then
                    .From = New MailAddress(strFromAddress, strFromName)
                Else
                    .From = New MailAddress(strFromAddress)
                End If

                ' Only one reply-to address is supported; this value is not split on delimiters.
                If Not strReplyTo.Equals(String.Empty) Then
                    .ReplyToList.Add(New MailAddress(strReplyTo))
                End If

                For Each item As String In arrTo
                    If Not item.Replace(" ", "") = "" Then
                        .To.Add(New MailAddress(item.Replace(" ", "")))
                    End If
                Next
                For Each item As String In arrCC
                    If Not item.Replace(" ", "") = "" Then
                        .CC.Add(New MailAddress(item.Replace(" ", "")))
                    End If
                Next
                For Each item As String In arrBCC
                    If Not item.Replace(" ", "") = "" Then
                        .Bcc.Add(New MailAddress(item.Replace(" ", "")))
                    End If
                Next

                If RequestReceipt = True Then
                    ' Both receipt headers point at the sender address, whatever the reply-to is.
                    .Headers.Add("Disposition-Notification-To", strFromAddress)
                    .Headers.Add("Return-Receipt-To", strFromAddress)
                End If

                If messageid = True Then
                    .Headers.Add("Message-Id", String.Format("<{0}@{1}>", Guid.NewGuid().ToString, strSMTPServer))
                End If


                ' Each "|"-separated piece is either a single file or, if it contains "*", a
                ' pattern expanded by fGetAllFiles. A missing single file makes Attachment throw
                ' and fails the send, while a pattern that matches nothing just adds no files.
                If Not (strAttachment = "") Then
                    Dim att As Attachment
                    Dim attList As List(Of String)
                    For Each item As String In arrAtt
                        If Not item.Replace(" ", "") = "" Then
                            If item.Contains("*") Then             ' if filename contains a "*" then assume wildcard mode to add multiple files
                                attList = fGetAllFiles(item)
                                For Each attfile As String In attList
                                    ' The content type follows the pattern's extension. Because
                                    ' fGetAllFiles returns only files whose extension equals the
                                    ' pattern's, every match shares it, and only a
                                    ' lowercase-compared ".pdf" gets application/pdf.
                                    Dim fileExt As String = System.IO.Path.GetExtension(item)
                                    If fileExt.ToLower = ".pdf" Then
                                        att = New Attachment(attfile, "application/pdf")
                                    Else
                                        att = New Attachment(attfile, "application/octet-stream")
                                    End If
                                    ' Sets the name recipients see to the bare file name, without
                                    ' the folder path.
                                    att.Name = System.IO.Path.GetFileName(attfile)
                                    .Attachments.Add(att)
                                Next
                            Else
                                Dim fileExt As String = System.IO.Path.GetExtension(item)
                                If fileExt.ToLower = ".pdf" Then
                                    att = New Attachment(item, "application/pdf")
                                Else
                                    att = New Attachment(item, "application/octet-stream")
                                End If
                                att.Name = System.IO.Path.GetFileName(item)
                                .Attachments.Add(att)
                            End If
                        End If
                    Next
                End If


                .Subject = strSubject

                ' HTML mode sends two alternate views and no plain Body. The plain-text view is
                ' added first and the HTML view last, which follows the multipart/alternative rule
                ' that the last part is the preferred one.
                If HTMLEmail Then
                    Dim PlainText As String

                    ' START - Needed to ban HTML to Plain Text.
                    ' ... then you can simply use a dedicated View for plain text!!!!                    
                    PlainText = HTMLToText(strBody)
                    ' The plain text comes from the raw body, not from the newline-converted text,
                    ' so HTMLToText sees the original markup. A Nothing encoding leaves the view's
                    ' encoding to the library.
                    Dim bodyView As AlternateView = AlternateView.CreateAlternateViewFromString(PlainText, Nothing, "text/plain")
                    mail.AlternateViews.Add(bodyView)

                    ' END - Needed to ban HTML to Plain Text.

                    Dim strEmailBody As String = strBody
                    ' When the flag is off, only CR+LF pairs become <br />; a lone LF or CR stays
                    ' as it is.
                    If DontReplaceNewLine Then ' user wants to maintain own whitespace within file
                        strEmailBody = strBody
                    Else
                        strEmailBody = strBody.Replace(vbCrLf, "<br />")
                    End If

                    ' START - convert body text to HTML output.
                    Dim strHTML As String = ""
                    ' Wrapper tags are added only when the raw body lacks them. The checks are
                    ' exact and case-sensitive, so "<HTML>" or "<html lang=...>" do not count, and
                    ' the wrapper is still added.
                    If strBody.IndexOf("!doctype") = -1 Then strHTML = strHTML & "<!doctype html public ""-//w3c//dtd html 4.0 transitional//en"">" & Environment.NewLine
                    If strBody.IndexOf("<html>") = -1 Then strHTML = strHTML & "<html>" & Environment.NewLine
                    If strBody.IndexOf("<body") = -1 Then strHTML = strHTML & "<body bgcolor=""#FFFFFF"">" & Environment.NewLine

                    ' replace newlines in plain-text with html breaks to help the formatting
                    strHTML = strHTML & strEmailBody

                    ' The closing tags follow the same rule as the opening checks, but each is
                    ' tested on its own. A body that has <html> but not </html> gets only the
                    ' closing tag added.
                    If strBody.IndexOf("</body>") = -1 Then strHTML = strHTML & "</body>" & Environment.NewLine
                    If strBody.IndexOf("</html>") = -1 Then strHTML = strHTML & "</html>"

                    ' Advanced way to do text AND HTML
                    Dim html As AlternateView
                    html = AlternateView.CreateAlternateViewFromString(strHTML, Nothing, "text/html")

                    ' Add the HTML view
                    mail.AlternateViews.Add(html)
                    ' END - convert body text to HTML output.
                Else
                    ' In plain-text mode the body is sent as given, and the newline flag has no
                    ' effect.
                    .Body = strBody
                End If
            End With

            ' Delivery happens here. retCode becomes 0 only if nothing above threw.
            smtp.Send(mail)
            retCode = 0

        Catch ex As Exception
            ' Try simple error message first ------------
            If Not ex.InnerException Is Nothing Then
                ' The inner exception is usually the more specific network or authentication
                ' cause, so it is put first.
                strError = ex.InnerException.Message & vbNewLine & vbNewLine & ex.Message
            Else
                ' Without an inner exception, a fixed phrase in the message is swapped for a hint
                ' to check the username and password.
                strError = ex.Message.Replace(" Learn more at                              ", vbNewLine & vbNewLine & "Check your username and password.")
            End If
            ' The error box appears in interactive use, and also in silent mode when the test
            ' option is exactly "true" (case-sensitive).
            If (SilentMode = False Or CLI_TEST = "true") Then
                Beep()
                MsgBox(strError & vbNewLine & vbNewLine & "Check all settings and try again.", vbOKOnly, "umm.. something went wrong...")
            End If
            retCode = 1
        Finally
            ' Disposing the message also releases the attachment files it opened.
            mail.Dispose()
            smtp.Dispose()
        End Try
        ' A log line is written for both success and failure, but only when a log path was given.
        If Not LogPath = "" Then
            Dim LogText As String = "Success"
            If retCode = 1 Then
                LogText = "Failure"
            End If
            ' The time stamp uses the current culture's default date and time format.
            Dim NewLogLine As String = Now.ToString & " - " & LogText
            NewLogLine = NewLogLine & " - SendTo: """ & strTo & """ - CC: """ & strCC & """"
            NewLogLine = NewLogLine & " - BCC: """ & strBCC & """ - Subject: """ & strSubject & """"
            If Not (strAttachment = "") Then
                Dim LogAttName As String = ""
                ' Patterns are expanded again here, so the listed names reflect the files found at
                ' logging time. Each name is followed by ", ".
                NewLogLine = NewLogLine & " - Attachments: """
                Dim attList As List(Of String)
                For Each item As String In arrAtt
                    If Not item.Replace(" ", "") = "" Then
                        If item.Contains("*") Then             ' if filename contains a "*" then assume wildcard mode to add multiple files
                            attList = fGetAllFiles(item)
                            For Each attfile As String In attList
                                LogAttName = System.IO.Path.GetFileName(attfile)
                                NewLogLine = NewLogLine & LogAttName & ", "
                            Next
                        Else
                            LogAttName = System.IO.Path.GetFileName(item)
                            NewLogLine = NewLogLine & LogAttName & ", "
                        End If
                    End If
                Next
                Dim delimitChars As Char() = {","c, " "c}
                ' Removes the trailing ", " left by the last name. Because TrimEnd strips any run
                ' of trailing commas and spaces, it can also shorten a name that ends in those
                ' characters.
                NewLogLine = NewLogLine.TrimEnd(delimitChars)
                NewLogLine = NewLogLine & """"
            End If
            If Not strError = "" Then NewLogLine = NewLogLine & " - " & strError
            ' A logging error ends the whole program inside sWriteToLog, so nothing below runs in
            ' that case.
            sWriteToLog(NewLogLine, LogPath, LogFileSize, LogFilesToKeep)
        End If

        ' TestSettings is true only for sends started from the settings form. The silent path
        ' always passes False.
        If TestSettings = True And retCode = 0 Then
            Dim result As DialogResult
            result = MsgBox("Email successfully delivered." & System.Environment.NewLine & System.Environment.NewLine & "Save settings now?", vbYesNo, "Email delivered!")
            If result = DialogResult.Yes Then
                ' Saving happens only after a successful test send and the user's Yes.
                frmSetSettings.sSaveSettingsToXML()
            End If
        End If

        ' Confirms success for a command-line test run, and reminds the user that the test option
        ' causes this prompt.
        If (CLI_TEST = "true" And TestSettings = False And retCode = 0) Then
            MsgBox("Email successfully delivered." & System.Environment.NewLine & System.Environment.NewLine & "Remove the ""/test"" from the CLI string to prevent this message from appearing again.", vbOKOnly, "Email delivered!")
        End If
    End Sub
    ''' <summary>
    ''' Expands a single-"*" pattern into full file paths. The folder is everything up to the last
    ''' backslash; the name part is the text between that backslash and the last "*"; the extension
    ''' comes from Path.GetExtension. For "C:\Out\rep*x.pdf", the folder is "C:\Out\", the name is
    ''' "rep" and the extension is ".pdf"; the "x" is not used. A file matches when its extension
    ''' equals ".pdf" exactly and its name contains "rep" anywhere. Any exception, such as a pattern
    ''' with no backslash, which gives an empty folder path, returns what was collected so far,
    ''' usually an empty list.
    ''' </summary>
    Function fGetAllFiles(ByVal fullPath As String) As List(Of String)

        Dim filesDetails As New List(Of String)
        Dim file_SearchPath_And_Extension As String = fullPath
        Try
            Dim file_Search_Path As String = file_SearchPath_And_Extension.Substring(0, file_SearchPath_And_Extension.LastIndexOf("\") + 1)
            Dim file_name_extension As String = System.IO.Path.GetExtension(fullPath)
            ' Counts the characters between the last backslash and the last "*". In
            ' "C:\Out\rep*x.pdf" that is 10 - 7 = 3, so the name part is "rep".
            Dim nbr_of_char As Int16 = file_SearchPath_And_Extension.LastIndexOf("*") - (file_SearchPath_And_Extension.LastIndexOf("\") + 1)
            Dim file_name As String = file_SearchPath_And_Extension.Substring(file_SearchPath_And_Extension.LastIndexOf("\") + 1, nbr_of_char)
            'Create Directory Info object for the top folder.        
            Dim dir As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(file_Search_Path)
            ' A missing folder is not an error here; the list simply comes back empty.
            If dir.Exists Then
                Dim Files As IO.FileInfo() = dir.GetFiles()
                Dim file As IO.FileInfo
                For Each file In Files
                    ' The extension comparison is ordinal and case-sensitive, so ".PDF" files do
                    ' not match a ".pdf" pattern.
                    If System.IO.Path.GetExtension(file.Name) = file_name_extension Then
                        If file.ToString.Contains(file_name) Then
                            ' Paths are rebuilt from the search folder and the file name, so they
                            ' are relative if the pattern was relative.
                            filesDetails.Add(file_Search_Path & file.Name)
                        End If
                    End If
                Next
            End If


        Catch ex As Exception

        End Try
        Return filesDetails
    End Function

    ''' <summary>
    ''' Silent-mode driver. It starts from defaults, loads the optional XML settings, replaces them
    ''' with any non-empty command-line values, fills placeholders, sends once, and then ends the
    ''' process with retCode. Because it ends in Environment.Exit, callers never get control back.
    ''' </summary>
    Sub sSendSilentEmailFromCLI()
        Dim strEmailTo As String = ""
        Dim strEmailCC As String = ""
        Dim strEmailBCC As String = ""
        Dim strEmailReplyTo As String = ""
        Dim strEmailAttachment As String = ""
        Dim strEmailFrom As String = ""
        Dim strFromName As String = ""
        Dim strEmailSubject As String = ""
        Dim strEmailBody As String = ""
        Dim HTMLEmail As Boolean = False
        Dim boolEnableSSL As Boolean = False
        Dim strSMTPServer As String = ""
        Dim strServerPort As String = ""
        Dim strUserName As String = ""
        Dim strPassword As String = ""
        Dim ObscurePass As Boolean = False
        Dim strEnc As String = ""
        Dim boolRequestReceipt As Boolean = False
        ' In silent mode the default keeps the body's own line breaks in HTML; only the XML or a
        ' command-line "false" changes that.
        Dim boolDontReplaceNewLine As Boolean = True
        Dim strLogPath As String = ""
        Dim strPriority As String = ""
        Dim boolAddMessageID As Boolean = False
        ' XML settings are read only when the xml option was given. All later steps still run if
        ' it was not.
        If Not (CLI_XML = "") Then
            Try
                Dim xmlDoc As XmlDocument = New XmlDocument()
                ' Clearing the resolver keeps Load from fetching external resources such as DTDs
                ' or entities named in the file.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.Load(CLI_XML)
                Dim nodelist As XmlNodeList
                nodelist = xmlDoc.GetElementsByTagName("SwithMailSettings")
                ' Without a SwithMailSettings element nothing is sent and the program exits with 1.
                If nodelist.Count = 0 Then
                    Environment.Exit(1)
                End If
                ' GetElementsByTagName searches the whole document at any depth. When a tag
                ' appears more than once, the loop keeps the last one's text.
                nodelist = xmlDoc.GetElementsByTagName("FromName")
                For Each node As XmlElement In nodelist
                    strFromName = node.InnerText
                Next
                nodelist = xmlDoc.GetElementsByTagName("FromAddress")
                For Each node As XmlElement In nodelist
                    strEmailFrom = node.InnerText
                Next
                nodelist = xmlDoc.GetElementsByTagName("Username")
                For Each node As XmlElement In nodelist
                    strUserName = node.InnerText
                Next
                nodelist = xmlDoc.GetElementsByTagName("Password")
                For Each node As XmlElement In nodelist
                    strPassword = node.InnerText
                Next
                nodelist = xmlDoc.GetElementsByTagName("ObscurePassword")
                For Each node As XmlElement In nodelist
                    ' CBool accepts "True"/"False" in any case and numeric text. Any other text
                    ' throws, and the Catch below then skips every setting read after that point,
                    ' keeping the ones already read.
                    ObscurePass = CBool(node.InnerText)
                Next
                ' Runs after both Password and ObscurePassword were read, so their order in the
                ' file does not matter.
                If ObscurePass = True Then
                    strPassword = cryptoHelper.decryptString(strPassword)
                End If
                '   _______________________ MAIL SERVER OPTIONS ______________
                nodelist = xmlDoc.GetElementsByTagName("MailServer")
                For Each node As XmlElement In nodelist
                    strSMTPServer = node.InnerText
                Next
                nodelist = xmlDoc.GetElementsByTagName("MailServerPort")
                For Each node As XmlElement In nodelist
                    strServerPort = node.InnerText
                Next
                nodelist = xmlDoc.GetElementsByTagName("SSL")
                For Each node As XmlElement In nodelist
                    boolEnableSSL = CBool(node.InnerText)
                Next
                nodelist = xmlDoc.GetElementsByTagName("RequestReceipt")
                For Each node As XmlElement In nodelist
                    boolRequestReceipt = CBool(node.InnerText)
                Next
                nodelist = xmlDoc.GetElementsByTagName("MessageID")
                For Each node As XmlElement In nodelist
                    boolAddMessageID = CBool(node.InnerText)
                Next

                nodelist = xmlDoc.GetElementsByTagName("Encoding")
                For Each node As XmlElement In nodelist
                    strEnc = node.InnerText
                Next

                ' _____________ EMAIL OPTIONS ______________________
                nodelist = xmlDoc.GetElementsByTagName("To")
                For Each node As XmlElement In nodelist
                    strEmailTo = node.InnerText
                Next
                nodelist = xmlDoc.GetElementsByTagName("CC")
                For Each node As XmlElement In nodelist
                    strEmailCC = node.InnerText
                Next
                nodelist = xmlDoc.GetElementsByTagName("BCC")
                For Each node As XmlElement In nodelist
                    strEmailBCC = node.InnerText
                Next
                nodelist = xmlDoc.GetElementsByTagName("ReplyTo")
                For Each node As XmlElement In nodelist
                    strEmailReplyTo = node.InnerText
                Next
                nodelist = xmlDoc.GetElementsByTagName("Subject")
                For Each node As XmlElement In nodelist
                    strEmailSubject = node.InnerText
                Next
                ' Counts elements so that the first path is taken as is and each later one is
                ' joined with "|". Two elements "a.pdf" and "b.txt" give "a.pdf|b.txt", which
                ' SendMail splits again.
                Dim i As Integer = 1
                nodelist = xmlDoc.GetElementsByTagName("AttachmentPath")
                For Each node As XmlElement In nodelist
                    If i = 1 Then
                        strEmailAttachment = node.InnerText
                    Else
                        strEmailAttachment = strEmailAttachment & "|" & node.InnerText
                    End If
                    i += 1
                Next
                nodelist = xmlDoc.GetElementsByTagName("HTML")
                For Each node As XmlElement In nodelist
                    HTMLEmail = CBool(node.InnerText)
                Next
                nodelist = xmlDoc.GetElementsByTagName("DontReplaceNewLine")
                For Each node As XmlElement In nodelist
                    boolDontReplaceNewLine = CBool(node.InnerText)
                Next
                nodelist = xmlDoc.GetElementsByTagName("Body")
                For Each node As XmlElement In nodelist
                    strEmailBody = node.InnerText
                Next
                nodelist = xmlDoc.GetElementsByTagName("BodyTxtFile")
                For Each node As XmlElement In nodelist
                    ' A non-empty BodyTxtFile replaces any Body element's text. If the file cannot
                    ' be read, GetFileContents returns the error message, which then becomes the
                    ' body.
                    If Not node.InnerText = "" Then
                        strEmailBody = GetFileContents(node.InnerText)
                    End If
                Next
                nodelist = xmlDoc.GetElementsByTagName("Log")
                For Each node As XmlElement In nodelist
                    ' The text "true" (any case) selects a fixed log file name in the current
                    ' directory. Any other text is used as the log path, and an empty element
                    ' leaves logging off.
                    If Not node.InnerText.ToLower = "true" Then
                        strLogPath = node.InnerText
                    Else
                        strLogPath = System.IO.Directory.GetCurrentDirectory & "\SwithMailLog.txt"
                    End If
                Next
                nodelist = xmlDoc.GetElementsByTagName("Priority")
                For Each node As XmlElement In nodelist
                    strPriority = node.InnerText
                Next
            Catch ex As Exception
                'do nothing

            End Try
        End If

        ' Command-line values override XML only when non-empty, so an option cannot be used to
        ' clear a value that the XML set.
        If Not CLI_Server = "" Then strSMTPServer = CLI_Server
        If Not CLI_Port = "" Then strServerPort = CLI_Port
        If Not CLI_Username = "" Then strUserName = CLI_Username
        If Not CLI_Password = "" Then strPassword = CLI_Password
        If Not CLI_ToAddress = "" Then strEmailTo = CLI_ToAddress
        If Not CLI_CC = "" Then strEmailCC = CLI_CC
        If Not CLI_BCC = "" Then strEmailBCC = CLI_BCC
        If Not CLI_ReplyTo = "" Then strEmailReplyTo = CLI_ReplyTo
        If Not CLI_Attachment = "" Then strEmailAttachment = CLI_Attachment
        If Not CLI_FromAddress = "" Then strEmailFrom = CLI_FromAddress
        If Not CLI_FromName = "" Then strFromName = CLI_FromName
        If Not CLI_Subject = "" Then strEmailSubject = CLI_Subject
        If Not CLI_Body = "" Then strEmailBody = CLI_Body
        ' Boolean options change the setting only for "true" or "false", ignoring case. Any other
        ' text leaves the XML or default value.
        If Not CLI_RequestReceipt = "" Then
            If CLI_RequestReceipt.ToLower = "true" Then
                boolRequestReceipt = True
            ElseIf CLI_RequestReceipt.ToLower = "false" Then
                boolRequestReceipt = False
            End If
        End If
        If Not CLI_DontReplaceNewLine = "" Then
            If CLI_DontReplaceNewLine.ToLower = "true" Then
                boolDontReplaceNewLine = True
            ElseIf CLI_DontReplaceNewLine.ToLower = "false" Then
                boolDontReplaceNewLine = False
            End If
        End If
        ' A body file from the command line wins over both the XML body and the body option,
        ' because it is applied after them.
        If Not CLI_BodyTxt = "" Then
            strEmailBody = GetFileContents(CLI_BodyTxt)
        End If
        If Not CLI_HTML = "" Then
            If CLI_HTML.ToLower = "true" Then
                HTMLEmail = True
            ElseIf CLI_HTML.ToLower = "false" Then
                HTMLEmail = False
            End If
        End If
        ' Placeholders are replaced, ignoring case, only in subject, body and sender name;
        ' recipients and attachments are untouched. For example, "Report %PARAM1%" with p1=Sales
        ' gives "Report Sales". A placeholder with no value given stays as literal text.
        If Not CLI_Param1 = "" Then
            strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%Param1%"), CLI_Param1, RegexOptions.IgnoreCase)
            strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%Param1%"), CLI_Param1, RegexOptions.IgnoreCase)
            strFromName = Regex.Replace(strFromName, Regex.Escape("%Param1%"), CLI_Param1, RegexOptions.IgnoreCase)
        End If
        If Not CLI_Param2 = "" Then
            strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%Param2%"), CLI_Param2, RegexOptions.IgnoreCase)
            strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%Param2%"), CLI_Param2, RegexOptions.IgnoreCase)
            strFromName = Regex.Replace(strFromName, Regex.Escape("%Param2%"), CLI_Param2, RegexOptions.IgnoreCase)
        End If
        If Not CLI_Param3 = "" Then
            strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%Param3%"), CLI_Param3, RegexOptions.IgnoreCase)
            strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%Param3%"), CLI_Param3, RegexOptions.IgnoreCase)
            strFromName = Regex.Replace(strFromName, Regex.Escape("%Param3%"), CLI_Param3, RegexOptions.IgnoreCase)
        End If
        If Not CLI_Param4 = "" Then
            strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%Param4%"), CLI_Param4, RegexOptions.IgnoreCase)
            strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%Param4%"), CLI_Param4, RegexOptions.IgnoreCase)
            strFromName = Regex.Replace(strFromName, Regex.Escape("%Param4%"), CLI_Param4, RegexOptions.IgnoreCase)
        End If
        If Not CLI_Param5 = "" Then
            strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%Param5%"), CLI_Param5, RegexOptions.IgnoreCase)
            strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%Param5%"), CLI_Param5, RegexOptions.IgnoreCase)
            strFromName = Regex.Replace(strFromName, Regex.Escape("%Param5%"), CLI_Param5, RegexOptions.IgnoreCase)
        End If
        If Not CLI_Param6 = "" Then
            strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%Param6%"), CLI_Param6, RegexOptions.IgnoreCase)
            strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%Param6%"), CLI_Param6, RegexOptions.IgnoreCase)
            strFromName = Regex.Replace(strFromName, Regex.Escape("%Param6%"), CLI_Param6, RegexOptions.IgnoreCase)
        End If
        If Not CLI_Param7 = "" Then
            strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%Param7%"), CLI_Param7, RegexOptions.IgnoreCase)
            strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%Param7%"), CLI_Param7, RegexOptions.IgnoreCase)
            strFromName = Regex.Replace(strFromName, Regex.Escape("%Param7%"), CLI_Param7, RegexOptions.IgnoreCase)
        End If
        If Not CLI_Param8 = "" Then
            strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%Param8%"), CLI_Param8, RegexOptions.IgnoreCase)
            strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%Param8%"), CLI_Param8, RegexOptions.IgnoreCase)
            strFromName = Regex.Replace(strFromName, Regex.Escape("%Param8%"), CLI_Param8, RegexOptions.IgnoreCase)
        End If
        If Not CLI_Param9 = "" Then
            strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%Param9%"), CLI_Param9, RegexOptions.IgnoreCase)
            strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%Param9%"), CLI_Param9, RegexOptions.IgnoreCase)
            strFromName = Regex.Replace(strFromName, Regex.Escape("%Param9%"), CLI_Param9, RegexOptions.IgnoreCase)
        End If
        ' The built-in placeholders are always replaced, whether or not any parameters were given.
        ' Each call reads the clock on its own.
        strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%now%"), Now.ToString(), RegexOptions.IgnoreCase)
        strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%now%"), Now.ToString(), RegexOptions.IgnoreCase)
        strFromName = Regex.Replace(strFromName, Regex.Escape("%now%"), Now.ToString(), RegexOptions.IgnoreCase)
        strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%computername%"), Environment.MachineName, RegexOptions.IgnoreCase)
        strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%computername%"), Environment.MachineName, RegexOptions.IgnoreCase)
        strFromName = Regex.Replace(strFromName, Regex.Escape("%computername%"), Environment.MachineName, RegexOptions.IgnoreCase)
        strEmailSubject = Regex.Replace(strEmailSubject, Regex.Escape("%username%"), Environment.UserName, RegexOptions.IgnoreCase)
        strEmailBody = Regex.Replace(strEmailBody, Regex.Escape("%username%"), Environment.UserName, RegexOptions.IgnoreCase)
        strFromName = Regex.Replace(strFromName, Regex.Escape("%username%"), Environment.UserName, RegexOptions.IgnoreCase)

        ' An encoding name from the command line replaces the XML one. SendMail passes it to
        ' Encoding.GetEncoding.
        If CLI_Enc <> "" Then strEnc = CLI_Enc

        If Not CLI_SSL = "" Then
            If CLI_SSL.ToLower = "true" Then
                boolEnableSSL = True
            ElseIf CLI_SSL.ToLower = "false" Then
                boolEnableSSL = False
            End If
        End If

        ' Same rule as the XML Log element: "true" means the default file in the current
        ' directory, and any other text is a path.
        If Not CLI_Log = "" Then
            If Not CLI_Log.ToLower = "true" Then
                strLogPath = CLI_Log
            Else
                strLogPath = System.IO.Directory.GetCurrentDirectory & "\SwithMailLog.txt"
            End If
        End If

        If Not CLI_MessageID = "" Then
            If CLI_MessageID.ToLower = "true" Then
                boolAddMessageID = True
            ElseIf CLI_MessageID.ToLower = "false" Then
                boolAddMessageID = False
            End If
        End If

        ' Priority text is passed on as is; SendMail acts only on high or low.
        If Not CLI_Priority = "" Then
            strPriority = CLI_Priority
        End If
        ' TestSettings is always False here, so the save-settings prompt never appears in silent
        ' mode.
        SendMail(strEmailTo, strEmailCC, strEmailBCC, strEmailReplyTo, strEmailAttachment, strEmailFrom, strUserName, strPassword, strFromName, boolEnableSSL, strSMTPServer, strServerPort, strEmailSubject, strEmailBody, HTMLEmail, strEnc, boolRequestReceipt, boolDontReplaceNewLine, False, strLogPath, strPriority, boolAddMessageID)

        ' Ends the process with 0 or 1 from SendMail, before the form would ever be shown.
        Environment.Exit(retCode)

    End Sub
    ''' <summary>
    ''' Reads a whole file using the system's default encoding. On any failure, the exception
    ''' message is both stored in ErrInfo and returned as the content, so a caller using only the
    ''' return value receives the error text as if it were the file.
    ''' </summary>
    Function GetFileContents(
        FullPath As String,
        Optional ByRef ErrInfo As String = "") _
    As String
        Dim strContents As String
        Dim objReader As StreamReader
        Try

            objReader = New StreamReader(FullPath, System.Text.Encoding.Default)

            strContents = objReader.ReadToEnd()

            objReader.Close()
            Return strContents
        Catch Ex As Exception
            ErrInfo = Ex.Message
            Return Ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Makes a plain-text copy of an HTML body with a series of regex passes. It flattens
    ''' whitespace, drops head, script and style blocks, turns layout tags into tabs and breaks,
    ''' strips the remaining tags, and maps a few entities. If any step throws, the original text is
    ''' returned unchanged.
    ''' </summary>
    Private Function HTMLToText(ByVal source As String) As String
        Try
            ' Source line breaks are turned into spaces, so that only the HTML tags decide where
            ' breaks go in the output.
            Dim stringText As String = source.Replace(ControlChars.Cr, " ")

            stringText = stringText.Replace(ControlChars.Lf, " ")
            stringText = stringText.Replace(ControlChars.Tab, String.Empty)

            ' Collapses runs of spaces, so "a    b" becomes "a b" before the tag patterns run.
            stringText = Regex.Replace(stringText, "( )+", " ")

            ' ------- remove inside of <head> and <script>
            stringText = Regex.Replace(stringText, "<( )*head([^>])*>", "<head>", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "(<( )*(/)( )*head( )*>)", "</head>", RegexOptions.IgnoreCase)
            ' Because line breaks are already gone, .* spans the whole text. Being greedy, it
            ' removes everything from the first <head> to the last </head>.
            stringText = Regex.Replace(stringText, "(<head>).*(</head>)", String.Empty, RegexOptions.IgnoreCase)

            stringText = Regex.Replace(stringText, "<( )*script([^>])*>", "<script>", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "(<( )*(/)( )*script( )*>)", "</script>", RegexOptions.IgnoreCase)
            ' -------
            stringText = Regex.Replace(stringText, "(<script>).*(</script>)", String.Empty, RegexOptions.IgnoreCase)

            ' ------- remove <style></style> tags
            stringText = Regex.Replace(stringText, "<( )*style([^>])*>", "<style>", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "(<( )*(/)( )*style( )*>)", "</style>", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "(<style>).*(</style>)", String.Empty, RegexOptions.IgnoreCase)
            ' -------

            stringText = Regex.Replace(stringText, "<( )*td([^>])*>", ControlChars.Tab, RegexOptions.IgnoreCase)

            ' Matches only <br> with optional spaces; a self-closing "<br />" is not matched here
            ' and is removed by the generic tag pass below.
            stringText = Regex.Replace(stringText, "<( )*br( )*>", ControlChars.Cr, RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "<( )*li( )*>", ControlChars.Cr, RegexOptions.IgnoreCase)
            ' The p pattern allows any characters after "p", so it also matches other tags that
            ' begin with p, such as <pre>.
            stringText = Regex.Replace(stringText, "<( )*div([^>])*>", ControlChars.Cr & ControlChars.Cr, RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "<( )*tr([^>])*>", ControlChars.Cr & ControlChars.Cr, RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "<( )*p([^>])*>", ControlChars.Cr & ControlChars.Cr, RegexOptions.IgnoreCase)

            ' Any tag still left, including closing tags, is removed without leaving a space.
            stringText = Regex.Replace(stringText, "<[^>]*>", String.Empty, RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "&nbsp;", " ", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "&bull;", " * ", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "&lsaquo;", "<", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "&rsaquo;", ">", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "&trade;", "(tm)", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "&frasl;", "/", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "&lt;", "<", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "&gt;", ">", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "&copy;", "(c)", RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "&reg;", "(r)", RegexOptions.IgnoreCase)
            ' Remove all others.
            stringText = Regex.Replace(stringText, "&(.{2,6});", String.Empty, RegexOptions.IgnoreCase)

            ' make line breaking consistent
            stringText = stringText.Replace(ControlChars.Lf, ControlChars.Cr)

            ' Remove extra line breaks and tabs:
            ' replace over 2 breaks with 2 and over 4 tabs with 4. 
            ' Prepare first to remove any whitespace in between the escaped characters
            stringText = Regex.Replace(stringText, "(" & ControlChars.Cr & ")( )+(" & ControlChars.Cr & ")", ControlChars.Cr & ControlChars.Cr, RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "(" & ControlChars.Tab & ")( )+(" & ControlChars.Tab & ")", ControlChars.Tab & ControlChars.Tab, RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "(" & ControlChars.Tab & ")( )+(" & ControlChars.Cr & ")", ControlChars.Tab & ControlChars.Cr, RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "(" & ControlChars.Cr & ")( )+(" & ControlChars.Tab & ")", ControlChars.Cr & ControlChars.Tab, RegexOptions.IgnoreCase)
            ' A line holding only tabs becomes an empty line, and leading tabs after a break are
            ' cut to one.
            stringText = Regex.Replace(stringText, "(" & ControlChars.Cr & ")(" & ControlChars.Tab & ")+(" & ControlChars.Cr & ")", ControlChars.Cr & ControlChars.Cr, RegexOptions.IgnoreCase)
            stringText = Regex.Replace(stringText, "(" & ControlChars.Cr & ")(" & ControlChars.Tab & ")+", ControlChars.Cr & ControlChars.Tab, RegexOptions.IgnoreCase)

            ' Remove any tabs that are longer than 4 and any breaks longer than 2
            Dim crPtn As String = ControlChars.Cr & ControlChars.Cr & ControlChars.Cr
            Dim tbPtn As String = ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab
            For tm As Integer = 0 To stringText.Length - 1
                stringText = stringText.Replace(crPtn, ControlChars.Cr & ControlChars.Cr)
                stringText = stringText.Replace(tbPtn, ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab)
                crPtn = crPtn & ControlChars.Cr
                tbPtn = tbPtn & ControlChars.Tab
            Next

            Return stringText

        Catch
            ' Any regex or string failure falls back to the unconverted source, so the plain-text
            ' view is never missing.
            Return source
        End Try
    End Function

    ''' <summary>
    ''' Appends one line to the log, rotating first by size. If the file exists and is larger than
    ''' max_size, copy .num_backups is deleted, each .i is renamed to .i+1 from the highest down,
    ''' and the live file becomes .1; the new line then starts a fresh file. With log.txt and three
    ''' backups: delete log.txt.3, move .2 to .3, move .1 to .2, and move log.txt to log.txt.1. The
    ''' check runs before appending, so a file can grow past the limit by one line.
    ''' </summary>
    Private Sub sWriteToLog(ByVal new_text As String,
ByVal file_name As String,
ByVal max_size As Long,
ByVal num_backups As Integer)
        ' See if the file exists.
        Try
            Dim file_info As New FileInfo(file_name)
            If file_info.Exists Then
                ' The file exists. Is it too big?
                If file_info.Length > max_size Then
                    ' The file is too big. Archive it.
                    If File.Exists(file_name & "." & num_backups.ToString) Then
                        File.Delete(file_name & "." & num_backups.ToString)
                    End If
                    ' The renames go from the highest number down, so no move targets a name that
                    ' still exists.
                    For i As Integer = num_backups - 1 To 1 Step -1
                        If File.Exists(file_name & "." & i.ToString) Then
                            File.Move(file_name & "." & i.ToString,
                            file_name & "." & (i + 1).ToString)

                        End If
                    Next i
                    File.Move(file_name, file_name & ".1")
                End If
            End If
            ' Append the data to the file.
            File.AppendAllText(file_name, new_text & vbCrLf)
        Catch ex As Exception

            ' Any logging failure shows the message window and waits on it; the program ends when it
            ' is closed, by its OK button, by its countdown or by the user, with retCode as its exit
            ' code.
            frmMsgBox.TextToShow = ex.Message & vbNewLine & vbNewLine & "The program will end when this window is closed."
            frmMsgBox.TitleToShow = "Error - Path to Log File not found."
            ' Sets the exit code before the modal wait, so it is already in place while the window
            ' is open.
            Environment.ExitCode = retCode
            frmMsgBox.ShowDialog()
            Environment.Exit(retCode)
        End Try

    End Sub


    ''' <summary>
    ''' Opens the settings dialog modally, owned by this form.
    ''' </summary>
    Private Sub btnConfSettings_Click(sender As Object, e As EventArgs) Handles btnConfSettings.Click
        frmSetSettings.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Opens a fixed web address with the shell's default handler.
    ''' </summary>
    Private Sub lnkSellera_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSellera.LinkClicked
        Process.Start("https://www.sellera.com")
    End Sub

    ''' <summary>
    ''' Opens a fixed web address with the shell's default handler.
    ''' </summary>
    Private Sub linkDonate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkDonate.LinkClicked
        Process.Start("https://www.sellera.com/donate/?prod=swithmail")
    End Sub

    ''' <summary>
    ''' Opens a fixed web address with the shell's default handler.
    ''' </summary>
    Private Sub SwithMailOnlineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SwithMailOnlineToolStripMenuItem.Click
        Process.Start("https://swithmail.sellera.com")
    End Sub

    ''' <summary>
    ''' Closing the main form ends the interactive session.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the about dialog modally, owned by this form.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Same effect as the Exit menu item.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        ' Hands the update check to clsCheckForUpdate.Main on the UI thread.
        clsCheckForUpdate.Main()
    End Sub

End Class
