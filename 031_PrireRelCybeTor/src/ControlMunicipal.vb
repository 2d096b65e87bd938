''' <summary>
''' Lists municipalities as county objects in a read-only admin grid built on the shared admin base
''' control. On Load it fills the base-class column labels and rule lists and initialises the grid.
''' GetData fetches every county object from the data manager and copies each one into a DataTable
''' row, reporting progress as it goes. Delete and save only show a "not supported" message.
''' </summary>
Public Class ControlMunicipal
    Inherits ControlAdmin
    Private Const TXT_ONE_ELEMENT As String = "kommune"
    Private Const TXT_Multiple_ELEMENTS As String = "kommuner"

    Private Const MSG_WAIT_GETTING As String = "Vent, henter kommuner."
    Private Const MSG_WAIT_INSERTING As String = "Vent, indsætter kommune"
    Private Const MSG_WAIT_SAVING As String = "Vent, gemmer."
    Private Const MSG_ERROR_SAVE As String = "Kommunen ikke gemt korrekt."

    Private Const MSG_WAIT_DELETING As String = "Vent, slettet."
    Private Const MSG_WAIT_DELETING_DENTISTS As String = "Vent, sletter kommuner."
    Private Const MSG_ERROR_DELETE As String = "Kommunen ikke slettet korrekt."


    Private Const COLUMN_NUMBER_KEY As Integer = 1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Control_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Skipped in the designer so the column setup and grid initialisation run only at run
        ' time.
        If Not Me.DesignMode Then


            With ColumnLabels
                .Add("ID")
                .Add("Navn")
                .Add("Type")
                .Add("Adresse")
                .Add("Postnr")
                .Add("By")
                .Add("Email")
                .Add("Telefon")
                .Add("Fax")
                .Add("Kommentar")
            End With
            ' The indexes are table columns as filled in GetDataFromServer, where 1 is ID, 2 Name,
            ' 3 Type and 5 Zip; the numeric-only columns 1, 3 and 5 are the ones rowToElement
            ' converts with CInt.
            With ColumnsEmptyNotAllowed
                .Add(1)
                .Add(2)
                .Add(3)
                .Add(5)
            End With
            With ColumnsOnlyNumbers
                .Add(1)
                .Add(3)
                .Add(5)
            End With
            With ColumnsTypeNumber
                .Add(1)
                .Add(3)
                .Add(5)
            End With
            Me.Text_Multiple_Elements = TXT_Multiple_ELEMENTS
            Me.Text_One_Element = TXT_ONE_ELEMENT
            Me.InitGrid()
            DataGrid.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Reads columns 1 to 10 of a grid row in the order GetDataFromServer writes them. CInt on an
    ''' empty ID, Type or Zip cell, such as one blanked from DBNull, raises an InvalidCastException.
    ''' </summary>
    Private Function rowToElement(ByVal rowNumber As Integer) As General.CountyObject
        Dim retval As New General.CountyObject

        Dim i As Integer = 1
        retval.CountyId = CInt(DataGrid.Item(rowNumber, i).ToString)

        i = i + 1
        retval.Name = DataGrid.Item(rowNumber, i).ToString

        i = i + 1
        retval.Type = CInt(DataGrid.Item(rowNumber, i).ToString)

        i = i + 1
        retval.StreetAddress = DataGrid.Item(rowNumber, i).ToString

        i = i + 1
        retval.Zip = CInt(DataGrid.Item(rowNumber, i).ToString)

        i = i + 1
        retval.City = DataGrid.Item(rowNumber, i).ToString

        i = i + 1
        retval.Email = DataGrid.Item(rowNumber, i).ToString

        i = i + 1
        retval.Phonenumber = DataGrid.Item(rowNumber, i).ToString

        i = i + 1
        retval.Faxnumber = DataGrid.Item(rowNumber, i).ToString

        i = i + 1
        retval.Comments = DataGrid.Item(rowNumber, i).ToString


        Return retval
    End Function

    Public Overrides Sub GetData()
        GetDataFromServer(New General.CountyCriteria)
    End Sub

    Private Sub GetDataFromServer(ByVal criteria As General.CountyCriteria)
        MyBase.SetStatusMessage(MSG_WAIT_GETTING)
        ' EditMode stays False while rows are rebuilt and becomes True only after the whole list
        ' is loaded.
        EditMode = False
        DataGrid.CurrentRowIndex = 0
        DT.Rows.Clear()

        Dim row As DataRow
        Dim list = Data.DataManagerFactory.CountyDataManager.GetDataList
        For Each item As General.CountyObject In list
            ' DT.Rows.Count is read before the add, so with three items the second pass shows "2
            ' af 3".
            MyBase.SetStatusMessage(MSG_WAIT_INSERTING & " " & CStr(DT.Rows.Count + 1) & " af " & CStr(list.Count))
            row = DT.NewRow
            row.Item(Column_Edit) = False
            row.Item(1) = item.CountyId
            row.Item(2) = item.Name
            row.Item(3) = item.Type
            row.Item(4) = item.StreetAddress
            row.Item(5) = item.Zip
            row.Item(6) = item.City
            row.Item(7) = item.Email
            row.Item(8) = item.Phonenumber
            row.Item(9) = item.Faxnumber
            row.Item(10) = item.Comments

            ' Flags the row as loaded from the server rather than newly entered.
            row.Item(Column_IsOld) = True
            ' Replaces DBNull in the ten data columns with empty strings, which leaves the edit
            ' and old-row columns untouched.
            For i As Integer = 1 To 10
                If row.Item(i) Is System.DBNull.Value Then
                    row.Item(i) = ""
                End If
            Next

            DT.Rows.Add(row)
        Next

        ' Exactly one item uses the singular text, giving "1 kommune hentet"; zero or more than
        ' one uses the plural, as in "0 kommuner hentet".
        If list.Count = 1 Then
            MyBase.SetStatusMessage(CStr(list.Count) & " " & Text_One_Element & " hentet.")
        Else
            MyBase.SetStatusMessage(CStr(list.Count) & " " & Text_Multiple_Elements & " hentet.")
        End If
        EditMode = True
    End Sub

#Region "Sletning"
    ''' <summary>
    ''' Removes nothing and only tells the user that deletion is not supported.
    ''' </summary>
    Public Overrides Sub DeleteSelectedRows()
        MessageBox.Show("Ikke supporteret")
    End Sub

#End Region

#Region "Gem"

    ''' <summary>
    ''' Saves nothing and only tells the user that saving is not supported.
    ''' </summary>
    Public Overrides Sub SaveSelectedRows()
        MessageBox.Show("Ikke supporteret")
    End Sub


#End Region

End Class
