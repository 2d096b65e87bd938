Partial Class FormSettings
    Inherits PrireRel.CybeTor.Controls.FormSuper

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Main.LORVAFENStatusMessageHandler.RemoveListener(Me.SBM)
        Me.SettingsPageServer.Dispose()
        If Me.SettingsPagePatient IsNot Nothing Then
            Me.SettingsPagePatient.Dispose()
        End If
        If Me.SettingsPageBooking IsNot Nothing Then
            Me.SettingsPageBooking.Dispose()
        End If
        If Me.SettingsPageClient IsNot Nothing Then
            Me.SettingsPageClient.Dispose()
        End If
        If Me.SettingsPageCache IsNot Nothing Then
            Me.SettingsPageCache.Dispose()
        End If
        If Me.SettingsPageOffice IsNot Nothing Then
            Me.SettingsPageOffice.Dispose()
        End If
        If Me.SettingsPagePrinter IsNot Nothing Then
            Me.SettingsPagePrinter.Dispose()
        End If
        If Me.SettingsPageBookingCalendar IsNot Nothing Then
            Me.SettingsPageBookingCalendar.Dispose()
        End If
        If Me.SettingsPageBookingGeneral IsNot Nothing Then
            Me.SettingsPageBookingGeneral.Dispose()
        End If
        If Me.SettingsPageBookingList IsNot Nothing Then
            Me.SettingsPageBookingList.Dispose()
        End If
        If Me.SettingsPageBookingCalendarColors IsNot Nothing Then
            Me.SettingsPageBookingCalendarColors.Dispose()
        End If
        If Me.SettingsPageScanner IsNot Nothing Then
            Me.SettingsPageScanner.Dispose()
        End If

        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormSettings))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonCancel = New PrireRel.Controls.Button
        Me.ButtonOk = New PrireRel.Controls.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TreeViewNavigator = New System.Windows.Forms.TreeView
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.PanelContent = New System.Windows.Forms.Panel
        Me.PanelPage = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelSubject = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PanelMain.SuspendLayout()
        Me.PanelContent.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Location = New System.Drawing.Point(456, 8)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(96, 20)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "&Annuller"
        '
        'ButtonOk
        '
        Me.ButtonOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOk.Location = New System.Drawing.Point(352, 8)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(96, 20)
        Me.ButtonOk.TabIndex = 5
        Me.ButtonOk.Text = "&OK"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "rpt"
        Me.OpenFileDialog1.Filter = "Crystal Report files (*.rpt)|*.rpt| Alle filer (*.*)|*.*"
        '
        'TreeViewNavigator
        '
        Me.TreeViewNavigator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewNavigator.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeViewNavigator.ImageIndex = -1
        Me.TreeViewNavigator.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewNavigator.Name = "TreeViewNavigator"
        Me.TreeViewNavigator.SelectedImageIndex = -1
        Me.TreeViewNavigator.Size = New System.Drawing.Size(136, 471)
        Me.TreeViewNavigator.TabIndex = 6
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.PanelContent)
        Me.PanelMain.Controls.Add(Me.Splitter1)
        Me.PanelMain.Controls.Add(Me.TreeViewNavigator)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(562, 471)
        Me.PanelMain.TabIndex = 7
        '
        'PanelContent
        '
        Me.PanelContent.Controls.Add(Me.PanelPage)
        Me.PanelContent.Controls.Add(Me.Label1)
        Me.PanelContent.Controls.Add(Me.LabelSubject)
        Me.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContent.Location = New System.Drawing.Point(140, 0)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Size = New System.Drawing.Size(422, 471)
        Me.PanelContent.TabIndex = 9
        '
        'PanelPage
        '
        Me.PanelPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPage.Location = New System.Drawing.Point(0, 40)
        Me.PanelPage.Name = "PanelPage"
        Me.PanelPage.Size = New System.Drawing.Size(422, 431)
        Me.PanelPage.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(422, 24)
        Me.Label1.TabIndex = 53
        '
        'LabelSubject
        '
        Me.LabelSubject.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LabelSubject.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelSubject.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSubject.ForeColor = System.Drawing.Color.White
        Me.LabelSubject.Location = New System.Drawing.Point(0, 0)
        Me.LabelSubject.Name = "LabelSubject"
        Me.LabelSubject.Size = New System.Drawing.Size(422, 16)
        Me.LabelSubject.TabIndex = 54
        Me.LabelSubject.Text = "    SERVER"
        Me.LabelSubject.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(136, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 471)
        Me.Splitter1.TabIndex = 10
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonCancel)
        Me.Panel2.Controls.Add(Me.ButtonOk)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 471)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(562, 40)
        Me.Panel2.TabIndex = 8
        '
        'FormSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(562, 511)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Indstillinger"
        Me.PanelMain.ResumeLayout(False)
        Me.PanelContent.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents ButtonCancel As PrireRel.Controls.Button
    Friend WithEvents ButtonOk As PrireRel.Controls.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    Friend WithEvents TreeViewNavigator As System.Windows.Forms.TreeView
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents PanelPage As System.Windows.Forms.Panel
    Friend WithEvents PanelContent As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelSubject As System.Windows.Forms.Label

End Class
