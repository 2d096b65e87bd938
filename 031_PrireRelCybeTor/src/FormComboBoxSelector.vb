Public Class FormComboBoxSelector

    ''' <summary>
    ''' Focus goes to the list at once, so typing selects an item straight away.
    ''' </summary>
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        ComboBoxSelector.Select()
    End Sub

    Private Sub FormComboSelect_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the list accepts with OK, just like the OK button, so the caller sees the same
    ''' result either way.
    ''' </summary>
    Private Sub ComboBoxSelector_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxSelector.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
