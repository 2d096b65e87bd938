Public Class DataGridNumberTextBoxColumn
    Inherits System.Windows.Forms.DataGridTextBoxColumn

    'This is a textbox thyat only allows numeric input. It can be set to allow only integer numbers or decimal values
    '------------------------------------------------------------------------------------------------------------------------
    Protected WithEvents NumericTextBox As TextBox

    Private ColumnType As Integer 'Holds the intrunmber datetypes wich can be used CustomCoulumnType.

    Public Enum DataGridNumberColumnType
        TYPE_DECIMAL = 0
        TYPE_INTEGER = 1
    End Enum


    Public Sub New(ByVal ColumnType As DataGridNumberColumnType)
        MyBase.New()
        ' The inherited editing TextBox gets the KeyPress filter below. ColumnType decides whether
        ' decimal signs pass.
        NumericTextBox = TextBox
        Me.ColumnType = ColumnType
    End Sub


    Public Sub NumericTextBox_KeyPressed(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles NumericTextBox.KeyPress


        Select Case e.KeyChar
            ' Comma, minus and point pass only in decimal mode. Their position and count are not
            ' checked, so "1,-2." can be typed.
            Case ","c, "-"c, "."c
                If Me.ColumnType = DataGridNumberColumnType.TYPE_DECIMAL Then
                    'Do Nothing -- allow these signs
                Else
                    e.Handled = True
                End If
            Case ChrW(8), "0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c
                'Do nothing -- let these get handled normally
            Case Else
                ' Letters, spaces and other signs are swallowed by marking the key handled.
                e.Handled = True
        End Select

    End Sub


End Class
