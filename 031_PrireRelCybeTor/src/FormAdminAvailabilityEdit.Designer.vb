Partial Class FormAdminAvailabilityEdit
    Inherits PrireRel.CybeTor.Controls.FormSuper

    'Form overrides dispose to clean up the component list.
    Private WithEvents SBM As PrireRel.Controls.StatusBarMain
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Main.LORVAFENStatusMessageHandler.RemoveListener(SBM)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ControlCalendarAvailabilityAdmin1 As PrireRel.CybeTor.ControlCalendarAvailabilityAdmin
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ControlCalendarAvailabilityAdmin1 = New PrireRel.CybeTor.ControlCalendarAvailabilityAdmin
        Me.SuspendLayout()
        '
        'ControlCalendarAvailabilityAdmin1
        '
        Me.ControlCalendarAvailabilityAdmin1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlCalendarAvailabilityAdmin1.Location = New System.Drawing.Point(0, 0)
        Me.ControlCalendarAvailabilityAdmin1.Name = "ControlCalendarAvailabilityAdmin1"
        Me.ControlCalendarAvailabilityAdmin1.Size = New System.Drawing.Size(992, 494)
        Me.ControlCalendarAvailabilityAdmin1.TabIndex = 1
        '
        'FormAdminAvailabilityEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(992, 494)
        Me.Controls.Add(Me.ControlCalendarAvailabilityAdmin1)
        Me.Name = "FormAdminAvailabilityEdit"
        Me.Text = "Tilgængelighed"
        Me.ResumeLayout(False)

    End Sub

End Class
