<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ControlSettingsClient
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            Dim thMan As New ThreadingManager
            thMan.TerminateThread(CheckForProgramUpdatesThread)
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxAutoUpdate = New PrireRel.Controls.GroupBox()
        Me.LabelAutoUpdateInfo = New PrireRel.Controls.Label()
        Me.ButtonCheckForUpdates = New PrireRel.Controls.Button()
        Me.LabelUpdateURL = New PrireRel.Controls.Label()
        Me.TextBoxUpdateURL = New PrireRel.Controls.TextBox()
        Me.CheckBoxAutoUpdate = New PrireRel.Controls.CheckBox()
        Me.GroupBoxUserClinic = New PrireRel.Controls.GroupBox()
        Me.CheckBoxLimitDefaultClinic = New PrireRel.Controls.CheckBox()
        Me.ControlClinicSelector1 = New PrireRel.CybeTor.Controls.ClinicSelector()
        Me.LabelClientClinic = New PrireRel.Controls.Label()
        Me.LabelDefaultClinic = New PrireRel.Controls.Label()
        Me.CheckBoxAlternateIcon = New PrireRel.Controls.CheckBox()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.TextBoxUndoCount = New PrireRel.Controls.TextBox()
        Me.Label11 = New PrireRel.Controls.Label()
        Me.GroupBox3 = New PrireRel.Controls.GroupBox()
        Me.TextBox2 = New PrireRel.Controls.TextBox()
        Me.Label3 = New PrireRel.Controls.Label()
        Me.CheckBoxLimitDefaultHomeCounty = New PrireRel.Controls.CheckBox()
        Me.GroupBoxAutoUpdate.SuspendLayout()
        Me.GroupBoxUserClinic.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxAutoUpdate
        '
        Me.GroupBoxAutoUpdate.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.GroupBoxAutoUpdate.Controls.Add(Me.LabelAutoUpdateInfo)
        Me.GroupBoxAutoUpdate.Controls.Add(Me.ButtonCheckForUpdates)
        Me.GroupBoxAutoUpdate.Controls.Add(Me.LabelUpdateURL)
        Me.GroupBoxAutoUpdate.Controls.Add(Me.TextBoxUpdateURL)
        Me.GroupBoxAutoUpdate.Controls.Add(Me.CheckBoxAutoUpdate)
        Me.GroupBoxAutoUpdate.Location = New System.Drawing.Point(0, 150)
        Me.GroupBoxAutoUpdate.Name = "GroupBoxAutoUpdate"
        Me.GroupBoxAutoUpdate.Size = New System.Drawing.Size(424, 200)
        Me.GroupBoxAutoUpdate.TabIndex = 8
        Me.GroupBoxAutoUpdate.TabStop = False
        Me.GroupBoxAutoUpdate.Text = "Auto opdatering"
        '
        'LabelAutoUpdateInfo
        '
        Me.LabelAutoUpdateInfo.BackColor = System.Drawing.Color.Transparent
        Me.LabelAutoUpdateInfo.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelAutoUpdateInfo.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85)
        Me.LabelAutoUpdateInfo.Location = New System.Drawing.Point(16, 31)
        Me.LabelAutoUpdateInfo.Name = "LabelAutoUpdateInfo"
        Me.LabelAutoUpdateInfo.Size = New System.Drawing.Size(384, 76)
        Me.LabelAutoUpdateInfo.TabIndex = 4
        Me.LabelAutoUpdateInfo.Text = "Computed"
        '
        'ButtonCheckForUpdates
        '
        Me.ButtonCheckForUpdates.BackColor = System.Drawing.Color.FromArgb(231, 243, 255)
        Me.ButtonCheckForUpdates.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonCheckForUpdates.Enabled = False
        Me.ButtonCheckForUpdates.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCheckForUpdates.Location = New System.Drawing.Point(312, 160)
        Me.ButtonCheckForUpdates.Name = "ButtonCheckForUpdates"
        Me.ButtonCheckForUpdates.Size = New System.Drawing.Size(80, 20)
        Me.ButtonCheckForUpdates.TabIndex = 3
        Me.ButtonCheckForUpdates.Text = "&Check nu"
        Me.ButtonCheckForUpdates.UseVisualStyleBackColor = False
        '
        'LabelUpdateURL
        '
        Me.LabelUpdateURL.BackColor = System.Drawing.Color.Transparent
        Me.LabelUpdateURL.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelUpdateURL.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85)
        Me.LabelUpdateURL.Location = New System.Drawing.Point(16, 111)
        Me.LabelUpdateURL.Name = "LabelUpdateURL"
        Me.LabelUpdateURL.Size = New System.Drawing.Size(168, 19)
        Me.LabelUpdateURL.TabIndex = 2
        Me.LabelUpdateURL.Text = "Link til opdaterings XML fil"
        '
        'TextBoxUpdateURL
        '
        Me.TextBoxUpdateURL.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxUpdateURL.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.TextBoxUpdateURL.Location = New System.Drawing.Point(16, 130)
        Me.TextBoxUpdateURL.Name = "TextBoxUpdateURL"
        Me.TextBoxUpdateURL.Size = New System.Drawing.Size(376, 20)
        Me.TextBoxUpdateURL.TabIndex = 1
        '
        'CheckBoxAutoUpdate
        '
        Me.CheckBoxAutoUpdate.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAutoUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAutoUpdate.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAutoUpdate.Location = New System.Drawing.Point(16, 162)
        Me.CheckBoxAutoUpdate.Name = "CheckBoxAutoUpdate"
        Me.CheckBoxAutoUpdate.Size = New System.Drawing.Size(208, 18)
        Me.CheckBoxAutoUpdate.TabIndex = 2
        Me.CheckBoxAutoUpdate.Text = "Check for opdateringer ved opstart"
        Me.CheckBoxAutoUpdate.UseVisualStyleBackColor = False
        '
        'GroupBoxUserClinic
        '
        Me.GroupBoxUserClinic.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.GroupBoxUserClinic.Controls.Add(Me.CheckBoxLimitDefaultHomeCounty)
        Me.GroupBoxUserClinic.Controls.Add(Me.GroupBox3)
        Me.GroupBoxUserClinic.Controls.Add(Me.CheckBoxLimitDefaultClinic)
        Me.GroupBoxUserClinic.Controls.Add(Me.ControlClinicSelector1)
        Me.GroupBoxUserClinic.Controls.Add(Me.LabelClientClinic)
        Me.GroupBoxUserClinic.Controls.Add(Me.LabelDefaultClinic)
        Me.GroupBoxUserClinic.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxUserClinic.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxUserClinic.Name = "GroupBoxUserClinic"
        Me.GroupBoxUserClinic.Size = New System.Drawing.Size(424, 168)
        Me.GroupBoxUserClinic.TabIndex = 7
        Me.GroupBoxUserClinic.TabStop = False
        Me.GroupBoxUserClinic.Text = "Klinik"
        '
        'CheckBoxLimitDefaultClinic
        '
        Me.CheckBoxLimitDefaultClinic.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxLimitDefaultClinic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxLimitDefaultClinic.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxLimitDefaultClinic.Location = New System.Drawing.Point(10, 107)
        Me.CheckBoxLimitDefaultClinic.Name = "CheckBoxLimitDefaultClinic"
        Me.CheckBoxLimitDefaultClinic.Size = New System.Drawing.Size(302, 18)
        Me.CheckBoxLimitDefaultClinic.TabIndex = 39
        Me.CheckBoxLimitDefaultClinic.Text = "Begræns brug af stam klinik"
        Me.CheckBoxLimitDefaultClinic.UseVisualStyleBackColor = False
        '
        'ControlClinicSelector1
        '
        Me.ControlClinicSelector1.Clinic = Nothing
        Me.ControlClinicSelector1.ClinicId = Nothing
        Me.ControlClinicSelector1.Location = New System.Drawing.Point(83, 82)
        Me.ControlClinicSelector1.Name = "ControlClinicSelector1"
        Me.ControlClinicSelector1.Size = New System.Drawing.Size(229, 26)
        Me.ControlClinicSelector1.TabIndex = 38
        '
        'LabelClientClinic
        '
        Me.LabelClientClinic.BackColor = System.Drawing.Color.Transparent
        Me.LabelClientClinic.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelClientClinic.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85)
        Me.LabelClientClinic.Location = New System.Drawing.Point(8, 22)
        Me.LabelClientClinic.Name = "LabelClientClinic"
        Me.LabelClientClinic.Size = New System.Drawing.Size(392, 55)
        Me.LabelClientClinic.TabIndex = 37
        Me.LabelClientClinic.Text = "Computed"
        '
        'LabelDefaultClinic
        '
        Me.LabelDefaultClinic.BackColor = System.Drawing.Color.Transparent
        Me.LabelDefaultClinic.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelDefaultClinic.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85)
        Me.LabelDefaultClinic.Location = New System.Drawing.Point(8, 86)
        Me.LabelDefaultClinic.Name = "LabelDefaultClinic"
        Me.LabelDefaultClinic.Size = New System.Drawing.Size(72, 18)
        Me.LabelDefaultClinic.TabIndex = 1
        Me.LabelDefaultClinic.Text = "Stam klinik"
        '
        'CheckBoxAlternateIcon
        '
        Me.CheckBoxAlternateIcon.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAlternateIcon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAlternateIcon.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAlternateIcon.Location = New System.Drawing.Point(10, 422)
        Me.CheckBoxAlternateIcon.Name = "CheckBoxAlternateIcon"
        Me.CheckBoxAlternateIcon.Size = New System.Drawing.Size(152, 18)
        Me.CheckBoxAlternateIcon.TabIndex = 5
        Me.CheckBoxAlternateIcon.Text = "Brug alternativt tand-ikon"
        Me.CheckBoxAlternateIcon.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.GroupBox1.Controls.Add(Me.TextBoxUndoCount)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 332)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 82)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fortrydelser"
        '
        'TextBoxUndoCount
        '
        Me.TextBoxUndoCount.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxUndoCount.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.TextBoxUndoCount.Location = New System.Drawing.Point(184, 25)
        Me.TextBoxUndoCount.Name = "TextBoxUndoCount"
        Me.TextBoxUndoCount.Size = New System.Drawing.Size(64, 20)
        Me.TextBoxUndoCount.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85)
        Me.Label11.Location = New System.Drawing.Point(7, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(191, 18)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Antal gange man kan fortryde"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(242, 248, 253)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 339)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(424, 56)
        Me.GroupBox3.TabIndex = 39
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Fortrydelser"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.TextBox2.Location = New System.Drawing.Point(184, 25)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(64, 20)
        Me.TextBox2.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85)
        Me.Label3.Location = New System.Drawing.Point(7, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(177, 18)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Antal gange man kan fortryde"
        '
        'CheckBoxLimitDefaultHomeCounty
        '
        Me.CheckBoxLimitDefaultHomeCounty.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxLimitDefaultHomeCounty.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxLimitDefaultHomeCounty.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxLimitDefaultHomeCounty.Location = New System.Drawing.Point(10, 127)
        Me.CheckBoxLimitDefaultHomeCounty.Name = "CheckBoxLimitDefaultHomeCounty"
        Me.CheckBoxLimitDefaultHomeCounty.Size = New System.Drawing.Size(302, 18)
        Me.CheckBoxLimitDefaultHomeCounty.TabIndex = 40
        Me.CheckBoxLimitDefaultHomeCounty.Text = "Begræns brug af bopælskommune"
        Me.CheckBoxLimitDefaultHomeCounty.UseVisualStyleBackColor = False
        '
        'ControlSettingsClient
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxAutoUpdate)
        Me.Controls.Add(Me.GroupBoxUserClinic)
        Me.Controls.Add(Me.CheckBoxAlternateIcon)
        Me.Name = "ControlSettingsClient"
        Me.Size = New System.Drawing.Size(424, 443)
        Me.GroupBoxAutoUpdate.ResumeLayout(False)
        Me.GroupBoxAutoUpdate.PerformLayout()
        Me.GroupBoxUserClinic.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBoxAutoUpdate As PrireRel.Controls.GroupBox
    Friend WithEvents LabelAutoUpdateInfo As PrireRel.Controls.Label
    Friend WithEvents ButtonCheckForUpdates As PrireRel.Controls.Button
    Friend WithEvents LabelUpdateURL As PrireRel.Controls.Label
    Friend WithEvents TextBoxUpdateURL As PrireRel.Controls.TextBox
    Friend WithEvents CheckBoxAutoUpdate As PrireRel.Controls.CheckBox
    Friend WithEvents GroupBoxUserClinic As PrireRel.Controls.GroupBox
    Friend WithEvents LabelClientClinic As PrireRel.Controls.Label
    Friend WithEvents LabelDefaultClinic As PrireRel.Controls.Label
    Friend WithEvents CheckBoxAlternateIcon As PrireRel.Controls.CheckBox
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents Label11 As PrireRel.Controls.Label
    Friend WithEvents TextBoxUndoCount As PrireRel.Controls.TextBox
    Friend WithEvents CheckBoxLimitDefaultClinic As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxLimitDefaultHomeCounty As PrireRel.Controls.CheckBox
    Friend WithEvents GroupBox3 As PrireRel.Controls.GroupBox
    Friend WithEvents TextBox2 As PrireRel.Controls.TextBox
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents ControlClinicSelector1 As PrireRel.CybeTor.Controls.ClinicSelector
End Class
