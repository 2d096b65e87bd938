''' <summary>
''' Edits one line of text: the caption is the window title and the text the starting value. After OK
''' the caller reads the edited text from TextBox.
''' </summary>
Public Class FormGenericStringEditor
    Inherits Controls.FormSuper

    Public WithEvents TextBox As System.Windows.Forms.TextBox
    Private WithEvents ButtonOK As System.Windows.Forms.Button
    Private WithEvents ButtonCancel As System.Windows.Forms.Button

    ''' <summary>
    ''' Inside the constructor, Text names the parameter and not Form.Text, so the starting value
    ''' goes to the box and the caption has to be assigned through Me.Text.
    ''' </summary>
    Public Sub New(ByVal Caption As String, ByVal Text As String)
        MyBase.New()

        TextBox = New System.Windows.Forms.TextBox()
        ButtonOK = New System.Windows.Forms.Button()
        ButtonCancel = New System.Windows.Forms.Button()

        TextBox.Location = New System.Drawing.Point(12, 12)
        TextBox.Size = New System.Drawing.Size(360, 20)
        TextBox.Text = Text

        ButtonOK.Text = "OK"
        ' OK and Cancel close the dialog through their DialogResult; after Cancel the box still
        ' holds whatever was typed, so a caller reads TextBox only when ShowDialog returned OK.
        ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        ButtonOK.Location = New System.Drawing.Point(216, 44)

        ButtonCancel.Text = "Annuller"
        ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ButtonCancel.Location = New System.Drawing.Point(297, 44)

        Me.Text = Caption
        Me.ClientSize = New System.Drawing.Size(384, 79)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        ' Enter accepts and Esc cancels, as the two buttons do.
        Me.AcceptButton = ButtonOK
        Me.CancelButton = ButtonCancel
        Me.Controls.AddRange(New System.Windows.Forms.Control() {TextBox, ButtonOK, ButtonCancel})
    End Sub
End Class
