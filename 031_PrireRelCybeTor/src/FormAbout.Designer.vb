Partial Class FormAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureBoxAbout As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents LabelAboutName As System.Windows.Forms.Label
    Friend WithEvents LabelAboutVersion As System.Windows.Forms.Label
    Friend WithEvents LabelAboutVersionValue As System.Windows.Forms.Label
    Friend WithEvents LinkLabelProductOwnerURL As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelProductSiteURL As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelProductSiteURL As System.Windows.Forms.Label
    Friend WithEvents LabelProductOwnerURL As System.Windows.Forms.Label
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label
    Friend WithEvents LabelWarning As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAbout))
        Me.PictureBoxAbout = New System.Windows.Forms.PictureBox()
        Me.LinkLabelProductOwnerURL = New System.Windows.Forms.LinkLabel()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.LabelAboutName = New System.Windows.Forms.Label()
        Me.LabelAboutVersion = New System.Windows.Forms.Label()
        Me.LabelAboutVersionValue = New System.Windows.Forms.Label()
        Me.LinkLabelProductSiteURL = New System.Windows.Forms.LinkLabel()
        Me.LabelProductSiteURL = New System.Windows.Forms.Label()
        Me.LabelProductOwnerURL = New System.Windows.Forms.Label()
        Me.LabelCopyright = New System.Windows.Forms.Label()
        Me.LabelWarning = New System.Windows.Forms.Label()
        CType(Me.PictureBoxAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxAbout
        '
        Me.PictureBoxAbout.BackColor = System.Drawing.Color.White
        Me.PictureBoxAbout.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxAbout.Image = CType(resources.GetObject("PictureBoxAbout.Image"), System.Drawing.Image)
        Me.PictureBoxAbout.Location = New System.Drawing.Point(10, 9)
        Me.PictureBoxAbout.Name = "PictureBoxAbout"
        Me.PictureBoxAbout.Size = New System.Drawing.Size(186, 90)
        Me.PictureBoxAbout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxAbout.TabIndex = 1
        Me.PictureBoxAbout.TabStop = False
        '
        'LinkLabelProductOwnerURL
        '
        Me.LinkLabelProductOwnerURL.Location = New System.Drawing.Point(115, 175)
        Me.LinkLabelProductOwnerURL.Name = "LinkLabelProductOwnerURL"
        Me.LinkLabelProductOwnerURL.Size = New System.Drawing.Size(355, 19)
        Me.LinkLabelProductOwnerURL.TabIndex = 3
        Me.LinkLabelProductOwnerURL.TabStop = True
        Me.LinkLabelProductOwnerURL.Text = "http://www.dentalvendor.example"
        '
        'ButtonOk
        '
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOk.Location = New System.Drawing.Point(422, 203)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(48, 28)
        Me.ButtonOk.TabIndex = 0
        Me.ButtonOk.Text = "&OK"
        '
        'LabelAboutName
        '
        Me.LabelAboutName.Location = New System.Drawing.Point(202, 9)
        Me.LabelAboutName.Name = "LabelAboutName"
        Me.LabelAboutName.Size = New System.Drawing.Size(172, 19)
        Me.LabelAboutName.TabIndex = 5
        Me.LabelAboutName.Text = "Renmeno Tand"
        '
        'LabelAboutVersion
        '
        Me.LabelAboutVersion.Location = New System.Drawing.Point(202, 37)
        Me.LabelAboutVersion.Name = "LabelAboutVersion"
        Me.LabelAboutVersion.Size = New System.Drawing.Size(57, 18)
        Me.LabelAboutVersion.TabIndex = 6
        Me.LabelAboutVersion.Text = "Version"
        '
        'LabelAboutVersionValue
        '
        Me.LabelAboutVersionValue.Location = New System.Drawing.Point(259, 37)
        Me.LabelAboutVersionValue.Name = "LabelAboutVersionValue"
        Me.LabelAboutVersionValue.Size = New System.Drawing.Size(192, 18)
        Me.LabelAboutVersionValue.TabIndex = 7
        '
        'LinkLabelProductSiteURL
        '
        Me.LinkLabelProductSiteURL.Location = New System.Drawing.Point(115, 157)
        Me.LinkLabelProductSiteURL.Name = "LinkLabelProductSiteURL"
        Me.LinkLabelProductSiteURL.Size = New System.Drawing.Size(355, 18)
        Me.LinkLabelProductSiteURL.TabIndex = 8
        Me.LinkLabelProductSiteURL.TabStop = True
        Me.LinkLabelProductSiteURL.Text = "http://www.dentalvendor.example"
        '
        'LabelProductSiteURL
        '
        Me.LabelProductSiteURL.Location = New System.Drawing.Point(10, 157)
        Me.LabelProductSiteURL.Name = "LabelProductSiteURL"
        Me.LabelProductSiteURL.Size = New System.Drawing.Size(86, 18)
        Me.LabelProductSiteURL.TabIndex = 9
        Me.LabelProductSiteURL.Text = "Produkt link"
        '
        'LabelProductOwnerURL
        '
        Me.LabelProductOwnerURL.Location = New System.Drawing.Point(10, 175)
        Me.LabelProductOwnerURL.Name = "LabelProductOwnerURL"
        Me.LabelProductOwnerURL.Size = New System.Drawing.Size(105, 19)
        Me.LabelProductOwnerURL.TabIndex = 10
        Me.LabelProductOwnerURL.Text = "Leverandør link"
        '
        'LabelCopyright
        '
        Me.LabelCopyright.Location = New System.Drawing.Point(10, 212)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(384, 19)
        Me.LabelCopyright.TabIndex = 11
        Me.LabelCopyright.Text = "Copyright © 2005-2022 Renmeno Denmark A/S"
        '
        'LabelWarning
        '
        Me.LabelWarning.Location = New System.Drawing.Point(10, 102)
        Me.LabelWarning.Name = "LabelWarning"
        Me.LabelWarning.Size = New System.Drawing.Size(460, 55)
        Me.LabelWarning.TabIndex = 12
        Me.LabelWarning.Text = resources.GetString("LabelWarning.Text")
        '
        'FormAbout
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(478, 239)
        Me.Controls.Add(Me.LabelWarning)
        Me.Controls.Add(Me.LabelCopyright)
        Me.Controls.Add(Me.LabelProductOwnerURL)
        Me.Controls.Add(Me.LabelProductSiteURL)
        Me.Controls.Add(Me.LinkLabelProductSiteURL)
        Me.Controls.Add(Me.LabelAboutVersionValue)
        Me.Controls.Add(Me.LabelAboutVersion)
        Me.Controls.Add(Me.LabelAboutName)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.LinkLabelProductOwnerURL)
        Me.Controls.Add(Me.PictureBoxAbout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Om Renmeno Tand"
        CType(Me.PictureBoxAbout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
