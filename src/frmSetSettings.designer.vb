<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSetSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetSettings))
        Me.btnClearAll = New System.Windows.Forms.Button
        Me.btnLoadSettings = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnTestSettings = New System.Windows.Forms.Button
        Me.btnSaveSettings = New System.Windows.Forms.Button
        Me.linkDonate = New System.Windows.Forms.LinkLabel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnGenerateCLI = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveSettingsToXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadSettingsFromXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearAllSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GenerateCLIStringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.txtP6 = New System.Windows.Forms.TextBox
        Me.txtP8 = New System.Windows.Forms.TextBox
        Me.txtP9 = New System.Windows.Forms.TextBox
        Me.txtP7 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.cbxLog = New System.Windows.Forms.CheckBox
        Me.btnOpenLog = New System.Windows.Forms.Button
        Me.txtLogPath = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.cbxUseXML = New System.Windows.Forms.CheckBox
        Me.btnOpenXML = New System.Windows.Forms.Button
        Me.txtP1 = New System.Windows.Forms.TextBox
        Me.txtP2 = New System.Windows.Forms.TextBox
        Me.txtXMLPath = New System.Windows.Forms.TextBox
        Me.txtP4 = New System.Windows.Forms.TextBox
        Me.txtP5 = New System.Windows.Forms.TextBox
        Me.txtP3 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label31 = New System.Windows.Forms.Label
        Me.radPriorityNormal = New System.Windows.Forms.RadioButton
        Me.radPriorityHigh = New System.Windows.Forms.RadioButton
        Me.radPriorityLow = New System.Windows.Forms.RadioButton
        Me.Label28 = New System.Windows.Forms.Label
        Me.cbxNoAutoLineBreak = New System.Windows.Forms.CheckBox
        Me.btnOpen5 = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtBodyTextFile = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtEmailSubject = New System.Windows.Forms.TextBox
        Me.txtEmailBody = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbxHTMLEmail = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtAttachment4 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.btnOpen4 = New System.Windows.Forms.Button
        Me.txtAttachment3 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.btnOpen3 = New System.Windows.Forms.Button
        Me.txtAttachment2 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.btnOpen2 = New System.Windows.Forms.Button
        Me.txtToEmailAddress = New System.Windows.Forms.TextBox
        Me.txtCC = New System.Windows.Forms.TextBox
        Me.txtBCC = New System.Windows.Forms.TextBox
        Me.txtAttachment = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnOpen = New System.Windows.Forms.Button
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cbxGenerateMessageID = New System.Windows.Forms.CheckBox
        Me.cbxRequestReceipt = New System.Windows.Forms.CheckBox
        Me.txtEncoding = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cbxDifUsername = New System.Windows.Forms.CheckBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtReplyTo = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.cbxObsPW = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtFromEmailAddress = New System.Windows.Forms.TextBox
        Me.txtMailServer = New System.Windows.Forms.TextBox
        Me.txtServerPort = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtFromName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbxMaskPassword = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbxEnableSSL = New System.Windows.Forms.CheckBox
        Me.radCustom = New System.Windows.Forms.RadioButton
        Me.radGmail = New System.Windows.Forms.RadioButton
        Me.radHotmail = New System.Windows.Forms.RadioButton
        Me.radYahoo = New System.Windows.Forms.RadioButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClearAll
        '
        Me.btnClearAll.Location = New System.Drawing.Point(12, 465)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(140, 25)
        Me.btnClearAll.TabIndex = 54
        Me.btnClearAll.Text = "Cl&ear all settings"
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'btnLoadSettings
        '
        Me.btnLoadSettings.Location = New System.Drawing.Point(331, 434)
        Me.btnLoadSettings.Name = "btnLoadSettings"
        Me.btnLoadSettings.Size = New System.Drawing.Size(140, 25)
        Me.btnLoadSettings.TabIndex = 53
        Me.btnLoadSettings.Text = "L&oad from XML"
        Me.btnLoadSettings.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(331, 465)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(140, 25)
        Me.btnClose.TabIndex = 56
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnTestSettings
        '
        Me.btnTestSettings.Location = New System.Drawing.Point(12, 434)
        Me.btnTestSettings.Name = "btnTestSettings"
        Me.btnTestSettings.Size = New System.Drawing.Size(140, 25)
        Me.btnTestSettings.TabIndex = 51
        Me.btnTestSettings.Text = "&Test Settings"
        Me.btnTestSettings.UseVisualStyleBackColor = True
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(172, 434)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(140, 25)
        Me.btnSaveSettings.TabIndex = 52
        Me.btnSaveSettings.Text = "&Save to XML"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'linkDonate
        '
        Me.linkDonate.AutoSize = True
        Me.linkDonate.Location = New System.Drawing.Point(402, 497)
        Me.linkDonate.Name = "linkDonate"
        Me.linkDonate.Size = New System.Drawing.Size(72, 13)
        Me.linkDonate.TabIndex = 73
        Me.linkDonate.TabStop = True
        Me.linkDonate.Text = "$$ Donate $$"
        Me.ToolTip1.SetToolTip(Me.linkDonate, "support SwithMail!")
        '
        'btnGenerateCLI
        '
        Me.btnGenerateCLI.Location = New System.Drawing.Point(172, 465)
        Me.btnGenerateCLI.Name = "btnGenerateCLI"
        Me.btnGenerateCLI.Size = New System.Drawing.Size(140, 25)
        Me.btnGenerateCLI.TabIndex = 55
        Me.btnGenerateCLI.Text = "&Generate CLI string"
        Me.btnGenerateCLI.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(486, 24)
        Me.MenuStrip1.TabIndex = 74
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveSettingsToXMLToolStripMenuItem, Me.LoadSettingsFromXMLToolStripMenuItem, Me.ToolStripSeparator1, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'SaveSettingsToXMLToolStripMenuItem
        '
        Me.SaveSettingsToXMLToolStripMenuItem.Name = "SaveSettingsToXMLToolStripMenuItem"
        Me.SaveSettingsToXMLToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveSettingsToXMLToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.SaveSettingsToXMLToolStripMenuItem.Text = "&Save Settings to XML"
        '
        'LoadSettingsFromXMLToolStripMenuItem
        '
        Me.LoadSettingsFromXMLToolStripMenuItem.Name = "LoadSettingsFromXMLToolStripMenuItem"
        Me.LoadSettingsFromXMLToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.LoadSettingsFromXMLToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.LoadSettingsFromXMLToolStripMenuItem.Text = "L&oad Settings from XML"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(241, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestSettingsToolStripMenuItem, Me.ClearAllSettingsToolStripMenuItem, Me.GenerateCLIStringToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'TestSettingsToolStripMenuItem
        '
        Me.TestSettingsToolStripMenuItem.Name = "TestSettingsToolStripMenuItem"
        Me.TestSettingsToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.TestSettingsToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.TestSettingsToolStripMenuItem.Text = "&Test Settings"
        '
        'ClearAllSettingsToolStripMenuItem
        '
        Me.ClearAllSettingsToolStripMenuItem.Name = "ClearAllSettingsToolStripMenuItem"
        Me.ClearAllSettingsToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ClearAllSettingsToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ClearAllSettingsToolStripMenuItem.Text = "Cl&ear all settings"
        '
        'GenerateCLIStringToolStripMenuItem
        '
        Me.GenerateCLIStringToolStripMenuItem.Name = "GenerateCLIStringToolStripMenuItem"
        Me.GenerateCLIStringToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.GenerateCLIStringToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.GenerateCLIStringToolStripMenuItem.Text = "&Generate CLI String"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.txtP6)
        Me.TabPage4.Controls.Add(Me.txtP8)
        Me.TabPage4.Controls.Add(Me.txtP9)
        Me.TabPage4.Controls.Add(Me.txtP7)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.cbxLog)
        Me.TabPage4.Controls.Add(Me.btnOpenLog)
        Me.TabPage4.Controls.Add(Me.txtLogPath)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.cbxUseXML)
        Me.TabPage4.Controls.Add(Me.btnOpenXML)
        Me.TabPage4.Controls.Add(Me.txtP1)
        Me.TabPage4.Controls.Add(Me.txtP2)
        Me.TabPage4.Controls.Add(Me.txtXMLPath)
        Me.TabPage4.Controls.Add(Me.txtP4)
        Me.TabPage4.Controls.Add(Me.txtP5)
        Me.TabPage4.Controls.Add(Me.txtP3)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(454, 294)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "XML / Paramaters / Log"
        '
        'txtP6
        '
        Me.txtP6.Location = New System.Drawing.Point(76, 143)
        Me.txtP6.Name = "txtP6"
        Me.txtP6.Size = New System.Drawing.Size(365, 20)
        Me.txtP6.TabIndex = 7
        '
        'txtP8
        '
        Me.txtP8.Location = New System.Drawing.Point(76, 187)
        Me.txtP8.Name = "txtP8"
        Me.txtP8.Size = New System.Drawing.Size(365, 20)
        Me.txtP8.TabIndex = 9
        '
        'txtP9
        '
        Me.txtP9.Location = New System.Drawing.Point(76, 209)
        Me.txtP9.Name = "txtP9"
        Me.txtP9.Size = New System.Drawing.Size(365, 20)
        Me.txtP9.TabIndex = 10
        '
        'txtP7
        '
        Me.txtP7.Location = New System.Drawing.Point(76, 165)
        Me.txtP7.Name = "txtP7"
        Me.txtP7.Size = New System.Drawing.Size(365, 20)
        Me.txtP7.TabIndex = 8
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(21, 212)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(49, 13)
        Me.Label32.TabIndex = 103
        Me.Label32.Text = "Param 9:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(21, 146)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(49, 13)
        Me.Label33.TabIndex = 100
        Me.Label33.Text = "Param 6:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(21, 190)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(49, 13)
        Me.Label34.TabIndex = 102
        Me.Label34.Text = "Param 8:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(21, 168)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(49, 13)
        Me.Label35.TabIndex = 101
        Me.Label35.Text = "Param 7:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(86, 266)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(318, 13)
        Me.Label30.TabIndex = 95
        Me.Label30.Text = "Leave ""log path"" empty to use directory running SwithMail as path"
        '
        'cbxLog
        '
        Me.cbxLog.AutoSize = True
        Me.cbxLog.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxLog.Location = New System.Drawing.Point(44, 245)
        Me.cbxLog.Name = "cbxLog"
        Me.cbxLog.Size = New System.Drawing.Size(47, 17)
        Me.cbxLog.TabIndex = 11
        Me.cbxLog.Text = "Log:"
        Me.cbxLog.UseVisualStyleBackColor = True
        '
        'btnOpenLog
        '
        Me.btnOpenLog.Location = New System.Drawing.Point(410, 241)
        Me.btnOpenLog.Name = "btnOpenLog"
        Me.btnOpenLog.Size = New System.Drawing.Size(31, 23)
        Me.btnOpenLog.TabIndex = 13
        Me.btnOpenLog.Text = "..."
        Me.btnOpenLog.UseVisualStyleBackColor = True
        '
        'txtLogPath
        '
        Me.txtLogPath.Location = New System.Drawing.Point(152, 243)
        Me.txtLogPath.Name = "txtLogPath"
        Me.txtLogPath.Size = New System.Drawing.Size(252, 20)
        Me.txtLogPath.TabIndex = 12
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(97, 246)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(48, 13)
        Me.Label29.TabIndex = 93
        Me.Label29.Text = "log path:"
        '
        'cbxUseXML
        '
        Me.cbxUseXML.AutoSize = True
        Me.cbxUseXML.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxUseXML.Location = New System.Drawing.Point(25, 10)
        Me.cbxUseXML.Name = "cbxUseXML"
        Me.cbxUseXML.Size = New System.Drawing.Size(66, 17)
        Me.cbxUseXML.TabIndex = 0
        Me.cbxUseXML.Text = "Use xml:"
        Me.cbxUseXML.UseVisualStyleBackColor = True
        '
        'btnOpenXML
        '
        Me.btnOpenXML.Location = New System.Drawing.Point(410, 6)
        Me.btnOpenXML.Name = "btnOpenXML"
        Me.btnOpenXML.Size = New System.Drawing.Size(31, 23)
        Me.btnOpenXML.TabIndex = 1
        Me.btnOpenXML.Text = "..."
        Me.btnOpenXML.UseVisualStyleBackColor = True
        '
        'txtP1
        '
        Me.txtP1.Location = New System.Drawing.Point(76, 33)
        Me.txtP1.Name = "txtP1"
        Me.txtP1.Size = New System.Drawing.Size(365, 20)
        Me.txtP1.TabIndex = 2
        '
        'txtP2
        '
        Me.txtP2.Location = New System.Drawing.Point(76, 55)
        Me.txtP2.Name = "txtP2"
        Me.txtP2.Size = New System.Drawing.Size(365, 20)
        Me.txtP2.TabIndex = 3
        '
        'txtXMLPath
        '
        Me.txtXMLPath.Location = New System.Drawing.Point(152, 8)
        Me.txtXMLPath.Name = "txtXMLPath"
        Me.txtXMLPath.Size = New System.Drawing.Size(252, 20)
        Me.txtXMLPath.TabIndex = 0
        '
        'txtP4
        '
        Me.txtP4.Location = New System.Drawing.Point(76, 99)
        Me.txtP4.Name = "txtP4"
        Me.txtP4.Size = New System.Drawing.Size(365, 20)
        Me.txtP4.TabIndex = 5
        '
        'txtP5
        '
        Me.txtP5.Location = New System.Drawing.Point(76, 121)
        Me.txtP5.Name = "txtP5"
        Me.txtP5.Size = New System.Drawing.Size(365, 20)
        Me.txtP5.TabIndex = 6
        '
        'txtP3
        '
        Me.txtP3.Location = New System.Drawing.Point(76, 77)
        Me.txtP3.Name = "txtP3"
        Me.txtP3.Size = New System.Drawing.Size(365, 20)
        Me.txtP3.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(97, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 89
        Me.Label19.Text = "xml path:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(21, 36)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 80
        Me.Label13.Text = "Param 1:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(21, 124)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 13)
        Me.Label17.TabIndex = 84
        Me.Label17.Text = "Param 5:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 81
        Me.Label14.Text = "Param 2:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(21, 102)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 13)
        Me.Label16.TabIndex = 83
        Me.Label16.Text = "Param 4:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(21, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 82
        Me.Label15.Text = "Param 3:"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.radPriorityNormal)
        Me.TabPage3.Controls.Add(Me.radPriorityHigh)
        Me.TabPage3.Controls.Add(Me.radPriorityLow)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.cbxNoAutoLineBreak)
        Me.TabPage3.Controls.Add(Me.btnOpen5)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.txtBodyTextFile)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.txtEmailSubject)
        Me.TabPage3.Controls.Add(Me.txtEmailBody)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.cbxHTMLEmail)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(454, 294)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Email Content"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(69, 198)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 13)
        Me.Label31.TabIndex = 76
        Me.Label31.Text = "Priority:"
        '
        'radPriorityNormal
        '
        Me.radPriorityNormal.AutoSize = True
        Me.radPriorityNormal.Checked = True
        Me.radPriorityNormal.Location = New System.Drawing.Point(167, 196)
        Me.radPriorityNormal.Name = "radPriorityNormal"
        Me.radPriorityNormal.Size = New System.Drawing.Size(58, 17)
        Me.radPriorityNormal.TabIndex = 75
        Me.radPriorityNormal.TabStop = True
        Me.radPriorityNormal.Text = "Normal"
        Me.radPriorityNormal.UseVisualStyleBackColor = True
        '
        'radPriorityHigh
        '
        Me.radPriorityHigh.AutoSize = True
        Me.radPriorityHigh.Location = New System.Drawing.Point(231, 196)
        Me.radPriorityHigh.Name = "radPriorityHigh"
        Me.radPriorityHigh.Size = New System.Drawing.Size(47, 17)
        Me.radPriorityHigh.TabIndex = 74
        Me.radPriorityHigh.Text = "High"
        Me.radPriorityHigh.UseVisualStyleBackColor = True
        '
        'radPriorityLow
        '
        Me.radPriorityLow.AutoSize = True
        Me.radPriorityLow.Location = New System.Drawing.Point(116, 196)
        Me.radPriorityLow.Name = "radPriorityLow"
        Me.radPriorityLow.Size = New System.Drawing.Size(45, 17)
        Me.radPriorityLow.TabIndex = 73
        Me.radPriorityLow.Text = "Low"
        Me.radPriorityLow.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(134, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(243, 13)
        Me.Label28.TabIndex = 72
        Me.Label28.Text = "(don't replace line breaks with <br/> for html email)"
        '
        'cbxNoAutoLineBreak
        '
        Me.cbxNoAutoLineBreak.AutoSize = True
        Me.cbxNoAutoLineBreak.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxNoAutoLineBreak.Location = New System.Drawing.Point(11, 52)
        Me.cbxNoAutoLineBreak.Name = "cbxNoAutoLineBreak"
        Me.cbxNoAutoLineBreak.Size = New System.Drawing.Size(122, 17)
        Me.cbxNoAutoLineBreak.TabIndex = 71
        Me.cbxNoAutoLineBreak.Text = "No Auto-Line Break:"
        Me.cbxNoAutoLineBreak.UseVisualStyleBackColor = True
        '
        'btnOpen5
        '
        Me.btnOpen5.Location = New System.Drawing.Point(410, 150)
        Me.btnOpen5.Name = "btnOpen5"
        Me.btnOpen5.Size = New System.Drawing.Size(31, 23)
        Me.btnOpen5.TabIndex = 70
        Me.btnOpen5.Text = "..."
        Me.btnOpen5.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(33, 155)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 13)
        Me.Label27.TabIndex = 69
        Me.Label27.Text = "Body Text File:"
        '
        'txtBodyTextFile
        '
        Me.txtBodyTextFile.Location = New System.Drawing.Point(116, 152)
        Me.txtBodyTextFile.Name = "txtBodyTextFile"
        Me.txtBodyTextFile.Size = New System.Drawing.Size(288, 20)
        Me.txtBodyTextFile.TabIndex = 68
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DarkRed
        Me.Label21.Location = New System.Drawing.Point(6, 219)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(92, 20)
        Me.Label21.TabIndex = 67
        Me.Label21.Text = "Remember:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DarkRed
        Me.Label20.Location = New System.Drawing.Point(30, 239)
        Me.Label20.MaximumSize = New System.Drawing.Size(450, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(411, 15)
        Me.Label20.TabIndex = 66
        Me.Label20.Text = "You can use %Param1% - %Param5% in the subject and body as vaiables"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(36, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Email Subject:"
        '
        'txtEmailSubject
        '
        Me.txtEmailSubject.Location = New System.Drawing.Point(116, 6)
        Me.txtEmailSubject.Name = "txtEmailSubject"
        Me.txtEmailSubject.Size = New System.Drawing.Size(325, 20)
        Me.txtEmailSubject.TabIndex = 46
        '
        'txtEmailBody
        '
        Me.txtEmailBody.Location = New System.Drawing.Point(116, 72)
        Me.txtEmailBody.Multiline = True
        Me.txtEmailBody.Name = "txtEmailBody"
        Me.txtEmailBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmailBody.Size = New System.Drawing.Size(325, 74)
        Me.txtEmailBody.TabIndex = 50
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(48, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Email Body:"
        '
        'cbxHTMLEmail
        '
        Me.cbxHTMLEmail.AutoSize = True
        Me.cbxHTMLEmail.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxHTMLEmail.Location = New System.Drawing.Point(46, 32)
        Me.cbxHTMLEmail.Name = "cbxHTMLEmail"
        Me.cbxHTMLEmail.Size = New System.Drawing.Size(87, 17)
        Me.cbxHTMLEmail.TabIndex = 49
        Me.cbxHTMLEmail.Text = "HTML Email:"
        Me.cbxHTMLEmail.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(134, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(313, 13)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "(accept <b>bold</b>, <i>italic</i>, <u>underline</u>, tages, etc)"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.txtAttachment4)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.btnOpen4)
        Me.TabPage2.Controls.Add(Me.txtAttachment3)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.btnOpen3)
        Me.TabPage2.Controls.Add(Me.txtAttachment2)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.btnOpen2)
        Me.TabPage2.Controls.Add(Me.txtToEmailAddress)
        Me.TabPage2.Controls.Add(Me.txtCC)
        Me.TabPage2.Controls.Add(Me.txtBCC)
        Me.TabPage2.Controls.Add(Me.txtAttachment)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.btnOpen)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(454, 294)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Email Addresses / Attachment"
        '
        'txtAttachment4
        '
        Me.txtAttachment4.Location = New System.Drawing.Point(116, 162)
        Me.txtAttachment4.Name = "txtAttachment4"
        Me.txtAttachment4.Size = New System.Drawing.Size(288, 20)
        Me.txtAttachment4.TabIndex = 79
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(46, 165)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 13)
        Me.Label23.TabIndex = 81
        Me.Label23.Text = "Attachment:"
        '
        'btnOpen4
        '
        Me.btnOpen4.Location = New System.Drawing.Point(410, 162)
        Me.btnOpen4.Name = "btnOpen4"
        Me.btnOpen4.Size = New System.Drawing.Size(31, 23)
        Me.btnOpen4.TabIndex = 80
        Me.btnOpen4.Text = "..."
        Me.btnOpen4.UseVisualStyleBackColor = True
        '
        'txtAttachment3
        '
        Me.txtAttachment3.Location = New System.Drawing.Point(116, 136)
        Me.txtAttachment3.Name = "txtAttachment3"
        Me.txtAttachment3.Size = New System.Drawing.Size(288, 20)
        Me.txtAttachment3.TabIndex = 76
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(46, 139)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 78
        Me.Label22.Text = "Attachment:"
        '
        'btnOpen3
        '
        Me.btnOpen3.Location = New System.Drawing.Point(410, 136)
        Me.btnOpen3.Name = "btnOpen3"
        Me.btnOpen3.Size = New System.Drawing.Size(31, 23)
        Me.btnOpen3.TabIndex = 77
        Me.btnOpen3.Text = "..."
        Me.btnOpen3.UseVisualStyleBackColor = True
        '
        'txtAttachment2
        '
        Me.txtAttachment2.Location = New System.Drawing.Point(116, 110)
        Me.txtAttachment2.Name = "txtAttachment2"
        Me.txtAttachment2.Size = New System.Drawing.Size(288, 20)
        Me.txtAttachment2.TabIndex = 73
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(46, 113)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 75
        Me.Label18.Text = "Attachment:"
        '
        'btnOpen2
        '
        Me.btnOpen2.Location = New System.Drawing.Point(410, 110)
        Me.btnOpen2.Name = "btnOpen2"
        Me.btnOpen2.Size = New System.Drawing.Size(31, 23)
        Me.btnOpen2.TabIndex = 74
        Me.btnOpen2.Text = "..."
        Me.btnOpen2.UseVisualStyleBackColor = True
        '
        'txtToEmailAddress
        '
        Me.txtToEmailAddress.Location = New System.Drawing.Point(116, 6)
        Me.txtToEmailAddress.Name = "txtToEmailAddress"
        Me.txtToEmailAddress.Size = New System.Drawing.Size(325, 20)
        Me.txtToEmailAddress.TabIndex = 43
        '
        'txtCC
        '
        Me.txtCC.Location = New System.Drawing.Point(116, 32)
        Me.txtCC.Name = "txtCC"
        Me.txtCC.Size = New System.Drawing.Size(325, 20)
        Me.txtCC.TabIndex = 44
        '
        'txtBCC
        '
        Me.txtBCC.Location = New System.Drawing.Point(116, 58)
        Me.txtBCC.Name = "txtBCC"
        Me.txtBCC.Size = New System.Drawing.Size(325, 20)
        Me.txtBCC.TabIndex = 45
        '
        'txtAttachment
        '
        Me.txtAttachment.Location = New System.Drawing.Point(116, 84)
        Me.txtAttachment.Name = "txtAttachment"
        Me.txtAttachment.Size = New System.Drawing.Size(288, 20)
        Me.txtAttachment.TabIndex = 47
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "To Email Address:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(86, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 13)
        Me.Label10.TabIndex = 68
        Me.Label10.Text = "CC:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(79, 61)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "BCC:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(46, 87)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 13)
        Me.Label12.TabIndex = 72
        Me.Label12.Text = "Attachment:"
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(410, 84)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(31, 23)
        Me.btnOpen.TabIndex = 48
        Me.btnOpen.Text = "..."
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.cbxGenerateMessageID)
        Me.TabPage1.Controls.Add(Me.cbxRequestReceipt)
        Me.TabPage1.Controls.Add(Me.txtEncoding)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.cbxDifUsername)
        Me.TabPage1.Controls.Add(Me.txtUsername)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.txtReplyTo)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.cbxObsPW)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtFromEmailAddress)
        Me.TabPage1.Controls.Add(Me.txtMailServer)
        Me.TabPage1.Controls.Add(Me.txtServerPort)
        Me.TabPage1.Controls.Add(Me.txtPassword)
        Me.TabPage1.Controls.Add(Me.txtFromName)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.lblPassword)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.cbxMaskPassword)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.cbxEnableSSL)
        Me.TabPage1.Controls.Add(Me.radCustom)
        Me.TabPage1.Controls.Add(Me.radGmail)
        Me.TabPage1.Controls.Add(Me.radHotmail)
        Me.TabPage1.Controls.Add(Me.radYahoo)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(454, 294)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Server Settings"
        '
        'cbxGenerateMessageID
        '
        Me.cbxGenerateMessageID.AutoSize = True
        Me.cbxGenerateMessageID.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxGenerateMessageID.Location = New System.Drawing.Point(311, 210)
        Me.cbxGenerateMessageID.Name = "cbxGenerateMessageID"
        Me.cbxGenerateMessageID.Size = New System.Drawing.Size(130, 17)
        Me.cbxGenerateMessageID.TabIndex = 74
        Me.cbxGenerateMessageID.Text = "Generate Message-ID"
        Me.cbxGenerateMessageID.UseVisualStyleBackColor = True
        '
        'cbxRequestReceipt
        '
        Me.cbxRequestReceipt.AutoSize = True
        Me.cbxRequestReceipt.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxRequestReceipt.Location = New System.Drawing.Point(303, 187)
        Me.cbxRequestReceipt.Name = "cbxRequestReceipt"
        Me.cbxRequestReceipt.Size = New System.Drawing.Size(138, 17)
        Me.cbxRequestReceipt.TabIndex = 73
        Me.cbxRequestReceipt.Text = "Request Read Receipt:"
        Me.cbxRequestReceipt.UseVisualStyleBackColor = True
        '
        'txtEncoding
        '
        Me.txtEncoding.Location = New System.Drawing.Point(116, 185)
        Me.txtEncoding.Name = "txtEncoding"
        Me.txtEncoding.Size = New System.Drawing.Size(138, 20)
        Me.txtEncoding.TabIndex = 72
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(55, 188)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(55, 13)
        Me.Label26.TabIndex = 71
        Me.Label26.Text = "Encoding:"
        '
        'cbxDifUsername
        '
        Me.cbxDifUsername.AutoSize = True
        Me.cbxDifUsername.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxDifUsername.Location = New System.Drawing.Point(11, 110)
        Me.cbxDifUsername.Name = "cbxDifUsername"
        Me.cbxDifUsername.Size = New System.Drawing.Size(120, 17)
        Me.cbxDifUsername.TabIndex = 38
        Me.cbxDifUsername.Text = "Different Username:"
        Me.cbxDifUsername.UseVisualStyleBackColor = True
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(201, 110)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(240, 20)
        Me.txtUsername.TabIndex = 39
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(137, 113)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(58, 13)
        Me.Label25.TabIndex = 70
        Me.Label25.Text = "Username:"
        '
        'txtReplyTo
        '
        Me.txtReplyTo.Location = New System.Drawing.Point(116, 84)
        Me.txtReplyTo.Name = "txtReplyTo"
        Me.txtReplyTo.Size = New System.Drawing.Size(325, 20)
        Me.txtReplyTo.TabIndex = 37
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(26, 87)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 13)
        Me.Label24.TabIndex = 68
        Me.Label24.Text = "Reply-To Email :"
        '
        'cbxObsPW
        '
        Me.cbxObsPW.AutoSize = True
        Me.cbxObsPW.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxObsPW.Location = New System.Drawing.Point(5, 136)
        Me.cbxObsPW.Name = "cbxObsPW"
        Me.cbxObsPW.Size = New System.Drawing.Size(126, 17)
        Me.cbxObsPW.TabIndex = 40
        Me.cbxObsPW.Text = "Obscure PW in XML:"
        Me.cbxObsPW.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(36, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 13)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "SMTP Server:"
        '
        'txtFromEmailAddress
        '
        Me.txtFromEmailAddress.Location = New System.Drawing.Point(116, 58)
        Me.txtFromEmailAddress.Name = "txtFromEmailAddress"
        Me.txtFromEmailAddress.Size = New System.Drawing.Size(325, 20)
        Me.txtFromEmailAddress.TabIndex = 36
        '
        'txtMailServer
        '
        Me.txtMailServer.Location = New System.Drawing.Point(116, 159)
        Me.txtMailServer.Name = "txtMailServer"
        Me.txtMailServer.Size = New System.Drawing.Size(138, 20)
        Me.txtMailServer.TabIndex = 48
        '
        'txtServerPort
        '
        Me.txtServerPort.Location = New System.Drawing.Point(295, 159)
        Me.txtServerPort.Name = "txtServerPort"
        Me.txtServerPort.Size = New System.Drawing.Size(60, 20)
        Me.txtServerPort.TabIndex = 49
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(201, 134)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(154, 20)
        Me.txtPassword.TabIndex = 41
        '
        'txtFromName
        '
        Me.txtFromName.Location = New System.Drawing.Point(116, 32)
        Me.txtFromName.Name = "txtFromName"
        Me.txtFromName.Size = New System.Drawing.Size(325, 20)
        Me.txtFromName.TabIndex = 35
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "From Email Address:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(47, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Mail Server:"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(167, 137)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(28, 13)
        Me.lblPassword.TabIndex = 53
        Me.lblPassword.Text = "PW:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(260, 162)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "Port:"
        '
        'cbxMaskPassword
        '
        Me.cbxMaskPassword.AutoSize = True
        Me.cbxMaskPassword.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxMaskPassword.Location = New System.Drawing.Point(365, 136)
        Me.cbxMaskPassword.Name = "cbxMaskPassword"
        Me.cbxMaskPassword.Size = New System.Drawing.Size(76, 17)
        Me.cbxMaskPassword.TabIndex = 42
        Me.cbxMaskPassword.Text = "Mask PW:"
        Me.cbxMaskPassword.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(46, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 60
        Me.Label8.Text = "From Name:"
        '
        'cbxEnableSSL
        '
        Me.cbxEnableSSL.AutoSize = True
        Me.cbxEnableSSL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxEnableSSL.Location = New System.Drawing.Point(361, 161)
        Me.cbxEnableSSL.Name = "cbxEnableSSL"
        Me.cbxEnableSSL.Size = New System.Drawing.Size(80, 17)
        Me.cbxEnableSSL.TabIndex = 50
        Me.cbxEnableSSL.Text = "TLS / SSL:"
        Me.cbxEnableSSL.UseVisualStyleBackColor = True
        '
        'radCustom
        '
        Me.radCustom.AutoSize = True
        Me.radCustom.Location = New System.Drawing.Point(116, 9)
        Me.radCustom.Name = "radCustom"
        Me.radCustom.Size = New System.Drawing.Size(60, 17)
        Me.radCustom.TabIndex = 11
        Me.radCustom.TabStop = True
        Me.radCustom.Text = "Custom"
        Me.radCustom.UseVisualStyleBackColor = True
        '
        'radGmail
        '
        Me.radGmail.AutoSize = True
        Me.radGmail.Location = New System.Drawing.Point(182, 9)
        Me.radGmail.Name = "radGmail"
        Me.radGmail.Size = New System.Drawing.Size(51, 17)
        Me.radGmail.TabIndex = 12
        Me.radGmail.TabStop = True
        Me.radGmail.Text = "Gmail"
        Me.radGmail.UseVisualStyleBackColor = True
        '
        'radHotmail
        '
        Me.radHotmail.AutoSize = True
        Me.radHotmail.Location = New System.Drawing.Point(240, 9)
        Me.radHotmail.Name = "radHotmail"
        Me.radHotmail.Size = New System.Drawing.Size(60, 17)
        Me.radHotmail.TabIndex = 13
        Me.radHotmail.TabStop = True
        Me.radHotmail.Text = "Hotmail"
        Me.radHotmail.UseVisualStyleBackColor = True
        '
        'radYahoo
        '
        Me.radYahoo.AutoSize = True
        Me.radYahoo.Location = New System.Drawing.Point(306, 9)
        Me.radYahoo.Name = "radYahoo"
        Me.radYahoo.Size = New System.Drawing.Size(82, 17)
        Me.radYahoo.TabIndex = 14
        Me.radYahoo.TabStop = True
        Me.radYahoo.Text = "Yahoo! Plus"
        Me.radYahoo.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(462, 320)
        Me.TabControl1.TabIndex = 0
        '
        'btnPrevious
        '
        Me.btnPrevious.BackgroundImage = CType(resources.GetObject("btnPrevious.BackgroundImage"), System.Drawing.Image)
        Me.btnPrevious.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrevious.Location = New System.Drawing.Point(12, 353)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 75)
        Me.btnPrevious.TabIndex = 1
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.BackgroundImage = CType(resources.GetObject("btnNext.BackgroundImage"), System.Drawing.Image)
        Me.btnNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNext.Location = New System.Drawing.Point(399, 353)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 75)
        Me.btnNext.TabIndex = 2
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'frmSetSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 512)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.linkDonate)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnGenerateCLI)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btnTestSettings)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.btnLoadSettings)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmSetSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configure Email Settings"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents btnLoadSettings As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnTestSettings As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents linkDonate As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnGenerateCLI As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSettingsToXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadSettingsFromXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearAllSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerateCLIStringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFromEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtMailServer As System.Windows.Forms.TextBox
    Friend WithEvents txtServerPort As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtFromName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbxMaskPassword As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbxEnableSSL As System.Windows.Forms.CheckBox
    Friend WithEvents radCustom As System.Windows.Forms.RadioButton
    Friend WithEvents radGmail As System.Windows.Forms.RadioButton
    Friend WithEvents radHotmail As System.Windows.Forms.RadioButton
    Friend WithEvents radYahoo As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtToEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtCC As System.Windows.Forms.TextBox
    Friend WithEvents txtBCC As System.Windows.Forms.TextBox
    Friend WithEvents txtAttachment As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEmailSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtEmailBody As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbxHTMLEmail As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents cbxUseXML As System.Windows.Forms.CheckBox
    Friend WithEvents btnOpenXML As System.Windows.Forms.Button
    Friend WithEvents txtP1 As System.Windows.Forms.TextBox
    Friend WithEvents txtP2 As System.Windows.Forms.TextBox
    Friend WithEvents txtXMLPath As System.Windows.Forms.TextBox
    Friend WithEvents txtP4 As System.Windows.Forms.TextBox
    Friend WithEvents txtP5 As System.Windows.Forms.TextBox
    Friend WithEvents txtP3 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents txtAttachment4 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnOpen4 As System.Windows.Forms.Button
    Friend WithEvents txtAttachment3 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnOpen3 As System.Windows.Forms.Button
    Friend WithEvents txtAttachment2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnOpen2 As System.Windows.Forms.Button
    Friend WithEvents cbxObsPW As System.Windows.Forms.CheckBox
    Friend WithEvents txtReplyTo As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cbxDifUsername As System.Windows.Forms.CheckBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtEncoding As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnOpen5 As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtBodyTextFile As System.Windows.Forms.TextBox
    Friend WithEvents cbxRequestReceipt As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cbxNoAutoLineBreak As System.Windows.Forms.CheckBox
    Friend WithEvents cbxLog As System.Windows.Forms.CheckBox
    Friend WithEvents btnOpenLog As System.Windows.Forms.Button
    Friend WithEvents txtLogPath As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents radPriorityNormal As System.Windows.Forms.RadioButton
    Friend WithEvents radPriorityHigh As System.Windows.Forms.RadioButton
    Friend WithEvents radPriorityLow As System.Windows.Forms.RadioButton
    Friend WithEvents cbxGenerateMessageID As System.Windows.Forms.CheckBox
    Friend WithEvents txtP6 As System.Windows.Forms.TextBox
    Friend WithEvents txtP8 As System.Windows.Forms.TextBox
    Friend WithEvents txtP9 As System.Windows.Forms.TextBox
    Friend WithEvents txtP7 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
End Class
