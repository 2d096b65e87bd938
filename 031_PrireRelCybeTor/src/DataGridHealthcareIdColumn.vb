Public Class DataGridHealthcareIdColumn
    Inherits System.Windows.Forms.DataGridTextBoxColumn

    'This is a textbox thyat only allows numeric input.
    '------------------------------------------------------------------------------------------------------------------------
    Protected WithEvents NumericTextBox As TextBox

    Public Sub New()
        MyBase.New()
        ' NumericTextBox is the inherited editing TextBox, so the KeyPress handler below filters
        ' what is typed into grid cells.
        NumericTextBox = TextBox
    End Sub


    Public Sub TextBox_KeyPressed(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles NumericTextBox.KeyPress


        Select Case e.KeyChar
            Case ChrW(13), ChrW(8), "0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c
                'Do nothing -- let these get handled normally
            Case Else
                ' Any other key is dropped by marking it handled. Enter, digits and backspace pass
                ' through.
                e.Handled = True
        End Select

    End Sub


End Class
