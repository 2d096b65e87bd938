' Shows the product table in the editable grid inherited from ControlAdmin and writes changes back
' through the product data manager. On load it registers the column labels and the per-column
' validation sets, then GetDataFromServer fills the shared DataTable DT. SaveSelectedRows turns
' checked rows into ProductObjects through rowToElement and creates or updates them.
' DeleteSelectedRows removes checked rows by id, and the repurposed check-data button copies
' checked rows to the clipboard as comma-separated text. Column positions 1 to 17 must stay
' aligned across COLUMNS, the label list, the row fill, rowToElement and the copy routine.
Imports PrireRel.Data
Imports System.Text
Imports PrireRel.CybeTor.Invoice.DL
Imports PrireRel.CybeTor.Data

Public Class ControlProduct
    Inherits ControlAdmin

    ''' <summary>
    ''' Assigned to Text_One_Element and Text_Multiple_Elements on load and used in every count
    ''' message.
    ''' </summary>
    Private Const TXT_ONE_ELEMENT As String = "Produkt"
    Private Const TXT_Multiple_ELEMENTS As String = "Produkt"

    ''' <summary>
    ''' Status-bar texts shown through SetStatusMessage while loading, saving and deleting.
    ''' </summary>
    Private Const MSG_WAIT_GETTING As String = "Vent, henter produkt."
    Private Const MSG_WAIT_INSERTING As String = "Vent, indsætter Produkt"
    Private Const MSG_WAIT_SAVING As String = "Vent, gemmer."
    Private Const MSG_ERROR_SAVE As String = "Produkt ikke gemt korrekt."
    Private Const MSG_WAIT_DELETING As String = "Vent, slettet."
    Private Const MSG_WAIT_DELETING_DENTISTS As String = "Vent, sletter produkt."
    Private Const MSG_ERROR_DELETE As String = "Produkt ikke slettet korrekt."

    ''' <summary>
    ''' The product id column; SaveSelectedRows reads it to skip rows whose product was already
    ''' saved in the same pass.
    ''' </summary>
    Private Const COLUMN_NUMBER_KEY As Integer = 1

    Private Const COLUMNLABEL_PRODUCT_ID As String = "Id"
    Private Const COLUMNLABEL_CODE As String = "Kode"
    Private Const COLUMNLABEL_VERSION As String = "Version"

    ''' <summary>
    ''' Each value is the DataTable column index of one product field, in the same order as the
    ''' labels added in Control_Load and the writes in GetDataFromServer.
    ''' </summary>
    Enum COLUMNS As Integer
        ProductId = 1
        ProductCode = 2
        ProductVersion = 3
        Tekst = 4
        Ptandel = 5
        Ssikr = 6
        Ssikrminus1 = 7
        Group1 = 8
        Group2 = 9
        Group5 = 10
        PercentGroup1 = 11
        PercentGroup2 = 12
        PercentGroup5 = 13
        TSCard = 14
        Type = 15
        From = 16
        ToDate = 17
    End Enum

    ''' <summary>
    ''' Declared WithEvents so that ButtonCopyData_Click can handle the button taken over from
    ''' ControlAdminButtons.
    ''' </summary>
    Protected WithEvents ButtonCopyData As PrireRel.Controls.Button

    Public Sub New()
        InitializeComponent()
        ' Reuses the existing check-data button rather than creating a new one, relabelling it and
        ' making it visible; the "&" makes K its keyboard access key.
        ButtonCopyData = Me.ControlAdminButtons.ButtonCheckData
        ButtonCopyData.Text = "&Kopier data"
        ButtonCopyData.Visible = True
    End Sub

    ''' <summary>
    ''' All setup is skipped in design mode, and InitGrid runs only after every label and column set
    ''' has been registered.
    ''' </summary>
    Private Sub Control_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            With ColumnLabels
                ' First column with index 0 is for edit mode. Then it follows what is in the other list of columns
                .Add(COLUMNLABEL_PRODUCT_ID) ' 1
                .Add(COLUMNLABEL_CODE) ' 2
                .Add(COLUMNLABEL_VERSION) ' 3
                .Add("Tekst") ' 4
                .Add("Pt. andel") ' 5
                .Add("S. sikr.") ' 6
                .Add("S. sikr. -1") ' 7
                .Add("Gr.1") ' 8
                .Add("Gr.2") ' 9
                .Add("Gr.5") ' 10
                .Add("% Gr.1") ' 11
                .Add("% Gr.2") ' 12
                .Add("% Gr.5") ' 13
                .Add("T.S.kort") ' 14
                .Add("Type") ' 15
                .Add("Fra") ' 16
                .Add("Til") ' 17
            End With
            ' Every column except ProductId must be non-empty, so a new row may leave the id
            ' blank; rowToElement then skips it when the row is created.
            ColumnsEmptyNotAllowed.Add(COLUMNS.ProductCode)
            ColumnsEmptyNotAllowed.Add(COLUMNS.ProductVersion)
            ColumnsEmptyNotAllowed.Add(COLUMNS.Tekst)
            ColumnsEmptyNotAllowed.Add(COLUMNS.Ptandel)
            ' Added as an Integer: the check looks up the Integer column index, which a boxed COLUMNS
            ' value never equals.
            ColumnsEmptyNotAllowed.Add(CInt(COLUMNS.Ssikr))
            ColumnsEmptyNotAllowed.Add(COLUMNS.Ssikrminus1)
            ColumnsEmptyNotAllowed.Add(COLUMNS.Group1)
            ColumnsEmptyNotAllowed.Add(COLUMNS.Group2)
            ColumnsEmptyNotAllowed.Add(COLUMNS.Group5)
            ColumnsEmptyNotAllowed.Add(COLUMNS.PercentGroup1)
            ColumnsEmptyNotAllowed.Add(COLUMNS.PercentGroup2)
            ColumnsEmptyNotAllowed.Add(COLUMNS.PercentGroup5)
            ColumnsEmptyNotAllowed.Add(COLUMNS.TSCard)
            ColumnsEmptyNotAllowed.Add(COLUMNS.Type)
            ColumnsEmptyNotAllowed.Add(COLUMNS.From)
            ColumnsEmptyNotAllowed.Add(COLUMNS.ToDate)

            ' Numeric-only columns are the id, code, version, patient share, grant, the three
            ' group grants and the three percentages; the bool, text, type and date columns are
            ' left out.
            ColumnsOnlyNumbers.Add(COLUMNS.ProductId)
            ColumnsOnlyNumbers.Add(COLUMNS.ProductCode)
            ColumnsOnlyNumbers.Add(COLUMNS.ProductVersion)
            ColumnsOnlyNumbers.Add(COLUMNS.Ptandel)
            ColumnsOnlyNumbers.Add(COLUMNS.Ssikr)
            ' Raw integers 8 to 12 are the same indexes as Group1 through PercentGroup2 in
            ' COLUMNS.
            ColumnsOnlyNumbers.Add(8)
            ColumnsOnlyNumbers.Add(9)
            ColumnsOnlyNumbers.Add(10)
            ColumnsOnlyNumbers.Add(11)
            ColumnsOnlyNumbers.Add(12)
            ColumnsOnlyNumbers.Add(COLUMNS.PercentGroup5)

            ColumnsOnlyDates.Add(COLUMNS.From)
            ColumnsOnlyDates.Add(COLUMNS.ToDate)
            ColumnsOnlyBools.Add(COLUMNS.Ssikrminus1)
            ColumnsOnlyBools.Add(COLUMNS.TSCard)

            ' Columns 1 to 3 (id, code, version) are the ones rowToElement reads with
            ' Integer.Parse.
            ColumnsTypeNumber.Add(1)
            ColumnsTypeNumber.Add(2)
            ColumnsTypeNumber.Add(3)

            Text_Multiple_Elements = TXT_Multiple_ELEMENTS
            Text_One_Element = TXT_ONE_ELEMENT
            ' The product id column serves as the identity column, and sorting from the grid is
            ' turned off.
            IdentityColumn = 1
            AllowSort = False

            InitGrid()
        End If
    End Sub

    Public Overrides Sub GetData()
        GetDataFromServer()
    End Sub

    ''' <summary>
    ''' EditMode is switched off while rows are appended and switched back on only after the loop
    ''' ends.
    ''' </summary>
    Private Sub GetDataFromServer()
        SetStatusMessage(MSG_WAIT_GETTING)
        EditMode = False
        Dim index As Integer
        Dim row As DataRow
        Dim dataList = DataManagerFactory.productDataManager().GetDataList
        For Each item As ProductObject In dataList
            Dim grp1ExcessGrantPerc As String
            ' A missing percentage is shown as "0". On save, TryParse reads that back as 0, so a
            ' product that had no value stores 0 afterwards.
            If Not item.Grp1ExcessGrantPerc.HasValue Then
                grp1ExcessGrantPerc = "0"
            Else
                grp1ExcessGrantPerc = item.Grp1ExcessGrantPerc.ToString
            End If
            Dim grp2ExcessGrantPerc As String
            If Not item.Grp2ExcessGrantPerc.HasValue Then
                grp2ExcessGrantPerc = "0"
            Else
                grp2ExcessGrantPerc = item.Grp2ExcessGrantPerc.ToString
            End If
            Dim grp3ExcessGrantPerc As String
            If Not item.Grp3ExcessGrantPerc.HasValue Then
                grp3ExcessGrantPerc = "0"
            Else
                grp3ExcessGrantPerc = item.Grp3ExcessGrantPerc.ToString
            End If
            Dim validFrom As String
            ' A missing ValidFrom is shown as the earliest SQL Server datetime and a missing
            ' ValidUntil as the latest. Both parse back as real dates on save, so the fields are
            ' no longer null after a round trip.
            If Not item.ValidFrom.HasValue Then
                validFrom = SqlTypes.SqlDateTime.MinValue.Value.ToShortDateString
            Else
                validFrom = item.ValidFrom.ToString
            End If
            Dim validUntil As String
            If Not item.ValidUntil.HasValue Then
                validUntil = SqlTypes.SqlDateTime.MaxValue.Value.ToShortDateString
            Else
                validUntil = item.ValidUntil.ToString
            End If
            ' index counts rows only for this progress text, so the first product shows as 1 of
            ' dataList.Count.
            SetStatusMessage("Vent, indsætter Produkt " & index + 1 & " af " & dataList.Count)
            row = DT.NewRow
            ' Loaded rows start unchecked. The col counter writes the fields in COLUMNS order, so
            ' its sequence must match the enum.
            row.Item(Column_Edit) = False
            With row
                Dim col As Integer = 1
                .Item(col) = item.ProductId : col = col + 1
                .Item(col) = item.ProductCode : col = col + 1
                .Item(col) = item.ProductVersion : col = col + 1
                .Item(col) = item.Description : col = col + 1
                .Item(col) = item.PatientShare.ToString : col = col + 1
                .Item(col) = item.InsuaranceGrant.ToString : col = col + 1
                .Item(col) = item.IsOneTimeGrant.ToString : col = col + 1
                .Item(col) = item.Grp1Grant.ToString : col = col + 1
                .Item(col) = item.Grp2Grant.ToString : col = col + 1
                .Item(col) = item.Grp3Grant.ToString : col = col + 1
                .Item(col) = grp1ExcessGrantPerc : col = col + 1
                .Item(col) = grp2ExcessGrantPerc : col = col + 1
                .Item(col) = grp3ExcessGrantPerc : col = col + 1
                .Item(col) = item.IsCoveredWithCard.ToString : col = col + 1
                .Item(col) = item.AgreementType : col = col + 1
                .Item(col) = validFrom : col = col + 1
                .Item(col) = validUntil : col = col + 1

                ' Marks the row as coming from the server, so SaveSelectedRows will call Update on
                ' it instead of Create.
                .Item(Column_IsOld) = True
            End With
            DT.Rows.Add(row)
            index += 1
        Next
        EditMode = True
        ' A count of exactly 1 uses the singular label, while 0 and 2 or more use the plural.
        If dataList.Count = 1 Then
            SetStatusMessage(dataList.Count & " " & Text_One_Element & " hentet.")
        Else
            SetStatusMessage(dataList.Count & " " & Text_Multiple_Elements & " hentet.")
        End If
    End Sub

    ''' <summary>
    ''' Walks from the last row to the first so that, if Delete removes a row from the collection,
    ''' the indexes still to be visited do not shift.
    ''' </summary>
    Public Overrides Sub DeleteSelectedRows()
        Dim deleted As Integer = 0
        Dim element As ProductObject
        Dim row As DataRow
        Dim index As Integer

        SetStatusMessage(MSG_WAIT_DELETING)

        For index = DT.Rows.Count - 1 To 0 Step -1
            row = DT.Rows(index)
            If CBool(row(Column_Edit)) Then
                ' Only ProductId is set on the object passed to Remove.
                element = New ProductObject()
                Try
                    element.ProductId = Integer.Parse(row(COLUMNS.ProductId).ToString)
                    DataManagerFactory.productDataManager.Remove(element)
                    deleted += 1
                    row.Delete()
                Catch ex As Exception
                    SetStatusMessage("zero " & Text_One_Element & " slettet.")
                End Try
            End If
        Next
        If deleted = 1 Then
            SetStatusMessage(deleted & " " & Text_One_Element & " slettet.")
        Else
            SetStatusMessage(deleted & " " & Text_Multiple_Elements & " slettet.")
        End If
    End Sub

    Public Overrides Sub SaveSelectedRows()
        ' Any answer other than Yes cancels the whole save before any row is read.
        If MsgBox("Rettelser i produktdata kan medføre ændringer i allerede udskrevne regninger, såfremt de redigeres efterfølgende." & Environment.NewLine & Environment.NewLine & "Er du sikker på at du vil fortsætte?", MsgBoxStyle.YesNo, "Gem") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim element, returnObj As ProductObject
        Dim edited As New ArrayList
        Dim row, index2, saved, created, updated As Integer
        saved = 0
        created = 0
        updated = 0
        SetStatusMessage(MSG_WAIT_SAVING)
        ' MaxRowsToLoop is an inclusive upper bound.
        For row = 0 To MaxRowsToLoop()
            ' edited holds the ids returned by earlier saves in this pass, so a row whose id is
            ' already listed is skipped.
            If Not edited.Contains(DataGrid.Item(row, COLUMN_NUMBER_KEY).ToString) Then
                If CBool(DataGrid.Item(row, Column_Edit)) Then
                    ' A DBNull in Column_IsOld marks a row added in the grid, which is created
                    ' without an id. Any other value means the row was loaded, so it is updated
                    ' using its parsed id.
                    If DataGrid.Item(row, Column_IsOld).Equals(DBNull.Value) Then
                        element = rowToElement(row, False)
                        returnObj = DataManagerFactory.productDataManager.Create(element)
                        created += 1
                    Else
                        element = rowToElement(row, True)
                        updated += 1
                        returnObj = DataManagerFactory.productDataManager.Update(element)
                    End If
                    ' A Nothing result counts as a failure: the error message is shown and the
                    ' loop goes on with the next row.
                    If Not returnObj Is Nothing Then
                        edited.Add(returnObj.ProductId.ToString)
                        saved += 1
                        ' Finds every row with the returned code and version (columns 2 and 3),
                        ' writes the returned id into column 1, unchecks it and marks it old. For
                        ' example, a new row with code 100 and version 2 that the server saves as
                        ' id 57 gets 57 in column 1, so it is not saved again.
                        For index2 = 0 To MaxRowsToLoop()
                            If DataGrid.Item(index2, 2).ToString = returnObj.ProductCode.ToString Then
                                If DataGrid.Item(index2, 3).ToString = returnObj.ProductVersion.ToString Then
                                    DataGrid.Item(index2, 1) = returnObj.ProductId
                                    DataGrid.Item(index2, Column_Edit) = False
                                    DataGrid.Item(index2, Column_IsOld) = True
                                End If
                            End If
                        Next
                    Else
                        SetStatusMessage(MSG_ERROR_SAVE)
                    End If
                End If
            End If
        Next
        If saved = 1 Then
            SetStatusMessage(saved.ToString & " " & Text_One_Element & " gemt (" & created.ToString & " oprettet, " & updated.ToString & " modificeret).")
        Else
            SetStatusMessage(saved.ToString & " " & Text_Multiple_Elements & " gemt (" & created.ToString & " oprettet, " & updated.ToString & " modificeret).")
        End If
    End Sub

    ''' <summary>
    ''' When key is False the id cell is not read, but col still moves past it. Integer.Parse,
    ''' Double.Parse and Boolean.Parse throw on unparsable text, while the percentages and dates use
    ''' TryParse and leave the property unset when the text does not parse.
    ''' </summary>
    Private Function rowToElement(ByVal rowNumber As Integer, ByVal key As Boolean) As ProductObject
        Dim element As New ProductObject()
        With element
            Dim col As Integer = 1
            If key Then
                .ProductId = Integer.Parse(DataGrid.Item(rowNumber, col).ToString)
            End If
            col += 1
            .ProductCode = Integer.Parse(DataGrid.Item(rowNumber, col).ToString) : col += 1
            .ProductVersion = Integer.Parse(DataGrid.Item(rowNumber, col).ToString) : col += 1
            .Description = DataGrid.Item(rowNumber, col).ToString : col += 1
            .PatientShare = Double.Parse(DataGrid.Item(rowNumber, col).ToString) : col += 1
            .InsuaranceGrant = Double.Parse(DataGrid.Item(rowNumber, col).ToString) : col += 1
            .IsOneTimeGrant = Boolean.Parse(DataGrid.Item(rowNumber, col).ToString) : col += 1
            .Grp1Grant = Double.Parse(DataGrid.Item(rowNumber, col).ToString) : col += 1
            .Grp2Grant = Double.Parse(DataGrid.Item(rowNumber, col).ToString) : col += 1
            .Grp3Grant = Double.Parse(DataGrid.Item(rowNumber, col).ToString) : col += 1
            Dim value1 As Double
            If Double.TryParse(DataGrid.Item(rowNumber, col).ToString, value1) Then
                ' The parsed Double is turned back into text and converted again with CDbl before
                ' it is assigned.
                .Grp1ExcessGrantPerc = CDbl(value1.ToString)
            End If
            col += 1
            Dim value2 As Double
            If Double.TryParse(DataGrid.Item(rowNumber, col).ToString, value2) Then
                .Grp2ExcessGrantPerc = CDbl(value2.ToString)
            End If
            col += 1
            Dim value3 As Double
            If Double.TryParse(DataGrid.Item(rowNumber, col).ToString, value3) Then
                .Grp3ExcessGrantPerc = CDbl(value3.ToString)
            End If
            col += 1
            .IsCoveredWithCard = Boolean.Parse(DataGrid.Item(rowNumber, col).ToString) : col += 1
            .AgreementType = DataGrid.Item(rowNumber, col).ToString : col += 1
            Dim value4 As DateTime
            If DateTime.TryParse(DataGrid.Item(rowNumber, col), value4) Then
                .ValidFrom = value4
            End If
            col += 1
            Dim value5 As DateTime
            If DateTime.TryParse(DataGrid.Item(rowNumber, col), value5) Then
                .ValidUntil = value5
            End If
        End With
        Return element
    End Function

    ''' <summary>
    ''' The clipboard is emptied first. Then each checked row, taken from last to first, adds one
    ''' line with columns 2 to 17 joined by commas, so the product id is never copied.
    ''' </summary>
    Private Sub ButtonCopyData_Click(sender As Object, e As EventArgs) Handles ButtonCopyData.Click
        System.Windows.Forms.Clipboard.SetDataObject(String.Empty)
        Dim sb As New StringBuilder()
        Dim row As DataRow
        For index As Integer = DT.Rows.Count - 1 To 0 Step -1
            row = DT.Rows(index)
            If CBool(row(Column_Edit)) Then
                Dim col As Integer = 2
                ' Each statement appends the current cell, advances col and adds a separator; the
                ' sixteenth cell, at 408, ends the line with a newline instead.
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : col += 1 : sb.Append(",")
                sb.Append(row(col)) : sb.Append(Environment.NewLine)
            End If
        Next
        System.Windows.Forms.Clipboard.SetDataObject(sb.ToString)
    End Sub

    ''' <summary>
    ''' The base sort runs first, and then its Sort string is replaced with an ascending sort on
    ''' columns named "1" and "2".
    ''' </summary>
    Protected Overrides Sub Sort(ByVal dv As System.Data.DataView)
        MyBase.Sort(dv)
        dv.Sort = "1 ASC, 2 ASC"
    End Sub

End Class
