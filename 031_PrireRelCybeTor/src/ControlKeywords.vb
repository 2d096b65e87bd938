' Provides an admin grid for keywords. Each keyword has items made of a text, a value and a sort
' number. GetDataFromServer writes one row per item, with the keyword id in column 1, text in 2,
' value in 3 and sort number in 4. Save and delete regroup rows by keyword id and rebuild a whole
' Keyword from them, because KeywordDataManager takes a keyword with its full item list.
' Column_Edit selects rows and Column_IsOld separates loaded rows from new ones. A check button
' separately reports which of a fixed set of keyword ids are missing or have no items.
Imports PrireRel.General
Imports PrireRel.CybeTor.Data

Partial Public Class ControlKeywords
    Inherits ControlAdmin

    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ButtonCheckData = ControlAdminButtons.ButtonCheckData
        ' The check button comes from ControlAdminButtons. Assigning it to this field connects
        ' ButtonCheckData_Click, which is declared with Handles, to that button object.
        ButtonCheckData.Visible = True

    End Sub

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' The text displayed when getting data.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Const MSG_WAIT_GETTING As String = "Vent, henter nøgleord..."

    Private Const MSG_WAIT_INSERTING As String = "Vent, indsætter nøgleord"

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' The text displayed when saving data.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Const MSG_WAIT_SAVING As String = "Vent, gemmer..."

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' The text displayed when deleting data.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Const MSG_WAIT_DELETING As String = "Vent, sletter..."

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' The text displayed when deleting data fails.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Const MSG_ERROR_DELETE As String = "Nøgleord ikke slettet korrekt."

    ''' <summary>
    '''  The text displayed when saving data fails.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Const MSG_ERROR_SAVE As String = "Nøgleord ikke gemt korrekt."


    Private Const COLUMN_NUMBER_KEY As Integer = 1

