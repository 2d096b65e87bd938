<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTodaysWork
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ControlBookingList1 = New ControlBookingList
        Me.SuspendLayout()
        '
        'ControlBookingList1
        '
        Me.ControlBookingList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlBookingList1.Location = New System.Drawing.Point(0, 0)
        Me.ControlBookingList1.Name = "ControlBookingList1"
        Me.ControlBookingList1.Size = New System.Drawing.Size(832, 381)
        Me.ControlBookingList1.TabIndex = 0
        Me.ControlBookingList1.ViewMode = ControlBookingList.ViewModeOptions.TodaysChanges
        '
        'FormTodaysWork
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(832, 381)
        Me.Controls.Add(Me.ControlBookingList1)
        Me.KeyPreview = True
        Me.Name = "FormTodaysWork"
        Me.Text = "FormTodaysWork"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ControlBookingList1 As ControlBookingList
End Class
