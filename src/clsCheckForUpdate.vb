Imports System.IO
Imports System.Net

Class clsCheckForUpdate

    Private version As String
    Public Shared Downuri As String
    Public Shared LatestVersion As String

    'update avail
    Public Shared UpdateAvail As Boolean = False

    Public Shared Sub Main()

        Try

            ' The URL of the file that holds the latest version, from the application settings
            Dim strURL As String = My.Settings.UpdateCheckURL
            Dim request As HttpWebRequest = HttpWebRequest.Create(strURL)
            Dim response As HttpWebResponse = request.GetResponse()

            Dim ReadStream As Stream
            ' Get Response Stream and store in ReadStream
            ReadStream = response.GetResponseStream()
            ' Create Byte Array to hold the Response
            Dim inBuf(100000) As Byte
            ' Length to Read from Request
            Dim bytesToRead As Integer = inBuf.Length
            ' Length read from ReadStream
            Dim bytesRead As Integer = 0
            ' Read from ReadStream While bytesToRead not 0
            While bytesToRead > 0
                ' Read From ReadStream to inBuf
                Dim n As Integer = ReadStream.Read(inBuf, bytesRead, bytesToRead)
                ' If n == 0, then at the end of the file, and can exit
                If n = 0 Then
                    Exit While
                End If
                ' Increase bytesRead with Bytes Read from ReadStream
                bytesRead += n
                ' Decrease bytesToRead with Bytes Read from ReadStream
                bytesToRead -= n
            End While
            ' Create FileStream to Write inBuf to Disk
            Dim fstr As New FileStream("version.txt", FileMode.Create, FileAccess.Write)
            ' Write inBuf to Disk Using fstr (FileStream)
            fstr.Write(inBuf, 0, bytesRead)

            ReadStream.Close()
            response.Close()
            fstr.Close()

            'read file for latest version
            Dim sr As StreamReader = New StreamReader("version.txt")
            LatestVersion = sr.ReadToEnd

            sr.Close()
            File.Delete("version.txt")

            'remove redundat 00 at the end if it comes
            Dim parts() As String = LatestVersion.Split(".")

            If parts(3) = "00" Then
                LatestVersion = parts(0) & "." & parts(1) & "." & parts(2) & "." & "0"
            End If

            'if latest > version
            If New Version(LatestVersion) > New Version(Application.ProductVersion) Then
                Downuri = "http://sourceforge.net/projects/swithmail/files/ver%20" & parts(0) & "." & parts(1) & "/" & "SwithMailv" & LatestVersion.Replace(".", "") & ".zip/download"
                UpdateAvail = True
                'prompt user with message that there is a new version
                frmUpdateAvailable.ShowDialog()
            Else 'no updates
                MessageBox.Show("There are no new updates available.", "Update", MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


End Class
