<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlStatisticsConfig
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As PrireRel.Controls.GroupBox
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents ComboBoxServer As PrireRel.Controls.ComboBox
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents ComboBoxDatabase As PrireRel.Controls.ComboBox
    Friend WithEvents GroupBox2 As PrireRel.Controls.GroupBox
    Friend WithEvents ButtonTestConnection As PrireRel.Controls.Button
    Friend WithEvents Label5 As PrireRel.Controls.Label
    Friend WithEvents TextBoxSaveFile As PrireRel.Controls.TextBox
    Friend WithEvents CheckBoxSaveFileOverwrite As PrireRel.Controls.CheckBox
    Friend WithEvents ButtonSaveFileBrowse As PrireRel.Controls.Button
    Friend WithEvents CheckBoxSaveAutomatically As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxCloseExcel As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxAddDate As PrireRel.Controls.CheckBox
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents TextBoxDateFormat As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxTimeFormat As PrireRel.Controls.TextBox
    Friend WithEvents Label4 As PrireRel.Controls.Label
    Friend WithEvents CheckBoxAddTime As PrireRel.Controls.CheckBox
    Friend WithEvents GroupBox3 As PrireRel.Controls.GroupBox
    Friend WithEvents ListViewFolders As PrireRel.Controls.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonAdd As PrireRel.Controls.Button
    Friend WithEvents ButtonRemove As PrireRel.Controls.Button
    Friend WithEvents ContextMenuFolders As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItemAdd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemRemove As System.Windows.Forms.MenuItem
    Friend WithEvents Label6 As PrireRel.Controls.Label
    Friend WithEvents TextBoxTimeOut As PrireRel.Controls.TextBox
    Friend WithEvents LabelTimeOut As PrireRel.Controls.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlStatisticsConfig))
        Me.GroupBox1 = New PrireRel.Controls.GroupBox
        Me.ButtonTestConnection = New PrireRel.Controls.Button
        Me.ComboBoxDatabase = New PrireRel.Controls.ComboBox
        Me.Label2 = New PrireRel.Controls.Label
        Me.ComboBoxServer = New PrireRel.Controls.ComboBox
        Me.Label1 = New PrireRel.Controls.Label
        Me.GroupBox2 = New PrireRel.Controls.GroupBox
        Me.TextBoxTimeOut = New PrireRel.Controls.TextBox
        Me.LabelTimeOut = New PrireRel.Controls.Label
        Me.TextBoxTimeFormat = New PrireRel.Controls.TextBox
        Me.Label4 = New PrireRel.Controls.Label
        Me.CheckBoxAddTime = New PrireRel.Controls.CheckBox
        Me.TextBoxDateFormat = New PrireRel.Controls.TextBox
        Me.Label3 = New PrireRel.Controls.Label
        Me.CheckBoxAddDate = New PrireRel.Controls.CheckBox
        Me.CheckBoxSaveAutomatically = New PrireRel.Controls.CheckBox
        Me.CheckBoxCloseExcel = New PrireRel.Controls.CheckBox
        Me.ButtonSaveFileBrowse = New PrireRel.Controls.Button
        Me.CheckBoxSaveFileOverwrite = New PrireRel.Controls.CheckBox
        Me.TextBoxSaveFile = New PrireRel.Controls.TextBox
        Me.Label5 = New PrireRel.Controls.Label
        Me.GroupBox3 = New PrireRel.Controls.GroupBox
        Me.Label6 = New PrireRel.Controls.Label
        Me.ButtonAdd = New PrireRel.Controls.Button
        Me.ListViewFolders = New PrireRel.Controls.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ButtonRemove = New PrireRel.Controls.Button
        Me.ContextMenuFolders = New System.Windows.Forms.ContextMenu
        Me.MenuItemAdd = New System.Windows.Forms.MenuItem
        Me.MenuItemRemove = New System.Windows.Forms.MenuItem
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.ButtonTestConnection)
        Me.GroupBox1.Controls.Add(Me.ComboBoxDatabase)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ComboBoxServer)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(280, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Databaseforbindelse"
        '
        'ButtonTestConnection
        '
        Me.ButtonTestConnection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTestConnection.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonTestConnection.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonTestConnection.Location = New System.Drawing.Point(128, 88)
        Me.ButtonTestConnection.Name = "ButtonTestConnection"
        Me.ButtonTestConnection.Size = New System.Drawing.Size(144, 20)
        Me.ButtonTestConnection.TabIndex = 8
        Me.ButtonTestConnection.Text = "Test forbindelse"
        Me.ButtonTestConnection.UseVisualStyleBackColor = False
        '
        'ComboBoxDatabase
        '
        Me.ComboBoxDatabase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxDatabase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDatabase.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxDatabase.Location = New System.Drawing.Point(96, 56)
        Me.ComboBoxDatabase.Name = "ComboBoxDatabase"
        Me.ComboBoxDatabase.Size = New System.Drawing.Size(176, 21)
        Me.ComboBoxDatabase.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Database:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxServer
        '
        Me.ComboBoxServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxServer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxServer.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ComboBoxServer.Location = New System.Drawing.Point(96, 32)
        Me.ComboBoxServer.Name = "ComboBoxServer"
        Me.ComboBoxServer.Size = New System.Drawing.Size(176, 21)
        Me.ComboBoxServer.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Server:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.TextBoxTimeOut)
        Me.GroupBox2.Controls.Add(Me.LabelTimeOut)
        Me.GroupBox2.Controls.Add(Me.TextBoxTimeFormat)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.CheckBoxAddTime)
        Me.GroupBox2.Controls.Add(Me.TextBoxDateFormat)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.CheckBoxAddDate)
        Me.GroupBox2.Controls.Add(Me.CheckBoxSaveAutomatically)
        Me.GroupBox2.Controls.Add(Me.CheckBoxCloseExcel)
        Me.GroupBox2.Controls.Add(Me.ButtonSaveFileBrowse)
        Me.GroupBox2.Controls.Add(Me.CheckBoxSaveFileOverwrite)
        Me.GroupBox2.Controls.Add(Me.TextBoxSaveFile)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(280, 256)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Indstillinger"
        '
        'TextBoxTimeOut
        '
        Me.TextBoxTimeOut.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxTimeOut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxTimeOut.Location = New System.Drawing.Point(184, 209)
        Me.TextBoxTimeOut.MaxLength = 8
        Me.TextBoxTimeOut.Name = "TextBoxTimeOut"
        Me.TextBoxTimeOut.Size = New System.Drawing.Size(88, 20)
        Me.TextBoxTimeOut.TabIndex = 16
        '
        'LabelTimeOut
        '
        Me.LabelTimeOut.BackColor = System.Drawing.Color.Transparent
        Me.LabelTimeOut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LabelTimeOut.Location = New System.Drawing.Point(24, 209)
        Me.LabelTimeOut.Name = "LabelTimeOut"
        Me.LabelTimeOut.Size = New System.Drawing.Size(160, 20)
        Me.LabelTimeOut.TabIndex = 15
        Me.LabelTimeOut.Text = "Timeout (i sekunder):"
        Me.LabelTimeOut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTimeFormat
        '
        Me.TextBoxTimeFormat.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxTimeFormat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxTimeFormat.Location = New System.Drawing.Point(184, 144)
        Me.TextBoxTimeFormat.Name = "TextBoxTimeFormat"
        Me.TextBoxTimeFormat.Size = New System.Drawing.Size(88, 20)
        Me.TextBoxTimeFormat.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(136, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Format:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxAddTime
        '
        Me.CheckBoxAddTime.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAddTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAddTime.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAddTime.Location = New System.Drawing.Point(24, 144)
        Me.CheckBoxAddTime.Name = "CheckBoxAddTime"
        Me.CheckBoxAddTime.Size = New System.Drawing.Size(104, 20)
        Me.CheckBoxAddTime.TabIndex = 12
        Me.CheckBoxAddTime.Text = "Påhæft tid"
        Me.CheckBoxAddTime.UseVisualStyleBackColor = False
        '
        'TextBoxDateFormat
        '
        Me.TextBoxDateFormat.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxDateFormat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxDateFormat.Location = New System.Drawing.Point(184, 120)
        Me.TextBoxDateFormat.Name = "TextBoxDateFormat"
        Me.TextBoxDateFormat.Size = New System.Drawing.Size(88, 20)
        Me.TextBoxDateFormat.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(136, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 20)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Format:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxAddDate
        '
        Me.CheckBoxAddDate.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAddDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAddDate.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxAddDate.Location = New System.Drawing.Point(24, 120)
        Me.CheckBoxAddDate.Name = "CheckBoxAddDate"
        Me.CheckBoxAddDate.Size = New System.Drawing.Size(104, 20)
        Me.CheckBoxAddDate.TabIndex = 9
        Me.CheckBoxAddDate.Text = "Påhæft dato"
        Me.CheckBoxAddDate.UseVisualStyleBackColor = False
        '
        'CheckBoxSaveAutomatically
        '
        Me.CheckBoxSaveAutomatically.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSaveAutomatically.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSaveAutomatically.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSaveAutomatically.Location = New System.Drawing.Point(8, 32)
        Me.CheckBoxSaveAutomatically.Name = "CheckBoxSaveAutomatically"
        Me.CheckBoxSaveAutomatically.Size = New System.Drawing.Size(200, 16)
        Me.CheckBoxSaveAutomatically.TabIndex = 8
        Me.CheckBoxSaveAutomatically.Text = "Gem statistik automatisk"
        Me.CheckBoxSaveAutomatically.UseVisualStyleBackColor = False
        '
        'CheckBoxCloseExcel
        '
        Me.CheckBoxCloseExcel.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxCloseExcel.Enabled = False
        Me.CheckBoxCloseExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxCloseExcel.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxCloseExcel.Location = New System.Drawing.Point(24, 168)
        Me.CheckBoxCloseExcel.Name = "CheckBoxCloseExcel"
        Me.CheckBoxCloseExcel.Size = New System.Drawing.Size(176, 24)
        Me.CheckBoxCloseExcel.TabIndex = 4
        Me.CheckBoxCloseExcel.Text = "Luk Excel automatisk"
        Me.CheckBoxCloseExcel.UseVisualStyleBackColor = False
        '
        'ButtonSaveFileBrowse
        '
        Me.ButtonSaveFileBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveFileBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSaveFileBrowse.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonSaveFileBrowse.Enabled = False
        Me.ButtonSaveFileBrowse.Location = New System.Drawing.Point(200, 48)
        Me.ButtonSaveFileBrowse.Name = "ButtonSaveFileBrowse"
        Me.ButtonSaveFileBrowse.Size = New System.Drawing.Size(72, 20)
        Me.ButtonSaveFileBrowse.TabIndex = 2
        Me.ButtonSaveFileBrowse.Text = "Gennemse"
        Me.ButtonSaveFileBrowse.UseVisualStyleBackColor = False
        '
        'CheckBoxSaveFileOverwrite
        '
        Me.CheckBoxSaveFileOverwrite.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSaveFileOverwrite.Enabled = False
        Me.CheckBoxSaveFileOverwrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSaveFileOverwrite.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.CheckBoxSaveFileOverwrite.Location = New System.Drawing.Point(24, 96)
        Me.CheckBoxSaveFileOverwrite.Name = "CheckBoxSaveFileOverwrite"
        Me.CheckBoxSaveFileOverwrite.Size = New System.Drawing.Size(176, 24)
        Me.CheckBoxSaveFileOverwrite.TabIndex = 3
        Me.CheckBoxSaveFileOverwrite.Text = "Overskriv uden at spørge"
        Me.CheckBoxSaveFileOverwrite.UseVisualStyleBackColor = False
        '
        'TextBoxSaveFile
        '
        Me.TextBoxSaveFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxSaveFile.Enabled = False
        Me.TextBoxSaveFile.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxSaveFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxSaveFile.Location = New System.Drawing.Point(24, 72)
        Me.TextBoxSaveFile.Name = "TextBoxSaveFile"
        Me.TextBoxSaveFile.Size = New System.Drawing.Size(248, 20)
        Me.TextBoxSaveFile.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(24, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Gem til fil:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.ButtonAdd)
        Me.GroupBox3.Controls.Add(Me.ListViewFolders)
        Me.GroupBox3.Controls.Add(Me.ButtonRemove)
        Me.GroupBox3.Location = New System.Drawing.Point(296, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(328, 384)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Statistikdefinitioner"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(8, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(312, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Søg efter statistikdefinitioner i følgende mapper:"
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonAdd.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonAdd.Location = New System.Drawing.Point(168, 352)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(72, 20)
        Me.ButtonAdd.TabIndex = 2
        Me.ButtonAdd.Text = "Tilføj"
        Me.ButtonAdd.UseVisualStyleBackColor = False
        '
        'ListViewFolders
        '
        Me.ListViewFolders.AllowColumnReorder = True
        Me.ListViewFolders.AllowColumnToggling = False
        Me.ListViewFolders.AltColor1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ListViewFolders.AltColor2 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ListViewFolders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewFolders.CheckChangeOnDoubleClick = True
        Me.ListViewFolders.CheckedDataObjects = CType(resources.GetObject("ListViewFolders.CheckedDataObjects"), System.Collections.ArrayList)
        Me.ListViewFolders.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListViewFolders.ConfigName = ""
        Me.ListViewFolders.DataList = Nothing
        Me.ListViewFolders.DefaultSortedColumnIndex = 0
        Me.ListViewFolders.EnableSearch = False
        Me.ListViewFolders.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ListViewFolders.FullRowSelect = True
        Me.ListViewFolders.GridLines = True
        Me.ListViewFolders.ListViewFormat = Nothing
        Me.ListViewFolders.Location = New System.Drawing.Point(8, 48)
        Me.ListViewFolders.Name = "ListViewFolders"
        Me.ListViewFolders.SelectedDataObject = Nothing
        Me.ListViewFolders.SelectedDataObjects = CType(resources.GetObject("ListViewFolders.SelectedDataObjects"), System.Collections.ArrayList)
        Me.ListViewFolders.Size = New System.Drawing.Size(312, 296)
        Me.ListViewFolders.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewFolders.StatusMessageHandler = Nothing
        Me.ListViewFolders.TabIndex = 1
        Me.ListViewFolders.UseColoredList = False
        Me.ListViewFolders.UseCompatibleStateImageBehavior = False
        Me.ListViewFolders.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Mapper"
        '
        'ButtonRemove
        '
        Me.ButtonRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonRemove.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonRemove.Location = New System.Drawing.Point(248, 352)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(72, 20)
        Me.ButtonRemove.TabIndex = 3
        Me.ButtonRemove.Text = "Fjern"
        Me.ButtonRemove.UseVisualStyleBackColor = False
        '
        'ContextMenuFolders
        '
        Me.ContextMenuFolders.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemAdd, Me.MenuItemRemove})
        '
        'MenuItemAdd
        '
        Me.MenuItemAdd.Index = 0
        Me.MenuItemAdd.Text = "Tilføj..."
        '
        'MenuItemRemove
        '
        Me.MenuItemRemove.Enabled = False
        Me.MenuItemRemove.Index = 1
        Me.MenuItemRemove.Text = "Fjern"
        '
        'ControlStatisticsConfig
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ControlStatisticsConfig"
        Me.Size = New System.Drawing.Size(632, 400)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
