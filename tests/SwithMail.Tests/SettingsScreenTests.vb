Imports System.Reflection

''' <summary>
''' The settings screen (frmSetSettings), through its own code.
''' </summary>
Public Class SettingsScreenTests

    ''' <summary>
    ''' Opens the settings screen, with no file saved last, on a UI thread of the test's own, and
    ''' runs the body on it.
    ''' </summary>
    Private Shared Sub OnSettingsScreen(body As Action(Of SwithMail.frmSetSettings))
        ' A stored path would make the screen ask to load the last file, a modal window that no
        ' body here answers. Clearing it keeps the screen free of that prompt.
        SwithMail.My.MySettings.Default.PathToLastXML = ""
        Ui.Run(Sub()
                   Dim screen As SwithMail.frmSetSettings = SwithMail.My.MyProject.Forms.frmSetSettings
                   screen.Show()
                   ' DoEvents lets the messages queued by Show run before the body reads or sets
                   ' any control.
                   Application.DoEvents()
                   body(screen)
                   screen.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' Calls a private method of the screen that a file dialog stands in front of.
    ''' </summary>
    Private Shared Sub CallPrivate(screen As SwithMail.frmSetSettings, method As String, path As String)
        ' Invoke passes the path as the method's only argument. The named method must be a private
        ' instance method of frmSetSettings that takes one argument. If GetMethod finds none, it
        ' returns Nothing and the call fails.
        GetType(SwithMail.frmSetSettings).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(screen, {path})
    End Sub

    ''' <summary>
    ''' Fill sets every field that Fields reads except cbxObsPW, txtAttachment2, txtAttachment4,
    ''' cbxHTMLEmail, txtBodyTextFile and radPriorityLow. Tests can therefore see those at their
    ''' defaults, and the gap between attachments 1 and 3 stays empty.
    ''' </summary>
    Private Shared Sub Fill(f As SwithMail.frmSetSettings)
        f.txtFromName.Text = "The Sender"
        f.txtFromEmailAddress.Text = "from@example.com"
        f.txtReplyTo.Text = "reply@example.com"
        f.cbxDifUsername.Checked = True
        f.txtUsername.Text = "login"
        f.txtPassword.Text = "pa55word"
        f.txtMailServer.Text = "127.0.0.1"
        f.txtServerPort.Text = "2525"
        f.cbxEnableSSL.Checked = True
        f.txtEncoding.Text = "utf-8"
        f.cbxRequestReceipt.Checked = True
        f.cbxGenerateMessageID.Checked = True
        f.txtToEmailAddress.Text = "to@example.com"
        f.txtCC.Text = "cc@example.com"
        f.txtBCC.Text = "bcc@example.com"
        f.txtAttachment.Text = "a.txt"
        f.txtAttachment3.Text = "c.txt"
        f.cbxNoAutoLineBreak.Checked = True
        f.txtEmailSubject.Text = "The subject"
        f.txtEmailBody.Text = "line1" & vbCrLf & "line2"
        f.radPriorityHigh.Checked = True
        f.cbxLog.Checked = True
        f.txtLogPath.Text = "mail.log"
    End Sub

    ''' <summary>
    ''' The 29 values come in a fixed order, with check states turned into "True" or "False" by
    ''' CStr. The expected arrays in the tests follow this order.
    ''' </summary>
    Private Shared Function Fields(f As SwithMail.frmSetSettings) As String()
        Return {f.txtFromName.Text, f.txtFromEmailAddress.Text, f.txtReplyTo.Text, CStr(f.cbxDifUsername.Checked), f.txtUsername.Text, f.txtPassword.Text,
                CStr(f.cbxObsPW.Checked), f.txtMailServer.Text, f.txtServerPort.Text, CStr(f.cbxEnableSSL.Checked), f.txtEncoding.Text, CStr(f.cbxRequestReceipt.Checked),
                CStr(f.cbxGenerateMessageID.Checked), f.txtToEmailAddress.Text, f.txtCC.Text, f.txtBCC.Text, f.txtAttachment.Text, f.txtAttachment2.Text,
                f.txtAttachment3.Text, f.txtAttachment4.Text, CStr(f.cbxHTMLEmail.Checked), CStr(f.cbxNoAutoLineBreak.Checked), f.txtEmailSubject.Text,
                f.txtEmailBody.Text, f.txtBodyTextFile.Text, CStr(f.radPriorityHigh.Checked), CStr(f.radPriorityLow.Checked), CStr(f.cbxLog.Checked), f.txtLogPath.Text}
    End Function

    <Fact>
    Public Sub SaveThenLoadBringsBackEveryFieldAndRefusesOtherFiles()
        Dim dir As String = Program.NewWorkDir()
        Dim file As String = Path.Combine(dir, "settings.xml")
        Dim saved As String() = Nothing
        OnSettingsScreen(Sub(f)
                             Fill(f)
                             ' These three values are set on top of Fill, so the saved file also
                             ' covers attachment 2, the body file and the obscured password.
                             f.txtAttachment2.Text = "b.txt"
                             f.txtBodyTextFile.Text = "body.txt"
                             f.cbxObsPW.Checked = True
                             saved = Fields(f)
                             ' CreateXML is called directly with the path, standing in for the
                             ' save dialog.
                             CallPrivate(f, "CreateXML", file)
                         End Sub)
        Dim xml As String = System.IO.File.ReadAllText(file)
        ' The test relies on encryptString giving the same text each time for the same input. The
        ' file must hold the encrypted form, and the plain password must appear nowhere in it.
        Assert.Contains("<Password>" & New SwithMail.Security().encryptString("pa55word") & "</Password>", xml)
        Assert.DoesNotContain("pa55word", xml)

        Dim other As String = Path.Combine(dir, "other.xml")
        System.IO.File.WriteAllText(other, "<Settings><FromName>Someone else</FromName><Username /></Settings>")
        Dim shown As List(Of String) = Nothing
        OnSettingsScreen(Sub(f)
                             CallPrivate(f, "sLoadXML", file)
                             ' Loading restores all 29 values exactly as they were saved, and it
                             ' also points the screen at the file it came from.
                             Assert.Equal(saved, Fields(f))
                             Assert.True(f.cbxUseXML.Checked)
                             Assert.Equal(file, f.txtXMLPath.Text)

                             ' Two message boxes are expected over the three loads below. The
                             ' first rejects the file whose root is not a settings root, and the
                             ' second reports the password that does not decrypt. The
                             ' attachment-only file opens none, which the count of 2 checks.
                             shown = Ui.Answer(DialogResult.OK, DialogResult.OK)
                             CallPrivate(f, "sLoadXML", other)
                             ' A rejected file changes no field.
                             Assert.Equal(saved, Fields(f))

                             ' A file with one attachment, which CreateXML writes as one AttachmentPath.
                             System.IO.File.WriteAllText(other, "<SwithMailSettings><AttachmentPath>only.txt</AttachmentPath></SwithMailSettings>")
                             CallPrivate(f, "sLoadXML", other)
                             ' The single path fills the first box. Boxes 2 to 4 are emptied, so
                             ' b.txt from the earlier load is gone.
                             Assert.Equal({"only.txt", "", "", ""}, {f.txtAttachment.Text, f.txtAttachment2.Text, f.txtAttachment3.Text, f.txtAttachment4.Text})

                             ' A stored password that does not decrypt is reported, not loaded.
                             System.IO.File.WriteAllText(other, "<SwithMailSettings><ObscurePassword>True</ObscurePassword><Password>not base64</Password></SwithMailSettings>")
                             CallPrivate(f, "sLoadXML", other)
                             ' The password keeps the value from the earlier load.
                             Assert.Equal("pa55word", f.txtPassword.Text)
                         End Sub)
        ' Answer records the title, a colon and the box's text. Only the first line of that record
        ' is compared, with trailing spaces removed.
        Assert.Equal("Not a SwithMail settings file.: This doesn't look like a a swithmail settings file.", shown(0).Split(ControlChars.Lf)(0).TrimEnd())
        Assert.Equal(2, shown.Count)
    End Sub

    <Fact>
    Public Sub ClearAllSettingsEmptiesTheMainFieldsAndLeavesTheRest()
        OnSettingsScreen(Sub(f)
                             Fill(f)
                             f.radGmail.Checked = True
                             ' The Gmail preset is picked first, so the clear is also shown to
                             ' return the screen to a custom server with its fields enabled.
                             f.btnClearAll.PerformClick()
                             Dim cleared As String() = Fields(f)
                             ' Kept: reply-to, encoding, receipt, message ID, no-auto-line-break,
                             ' high priority, logging and log path. Emptied or unchecked:
                             ' everything else, including the alternate-username,
                             ' obscure-password, SSL and HTML boxes.
                             Assert.Equal({"", "", "reply@example.com", "False", "", "", "False", "", "", "False", "utf-8", "True", "True", "", "", "", "", "", "", "", "False",
                                           "True", "", "", "", "True", "False", "True", "mail.log"}, cleared)
                             Assert.True(f.radCustom.Checked AndAlso f.txtMailServer.Enabled AndAlso f.cbxMaskPassword.Checked)
                         End Sub)
    End Sub

    <Fact>
    Public Sub GenerateCLIStringInEachBranchAndCopyIt()
        Dim shown As List(Of String) = Nothing
        Dim strings As New List(Of String)
        Dim copied As String = Nothing
        Dim readString As New Action(Of Form)(Sub(f)
                                                  Dim cli As SwithMail.frmCLIString = DirectCast(f, SwithMail.frmCLIString)
                                                  ' Its Activated handler fills in the string.
                                                  Application.DoEvents()
                                                  strings.Add(cli.txtCLIString.Text)
                                                  cli.CopyToolStripMenuItem.PerformClick()
                                                  ' Reading the clipboard needs an STA thread, which
                                                  ' Ui.Run provides. Each copy overwrites copied, so
                                                  ' only the last string copied is kept.
                                                  copied = Clipboard.GetText()
                                                  cli.btnClose.PerformClick()
                                              End Sub)
        OnSettingsScreen(Sub(f)
                             Fill(f)
                             ' The first generation shows a caution box before the CLI window, and
                             ' OK answers it. The later calls queue only readString, which would
                             ' fail its cast on any other window, so no caution box is expected
                             ' from them.
                             shown = Ui.Answer(DialogResult.OK, readString)
                             f.btnGenerateCLI.PerformClick()
                             f.cbxHTMLEmail.Checked = True
                             Ui.Answer(readString)
                             f.btnGenerateCLI.PerformClick()
                             ' Using the XML file turns the string into /x plus the parameters.
                             ' With txtP2 left empty, /p2 is left out.
                             f.cbxUseXML.Checked = True
                             f.txtXMLPath.Text = "settings.xml"
                             f.txtP1.Text = "one"
                             f.txtP3.Text = "three"
                             Ui.Answer(readString)
                             f.GenerateCLIStringToolStripMenuItem.PerformClick()
                         End Sub)
        Dim common As String = "SwithMail.exe /s /from ""from@example.com"" /name ""The Sender"" /u ""login"" /pass ""pa55word"" /server ""127.0.0.1"" /p ""2525"" /SSL " &
                               "/to ""to@example.com"" /cc ""cc@example.com"" /bcc ""bcc@example.com"" /rt ""reply@example.com"" /sub ""The subject"" /a ""a.txt|c.txt"""
        Dim options As String = " /priority ""high"" /drnl /rr /mid /enc ""utf-8"" /l ""mail.log"""
        ' The body's CRLF becomes two spaces in plain text and "<br />" with /html. The XML branch
        ' drops every other switch.
        Assert.Equal({common & " /b ""line1  line2""" & options, common & " /b ""line1<br />line2"" /html" & options, "SwithMail.exe /s /x ""settings.xml"" /p1 ""one"" /p3 ""three"""}, strings)
        Assert.Equal(strings.Last(), copied)
        Assert.StartsWith("Just a bit of caution.: ", shown(0))
    End Sub

    <Fact>
    Public Sub TestSettingsSendsThroughTheServerOrShowsTheError()
        Dim id As String = Guid.NewGuid().ToString("N")
        Dim shown As List(Of String) = Nothing
        Dim failed As List(Of String) = Nothing
        OnSettingsScreen(Sub(f)
                             f.txtFromEmailAddress.Text = "from@example.com"
                             f.txtToEmailAddress.Text = "to@example.com"
                             f.txtMailServer.Text = "127.0.0.1"
                             f.txtServerPort.Text = "2525"
                             ' The unique subject lets Mailbox.Find pick this test's message out
                             ' of the shared Maildir.
                             f.txtEmailSubject.Text = id
                             f.txtEmailBody.Text = "Test from %computername%"
                             ' No declines the offer to save settings after a successful send.
                             shown = Ui.Answer(DialogResult.No)
                             f.btnTestSettings.PerformClick()
                             ' After the test send returns, the screen and its fields must be
                             ' enabled again.
                             Assert.True(f.Enabled AndAlso f.TabControl1.Enabled AndAlso f.txtToEmailAddress.Enabled)

                             f.txtToEmailAddress.Text = "not an address"
                             failed = Ui.Answer(DialogResult.OK)
                             f.TestSettingsToolStripMenuItem.PerformClick()
                             Assert.True(f.Enabled AndAlso f.TabControl1.Enabled AndAlso f.txtToEmailAddress.Enabled)
                         End Sub)
        ' %computername% in the body is replaced by the machine's name before sending.
        Assert.Contains("Test from " & Environment.MachineName, Mailbox.Find(id))
        ' Single also checks that exactly one window opened for the send that succeeded.
        Assert.Equal("Email delivered!: Email successfully delivered." & Environment.NewLine & Environment.NewLine & "Save settings now?", shown.Single())
        Assert.StartsWith("umm.. something went wrong...: ", failed.Single())
        Assert.EndsWith("Check all settings and try again.", failed.Single())
    End Sub

    <Fact>
    Public Sub FileSavedLastIsOfferedAfterARestart()
        Dim dir As String = Program.NewWorkDir()
        ' This test runs the real program on the display and clicks it through xdotool, because
        ' the save goes through a real file dialog.
        Using p As Process = Program.Start(dir, "")
            Desktop.Click("Configure Settings with GUI")
            Desktop.Click("&Save to XML")
            ' The save dialog opens in the working directory with the name SwithMailSettings.
            Desktop.Xdotool("key Return")
            Assert.NotNull(Desktop.WaitFor("XML file saved"))
            Desktop.Xdotool("key Return")
            ' The leading quote makes the match cover the whole name, so "&Close" and "Close" hit
            ' different windows. Without it, "Close" would also match a window named "&Close". The
            ' two clicks must end the program, which WaitForExit checks.
            Desktop.Click("""&Close")
            Desktop.Click("""Close")
            Assert.True(p.WaitForExit(15000))
        End Using
        Dim saved As String = Path.Combine(dir, "SwithMailSettings.xml")
        Assert.True(File.Exists(saved))
        Using p As Process = Program.Start(dir, "")
            Desktop.Click("Configure Settings with GUI")
            ' The restarted program remembers the saved file and asks about it. Kill ends it
            ' without answering.
            Assert.NotNull(Desktop.WaitFor("""Load last saved settings?"))
            p.Kill()
        End Using
        ' My.Settings writes a user.config somewhere under HOME, which is the working directory
        ' here. Exactly one must exist, and it must name the saved file.
        Assert.Contains(saved, File.ReadAllText(Directory.GetFiles(dir, "user.config", SearchOption.AllDirectories).Single()))
    End Sub

    <Fact>
    Public Sub PresetsLockTheServerAndTheWizardMovesThroughTheTabs()
        OnSettingsScreen(Sub(f)
                             For Each preset As KeyValuePair(Of RadioButton, String) In {New KeyValuePair(Of RadioButton, String)(f.radGmail, "smtp.gmail.com"),
                                                                                         New KeyValuePair(Of RadioButton, String)(f.radHotmail, "smtp.live.com"),
                                                                                         New KeyValuePair(Of RadioButton, String)(f.radYahoo, "plus.smtp.mail.yahoo.com")}
                                 ' SSL is unchecked first, so its checked state below must come
                                 ' from the preset.
                                 f.cbxEnableSSL.Checked = False
                                 preset.Key.Checked = True
                                 ' Each preset fills server, port 587 and SSL, and then disables
                                 ' all three controls.
                                 Assert.Equal({preset.Value, "587", "True", "False"}, {f.txtMailServer.Text, f.txtServerPort.Text, CStr(f.cbxEnableSSL.Checked), CStr(f.txtMailServer.Enabled Or f.txtServerPort.Enabled Or f.cbxEnableSSL.Enabled)})
                                 f.radCustom.Checked = True
                                 ' Going back to Custom keeps the preset's values and enables all
                                 ' three controls again.
                                 Assert.Equal({preset.Value, "587", "True"}, {f.txtMailServer.Text, f.txtServerPort.Text, CStr(f.txtMailServer.Enabled And f.txtServerPort.Enabled And f.cbxEnableSSL.Enabled)})
                             Next

                             Dim states As New List(Of String)
                             Dim note As Action = Sub() states.Add(f.TabControl1.SelectedTab.Name & " " & f.btnPrevious.Enabled & " " & f.btnNext.Enabled)
                             note()
                             For i As Integer = 1 To 4
                                 f.btnNext.PerformClick()
                                 note()
                             Next
                             For i As Integer = 1 To 4
                                 f.btnPrevious.PerformClick()
                                 note()
                             Next
                             ' There are nine states: the start, four Next clicks and four
                             ' Previous clicks. The fourth Next leaves TabPage4 with Next
                             ' disabled, and the fourth Previous leaves TabPage1 with Previous
                             ' disabled.
                             Assert.Equal({"TabPage1 False True", "TabPage2 True True", "TabPage3 True True", "TabPage4 True False", "TabPage4 True False",
                                           "TabPage3 True True", "TabPage2 True True", "TabPage1 False True", "TabPage1 False True"}, states)
                         End Sub)
    End Sub
End Class
