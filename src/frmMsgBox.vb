' Shows a message window that ends the whole process after a delay or when its button is clicked.
' On load, a System.Timers timer exits with the current exit code once SecondsToWait elapses,
' while Timer1 only counts the label down. Set the public fields before the form loads.
Imports System.Timers
Public Class frmMsgBox
    Public SecondsToWait As Integer = 10
    Public TextToShow As String = ""
    Public TitleToShow As String = ""
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Environment.Exit(Environment.ExitCode)
    End Sub

    Private Sub frmMsgBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim t As New Timers.Timer()
        ' The interval is in milliseconds, so 10 seconds gives 10000; a value of zero or less
        ' makes this setter throw.
        t.Interval = SecondsToWait * 1000
        t.Enabled = True
        t.Start()

        If Not TitleToShow = "" Then Me.Text = TitleToShow

        ' Empty text falls back to a fixed message about blank mail settings.
        If TextToShow = "" Then
            Label1.Text = "From Address, From Name, To Address, Mail Server, and/or Server Port can not be left blank." & vbCrLf & vbCrLf & "Please re-run without the /silent flag and configure these settings, or use the corresponding CLI option."
        Else
            Label1.Text = TextToShow
        End If

        AddHandler t.Elapsed, New ElapsedEventHandler(AddressOf OnTimedEvent)
        lblClose.Text = "This window will close in " & CStr(SecondsToWait) & " seconds"
    End Sub
    ''' <summary>
    ''' Runs on a thread-pool thread, so it touches no controls and just exits.
    ''' </summary>
    Private Shared Sub OnTimedEvent(source As Object, e As ElapsedEventArgs)
        Environment.Exit(Environment.ExitCode)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        TextToShow = ""
        TitleToShow = ""
        SecondsToWait -= 1
        ' Uses "second" only when the count is exactly 1.
        If Not SecondsToWait = 1 Then
            lblClose.Text = "This window will close in " & CStr(SecondsToWait) & " seconds"
        Else
            lblClose.Text = "This window will close in " & CStr(SecondsToWait) & " second"
        End If
    End Sub
End Class
