Imports System.Diagnostics

#Region "Imports"
Imports PrireRel.Controls
Imports PrireRel.Data
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Modules.Healthcare.Data
#End Region

Partial Public Class ControlAdminHealthcare
	Inherits ControlAdminDataManager

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' Defines the DataManager to be used (that is, the right type of container).
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    '''-----------------------------------------------------------------------------
    Private Manager As HealthcareManager
    ''' <summary>
    ''' Initializes the components.
    ''' </summary>
    Sub New()
        MyBase.New()
        Manager = DataManagerFactory.HealthcareDataManager
        InitializeComponent()
    End Sub

#Region "Localisation"
    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' The text displayed for one element.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    '''-----------------------------------------------------------------------------
    Private Const TXT_ONE_ELEMENT As String = "sygesikringskode"
    Private Const TXT_Multiple_ELEMENTS As String = "sygesikringskoder"

    Private Const MSG_WAIT_GETTING As String = "Vent, henter sygesikringskoder."
    Private Const MSG_WAIT_INSERTING As String = "Vent, indsætter sygesikringskode"
    Private Const MSG_WAIT_SAVING As String = "Vent, gemmer."
    Private Const MSG_ERROR_SAVE As String = "sygesikringskode ikke gemt korrekt."
    Private Const MSG_WAIT_DELETING As String = "Vent, slettet."
    Private Const MSG_WAIT_DELETING_DENTISTS As String = "Vent, sletter sygesikringskoder."
    Private Const MSG_ERROR_DELETE As String = "sygesikringskode ikke slettet korrekt."
#End Region

    ''' <summary>
    ''' Column 1 holds the HealthcareId key. Columns 2 to 4 follow in the order of the labels added
    ''' in Control_Load, and both rowToElement and GetData index them in that order.
    ''' </summary>
    Private Const COLUMN_NUMBER_KEY As Integer = 1

