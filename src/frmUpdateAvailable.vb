''' <summary>
''' Dialog offered when a newer release exists: on load it shows clsCheckForUpdate.LatestVersion
''' beside the running assembly's version and brings itself forward. Each link or button hands an
''' address to Process.Start to open it, and Later only closes the form.
''' </summary>
Public Class frmUpdateAvailable

#Region "User Forms' Events"

    Private Sub btnGoToWeb_Click(sender As Object, e As EventArgs) Handles btnGoToWeb.Click

        Process.Start("https://swithmail.sellera.com/#revisionHistory")

    End Sub

    Private Sub frmUpdateAvailable_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form reads LatestVersion as it stands at load and does no lookup of its own.
        lblLatestVer.Text = "Latest Version: " & clsCheckForUpdate.LatestVersion
        lblYourVer.Text = String.Format("Your version: {0}", My.Application.Info.Version)

        'bring user form to forward
        Me.BringToFront()
        Me.Focus()

    End Sub

    Private Sub btnLater_Click(sender As Object, e As EventArgs) Handles btnLater.Click

        Me.Close()

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

        Process.Start("www.sellera.com")

    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        ' Unlike the other buttons, the address here comes from clsCheckForUpdate.Downuri instead
        ' of a fixed string.
        Process.Start(clsCheckForUpdate.Downuri)
    End Sub

    Private Sub linkDonate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkDonate.LinkClicked
        Process.Start("https://www.sellera.com/donate/?prod=swithmail")
    End Sub

#End Region

End Class
