Partial Class PrinterPreview
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.crReportDocument Is Nothing) Then
                Try
                    Me.crReportDocument = Nothing
                Catch
                End Try
            End If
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
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents CrystalReportViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents ButtonPrintAndClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CrystalReportViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonPrintAndClose = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CrystalReportViewer
        '
        Me.CrystalReportViewer.ActiveViewIndex = -1
        Me.CrystalReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.CrystalReportViewer.Name = "CrystalReportViewer"
        Me.CrystalReportViewer.ReportSource = Nothing
        Me.CrystalReportViewer.Size = New System.Drawing.Size(696, 437)
        Me.CrystalReportViewer.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButtonPrintAndClose)
        Me.Panel1.Controls.Add(Me.ButtonClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 437)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(696, 40)
        Me.Panel1.TabIndex = 1
        '
        'ButtonPrintAndClose
        '
        Me.ButtonPrintAndClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrintAndClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonPrintAndClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrintAndClose.Location = New System.Drawing.Point(440, 8)
        Me.ButtonPrintAndClose.Name = "ButtonPrintAndClose"
        Me.ButtonPrintAndClose.Size = New System.Drawing.Size(120, 24)
        Me.ButtonPrintAndClose.TabIndex = 1
        Me.ButtonPrintAndClose.Text = "&Print og Luk"
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Location = New System.Drawing.Point(568, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(120, 24)
        Me.ButtonClose.TabIndex = 0
        Me.ButtonClose.Text = "&Luk"
        '
        'PrinterPreview
        '
        Me.AcceptButton = Me.ButtonPrintAndClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(696, 477)
        Me.Controls.Add(Me.CrystalReportViewer)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "PrinterPreview"
        Me.Text = "PrinterPreview"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
