''' <summary>
''' Help > Check For Updates against the stand-in update server (stubs/update-site) on this
''' machine. A run reads UpdateCheckURL from SwithMail.exe.config; Mono's settings provider reads
''' no config file of the test host's, so the tests set it in My.Settings.
''' </summary>
Public Class UpdateCheckTests

    ''' <summary>
    ''' Serves the folder as the update server while Help > Check For Updates is clicked; a folder
    ''' of Nothing serves nothing. Returns what the windows showed.
    ''' </summary>
    Private Shared Function CheckForUpdates(folder As String, Optional onUpdateForm As Action(Of SwithMail.frmUpdateAvailable) = Nothing) As List(Of String)
        SwithMail.My.MySettings.Default("UpdateCheckURL") = "http://127.0.0.1:8917/version.html"
        Dim server As Process = Nothing
        If folder IsNot Nothing Then
            server = Process.Start(New ProcessStartInfo("python3", "-m http.server 8917 --bind 127.0.0.1 --directory """ & folder & """") With {.UseShellExecute = False})
            Dim until As Date = Now.AddSeconds(10)
            Do
                Try
                    Using client As New Net.Sockets.TcpClient("127.0.0.1", 8917)
                    End Using
                    Exit Do
                Catch ex As Net.Sockets.SocketException When Now < until
                    Threading.Thread.Sleep(100)
                End Try
            Loop
        End If
        Dim shown As List(Of String) = Nothing
        Try
            shown = Ui.ClickMainWindow(Sub(main) main.CheckForUpdatesToolStripMenuItem.PerformClick(),
                                       Sub(f)
                                           If TypeOf f Is SwithMail.frmUpdateAvailable Then onUpdateForm(DirectCast(f, SwithMail.frmUpdateAvailable))
                                           f.Close()
                                       End Sub)
        Finally
            If server IsNot Nothing Then server.Kill()
        End Try
        Return shown
    End Function

    <Fact>
    Public Sub NewerVersionShowsTheUpdateWindowWithBothVersions()
        Dim site As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "update-site"))
        Dim latest As String = File.ReadAllText(Path.Combine(site, "version.html"))
        Dim labels As String() = Nothing
        Dim shown As List(Of String) = CheckForUpdates(site, Sub(f) labels = {f.lblLatestVer.Text, f.lblYourVer.Text})
        Assert.Equal({"New Update Available!"}, shown)
        Assert.Equal({"Latest Version: " & latest, "Your version: " & GetType(SwithMail.frmMain).Assembly.GetName().Version.ToString()}, labels)
    End Sub

    <Fact>
    Public Sub SameVersionHasNoUpdate()
        Dim site As String = Program.NewWorkDir()
        ' Also when the file ends with a line end: versions compare as numbers, not as text.
        For Each ending As String In {"", vbLf}
            File.WriteAllText(Path.Combine(site, "version.html"), GetType(SwithMail.frmMain).Assembly.GetName().Version.ToString() & ending)
            Assert.Equal({"Update: There are no new updates available."}, CheckForUpdates(site))
        Next
    End Sub

    <Fact>
    Public Sub NoServerShowsTheErrorsMessage()
        Dim shown As String = CheckForUpdates(Nothing).Single()
        Assert.Matches(": .*(refused|ConnectFailure)", shown)
    End Sub
End Class
