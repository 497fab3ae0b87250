Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

' The windows are driven from one thread at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's body as the program's UI thread, and answers the modal windows it opens.
''' </summary>
Module Ui
    ''' <summary>
    ''' Runs the body on a new STA thread, so that each test gets the program's default forms
    ''' (My.Forms) afresh, and rethrows what it threw.
    ''' </summary>
    Sub Run(body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    body()
                                Catch ex As Exception
                                    failure = ExceptionDispatchInfo.Capture(ex)
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The UI thread did not end.")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' Opens the program's main window on a UI thread of the test's own, clicks it, answers the
    ''' modal window that the click opens with the handler, and returns what that window showed.
    ''' </summary>
    Function ClickMainWindow(click As Action(Of SwithMail.frmMain), handler As Action(Of Form)) As List(Of String)
        Dim shown As List(Of String) = Nothing
        Run(Sub()
                Dim main As SwithMail.frmMain = SwithMail.My.MyProject.Forms.frmMain
                main.Show()
                shown = Answer(handler)
                click(main)
                main.Close()
            End Sub)
        Return shown
    End Function

    ''' <summary>
    ''' Answers the next modal windows that open on this thread, in order: a DialogResult closes
    ''' the window with it, an Action(Of Form) handles it. The list returned gets what each window
    ''' showed: its title and, for a message box, its text.
    ''' </summary>
    Function Answer(ParamArray answers() As Object) As List(Of String)
        Dim shown As New List(Of String)
        Dim pending As New Queue(Of Object)(answers)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim modal As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f))
                If modal Is Nothing Then Exit Sub
                seen.Add(modal)
                Dim text As FieldInfo = modal.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                shown.Add(modal.Text & If(text Is Nothing, "", ": " & CStr(text.GetValue(modal))))
                Dim reply As Object = pending.Dequeue()
                If pending.Count = 0 Then timer.Stop()
                If TypeOf reply Is DialogResult Then
                    modal.DialogResult = DirectCast(reply, DialogResult)
                Else
                    DirectCast(reply, Action(Of Form))(modal)
                End If
            End Sub
        timer.Start()
        Return shown
    End Function
End Module

''' <summary>
''' Runs SwithMail.exe as its users do, under mono, in a working directory of the test's own.
''' </summary>
Module Program
    Function NewWorkDir() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "swithmail-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Starts the program with the given command line and returns it running. The working
    ''' directory is its HOME too, where it keeps My.Settings.
    ''' </summary>
    Function Start(workDir As String, arguments As String) As Process
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SwithMail.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & arguments) With {.WorkingDirectory = workDir, .UseShellExecute = False}
        info.EnvironmentVariables("HOME") = workDir
        Return Process.Start(info)
    End Function

    ''' <summary>
    ''' Runs the program to its end and returns its exit code.
    ''' </summary>
    Function Run(workDir As String, arguments As String) As Integer
        Using p As Process = Start(workDir, arguments)
            If Not p.WaitForExit(60000) Then
                p.Kill()
                Throw New TimeoutException("SwithMail.exe did not end.")
            End If
            Return p.ExitCode
        End Using
    End Function
End Module

''' <summary>
''' The messages that the local SMTP server started by tests/run (127.0.0.1:2525) stores in the
''' Maildir named by SMTP_MAILDIR.
''' </summary>
Module Mailbox
    Public Const Server As String = "/server 127.0.0.1 /p 2525"

    ''' <summary>
    ''' The raw message that holds the token, waiting a few seconds for it; Nothing when none came.
    ''' </summary>
    Function Find(token As String, Optional waitSeconds As Integer = 10) As String
        Dim dir As String = Path.Combine(Environment.GetEnvironmentVariable("SMTP_MAILDIR"), "new")
        Dim until As Date = Now.AddSeconds(waitSeconds)
        Do
            For Each file As String In Directory.GetFiles(dir)
                Dim message As String = System.IO.File.ReadAllText(file)
                If message.Contains(token) Then Return message
            Next
            Thread.Sleep(250)
        Loop While Now < until
        Return Nothing
    End Function

    ''' <summary>
    ''' The text of quoted-printable parts, decoded (the Maildir stores its lines ended by LF).
    ''' </summary>
    Function Unquote(message As String) As String
        Return Text.RegularExpressions.Regex.Replace(message.Replace("=" & vbLf, ""), "=([0-9A-F]{2})", Function(m) ChrW(Convert.ToInt32(m.Groups(1).Value, 16)))
    End Function
End Module

''' <summary>
''' The program's windows on the display, as a user sees and clicks them (xwininfo, xdotool).
''' </summary>
Module Desktop
    ''' <summary>
    ''' The windows on the display, one a line with its name and place (xwininfo -root -tree).
    ''' </summary>
    Function Windows() As String
        Dim info As New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    ''' <summary>
    ''' The line of the window whose name ends with the text, waiting up to 30 seconds for it;
    ''' Nothing when none shows.
    ''' </summary>
    Function WaitFor(name As String) As String
        Dim until As Date = Now.AddSeconds(30)
        Do
            Dim line As String = Windows().Split(ControlChars.Lf).FirstOrDefault(Function(l) l.Contains(name & """:"))
            If line IsNot Nothing Then Return line
            Threading.Thread.Sleep(250)
        Loop While Now < until
        Return Nothing
    End Function

    ''' <summary>
    ''' Clicks the middle of the window whose name ends with the text, a second after it shows.
    ''' </summary>
    Sub Click(name As String)
        Dim place As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(WaitFor(name), "(\d+)x(\d+)\S* +\+(-?\d+)\+(-?\d+)")
        Threading.Thread.Sleep(1000)
        Dim at As Integer() = Enumerable.Range(1, 4).Select(Function(i) CInt(place.Groups(i).Value)).ToArray()
        Xdotool("mousemove " & (at(2) + at(0) \ 2) & " " & (at(3) + at(1) \ 2) & " click 1")
    End Sub

    Sub Xdotool(arguments As String)
        Using p As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Threading.Thread.Sleep(500)
    End Sub
End Module
