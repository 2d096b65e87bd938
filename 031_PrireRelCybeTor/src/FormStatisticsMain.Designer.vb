<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStatisticsMain

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ControlStatisticsFront_ As ControlStatisticsFront

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ControlStatisticsFront_ = New PrireRel.CybeTor.ControlStatisticsFront
        Me.SuspendLayout()
        '
        'ControlStatisticsFront_
        '
        Me.ControlStatisticsFront_.BackColor = System.Drawing.Color.White
        Me.ControlStatisticsFront_.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlStatisticsFront_.Location = New System.Drawing.Point(0, 0)
        Me.ControlStatisticsFront_.Name = "ControlStatisticsFront_"
        Me.ControlStatisticsFront_.Padding = New System.Windows.Forms.Padding(0, 0, 0, 15)
        Me.ControlStatisticsFront_.Size = New System.Drawing.Size(632, 297)
        Me.ControlStatisticsFront_.TabIndex = 0
        '
        'FormStatisticsMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(632, 297)
        Me.Controls.Add(Me.ControlStatisticsFront_)
        Me.Name = "FormStatisticsMain"
        Me.Text = "Statistik"
        Me.ResumeLayout(False)

    End Sub

End Class
