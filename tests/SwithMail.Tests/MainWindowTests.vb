Imports System.Reflection
Imports System.Drawing

''' <summary>
''' Each test drives frmMain inside the test process through Ui. Every Ui.Run body gets a fresh STA
''' thread, so each body sees its own default frmMain from My.Forms.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub MainWindowShowsItsUsageAndImages()
        Ui.Run(Sub()
                   Dim main As SwithMail.frmMain = SwithMail.My.MyProject.Forms.frmMain
                   main.Show()
                   ' DoEvents runs the messages that Show queued before any label is read, so the
                   ' checks see the form as the user would.
                   Application.DoEvents()
                   Assert.Contains("/server", main.lblOptions.Text)
                   Assert.Contains("/fromAddress", main.lblOptionDesc.Text)
                   ' Each line of lblOptions pairs with one line of lblOptionDesc. Splitting both
                   ' on LF and comparing the counts keeps the two columns aligned.
                   Assert.Equal(main.lblOptions.Text.Split(ControlChars.Lf).Length, main.lblOptionDesc.Text.Split(ControlChars.Lf).Length)
                   Assert.Contains("%Param1%", main.lblNotes.Text)
                   ' Each image must have loaded; a Nothing here means the menu item or button
                   ' shows no picture.
                   For Each image As Image In {main.CheckForUpdatesToolStripMenuItem.Image, main.AboutToolStripMenuItem.Image, main.ExitToolStripMenuItem.Image,
                                                main.SwithMailOnlineToolStripMenuItem.Image, main.btnClose.Image, main.btnConfSettings.Image}
                       Assert.NotNull(image)
                   Next
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ConfigureSettingsOpensTheWizardWithItsImages()
        Dim images As Image() = Nothing
        ' With no file saved last, the wizard does not first ask to load it. The only modal window
        ' the click opens is then the wizard itself, which is what the single handler expects.
        SwithMail.My.MySettings.Default.PathToLastXML = ""
        ' Closing the wizard inside the handler ends its ShowDialog. PerformClick then returns,
        ' and ClickMainWindow can close the main window.
        Ui.ClickMainWindow(Sub(main) main.btnConfSettings.PerformClick(),
                           Sub(f)
                               Dim wizard As SwithMail.frmSetSettings = DirectCast(f, SwithMail.frmSetSettings)
                               images = {wizard.LoadSettingsFromXMLToolStripMenuItem.Image, wizard.GenerateCLIStringToolStripMenuItem.Image, wizard.btnTestSettings.Image,
                                         wizard.btnClose.Image, wizard.btnNext.BackgroundImage, wizard.btnPrevious.BackgroundImage, wizard.Icon.ToBitmap()}
                               wizard.Close()
                           End Sub)
        ' All seven images, the wizard's icon included, must be present.
        Assert.Equal(7, images.Count(Function(i) i IsNot Nothing))
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblysTitleCompanyVersionAndCopyright()
        Dim program As Assembly = GetType(SwithMail.frmMain).Assembly
        Dim labels As String() = Nothing
        Ui.ClickMainWindow(Sub(main) main.AboutToolStripMenuItem.PerformClick(),
                           Sub(f)
                               Dim about As SwithMail.frmAbout = DirectCast(f, SwithMail.frmAbout)
                               labels = {about.Text, about.lblTitle.Text, about.lblCompanyName.Text, about.lblVersion.Text, about.lblCopyright.Text}
                               about.btnOK.PerformClick()
                           End Sub)
        Dim title As String = program.GetCustomAttribute(Of AssemblyTitleAttribute)().Title
        ' Each expected label is built from the assembly's own attributes, in the order the labels
        ' were collected.
        Assert.Equal({"About " & title, title, program.GetCustomAttribute(Of AssemblyCompanyAttribute)().Company,
                      "Version " & program.GetName().Version.ToString(), program.GetCustomAttribute(Of AssemblyCopyrightAttribute)().Copyright}, labels)
        Assert.Equal("SwithMail", title)
        ' The version must have four dot-separated parts, for example 1.2.3.4.
        Assert.Equal(4, program.GetName().Version.ToString().Split("."c).Length)
    End Sub

    <Fact>
    Public Sub ExitAndCloseEndTheProgram()
        ' The two ways of ending the program are tried one after the other, each on its own UI
        ' thread with its own frmMain.
        For Each click As Action(Of SwithMail.frmMain) In {Sub(m As SwithMail.frmMain) m.ExitToolStripMenuItem.PerformClick(), Sub(m As SwithMail.frmMain) m.btnClose.PerformClick()}
            Ui.Run(Sub()
                       Dim main As SwithMail.frmMain = SwithMail.My.MyProject.Forms.frmMain
                       ' The click has to happen inside the loop that Application.Run starts, so a
                       ' timer fires it 300 ms later. Stopping the timer first makes it fire only
                       ' once.
                       Dim timer As New Timer With {.Interval = 300, .Enabled = True}
                       AddHandler timer.Tick, Sub()
                                                  timer.Stop()
                                                  click(main)
                                              End Sub
                       ' The program's message loop, which ends when its main form closes.
                       Application.Run(main)
                       ' Application.Run has returned, so the loop ended. IsDisposed shows the
                       ' form was closed, not just hidden.
                       Assert.True(main.IsDisposed)
                   End Sub)
        Next
    End Sub
End Class
