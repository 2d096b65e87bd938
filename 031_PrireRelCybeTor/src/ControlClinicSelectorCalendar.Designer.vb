<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlClinicSelectorCalendar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ButtonClinic As PrireRel.Controls.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonClinic = New PrireRel.Controls.Button
        Me.SuspendLayout()
        '
        'ButtonClinic
        '
        Me.ButtonClinic.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ButtonClinic.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonClinic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonClinic.Location = New System.Drawing.Point(0, 0)
        Me.ButtonClinic.Name = "ButtonClinic"
        Me.ButtonClinic.Size = New System.Drawing.Size(88, 20)
        Me.ButtonClinic.TabIndex = 39
        Me.ButtonClinic.Text = ""
        '
        'ControlClinicSelectorCalendar
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Controls.Add(Me.ButtonClinic)
        Me.Name = "ControlClinicSelectorCalendar"
        Me.Size = New System.Drawing.Size(88, 20)
        Me.ResumeLayout(False)

    End Sub
End Class
