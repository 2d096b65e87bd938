Partial Class ControlProduct
    Inherits PrireRel.CybeTor.ControlAdmin

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        CType(Me.DS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ControlProduct
        '
        Me.Name = "ControlProduct"
        Me.Size = New System.Drawing.Size(704, 448)
        CType(Me.DS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
