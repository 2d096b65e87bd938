' Provides an admin grid for command-to-role relations. GetDataFromServer flattens each
' CommandACLEntry into one row per role, with the command id in column 1 and the role in column 2.
' Save and delete work the other way: they group rows by command id and send one whole
' CommandACLEntry per command to SystemRequestDataManager. Two row flags drive this. Column_Edit
' marks rows to act on. Column_IsOld is DBNull for rows not loaded from the server, which decides
' create versus update. After a successful call, both flags of every row of that command are
' reset.
#Region "Imports"
Imports PrireRel.Controls
Imports PrireRel.Data
Imports PrireRel.CybeTor.Data
Imports PrireRel.General
#End Region

Partial Public Class ControlCommandACL
    Inherits ControlAdmin

    Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region "Localisation"
    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' The text displayed for one element.
    ''' </summary>
    ''' <remarks>
	''' </remarks>
    '''-----------------------------------------------------------------------------
    Private Const TXT_ONE_ELEMENT As String = "kommando/rolle relation"
    Private Const TXT_Multiple_ELEMENTS As String = "kommando/rolle relationer"

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' The text displayed when getting data.
    ''' </summary>
    ''' <remarks>
	''' </remarks>
    '''-----------------------------------------------------------------------------
    Private Const MSG_WAIT_GETTING As String = "Vent, henter kommando/rolle relationer..."
    Private Const MSG_WAIT_SAVING As String = "Vent, gemmer kommando/rolle relation..."
    Private Const MSG_ERROR_SAVE As String = "kommando/rolle relation ikke gemt korrekt."
    Private Const MSG_WAIT_DELETING As String = "Vent, sletter kommando/rolle relationer"
    Private Const MSG_ERROR_DELETE As String = "kommando/rolle relation ikke slettet korrekt."
    Private Const MSG_WAIT_INSERTING As String = "Vent, indsætter kommando/rolle relation"

#End Region

    ''' <summary>
    ''' Inside DeleteSelectedRows a local variable of the same name hides this field. The methods
    ''' shown go through DataManagerFactory.SystemRequestDataManager directly.
    ''' </summary>
    Private CommandACL As CommandACL = New CommandACL

    ''' <summary>
    ''' The key column in the datagrid.
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COLUMN_NUMBER_KEY As Integer = 1

#Region "Implementation of Control_ADmin"

    Private Sub Control_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not DesignMode Then
            ColumnLabels.Add("Kommando ID")
            ColumnLabels.Add("Rolle")

            ' Throughout this class column 1 holds the command id and column 2 the role. Both are
            ' registered as columns that may not be left empty.
            ColumnsEmptyNotAllowed.Add(COLUMN_NUMBER_KEY)
            ColumnsEmptyNotAllowed.Add(2)

            Text_Multiple_Elements = TXT_Multiple_ELEMENTS
            Text_One_Element = TXT_ONE_ELEMENT
            InitGrid()
        End If
    End Sub
