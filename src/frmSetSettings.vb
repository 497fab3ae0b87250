''' <summary>
''' Collects mail settings on a four-tab wizard, saves them to an XML file and reloads them, sends a
''' test message through frmMain.SendMail, and builds a command line from the same fields. The
''' form's text boxes and check boxes are the only store of settings: CreateXML reads them into
''' elements, sLoadXML writes elements back into them, and sTestSettings and sGenerateCLIString read
''' them at the moment of the call. The Next and Previous buttons, the tab click handler and the
''' Activated handler keep button state and images in step with the selected tab.
''' My.Settings.PathToLastXML carries the last saved or opened file to the next start, where Load
''' offers to reload it, and cryptoHelper encodes or decodes the password when the obscure option is
''' used.
''' </summary>
Public Class frmSetSettings

    ''' <summary>
    ''' Rebuilt from the start on each sGenerateCLIString call and complete before frmCLIString is
    ''' shown; it is public, so it can be read from outside this form.
    ''' </summary>
    Public CLIString As String = "" 'If user wants it.
    ''' <summary>
    ''' Set in Load, only outside silent mode, and cleared by the first Activated event, so the tab
    ''' reset in Activated runs once per opening instead of each time the form regains focus.
    ''' </summary>
    Public Loading As Boolean 'Set to True only when form is loading.

    ''' <summary>
    ''' Encrypts the Password element in CreateXML when cbxObsPW is checked and decrypts it in
    ''' sLoadXML when the file's ObscurePassword is True, so encryptString and decryptString must
    ''' stay inverse for saved files to load.
    ''' </summary>
    Private cryptoHelper As New Security 'Used for encryption / decryption.

    Private Sub frmSetSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All setup below runs only when frmMain.SilentMode is False. Otherwise the form
        ' opens in its designer state.
        If frmMain.SilentMode = False Then
            ' Raised before the dialog and the load below so that Activated, which fires after
            ' Load, moves to the first tab and focuses the From name box.
            Me.Loading = True

            ' Masking starts on; if this changes the value, cbxMaskPassword_CheckedChanged sets
            ' the mask character.
            cbxMaskPassword.Checked = True

            ' Menu and button images are set at run time from the resources, with each button
            ' drawing its image before its text.
            Me.LoadSettingsFromXMLToolStripMenuItem.Image = My.Resources.Resources.open
            Me.SaveSettingsToXMLToolStripMenuItem.Image = My.Resources.Resources.save
            Me.CloseToolStripMenuItem.Image = My.Resources.Resources.close
            Me.TestSettingsToolStripMenuItem.Image = My.Resources.Resources.testSettings
            Me.ClearAllSettingsToolStripMenuItem.Image = My.Resources.Resources.Clear
            Me.GenerateCLIStringToolStripMenuItem.Image = My.Resources.Resources.generate

            Me.btnTestSettings.Image = My.Resources.testSettings
            Me.btnTestSettings.ImageAlign = ContentAlignment.MiddleCenter
            Me.btnTestSettings.TextImageRelation = TextImageRelation.ImageBeforeText

            Me.btnSaveSettings.Image = My.Resources.save
            Me.btnSaveSettings.ImageAlign = ContentAlignment.MiddleCenter
            Me.btnSaveSettings.TextImageRelation = TextImageRelation.ImageBeforeText

            Me.btnLoadSettings.Image = My.Resources.open
            Me.btnLoadSettings.ImageAlign = ContentAlignment.MiddleCenter
            Me.btnLoadSettings.TextImageRelation = TextImageRelation.ImageBeforeText

            Me.btnClearAll.Image = My.Resources.Clear
            Me.btnClearAll.ImageAlign = ContentAlignment.MiddleCenter
            Me.btnClearAll.TextImageRelation = TextImageRelation.ImageBeforeText

            Me.btnGenerateCLI.Image = My.Resources.generate
            Me.btnGenerateCLI.ImageAlign = ContentAlignment.MiddleCenter
            Me.btnGenerateCLI.TextImageRelation = TextImageRelation.ImageBeforeText

            Me.btnClose.Image = My.Resources.close
            Me.btnClose.ImageAlign = ContentAlignment.MiddleCenter
            Me.btnClose.TextImageRelation = TextImageRelation.ImageBeforeText

            ' The form always starts on the first tab, so Previous starts disabled with its greyed
            ' image; Activated sets the same state again.
            Me.btnPrevious.Enabled = False
            Me.btnPrevious.BackgroundImage = My.Resources.prev_80_square_disabled

            ' The XML and log path boxes stay disabled until cbxUseXML or cbxLog is ticked, or
            ' until sLoadXML enables them after reading a file.
            Me.txtXMLPath.Enabled = False
            Me.btnOpenXML.Enabled = False

            Me.txtLogPath.Enabled = False
            Me.btnOpenLog.Enabled = False

            'If the last saved XML file exists then offer to load it
            If System.IO.File.Exists(My.Settings.PathToLastXML) Then
                ' PathToLastXML is written by sSaveSettingsToXML and sLoadSettingsFromXML, so this
                ' offers the most recent file from either action.
                Dim Response As Microsoft.VisualBasic.MsgBoxResult = MsgBox("I found the XML file that you last saved..." & vbNewLine & vbNewLine _
                        & "Do you want to load settings from " & My.Settings.PathToLastXML & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                        "Load last saved settings?")

                ' Answering No skips both sLoadXML and sClearAllSettings, so the fields keep their
                ' designer values.
                If Response = MsgBoxResult.Yes Then
                    sLoadXML(My.Settings.PathToLastXML)
                End If
            Else
                ' With no remembered file, or a remembered path that no longer exists, the fields
                ' are reset, which also selects the custom server option and keeps the password
                ' masked.
                sClearAllSettings()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus; the Loading guard limits this reset to the
    ''' first activation after Load.
    ''' </summary>
    Private Sub frmSetSettings_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.Loading = True Then
            If Not TabControl1.SelectedTab Is TabPage1 Then
                TabControl1.SelectedTab = TabPage1
            End If
            btnNext.Enabled = True
            btnPrevious.Enabled = False

            btnNext.BackgroundImage = My.Resources.next_80_square
            btnPrevious.BackgroundImage = My.Resources.prev_80_square_disabled

            ' Focus is set here rather than in Load because a control can take focus only once the
            ' form is visible, which it is by the time Activated fires.
            txtFromName.Focus()

            Me.Loading = False
        End If
    End Sub

    ''' <summary>
    ''' Fires when the user clicks the tab headers; selecting a tab from code, as Next and Previous
    ''' do, does not raise Click, so those handlers set the buttons themselves.
    ''' </summary>
    Private Sub tabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedTab Is TabPage1 Then
            btnNext.Enabled = True
            btnNext.BackgroundImage = My.Resources.next_80_square
            btnPrevious.Enabled = False
            btnPrevious.BackgroundImage = My.Resources.prev_80_square_disabled
        ElseIf TabControl1.SelectedTab Is TabPage2 Then
            btnNext.Enabled = True
            btnNext.BackgroundImage = My.Resources.next_80_square
            btnPrevious.Enabled = True
            btnPrevious.BackgroundImage = My.Resources.prev_80_square
        ElseIf TabControl1.SelectedTab Is TabPage3 Then
            btnNext.Enabled = True
            btnNext.BackgroundImage = My.Resources.next_80_square
            btnPrevious.Enabled = True
            btnPrevious.BackgroundImage = My.Resources.prev_80_square
        ElseIf TabControl1.SelectedTab Is TabPage4 Then
            ' The fourth tab is the last page, so only Previous is enabled.
            btnNext.Enabled = False
            btnNext.BackgroundImage = My.Resources.next_80_square_disabled
            btnPrevious.Enabled = True
            btnPrevious.BackgroundImage = My.Resources.prev_80_square
        End If

    End Sub

    ''' <summary>
    ''' CreateXML runs before the path is remembered, so if writing fails the message box shows the
    ''' exception and PathToLastXML keeps its old value.
    ''' </summary>
    Public Sub sSaveSettingsToXML()
        Try
            Dim SaveFileDialog1 As New SaveFileDialog

            SaveFileDialog1.Filter = "xml (*.xml)|*.xml"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.RestoreDirectory = True
            ' The name has no extension; the dialog's default AddExtension appends .xml from the
            ' filter.
            SaveFileDialog1.FileName = "SwithMailSettings" ' Default file name

            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                CreateXML(SaveFileDialog1.FileName)
                ' Ticking this raises cbxUseXML_CheckedChanged, which enables the path box and
                ' browse button, so a following Generate CLI uses /x with this file.
                cbxUseXML.Checked = True
                txtXMLPath.Text = SaveFileDialog1.FileName

                My.Settings.PathToLastXML = SaveFileDialog1.FileName

                MsgBox("XML file successfully saved!", MsgBoxStyle.OkOnly, "XML file saved")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' sLoadXML catches its own exceptions, so the chosen path is remembered for the next start
    ''' even when the file could not be read.
    ''' </summary>
    Private Sub sLoadSettingsFromXML()
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.Title = "Open Settings XML"
        OpenFileDialog1.Filter = "xml (*.xml)|*.xml"
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FilterIndex = 1

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            sLoadXML(OpenFileDialog1.FileName)
            My.Settings.PathToLastXML = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Only the fields listed here are reset; reply-to, encoding, body text file, priority,
    ''' logging, request receipt, message ID, the XML path and the parameter boxes keep their
    ''' values.
    ''' </summary>
    Private Sub sClearAllSettings()
        txtFromName.Text = ""
        txtFromEmailAddress.Text = ""
        txtToEmailAddress.Text = ""
        txtMailServer.Text = ""
        txtEmailSubject.Text = ""
        txtEmailBody.Text = ""
        txtServerPort.Text = ""
        txtUsername.Text = ""
        txtPassword.Text = ""
        txtCC.Text = ""
        txtBCC.Text = ""
        txtAttachment.Text = ""
        txtAttachment2.Text = ""
        txtAttachment3.Text = ""
        txtAttachment4.Text = ""
        cbxDifUsername.Checked = False
        ' The username box is disabled here as well as through cbxDifUsername_CheckedChanged,
        ' which fires only when the check state actually changes.
        txtUsername.Enabled = False
        cbxHTMLEmail.Checked = False
        cbxEnableSSL.Checked = False
        cbxMaskPassword.Checked = True
        ' Checking the custom option re-enables server, port and SSL through
        ' radCustom_CheckedChanged, undoing the lock a preset provider option set, while keeping
        ' the preset's values.
        radCustom.Checked = True
    End Sub

    ''' <summary>
    ''' Locks the form while sTestSettings sends and unlocks it afterwards. Server and port follow
    ''' the argument only when the custom option is checked, so fields locked by a preset provider
    ''' stay locked after re-enabling; the username box follows only while cbxDifUsername is ticked.
    ''' </summary>
    Private Sub sFieldsEnabled(ByVal TrueOrFalse As Boolean)
        Me.Enabled = TrueOrFalse

        ' Not applies to the Is test before And, so Previous is enabled only when enabling and the
        ' first tab is not the one selected.
        btnPrevious.Enabled = TrueOrFalse And Not TabControl1.SelectedTab Is TabPage1
        TabControl1.Enabled = TrueOrFalse
        txtFromName.Enabled = TrueOrFalse
        txtFromEmailAddress.Enabled = TrueOrFalse
        txtPassword.Enabled = TrueOrFalse
        txtAttachment.Enabled = TrueOrFalse
        txtCC.Enabled = TrueOrFalse
        txtBCC.Enabled = TrueOrFalse
        If radCustom.Checked Then
            txtMailServer.Enabled = TrueOrFalse
            txtServerPort.Enabled = TrueOrFalse
        End If
        If cbxDifUsername.Checked Then txtUsername.Enabled = TrueOrFalse

        txtToEmailAddress.Enabled = TrueOrFalse
        txtEmailSubject.Enabled = TrueOrFalse
        txtEmailBody.Enabled = TrueOrFalse

        Me.Enabled = TrueOrFalse
        ' Shows the wait cursor while the fields are locked and the default cursor once they are
        ' unlocked.
        If TrueOrFalse = False Then
            Me.Cursor = Cursors.WaitCursor
        ElseIf TrueOrFalse = True Then
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Builds one command line in two modes. With cbxUseXML ticked and a path given, it passes only
    ''' the file and the nine parameters; otherwise each non-empty field becomes its own switch with
    ''' its value in double quotes. For example, path C:\s.xml and P1 "abc" give the executable, /s,
    ''' /x "C:\s.xml" /p1 "abc". The dialog is shown modally at the end.
    ''' </summary>
    Private Sub sGenerateCLIString()
        CLIString = "SwithMail.exe /s"
        ' Both conditions are needed: a path left in the box while cbxUseXML is unticked falls to
        ' the per-field branch.
        If txtXMLPath.Text <> "" AndAlso cbxUseXML.Checked = True Then
            CLIString &= " /x """ & txtXMLPath.Text & """"
            ' Each parameter is added only when its box is filled, so an empty P1 with P2 "x"
            ' gives /p2 "x" alone; the parameters appear only in XML mode.
            If txtP1.Text <> "" Then CLIString &= " /p1 """ & txtP1.Text & """"
            If txtP2.Text <> "" Then CLIString &= " /p2 """ & txtP2.Text & """"
            If txtP3.Text <> "" Then CLIString &= " /p3 """ & txtP3.Text & """"
            If txtP4.Text <> "" Then CLIString &= " /p4 """ & txtP4.Text & """"
            If txtP5.Text <> "" Then CLIString &= " /p5 """ & txtP5.Text & """"
            If txtP6.Text <> "" Then CLIString &= " /p6 """ & txtP6.Text & """"
            If txtP7.Text <> "" Then CLIString &= " /p7 """ & txtP7.Text & """"
            If txtP8.Text <> "" Then CLIString &= " /p8 """ & txtP8.Text & """"
            If txtP9.Text <> "" Then CLIString &= " /p9 """ & txtP9.Text & """"
        Else
            ' Field switches follow a fixed order: sender, name, username, password, server, port,
            ' SSL, then recipients and reply-to.
            If txtFromEmailAddress.Text <> "" Then CLIString &= " /from """ & txtFromEmailAddress.Text & """"
            If txtFromName.Text <> "" Then CLIString &= " /name """ & txtFromName.Text & """"
            ' The username goes out only while cbxDifUsername is ticked, matching CreateXML, which
            ' writes an empty Username element otherwise.
            If cbxDifUsername.Checked = True And txtUsername.Text <> "" Then CLIString &= " /u """ & txtUsername.Text & """"
            If txtPassword.Text <> "" Then CLIString &= " /pass """ & txtPassword.Text & """"
            If txtMailServer.Text <> "" Then CLIString &= " /server """ & txtMailServer.Text & """"
            If txtServerPort.Text <> "" Then CLIString &= " /p """ & txtServerPort.Text & """"
            If cbxEnableSSL.Checked = True Then CLIString &= " /SSL"
            If txtToEmailAddress.Text <> "" Then CLIString &= " /to """ & txtToEmailAddress.Text & """"
            If txtCC.Text <> "" Then CLIString &= " /cc """ & txtCC.Text & """"
            If txtBCC.Text <> "" Then CLIString &= " /bcc """ & txtBCC.Text & """"
            If txtReplyTo.Text <> "" Then CLIString &= " /rt """ & txtReplyTo.Text & """"

            If txtEmailSubject.Text <> "" Then CLIString &= " /sub """ & txtEmailSubject.Text & """"
            ' All attachments share one quoted /a value joined by "|", and boxes 2 to 4 are added
            ' only when the first box is filled. For example, boxes 1 and 3 filled with A and C
            ' give /a "A|C".
            If txtAttachment.Text <> "" Then
                CLIString &= " /a """ & txtAttachment.Text
                If txtAttachment2.Text <> "" Then CLIString &= "|" & txtAttachment2.Text
                If txtAttachment3.Text <> "" Then CLIString &= "|" & txtAttachment3.Text
                If txtAttachment4.Text <> "" Then CLIString &= "|" & txtAttachment4.Text
                CLIString &= """"
            End If
            ' In HTML mode a body text file wins over the body box; CR+LF pairs in the body become
            ' <br /> so the whole body stays on one command line. /html is added even when neither
            ' body source is filled.
            If cbxHTMLEmail.Checked = True Then
                If txtBodyTextFile.Text <> "" Then
                    CLIString &= " /btxt """ & txtBodyTextFile.Text & """"
                ElseIf txtEmailBody.Text <> "" Then
                    CLIString &= " /b """ & txtEmailBody.Text.Replace(ControlChars.CrLf, "<br />") & """"
                End If
                CLIString &= " /html"
            Else
                ' The caution box appears on every plain-text generation, before any check for
                ' line breaks in the body.
                MsgBox("If you have line breaks in your email, and don't want to generate an HTML email, you may want to consider using a .txt file for the email body.", MsgBoxStyle.OkOnly, "Just a bit of caution.")
                If txtBodyTextFile.Text <> "" Then
                    CLIString &= " /btxt """ & txtBodyTextFile.Text & """"
                ElseIf txtEmailBody.Text <> "" Then
                    ' Each CR+LF pair becomes two spaces, so "Hi", a line break and "Bye" give "Hi
                    ' Bye"; only CR+LF pairs are replaced.
                    CLIString &= " /b """ & txtEmailBody.Text.Replace(ControlChars.CrLf, "  ") & """"
                End If
            End If

            ' Normal priority adds no switch, the same way CreateXML writes no Priority element
            ' for it.
            If radPriorityHigh.Checked Then
                CLIString &= " /priority ""high"""
            ElseIf radPriorityLow.Checked Then
                CLIString &= " /priority ""low"""
            End If
            If cbxNoAutoLineBreak.Checked = True Then CLIString &= " /drnl"
            If cbxRequestReceipt.Checked = True Then CLIString &= " /rr"
            If cbxGenerateMessageID.Checked = True Then CLIString &= " /mid"

            If txtEncoding.Text <> "" Then CLIString &= " /enc """ & txtEncoding.Text & """"

            ' /l alone stands for the default log file; a path, trimmed of spaces, follows as a
            ' separate quoted argument.
            If cbxLog.Checked Then
                CLIString &= " /l"
                If txtLogPath.Text <> "" Then
                    CLIString &= " """ & Trim(txtLogPath.Text) & """"
                End If
            End If
        End If

        ' Shown modally, so this method returns only after the dialog is closed.
        frmCLIString.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes a root element holding ServerSettings, EmailAddresses, Attachments, EmailContent and,
    ''' when logging is on, Logging. sLoadXML finds elements by tag name, so element names here must
    ''' match the names it looks up. Booleans are written with CStr as "True" or "False", which
    ''' CBool reads back.
    ''' </summary>
    Private Sub CreateXML(ByVal filePath As String)

        ' The writer creates the file at the path, replacing any existing file, and encodes it as
        ' UTF-8.
        Dim writer As New Xml.XmlTextWriter(filePath, System.Text.Encoding.UTF8)
        ' True adds standalone="yes" to the XML declaration.
        writer.WriteStartDocument(True)
        writer.Formatting = Xml.Formatting.Indented
        writer.Indentation = 2

        writer.WriteStartElement("SwithMailSettings") 'Even though it's the only root node, the start / end tags MUST be put somewhere.

        'Sever Settings
        writer.WriteStartElement("ServerSettings")
        createNode("FromName", Me.txtFromName.Text, writer)
        createNode("FromAddress", Me.txtFromEmailAddress.Text, writer)
        ' An empty Username is written when the box is unticked; on load an empty Username leaves
        ' cbxDifUsername unticked.
        If cbxDifUsername.Checked = True Then
            createNode("Username", Me.txtUsername.Text, writer)
        Else
            createNode("Username", "", writer)
        End If

        ' The password is written encrypted only when cbxObsPW is ticked. ObscurePassword is
        ' written after it, but sLoadXML reads that flag first, so the element order in the file
        ' does not matter.
        If cbxObsPW.Checked = True Then
            createNode("Password", cryptoHelper.encryptString(Me.txtPassword.Text), writer)
        Else
            createNode("Password", Me.txtPassword.Text, writer)
        End If

        createNode("ObscurePassword", CStr(Me.cbxObsPW.Checked), writer)
        createNode("MailServer", Me.txtMailServer.Text, writer)
        createNode("MailServerPort", Me.txtServerPort.Text, writer)
        createNode("SSL", CStr(Me.cbxEnableSSL.Checked), writer)
        createNode("Encoding", Me.txtEncoding.Text, writer)
        createNode("RequestReceipt", CStr(Me.cbxRequestReceipt.Checked), writer)
        createNode("MessageID", CStr(Me.cbxGenerateMessageID.Checked), writer)
        writer.WriteEndElement()

        'Email Addresses
        writer.WriteStartElement("EmailAddresses")
        createNode("To", Me.txtToEmailAddress.Text, writer)
        createNode("CC", Me.txtCC.Text, writer)
        createNode("BCC", Me.txtBCC.Text, writer)
        createNode("ReplyTo", Me.txtReplyTo.Text, writer)
        writer.WriteEndElement()

        'attachments
        writer.WriteStartElement("Attachments")
        ' The first AttachmentPath is written even when empty, and the others only when filled. If
        ' box 2 is empty and box 3 holds C, C is written as the second node and loads back into
        ' box 2.
        createNode("AttachmentPath", Me.txtAttachment.Text, writer)
        If Me.txtAttachment2.Text <> "" Then
            createNode("AttachmentPath", Me.txtAttachment2.Text, writer)
        End If
        If Me.txtAttachment3.Text <> "" Then
            createNode("AttachmentPath", Me.txtAttachment3.Text, writer)
        End If
        If Me.txtAttachment4.Text <> "" Then
            createNode("AttachmentPath", Me.txtAttachment4.Text, writer)
        End If
        writer.WriteEndElement()
        'Email Content
        writer.WriteStartElement("EmailContent")
        createNode("HTML", CStr(Me.cbxHTMLEmail.Checked), writer)
        createNode("DontReplaceNewLine", CStr(Me.cbxNoAutoLineBreak.Checked), writer)
        createNode("Subject", Me.txtEmailSubject.Text, writer)
        createNode("Body", Me.txtEmailBody.Text, writer)
        createNode("BodyTxtFile", Me.txtBodyTextFile.Text, writer)

        ' Normal priority writes no element; sLoadXML then defaults to normal.
        If Me.radPriorityHigh.Checked Then
            createNode("Priority", "high", writer)
        ElseIf radPriorityLow.Checked Then
            createNode("Priority", "low", writer)
        End If

        writer.WriteEndElement()
        'Logging
        If cbxLog.Checked Then
            ' An empty log path is stored as the text "True", which sLoadXML treats as the default
            ' log file.
            writer.WriteStartElement("Logging")
            If txtLogPath.Text = "" Then
                createNode("Log", "True", writer)
            Else
                createNode("Log", txtLogPath.Text, writer)
            End If
            writer.WriteEndElement()
        End If
        ' Closes the root element opened at the start.
        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Close()

    End Sub

    ''' <summary>
    ''' WriteString escapes characters such as &amp; and &lt;, so any field text round-trips through
    ''' InnerText on load.
    ''' </summary>
    Private Sub createNode(ByVal NodeName As String, ByVal NodeValue As String, ByVal writer As Xml.XmlTextWriter)
        writer.WriteStartElement(NodeName)
        writer.WriteString(NodeValue)
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Looks up each setting by tag name anywhere in the document, so nesting is ignored and a
    ''' repeated tag leaves its last value. A missing tag leaves its field as it was, except the
    ''' settings reset below: custom server, different username, message ID, priority and logging.
    ''' Any exception, such as a missing file, malformed XML or text CBool cannot read, is shown in
    ''' a message box, and fields already set keep their new values.
    ''' </summary>
    Private Sub sLoadXML(ByVal filePath As String)
        Try
            Dim ObsPassword As Boolean = False
            Dim doc As New Xml.XmlDocument 'Create a new xml doc
            ' With no resolver, loading does not fetch external DTDs or entities referenced by the
            ' file.
            doc.XmlResolver = Nothing
            doc.Load(filePath) 'Load the XML file
            Dim elemList As Xml.XmlNodeList 'An xml temp element

            elemList = doc.GetElementsByTagName("SwithMailSettings") 'See if it's there.
            ' The file must contain the settings root element before any field is changed.
            If elemList.Count = 0 Then
                MsgBox("This doesn't look like a a swithmail settings file." & vbNewLine & vbNewLine _
                     & "Make sure you haven't changed the XML element names in the file.", MsgBoxStyle.OkOnly, _
                     "Not a SwithMail settings file.")

            Else
                ' Selecting custom unchecks any preset option without firing its fill-in code, so
                ' loaded server and port values stay as read and remain editable.
                radCustom.Checked = True
                cbxDifUsername.Checked = False

                elemList = doc.GetElementsByTagName("FromName")
                For Each elem As Xml.XmlElement In elemList
                    txtFromName.Text = elem.InnerText
                Next elem

                elemList = doc.GetElementsByTagName("FromAddress")
                For Each elem As Xml.XmlElement In elemList
                    txtFromEmailAddress.Text = elem.InnerText
                Next elem

                ' A non-empty Username ticks cbxDifUsername, and its handler enables the username
                ' box.
                elemList = doc.GetElementsByTagName("Username")
                For Each elem As Xml.XmlElement In elemList
                    txtUsername.Text = elem.InnerText
                    If elem.InnerText <> "" Then
                        cbxDifUsername.Checked = True
                    Else
                        cbxDifUsername.Checked = False
                    End If
                Next elem

                ' ObscurePassword is read before Password so that the flag decides whether to
                ' decrypt. If the element is missing, ObsPassword stays False and cbxObsPW keeps
                ' its current state.
                elemList = doc.GetElementsByTagName("ObscurePassword")
                For Each elem As Xml.XmlElement In elemList
                    ' CBool accepts "True" or "False" in any case, and numeric text; any other
                    ' text throws and ends the load through the Catch.
                    cbxObsPW.Checked = CBool(elem.InnerText)
                    If cbxObsPW.Checked Then
                        ObsPassword = True
                    End If
                Next elem

                elemList = doc.GetElementsByTagName("Password")
                For Each elem As Xml.XmlElement In elemList
                    If ObsPassword Then
                        txtPassword.Text = cryptoHelper.decryptString(elem.InnerText)
                    Else
                        txtPassword.Text = elem.InnerText
                    End If
                Next elem

                elemList = doc.GetElementsByTagName("MailServer")
                For Each elem As Xml.XmlElement In elemList
                    txtMailServer.Text = elem.InnerText
                Next elem

                elemList = doc.GetElementsByTagName("MailServerPort")
                For Each elem As Xml.XmlElement In elemList
                    txtServerPort.Text = elem.InnerText
                Next elem

                elemList = doc.GetElementsByTagName("SSL")
                For Each elem As Xml.XmlElement In elemList
                    cbxEnableSSL.Checked = CBool(elem.InnerText)
                Next elem

                elemList = doc.GetElementsByTagName("Encoding")
                For Each elem As Xml.XmlElement In elemList
                    txtEncoding.Text = elem.InnerText
                Next elem

                elemList = doc.GetElementsByTagName("RequestReceipt")
                For Each elem As Xml.XmlElement In elemList
                    cbxRequestReceipt.Checked = CBool(elem.InnerText)
                Next elem
                ' Message ID is reset first so a file without the element loads it unticked; SSL
                ' and request receipt keep their previous values when their elements are missing.
                cbxGenerateMessageID.Checked = False
                elemList = doc.GetElementsByTagName("MessageID")
                For Each elem As Xml.XmlElement In elemList
                    cbxGenerateMessageID.Checked = CBool(elem.InnerText)
                Next elem

                ' GetElementsByTagName matches names exactly, with case, so a To element must be
                ' spelled as CreateXML writes it.
                elemList = doc.GetElementsByTagName("To")
                For Each elem As Xml.XmlElement In elemList
                    txtToEmailAddress.Text = elem.InnerText
                Next elem

                elemList = doc.GetElementsByTagName("CC")
                For Each elem As Xml.XmlElement In elemList
                    txtCC.Text = elem.InnerText
                Next elem

                elemList = doc.GetElementsByTagName("BCC")
                For Each elem As Xml.XmlElement In elemList
                    txtBCC.Text = elem.InnerText
                Next elem

                elemList = doc.GetElementsByTagName("ReplyTo")
                For Each elem As Xml.XmlElement In elemList
                    txtReplyTo.Text = elem.InnerText
                Next elem

                elemList = doc.GetElementsByTagName("Subject")
                For Each elem As Xml.XmlElement In elemList
                    txtEmailSubject.Text = elem.InnerText
                Next elem

                ' Counts AttachmentPath nodes from 1 to pick the box each one fills.
                Dim i As Integer = 1

                ' Nodes fill the four attachment boxes in document order, and a fifth or later
                ' node is ignored. The first node empties boxes 2 to 4, which CreateXML writes only
                ' when filled, so a box with no matching node ends empty.
                elemList = doc.GetElementsByTagName("AttachmentPath")
                For Each elem As Xml.XmlElement In elemList
                    If i = 1 Then
                        txtAttachment.Text = elem.InnerText
                        txtAttachment2.Text = ""
                        txtAttachment3.Text = ""
                        txtAttachment4.Text = ""
                    ElseIf i = 2 Then
                        txtAttachment2.Text = elem.InnerText
                    ElseIf i = 3 Then
                        txtAttachment3.Text = elem.InnerText
                    ElseIf i = 4 Then
                        txtAttachment4.Text = elem.InnerText
                    Else
                        Exit For
                    End If
                    i += 1
                Next elem

                elemList = doc.GetElementsByTagName("HTML")
                For Each elem As Xml.XmlElement In elemList
                    cbxHTMLEmail.Checked = CBool(elem.InnerText)
                Next elem

                elemList = doc.GetElementsByTagName("DontReplaceNewLine")
                For Each elem As Xml.XmlElement In elemList
                    cbxNoAutoLineBreak.Checked = CBool(elem.InnerText)
                Next elem

                ' Normal is the default; the text is compared without case, and anything other
                ' than high or low leaves normal selected.
                radPriorityNormal.Checked = True
                elemList = doc.GetElementsByTagName("Priority")
                For Each elem As Xml.XmlElement In elemList
                    If elem.InnerText.ToLower = "high" Then
                        radPriorityHigh.Checked = True
                    ElseIf elem.InnerText.ToLower = "low" Then
                        radPriorityLow.Checked = True
                    End If

                Next elem

                elemList = doc.GetElementsByTagName("Body")
                For Each elem As Xml.XmlElement In elemList
                    txtEmailBody.Text = elem.InnerText
                Next elem

                elemList = doc.GetElementsByTagName("BodyTxtFile")
                For Each elem As Xml.XmlElement In elemList
                    txtBodyTextFile.Text = elem.InnerText
                Next elem

                ' A Log element turns logging on. Its text is either "True", meaning the default
                ' path, or a file path. The test ignores case, so a path spelled "true" is read as
                ' the default. CreateXML writes no Log element when logging is off, so logging
                ' starts off here.
                cbxLog.Checked = False
                ' Cleared along with the check box so that a "True" Log element leaves the box
                ' empty, meaning the default path.
                txtLogPath.Text = ""
                elemList = doc.GetElementsByTagName("Log")
                For Each elem As Xml.XmlElement In elemList
                    cbxLog.Checked = True
                    txtLogPath.Enabled = True
                    btnOpenLog.Enabled = True

                    If elem.InnerText.ToLower <> "true" Then 'If it's set to "true", then use default (swithmailLog.txt)
                        txtLogPath.Text = elem.InnerText
                    End If

                Next elem
                ' The loaded file becomes the XML path, so Generate CLI then emits /x with this
                ' file.
                cbxUseXML.Checked = True
                txtXMLPath.Enabled = True
                txtXMLPath.Text = filePath

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends one message from the current fields through frmMain.SendMail with the form locked.
    ''' Subject, body and sender name are copied into locals and have their placeholders replaced,
    ''' so the text boxes keep the raw placeholders. The body may come from a text file, and the log
    ''' path and priority are worked out before the send.
    ''' </summary>
    Public Sub sTestSettings()
        sFieldsEnabled(False)

        Dim attachmentPath As String = ""
        ' Locals hold the texts so that the replacements below leave the text boxes unchanged.
        Dim emailSubject As String = txtEmailSubject.Text
        Dim emailBody As String = txtEmailBody.Text
        Dim username As String = txtUsername.Text
        Dim fromName As String = txtFromName.Text

        'If user specified to load email from text file.
        Try
            If Me.txtBodyTextFile.Text <> "" Then
                ' A body text file replaces the body box; if reading it fails, a message names the
                ' file and the body box text is used instead.
                emailBody = frmMain.GetFileContents(Me.txtBodyTextFile.Text, "")
            End If
        Catch
            MsgBox("cannot read text file: " & txtBodyTextFile.Text)
        End Try

        'If user specified attachments.
        If txtAttachment.Text <> "" Then attachmentPath &= txtAttachment.Text
        ' Attachment paths are joined with "|" in the same way as the /a switch in
        ' sGenerateCLIString.
        If txtAttachment2.Text <> "" Then attachmentPath &= "|" & txtAttachment2.Text
        If txtAttachment3.Text <> "" Then attachmentPath &= "|" & txtAttachment3.Text
        If txtAttachment4.Text <> "" Then attachmentPath &= "|" & txtAttachment4.Text


        ' Regex.Escape makes the placeholder match literally and IgnoreCase also matches %PARAM1%;
        ' an empty P1 removes the placeholder. For example, subject "Report %param1%" with P1
        ' "May" gives "Report May".
        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%Param1%"), txtP1.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%Param1%"), txtP1.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%Param1%"), txtP1.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%Param2%"), txtP2.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%Param2%"), txtP2.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%Param2%"), txtP2.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%Param3%"), txtP3.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%Param3%"), txtP3.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%Param3%"), txtP3.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%Param4%"), txtP4.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%Param4%"), txtP4.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%Param4%"), txtP4.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)


        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%Param5%"), txtP5.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%Param5%"), txtP5.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%Param5%"), txtP5.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%Param6%"), txtP6.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%Param6%"), txtP6.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%Param6%"), txtP6.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%Param7%"), txtP7.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%Param7%"), txtP7.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%Param7%"), txtP7.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%Param8%"), txtP8.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%Param8%"), txtP8.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%Param8%"), txtP8.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%Param9%"), txtP9.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%Param9%"), txtP9.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%Param9%"), txtP9.Text, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        ' %now% becomes the current date and time in the default format of the current culture.
        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%now%"), Now.ToString(), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%now%"), Now.ToString(), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%now%"), Now.ToString(), System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        ' %computername% and %username% become the machine name and the signed-in user name from
        ' System.Environment.
        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%computername%"), System.Environment.MachineName, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%computername%"), System.Environment.MachineName, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%computername%"), System.Environment.MachineName, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        emailSubject = System.Text.RegularExpressions.Regex.Replace(emailSubject, System.Text.RegularExpressions.Regex.Escape("%username%"), System.Environment.UserName, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        emailBody = System.Text.RegularExpressions.Regex.Replace(emailBody, System.Text.RegularExpressions.Regex.Escape("%username%"), System.Environment.UserName, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        fromName = System.Text.RegularExpressions.Regex.Replace(fromName, System.Text.RegularExpressions.Regex.Escape("%username%"), System.Environment.UserName, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        'If user wants specify different username than the 'from' email address.
        If cbxDifUsername.Checked = False Then username = ""

        ' With logging on and no path, the log file name is appended to the current directory, so
        ' C:\Tools gives a file in C:\Tools; with logging off the path stays empty.
        Dim LogPath As String = ""
        If cbxLog.Checked Then
            If txtLogPath.Text = "" Then
                LogPath = IO.Directory.GetCurrentDirectory() & "\SwithMailLog.txt"
            Else
                LogPath = txtLogPath.Text
            End If
        End If

        ' Priority is empty for normal, as in the command line and the XML file.
        Dim Priority As String = ""
        If radPriorityHigh.Checked = True Then
            Priority = "high"
        ElseIf radPriorityLow.Checked = True Then
            Priority = "low"
        End If


        ' Arguments are positional; the password is passed as typed and the server port as text.
        frmMain.SendMail(txtToEmailAddress.Text, txtCC.Text, txtBCC.Text, txtReplyTo.Text, attachmentPath, txtFromEmailAddress.Text, _
                         username, txtPassword.Text, fromName, cbxEnableSSL.Checked, txtMailServer.Text, txtServerPort.Text, emailSubject, _
                         emailBody, cbxHTMLEmail.Checked, txtEncoding.Text, cbxRequestReceipt.Checked, cbxNoAutoLineBreak.Checked, True, LogPath, _
                         Priority, cbxGenerateMessageID.Checked)

        ' Unlocks the fields and restores the default cursor after SendMail returns.
        sFieldsEnabled(True)
    End Sub

    Private Sub btnTestSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestSettings.Click
        sTestSettings()
    End Sub

    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        sSaveSettingsToXML()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnLoadSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadSettings.Click
        sLoadSettingsFromXML()
    End Sub

    ''' <summary>
    ''' NullChar turns masking off so the password shows as typed.
    ''' </summary>
    Private Sub cbxMaskPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxMaskPassword.CheckedChanged
        If cbxMaskPassword.Checked = False Then
            txtPassword.PasswordChar = ControlChars.NullChar
        ElseIf cbxMaskPassword.Checked = True Then
            txtPassword.PasswordChar = "*"c
        End If
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        sClearAllSettings()
    End Sub

    ''' <summary>
    ''' Only enables the fields; the values a preset filled in stay in place for editing.
    ''' </summary>
    Private Sub radCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCustom.CheckedChanged
        If radCustom.Checked = True Then
            txtMailServer.Enabled = True
            txtServerPort.Enabled = True
            cbxEnableSSL.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each preset option fills server, port 587 and SSL, then locks these fields. sLoadXML always
    ''' selects custom, so a loaded file never restores a preset option.
    ''' </summary>
    Private Sub radGmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radGmail.CheckedChanged
        If radGmail.Checked = True Then
            txtMailServer.Text = "smtp.gmail.com"
            txtServerPort.Text = "587"
            cbxEnableSSL.Checked = True

            txtMailServer.Enabled = False
            txtServerPort.Enabled = False
            cbxEnableSSL.Enabled = False
        End If
    End Sub

    Private Sub radHotmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radHotmail.CheckedChanged
        If radHotmail.Checked = True Then
            txtMailServer.Text = "smtp.live.com"
            txtServerPort.Text = "587"
            cbxEnableSSL.Checked = True

            txtMailServer.Enabled = False
            txtServerPort.Enabled = False
            cbxEnableSSL.Enabled = False
        End If
    End Sub

    Private Sub radYahoo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radYahoo.CheckedChanged
        If radYahoo.Checked = True Then
            txtMailServer.Text = "plus.smtp.mail.yahoo.com"
            txtServerPort.Text = "587"
            cbxEnableSSL.Checked = True

            txtMailServer.Enabled = False
            txtServerPort.Enabled = False
            cbxEnableSSL.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the chosen path in the first attachment box, switches to the second tab where that box
    ''' is, and focuses it; the next three handlers do the same for boxes 2 to 4.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.Title = "Attach a file"
        OpenFileDialog1.FileName = ""

        OpenFileDialog1.Filter = "All files (*.*)|*.*"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.txtAttachment.Text = OpenFileDialog1.FileName
            Me.TabControl1.SelectedTab = TabPage2
            Me.txtAttachment.Focus()

        End If
    End Sub

    Private Sub btnOpen2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen2.Click
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.Title = "Attach a file"
        OpenFileDialog1.FileName = ""

        OpenFileDialog1.Filter = "All files (*.*)|*.*"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.txtAttachment2.Text = OpenFileDialog1.FileName
            Me.TabControl1.SelectedTab = TabPage2
            Me.txtAttachment2.Focus()
        End If

    End Sub

    Private Sub btnOpen3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen3.Click
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.Title = "Attach a file"
        OpenFileDialog1.FileName = ""

        OpenFileDialog1.Filter = "All files (*.*)|*.*"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.txtAttachment3.Text = OpenFileDialog1.FileName
            Me.TabControl1.SelectedTab = TabPage2
            Me.txtAttachment3.Focus()
        End If

    End Sub

    Private Sub btnOpen4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen4.Click
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.Title = "Attach a file"
        OpenFileDialog1.FileName = ""

        OpenFileDialog1.Filter = "All files (*.*)|*.*"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.txtAttachment4.Text = OpenFileDialog1.FileName
            Me.TabControl1.SelectedTab = TabPage2
            Me.txtAttachment4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A chosen body file takes precedence over the body box in both sTestSettings and
    ''' sGenerateCLIString.
    ''' </summary>
    Private Sub btnOpen5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen5.Click
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.Title = "Body Text File"
        OpenFileDialog1.FileName = ""

        OpenFileDialog1.Filter = "All files (*.*)|*.*"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.txtBodyTextFile.Text = OpenFileDialog1.FileName
            Me.TabControl1.SelectedTab = TabPage3
            Me.txtBodyTextFile.Focus()
        End If
    End Sub

    Private Sub btnGenerateCLI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateCLI.Click
        sGenerateCLIString()
    End Sub

    ''' <summary>
    ''' Only sets the path used by /x; it does not load settings from the chosen file.
    ''' </summary>
    Private Sub btnOpenXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenXML.Click
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.Title = "XML File Location"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "xml (*.xml)|*.xml"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.txtXMLPath.Text = OpenFileDialog1.FileName
            Me.TabControl1.SelectedTab = TabPage4
            Me.txtXMLPath.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sets the buttons directly because selecting a tab from code does not raise
    ''' TabControl1.Click; on the last tab nothing happens.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If TabControl1.SelectedTab Is TabPage1 Then
            TabControl1.SelectedTab = TabPage2
            btnNext.Enabled = True
            btnNext.BackgroundImage = My.Resources.next_80_square
            btnPrevious.Enabled = True
            btnPrevious.BackgroundImage = My.Resources.prev_80_square

        ElseIf TabControl1.SelectedTab Is TabPage2 Then
            TabControl1.SelectedTab = TabPage3
            btnNext.Enabled = True
            btnNext.BackgroundImage = My.Resources.next_80_square
            btnPrevious.Enabled = True
            btnPrevious.BackgroundImage = My.Resources.prev_80_square

        ElseIf TabControl1.SelectedTab Is TabPage3 Then
            TabControl1.SelectedTab = TabPage4
            btnNext.Enabled = False
            btnNext.BackgroundImage = My.Resources.next_80_square_disabled
            btnPrevious.Enabled = True
            btnPrevious.BackgroundImage = My.Resources.prev_80_square
        End If

    End Sub

    ''' <summary>
    ''' Mirror of btnNext_Click; on the first tab nothing happens.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        If TabControl1.SelectedTab Is TabPage2 Then
            TabControl1.SelectedTab = TabPage1
            btnNext.Enabled = True
            btnNext.BackgroundImage = My.Resources.next_80_square
            btnPrevious.Enabled = False
            btnPrevious.BackgroundImage = My.Resources.prev_80_square_disabled

        ElseIf TabControl1.SelectedTab Is TabPage3 Then
            TabControl1.SelectedTab = TabPage2
            btnNext.Enabled = True
            btnNext.BackgroundImage = My.Resources.next_80_square
            btnPrevious.Enabled = True
            btnPrevious.BackgroundImage = My.Resources.prev_80_square

        ElseIf TabControl1.SelectedTab Is TabPage4 Then
            TabControl1.SelectedTab = TabPage3
            btnNext.Enabled = True
            btnNext.BackgroundImage = My.Resources.next_80_square
            btnPrevious.Enabled = True
            btnPrevious.BackgroundImage = My.Resources.prev_80_square
        End If
    End Sub

    ''' <summary>
    ''' Also fires when sSaveSettingsToXML or sLoadXML ticks the box, enabling the path controls.
    ''' </summary>
    Private Sub cbxUseXML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxUseXML.CheckedChanged
        If cbxUseXML.Checked = True Then
            txtXMLPath.Enabled = True
            btnOpenXML.Enabled = True
        Else
            txtXMLPath.Enabled = False
            btnOpenXML.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Process.Start opens the address with the shell's default handler.
    ''' </summary>
    Private Sub linkDonate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkDonate.LinkClicked
        System.Diagnostics.Process.Start("https://www.donate.example/donate/?prod=swithmail")
    End Sub

    Private Sub LoadSettingsFromXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadSettingsFromXMLToolStripMenuItem.Click
        sLoadSettingsFromXML()
    End Sub

    Private Sub SaveSettingsToXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsToXMLToolStripMenuItem.Click
        sSaveSettingsToXML()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub TestSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestSettingsToolStripMenuItem.Click
        sTestSettings()
    End Sub

    Private Sub ClearAllSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllSettingsToolStripMenuItem.Click
        sClearAllSettings()
    End Sub

    Private Sub GenerateCLIStringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateCLIStringToolStripMenuItem.Click
        sGenerateCLIString()
    End Sub

    ''' <summary>
    ''' sender is read late-bound, which compiles only with Option Strict Off; here it is always
    ''' cbxDifUsername.
    ''' </summary>
    Private Sub cbxDifUsername_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxDifUsername.CheckedChanged
        If sender.checked = True Then
            txtUsername.Enabled = True
        Else
            txtUsername.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only sets the log path; the filter limits the choice to .txt files.
    ''' </summary>
    Private Sub btnOpenLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenLog.Click
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.Title = "Log File Location"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "txt (*.txt)|*.txt"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.txtLogPath.Text = OpenFileDialog1.FileName
            Me.TabControl1.SelectedTab = TabPage4
            Me.txtLogPath.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Also fires when sLoadXML ticks or clears the box, keeping the log path controls in step.
    ''' </summary>
    Private Sub cbxLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxLog.CheckedChanged
        If sender.Checked = True Then
            txtLogPath.Enabled = True
            btnOpenLog.Enabled = True
        Else
            txtLogPath.Enabled = False
            btnOpenLog.Enabled = False
        End If
    End Sub
End Class
