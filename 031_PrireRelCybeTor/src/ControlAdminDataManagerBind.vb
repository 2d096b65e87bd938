''' <summary>
''' Abstract base for admin controls that edit records in a DataGrid bound to an ArrayList, with a
''' leading checkbox column that marks rows for saving or deleting. The Get button runs InitGrid,
''' which loads the derived class's DataList, binds it as an ArrayList and builds a table style from
''' the checkbox column plus the derived columns. The Save button commits any pending cell edit,
''' validates the checked rows, then calls the derived SaveSelectedRows. The Delete button rejects
''' checked rows that are not yet saved, asks for confirmation, then calls the derived
''' DeleteSelectedRows. The column-index lists and index fields drive validation and must agree with
''' the columns that PopulateTableStyle adds.
''' </summary>
Public MustInherit Class ControlAdminDataManagerBind

#Region "Member vars/properties"

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach once Control_Load assigns the shared
    ''' admin buttons.
    ''' </summary>
    Protected WithEvents ButtonGet As PrireRel.Controls.Button
    Protected WithEvents ButtonSave As PrireRel.Controls.Button
    Protected WithEvents ButtonDelete As PrireRel.Controls.Button

    Protected oParentForm As FormMainBase

    ''' <summary>
    ''' Its column count bounds the per-column loop in ValidateSelectedRows.
    ''' </summary>
    Protected WithEvents DT As DataTable

    Protected MustOverride Sub SaveSelectedRows()
    Protected MustOverride Sub DeleteSelectedRows()

#Region "Protected constants"

    ''' <summary>
    ''' InitGrid sets this True after loading, and it is False only while DeleteSelectedRows runs.
    ''' </summary>
    Protected EditMode As Boolean = False

    ''' <summary>
    ''' Grid index of the checkbox column; the default 0 matches InitGrid, which adds that column
    ''' first.
    ''' </summary>
    Protected Column_Edit As Integer = 0
    ''' <summary>
    ''' A DBNull value in this column marks a row that has not been saved, and
    ''' AbstractDeleteSelectedRows refuses to delete such rows.
    ''' </summary>
    Protected Column_IsOld As Integer = 0
    Protected Column_Tag As Integer = 0

    ''' <summary>
    ''' Nouns for the delete prompt, chosen by count: 1 gives "slette 1 element", 3 gives "slette 3
    ''' elementer".
    ''' </summary>
    Protected Text_One_Element As String = "element"
    Protected Text_Multiple_Elements As String = "elementer"

    Protected COLUMN_NAME_ISOLD As String = "isOld"
    ''' <summary>
    ''' Used as both the mapping name and the header text of the checkbox column.
    ''' </summary>
    Protected COLUMN_NAME_EDIT As String = "*"
    Protected COLUMN_NAME_TAG As String = "tag"
    ''' <summary>
    ''' Indexed by grid column minus one, because grid column 0 is the checkbox column; grid column
    ''' 1 uses label 0.
    ''' </summary>
    Protected ColumnLabels As New ArrayList
    ''' <summary>
    ''' These lists hold grid column indexes, compared against the Integer loop counter in
    ''' ValidateSelectedRows.
    ''' </summary>
    Protected ColumnsEmptyNotAllowed As New ArrayList
    Protected ColumnsOnlyNumbers As New ArrayList
    Protected ColumnsOnlyDates As New ArrayList
    Protected ColumnsOnlyBools As New ArrayList

#End Region


    Private DL As PrireRel.Data.DataList
    ''' <summary>
    ''' The ArrayList bound to the grid; its Count sets the row range of every loop over the grid.
    ''' </summary>
    Private BAL As ArrayList
#End Region

#Region "DataList and ArrayList related functions"

    Protected MustOverride Function GetDataList() As PrireRel.Data.DataList
    Protected MustOverride Function GetObject() As PrireRel.Data.DataObject
    Protected MustOverride Function GetProperties() As String()
    Protected MustOverride Sub PopulateTableStyle(ByRef TS As DataGridTableStyle)

#End Region

#Region "Init"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

