''' <summary>
''' Edits a description in a rich text box and keeps a label showing its length against MaxLength. A
''' button starts or reactivates a process launched with the key "M71". When that process completes
''' successfully, its "phrase" value is inserted at the caret and cut short so the text stays within
''' MaxLength.
''' </summary>
Public Class FormContractInoviceNote
    Inherits Controls.FormSuper

#Region " New with arguments "
    Public Sub New(ByVal Description As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        RichTextBoxDescription.Text = Description

        ' Calls the handler directly so the label shows the initial description's count.
        RichTextBoxDescription_TextChanged(Nothing, Nothing)
    End Sub

#End Region

#Region " TextBox Text Changed "
    Private Sub RichTextBoxDescription_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RichTextBoxDescription.TextChanged
        ' CRLF pairs become single line feeds before counting, so "ab"+CRLF+"cd" shows 5.
        LabelCharacterCount.Text = "Antal tegn: " & RichTextBoxDescription.Text.Replace(vbCrLf, Chr(10)).Length.ToString & "/" & RichTextBoxDescription.MaxLength.ToString
    End Sub

#End Region

#Region " Launch phrases editor "

    ''' <summary>
    ''' Identifier from LaunchUIP, kept so repeat clicks reuse an open process.
    ''' </summary>
    Private phraseUip As Guid
    Private Sub ButtonPhrases_Click(sender As Object, e As EventArgs) Handles ButtonPhrases.Click
        Dim le As New Framework.LaunchFunctionEventAgrs("M71", True, AddressOf OnM71Return, Nothing)
        Dim uip As Framework.IUIProcess = Framework.Statics.UIPLinker.getUIP(phraseUip)
        If Not uip Is Nothing Then
            uip.ContextWrapper.Activate()
        Else
            phraseUip = Framework.Statics.UIPLinker.LaunchUIP(le)
        End If
    End Sub

    Private Sub OnM71Return(returnValues As Framework.FunctionCompleteEventArgs)
        If returnValues.CompletionStatus = Framework.enumFunctionCompletionStatus.Successful Then
            Dim returnPhrase As String = CStr(returnValues.ReturnValues("phrase"))
            If Not String.IsNullOrEmpty(returnPhrase) Then
                If RichTextBoxDescription.Text.Length + returnPhrase.Length > RichTextBoxDescription.MaxLength Then
                    ' Remove keeps only the room left: MaxLength 100, text 95, a 10-character
                    ' phrase inserts 5.
                    RichTextBoxDescription.Text = RichTextBoxDescription.Text.Insert(RichTextBoxDescription.SelectionStart, returnPhrase.Remove(RichTextBoxDescription.MaxLength - RichTextBoxDescription.Text.Length))
                Else
                    RichTextBoxDescription.Text = RichTextBoxDescription.Text.Insert(RichTextBoxDescription.SelectionStart, returnPhrase)
                End If
            End If
            ' Puts the caret at the end of the text, not just after the inserted phrase.
            RichTextBoxDescription.SelectionStart = RichTextBoxDescription.TextLength
        End If
    End Sub

#End Region

End Class
