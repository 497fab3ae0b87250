''' <summary>
''' Shows the command line string held by the settings form and offers a menu item that copies it to
''' the clipboard.
''' </summary>
Public Class frmCLIString

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmCLIString_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CopyToolStripMenuItem.Image = My.Resources.copy
    End Sub

    ''' <summary>
    ''' Reloading on every activation rather than only on Load keeps the text current after settings
    ''' change, but it also discards any edits; selecting all makes it ready to copy.
    ''' </summary>
    Private Sub frmCLIString_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Me.txtCLIString.Text = My.Forms.frmSetSettings.CLIString
        Me.txtCLIString.Focus()
        Me.txtCLIString.SelectAll()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        ' Passing True keeps the text on the clipboard after the application exits.
        Clipboard.SetDataObject(Me.txtCLIString.Text, True)
    End Sub

End Class
