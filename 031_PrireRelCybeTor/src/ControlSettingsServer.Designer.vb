<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlSettingsServer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBoxServerSettings As PrireRel.Controls.GroupBox
    Friend WithEvents LabelXMLFormat As PrireRel.Controls.Label
    Friend WithEvents LabelHTTPFormat As PrireRel.Controls.Label
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents TextBoxServerTimeout As PrireRel.Controls.TextBox
    Friend WithEvents LabelServerTimeout As PrireRel.Controls.Label
    Friend WithEvents LabelXMLEncoding As PrireRel.Controls.Label
    Friend WithEvents LabelHTTPEncoding As PrireRel.Controls.Label
    Friend WithEvents LabelServer As PrireRel.Controls.Label
    Friend WithEvents GroupBoxPanel1 As PrireRel.Controls.GroupBoxPanel
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents ComboBoxServerURL As PrireRel.Controls.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxServerSettings = New PrireRel.Controls.GroupBox()
        Me.ComboBoxServerURL = New PrireRel.Controls.ComboBox()
        Me.LabelXMLFormat = New PrireRel.Controls.Label()
        Me.LabelHTTPFormat = New PrireRel.Controls.Label()
        Me.Label1 = New PrireRel.Controls.Label()
        Me.TextBoxServerTimeout = New PrireRel.Controls.TextBox()
        Me.LabelServerTimeout = New PrireRel.Controls.Label()
        Me.LabelXMLEncoding = New PrireRel.Controls.Label()
        Me.LabelHTTPEncoding = New PrireRel.Controls.Label()
        Me.LabelServer = New PrireRel.Controls.Label()
        Me.GroupBoxPanel1 = New PrireRel.Controls.GroupBoxPanel()
        Me.GroupBox1 = New PrireRel.Controls.GroupBox()
        Me.GroupBoxServerSettings.SuspendLayout()
        Me.GroupBoxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxServerSettings
        '
        Me.GroupBoxServerSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxServerSettings.Controls.Add(Me.ComboBoxServerURL)
        Me.GroupBoxServerSettings.Controls.Add(Me.LabelXMLFormat)
        Me.GroupBoxServerSettings.Controls.Add(Me.LabelHTTPFormat)
        Me.GroupBoxServerSettings.Controls.Add(Me.Label1)
        Me.GroupBoxServerSettings.Controls.Add(Me.TextBoxServerTimeout)
        Me.GroupBoxServerSettings.Controls.Add(Me.LabelServerTimeout)
        Me.GroupBoxServerSettings.Controls.Add(Me.LabelXMLEncoding)
        Me.GroupBoxServerSettings.Controls.Add(Me.LabelHTTPEncoding)
        Me.GroupBoxServerSettings.Controls.Add(Me.LabelServer)
        Me.GroupBoxServerSettings.Location = New System.Drawing.Point(1, 0)
        Me.GroupBoxServerSettings.Name = "GroupBoxServerSettings"
        Me.GroupBoxServerSettings.Size = New System.Drawing.Size(422, 232)
        Me.GroupBoxServerSettings.TabIndex = 4
        Me.GroupBoxServerSettings.TabStop = False
        Me.GroupBoxServerSettings.Text = "Server egenskaber"
        '
        'ComboBoxServerURL
        '
        Me.ComboBoxServerURL.Location = New System.Drawing.Point(16, 176)
        Me.ComboBoxServerURL.Name = "ComboBoxServerURL"
        Me.ComboBoxServerURL.Size = New System.Drawing.Size(392, 21)
        Me.ComboBoxServerURL.TabIndex = 10
        Me.ComboBoxServerURL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        '
        'LabelXMLFormat
        '
        Me.LabelXMLFormat.BackColor = System.Drawing.Color.Transparent
        Me.LabelXMLFormat.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelXMLFormat.Location = New System.Drawing.Point(16, 93)
        Me.LabelXMLFormat.Name = "LabelXMLFormat"
        Me.LabelXMLFormat.Size = New System.Drawing.Size(96, 18)
        Me.LabelXMLFormat.TabIndex = 9
        Me.LabelXMLFormat.Text = "XML format: "
        '
        'LabelHTTPFormat
        '
        Me.LabelHTTPFormat.BackColor = System.Drawing.Color.Transparent
        Me.LabelHTTPFormat.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelHTTPFormat.Location = New System.Drawing.Point(16, 74)
        Me.LabelHTTPFormat.Name = "LabelHTTPFormat"
        Me.LabelHTTPFormat.Size = New System.Drawing.Size(96, 19)
        Me.LabelHTTPFormat.TabIndex = 8
        Me.LabelHTTPFormat.Text = "HTTP format: "
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Label1.Location = New System.Drawing.Point(16, 151)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Server URL (http://server/XMLController)"
        '
        'TextBoxServerTimeout
        '
        Me.TextBoxServerTimeout.Location = New System.Drawing.Point(192, 88)
        Me.TextBoxServerTimeout.MaxLength = 7
        Me.TextBoxServerTimeout.Name = "TextBoxServerTimeout"
        Me.TextBoxServerTimeout.Size = New System.Drawing.Size(88, 20)
        Me.TextBoxServerTimeout.TabIndex = 6
        '
        'LabelServerTimeout
        '
        Me.LabelServerTimeout.BackColor = System.Drawing.Color.Transparent
        Me.LabelServerTimeout.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelServerTimeout.Location = New System.Drawing.Point(192, 74)
        Me.LabelServerTimeout.Name = "LabelServerTimeout"
        Me.LabelServerTimeout.Size = New System.Drawing.Size(152, 18)
        Me.LabelServerTimeout.TabIndex = 5
        Me.LabelServerTimeout.Text = "Timeout (millisecs.)"
        '
        'LabelXMLEncoding
        '
        Me.LabelXMLEncoding.BackColor = System.Drawing.Color.Transparent
        Me.LabelXMLEncoding.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelXMLEncoding.Location = New System.Drawing.Point(112, 93)
        Me.LabelXMLEncoding.Name = "LabelXMLEncoding"
        Me.LabelXMLEncoding.Size = New System.Drawing.Size(56, 18)
        Me.LabelXMLEncoding.TabIndex = 4
        '
        'LabelHTTPEncoding
        '
        Me.LabelHTTPEncoding.BackColor = System.Drawing.Color.Transparent
        Me.LabelHTTPEncoding.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelHTTPEncoding.Location = New System.Drawing.Point(112, 74)
        Me.LabelHTTPEncoding.Name = "LabelHTTPEncoding"
        Me.LabelHTTPEncoding.Size = New System.Drawing.Size(56, 19)
        Me.LabelHTTPEncoding.TabIndex = 3
        '
        'LabelServer
        '
        Me.LabelServer.BackColor = System.Drawing.Color.Transparent
        Me.LabelServer.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.LabelServer.Location = New System.Drawing.Point(16, 28)
        Me.LabelServer.Name = "LabelServer"
        Me.LabelServer.Size = New System.Drawing.Size(384, 37)
        Me.LabelServer.TabIndex = 0
        Me.LabelServer.Text = "Redigering af server indstillinger, kan resultere i manglende forbindelse til ser" &
    "ver. Kontakt support afdelingen hvis der ikke er forbindelse."
        '
        'GroupBoxPanel1
        '
        Me.GroupBoxPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBox1)
        Me.GroupBoxPanel1.Controls.Add(Me.GroupBoxServerSettings)
        Me.GroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxPanel1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GroupBoxPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxPanel1.Name = "GroupBoxPanel1"
        Me.GroupBoxPanel1.Size = New System.Drawing.Size(424, 376)
        Me.GroupBoxPanel1.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(1, 212)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(422, 164)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'ControlSettingsServer
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBoxPanel1)
        Me.Name = "ControlSettingsServer"
        Me.Size = New System.Drawing.Size(424, 376)
        Me.GroupBoxServerSettings.ResumeLayout(False)
        Me.GroupBoxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
