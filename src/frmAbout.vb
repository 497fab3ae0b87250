''' <summary>
''' About dialog that fills its labels from the application's assembly information when it loads. It
''' also hands web addresses to the shell when the link, the picture or the donate link is clicked,
''' and closes on OK.
''' </summary>
Public Class frmAbout

    Private Sub lnkSellera_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSellera.LinkClicked
        ' The address is passed to the shell, which opens it with the associated handler; the
        ' picture click opens the same address.
        Process.Start("www.sellera.com")
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lnkSellera.TabStop = False   'to prevent dotted outline around link

        ' The title is set before the Try, so it is already available as the caption of the error
        ' box below.
        Me.Text = "About " & My.Application.Info.Title

        ' If reading the assembly information fails, the error is shown in a critical message box
        ' and the form still opens.
        Try
            lblCompanyName.Text = My.Application.Info.CompanyName
            lblTitle.Text = My.Application.Info.Title
            lblVersion.Text = String.Format("Version {0}", My.Application.Info.Version)
            lblCopyright.Text = My.Application.Info.Copyright
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Process.Start("www.sellera.com")
    End Sub

    Private Sub linkDonate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkDonate.LinkClicked
        Process.Start("https://www.sellera.com/donate/?prod=swithmail")
    End Sub
End Class
