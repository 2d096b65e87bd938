<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlPatientRecordInvoice
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents InvoiceControl1 As Modules.Economy.Controls.InvoiceControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.InvoiceControl1 = New PrireRel.CybeTor.Modules.Economy.Controls.InvoiceControl
        Me.ControlInvoiceButtons1 = New PrireRel.CybeTor.Modules.Economy.Controls.ControlInvoiceButtons
        Me.SuspendLayout()
        '
        'InvoiceControl1
        '
        Me.InvoiceControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InvoiceControl1.IntervalEndFilter = New Date(CType(0, Long))
        Me.InvoiceControl1.IntervalStartFilter = New Date(CType(0, Long))
        Me.InvoiceControl1.Location = New System.Drawing.Point(0, 0)
        Me.InvoiceControl1.Mode = PrireRel.CybeTor.Modules.Economy.Controls.InvoiceControl.ModeOptions.Patient
        Me.InvoiceControl1.Name = "InvoiceControl1"
        Me.InvoiceControl1.Patient = Nothing
        Me.InvoiceControl1.Size = New System.Drawing.Size(840, 440)
        Me.InvoiceControl1.TabIndex = 0
        '
        'ControlInvoiceButtons1
        '
        Me.ControlInvoiceButtons1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ControlInvoiceButtons1.Location = New System.Drawing.Point(0, 440)
        Me.ControlInvoiceButtons1.Name = "ControlInvoiceButtons1"
        Me.ControlInvoiceButtons1.Size = New System.Drawing.Size(840, 32)
        Me.ControlInvoiceButtons1.TabIndex = 1
        '
        'ControlPatientRecordInvoice
        '
        Me.Controls.Add(Me.InvoiceControl1)
        Me.Controls.Add(Me.ControlInvoiceButtons1)
        Me.Name = "ControlPatientRecordInvoice"
        Me.Size = New System.Drawing.Size(840, 472)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ControlInvoiceButtons1 As Modules.Economy.Controls.ControlInvoiceButtons

End Class
