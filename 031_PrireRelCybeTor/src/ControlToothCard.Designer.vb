<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlToothCard
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents CheckBoxShowMarkedAsError As PrireRel.Controls.CheckBox
    Public WithEvents ButtonQuick6 As PrireRel.Controls.Button
    Public WithEvents ButtonQuick5 As PrireRel.Controls.Button
    Public WithEvents ButtonQuick4 As PrireRel.Controls.Button
    Friend WithEvents PanelMain As New PrireRel.Controls.PanelWithDoubleBuffer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PanelPad As PrireRel.Controls.Panel
    Friend WithEvents PanelSettings As PrireRel.Controls.Panel
    Friend WithEvents ToolNote As Button
    Friend WithEvents CheckBoxShowAdministrativelyStopped As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxShowCancelled As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxIgnoreDoNotShowInContinuation As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxShowOnlyOpen As PrireRel.Controls.CheckBox
    Friend WithEvents ImageList As ImageList
    Friend WithEvents CheckBoxShowPlanned As PrireRel.Controls.CheckBox
    Public WithEvents ButtonQ3 As PrireRel.Controls.Button
    Public WithEvents ButtonQ2 As PrireRel.Controls.Button
    Public WithEvents ButtonQ1 As PrireRel.Controls.Button

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            GlobalFont.Dispose()
            PenFrame.Dispose()
            BrushToothBackGround.Dispose()
            BrushToothNameTextColor.Dispose()
            BrushToothInfoTextColor.Dispose()
            BrushToothFaceTextColor.Dispose()
            BrushToothNameTextColor.Dispose()
            For Each Element As ToothCardTooth In Elements
                If Element IsNot Nothing Then
                    Element.Dispose()
                End If
            Next
            For Cnt As Integer = 0 To Elements.Length - 1
                Elements(Cnt) = Nothing
            Next
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlToothCard))
        Me.PanelPad = New PrireRel.Controls.Panel()
        Me.PanelSettings = New PrireRel.Controls.Panel()
        Me.ButtonQuick6 = New PrireRel.Controls.Button()
        Me.ButtonQuick5 = New PrireRel.Controls.Button()
        Me.ButtonQuick4 = New PrireRel.Controls.Button()
        Me.ButtonQ3 = New PrireRel.Controls.Button()
        Me.ButtonQ2 = New PrireRel.Controls.Button()
        Me.ButtonQ1 = New PrireRel.Controls.Button()
        Me.CheckBoxShowMarkedAsError = New PrireRel.Controls.CheckBox()
        Me.CheckBoxShowPlanned = New PrireRel.Controls.CheckBox()
        Me.ToolNote = New System.Windows.Forms.Button()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.CheckBoxShowAdministrativelyStopped = New PrireRel.Controls.CheckBox()
        Me.CheckBoxShowOnlyOpen = New PrireRel.Controls.CheckBox()
        Me.CheckBoxShowCancelled = New PrireRel.Controls.CheckBox()
        Me.CheckBoxIgnoreDoNotShowInContinuation = New PrireRel.Controls.CheckBox()
        Me.PanelSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelPad
        '
        Me.PanelPad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PanelPad.Location = New System.Drawing.Point(0, 0)
        Me.PanelPad.Name = "PanelPad"
        Me.PanelPad.Size = New System.Drawing.Size(544, 165)
        Me.PanelPad.TabIndex = 1
        '
        'PanelSettings
        '
        Me.PanelSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSettings.Controls.Add(Me.ButtonQuick6)
        Me.PanelSettings.Controls.Add(Me.ButtonQuick5)
        Me.PanelSettings.Controls.Add(Me.ButtonQuick4)
        Me.PanelSettings.Controls.Add(Me.ButtonQ3)
        Me.PanelSettings.Controls.Add(Me.ButtonQ2)
        Me.PanelSettings.Controls.Add(Me.ButtonQ1)
        Me.PanelSettings.Controls.Add(Me.CheckBoxShowMarkedAsError)
        Me.PanelSettings.Controls.Add(Me.CheckBoxShowPlanned)
        Me.PanelSettings.Controls.Add(Me.ToolNote)
        Me.PanelSettings.Controls.Add(Me.CheckBoxShowAdministrativelyStopped)
        Me.PanelSettings.Controls.Add(Me.CheckBoxShowOnlyOpen)
        Me.PanelSettings.Controls.Add(Me.CheckBoxShowCancelled)
        Me.PanelSettings.Controls.Add(Me.CheckBoxIgnoreDoNotShowInContinuation)
        Me.PanelSettings.Location = New System.Drawing.Point(542, 0)
        Me.PanelSettings.Name = "PanelSettings"
        Me.PanelSettings.Size = New System.Drawing.Size(210, 165)
        Me.PanelSettings.TabIndex = 1
        '
        'ButtonQuick6
        '
        Me.ButtonQuick6.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonQuick6.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonQuick6.Location = New System.Drawing.Point(143, 120)
        Me.ButtonQuick6.Name = "ButtonQuick6"
        Me.ButtonQuick6.Size = New System.Drawing.Size(63, 20)
        Me.ButtonQuick6.TabIndex = 73
        Me.ButtonQuick6.Text = "Q6"
        Me.ButtonQuick6.UseVisualStyleBackColor = False
        Me.ButtonQuick6.Visible = False
        '
        'ButtonQuick5
        '
        Me.ButtonQuick5.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonQuick5.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonQuick5.Location = New System.Drawing.Point(75, 120)
        Me.ButtonQuick5.Name = "ButtonQuick5"
        Me.ButtonQuick5.Size = New System.Drawing.Size(63, 20)
        Me.ButtonQuick5.TabIndex = 72
        Me.ButtonQuick5.Text = "Q5"
        Me.ButtonQuick5.UseVisualStyleBackColor = False
        Me.ButtonQuick5.Visible = False
        '
        'ButtonQuick4
        '
        Me.ButtonQuick4.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonQuick4.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonQuick4.Location = New System.Drawing.Point(5, 120)
        Me.ButtonQuick4.Name = "ButtonQuick4"
        Me.ButtonQuick4.Size = New System.Drawing.Size(65, 20)
        Me.ButtonQuick4.TabIndex = 71
        Me.ButtonQuick4.Text = "Q4"
        Me.ButtonQuick4.UseVisualStyleBackColor = False
        Me.ButtonQuick4.Visible = False
        '
        'ButtonQ3
        '
        Me.ButtonQ3.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonQ3.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonQ3.Location = New System.Drawing.Point(143, 98)
        Me.ButtonQ3.Name = "ButtonQ3"
        Me.ButtonQ3.Size = New System.Drawing.Size(63, 20)
        Me.ButtonQ3.TabIndex = 69
        Me.ButtonQ3.Text = "Q3"
        Me.ButtonQ3.UseVisualStyleBackColor = False
        Me.ButtonQ3.Visible = False
        '
        'ButtonQ2
        '
        Me.ButtonQ2.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonQ2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonQ2.Location = New System.Drawing.Point(75, 98)
        Me.ButtonQ2.Name = "ButtonQ2"
        Me.ButtonQ2.Size = New System.Drawing.Size(63, 20)
        Me.ButtonQ2.TabIndex = 68
        Me.ButtonQ2.Text = "Q2"
        Me.ButtonQ2.UseVisualStyleBackColor = False
        Me.ButtonQ2.Visible = False
        '
        'ButtonQ1
        '
        Me.ButtonQ1.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonQ1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonQ1.Location = New System.Drawing.Point(5, 98)
        Me.ButtonQ1.Name = "ButtonQ1"
        Me.ButtonQ1.Size = New System.Drawing.Size(65, 20)
        Me.ButtonQ1.TabIndex = 67
        Me.ButtonQ1.Text = "Q1"
        Me.ButtonQ1.UseVisualStyleBackColor = False
        Me.ButtonQ1.Visible = False
        '
        'CheckBoxShowMarkedAsError
        '
        Me.CheckBoxShowMarkedAsError.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowMarkedAsError.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowMarkedAsError.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowMarkedAsError.Location = New System.Drawing.Point(8, 80)
        Me.CheckBoxShowMarkedAsError.Name = "CheckBoxShowMarkedAsError"
        Me.CheckBoxShowMarkedAsError.Size = New System.Drawing.Size(176, 20)
        Me.CheckBoxShowMarkedAsError.TabIndex = 70
        Me.CheckBoxShowMarkedAsError.Text = "Vis fejlmarkerede"
        Me.CheckBoxShowMarkedAsError.UseVisualStyleBackColor = False
        '
        'CheckBoxShowPlanned
        '
        Me.CheckBoxShowPlanned.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowPlanned.Checked = True
        Me.CheckBoxShowPlanned.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxShowPlanned.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowPlanned.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowPlanned.Location = New System.Drawing.Point(8, 2)
        Me.CheckBoxShowPlanned.Name = "CheckBoxShowPlanned"
        Me.CheckBoxShowPlanned.Size = New System.Drawing.Size(152, 16)
        Me.CheckBoxShowPlanned.TabIndex = 60
        Me.CheckBoxShowPlanned.Text = "Vis planlagte"
        Me.CheckBoxShowPlanned.UseVisualStyleBackColor = False
        '
        'ToolNote
        '
        Me.ToolNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolNote.BackColor = System.Drawing.Color.Transparent
        Me.ToolNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ToolNote.ForeColor = System.Drawing.Color.Transparent
        Me.ToolNote.ImageIndex = 0
        Me.ToolNote.ImageList = Me.ImageList
        Me.ToolNote.Location = New System.Drawing.Point(185, 140)
        Me.ToolNote.Name = "ToolNote"
        Me.ToolNote.Size = New System.Drawing.Size(24, 24)
        Me.ToolNote.TabIndex = 100
        Me.ToolNote.UseVisualStyleBackColor = False
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        Me.ImageList.Images.SetKeyName(1, "")
        '
        'CheckBoxShowAdministrativelyStopped
        '
        Me.CheckBoxShowAdministrativelyStopped.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowAdministrativelyStopped.Checked = True
        Me.CheckBoxShowAdministrativelyStopped.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxShowAdministrativelyStopped.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowAdministrativelyStopped.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowAdministrativelyStopped.Location = New System.Drawing.Point(8, 34)
        Me.CheckBoxShowAdministrativelyStopped.Name = "CheckBoxShowAdministrativelyStopped"
        Me.CheckBoxShowAdministrativelyStopped.Size = New System.Drawing.Size(152, 16)
        Me.CheckBoxShowAdministrativelyStopped.TabIndex = 55
        Me.CheckBoxShowAdministrativelyStopped.Text = "Vis afsluttede"
        Me.CheckBoxShowAdministrativelyStopped.UseVisualStyleBackColor = False
        '
        'CheckBoxShowOnlyOpen
        '
        Me.CheckBoxShowOnlyOpen.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowOnlyOpen.Checked = True
        Me.CheckBoxShowOnlyOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxShowOnlyOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowOnlyOpen.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowOnlyOpen.Location = New System.Drawing.Point(8, 12)
        Me.CheckBoxShowOnlyOpen.Name = "CheckBoxShowOnlyOpen"
        Me.CheckBoxShowOnlyOpen.Size = New System.Drawing.Size(152, 28)
        Me.CheckBoxShowOnlyOpen.TabIndex = 52
        Me.CheckBoxShowOnlyOpen.Text = "Vis igangværende"
        Me.CheckBoxShowOnlyOpen.UseVisualStyleBackColor = False
        '
        'CheckBoxShowCancelled
        '
        Me.CheckBoxShowCancelled.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShowCancelled.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowCancelled.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxShowCancelled.Location = New System.Drawing.Point(8, 50)
        Me.CheckBoxShowCancelled.Name = "CheckBoxShowCancelled"
        Me.CheckBoxShowCancelled.Size = New System.Drawing.Size(201, 16)
        Me.CheckBoxShowCancelled.TabIndex = 54
        Me.CheckBoxShowCancelled.Text = "Vis afkræftede/adm. afsluttede"
        Me.CheckBoxShowCancelled.UseVisualStyleBackColor = False
        '
        'CheckBoxIgnoreDoNotShowInContinuation
        '
        Me.CheckBoxIgnoreDoNotShowInContinuation.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxIgnoreDoNotShowInContinuation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxIgnoreDoNotShowInContinuation.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxIgnoreDoNotShowInContinuation.Location = New System.Drawing.Point(8, 62)
        Me.CheckBoxIgnoreDoNotShowInContinuation.Name = "CheckBoxIgnoreDoNotShowInContinuation"
        Me.CheckBoxIgnoreDoNotShowInContinuation.Size = New System.Drawing.Size(176, 24)
        Me.CheckBoxIgnoreDoNotShowInContinuation.TabIndex = 57
        Me.CheckBoxIgnoreDoNotShowInContinuation.Text = "Vis også skjulte linier"
        Me.CheckBoxIgnoreDoNotShowInContinuation.UseVisualStyleBackColor = False
        '
        'ControlToothCard
        '
        Me.Controls.Add(Me.PanelPad)
        Me.Controls.Add(Me.PanelSettings)
        Me.Name = "ControlToothCard"
        Me.Size = New System.Drawing.Size(752, 165)
        Me.PanelSettings.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