#Region "Control"


    ''' <summary>
    '''                         EVENT               TOUCH   KEY     TEXT
    ''' User creates new        New button                      X
    '''                         Copy                            X
    ''' User deletes            Del button                      X
    '''                         Ctrl+delete
    '''                         Delete cell                     X
    ''' User saves              Save                            X
    ''' User changes text                                       X
    ''' User changes checkbox                   X
    ''' 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Control_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not DesignMode Then
            ColumnLabels.Add("ID")
            ColumnLabels.Add("Tekst")
            ColumnLabels.Add("Værdi")
            ColumnLabels.Add("Sortering")

            ' All four data columns must be filled. Column 4 (the sort number) is also limited to
            ' digits, which SaveSelectedRows and DeleteSelectedRows rely on when they apply CInt
            ' to it.
            ColumnsEmptyNotAllowed.Add(COLUMN_NUMBER_KEY)
            ColumnsEmptyNotAllowed.Add(2)
            ColumnsEmptyNotAllowed.Add(3)
            ColumnsEmptyNotAllowed.Add(4)

            ColumnsOnlyNumbers.Add(4)

            ' The Danish word is the same in singular and plural, so both labels get the same
            ' text.
            Text_Multiple_Elements = "nøgleord"
            Text_One_Element = "nøgleord"
            InitGrid()
        End If
    End Sub

    Public Overrides Sub GetData()
        GetDataFromServer()
    End Sub

    ''' <summary>
    ''' Enumerates KeywordDataManager twice. The first pass only counts the keywords for the "n af
    ''' total" progress text, and the second fills DT. A keyword with no items adds no rows, yet it
    ''' is still included in that count.
    ''' </summary>
    Private Sub GetDataFromServer()
        Dim count As Integer

        Dim KeywordsFound As New List(Of Keyword)

        ' Inform the user.
        SetStatusMessage(MSG_WAIT_GETTING)
        ' Get the result

        EditMode = False
        DT.Rows.Clear()

        For Each t As Keyword In DataManagerFactory.KeywordDataManager
            KeywordsFound.Add(t)
        Next

        Dim _Row As DataRow
        Dim _Keyword As Keyword
        Dim _KeywordItem As KeywordItem
        For Each _Keyword In DataManagerFactory.KeywordDataManager
            ' Inform update
            SetStatusMessage(MSG_WAIT_INSERTING & " " & count + 1 & " af " & KeywordsFound.Count)
            For i As Integer = 0 To _Keyword.Items.Count - 1
                _KeywordItem = _Keyword.Items(i)
                _Row = DT.NewRow
                _Row.Item(Column_Edit) = False
                ' Every item row repeats the keyword id. The save and delete code finds all items
                ' of one keyword through this id.
                _Row.Item(COLUMN_NUMBER_KEY) = _Keyword.KeywordId
                _Row.Item(2) = _KeywordItem.Text
                _Row.Item(3) = _KeywordItem.Value
                _Row.Item(4) = _KeywordItem.SortNo
                _Row.Item(Column_IsOld) = True
                DT.Rows.Add(_Row)
            Next
            count = count + 1
        Next

        EditMode = True
        If KeywordsFound.Count = 1 Then
            SetStatusMessage(KeywordsFound.Count & " " & Text_One_Element & " hentet.")
        Else
            SetStatusMessage(KeywordsFound.Count & " " & Text_Multiple_Elements & " hentet.")
        End If

    End Sub

    ''' <summary>
    ''' Saves the data.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Overrides Sub SaveSelectedRows()
        ' Builds one Keyword from all rows that share the id of a selected row and sends it.
        ' CreateKeyword is used when none of those rows is old; otherwise SaveKeyword. The first
        ' failure stops the loop. The grid is then reloaded from the server, which discards
        ' unsaved edits, and an error is shown.
        Dim _AlreadySaved As ArrayList = New ArrayList
        Dim _KeywordToSave As Keyword
        Dim _Row As Integer
        Dim j As Integer
        ' Assigning Nothing to a Boolean gives False. The variable is overwritten by SaveKeyword
        ' before it is read.
        Dim _Created As Boolean = Nothing
        Dim savedCount As Integer = 0
        Dim createdCount As Integer = 0
        Dim modifiedCount As Integer = 0
        SetStatusMessage(MSG_WAIT_SAVING)

        Dim WillCreate As Boolean
        Dim bolFailed As Boolean = False
        For _Row = 0 To MaxRowsToLoop()
            If Not _AlreadySaved.Contains(DataGrid.Item(_Row, COLUMN_NUMBER_KEY).ToString) AndAlso DataGrid.Item(_Row, Column_Edit) Then
                WillCreate = True
                _KeywordToSave = New Keyword
                _KeywordToSave.KeywordId = DataGrid.Item(_Row, COLUMN_NUMBER_KEY).ToString

                ' Unselected rows of the same keyword are included too, because the keyword is
                ' sent with its complete item list. Example: keyword k has an old row (Ja, 1, 1)
                ' and a new row (Nej, 0, 2). k counts as existing and is saved with both items.
                For j = 0 To MaxRowsToLoop()
                    If DataGrid.Item(j, COLUMN_NUMBER_KEY).ToString = _KeywordToSave.KeywordId Then
                        If Not DataGrid.Item(j, Column_IsOld).Equals(System.DBNull.Value) Then
                            WillCreate = False
                        End If
                        Dim KeywordItemToSave As KeywordItem
                        ' The KeywordItem arguments are read from the right end: sort number from
                        ' column 4 as an integer, value from column 3, then text from column 2.
                        KeywordItemToSave = New KeywordItem(CInt(DataGrid.Item(j, COLUMN_NUMBER_KEY + 3)), _
                                                            DataGrid.Item(j, COLUMN_NUMBER_KEY + 2).ToString, _
                                                            DataGrid.Item(j, COLUMN_NUMBER_KEY + 1).ToString)
                        _KeywordToSave.Items.Add(KeywordItemToSave)
                    End If
                Next

                If WillCreate Then
                    createdCount += 1
                    ' CreateKeyword signals failure by returning Nothing, and SaveKeyword by
                    ' returning False. The counter is raised before the call, but on failure no
                    ' summary is shown.
                    If DataManagerFactory.KeywordDataManager.CreateKeyword(_KeywordToSave) Is Nothing Then
                        bolFailed = True
                        Exit For
                    End If
                Else
                    modifiedCount += 1
                    _Created = DataManagerFactory.KeywordDataManager.SaveKeyword(_KeywordToSave)
                    If Not _Created Then
                        bolFailed = True
                        Exit For
                    End If
                End If

                ' Add to the list of elements already saved so that we don't save the same objects twice
                _AlreadySaved.Add(_KeywordToSave.KeywordId)
                ' Mark as not to save
                savedCount += 1
                For j = 0 To MaxRowsToLoop()
                    If DataGrid.Item(j, COLUMN_NUMBER_KEY).ToString = _KeywordToSave.KeywordId Then
                        DataGrid.Item(j, Column_Edit) = False
                        DataGrid.Item(j, Column_IsOld) = True
                    End If
                Next

            End If

        Next


        ' On failure GetData rebuilds every row. Keywords saved earlier in this pass appear as
        ' stored, and any edits not yet sent are lost.
        If bolFailed Then
            GetData()
            SetStatusMessage(MSG_ERROR_SAVE)
        Else
            If savedCount > 0 Then
                ' After a save without failure, every row of a saved keyword is marked old.
                For j = 0 To MaxRowsToLoop()
                    If _AlreadySaved.Contains(DataGrid.Item(j, COLUMN_NUMBER_KEY).ToString) Then
                        DataGrid.Item(j, Column_IsOld) = True
                    End If
                Next
            End If
            If savedCount = 1 Then
                SetStatusMessage(savedCount.ToString & " " & Text_One_Element & " gemt (" & createdCount.ToString & " oprettet, " & modifiedCount.ToString & " modificeret).")
            Else
                SetStatusMessage(savedCount.ToString & " " & Text_Multiple_Elements & " gemt (" & createdCount.ToString & " oprettet, " & modifiedCount.ToString & " modificeret).")
            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Works in two passes. The first pass builds, for each keyword that has a selected row, a
    ''' Keyword of its unselected items and removes or re-saves it. The second pass deletes the
    ''' selected rows, except those of keywords whose save was refused. Example: keyword k has items
    ''' a, b and c, and b is selected. k is saved with a and c, and only row b is deleted.
    ''' </summary>
    Public Overrides Sub DeleteSelectedRows()
        Dim KeywordToDelete As Keyword
        Dim KeywordItemToDelete As KeywordItem

        Dim RemovedKeywords As ArrayList = New ArrayList
        Dim RolesToDelete As ArrayList = New ArrayList
        Dim FailedKeywords As ArrayList = New ArrayList

        Dim j As Integer
        Dim countDeleted As Integer = 0
        Dim countModified As Integer = 0
        SetStatusMessage(MSG_WAIT_DELETING)

        For i As Integer = DT.Rows.Count - 1 To 0 Step -1
            Dim _Row As DataRow = DT.Rows(i)
            If CBool(_Row.Item(Column_Edit)) Then
                ' Each keyword is sent once, however many of its rows are selected.
                If Not RemovedKeywords.Contains(_Row.Item(COLUMN_NUMBER_KEY).ToString) Then
                    KeywordToDelete = New Keyword
                    KeywordToDelete.KeywordId = _Row.Item(COLUMN_NUMBER_KEY).ToString

                    ' Reuses _Row, so after this loop it no longer refers to row i; only
                    ' KeywordToDelete.KeywordId is used afterwards.
                    For j = 0 To DT.Rows.Count - 1
                        _Row = DT.Rows(j)
                        If _Row.Item(COLUMN_NUMBER_KEY).ToString = KeywordToDelete.KeywordId Then
                            If Not CBool(_Row.Item(Column_Edit)) Then
                                ' Keep this KI
                                KeywordItemToDelete = New KeywordItem(CInt(_Row.Item(COLUMN_NUMBER_KEY + 3)), _
                                                                          _Row.Item(COLUMN_NUMBER_KEY + 2).ToString, _
                                                                          _Row.Item(COLUMN_NUMBER_KEY + 1).ToString)

                                KeywordToDelete.Items.Add(KeywordItemToDelete)
                            End If
                        End If
                    Next
                    ' No remaining items removes the keyword; otherwise it is saved with only the
                    ' kept items. A keyword the server refuses is not counted and its rows stay.
                    If KeywordToDelete.Items.Count = 0 Then
                        ' The removed count is raised, and the keyword's selected rows are deleted
                        ' in the second pass, whatever RemoveKeyword returns.
                        DataManagerFactory.KeywordDataManager.RemoveKeyword(KeywordToDelete.KeywordId)
                        countDeleted = countDeleted + 1
                    Else
                        If DataManagerFactory.KeywordDataManager.SaveKeyword(KeywordToDelete) Then
                            countModified = countModified + 1
                        Else
                            FailedKeywords.Add(KeywordToDelete.KeywordId)
                        End If
                    End If
                    RemovedKeywords.Add(KeywordToDelete.KeywordId)
                End If
            End If
        Next

        ' Deleting from the last index down leaves the indices of rows not yet visited unchanged.
        For i As Integer = DT.Rows.Count - 1 To 0 Step -1
            Dim _Row As DataRow = DT.Rows(i)
            If CBool(_Row.Item(Column_Edit)) AndAlso Not FailedKeywords.Contains(_Row.Item(COLUMN_NUMBER_KEY).ToString) Then
                _Row.Delete()
            End If
        Next
        If countDeleted = 1 Then
            SetStatusMessage(countDeleted & " " & Text_One_Element & " slettet, " & countModified & " opdateret.")
        Else
            SetStatusMessage(countDeleted & " " & Text_Multiple_Elements & " slettet, " & countModified & " opdateret.")
        End If
        ' The error message follows the summary if any keyword was refused. Those rows remain
        ' selected.
        If FailedKeywords.Count > 0 Then
            SetStatusMessage(MSG_ERROR_DELETE)
        End If
    End Sub

