<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateAvailable
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdateAvailable))
        Me.lblYourVer = New System.Windows.Forms.Label()
        Me.lblLatestVer = New System.Windows.Forms.Label()
        Me.btnLater = New System.Windows.Forms.Button()
        Me.btnGoToWeb = New System.Windows.Forms.Button()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.linkDonate = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblYourVer
        '
        Me.lblYourVer.AutoSize = True
        Me.lblYourVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYourVer.Location = New System.Drawing.Point(12, 53)
        Me.lblYourVer.Name = "lblYourVer"
        Me.lblYourVer.Size = New System.Drawing.Size(115, 15)
        Me.lblYourVer.TabIndex = 37
        Me.lblYourVer.Text = "Your Version: x.x.x.x"
        '
        'lblLatestVer
        '
        Me.lblLatestVer.AutoSize = True
        Me.lblLatestVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLatestVer.Location = New System.Drawing.Point(12, 19)
        Me.lblLatestVer.Name = "lblLatestVer"
        Me.lblLatestVer.Size = New System.Drawing.Size(123, 15)
        Me.lblLatestVer.TabIndex = 36
        Me.lblLatestVer.Text = "Latest Version: x.x.x.x"
        '
        'btnLater
        '
        Me.btnLater.Location = New System.Drawing.Point(185, 156)
        Me.btnLater.Name = "btnLater"
        Me.btnLater.Size = New System.Drawing.Size(113, 40)
        Me.btnLater.TabIndex = 35
        Me.btnLater.Text = "Remind Me Later"
        Me.btnLater.UseVisualStyleBackColor = True
        '
        'btnGoToWeb
        '
        Me.btnGoToWeb.Location = New System.Drawing.Point(15, 156)
        Me.btnGoToWeb.Name = "btnGoToWeb"
        Me.btnGoToWeb.Size = New System.Drawing.Size(113, 40)
        Me.btnGoToWeb.TabIndex = 34
        Me.btnGoToWeb.Text = "What's Changed?"
        Me.btnGoToWeb.UseVisualStyleBackColor = True
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(15, 103)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(112, 40)
        Me.btnDownload.TabIndex = 33
        Me.btnDownload.Text = "Download Update"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = ""
        Me.PictureBox1.AccessibleName = ""
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = Global.SwithMail.My.Resources.Resources.tbLogo125
        Me.PictureBox1.Location = New System.Drawing.Point(185, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(113, 113)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 38
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = ""
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "https://www.sellera.com")
        '
        'linkDonate
        '
        Me.linkDonate.AutoSize = True
        Me.linkDonate.Location = New System.Drawing.Point(226, 132)
        Me.linkDonate.Name = "linkDonate"
        Me.linkDonate.Size = New System.Drawing.Size(72, 13)
        Me.linkDonate.TabIndex = 39
        Me.linkDonate.TabStop = True
        Me.linkDonate.Text = "$$ Donate $$"
        Me.ToolTip1.SetToolTip(Me.linkDonate, "support SwithMail!")
        '
        'frmUpdateAvailable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(311, 208)
        Me.Controls.Add(Me.linkDonate)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblYourVer)
        Me.Controls.Add(Me.lblLatestVer)
        Me.Controls.Add(Me.btnLater)
        Me.Controls.Add(Me.btnGoToWeb)
        Me.Controls.Add(Me.btnDownload)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUpdateAvailable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Update Available!"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblYourVer As Label
    Friend WithEvents lblLatestVer As Label
    Friend WithEvents btnLater As Button
    Friend WithEvents btnGoToWeb As Button
    Friend WithEvents btnDownload As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents linkDonate As LinkLabel
End Class
