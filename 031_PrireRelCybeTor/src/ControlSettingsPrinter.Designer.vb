<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlSettingsPrinter
    Inherits System.Windows.Forms.UserControl

    'UserControl overrider Dispose til at rydde op i komponentlisten.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Påkrævet af Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBoxPrinter As PrireRel.Controls.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxDefaultPrinter As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxDefaultPaperSource As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxCardPrinter As PrireRel.Controls.ComboBox
    Friend WithEvents ComboBoxCardPaperSource As PrireRel.Controls.ComboBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxPrinter = New PrireRel.Controls.GroupBox()
        Me.ComboBoxDefaultPrinter = New PrireRel.Controls.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBoxDefaultPaperSource = New PrireRel.Controls.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.ComboBoxCardPrinter = New PrireRel.Controls.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxCardPaperSource = New PrireRel.Controls.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.GroupBoxPrinter.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxPrinter
        '
        Me.GroupBoxPrinter.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPrinter.Controls.Add(Me.ComboBoxDefaultPrinter)
        Me.GroupBoxPrinter.Controls.Add(Me.Label2)
        Me.GroupBoxPrinter.Controls.Add(Me.ComboBoxDefaultPaperSource)
        Me.GroupBoxPrinter.Controls.Add(Me.Label1)
        Me.GroupBoxPrinter.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxPrinter.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxPrinter.Name = "GroupBoxPrinter"
        Me.GroupBoxPrinter.Size = New System.Drawing.Size(424, 152)
        Me.GroupBoxPrinter.TabIndex = 8
        Me.GroupBoxPrinter.TabStop = False
        Me.GroupBoxPrinter.Text = "Standard Printer"
        '
        'ComboBoxDefaultPrinter
        '
        Me.ComboBoxDefaultPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDefaultPrinter.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDefaultPrinter.Location = New System.Drawing.Point(72, 40)
        Me.ComboBoxDefaultPrinter.Name = "ComboBoxDefaultPrinter"
        Me.ComboBoxDefaultPrinter.Size = New System.Drawing.Size(336, 21)
        Me.ComboBoxDefaultPrinter.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 24)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Papirkilde"
        '
        'ComboBoxDefaultPaperSource
        '
        Me.ComboBoxDefaultPaperSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDefaultPaperSource.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDefaultPaperSource.Location = New System.Drawing.Point(72, 72)
        Me.ComboBoxDefaultPaperSource.Name = "ComboBoxDefaultPaperSource"
        Me.ComboBoxDefaultPaperSource.Size = New System.Drawing.Size(144, 21)
        Me.ComboBoxDefaultPaperSource.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Printer"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.ComboBoxCardPrinter)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboBoxCardPaperSource)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 128)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 152)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Printer til indkaldelser"
        '
        'ComboBoxCardPrinter
        '
        Me.ComboBoxCardPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCardPrinter.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxCardPrinter.Location = New System.Drawing.Point(72, 40)
        Me.ComboBoxCardPrinter.Name = "ComboBoxCardPrinter"
        Me.ComboBoxCardPrinter.Size = New System.Drawing.Size(336, 21)
        Me.ComboBoxCardPrinter.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 24)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Papirkilde"
        '
        'ComboBoxCardPaperSource
        '
        Me.ComboBoxCardPaperSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCardPaperSource.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxCardPaperSource.Location = New System.Drawing.Point(72, 72)
        Me.ComboBoxCardPaperSource.Name = "ComboBoxCardPaperSource"
        Me.ComboBoxCardPaperSource.Size = New System.Drawing.Size(144, 21)
        Me.ComboBoxCardPaperSource.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 24)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Printer"
        '
        'ControlSettingsPrinter
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxPrinter)
        Me.Name = "ControlSettingsPrinter"
        Me.Size = New System.Drawing.Size(424, 480)
        Me.GroupBoxPrinter.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
