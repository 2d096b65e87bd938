' A modal date-picker dialog. Focus starts on the picker; Enter in the picker closes it with OK,
' and Escape on the form closes it with Cancel. The caller reads DialogResult for the outcome and
' the picker for the chosen date.
Imports System.ComponentModel
Imports System.Windows.Forms.ComponentModel.Com2Interop

Public Class FormSelectDate
    Inherits System.Windows.Forms.Form


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Gives the picker focus at once, so its KeyDown handler receives Enter without the user
        ' clicking first.
        DateTimePickerSelectedDate.Select()

        'Add any initialization after the InitializeComponent() call

    End Sub


    Private Sub FormSelectDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            DialogResult = Windows.Forms.DialogResult.Cancel
            Close()
        End If
    End Sub

    Private Sub DateTimePickerSelectedDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePickerSelectedDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub
End Class
