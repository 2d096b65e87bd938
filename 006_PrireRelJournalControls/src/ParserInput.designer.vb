Imports PrireRel.Journal.Parser

Partial Class ParserInput
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            parser = Nothing
            RemoveHandler RichTextBoxInput.TextChanged, AddressOf RichTextBoxInput_TextChanged
            RemoveHandler RichTextBoxInput.KeyPress, AddressOf RichTextBoxInput_KeyPress
            RemoveHandler RichTextBoxInput.KeyDown, AddressOf RichTextBoxInput_KeyDown
            RemoveHandler TimerParse.Tick, AddressOf TimerParse_Tick
            RemoveHandler TimerColorize.Tick, AddressOf TimerColorize_Tick
            RichTextBoxInput.Dispose()
            RichTextBoxInput = Nothing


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
    Public WithEvents RichTextBoxInput As JournalTextBox
    Friend WithEvents LabelHelp As System.Windows.Forms.Label
    Friend WithEvents LabelDebug As System.Windows.Forms.Label
    Friend WithEvents TimerParse As System.Windows.Forms.Timer
    Friend WithEvents ToolTipError As System.Windows.Forms.ToolTip
    Friend WithEvents TimerColorize As System.Windows.Forms.Timer
    Friend WithEvents ComboBoxCompletion As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LabelHelp = New System.Windows.Forms.Label()
        Me.LabelDebug = New System.Windows.Forms.Label()
        Me.TimerParse = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipError = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerColorize = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LabelHelp
        '
        Me.LabelHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelHelp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHelp.Location = New System.Drawing.Point(0, 184)
        Me.LabelHelp.Name = "LabelHelp"
        Me.LabelHelp.Size = New System.Drawing.Size(536, 16)
        Me.LabelHelp.TabIndex = 1
        Me.LabelHelp.Text = "Vejledning"
        Me.LabelHelp.Visible = False
        '
        'LabelDebug
        '
        Me.LabelDebug.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelDebug.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDebug.Location = New System.Drawing.Point(0, 168)
        Me.LabelDebug.Name = "LabelDebug"
        Me.LabelDebug.Size = New System.Drawing.Size(536, 16)
        Me.LabelDebug.TabIndex = 2
        Me.LabelDebug.Text = "Debug"
        Me.LabelDebug.Visible = False
        '
        'TimerParse
        '
        Me.TimerParse.Interval = 500
        '
        'TimerColorize
        '
        Me.TimerColorize.Enabled = True
        Me.TimerColorize.Interval = 500
        '
        'ParserInput
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.LabelDebug)
        Me.Controls.Add(Me.LabelHelp)
        Me.Name = "ParserInput"
        Me.Size = New System.Drawing.Size(536, 200)
        Me.ResumeLayout(False)

    End Sub
End Class
