''' <summary>
''' Shows template names in a combo box so the user can choose one; SetTemplates must fill the list
''' before the dialog opens, and GetTemplates then returns the chosen entry.
''' </summary>
Public Class FormSelectPrintTemplate
    Inherits Controls.FormSuper


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub SetTemplates(ByVal Names As ArrayList)
        ComboBoxTemplate.Items.Clear()
        ComboBoxTemplate.Items.AddRange(Names.ToArray())
        ' Names must hold at least one entry, because the first one is selected here.
        ComboBoxTemplate.SelectedIndex = 0
    End Sub

    Public Function GetTemplates()
        Return ComboBoxTemplate.Items(ComboBoxTemplate.SelectedIndex)
    End Function

    ''' <summary>
    ''' Escape cancels and Enter confirms; setting DialogResult closes a modal dialog.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(27) Then
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        If e.KeyChar = Chr(13) Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub
End Class
