Imports PrireRel.Journal.Controls

<TestFixture>
Public Class CompletionComboBoxTests

    Private Const WM_KEYDOWN As Integer = &H100

    <Test>
    Public Sub TabKeyDownIsLeftToTheForm()
        Using combo As New CompletionComboBox()
            ' A key-down message carrying Keys.Tab as its WParam, with no window handle, the way
            ' WinForms hands a keystroke to PreProcessMessage.
            Dim msg As Message = Message.Create(IntPtr.Zero, WM_KEYDOWN, New IntPtr(CInt(Keys.Tab)), IntPtr.Zero)
            ' False means the combo box does not consume Tab, so the form's own Tab handling still
            ' runs.
            Assert.That(combo.PreProcessMessage(msg), [Is].False)
        End Using
    End Sub

End Class
