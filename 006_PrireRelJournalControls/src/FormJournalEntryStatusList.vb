''' <summary>
''' Sets up a form whose list view shows rows in details mode, with four column headers added in
''' order and columns sized automatically.
''' </summary>
Public Class FormJournalEntryStatusList

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because Init adds headers to CleverListViewMain, which
        ' the designer code creates.
        Me.Init()

        CleverListViewMain.View = View.Details
        CleverListViewMain.ForceAutoSizeColumns = True
    End Sub

    '// sætter kolonnehoveder i CleverListViewMain-listviewet
    Private Sub Init()
        Dim newColumn As New ColumnHeader

        newColumn.Text = "Dato"
        CleverListViewMain.Columns.Add(newColumn)

        ' Each column gets its own ColumnHeader object. Columns appear in the order they are
        ' added.
        newColumn = New ColumnHeader
        newColumn.Text = "Behandler"
        CleverListViewMain.Columns.Add(newColumn)

        newColumn = New ColumnHeader
        newColumn.Text = "Beskrivelse"
        CleverListViewMain.Columns.Add(newColumn)

        newColumn = New ColumnHeader
        newColumn.Text = "Status"
        CleverListViewMain.Columns.Add(newColumn)
    End Sub

End Class
