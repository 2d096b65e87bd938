' Administers availability records in a grid. GetData fills the DataTable DT from the availability
' data manager. CreateNewElement and EditSubItems open FormAdminAvailability and write its result
' into a row. SaveSelectedRows and DeleteSelectedRows send each row whose edit flag is set back
' through the same manager. Every row keeps its object in Column_Tag and a Column_IsOld mark that
' tells stored rows from new ones. GetData, ElementToRow and rowToElement share the order of
' columns 1 to 10, which must stay in step with the ten labels added on load.
Imports System.Collections
Imports PrireRel.CybeTor.Data
Imports System.Windows.Forms
Imports PrireRel.General
Imports PrireRel.Calendar
Imports PrireRel.Data


Public Class ControlAdminAvailability
    Inherits ControlAdminDataManager

    ''' <summary>
    ''' Singular and plural nouns for the status messages; the count messages use the singular only
    ''' when the count is exactly 1.
    ''' </summary>
    Private Const TXT_ONE_ELEMENT As String = "tilgængelighed"
    Private Const TXT_Multiple_ELEMENTS As String = "tilgængeligheder"

    Private Const MSG_WAIT_GETTING As String = "Vent, henter tilgængeligheder."
    Private Const MSG_WAIT_INSERTING As String = "Vent, indsætter tilgængelighed"
    Private Const MSG_WAIT_SAVING As String = "Vent, gemmer."
    Private Const MSG_ERROR_SAVE As String = "tilgængelighed ikke gemt korrekt."

    Private Const MSG_WAIT_DELETING As String = "Vent, slettet."
    Private Const MSG_WAIT_DELETING_DENTISTS As String = "Vent, sletter tilgængeligheder."
    Private Const MSG_ERROR_DELETE As String = "tilgængelighed ikke slettet korrekt."

    ''' <summary>
    ''' Grid column holding the record ID; rowToElement starts reading here and SaveSelectedRows
    ''' uses its text as the duplicate key.
    ''' </summary>
    Private Const COLUMN_NUMBER_KEY As Integer = 1
    ''' <summary>
    ''' Opens the editor on the selected row's stored object. Cancel leaves the row untouched, while
    ''' OK overwrites columns 2 to 10 and ticks the row for the next save.
    ''' </summary>
    Public Overrides Sub EditSubItems()
        Dim AvailabilityObject As PrireRel.Calendar.AvailabilityObject = DataGrid(DataGrid.CurrentCell.RowNumber, Column_Tag)
        Dim row As DataRow = SelectedRow()
        AvailabilityObject = row(Column_Tag)


        Dim Form As New FormAdminAvailability(AvailabilityObject)
        Form.ShowDialog(Me)
        If Form.DialogResult = DialogResult.OK Then
            ElementToRow(row, Form.Element)

        End If
    End Sub
    ''' <summary>
    ''' Copies the form's fields into columns 2 to 10 in label order, stores the object in
    ''' Column_Tag and sets Column_Edit so SaveSelectedRows picks the row up. Column 1 and
    ''' Column_IsOld are not written. A fresh row therefore keeps their defaults and is saved with
    ''' Create while Column_IsOld is DBNull.
    ''' </summary>
    Private Function ElementToRow(ByRef DR As DataRow, ByVal Element As AvailabilityObject) As DataRow
        With DR
            .Item(2) = Element.DentistId
            .Item(3) = Element.ChairId
            .Item(4) = Element.DayOfWeek
            .Item(5) = Element.Period
            .Item(6) = Element.StartTime
            .Item(7) = Element.EndTime
            .Item(8) = Element.ValidFrom
            .Item(9) = Element.ValidTo
            .Item(10) = Element.AllocationType


            .Item(Column_Tag) = Element
            .Item(Column_Edit) = True
        End With
        Return DR
    End Function
    ''' <summary>
    ''' A form given no object starts empty; on OK the filled row is appended to DT as a new, ticked
    ''' row.
    ''' </summary>
    Public Overrides Sub CreateNewElement()
        Dim Form As New FormAdminAvailability(Nothing)
        Form.ShowDialog(Me)
        If Form.DialogResult = DialogResult.OK Then
            With DT.Rows
                .Add(ElementToRow(DT.NewRow, Form.Element))
            End With

        End If
    End Sub

    ''' <summary>
    ''' Skipped in the designer; the labels and texts are set before InitGrid runs.
    ''' </summary>
    Private Sub Control_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            With ColumnLabels
                .Add("ID")
                .Add("Tandlæge")
                .Add("Stol")
                .Add("Ugedag")
                .Add("Periode")
                .Add("Start tid")
                .Add("Slut tid")
                .Add("Gælder fra")
                .Add("Gælder til")
                .Add("Type")
            End With

            Text_Multiple_Elements = TXT_Multiple_ELEMENTS
            Text_One_Element = TXT_ONE_ELEMENT
            InitGrid()
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds an object from grid row rowNumber, a grid index rather than a DT index. It walks x
    ''' from column 1 (ID) to column 10 (type) in the order GetData writes them. Each cell is read
    ''' with ToString, so a DBNull cell becomes an empty string.
    ''' </summary>
    Private Function rowToElement(ByVal rowNumber As Integer) As PrireRel.Data.DataObject
        Dim Element As New AvailabilityObject
        Dim x As Integer = COLUMN_NUMBER_KEY

        Element.IndexId = DataGrid(rowNumber, x).ToString
        x = x + 1

        Element.DentistId = DataGrid(rowNumber, x).ToString
        x = x + 1

        Element.ChairId = DataGrid(rowNumber, x).ToString
        x = x + 1

        Element.DayOfWeek = DataGrid(rowNumber, x).ToString
        x = x + 1

        Element.Period = DataGrid(rowNumber, x).ToString
        x = x + 1

        Element.StartTime = DataGrid(rowNumber, x).ToString
        x = x + 1

        Element.EndTime = DataGrid(rowNumber, x).ToString
        x = x + 1

        Element.ValidFrom = DataGrid(rowNumber, x).ToString
        x = x + 1

        Element.ValidTo = DataGrid(rowNumber, x).ToString
        x = x + 1

        Element.AllocationType = DataGrid(rowNumber, x).ToString
        Return Element
    End Function

    ''' <summary>
    ''' Reloads everything: DT is cleared, then one row per object from the manager is added with
    ''' Column_Edit False and Column_IsOld True, so nothing is ticked and every loaded row counts as
    ''' existing.
    ''' </summary>
    Public Overrides Sub GetData()
        SetStatusMessage(MSG_WAIT_GETTING)

        EditMode = False
        DataGrid.CurrentRowIndex = 0
        DT.Rows.Clear()

        Dim Element As AvailabilityObject
        Dim Collection As DataList
        Dim Row As DataRow
        Dim C As Integer = 0
        Dim strValue As String

        Collection = DataManagerFactory.AvailabilityDataManager.GetDataList

        For Each Element In Collection
            ' For the third of ten objects this reads 3 af 10.
            SetStatusMessage("Vent, indsætter tilgængelighed " & C + 1 & " af " & Collection.Count)
            Row = DT.NewRow

            Row(Column_Edit) = False
            Row(1) = Element.IndexId
            With Row
                ' A missing field is stored as an empty string rather than null, here and for each
                ' field below.
                strValue = Element.DentistId
                If strValue Is Nothing Then strValue = ""
                .Item(2) = strValue

                strValue = Element.ChairId
                If strValue Is Nothing Then strValue = ""
                .Item(3) = strValue

                strValue = Element.DayOfWeek
                If strValue Is Nothing Then strValue = ""
                .Item(4) = strValue

                strValue = Element.Period
                If strValue Is Nothing Then strValue = ""
                .Item(5) = strValue

                strValue = Element.StartTime
                If strValue Is Nothing Then strValue = ""
                .Item(6) = strValue

                strValue = Element.EndTime
                If strValue Is Nothing Then strValue = ""
                .Item(7) = strValue

                strValue = Element.ValidFrom
                If strValue Is Nothing Then strValue = ""
                .Item(8) = strValue

                strValue = Element.ValidTo
                If strValue Is Nothing Then strValue = ""
                .Item(9) = strValue

                strValue = Element.AllocationType
                If strValue Is Nothing Then strValue = ""
                .Item(10) = strValue

                .Item(Column_IsOld) = True
                ' The loaded object stays in the tag; DeleteSelectedRows hands it to Remove.
                .Item(Column_Tag) = Element
            End With

            DT.Rows.Add(Row)
            C = C + 1
        Next

        ' A count of 0 uses the plural form, as any count other than 1 does.
        If Collection.Count = 1 Then
            SetStatusMessage(Collection.Count & " " & Me.Text_One_Element & " hentet.")
        Else
            SetStatusMessage(Collection.Count & " " & Me.Text_Multiple_Elements & " hentet.")
        End If

        EditMode = True
    End Sub

    ''' <summary>
    ''' Walks DT from the last row down, because Delete on a row in the Added state removes it from
    ''' DT at once and would shift the indexes of rows not yet visited. A row is deleted only when
    ''' Remove returns an object; otherwise the error message is shown and the row stays ticked. The
    ''' final message counts only successful deletes.
    ''' </summary>
    Public Overrides Sub DeleteSelectedRows()
        Dim C As Integer = 0
        Dim I As Integer
        SetStatusMessage(MSG_WAIT_DELETING)

        For I = DT.Rows.Count - 1 To 0 Step -1
            Dim DR As DataRow = DT.Rows(I)
            If CBool(DR(Column_Edit)) Then
                If DataManagerFactory.AvailabilityDataManager.Remove(DR("tag")) IsNot Nothing Then
                    C = C + 1
                    DR.Delete()
                Else
                    SetStatusMessage(MSG_ERROR_DELETE)
                End If
            End If
        Next

        If C = 1 Then
            SetStatusMessage(C & " " & Me.Text_One_Element & " slettet.")
        Else
            SetStatusMessage(C & " " & Me.Text_Multiple_Elements & " slettet.")
        End If

    End Sub

    ''' <summary>
    ''' Saves every ticked grid row, creating those whose Column_IsOld is DBNull and updating the
    ''' rest. Inserts and Updates count attempts, while C counts successes. With one new row and two
    ''' existing rows where one update fails, the message reads 2 tilgængeligheder gemt (1 oprettet,
    ''' 2 modificeret).
    ''' </summary>
    Public Overrides Sub SaveSelectedRows()
        Dim E, S As AvailabilityObject
        ' T holds the keys of existing rows already sent in this pass; Created maps each newly
        ' created DataRow to the object Create returned.
        Dim T As New ArrayList
        Dim I, Q, C, Inserts, Updates As Integer
        Dim IsNew As Boolean
        Dim Created As New Hashtable

        C = 0
        Inserts = 0
        Updates = 0
        SetStatusMessage(MSG_WAIT_SAVING)

        For I = 0 To MaxRowsToLoop()
            ' New rows never enter T, so each ticked new row is created even when their key cells
            ' hold the same text.
            If Not T.Contains(DataGrid(I, COLUMN_NUMBER_KEY).ToString) Then
                If CBool(DataGrid(I, Column_Edit)) Then
                    E = rowToElement(I)
                    If Not DataGrid(I, Column_IsOld).Equals(DBNull.Value) Then
                        IsNew = False
                    Else
                        IsNew = True
                    End If

                    If IsNew Then
                        S = DataManagerFactory.AvailabilityDataManager.Create(E)
                        Inserts = Inserts + 1
                    Else
                        Updates = Updates + 1
                        S = DataManagerFactory.AvailabilityDataManager.Update(E)
                    End If
                    ' The key of an existing row is recorded even when the save failed, so a
                    ' duplicate row is not retried in this pass.
                    If Not IsNew Then T.Add(E.UniqueKey)

                    If Not S Is Nothing Then
                        C = C + 1
                        ' After success, every row with this key is unflagged and marked old, so
                        ' later saves update it. A created row gets its new ID after the loop,
                        ' as the grid is sorted on the ID and the row would move under I.
                        If IsNew Then
                            DataGrid(I, Column_Edit) = False
                            DataGrid(I, Column_IsOld) = True
                            Created.Add(CType(DataGrid.DataSource, DataView)(I).Row, S)
                        Else
                            For Q = 0 To MaxRowsToLoop()
                                If DataGrid(Q, 1).ToString = E.UniqueKey Then
                                    DataGrid(Q, Column_Edit) = False
                                    DataGrid(Q, Column_IsOld) = True
                                End If
                            Next
                        End If
                    Else
                        SetStatusMessage(MSG_ERROR_SAVE)
                    End If
                End If
            End If
        Next
        ' Writing the ID and the tag ticks the row again, so it is unticked last.
        For Each Row As DataRow In Created.Keys
            Row(Column_Tag) = Created(Row)
            Row(COLUMN_NUMBER_KEY) = CType(Created(Row), AvailabilityObject).IndexId
            Row(Column_Edit) = False
        Next
        If C = 1 Then
            SetStatusMessage(C.ToString & " " & Me.Text_One_Element & " gemt (" & Inserts.ToString & " oprettet, " & Updates.ToString & " modificeret).")
        Else
            SetStatusMessage(C.ToString & " " & Me.Text_Multiple_Elements & " gemt (" & Inserts.ToString & " oprettet, " & Updates.ToString & " modificeret).")
        End If
    End Sub


End Class
