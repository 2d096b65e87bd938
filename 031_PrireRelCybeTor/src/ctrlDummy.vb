Public Class ctrlDummy

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Whenever this control's visibility changes, the hosting form is moved off-screen and hidden.
    ''' </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        Me.ParentForm.Left = 65000
        Me.ParentForm.Visible = False
    End Sub

End Class