#Region "Check button"
    ''' <summary>
    ''' Looks up each fixed keyword id. A keyword that is Nothing or has no items counts as
    ''' undefined. Undefined ids are listed one per line with a " - " prefix in a message box.
    ''' Otherwise a single message confirms that all are present.
    ''' </summary>
    Public Sub ButtonCheckData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCheckData.Click
        Dim allKeywords() As String = _
            {"addressProtection", "bookingStatus", "bookingPrintingTemplateCard", _
             "bookingPrintingTemplateList", "bookingGenericTemplate", _
             "clinicDentistRelationType", "clinicType", "dentistType", "healthcareSpecialType", _
             "inductionMedia", "mergeFile", "patientEventType", "patientStatus", "preferredDay", _
             "preferredEqualWeeks", "preferredTime", "relationType", "accountNumber"}

        Dim checkedKeyword As Keyword
        Dim found As New ArrayList
        Dim notFound As New ArrayList
        For Each s As String In allKeywords
            checkedKeyword = DataManagerFactory.KeywordDataManager.GetKeyword(s)
            If checkedKeyword Is Nothing OrElse checkedKeyword.Items.Count = 0 Then
                notFound.Add(s)
            Else
                found.Add(s)
            End If
        Next

        Dim msg As String
        If notFound.Count > 0 Then
            msg = "Følgende nøgleord mangler at blive defineret: " & vbNewLine
            For Each s As String In notFound
                msg &= " - " & s & vbNewLine
            Next
            MsgBox(msg)
        Else
            MsgBox("Alle nøgleord er repræsenteret.")
        End If
    End Sub

#End Region
End Class