#Region "Get"
    Public Overrides Sub GetData()
        ' A newly constructed criteria object is passed, so the server filter is whatever that
        ' type sets by default.
        Me.GetDataFromServer(New CommandACLEntryCriteria)
    End Sub
    ''' <summary>
    ''' Rebuilds DT from scratch: it clears all rows, fetches the entries and adds one row per role.
    ''' Loaded rows get Column_Edit False and Column_IsOld True, so nothing is marked for saving and
    ''' the rows count as existing on the server.
    ''' </summary>
    Private Sub GetDataFromServer(ByVal Criteria As CommandACLEntryCriteria)

        ' Define the variables needed
        Dim EntriesFound As ArrayList = New ArrayList
        ' Inform the user.
        SetStatusMessage(MSG_WAIT_GETTING)

        EditMode = False
        ' If the current row is deleted, then an event is 
        ' triggered which tries to set the object to null and in fact
        ' deletes the whole DataSet.
        ' This is probably a bug in the DataGrid.
        DataGrid.CurrentRowIndex = 0
        ' Therefore: Clear the rows first
        DT.Rows.Clear()

        ' Get the result
        EntriesFound = DataManagerFactory.SystemRequestDataManager.FindCommandACLEntriesAsArrayList(Criteria)

        ' Inform update
        Dim _Row As DataRow
        Dim _CommandACLEntry As CommandACLEntry
        ' An entry for command X with roles A and B becomes two rows, (X, A) and (X, B). An entry
        ' with an empty Roles list adds no row and so does not appear in the grid.
        For i As Integer = 0 To EntriesFound.Count - 1
            SetStatusMessage(MSG_WAIT_INSERTING & i + 1 & " af " & EntriesFound.Count)

            _CommandACLEntry = EntriesFound(i)

            For j As Integer = 0 To _CommandACLEntry.Roles.Count - 1
                _Row = DT.NewRow
                _Row.Item(Column_Edit) = False
                _Row.Item(COLUMN_NUMBER_KEY) = _CommandACLEntry.CommandId
                _Row.Item(2) = _CommandACLEntry.Roles(j)
                _Row.Item(Column_IsOld) = True
                DT.Rows.Add(_Row)
            Next
        Next
        ' The count reported is the number of entries (commands), not rows. Two commands with
        ' three roles each give six rows, but the message says 2.
        If EntriesFound.Count = 1 Then
            SetStatusMessage(EntriesFound.Count & " " & Text_One_Element & " hentet.")
        Else
            SetStatusMessage(EntriesFound.Count & " " & Text_Multiple_Elements & " hentet.")
        End If

        EditMode = True
    End Sub
#End Region
    ''' <summary>
    ''' The server keeps roles per command, so deleting a role means re-saving its command with the
    ''' roles that are not selected. Example: command X has rows A, B and C, and A and C are
    ''' selected. X is then saved with only B and counted as updated. If A, B and C were all
    ''' selected, X would be removed and counted as deleted.
    ''' </summary>
    Public Overrides Sub DeleteSelectedRows()
        Dim RemovedACLs As ArrayList = New ArrayList
        Dim RolesToDelete As ArrayList = New ArrayList
        Dim ACLToDelete As CommandACLEntry
        Dim CommandACLDeleteXML As Xml.XmlDocument
        Dim CommandACL As CommandACLEntry = Nothing
        Dim i As Integer
        Dim j As Integer
        Dim ToSetDeleted As Boolean
        Dim deletedCount As Integer = 0
        Dim modifiedCount As Integer = 0
        SetStatusMessage(MSG_WAIT_DELETING)


        For i = DT.Rows.Count - 1 To 0 Step -1
            ' Rows of a command may have been removed below this index in an earlier pass.
            If i >= DT.Rows.Count Then Continue For
            Dim _Row As DataRow = DT.Rows(i)
            If CBool(_Row.Item(Column_Edit)) Then
                ' Each command is handled once, even when several of its rows are selected.
                If Not RemovedACLs.Contains(_Row.Item(COLUMN_NUMBER_KEY).ToString) Then
                    ACLToDelete = New CommandACLEntry
                    ACLToDelete.CommandId = _Row.Item(COLUMN_NUMBER_KEY).ToString
                    ' The inner loop scans every row of the same command and keeps the unselected
                    ' ones. It reuses _Row, so afterwards _Row no longer refers to row i; only
                    ' ACLToDelete.CommandId is used from here on.
                    For j = 0 To DT.Rows.Count - 1
                        _Row = DT.Rows(j)
                        If _Row.Item(COLUMN_NUMBER_KEY).ToString = ACLToDelete.CommandId Then
                            If Not CBool(_Row.Item(Column_Edit)) Then
                                ACLToDelete.Roles.Add(_Row.Item(2).ToString)
                            End If
                        End If
                    Next
                    ToSetDeleted = False
                    ' No kept roles means the whole entry is removed. Otherwise the entry is saved
                    ' with the kept roles, replacing its role list.
                    If ACLToDelete.Roles.Count = 0 Then
                        CommandACLDeleteXML = DataManagerFactory.SystemRequestDataManager.RemoveCommandACLEntry(ACLToDelete.CommandId)
                        ToSetDeleted = True
                    Else
                        ' Perform the save 
                        CommandACLDeleteXML = DataManagerFactory.SystemRequestDataManager.SaveCommandACLEntry(ACLToDelete)
                        ToSetDeleted = False
                    End If
                    ' The command is recorded whether or not the call succeeds, so its other
                    ' selected rows are skipped for the rest of this pass.
                    RemovedACLs.Add(ACLToDelete.CommandId)
                    ' Verify that we have an XML. Else something went wrong
                    If CommandACLDeleteXML IsNot Nothing Then
                        ' And that we also got XML back
                        CommandACL = New CommandACLEntry(CommandACLDeleteXML)
                        ' Success requires both a returned document and a parsed entry that
                        ' exposes XML. Only then are the counters raised and the selected rows
                        ' removed.
                        If CommandACL IsNot Nothing AndAlso Not (CommandACL.XML Is Nothing) Then
                            If ToSetDeleted Then
                                deletedCount = deletedCount + 1
                            Else
                                modifiedCount = modifiedCount + 1
                            End If
' Deleting a row can change DT.Rows while For Each is enumerating it. The scan therefore starts
' again from the top after each deletion until no selected row of this command is left.
REPEAT:
                            For Each _Row In DT.Rows
                                If _Row.Item(COLUMN_NUMBER_KEY).ToString = ACLToDelete.CommandId AndAlso CBool(_Row.Item(Column_Edit)) Then
                                    _Row.Delete()
                                    GoTo REPEAT
                                End If
                            Next
                        End If
                    Else
                        SetStatusMessage(MSG_ERROR_DELETE)
                    End If
                End If
            End If
        Next
        If deletedCount = 1 Then
            SetStatusMessage(deletedCount & " " & Text_One_Element & " slettet, " & modifiedCount & " opdateret.")
        Else
            SetStatusMessage(deletedCount & " " & Text_Multiple_Elements & " slettet, " & modifiedCount & " opdateret.")
        End If

    End Sub
#Region "Save"
    ''' <summary>
    ''' Groups the selected rows by command id. For each command it sends one CommandACLEntry that
    ''' holds the roles of all rows with that id, selected or not, so the server receives the
    ''' complete role list.
    ''' </summary>
    Public Overrides Sub SaveSelectedRows()
        Dim RoleToSave As String
        Dim AlreadySavedRoles As ArrayList = New ArrayList
        Dim SavedRoleXML As Xml.XmlDocument
        Dim SavedRole As CommandACLEntry = Nothing
        Dim CommandACLToSave As CommandACLEntry
        Dim i As Integer
        Dim j As Integer
        Dim savedCount As Integer = 0
        Dim createCount As Integer = 0
        Dim modifiedCount As Integer = 0
        SetStatusMessage(MSG_WAIT_SAVING)

        For i = 0 To MaxRowsToLoop()
            ' A command that was already sent in this pass is skipped, so a command with several
            ' edited rows is saved only once.
            If Not AlreadySavedRoles.Contains(DataGrid.Item(i, COLUMN_NUMBER_KEY).ToString) Then

                If CBool(DataGrid.Item(i, Column_Edit)) Then
                    ' Create is used only if no row of this command has Column_IsOld set. Example:
                    ' X was loaded with role A and the user adds row X/B. The A row is old, so the
                    ' entry [A, B] is sent through SaveCommandACLEntry. If both rows were new,
                    ' CreateCommandACLEntry would be used.
                    Dim ToCreate As Boolean = True
                    ' Loop through all roles for this key
                    CommandACLToSave = New CommandACLEntry

                    CommandACLToSave.CommandId = DataGrid.Item(i, COLUMN_NUMBER_KEY).ToString
                    For j = 0 To MaxRowsToLoop()
                        If DataGrid.Item(j, COLUMN_NUMBER_KEY).ToString = CommandACLToSave.CommandId Then
                            Dim _ToCheck As Object = DataGrid.Item(j, Column_IsOld)
                            If Not _ToCheck.Equals(System.DBNull.Value) Then
                                ToCreate = False
                            End If
                            RoleToSave = DataGrid.Item(j, 2).ToString
                            CommandACLToSave.Roles.Add(RoleToSave)
                        End If
                    Next
                    ' Process creating or modifing
                    If ToCreate Then
                        ' Perform the save
                        SavedRoleXML = DataManagerFactory.SystemRequestDataManager.CreateCommandACLEntry(CommandACLToSave)
                        createCount = createCount + 1
                    Else
                        ' Perform the save 
                        modifiedCount = modifiedCount + 1
                        SavedRoleXML = DataManagerFactory.SystemRequestDataManager.SaveCommandACLEntry(CommandACLToSave)
                    End If
                    ' Recorded before the outcome is known, so a command that fails is not tried
                    ' again in this pass.
                    AlreadySavedRoles.Add(CommandACLToSave.CommandId)
                    ' Verify that we have an XML. Else something went wrong
                    If SavedRoleXML IsNot Nothing Then
                        ' And that we also got XML back
                        SavedRole = New CommandACLEntry(SavedRoleXML)
                    Else
                        SavedRole = Nothing
                    End If

                    ' On success, every row of the command is reset: it is no longer marked for
                    ' saving and is flagged as old, so later saves update rather than create. On
                    ' failure the rows keep their flags.
                    If SavedRole IsNot Nothing Then
                        If SavedRole.XML IsNot Nothing Then
                            savedCount = savedCount + 1
                            For j = 0 To MaxRowsToLoop()
                                If DataGrid.Item(j, COLUMN_NUMBER_KEY).ToString = CommandACLToSave.CommandId Then
                                    DataGrid.Item(j, Column_Edit) = False
                                    DataGrid.Item(j, Column_IsOld) = True
                                End If
                            Next
                        End If
                    Else
                        SetStatusMessage(MSG_ERROR_SAVE)
                    End If
                End If
            End If
        Next
        ' Unlike the other summaries in this class, this message always uses the plural label.
        SetStatusMessage(savedCount.ToString & " " & Text_Multiple_Elements & " gemt (" & createCount.ToString & " oprettet, " & modifiedCount.ToString & " modificeret).")

    End Sub

#End Region


#End Region

End Class
