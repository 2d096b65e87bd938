<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBookingPasteSelectNewDate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents DateTimePickerSelectedDate As PrireRel.Controls.DateTimePicker
    Friend WithEvents LabelText As System.Windows.Forms.Label
    Friend WithEvents ButtonYes As PrireRel.Controls.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ButtonNo As PrireRel.Controls.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormBookingPasteSelectNewDate))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ButtonCancel = New PrireRel.Controls.Button()
        Me.ButtonYes = New PrireRel.Controls.Button()
        Me.DateTimePickerSelectedDate = New PrireRel.Controls.DateTimePicker()
        Me.LabelText = New System.Windows.Forms.Label()
        Me.ButtonNo = New PrireRel.Controls.Button()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ButtonNo)
        Me.Panel4.Controls.Add(Me.ButtonCancel)
        Me.Panel4.Controls.Add(Me.ButtonYes)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 95)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(242, 40)
        Me.Panel4.TabIndex = 3
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(160, 8)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(72, 20)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "&Annuller"
        '
        'ButtonYes
        '
        Me.ButtonYes.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonYes.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.ButtonYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonYes.Location = New System.Drawing.Point(8, 8)
        Me.ButtonYes.Name = "ButtonYes"
        Me.ButtonYes.Size = New System.Drawing.Size(64, 20)
        Me.ButtonYes.TabIndex = 0
        Me.ButtonYes.Text = "&Ja"
        '
        'DateTimePickerSelectedDate
        '
        Me.DateTimePickerSelectedDate.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerSelectedDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateTimePickerSelectedDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateTimePickerSelectedDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerSelectedDate.Location = New System.Drawing.Point(8, 56)
        Me.DateTimePickerSelectedDate.Name = "DateTimePickerSelectedDate"
        Me.DateTimePickerSelectedDate.Size = New System.Drawing.Size(144, 20)
        Me.DateTimePickerSelectedDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Standard
        Me.DateTimePickerSelectedDate.TabIndex = 5
        '
        'LabelText
        '
        Me.LabelText.Location = New System.Drawing.Point(8, 16)
        Me.LabelText.Name = "LabelText"
        Me.LabelText.Size = New System.Drawing.Size(224, 24)
        Me.LabelText.TabIndex = 6
        Me.LabelText.Text = "Ønsker du at angive en ny start dato?"
        '
        'ButtonNo
        '
        Me.ButtonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonNo.DialogResult = System.Windows.Forms.DialogResult.No
        Me.ButtonNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNo.Location = New System.Drawing.Point(80, 8)
        Me.ButtonNo.Name = "ButtonNo"
        Me.ButtonNo.Size = New System.Drawing.Size(72, 20)
        Me.ButtonNo.TabIndex = 2
        Me.ButtonNo.Text = "&Nej"
        '
        'FormSelectNewDate
        '
        Me.AcceptButton = Me.ButtonYes
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(242, 135)
        Me.Controls.Add(Me.LabelText)
        Me.Controls.Add(Me.DateTimePickerSelectedDate)
        Me.Controls.Add(Me.Panel4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSelectNewDate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dato valg"
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
