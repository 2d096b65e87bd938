<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSplash
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelImage As System.Windows.Forms.Label
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents ProgressBarStatus As PrireRel.Controls.SmoothProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormSplash))
        Me.LabelImage = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.ProgressBarStatus = New PrireRel.Controls.SmoothProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelImage
        '
        Me.LabelImage.BackColor = System.Drawing.Color.White
        Me.LabelImage.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelImage.Image = CType(resources.GetObject("LabelImage.Image"), System.Drawing.Image)
        Me.LabelImage.Location = New System.Drawing.Point(0, 0)
        Me.LabelImage.Name = "LabelImage"
        Me.LabelImage.Size = New System.Drawing.Size(430, 224)
        Me.LabelImage.TabIndex = 0
        '
        'LabelVersion
        '
        Me.LabelVersion.BackColor = System.Drawing.Color.Transparent
        Me.LabelVersion.Location = New System.Drawing.Point(8, 8)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(120, 16)
        Me.LabelVersion.TabIndex = 1
        '
        'LabelStatus
        '
        Me.LabelStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelStatus.Location = New System.Drawing.Point(4, 224)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(408, 16)
        Me.LabelStatus.TabIndex = 2
        Me.LabelStatus.Text = "Starter klient, vent venligst..."
        '
        'ProgressBarStatus
        '
        Me.ProgressBarStatus.BackColor = System.Drawing.Color.White
        Me.ProgressBarStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProgressBarStatus.Location = New System.Drawing.Point(5, 240)
        Me.ProgressBarStatus.Name = "ProgressBarStatus"
        Me.ProgressBarStatus.ProgressBarColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(24, Byte), Integer))
        Me.ProgressBarStatus.Size = New System.Drawing.Size(420, 16)
        Me.ProgressBarStatus.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LabelVersion)
        Me.Panel1.Controls.Add(Me.LabelStatus)
        Me.Panel1.Controls.Add(Me.ProgressBarStatus)
        Me.Panel1.Controls.Add(Me.LabelImage)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(432, 264)
        Me.Panel1.TabIndex = 4
        '
        'FormSplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(432, 264)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(432, 264)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(432, 264)
        Me.Name = "FormSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Renmeno Tand Start -  v1.0.0.0"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
