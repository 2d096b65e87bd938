' Administers contracts in a grid of ID and description. GetData loads them through the contract
' manager held in Manager, and DeleteSelectedRows removes ticked rows through it. SaveSelectedRows
' creates or updates ticked rows and writes the results back into the grid. EditSubItems only
' shows the selected contract in FormAdminContractOpen and copies nothing back, and
' CreateNewElement adds no row. Column 1 holds the contract ID and column 2 the description, the
' order rowToElement reads.
Imports System.Collections
Imports PrireRel.CybeTor.Data
Imports System.Windows.Forms
Imports PrireRel.General
Imports PrireRel.CybeTor.Modules.Contract.Data
Imports PrireRel.Data

Public Class ControlAdminContract
    Inherits ControlAdminDataManager

    Private Const TXT_ONE_ELEMENT As String = "kontrakt"
    Private Const TXT_Multiple_ELEMENTS As String = "kontrakter"

    Private Const MSG_WAIT_GETTING As String = "Vent, henter kontrakter."
    Private Const MSG_WAIT_INSERTING As String = "Vent, indsætter kontrakt"
    Private Const MSG_WAIT_SAVING As String = "Vent, gemmer."
    Private Const MSG_ERROR_SAVE As String = "kontrakt ikke gemt korrekt."

    Private Const MSG_WAIT_DELETING As String = "Vent, slettet."
    Private Const MSG_WAIT_DELETING_DENTISTS As String = "Vent, sletter kontrakter."
    Private Const MSG_ERROR_DELETE As String = "kontrakt ikke slettet korrekt."

    Private Const COLUMN_NUMBER_KEY As Integer = 1

    ''' <summary>
    ''' Taken from the factory when the control is constructed and shared by GetData,
    ''' DeleteSelectedRows and SaveSelectedRows.
    ''' </summary>
    Private Manager As ContractManager = DataManagerFactory.ContractDatamanager

    Public Overrides Sub EditSubItems()
        Dim ContractObject As New ContractObject
        ' The form receives the object stored in the current row's Column_Tag.
        ContractObject = DataGrid(DataGrid.CurrentCell.RowNumber, Column_Tag)

        Dim Form As New FormAdminContractOpen(ContractObject)
        Form.ShowDialog(Me)
    End Sub

    Public Overrides Sub CreateNewElement()

    End Sub
    Private Function GetElement() As ContractObject
        Return New ContractObject
    End Function

    Private Sub Control_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then

            With ColumnLabels
                .Add("ID")
                .Add("Beskrivelse")
            End With


            Text_Multiple_Elements = TXT_Multiple_ELEMENTS
            Text_One_Element = TXT_ONE_ELEMENT
            InitGrid()
        End If

    End Sub
    ''' <summary>
    ''' Reads column 1 as ContractId and column 2 as Description from grid row rowNumber; ToString
    ''' turns DBNull cells into empty strings.
    ''' </summary>
    Private Function rowToElement(ByVal rowNumber As Integer) As PrireRel.Data.DataObject
        Dim Element As New ContractObject
        Dim x As Integer = COLUMN_NUMBER_KEY

        Element.ContractId = DataGrid(rowNumber, x).ToString
        x = x + 1

        Element.Description = DataGrid(rowNumber, x).ToString
        x = x + 1

        Return Element
    End Function

    ''' <summary>
    ''' Clears DT and adds one row per contract with Column_Edit False and Column_IsOld True,
    ''' replacing a null description with an empty string.
    ''' </summary>
    Public Overrides Sub GetData()
        SetStatusMessage(MSG_WAIT_GETTING)
        EditMode = False
        DataGrid.CurrentRowIndex = 0
        DT.Rows.Clear()

        Dim Element As ContractObject

        Dim Collection As DataList
        Dim Row As DataRow
        Dim C As Integer = 0
        Dim strValue As String

        Collection = Manager.GetDataList

        For Each Element In Collection
            SetStatusMessage("Vent, indsætter kontrakt " & C + 1 & " af " & Collection.Count)
            Row = DT.NewRow

            Row(Column_Edit) = False
            Row(1) = Element.ContractId
            With Row


                strValue = Element.Description
                If strValue Is Nothing Then strValue = ""
                .Item(2) = strValue


                .Item(Column_IsOld) = True
                .Item(Column_Tag) = Element
            End With

            DT.Rows.Add(Row)
            C = C + 1
        Next

        If Collection.Count = 1 Then
            SetStatusMessage(Collection.Count & " " & Me.Text_One_Element & " hentet.")
        Else
            SetStatusMessage(Collection.Count & " " & Me.Text_Multiple_Elements & " hentet.")
        End If

        EditMode = True
    End Sub

    Public Overrides Sub DeleteSelectedRows()
        Dim C As Integer = 0
        Dim I As Integer
        SetStatusMessage(MSG_WAIT_DELETING)

        ' Iterates backwards so rows that Delete removes from DT do not shift the indexes still to
        ' be visited; only rows whose Remove returns an object are deleted.
        For I = DT.Rows.Count - 1 To 0 Step -1
            Dim DR As DataRow = DT.Rows(I)
            If CBool(DR(Column_Edit)) Then
                If Manager.Remove(DR("tag")) IsNot Nothing Then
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
    ''' Every processed ContractId enters T, for new and existing rows alike, so among ticked rows
    ''' sharing an ID only the first is sent. On success, every grid row with that ID gets the
    ''' returned object as its tag and is unticked and marked old. For example, two ticked rows with
    ''' ID 7 give one Update, and both rows are unticked if it succeeds.
    ''' </summary>
    Public Overrides Sub SaveSelectedRows()
        Dim E, S As ContractObject
        Dim T As New ArrayList
        Dim I, Q, C, Inserts, Updates As Integer
        Dim IsNew As Boolean

        C = 0
        Inserts = 0
        Updates = 0
        SetStatusMessage(MSG_WAIT_SAVING)

        For I = 0 To MaxRowsToLoop()
            If Not T.Contains(DataGrid(I, COLUMN_NUMBER_KEY).ToString) Then
                If CBool(DataGrid(I, Column_Edit)) Then
                    E = rowToElement(I)
                    ' A DBNull Column_IsOld marks a row that GetData did not load, so it is
                    ' created.
                    If Not DataGrid(I, Column_IsOld).Equals(DBNull.Value) Then
                        IsNew = False
                    Else
                        IsNew = True
                    End If

                    If IsNew Then
                        S = Manager.Create(E)
                        Inserts = Inserts + 1
                    Else
                        Updates = Updates + 1
                        S = Manager.Update(E)
                    End If
                    T.Add(E.ContractId)

                    If Not S Is Nothing Then
                        C = C + 1
                        For Q = 0 To MaxRowsToLoop()
                            If DataGrid(Q, 1).ToString = E.ContractId Then
                                DataGrid(Q, Column_Tag) = S
                                DataGrid(Q, Column_Edit) = False
                                DataGrid(Q, Column_IsOld) = True
                            End If
                        Next
                    Else
                        SetStatusMessage(MSG_ERROR_SAVE)
                    End If
                End If
            End If
        Next
        If C = 1 Then
            SetStatusMessage(C.ToString & " " & Me.Text_One_Element & " gemt (" & Inserts.ToString & " oprettet, " & Updates.ToString & " modificeret).")
        Else
            SetStatusMessage(C.ToString & " " & Me.Text_Multiple_Elements & " gemt (" & Inserts.ToString & " oprettet, " & Updates.ToString & " modificeret).")
        End If
    End Sub
End Class
