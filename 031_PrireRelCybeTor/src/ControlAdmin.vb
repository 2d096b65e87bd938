' A base user control for editing a table of records in a DataGrid. Each row has a leading
' checkbox column that marks it for saving or deleting, and a trailing hidden column that tells
' rows read from storage apart from rows added in the grid. InitGrid builds the DataTable columns
' from ColumnLabels, binds a sorted view, applies one table style and loads rows through the
' overridable GetData. Derived controls fill the label and rule lists before InitGrid and supply
' GetData, SaveSelectedRows and DeleteSelectedRows. The Get, Save and Delete buttons are taken
' from ControlAdminButtons on Load, and their wrappers commit pending cell edits, validate ticked
' rows and reset button state around those hooks.
Partial Public Class ControlAdmin
    Inherits UserControl
    Implements Admin.UI.IAdminInterface

    Protected WithEvents ButtonGet As PrireRel.Controls.Button
    Protected WithEvents ButtonSave As PrireRel.Controls.Button
    Protected WithEvents ButtonDelete As PrireRel.Controls.Button
    Protected oParentForm As FormMainBase

    Protected Const DATAGRID_DATA_SET As String = "DataSet"
    ''' <summary>
    ''' The table name is also the table style's MappingName in AddSchemaDataTableStyle, which is
    ''' how the grid links that style to DT.
    ''' </summary>
    Protected Const DATAGRID_DATA_TABLE As String = "DataTable"
    Protected WithEvents DS As New DataSet(DATAGRID_DATA_SET)
    Protected WithEvents DT As New DataTable(DATAGRID_DATA_TABLE)

    ''' <summary>
    ''' Stays False until InitColumns has bound the grid, and is cleared while DeleteSelectedRows
    ''' runs, so that changes made then do not tick the edit checkbox.
    ''' </summary>
    Protected EditMode As Boolean = False
    ''' <summary>
    ''' The edit column is added first in InitColumns, so it sits at index 0; Column_IsOld is
    ''' replaced there by the index of the last column.
    ''' </summary>
    Protected Column_Edit As Integer = 0
    Protected Column_IsOld As Integer = 0
    Protected Text_One_Element As String = "element"
    Protected Text_Multiple_Elements As String = "elementer"
    Protected COLUMN_NAME_ISOLD As String = "isOld"
    Protected COLUMN_NAME_EDIT As String = "*"
    ''' <summary>
    ''' Holds one label per data column; label k belongs to DataTable column k+1, because column 0
    ''' is the edit checkbox.
    ''' </summary>
    Protected ColumnLabels As New System.Collections.ArrayList
    ''' <summary>
    ''' These rule lists hold DataTable column indexes, not label indexes, because
    ''' ValidateSelectedRows tests them against its column counter j.
    ''' </summary>
    Protected ColumnsEmptyNotAllowed As New System.Collections.ArrayList
    Protected ColumnsOnlyNumbers As New System.Collections.ArrayList
    Protected ColumnsOnlyDates As New System.Collections.ArrayList
    Protected ColumnsOnlyBools As New System.Collections.ArrayList
    ''' <summary>
    ''' Set by AbstractSaveSelectedRows and read by CloseQuery to learn whether validation stopped a
    ''' save.
    ''' </summary>
    Private SelectedRowsValid As Boolean = True
    ''' <summary>
    ''' Holds DataTable indexes: label k is typed Integer when k+1 is listed, as InitColumns and
    ''' AddSchemaDataTableStyle both test it.
    ''' </summary>
    Protected ColumnsTypeNumber As New List(Of Integer)
    ''' <summary>
    ''' Compared with the DataTable column index in AddSchemaDataTableStyle, where that column's
    ''' style is swapped for a read-only integer style.
    ''' </summary>
    Protected IdentityColumn As Integer? 'This column is primary key and should be forbidden to update
    ''' <summary>
    ''' Copied into the table style, so it decides sorting even though InitGrid turns grid-level
    ''' sorting off.
    ''' </summary>
    Protected AllowSort As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Checks only ticked rows, and only columns 1 to Count-2, which skips the edit and isOld
    ''' columns. With three labels, DT has five columns and j runs 1..3, using labels 0..2. The
    ''' first broken rule shows a message, moves the current cell to the bad field and returns
    ''' False, so at most one error is reported per call.
    ''' </summary>
    Public Overridable Function ValidateSelectedRows() As Boolean
        Dim i, j As Integer
        ' MaxRowsToLoop includes the new-row line's index when the current cell is on it, so a row
        ' being typed is checked too.
        For i = 0 To MaxRowsToLoop()
            If CBool(DataGrid(i, Column_Edit)) Then
                For j = 1 To DT.Columns.Count - 2
                    If ColumnsEmptyNotAllowed.Contains(j) Then
                        ' ToString turns DBNull into an empty string, so a null cell fails this
                        ' check as an empty one does.
                        If DataGrid(i, j).ToString = "" Then
                            MessageBox.Show("Et felt i kolonnen " + ColumnLabels(j - 1).ToString.ToUpper() + " er tomt." + vbCr + vbCr + "Det er derfor ikke muligt at gemme.", "Fejl", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' DataGridCell is a structure, so its fields can be set on the local
                            ' without creating it first.
                            Dim cellToMoveTo As DataGridCell
                            cellToMoveTo.ColumnNumber = j
                            cellToMoveTo.RowNumber = i
                            DataGrid.CurrentCell = cellToMoveTo
                            Return False
                        End If
                    End If
                    If ColumnsOnlyNumbers.Contains(j) Then
                        ' Empty cells skip the type checks; only ColumnsEmptyNotAllowed rejects
                        ' them.
                        If DataGrid(i, j).ToString <> "" Then
                            Try
                                ' The converted value is discarded; only whether CDbl throws
                                ' matters, and it parses by the current culture.
                                Dim dblValue As Double = CDbl(DataGrid(i, j))
                            Catch
                                MessageBox.Show("Et felt i kolonnen " + ColumnLabels(j - 1).ToString.ToUpper() + " er ikke et tal." + vbCr + vbCr + "Det er derfor ikke muligt at gemme.", "Fejl", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Dim cellToMoveTo As DataGridCell
                                cellToMoveTo.ColumnNumber = j
                                cellToMoveTo.RowNumber = i
                                DataGrid.CurrentCell = cellToMoveTo
                                Return False
                            End Try
                        End If
                    End If
                    If ColumnsOnlyDates.Contains(j) Then
                        If DataGrid(i, j).ToString <> "" Then
                            Try
                                Dim dateValue As Date = CDate(DataGrid(i, j))
                            Catch
                                MessageBox.Show("Et felt i kolonnen " + ColumnLabels(j - 1).ToString.ToUpper() + " er ikke et tal." + vbCr + vbCr + "Det er derfor ikke muligt at gemme.", "Fejl", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Dim cellToMoveTo As DataGridCell
                                cellToMoveTo.ColumnNumber = j
                                cellToMoveTo.RowNumber = i
                                DataGrid.CurrentCell = cellToMoveTo
                                Return False
                            End Try
                        End If
                    End If
                    If ColumnsOnlyBools.Contains(j) Then
                        If DataGrid(i, j).ToString <> "" Then
                            Try
                                ' Boolean.Parse accepts only "True" or "False" in any case, so a
                                ' cell holding "1" or "ja" fails here.
                                Boolean.Parse(CStr(DataGrid(i, j)))
                            Catch
                                MessageBox.Show("Et felt i kolonnen " + ColumnLabels(j - 1).ToString.ToUpper() + " er ikke et tal." + vbCr + vbCr + "Det er derfor ikke muligt at gemme.", "Fejl", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Dim cellToMoveTo As DataGridCell
                                cellToMoveTo.ColumnNumber = j
                                cellToMoveTo.RowNumber = i
                                DataGrid.CurrentCell = cellToMoveTo
                                Return False
                            End Try
                        End If
                    End If
                Next
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Adds one column style per DT column, in DT order, so GridColumnStyles(n) matches DT column
    ''' n; the EndEdit calls that index by column number rely on this. Data columns map to the names
    ''' InitColumns gave them: for i = 3 the style maps column "2" and shows ColumnLabels(2).
    ''' </summary>
    Private Sub AddSchemaDataTableStyle(ByVal columnLabels As Collections.ArrayList)
        Dim DataGridDataTableStyle As New DataGridTableStyle
        DataGridDataTableStyle.MappingName = DATAGRID_DATA_TABLE
        DataGridDataTableStyle.RowHeadersVisible = True
        DataGridDataTableStyle.AllowSorting = Me.AllowSort
        DataGridDataTableStyle.PreferredRowHeight = 5

        DataGridDataTableStyle.HeaderBackColor = Color.FromArgb(231, 243, 255)
        DataGridDataTableStyle.SelectionBackColor = Color.FromArgb(255, 165, 0)
        DataGridDataTableStyle.GridLineColor = Color.FromArgb(55, 188, 254)
        DataGridDataTableStyle.AlternatingBackColor = Color.FromArgb(243, 245, 245)
        DataGridDataTableStyle.BackColor = Color.FromArgb(225, 229, 229)

        Dim ColumnsTypeNumber As DataGridTextBoxColumn
        Dim ColumnsTypeID As DataGridTextBoxColumn
        Dim ColumnsTypeValue As DataGridTextBoxColumn
        Dim bolColumn As DataGridBoolColumn
        Dim textColumn As DataGridColumnStyle
        Dim i As Integer
        Dim numberOfColumns As Integer = DT.Columns.Count - 1
        For i = 0 To numberOfColumns
            ' The first matching case wins, and Column_IsOld must already hold its real index from
            ' InitColumns; while it is still 0 it can never match after the Column_Edit case.
            Select Case i
                Case Column_Edit
                    'Style for the Edit column
                    bolColumn = New DataGridBoolColumn()
                    bolColumn.AllowNull = False
                    bolColumn.ReadOnly = False
                    bolColumn.MappingName = Me.COLUMN_NAME_EDIT
                    bolColumn.HeaderText = Me.COLUMN_NAME_EDIT
                    bolColumn.Width = 30
                    textColumn = bolColumn
                Case &H1869F
                    ColumnsTypeNumber = New DataGridTextBoxColumn()
                    ColumnsTypeNumber.Width = 200
                    ColumnsTypeNumber.MappingName = (i - 1).ToString
                    ColumnsTypeNumber.HeaderText = columnLabels(i - 1).ToString
                    ColumnsTypeNumber.ReadOnly = True

                    textColumn = ColumnsTypeNumber
                Case Column_IsOld 'hidden column
                    'Style for the isOld column. An unsaved row reads DBNull here, as on Windows;
                    ' Mono's bool column gives Nothing for it unless NullValue says so, and
                    ' writes False into the cell when Tab passes it unless it is read-only.
                    textColumn = New DataGridBoolColumn With {.NullValue = DBNull.Value, .ReadOnly = True}
                    ' Width 0 hides the column but keeps its style in the list, so style indexes
                    ' stay aligned with DT columns.
                    textColumn.Width = 0
                    textColumn.MappingName = COLUMN_NAME_ISOLD
                    textColumn.HeaderText = COLUMN_NAME_ISOLD
                Case Else
                    ' Labels are read at i-1 because the label list has no entry for the edit
                    ' column. The labels "ID" and "Værdi" get fixed widths of 180 and 480.
                    If columnLabels(i - 1).ToString = "ID" Then
                        'Style for the ID column
                        ColumnsTypeID = New DataGridTextBoxColumn()
                        ColumnsTypeID.Width = 180
                        ColumnsTypeID.MappingName = (i - 1).ToString
                        ColumnsTypeID.HeaderText = columnLabels(i - 1).ToString
                        textColumn = ColumnsTypeID
                    ElseIf columnLabels(i - 1).ToString = "Værdi" Then
                        'Style for Value column
                        ColumnsTypeValue = New DataGridTextBoxColumn()
                        ColumnsTypeValue.Width = 480
                        ColumnsTypeValue.MappingName = (i - 1).ToString
                        ColumnsTypeValue.HeaderText = columnLabels(i - 1).ToString
                        textColumn = ColumnsTypeValue
                    Else
                        'Style for all the other columns
                        If Me.ColumnsTypeNumber.Contains(i) Then
                            textColumn = New DataGridNumberTextBoxColumn(DataGridNumberTextBoxColumn.DataGridNumberColumnType.TYPE_INTEGER)
                        Else
                            textColumn = New DataGridTextBoxColumn()
                        End If
                        textColumn.Width = 120
                        textColumn.MappingName = (i - 1).ToString
                        textColumn.HeaderText = columnLabels(i - 1).ToString
                    End If
            End Select

            ' Runs after the Select, so the identity column becomes read-only whichever style was
            ' picked, keeping its width, header and mapping.
            If Me.IdentityColumn.HasValue AndAlso Me.IdentityColumn.Value = i Then
                Dim oldColumnStyle As DataGridColumnStyle = textColumn
                textColumn = New DataGridNumberTextBoxColumn(DataGridNumberTextBoxColumn.DataGridNumberColumnType.TYPE_INTEGER) With {
                    .Width = oldColumnStyle.Width,
                    .HeaderText = oldColumnStyle.HeaderText,
                    .MappingName = oldColumnStyle.MappingName,
                    .ReadOnly = True
                }
            End If

            textColumn.Alignment = HorizontalAlignment.Left
            DataGridDataTableStyle.GridColumnStyles.Add(textColumn)
        Next

        DataGrid.TableStyles.Add(DataGridDataTableStyle)
    End Sub

    ''' <summary>
    ''' The order matters: InitColumns creates DT's columns and sets Column_IsOld, which the table
    ''' style needs, and AbstractGetData uses TableStyles(0). It must run after Control_Load,
    ''' because AbstractGetData sets the Enabled state of the buttons taken there.
    ''' </summary>
    Protected Sub InitGrid()
        DataGrid.BackgroundColor = Color.FromArgb(242, 248, 253)
        DataGrid.FlatMode = True
        DataGrid.AllowSorting = False

        InitColumns(Me.ColumnLabels)
        AddSchemaDataTableStyle(Me.ColumnLabels)
        AbstractGetData()
    End Sub


    ''' <summary>
    ''' Builds DT as "*", then one column per label named "0".."n-1", then "isOld". With two labels
    ''' the columns are "*", "0", "1", "isOld", and Column_IsOld becomes 3.
    ''' </summary>
    Private Sub InitColumns(ByVal list As System.Collections.ArrayList)
        Dim column As DataColumn
        Dim i As Integer

        column = New DataColumn
        column.DataType = Type.GetType("System.Boolean")
        ' New rows entered through the grid start ticked, so they count as selected for saving.
        column.DefaultValue = True
        column.ColumnName = COLUMN_NAME_EDIT

        DT.Columns.Add(column)

        For i = 0 To list.Count - 1
            ' The index is i+1 because ColumnsTypeNumber stores DataTable positions and column 0
            ' is the edit checkbox.
            If ColumnsTypeNumber.Contains(i + 1) Then
                column = New DataColumn(i.ToString, GetType(Integer))
                column.AllowDBNull = False
                column.DefaultValue = 0
            Else
                column = New DataColumn(i.ToString)
                column.AllowDBNull = False
                column.DefaultValue = ""
            End If
            DT.Columns.Add(column)
        Next

        ' It has no default, so a row added in the grid holds DBNull here;
        ' AbstractDeleteSelectedRows uses that to refuse deleting unsaved rows.
        DT.Columns.Add(New DataColumn(Me.COLUMN_NAME_ISOLD, Type.GetType("System.Boolean")))
        DS.Tables.Add(DT)
        Column_IsOld = DT.Columns.IndexOf(COLUMN_NAME_ISOLD)

        ' The view sorts by column "0", the first data column, with no filter and only current
        ' rows.
        Dim DV = New DataView(DT, "", "0", DataViewRowState.CurrentRows)
        ' The caption is hidden before binding: under Mono the grid starts editing the new-row
        ' line on binding, and hiding the caption afterwards commits that edit to a row that is not there.
        DataGrid.CaptionVisible = False
        DataGrid.SetDataBinding(DV, "") 'sets the source of data for the datagrid.

        ' The grid's list is this view, reached through its CurrencyManager; AllowNew lets the
        ' user add rows on the new-row line.
        CType(CType(Me.DataGrid.BindingContext.Item(Me.DataGrid.DataSource, Me.DataGrid.DataMember), CurrencyManager).List, System.Data.DataView).AllowNew = True
        ' Derived controls can change the view's sort here, before EditMode turns on.
        Sort(DV)

        ' Turned on only after binding, so building and binding the grid never ticks rows.
        EditMode = True
    End Sub

    Protected Overridable Sub Sort(ByVal dv As DataView)

    End Sub


    Protected Sub SetStatusMessage(ByVal message As String)
        Main.LORVAFENStatusMessageHandler.SetStatusMessage(message)
        Main.LORVAFENStatusMessageHandler.SetStatusMessage(message)
    End Sub

    ''' <summary>
    ''' The three buttons are borrowed from the ControlAdminButtons child and all start disabled;
    ''' AbstractGetData enables Get once data has loaded.
    ''' </summary>
    Private Sub Control_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            ButtonGet = ControlAdminButtons.ButtonGet
            ButtonSave = ControlAdminButtons.ButtonSave
            ButtonDelete = ControlAdminButtons.ButtonDelete
            ButtonSave.Enabled = False
            ButtonDelete.Enabled = False
            ButtonGet.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' With no current row (index -1) both buttons are enabled; otherwise they follow whether any
    ''' row is ticked.
    ''' </summary>
    Private Sub UpdateButtons()
        If DataGrid.CurrentRowIndex = -1 Then
            ButtonSave.Enabled = True
            ButtonDelete.Enabled = True
        Else
            If Me.AnyRowSelected Then
                ButtonSave.Enabled = True
                ButtonDelete.Enabled = True
            Else
                ButtonSave.Enabled = False
                ButtonDelete.Enabled = False
            End If
        End If
    End Sub

    Private Sub DataGrid_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid.CurrentCellChanged
        If Not Me.DesignMode AndAlso DataGrid.CurrentRowIndex > -1 AndAlso EditMode Then
            ' The row is shown 1-based and the column as its raw index, so row 0, column 2 reads
            ' "1,2".
            SetStatusMessage(CStr(DataGrid.CurrentCell.RowNumber + 1) + "," + CStr(DataGrid.CurrentCell.ColumnNumber))
            UpdateButtons()
        End If

    End Sub


    ''' <summary>
    ''' Editing any data column ticks the row's edit checkbox, marking it for saving.
    ''' </summary>
    Private Sub DT_ColumnChanging(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs) Handles DT.ColumnChanging
        ' Leaving out "*" stops the row's own assignment below from running this handler again;
        ' leaving out "isOld" lets code set that flag without marking the row.
        If Not Me.DesignMode AndAlso (EditMode And e.Column.ColumnName <> COLUMN_NAME_EDIT And e.Column.ColumnName <> COLUMN_NAME_ISOLD) Then
            e.Row.Item(Column_Edit) = True
        End If
    End Sub


    Private Sub HideColumn(ByVal dg As DataGrid, ByVal c As Integer)
        Dim dgts1 As New DataGridTableStyle()
        dgts1.MappingName = dg.DataMember
        dg.TableStyles.Add(dgts1)
        dg.TableStyles.Item(0).GridColumnStyles(c).Width = 0
    End Sub


    Private Sub AbstractGetData()
        ' Under Mono a read-only grid (Kommuner) has no new-row line, so once its list is empty
        ' there is no row 0, and moving there or reading the first row fails; it loads as the
        ' other grids do and is read-only again once the rows are read.
        Dim gridReadOnly As Boolean = DataGrid.ReadOnly
        DataGrid.ReadOnly = False
        ' Column 1 is a text column, so the row change below starts from a text box and not from
        ' the edit checkbox.
        MoveCursor(1)
        DataGrid.CurrentRowIndex = 0
        ' Drops every row, including unsaved edits, before GetData refills the table.
        DT.Rows.Clear()
        ' Under Mono, emptying the list moves the current cell to column 0, where moving to row 0
        ' (as GetData does) edits the new-row line's ticked checkbox, and Mono later writes that
        ' tick into the first row read; in column 1 it edits a text box, which writes only a change.
        ' Moving before the buttons are disabled keeps the new-row line's tick from enabling them.
        MoveCursor(1)
        ' Save and Delete stay disabled after loading; only a later cell change through
        ' UpdateButtons enables them.
        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ButtonGet.Enabled = False

        Main.LORVAFENStatusMessageHandler.ShowNetwork(True)
        GetData()
        ' Under Mono, emptying the list moves the current cell to column 0 without ending the edit
        ' MoveCursor began in column 1, whose box then stays over row 0 and drops what is typed in it.
        DataGrid.EndEdit(DataGrid.TableStyles(0).GridColumnStyles(1), 0, True)
        ' Restores the ReadOnly state saved at the start, once the rows are in.
        DataGrid.ReadOnly = gridReadOnly
        Main.LORVAFENStatusMessageHandler.ShowNetwork(False)
        ButtonGet.Enabled = True
    End Sub

    ''' <summary>
    ''' Hook for derived controls: fill DT here. It is called with DT empty and the network
    ''' indicator showing.
    ''' </summary>
    Public Overridable Sub GetData()

    End Sub

    ''' <summary>
    ''' Hook for derived controls, called only after ValidateSelectedRows has passed every ticked
    ''' row.
    ''' </summary>
    Public Overridable Sub SaveSelectedRows()

    End Sub

    ''' <summary>
    ''' The confirmation counts distinct values of the first data column among ticked rows, not the
    ''' rows themselves. For example, three ticked rows holding A, A and B ask about deleting 2
    ''' elements. A ticked row whose isOld is DBNull stops the whole delete before any question is
    ''' asked.
    ''' </summary>
    Private Sub AbstractDeleteSelectedRows()
        'Bemærk at denne funktion sletter i databasen, men opdatere ikke datagriden
        'Datagriden opdateres først når brugeren klikker på hent data knappen
        'grunden til dette skyldes at datagriden kun giver mulighed for at slette én linie
        Dim row As Integer
        Dim associations As Integer
        Dim arrayList As New ArrayList

        If AnyRowSelected() Then
            Dim aCell As DataGridCell
            aCell = DataGrid.CurrentCell
            ' Moving off the checkbox column commits a pending toggle before the rows are read.
            If aCell.ColumnNumber = 0 Then
                aCell.ColumnNumber = 1
            End If
            DataGrid.CurrentCell = aCell

            For row = 0 To MaxRowsToLoop()
                If CBool(DataGrid(row, Column_Edit)) Then
                    Dim str As String = DataGrid(row, 1).ToString

                    If Not arrayList.Contains(str) Then
                        arrayList.Add(str)
                    End If

                    ' This runs inside the loop, so one unsaved ticked row anywhere aborts before
                    ' the confirmation dialog.
                    If DataGrid(row, Column_IsOld).Equals(DBNull.Value) Then
                        MessageBox.Show("Der er valgt linier til sletning som ikke er gemt endnu.", "Administration", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If
            Next
            If arrayList.Count = 1 Then
                associations = MessageBox.Show("Er du sikker på at du vil slette " + CStr(arrayList.Count) + " " + Text_One_Element + "?", "Administration", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Else
                associations = MessageBox.Show("Er du sikker på at du vil slette " + CStr(arrayList.Count) + " " + Text_Multiple_Elements + "?", "Administration", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If
            ' The DialogResult is held as an Integer and compared back against Yes.
            If associations = DialogResult.Yes Then
                ' With EditMode off, changes that DeleteSelectedRows makes to DT do not tick rows
                ' through DT_ColumnChanging.
                EditMode = False
                DeleteSelectedRows()
                EditMode = True
            End If

            UpdateButtons()
        End If
    End Sub

    ''' <summary>
    ''' Returns at the first ticked row; its range comes from MaxRowsToLoop, so a ticked new-row
    ''' line counts while it is current.
    ''' </summary>
    Private Function AnyRowSelected() As Boolean
        Dim i As Integer
        For i = 0 To MaxRowsToLoop()
            If CBool(DataGrid(i, Column_Edit)) Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Keeps the current row and changes only the column.
    ''' </summary>
    Private Sub MoveCursor(ByVal ColumnNumber As Integer)
        Dim d As DataGridCell
        d = DataGrid.CurrentCell
        ' Under Mono the grid edits the new-row line's checkbox while the list is empty, and ending
        ' that edit commits to a row that is not there; with no rows the edit is dropped instead.
        If DT.Rows.Count = 0 Then DataGrid.EndEdit(DataGrid.TableStyles(0).GridColumnStyles(d.ColumnNumber), d.RowNumber, True)
        d.ColumnNumber = ColumnNumber
        DataGrid.CurrentCell = d
    End Sub

    ''' <summary>
    ''' The column moves and the jump to row 0 and back commit a pending cell edit and the current
    ''' row's edit, so validation and saving see what was typed. From column 3 the cursor goes to 0
    ''' and then to 1; from column 0 it goes straight to 1.
    ''' </summary>
    Private Sub AbstractSaveSelectedRows()
        'Filtrerer for at sikre at bruger har valgt linier denne funktion kan behandle
        If AnyRowSelected() Then
            If DataGrid.CurrentCell.ColumnNumber = 0 Then
                MoveCursor(1)
            Else
                MoveCursor(0)
                MoveCursor(1)
            End If
            Dim r As Integer
            r = DataGrid.CurrentRowIndex
            DataGrid.CurrentRowIndex = 0
            DataGrid.CurrentRowIndex = r

            ' The result is kept so CloseQuery can tell a save that validation stopped.
            SelectedRowsValid = ValidateSelectedRows()
            If SelectedRowsValid Then
                'Gemmer, opdaterer og sletter linier i databasen som bruger har valgt til 
                SaveSelectedRows()
            End If
        End If

        ' Runs whether or not anything was selected, so the buttons match the ticked rows
        ' afterwards.
        UpdateButtons()
    End Sub


    ''' <summary>
    ''' With 4 rows and the current cell on the new-row line (row 4), loops run over 0..4; on row 2
    ''' they run over 0..3. With no rows and the cursor off the new-row line, the result is -1 and
    ''' loops do not run.
    ''' </summary>
    Public Function MaxRowsToLoop() As Integer
        If CurrentCellIsEditCell() Then
            Return DT.Rows.Count
        Else
            Return DT.Rows.Count - 1
        End If
    End Function

    Public Function CurrentCellIsEditCell() As Boolean
        ' A grid row past the last DT row can only be the new-row line.
        If DataGrid.CurrentCell.RowNumber > DT.Rows.Count - 1 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Hook for derived controls, run after the user confirms, with EditMode off; the grid is not
    ''' refreshed afterwards.
    ''' </summary>
    Public Overridable Sub DeleteSelectedRows()

    End Sub


    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If Not Me.DesignMode Then AbstractSaveSelectedRows()
    End Sub


    Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If Not Me.DesignMode Then AbstractDeleteSelectedRows()
    End Sub

    Private Sub ButtonGet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGet.Click
        If Not Me.DesignMode Then AbstractGetData()
    End Sub

    ''' <summary>
    ''' Commits the current cell's edit (shouldAbort False) when the wheel turns, then gives the
    ''' grid focus.
    ''' </summary>
    Private Sub Me_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGrid.MouseWheel

        Dim c As DataGridColumnStyle = DataGrid.TableStyles(0).GridColumnStyles(DataGrid.CurrentCell.ColumnNumber)
        DataGrid.EndEdit(c, DataGrid.CurrentCell.RowNumber, False)
        DataGrid.Select()

    End Sub


    Private Sub DataGrid_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid.Scroll
    End Sub

    Private Sub DataGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid.LostFocus
    End Sub

#Region "IAdminInterface Members"

    ''' <summary>
    ''' Without unsaved changes (Save disabled) this returns DialogResult.None. Yes saves and
    ''' returns Yes, or Cancel when validation stops the save. No and Cancel are returned for the
    ''' caller to act on.
    ''' </summary>
    Public Function CloseQuery() As DialogResult Implements Admin.UI.IAdminInterface.CloseQuery
        ' When Save is disabled nothing is asked, and the function returns the default
        ' DialogResult.None.
        If ButtonSave.Enabled Then
            Dim dlgresult As DialogResult = MessageBox.Show("Der er ændringer der ikke er gemt. Vil du gemme ændringer først?", "Administration", _
                                MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If dlgresult = DialogResult.Yes Then
                ' Reset first, because AbstractSaveSelectedRows updates the flag only when a row
                ' is ticked; a stale False would otherwise turn Yes into Cancel.
                SelectedRowsValid = True
                Call AbstractSaveSelectedRows()
                If Not SelectedRowsValid Then
                    dlgresult = DialogResult.Cancel
                End If
            End If
            Return dlgresult
        End If

    End Function

#End Region

    Private Sub ControlAdminButtons_Load(ByVal sender As Object, ByVal e As EventArgs) Handles ControlAdminButtons.Load

    End Sub

    ''' <summary>
    ''' Gives derived controls the designer's DataGrid under the name Grid.
    ''' </summary>
    Protected ReadOnly Property Grid As DataGrid
        Get
            Return DataGrid
        End Get
    End Property
End Class
