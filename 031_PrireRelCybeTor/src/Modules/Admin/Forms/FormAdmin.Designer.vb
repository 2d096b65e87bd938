Namespace Modules.Admin.Forms
Partial Class FormAdmin

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' When we close a keyword window we should also dispose the keyword UIP so that the keyword can be cleared.
            ' Otherwise when opening it again, the uip will still hold the keyword and no other can access it.
            If Me.uipGuid.HasValue Then
                Dim uip = Framework.Statics.UIPLinker.getUIP(uipGuid.Value)
                If Not uip Is Nothing Then
                    Try
                        uip.Dispose()
                    Catch ex As Exception
                        log.Warn("Error disposing keyword uip.", ex)
                    End Try
                End If
            End If

            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ImageList As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl = New PrireRel.Controls.TabControl()
        Me.SuspendLayout()
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'ImageList
        '
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'TabControl
        '
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl.ItemSize = New System.Drawing.Size(55, 18)
        Me.TabControl.Location = New System.Drawing.Point(0, 4)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.Padding = New System.Drawing.Point(6, 1)
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1016, 519)
        Me.TabControl.TabIndex = 19
        '
        'FormAdmin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1016, 541)
        Me.Controls.Add(Me.TabControl)
        Me.DockPadding.Top = 4
        Me.KeyPreview = True
        Me.Name = "FormAdmin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administration"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl As PrireRel.Controls.TabControl
End Class
End Namespace
