' Shows the provider's journal phrases in a list view and lets the user add, edit, delete and
' reorder them, writing the whole list back through the provider after each such change. OnLoad
' fills the list from GetPhrases, and each button handler changes the list view first and then
' calls SavePhraseList. Delete and edit put the previous state back if the save throws. Activating
' an item closes the dialog with OK, and Phrase then gives the selected text, or an empty string
' when nothing is selected.
Imports PrireRel.CybeTor.Controls

Public Class FormJournalParserPhrases
    Inherits FormSuper
    ''' <summary>
    ''' The provider used for loading, saving and the edit dialogs; it is set in the constructor
    ''' before InitializeComponent runs.
    ''' </summary>
    Dim DataProvider As IJournalSearchDataProvider

    Sub New(ByVal _DataProvider As IJournalSearchDataProvider)
        DataProvider = _DataProvider
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub


#Region "Saving"
    ''' <summary>
    ''' Collects the first-column text of every item in display order, so the provider always
    ''' receives the full list in its on-screen order. Exceptions from SavePhrases reach the caller,
    ''' and the delete and edit rollbacks depend on that.
    ''' </summary>
    Private Function SavePhraseList() As System.Collections.ArrayList
        Dim SortedAL As New ArrayList
        Dim OldPhrase As ListViewItem

        For Each OldPhrase In Me.ListViewPhrases.Items
            SortedAL.Add(OldPhrase.SubItems(0).Text)
        Next

        DataProvider.SavePhrases(SortedAL)


    End Function
#End Region

    Private Sub ButtonNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNew.Click
        Dim FormPhraseEdit As New FormJournalParserPhrasesEdit(DataProvider)
        ' An empty phrase makes the shared edit dialog act as a "new" form.
        FormPhraseEdit.JournalPhrase = ""

        If FormPhraseEdit.ShowDialog = DialogResult.OK Then
            ' Appended at the end, so a new phrase is saved as the last one.
            Me.ListViewPhrases.Items.Add(New ListViewItem(New String() {FormPhraseEdit.JournalPhrase}))
            SavePhraseList()
        End If
        FormPhraseEdit.Dispose()
        FormPhraseEdit = Nothing
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            ' With no selection this throws, and the outer Catch ends the handler without any
            ' message.
            Dim ItemToDelete As ListViewItem = Me.ListViewPhrases.SelectedItems(0)

            If (MsgBox("Vil du slette ' " & ItemToDelete.SubItems(0).Text & "' ?", MsgBoxStyle.YesNoCancel, "Bekræft") = MsgBoxResult.Yes) Then

                ' The index is taken before removal so the item can be put back in the same place
                ' if saving fails.
                Dim DeletePosition As Integer = ItemToDelete.Index
                Me.ListViewPhrases.SelectedItems.Clear()
                Me.ListViewPhrases.Items.Remove(ItemToDelete)

                Try
                    SavePhraseList()
                Catch SaveEx As Exception
                    Me.ListViewPhrases.Items.Insert(DeletePosition, ItemToDelete)
                    MsgBox("Kunne ikke gemme: " & SaveEx.Message, MsgBoxStyle.Exclamation, "Fejl")
                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        Try
            Dim ItemToEdit As ListViewItem = Me.ListViewPhrases.SelectedItems(0)
            Dim FormPhraseEdit As New FormJournalParserPhrasesEdit(DataProvider)
            Try
                FormPhraseEdit.JournalPhrase = ItemToEdit.SubItems(0).Text

                If FormPhraseEdit.ShowDialog = DialogResult.OK Then
                    ' The old text is kept so a failed save can restore what the list showed
                    ' before.
                    Dim OldText As String = ItemToEdit.SubItems(0).Text
                    ItemToEdit.SubItems(0).Text = FormPhraseEdit.JournalPhrase
                    Try
                        SavePhraseList()
                    Catch SaveEx As Exception
                        ItemToEdit.SubItems(0).Text = OldText
                        MsgBox("Kunne ikke gemme: " & SaveEx.Message, MsgBoxStyle.Exclamation, "Fejl")
                    End Try

                End If
            Finally
                ' The dialog is disposed whether it was cancelled, accepted or the save failed.
                FormPhraseEdit.Dispose()
                FormPhraseEdit = Nothing
            End Try
        Catch ex As Exception
            Console.Write("Edit failed " & ex.Message)

        End Try
    End Sub

    Public ReadOnly Property Phrase() As String
        Get
            Try
                ' Indexing an empty selection throws, and the Catch turns that into an empty
                ' string.
                Return Me.ListViewPhrases.SelectedItems(0).SubItems(0).Text
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property


    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' The provider's order becomes the display order, which the move buttons later change.
        Dim AL As ArrayList = DataProvider.GetPhrases
        ' BeginUpdate and EndUpdate hold back repainting while the items are added.
        Me.ListViewPhrases.BeginUpdate()
        For Each JournalPhrase As String In AL
            Dim MyLV As New ListViewItem(JournalPhrase)
            Me.ListViewPhrases.Items.Add(MyLV)

        Next
        Me.ListViewPhrases.EndUpdate()
    End Sub

    Private Sub ListViewPhrases_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewPhrases.ItemActivate
        ' Closing with OK tells the caller to read Phrase for the activated item.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub


#Region "MoveItems"

    Private Sub ButtonMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveUp.Click

        If Me.ListViewPhrases.SelectedItems.Count > 0 Then
            Dim SelectedItem As System.Windows.Forms.ListViewItem
            SelectedItem = Me.ListViewPhrases.SelectedItems(0)
            ListViewPhrases.SelectedItems.Clear()
            ' For example, an item at index 3 is removed and reinserted at 2, so it swaps places
            ' with the item above it.
            Dim SelectedPosition As Integer = SelectedItem.Index
            If SelectedItem.Index <> 0 Then
                Me.ListViewPhrases.Items.Remove(SelectedItem)
                Me.ListViewPhrases.Items.Insert(SelectedPosition - 1, SelectedItem)
                ' Selecting it again lets repeated clicks keep moving the same item.
                SelectedItem.Selected = True
                SavePhraseList()

            End If
        End If

    End Sub


    Private Sub ButtonMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveDown.Click

        If Me.ListViewPhrases.SelectedItems.Count > 0 Then
            Dim SelectedItem As System.Windows.Forms.ListViewItem
            SelectedItem = Me.ListViewPhrases.SelectedItems(0)
            ListViewPhrases.SelectedItems.Clear()
            Dim SelectedPosition As Integer = SelectedItem.Index
            ' The last index is Count - 1; with 5 items, the item at index 4 stays put and nothing
            ' is saved.
            If SelectedItem.Index < Me.ListViewPhrases.Items.Count - 1 Then
                Me.ListViewPhrases.Items.Remove(SelectedItem)
                Me.ListViewPhrases.Items.Insert(SelectedPosition + 1, SelectedItem)
                SelectedItem.Selected = True
                SavePhraseList()
            End If

        End If

    End Sub
#End Region


End Class
