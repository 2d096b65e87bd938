' Abstract admin screen that shows one data table in a DataGrid and drives Get, Save and Delete
' buttons against hooks that subclasses implement. Each subclass fills ColumnLabels and the
' validation lists, then calls InitGrid, which builds the table, binds a sorted view and loads
' data through GetData. A Boolean "*" column marks the rows each action works on; new rows start
' ticked, and any edit ticks its row through the ColumnChanging handler. Save commits pending grid
' edits, validates the ticked rows and then calls SaveSelectedRows. Delete asks for confirmation
' first, and CloseQuery offers to save while Save is enabled.
Partial Public MustInherit Class ControlAdminDataManager
    Inherits System.Windows.Forms.UserControl
    Implements PrireRel.CybeTor.Admin.UI.IAdminInterface

    Protected WithEvents ButtonGet As PrireRel.Controls.Button
    Protected WithEvents ButtonSave As PrireRel.Controls.Button
    Protected WithEvents ButtonDelete As PrireRel.Controls.Button
    Protected oParentForm As FormMainBase

    Protected Const DATAGRID_DATA_SET As String = "DataSet"
    Protected Const DATAGRID_DATA_TABLE As String = "DataTable"

    Protected WithEvents DS As New DataSet(DATAGRID_DATA_SET)
    ''' <summary>
    ''' The name matches DATAGRID_DATA_TABLE, so the table style built in AddSchemaDataTableStyle,
    ''' mapped to the same name, is the one the grid applies.
    ''' </summary>
    Protected WithEvents DT As New DataTable(DATAGRID_DATA_TABLE)
    ''' <summary>
    ''' While True, cell edits tick their row. It is cleared around DeleteSelectedRows so the
    ''' subclass's own changes do not tick rows.
    ''' </summary>
    Protected EditMode As Boolean = False
    ''' <summary>
    ''' Column_Edit stays 0. Column_IsOld and Column_Tag are 0 only until InitColumns looks up their
    ''' real positions.
    ''' </summary>
    Protected Column_Edit As Integer = 0
    Protected Column_IsOld As Integer = 0
    Protected Column_Tag As Integer = 0

    ''' <summary>
    ''' Singular and plural nouns used in the delete confirmation, chosen by how many distinct keys
    ''' are ticked.
    ''' </summary>
    Protected Text_One_Element As String = "element"
    Protected Text_Multiple_Elements As String = "elementer"

    Protected COLUMN_NAME_ISOLD As String = "isOld"
    Protected COLUMN_NAME_EDIT As String = "*"
    Protected COLUMN_NAME_TAG As String = "tag"

    ''' <summary>
    ''' One header per data column. Label k becomes table column k+1, named k.ToString, so at least
    ''' one label is needed before InitGrid.
    ''' </summary>
    Protected ColumnLabels As New ArrayList()
    ''' <summary>
    ''' These lists hold grid column indices, not label indices. To check label 1 ("Name" in
    ''' {"Id","Name"}), add 2.
    ''' </summary>
    Protected ColumnsEmptyNotAllowed As New ArrayList
    Protected ColumnsOnlyNumbers As New ArrayList
    Protected ColumnsOnlyDates As New ArrayList
    Protected ColumnsOnlyBools As New ArrayList
    ''' <summary>
    ''' Result of the last validation in AbstractSaveSelectedRows, read back by CloseQuery.
    ''' </summary>
    Private SelectedRowsValid As Boolean = True

    ''' <summary>
    ''' Called only after the user confirms, with EditMode off.
    ''' </summary>
    Public MustOverride Sub DeleteSelectedRows()

    ''' <summary>
    ''' Called by AbstractGetData after the rows are cleared, between the ShowNetwork(True) and
    ''' ShowNetwork(False) calls.
    ''' </summary>
    Public MustOverride Sub GetData()

    ''' <summary>
    ''' Called only when every ticked row passed ValidateSelectedRows.
    ''' </summary>
    Public MustOverride Sub SaveSelectedRows()

    ''' <summary>
    ''' Called when the cursor enters the grid's append row and that row's tag cell is still DBNull.
    ''' </summary>
    Public MustOverride Sub CreateNewElement()

    ''' <summary>
    ''' Runs on grid double-click. It does nothing unless overridden.
    ''' </summary>
    Public Overridable Sub EditSubItems()

    End Sub

    ''' <summary>
    ''' Checks the ticked rows cell by cell and stops at the first bad cell, showing a message and
    ''' moving the cursor there. The j range runs from 1 to Count-2, which covers the label columns
    ''' plus isOld. With labels {"Id","Name"} the columns are *,0,1,isOld,tag, so j goes 1..3.
    ''' </summary>
    Public Function ValidateSelectedRows() As Boolean

        For i As Integer = 0 To MaxRowsToLoop()

            ' Only ticked rows are checked. An empty cell, including DBNull, whose ToString is "",
            ' skips the type checks.
            If DirectCast(DataGrid(i, Column_Edit), Boolean) Then

                'Must start at 1 because of extra column *
                For j As Integer = 1 To (DT.Columns.Count - 2)

                    'Control for empty fields.
                    If ColumnsEmptyNotAllowed.Contains(j) AndAlso DataGrid(i, j).ToString = "" Then
                        MessageBox.Show("Et felt i kolonnen " & ColumnLabels(j - 1).ToString.ToUpper & " er tomt." + vbCr + vbCr _
                                        & "Det er derfor ikke muligt at gemme.", _
                                        "Fejl", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error)
                        ' Placing the cursor on the failing cell shows the user which field to
                        ' correct.
                        Dim cell As New DataGridCell
                        cell.ColumnNumber = j
                        cell.RowNumber = i
                        DataGrid.CurrentCell = cell
                        Return False
                    End If
                    'Control for non-numeric fields if NUMBERS
                    If ColumnsOnlyNumbers.Contains(j) AndAlso DataGrid(i, j).ToString <> "" Then
                        Try
                            ' CType parses strings through the VB conversion rules. A value that
                            ' does not convert throws, and the Catch treats that as invalid.
                            Dim numberValue As Double = CType(DataGrid(i, j), Double)
                        Catch
                            MessageBox.Show("Et felt i kolonnen " & ColumnLabels(j - 1).ToString.ToUpper & " er ikke et tal." + vbCr + vbCr _
                                            & "Det er derfor ikke muligt at gemme.", _
                                            "Fejl", _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
                            Dim cell As New DataGridCell
                            cell.ColumnNumber = j
                            cell.RowNumber = i
                            DataGrid.CurrentCell = cell
                            Return False
                        End Try
                    End If

                    'Control for non-date fields if DATES
                    If ColumnsOnlyDates.Contains(j) AndAlso DataGrid(i, j).ToString <> "" Then
                        Try
                            Dim dateValue As Date = CType(DataGrid(i, j), Date)
                        Catch
                            MessageBox.Show("Et felt i kolonnen " & ColumnLabels(j - 1).ToString.ToUpper & " er ikke et tal." + vbCr + vbCr _
                                            & "Det er derfor ikke muligt at gemme.", _
                                            "Fejl", _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
                            Dim cell As New DataGridCell
                            cell.ColumnNumber = j
                            cell.RowNumber = i
                            DataGrid.CurrentCell = cell
                            Return False
                        End Try
                    End If

                    'Control for non Bool fields
                    If ColumnsOnlyBools.Contains(j) AndAlso DataGrid(i, j).ToString <> "" Then
                        Try
                            Dim boolValue As Boolean = CType(DataGrid(i, j), Boolean)
                        Catch
                            MessageBox.Show("Et felt i kolonnen " & ColumnLabels(j - 1).ToString.ToUpper & " er ikke et tal." + vbCr + vbCr _
                                            & "Det er derfor ikke muligt at gemme.", _
                                            "Fejl", _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
                            Dim cell As New DataGridCell
                            cell.ColumnNumber = j
                            cell.RowNumber = i
                            DataGrid.CurrentCell = cell
                            Return False
                        End Try
                    End If
                Next
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Builds one column style per table column, in table order. With labels {"Id","Name"}: column
    ''' 0 is the check box, column 1 is the read-only integer "Id", column 2 is the text column
    ''' "Name", and columns 3 and 4 are hidden.
    ''' </summary>
    Private Sub AddSchemaDataTableStyle(ByVal list As ArrayList)
        'Assign table styles to the datagrid using only .NET code.
        Dim myDataGridCol As DataGridColumnStyle
        Dim myDataGridTableStyle As New DataGridTableStyle()
        myDataGridTableStyle.MappingName = DATAGRID_DATA_TABLE
        For i As Integer = 0 To DT.Columns.Count - 1

            ' Select Case takes the first matching branch, so Column_Edit is tested before the
            ' fixed Case 1. Column_IsOld and Column_Tag must already hold their real indices from
            ' InitColumns.
            Select Case i
                Case Column_Edit
                    myDataGridCol = New DataGridBoolColumn()
                    With myDataGridCol
                        CType(myDataGridCol, DataGridBoolColumn).AllowNull = False
                        CType(myDataGridCol, DataGridBoolColumn).ReadOnly = False
                        .MappingName = COLUMN_NAME_EDIT
                        .HeaderText = COLUMN_NAME_EDIT
                        .Width = 30
                    End With
                ' The first label column is shown as a read-only integer, and
                ' AbstractDeleteSelectedRows reads it as the row key.
                Case 1
                    myDataGridCol = New DataGridNumberTextBoxColumn(DataGridNumberTextBoxColumn.DataGridNumberColumnType.TYPE_INTEGER)
                    myDataGridCol.Width = 120
                    myDataGridCol.MappingName = (i - 1).ToString
                    myDataGridCol.HeaderText = list(i - 1).ToString
                    myDataGridCol.ReadOnly = True
                Case Column_IsOld
                    myDataGridCol = New DataGridBoolColumn()
                    ' A width of 0 keeps the column bound but invisible.
                    myDataGridCol.Width = 0
                    With myDataGridCol
                        .MappingName = COLUMN_NAME_ISOLD
                        .HeaderText = COLUMN_NAME_ISOLD
                    End With
                Case Column_Tag
                    myDataGridCol = New DataGridBoolColumn()
                    myDataGridCol.Width = 0
                    With myDataGridCol
                        .MappingName = COLUMN_NAME_TAG
                        .HeaderText = COLUMN_NAME_TAG
                    End With
                Case Else
                    myDataGridCol = New DataGridTextBoxColumn()
                    myDataGridCol.Width = 120
                    myDataGridCol.MappingName = (i - 1).ToString
                    myDataGridCol.HeaderText = list(i - 1).ToString
            End Select
            myDataGridCol.Alignment = HorizontalAlignment.Left
            myDataGridTableStyle.GridColumnStyles.Add(myDataGridCol)
        Next

        myDataGridTableStyle.RowHeadersVisible = True
        myDataGridTableStyle.AllowSorting = True
        myDataGridTableStyle.PreferredRowHeight = 5

        DataGrid.TableStyles.Add(myDataGridTableStyle)
    End Sub
    ''' <summary>
    ''' The order matters: InitColumns sets Column_IsOld and Column_Tag before the styles use them.
    ''' AbstractGetData touches the buttons, so Control_Load must already have assigned them.
    ''' </summary>
    Protected Sub InitGrid()


        'Set up datasource, etc.
        DataGrid.AllowSorting = False
        InitColumns(ColumnLabels)
        AddSchemaDataTableStyle(ColumnLabels)

        'Get data from service
        AbstractGetData()

    End Sub
    ''' <summary>
    ''' Table layout: the "*" edit flag, then one string column per label named "0", "1" and so on,
    ''' then isOld and tag.
    ''' </summary>
    Private Sub InitColumns(ByVal list As ArrayList)


        'Add edit column
        Dim column As New DataColumn
        column.DataType = System.Type.GetType("System.Boolean")
        ' New rows, including the grid's append row, start ticked for saving.
        column.DefaultValue = True
        column.ColumnName = COLUMN_NAME_EDIT
        DT.Columns.Add(column)

        'Add the other columns
        For i As Integer = 0 To list.Count - 1
            column = New DataColumn
            column.AllowDBNull = False
            column.DefaultValue = ""
            column.ColumnName = i.ToString
            DT.Columns.Add(column)
        Next

        'Add theisold column and other extra columns
        DT.Columns.Add(New DataColumn(COLUMN_NAME_ISOLD, System.Type.GetType("System.Boolean")))
        ' isOld and tag get no default, so new rows hold DBNull. Delete reads a DBNull isOld as
        ' unsaved, and CurrentCellChanged reads a DBNull tag as not yet created.
        DT.Columns.Add(New DataColumn(COLUMN_NAME_TAG, System.Type.GetType("System.Object")))

        DS.Tables.Add(DT)

        ' These indices are the table positions after the label columns, for example 3 and 4 with
        ' two labels.
        Column_IsOld = DT.Columns.IndexOf(COLUMN_NAME_ISOLD)
        Column_Tag = DT.Columns.IndexOf(COLUMN_NAME_TAG)

        ' The view is sorted by column "0", the first label column, so grid row order can differ
        ' from DT.Rows order.
        Dim myDataView As DataView = New DataView(DT, "", "0", DataViewRowState.CurrentRows)
        DataGrid.SetDataBinding(myDataView, "")
        DataGrid.CaptionVisible = False
        ' Lets the grid show an append row, which is why MaxRowsToLoop can reach DT.Rows.Count.
        CType(CType(DataGrid.BindingContext(DataGrid.DataSource, DataGrid.DataMember), CurrencyManager).List, DataView).AllowNew = True

        EditMode = True
    End Sub
    Protected Sub SetStatusMessage(ByVal message As String)
        Main.LORVAFENStatusMessageHandler.SetStatusMessage(message)
    End Sub
    ''' <summary>
    ''' Assigning to the WithEvents fields attaches the Click handlers below. All buttons start
    ''' disabled; AbstractGetData later re-enables Get.
    ''' </summary>
    Private Sub Control_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            'Set events on buttons relative to the inheriting forms
            Me.ButtonGet = Me.ControlAdminButtons.ButtonGet
            Me.ButtonSave = Me.ControlAdminButtons.ButtonSave
            Me.ButtonDelete = Me.ControlAdminButtons.ButtonDelete

            'First load the forms are always in reading mode. Disable all 
            ButtonSave.Enabled = False
            ButtonDelete.Enabled = False
            ButtonGet.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Save and Delete are enabled when the grid has no current row or when some row is ticked.
    ''' </summary>
    Private Sub UpdateButtons()
        If DataGrid.CurrentRowIndex = -1 Then
            ButtonSave.Enabled = True
            ButtonDelete.Enabled = True
        ElseIf Me.AnyRowSelected Then
            ButtonSave.Enabled = True
            ButtonDelete.Enabled = True
        Else
            ButtonSave.Enabled = False
            ButtonDelete.Enabled = False
        End If
    End Sub
    Private Sub DataGrid_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid.CurrentCellChanged
        ' The status bar shows the 1-based row number and the 0-based column number.
        If (Not Me.DesignMode AndAlso DataGrid.CurrentRowIndex > -1 AndAlso EditMode) Then

            SetStatusMessage(DataGrid.CurrentCell.RowNumber + 1 & "," & DataGrid.CurrentCell.ColumnNumber)
            UpdateButtons()
            ' Entering the append row for the first time, while its tag is still DBNull, lets the
            ' subclass set up a new element.
            If CurrentCellIsEditCell() And DataGrid(DataGrid.CurrentCell.RowNumber, Column_Tag).Equals(DBNull.Value) Then
                CreateNewElement()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any change outside the edit and isOld columns ticks its row. Writing the edit column raises
    ''' this event again, but that column is excluded, so it does not recurse.
    ''' </summary>
    Private Sub DT_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles DT.ColumnChanging
        If Not Me.DesignMode AndAlso (EditMode And e.Column.ColumnName <> COLUMN_NAME_EDIT And e.Column.ColumnName <> COLUMN_NAME_ISOLD) Then

            ' Changing a row in a DataTable ?
            Dim table As DataTable = CType(sender, DataTable)
            e.Row(Column_Edit) = True
        End If
    End Sub
    ''' <summary>
    ''' Adds an empty style mapped to the grid's DataMember, then zeroes column c in the first style
    ''' in TableStyles.
    ''' </summary>
    Private Sub HideColumn(ByVal dg As DataGrid, ByVal c As Integer)
        Dim myDataGridTableStyle As New DataGridTableStyle()
        myDataGridTableStyle.MappingName = dg.DataMember

        dg.TableStyles.Add(myDataGridTableStyle)
        dg.TableStyles(0).GridColumnStyles(c).Width = 0
    End Sub
    ''' <summary>
    ''' Moving the cursor commits any open cell edit before the rows are cleared. Save and Delete
    ''' stay disabled after loading until a cell change calls UpdateButtons.
    ''' </summary>
    Private Sub AbstractGetData()
        MoveCursor(1)
        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ButtonGet.Enabled = False
        DataGrid.CurrentRowIndex = 0
        DT.Rows.Clear()

        Main.LORVAFENStatusMessageHandler.ShowNetwork(True)
        GetData()
        Main.LORVAFENStatusMessageHandler.ShowNetwork(False)

        ButtonGet.Enabled = True
    End Sub
    ''' <summary>
    ''' Confirms and deletes the ticked rows. The count shown is the number of distinct values in
    ''' column 1, so ticked rows with keys "5", "5" and "7" give 2 "elementer".
    ''' </summary>
    Private Sub AbstractDeleteSelectedRows()
        Dim myDeleteCount As New ArrayList
        If Not AnyRowSelected() Then
            Exit Sub
        End If

        'Move cursor to ensure that edit or delete is carried out before new data is selected
        Dim cell As DataGridCell = DataGrid.CurrentCell
        ' Leaving the check box column commits a pending edit before the rows are read.
        If cell.ColumnNumber = 0 Then
            cell.ColumnNumber = 1
        End If
        DataGrid.CurrentCell = cell

        Dim i As Integer
        For i = 0 To MaxRowsToLoop()
            If DirectCast(DataGrid(i, Column_Edit), Boolean) Then
                Dim s As String = DataGrid(i, 1).ToString
                If Not myDeleteCount.Contains(s) Then
                    myDeleteCount.Add(s)
                End If

                '// If row is not yet saved to the DB and we choose delete the only possibility
                '// is to save the entire field as is
                If DataGrid(i, Column_IsOld).Equals(DBNull.Value) Then
                    ' The whole delete is refused if any ticked row has a DBNull isOld, meaning it
                    ' was never saved.
                    MessageBox.Show("Der er valgt linier til sletning som ikke er gemt endnu.", _
                                    "Administration", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    Exit Sub
                End If

            End If
        Next

        Dim DialogResult As DialogResult
        If myDeleteCount.Count = 1 Then
            DialogResult = MessageBox.Show("Er du sikker på at du vil slette " & myDeleteCount.Count & " " & Text_One_Element & "?", _
                           "Administration", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question)
        Else
            DialogResult = MessageBox.Show("Er du sikker på at du vil slette " & myDeleteCount.Count & " " & Text_Multiple_Elements & "?", _
                            "Administration", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question)
        End If
        If DialogResult = DialogResult.Yes Then
            ' EditMode is switched off so row changes made during deletion do not tick rows again.
            EditMode = False
            DeleteSelectedRows()
            EditMode = True
        End If
        UpdateButtons()
    End Sub
    ''' <summary>
    ''' Returns at the first ticked row, including the append row when the cursor is on it.
    ''' </summary>
    Private Function AnyRowSelected() As Boolean
        Dim i As Integer
        For i = 0 To MaxRowsToLoop()
            If DirectCast(DataGrid(i, Column_Edit), Boolean) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Keeps the current row and changes only the column; assigning CurrentCell makes the grid end
    ''' the cell edit.
    ''' </summary>
    Private Sub MoveCursor(ByVal ColumnNumber As Integer)
        Dim cell As DataGridCell = DataGrid.CurrentCell
        cell.ColumnNumber = ColumnNumber
        DataGrid.CurrentCell = cell
    End Sub
    Private Sub AbstractSaveSelectedRows()
        ' Moving away from the current cell and back to column 1 commits a pending cell edit, and
        ' the row index round-trip commits the row edit. Without both, the last typed value would
        ' not reach DT before validation.
        If AnyRowSelected() Then

            'Move cursor to ensure that edit or delete is carried out before new data is selected
            If DataGrid.CurrentCell.ColumnNumber = 0 Then
                MoveCursor(1)
            Else
                MoveCursor(0)
                MoveCursor(1)
            End If


            Dim r As Integer = DataGrid.CurrentRowIndex
            DataGrid.CurrentRowIndex = 0
            DataGrid.CurrentRowIndex = r

            ' Nothing is saved if any ticked row fails; the flag is kept for CloseQuery.
            SelectedRowsValid = ValidateSelectedRows()
            If SelectedRowsValid Then
                SaveSelectedRows()
            End If
        End If

        UpdateButtons()
    End Sub
    ''' <summary>
    ''' Upper index for row loops. With 3 rows and the cursor on the append row (index 3) it returns
    ''' 3, so that row is included; otherwise it returns 2.
    ''' </summary>
    Public Function MaxRowsToLoop() As Integer
        'If last row then + 1 row since this is the one beeing added to
        If (CurrentCellIsEditCell()) Then
            Return DT.Rows.Count
        Else
            Return DT.Rows.Count - 1
        End If
    End Function
    ''' <summary>
    ''' True when the cursor sits past the last table row, that is, on the grid's append row.
    ''' </summary>
    Public Function CurrentCellIsEditCell() As Boolean
        If DataGrid.CurrentCell.RowNumber > DT.Rows.Count - 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If Not Me.DesignMode Then
            AbstractSaveSelectedRows()
        End If
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If Not Me.DesignMode Then
            AbstractDeleteSelectedRows()
        End If
    End Sub

    Private Sub ButtonGet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGet.Click
        If Not Me.DesignMode Then
            AbstractGetData()
        End If
    End Sub

    Private Sub HandleDoubleClick()
        EditSubItems()
    End Sub
    Private Sub DataGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid.DoubleClick
        Me.HandleDoubleClick()
    End Sub
    ''' <summary>
    ''' Reads the row at the binding's current position, which follows the sorted view rather than
    ''' DT.Rows order.
    ''' </summary>
    Public Function SelectedRow() As DataRow
        Return CType(DataGrid.BindingContext(DataGrid.DataSource, DataGrid.DataMember).Current, DataRowView).Row
    End Function
    ''' <summary>
    ''' The Save button's state stands for unsaved changes. Yes saves first and returns Yes, or
    ''' Cancel when a ticked row fails validation and nothing is saved, while
    ''' No and Cancel are returned for the caller to act on. With Save disabled nothing is asked and
    ''' DialogResult.None is returned.
    ''' </summary>
    Public Function CloseQuery() As DialogResult Implements PrireRel.CybeTor.Admin.UI.IAdminInterface.CloseQuery
        Dim Result As DialogResult
        If ButtonSave.Enabled = True Then
            Result = MessageBox.Show("Der er ændringer der ikke er gemt. Vil du gemme ændringer først?", _
                                             "Administration", _
                                             MessageBoxButtons.YesNoCancel, _
                                             MessageBoxIcon.Question)
            If Result = DialogResult.Yes Then
                'Save data
                SelectedRowsValid = True
                AbstractSaveSelectedRows()
                If Not SelectedRowsValid Then
                    Result = DialogResult.Cancel
                End If
            End If
            CloseQuery = Result
        End If

    End Function
End Class
