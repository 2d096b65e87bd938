<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlSettingsBookingGeneral
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents GroupBoxPatientSearch As PrireRel.Controls.GroupBox
    Friend WithEvents GroupBox8 As PrireRel.Controls.GroupBox
    Friend WithEvents CheckBoxPreviewLists As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxUsePrinterPreview As PrireRel.Controls.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxPatientSearch = New PrireRel.Controls.GroupBox()
        Me.GroupBox8 = New PrireRel.Controls.GroupBox()
        Me.CheckBoxPreviewLists = New PrireRel.Controls.CheckBox()
        Me.CheckBoxUsePrinterPreview = New PrireRel.Controls.CheckBox()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxPatientSearch
        '
        Me.GroupBoxPatientSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBoxPatientSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxPatientSearch.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxPatientSearch.Name = "GroupBoxPatientSearch"
        Me.GroupBoxPatientSearch.Size = New System.Drawing.Size(424, 72)
        Me.GroupBoxPatientSearch.TabIndex = 6
        Me.GroupBoxPatientSearch.TabStop = False
        Me.GroupBoxPatientSearch.Text = "Søgning"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox8.Controls.Add(Me.CheckBoxPreviewLists)
        Me.GroupBox8.Controls.Add(Me.CheckBoxUsePrinterPreview)
        Me.GroupBox8.Location = New System.Drawing.Point(0, 54)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(424, 82)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Udskrifter"
        '
        'CheckBoxPreviewLists
        '
        Me.CheckBoxPreviewLists.Location = New System.Drawing.Point(8, 40)
        Me.CheckBoxPreviewLists.Name = "CheckBoxPreviewLists"
        Me.CheckBoxPreviewLists.Size = New System.Drawing.Size(288, 16)
        Me.CheckBoxPreviewLists.TabIndex = 7
        Me.CheckBoxPreviewLists.Text = "Se preview før print af lister"
        '
        'CheckBoxUsePrinterPreview
        '
        Me.CheckBoxUsePrinterPreview.Location = New System.Drawing.Point(8, 24)
        Me.CheckBoxUsePrinterPreview.Name = "CheckBoxUsePrinterPreview"
        Me.CheckBoxUsePrinterPreview.Size = New System.Drawing.Size(288, 16)
        Me.CheckBoxUsePrinterPreview.TabIndex = 6
        Me.CheckBoxUsePrinterPreview.Text = "Se preview før print af kort"
        '
        'ControlSettingsBookingGeneral
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBoxPatientSearch)
        Me.Name = "ControlSettingsBookingGeneral"
        Me.Size = New System.Drawing.Size(424, 408)
        Me.GroupBox8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
