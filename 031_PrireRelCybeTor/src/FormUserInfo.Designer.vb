<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUserInfo
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents GroupBoxUserInfo As System.Windows.Forms.GroupBox
    Friend WithEvents LabelLoginId As System.Windows.Forms.Label
    Friend WithEvents LabelDentistId As System.Windows.Forms.Label
    Friend WithEvents GroupBoxRoles As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRoles As System.Windows.Forms.Label
    Friend WithEvents LabelTextUserLoginId As System.Windows.Forms.Label
    Friend WithEvents LabelTextUserId As System.Windows.Forms.Label
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents LabelTextUserName As System.Windows.Forms.Label
    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDecider As System.Windows.Forms.GroupBox
    Friend WithEvents LabelTextDeciderName As System.Windows.Forms.Label
    Friend WithEvents LabelDeciderName As System.Windows.Forms.Label
    Friend WithEvents LabelTextDeciderDentistId As System.Windows.Forms.Label
    Friend WithEvents LabelTextDeciderLoginId As System.Windows.Forms.Label
    Friend WithEvents LabelDeciderDentistId As System.Windows.Forms.Label
    Friend WithEvents LabelDeciderLoginId As System.Windows.Forms.Label
    Friend WithEvents ButtonChangeDeciderDentist As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUserInfo))
        Me.GroupBoxUserInfo = New System.Windows.Forms.GroupBox()
        Me.LabelTextUserName = New System.Windows.Forms.Label()
        Me.LabelName = New System.Windows.Forms.Label()
        Me.LabelTextUserId = New System.Windows.Forms.Label()
        Me.LabelTextUserLoginId = New System.Windows.Forms.Label()
        Me.LabelDentistId = New System.Windows.Forms.Label()
        Me.LabelLoginId = New System.Windows.Forms.Label()
        Me.GroupBoxRoles = New System.Windows.Forms.GroupBox()
        Me.LabelRoles = New System.Windows.Forms.Label()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.GroupBoxDecider = New System.Windows.Forms.GroupBox()
        Me.ButtonChangeDeciderDentist = New System.Windows.Forms.Button()
        Me.LabelTextDeciderName = New System.Windows.Forms.Label()
        Me.LabelDeciderName = New System.Windows.Forms.Label()
        Me.LabelTextDeciderDentistId = New System.Windows.Forms.Label()
        Me.LabelTextDeciderLoginId = New System.Windows.Forms.Label()
        Me.LabelDeciderDentistId = New System.Windows.Forms.Label()
        Me.LabelDeciderLoginId = New System.Windows.Forms.Label()
        Me.GroupBoxUserInfo.SuspendLayout()
        Me.GroupBoxRoles.SuspendLayout()
        Me.GroupBoxDecider.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxUserInfo
        '
        Me.GroupBoxUserInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxUserInfo.Controls.Add(Me.LabelTextUserName)
        Me.GroupBoxUserInfo.Controls.Add(Me.LabelName)
        Me.GroupBoxUserInfo.Controls.Add(Me.LabelTextUserId)
        Me.GroupBoxUserInfo.Controls.Add(Me.LabelTextUserLoginId)
        Me.GroupBoxUserInfo.Controls.Add(Me.LabelDentistId)
        Me.GroupBoxUserInfo.Controls.Add(Me.LabelLoginId)
        Me.GroupBoxUserInfo.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxUserInfo.Name = "GroupBoxUserInfo"
        Me.GroupBoxUserInfo.Size = New System.Drawing.Size(328, 96)
        Me.GroupBoxUserInfo.TabIndex = 1
        Me.GroupBoxUserInfo.TabStop = False
        Me.GroupBoxUserInfo.Text = "Bruger oplysninger"
        '
        'LabelTextUserName
        '
        Me.LabelTextUserName.Location = New System.Drawing.Point(104, 48)
        Me.LabelTextUserName.Name = "LabelTextUserName"
        Me.LabelTextUserName.Size = New System.Drawing.Size(216, 16)
        Me.LabelTextUserName.TabIndex = 3
        '
        'LabelName
        '
        Me.LabelName.Location = New System.Drawing.Point(8, 48)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(88, 16)
        Me.LabelName.TabIndex = 2
        Me.LabelName.Text = "Navn"
        '
        'LabelTextUserId
        '
        Me.LabelTextUserId.Location = New System.Drawing.Point(104, 72)
        Me.LabelTextUserId.Name = "LabelTextUserId"
        Me.LabelTextUserId.Size = New System.Drawing.Size(130, 16)
        Me.LabelTextUserId.TabIndex = 5
        '
        'LabelTextUserLoginId
        '
        Me.LabelTextUserLoginId.Location = New System.Drawing.Point(104, 24)
        Me.LabelTextUserLoginId.Name = "LabelTextUserLoginId"
        Me.LabelTextUserLoginId.Size = New System.Drawing.Size(216, 16)
        Me.LabelTextUserLoginId.TabIndex = 1
        '
        'LabelDentistId
        '
        Me.LabelDentistId.Location = New System.Drawing.Point(8, 72)
        Me.LabelDentistId.Name = "LabelDentistId"
        Me.LabelDentistId.Size = New System.Drawing.Size(88, 16)
        Me.LabelDentistId.TabIndex = 4
        Me.LabelDentistId.Text = "Tandlæge id"
        '
        'LabelLoginId
        '
        Me.LabelLoginId.Location = New System.Drawing.Point(8, 24)
        Me.LabelLoginId.Name = "LabelLoginId"
        Me.LabelLoginId.Size = New System.Drawing.Size(88, 16)
        Me.LabelLoginId.TabIndex = 0
        Me.LabelLoginId.Text = "Login Id"
        '
        'GroupBoxRoles
        '
        Me.GroupBoxRoles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxRoles.Controls.Add(Me.LabelRoles)
        Me.GroupBoxRoles.Location = New System.Drawing.Point(8, 216)
        Me.GroupBoxRoles.Name = "GroupBoxRoles"
        Me.GroupBoxRoles.Size = New System.Drawing.Size(328, 48)
        Me.GroupBoxRoles.TabIndex = 3
        Me.GroupBoxRoles.TabStop = False
        Me.GroupBoxRoles.Text = "Rolle(r)"
        '
        'LabelRoles
        '
        Me.LabelRoles.Location = New System.Drawing.Point(16, 16)
        Me.LabelRoles.Name = "LabelRoles"
        Me.LabelRoles.Size = New System.Drawing.Size(304, 24)
        Me.LabelRoles.TabIndex = 0
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOk.Location = New System.Drawing.Point(256, 272)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(80, 24)
        Me.ButtonOk.TabIndex = 0
        Me.ButtonOk.Text = "&Ok"
        '
        'GroupBoxDecider
        '
        Me.GroupBoxDecider.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDecider.Controls.Add(Me.ButtonChangeDeciderDentist)
        Me.GroupBoxDecider.Controls.Add(Me.LabelTextDeciderName)
        Me.GroupBoxDecider.Controls.Add(Me.LabelDeciderName)
        Me.GroupBoxDecider.Controls.Add(Me.LabelTextDeciderDentistId)
        Me.GroupBoxDecider.Controls.Add(Me.LabelTextDeciderLoginId)
        Me.GroupBoxDecider.Controls.Add(Me.LabelDeciderDentistId)
        Me.GroupBoxDecider.Controls.Add(Me.LabelDeciderLoginId)
        Me.GroupBoxDecider.Location = New System.Drawing.Point(8, 112)
        Me.GroupBoxDecider.Name = "GroupBoxDecider"
        Me.GroupBoxDecider.Size = New System.Drawing.Size(328, 96)
        Me.GroupBoxDecider.TabIndex = 2
        Me.GroupBoxDecider.TabStop = False
        Me.GroupBoxDecider.Text = "Ansvarlig behandler"
        '
        'ButtonChangeDeciderDentist
        '
        Me.ButtonChangeDeciderDentist.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonChangeDeciderDentist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonChangeDeciderDentist.Location = New System.Drawing.Point(240, 64)
        Me.ButtonChangeDeciderDentist.Name = "ButtonChangeDeciderDentist"
        Me.ButtonChangeDeciderDentist.Size = New System.Drawing.Size(80, 24)
        Me.ButtonChangeDeciderDentist.TabIndex = 6
        Me.ButtonChangeDeciderDentist.Text = "&Skift"
        '
        'LabelTextDeciderName
        '
        Me.LabelTextDeciderName.Location = New System.Drawing.Point(104, 48)
        Me.LabelTextDeciderName.Name = "LabelTextDeciderName"
        Me.LabelTextDeciderName.Size = New System.Drawing.Size(216, 16)
        Me.LabelTextDeciderName.TabIndex = 3
        '
        'LabelDeciderName
        '
        Me.LabelDeciderName.Location = New System.Drawing.Point(8, 48)
        Me.LabelDeciderName.Name = "LabelDeciderName"
        Me.LabelDeciderName.Size = New System.Drawing.Size(88, 16)
        Me.LabelDeciderName.TabIndex = 2
        Me.LabelDeciderName.Text = "Navn"
        '
        'LabelTextDeciderDentistId
        '
        Me.LabelTextDeciderDentistId.Location = New System.Drawing.Point(104, 72)
        Me.LabelTextDeciderDentistId.Name = "LabelTextDeciderDentistId"
        Me.LabelTextDeciderDentistId.Size = New System.Drawing.Size(130, 16)
        Me.LabelTextDeciderDentistId.TabIndex = 5
        '
        'LabelTextDeciderLoginId
        '
        Me.LabelTextDeciderLoginId.Location = New System.Drawing.Point(104, 24)
        Me.LabelTextDeciderLoginId.Name = "LabelTextDeciderLoginId"
        Me.LabelTextDeciderLoginId.Size = New System.Drawing.Size(216, 16)
        Me.LabelTextDeciderLoginId.TabIndex = 1
        '
        'LabelDeciderDentistId
        '
        Me.LabelDeciderDentistId.Location = New System.Drawing.Point(8, 72)
        Me.LabelDeciderDentistId.Name = "LabelDeciderDentistId"
        Me.LabelDeciderDentistId.Size = New System.Drawing.Size(88, 16)
        Me.LabelDeciderDentistId.TabIndex = 4
        Me.LabelDeciderDentistId.Text = "Tandlæge id"
        '
        'LabelDeciderLoginId
        '
        Me.LabelDeciderLoginId.Location = New System.Drawing.Point(8, 24)
        Me.LabelDeciderLoginId.Name = "LabelDeciderLoginId"
        Me.LabelDeciderLoginId.Size = New System.Drawing.Size(88, 16)
        Me.LabelDeciderLoginId.TabIndex = 0
        Me.LabelDeciderLoginId.Text = "Login Id"
        '
        'FormUserInfo
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(346, 303)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.GroupBoxRoles)
        Me.Controls.Add(Me.GroupBoxUserInfo)
        Me.Controls.Add(Me.GroupBoxDecider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUserInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bruger informationer"
        Me.GroupBoxUserInfo.ResumeLayout(False)
        Me.GroupBoxRoles.ResumeLayout(False)
        Me.GroupBoxDecider.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