#Region "Validation"

    ''' <summary>
    ''' Checks only the checked rows and stops at the first bad cell, where it shows an error, moves
    ''' the cursor to that cell and returns False. An empty cell fails only in a column listed in
    ''' ColumnsEmptyNotAllowed, and the number, date and bool checks skip empty cells.
    ''' </summary>
    Protected Function ValidateSelectedRows() As Boolean

        ' MaxRowsToLoop adds the new-row line when the cursor sits on it.
        For r As Integer = 0 To MaxRowsToLoop()
            If CBool(Me.DataGrid.Item(r, Column_Edit)) = True Then
                ' Starts at 1 to skip the checkbox column and stops at Count-2, so the last
                ' DataTable column is never checked.
                For c As Integer = 1 To DT.Columns.Count - 2


                    If ColumnsEmptyNotAllowed.Contains(c) = True AndAlso Me.DataGrid.Item(r, c).ToString = "" Then
                        MessageBox.Show("Et felt i kolonnen " + Me.ColumnLabels(c - 1).ToString.ToUpper + " er tomt." + Chr(13) + Chr(13) + "Det er derfor ikke muligt at gemme.", "Fejl", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        ' DataGridCell is a structure, so it needs no New, and assigning it to
                        ' CurrentCell puts the cursor on the bad field.
                        Dim dc As DataGridCell
                        dc.ColumnNumber = c
                        dc.RowNumber = r
                        Me.DataGrid.CurrentCell = dc

                        Return False
                    End If

                    If ColumnsOnlyNumbers.Contains(c) = True AndAlso Me.DataGrid.Item(r, c).ToString <> "" Then
                        Try
                            ' The conversion exists only to throw on text that is not numeric; its
                            ' result is discarded.
                            Dim numberValue As Double = CDbl(DataGrid.Item(r, c))
                        Catch
                            MessageBox.Show("Et felt i kolonnen " + Me.ColumnLabels(c - 1).ToString.ToUpper + " er ikke et tal." + Chr(13) + Chr(13) + "Det er derfor ikke muligt at gemme.", "Fejl", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Dim dc As DataGridCell
                            dc.ColumnNumber = c
                            dc.RowNumber = r
                            Me.DataGrid.CurrentCell = dc
                            Return False
                        End Try
                    End If

                    If ColumnsOnlyDates.Contains(c) = True AndAlso Me.DataGrid.Item(r, c).ToString <> "" Then
                        Try
                            Dim dateValue As Date = CDate(DataGrid.Item(r, c))
                        Catch
                            MessageBox.Show("Et felt i kolonnen " + Me.ColumnLabels(c - 1).ToString.ToUpper + " er ikke et tal." + Chr(13) + Chr(13) + "Det er derfor ikke muligt at gemme.", "Fejl", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Dim dc As DataGridCell
                            dc.ColumnNumber = c
                            dc.RowNumber = r
                            Me.DataGrid.CurrentCell = dc
                            Return False
                        End Try
                    End If

                    If ColumnsOnlyBools.Contains(c) = True AndAlso Me.DataGrid.Item(r, c).ToString <> "" Then
                        Try
                            Dim boolValue As Boolean = CBool(DataGrid.Item(r, c))
                        Catch
                            MessageBox.Show("Et felt i kolonnen " + Me.ColumnLabels(c - 1).ToString.ToUpper + " er ikke et tal." + Chr(13) + Chr(13) + "Det er derfor ikke muligt at gemme.", "Fejl", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Dim dc As DataGridCell
                            dc.ColumnNumber = c
                            dc.RowNumber = r
                            Me.DataGrid.CurrentCell = dc
                            Return False
                        End Try
                    End If
                Next
            End If
        Next
        Return True

    End Function

#End Region

#Region "Datagrid related functions"

    ''' <summary>
    ''' All three buttons stay disabled while loading, and only Get is re-enabled at the end, since
    ''' Save and Delete depend on checked rows.
    ''' </summary>
    Protected Sub InitGrid()

        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ButtonGet.Enabled = False


        Me.DL = Me.GetDataList()
        Me.BAL = Me.DL.ToArrayList()


        Dim BO As PrireRel.Data.DataObject
        BO = Me.GetObject()

        Dim Properties() As String
        Properties = Me.GetProperties()
        Dim width As Integer


        Me.DataGrid.DataSource = Me.BAL


        Dim TS As New DataGridTableStyle
        ' "ArrayList" is the type name of the bound data source, and the style applies only when
        ' this name matches it.
        TS.MappingName = "ArrayList"
        width = DataGrid.ClientSize.Width
        ' With a 600-pixel client width, 35-pixel row headers and a 17-pixel scrollbar this is
        ' (600-35-17-5)/2-1 = 270.5, which assignment to Integer rounds to 270.
        width = (width - TS.RowHeaderWidth - SystemInformation.VerticalScrollBarWidth - 5) / 2 - 1

        'ADD EDIT COLUMN
        Dim EdCST As DataGridColumnStyle
        ' Added before PopulateTableStyle so that the checkbox column is grid column 0, which
        ' Column_Edit, the validation loop and ColumnLabels(c-1) rely on.
        EdCST = New DataGridBoolColumn
        ' Null is disallowed so each checkbox is True or False, which keeps CBool on these cells
        ' from meeting DBNull.
        CType(EdCST, DataGridBoolColumn).AllowNull = False
        EdCST.ReadOnly = False
        CType(EdCST, DataGridBoolColumn).TrueValue = True
        CType(EdCST, DataGridBoolColumn).FalseValue = False
        EdCST.MappingName = COLUMN_NAME_EDIT
        EdCST.HeaderText = COLUMN_NAME_EDIT
        EdCST.Width = 30
        EdCST.Alignment = HorizontalAlignment.Left
        TS.GridColumnStyles.Add(EdCST)

        Me.PopulateTableStyle(TS)

        TS.RowHeadersVisible = True
        TS.AllowSorting = True
        TS.PreferredRowHeight = 5

        ' Clearing first stops repeated Get clicks from adding a second style with the same
        ' mapping name.
        Me.DataGrid.TableStyles.Clear()
        Me.DataGrid.TableStyles.Add(TS)

        Me.DataGrid.CaptionVisible = False


        Me.EditMode = True
        ButtonGet.Enabled = True

    End Sub

#End Region

#Region "Other"

    Protected Sub SetStatusMessage(ByVal message As String)

        ' Throws InvalidCastException if the hosting form is not a FormMainBase.
        CType(Me.ParentForm, FormMainBase).SetStatusMessage(message)

    End Sub

    Private Sub Control_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' In the designer the embedded buttons are not wired, so the handlers and the enabled
        ' states stay untouched.
        If Not Me.DesignMode Then

            Me.ButtonGet = Me.ControlAdminButtons.ButtonGet
            Me.ButtonSave = Me.ControlAdminButtons.ButtonSave
            Me.ButtonDelete = Me.ControlAdminButtons.ButtonDelete


            Me.ButtonSave.Enabled = False
            Me.ButtonDelete.Enabled = False
            Me.ButtonGet.Enabled = False

        End If

    End Sub

    Private Sub UpdateButtons()

        ' With no current row both buttons are enabled; otherwise they follow whether any checkbox
        ' is ticked.
        If Me.DataGrid.CurrentRowIndex = -1 Then
            Me.ButtonSave.Enabled = True
            Me.ButtonDelete.Enabled = True
        Else
            If Me.AnyRowSelected Then
                Me.ButtonSave.Enabled = True
                Me.ButtonDelete.Enabled = True
            Else
                Me.ButtonSave.Enabled = False
                Me.ButtonDelete.Enabled = False
            End If
        End If

    End Sub

    Private Overloads Sub HideColumn(ByVal dg As DataGrid, ByVal c As Integer)


        Dim ts As New DataGridTableStyle
        ts.MappingName = dg.DataMember
        dg.TableStyles.Add(ts)
        ' A zero width hides column c on screen while it stays in the bound data.
        dg.TableStyles(0).GridColumnStyles(c).Width = 0

    End Sub

    ''' <summary>
    ''' The prompt counts distinct values in grid column 1 among the checked rows, not the rows
    ''' themselves: three checked rows with values A, A and B ask to delete 2 elementer.
    ''' </summary>
    Private Sub AbstractDeleteSelectedRows()
        Dim VN As Integer

        Dim Order As New ArrayList

        If Me.AnyRowSelected Then

            Dim dc As DataGridCell

            dc = Me.DataGrid.CurrentCell

            ' Moves the cursor out of the checkbox column so the check just clicked is committed
            ' before the rows are read.
            If dc.ColumnNumber = 0 Then
                dc.ColumnNumber = 1
            End If

            Me.DataGrid.CurrentCell = dc

            For r As Integer = 0 To MaxRowsToLoop()
                If CBool(Me.DataGrid.Item(r, Column_Edit)) = True Then
                    Dim T As String
                    T = Me.DataGrid.Item(r, 1).ToString
                    If Order.Contains(T) = False Then
                        Order.Add(T)
                    End If
                    ' One unsaved checked row cancels the whole delete before any prompt is shown.
                    If Me.DataGrid.Item(r, Column_IsOld).Equals(System.DBNull.Value) = True Then
                        MessageBox.Show("Der er valgt linier til sletning som ikke er gemt endnu.", "Administration", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If
            Next

            If Order.Count = 1 Then
                VN = MessageBox.Show("Er du sikker på at du vil slette " + CStr(Order.Count) + " " + Text_One_Element + "?", "Administration", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Else
                VN = MessageBox.Show("Er du sikker på at du vil slette " + CStr(Order.Count) + " " + Text_Multiple_Elements + "?", "Administration", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If


            If VN = DialogResult.Yes Then
                ' EditMode is False only while the derived delete runs.
                Me.EditMode = False
                DeleteSelectedRows()
                Me.EditMode = True
            End If

            UpdateButtons()
        End If


    End Sub

    Private Function AnyRowSelected() As Boolean

        For r As Integer = 0 To MaxRowsToLoop()
            If CBool(Me.DataGrid.Item(r, Column_Edit)) = True Then
                Return True
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Keeps the current row and changes only the column.
    ''' </summary>
    Private Overloads Sub MoveCursor(ByVal ColumnNumber As Integer)

        Dim dc As DataGridCell

        dc = Me.DataGrid.CurrentCell
        dc.ColumnNumber = ColumnNumber
        Me.DataGrid.CurrentCell = dc

    End Sub

    ''' <summary>
    ''' Moves the cursor through the columns and jumps to row 0 and back, which forces the grid to
    ''' commit whatever cell is being edited before validation reads the values; UpdateButtons runs
    ''' even when nothing is checked.
    ''' </summary>
    Private Sub AbstractSaveSelectedRows()

        If Me.AnyRowSelected Then

            Dim dc As DataGridCell

            dc = Me.DataGrid.CurrentCell

            If dc.ColumnNumber = 0 Then
                MoveCursor(1)
            Else
                MoveCursor(0)
                MoveCursor(1)
            End If

            Dim ri As Integer

            ri = Me.DataGrid.CurrentRowIndex

            Me.DataGrid.CurrentRowIndex = 0
            Me.DataGrid.CurrentRowIndex = ri
            If Me.ValidateSelectedRows Then
                SaveSelectedRows()
            End If
        End If

        UpdateButtons()


    End Sub

#End Region

#Region "Miscellaneous"

    ''' <summary>
    ''' With 5 bound items and the cursor on row 5 (the new-row line) this returns 5, so loops cover
    ''' rows 0 to 5; otherwise it returns 4.
    ''' </summary>
    Function MaxRowsToLoop() As Integer
        If Me.CurrentCellIsEditCell() Then
            Return Me.BAL.Count
        Else
            Return Me.BAL.Count - 1
        End If
    End Function

    Function CurrentCellIsEditCell() As Boolean
        ' Any row index past the last bound item is the grid's append row.
        If Me.DataGrid.CurrentCell.RowNumber > Me.BAL.Count - 1 Then
            Return True
        Else
            Return False
        End If
    End Function


#End Region


#Region "Button events"

    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSave.Click
        If Not Me.DesignMode Then
            AbstractSaveSelectedRows()
        End If
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDelete.Click
        If Not Me.DesignMode Then
            AbstractDeleteSelectedRows()
        End If
    End Sub

    Private Sub ButtonGet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonGet.Click
        If Not Me.DesignMode Then
            InitGrid()
        End If
    End Sub

#End Region

End Class
