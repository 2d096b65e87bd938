Imports System.Windows.Forms

Public Class FormOpenPatient
    Inherits System.Windows.Forms.Form
    Private ErrorProvider As ErrorProvider = New ErrorProvider()
    Private Validator As Validator = New Validator()
    Public Function GetPatientCpr() As String
        ' Trims and drops dashes, so "123456-7890" becomes "1234567890".
        Return TextBoxCpr.Text.Trim().Replace("-", "")
    End Function

    Private Sub TextBoxCpr_TextChanged(sender As Object, e As EventArgs) Handles TextBoxCpr.TextChanged
        ' Ten characters, not counting dashes, enable OK and clear any error; fewer disable it again.
        If GetPatientCpr().Length >= 10 Then
            ErrorProvider.SetError(TextBoxCpr, "")
            ButtonOk.Enabled = True
        Else
            ButtonOk.Enabled = False
        End If
    End Sub

    Sub New
        MyBase.New
        InitializeComponent
    End Sub

End Class