#Region "Implementation of Control_ADmin"

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' Allows subclasses to return specific types of data elements.
    ''' </summary>
    ''' <returns>The data object</returns>
    ''' <remarks>
    ''' </remarks>
    '''-----------------------------------------------------------------------------
	Private Function GetElement() As HealthcareObject
		Return New HealthcareObject
	End Function

	Public Overrides Sub CreateNewElement()
	End Sub
#End Region

#Region "m1"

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
            ' Labels are listed in grid column order from the key column on. Reordering them also
            ' means changing the column reads in rowToElement and the indices in GetData.
            ColumnLabels.Add("ID")
            ColumnLabels.Add("Beskrivelse")
            ColumnLabels.Add("Gruppe")
            ColumnLabels.Add("Speciel")

            Text_Multiple_Elements = TXT_Multiple_ELEMENTS
            Text_One_Element = TXT_ONE_ELEMENT
            InitGrid()
        End If
    End Sub

    ''' <summary>
    ''' Builds a new object from columns 1 to 4 of the given row, read as text. The key is read but
    ''' not edited, since it identifies the object on the server.
    ''' </summary>
    Private Function rowToElement(ByVal rowNumber As Integer) As DataObject
        Dim _Healthcare As HealthcareObject = New HealthcareObject
        Dim COLUMN_NR As Integer = COLUMN_NUMBER_KEY

        ' Note that we use HealthcareId to identify the object; hence
        ' we cannot change or edit that.

        _Healthcare.HealthcareId = DataGrid.Item(rowNumber, COLUMN_NR).ToString
        COLUMN_NR = COLUMN_NR + 1

        _Healthcare.Description = DataGrid.Item(rowNumber, COLUMN_NR).ToString
        COLUMN_NR = COLUMN_NR + 1

        _Healthcare.GroupId = DataGrid.Item(rowNumber, COLUMN_NR).ToString
        COLUMN_NR = COLUMN_NR + 1

        _Healthcare.Special = DataGrid.Item(rowNumber, COLUMN_NR).ToString
        COLUMN_NR = COLUMN_NR + 1

        rowToElement = _Healthcare


    End Function

    ''' <summary>
    ''' Gets all data from the server.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Overrides Sub GetData()
        SetStatusMessage(MSG_WAIT_GETTING)
        EditMode = False
        ' If the current row is deleted, then an event is 
        ' triggered which tries to set the object to null and in fact
        ' deletes the whole DataSet.
        ' This is probably a bug in the DataGrid.
        DataGrid.CurrentRowIndex = 0
        ' Therefore: Clear the rows first
        DT.Rows.Clear()

        Dim _EachHealthcare As HealthcareObject

        ' Get the result
        Dim HealthcareFound As DataList = Manager.GetDataList()


        Dim _Row As DataRow
        Dim i As Integer = 0
        For Each _EachHealthcare In HealthcareFound
            ' The progress count is 1-based: the third of ten codes shows "3 af 10". The + binds
            ' tighter than &, so i + 1 is added before it is joined to the text.
            SetStatusMessage(MSG_WAIT_INSERTING & " " & i + 1 & " af " & HealthcareFound.Count)
            _Row = DT.NewRow
            _Row.Item(Column_Edit) = False
            _Row.Item(COLUMN_NUMBER_KEY) = _EachHealthcare.HealthcareId
            With _Row
                ' Joining with "" turns Nothing into an empty string, so the cell gets text
                ' instead of Nothing.
                .Item(2) = _EachHealthcare.Description & ""
                .Item(3) = _EachHealthcare.GroupId.Value & ""
                .Item(4) = _EachHealthcare.Special.Value & ""
                ' True marks a row as loaded from the server. Save treats DBNull in this column as
                ' a new code to create.
                .Item(Column_IsOld) = True
                .Item(Column_Tag) = _EachHealthcare
            End With
            DT.Rows.Add(_Row)
            i = i + 1
        Next
        ' Only exactly one uses the singular text; zero and several use the plural.
        If HealthcareFound.Count = 1 Then
            SetStatusMessage(HealthcareFound.Count & " " & Text_One_Element & " hentet.")
        Else
            SetStatusMessage(HealthcareFound.Count & " " & Text_Multiple_Elements & " hentet.")
        End If
        EditMode = True
    End Sub

    ''' <summary>
    ''' Deletes the selected rows.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Overrides Sub DeleteSelectedRows()
        Dim i As Integer
        Dim rowCount As Integer = 0
        SetStatusMessage(MSG_WAIT_DELETING)
        ' The loop runs from the last row down, so deleting a row does not shift the rows still to
        ' be visited.
        For i = DT.Rows.Count - 1 To 0 Step -1
            Dim _Row As DataRow = DT.Rows(i)
            If CBool(_Row.Item(Column_Edit)) Then

                ' A row leaves the grid only when Remove returns something. A failed row stays
                ' checked, and the closing count message replaces the error text.
                If Manager.Remove(_Row.Item("tag")) IsNot Nothing Then
                    rowCount = rowCount + 1
                    _Row.Delete()
                Else
                    SetStatusMessage(MSG_ERROR_DELETE)
                End If
            End If
        Next
        If rowCount = 1 Then
            SetStatusMessage(rowCount & " " & Text_One_Element & " slettet.")
        Else
            SetStatusMessage(rowCount & " " & Text_Multiple_Elements & " slettet.")
        End If
    End Sub

#End Region


#Region "Save"

    ''' <summary>
    ''' Saves the current selected rows to the repository.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Overrides Sub SaveSelectedRows()
        Dim _AlreadySaved As ArrayList = New ArrayList
        Dim _HealthcareToSave As HealthcareObject = Nothing
        Dim _Row As Integer
        Dim j As Integer
        Dim _Created As HealthcareObject = Nothing
        Dim savedCount As Integer = 0
        Dim createdCount As Integer = 0
        Dim modifiedCount As Integer = 0
        SetStatusMessage(MSG_WAIT_SAVING)

        For _Row = 0 To MaxRowsToLoop()

            If Not _AlreadySaved.Contains(DataGrid.Item(_Row, COLUMN_NUMBER_KEY).ToString) AndAlso DataGrid.Item(_Row, Column_Edit) Then

                _HealthcareToSave = rowToElement(_Row)
                Dim willCreate As Boolean
                ' DBNull means the row was typed into the grid and never loaded or saved, so it is
                ' created. Any other value means an update.
                If DataGrid.Item(_Row, Column_IsOld).Equals(System.DBNull.Value) Then
                    willCreate = True
                Else
                    willCreate = False
                End If
                If willCreate Then
                    ' Perform the save
                    _Created = Manager.Create(_HealthcareToSave)
                    ' The created and modified counts go up before the result is known, so they
                    ' count attempts and can exceed savedCount.
                    createdCount = createdCount + 1
                Else
                    ' We process single objects by converting to the correct type of dataobject
                    modifiedCount = modifiedCount + 1
                    _Created = Manager.Update(_HealthcareToSave)
                End If
                _AlreadySaved.Add(_HealthcareToSave.HealthcareId)

                If _Created IsNot Nothing Then
                    savedCount = savedCount + 1
                    ' Mark as not to save
                    For j = 0 To MaxRowsToLoop()
                        If DataGrid.Item(j, COLUMN_NUMBER_KEY).ToString = _HealthcareToSave.HealthcareId Then
                            DataGrid.Item(j, Column_Edit) = False
                            DataGrid.Item(j, Column_IsOld) = True
                        End If
                    Next
                Else
                    SetStatusMessage(MSG_ERROR_SAVE)
                End If
            End If
        Next
        If savedCount = 1 Then
            SetStatusMessage(savedCount.ToString & " " & Text_One_Element & " gemt (" & createdCount.ToString & " oprettet, " & modifiedCount.ToString & " modificeret).")
        Else
            SetStatusMessage(savedCount.ToString & " " & Text_Multiple_Elements & " gemt (" & createdCount.ToString & " oprettet, " & modifiedCount.ToString & " modificeret).")
        End If

    End Sub

#End Region

#End Region

End Class
