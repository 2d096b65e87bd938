''' <summary>
''' A date-picking dialog. The picker gets focus when the form is built. Enter pressed in the picker
''' closes the form with DialogResult.Yes, and Escape on the form closes it with Cancel, so callers
''' tell a chosen date from a dismissal by the result.
''' </summary>
Public Class FormBookingPasteSelectNewDate
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Gives the picker initial focus so Enter reaches its KeyDown handler without a click
        ' first.
        DateTimePickerSelectedDate.Select()
    End Sub

    Private Sub FormSelectDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then 'Escape.
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub DateTimePickerSelectedDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePickerSelectedDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            DialogResult = Windows.Forms.DialogResult.Yes
            Me.Close()
        End If
    End Sub
End Class
