Imports PrireRel.CybeTor.Data
Imports PrireRel.General
Imports PrireRel.Economy
Imports PrireRel.CybeTor.Economy
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Modules.Contract.Data
Imports PrireRel.CybeTor.Modules.Economy.Data
Imports PrireRel.CybeTor.Modules.Healthcare.Data
Imports PrireRel.CybeTor.Modules.Economy.UI
Imports PrireRel.CybeTor.Modules.Contract.UI

Namespace Modules.Economy.Controls
''' <summary>
''' Screen part that holds one invoice's lines in a DataGrid bound to a one-table DataSet. It checks
''' each line against the contract, prices it by treatment date and splits it into patient and
''' municipal parts. It pushes the totals, special services and warnings into InvoiceHeaderControl.
''' </summary>
Public Class InvoiceLineControl
    Inherits System.Windows.Forms.UserControl

#Region "Fields and properties"

    ''' <summary>
    ''' The table style's MappingName must equal this table name, and SizeChanged looks the style up
    ''' by it, so the three places have to stay in step.
    ''' </summary>
    Const DATAGRID_DATA_TABLE As String = "InvoiceLineDataTable"
    Const DATAGRID_DATA_SET As String = "InvoiceLineDataSet"

    'Declare constants for the numbers of the respective columns
    Const COLUMN_HEALTHCARE_ID As Integer = 0
    ''' <summary>
    ''' The column indexes are also the DataColumn names ("0".."9") and the column style mapping
    ''' names. Every per-column array below is indexed by them, so each array must keep exactly ten
    ''' entries in this order.
    ''' </summary>
    Const COLUMN_AMOUNT As Integer = 1
    Const COLUMN_DESCRIPTION As Integer = 2
    Const COLUMN_UNIT_PRICE As Integer = 3
    Const COLUMN_CORRECTION As Integer = 4
    Const COLUMN_OWN_PAYMENT As Integer = 5
    Const COLUMN_PUBLIC_PAYMENT As Integer = 6
    Const COLUMN_TOTAL As Integer = 7
    Const COLUMN_SPECIAL As Integer = 8
    Const COLUMN_WARNINGS As Integer = 9

    ' Flag indicating if the data grid is being initialized
    Dim InitializingDataGrid As Boolean = False

    'The dataset used for binding the grid
    Private WithEvents DS As New DataSet(DATAGRID_DATA_SET)
    'Within the DataSet is a DataTable
    Private WithEvents DT As New DataTable(DATAGRID_DATA_TABLE)

    'Arrays holding the default values for the different columns. These constants are 
    'read from left to right. 
    'For example, the first value in the the 'ColumnLabels'-array is used as the header
    'for the first column.
    Private ColumnLabels() As String = New String() {"Afregn.", "Antal", "Beskrivelse", "Beløb", "Korrektion",
                                                    "Pat and", "Komm and", "Ialt",
                                                     "Speciel", "Advarsler"}
    ''' <summary>
    ''' Minimum widths in pixels. AutoSizeCol never makes a column narrower than these before adding
    ''' its padding.
    ''' </summary>
    Private ColumnSizes() As Integer = New Integer() {55, 35, 145, 60, 60, 60, 50, 50, 50, 185}

    'Arrays holding the respective lengths of fields in the columns (as defined by the database)
    Private ColumnLengths() As Integer = New Integer() {10, 10, 255, 50, 50, 50, 50, 50, 50, 255}

    ''' <summary>
    ''' FormatNumber follows the current culture, so the money defaults read "0,00" under a Danish
    ''' culture. Later parsing with Double.Parse/TryParse relies on the same culture.
    ''' </summary>
    Private ColumnDefaults() As String = New String() {"", "1", "", FormatNumber(0, 2), FormatNumber(0, 2),
                                                        FormatNumber(0, 2), FormatNumber(0, 2), FormatNumber(0, 2),
                                                        "", ""}
    ''' <summary>
    ''' Left at zero for every column, which is HorizontalAlignment.Left.
    ''' </summary>
    Private ColumnAlignments(9) As Integer
    Private ColumnReadOnlyStates() As Boolean = New Boolean() {False, False, False, True, False, True, True, True,
                                                               True, True}


    ' Set when the datagrid has been changed or populated by an incoming invoice
    Private _HasBeenEdited As Boolean = False

    ' The a reference to the invoice currently being shown in the grid (CReditnote or invoice)
    Private _Invoice As ContractInvoiceObject
    ' The a reference to the patient currently selected
    Private _Patient As PatientObject
    ' The list of all healthcares
    Dim HealthcareDataList As PrireRel.Data.DataList

    ' Set when the control is used in a context that disallows the user to edit the invoice
    Private _Disable As Boolean = False

    'makes it possible to get specialdates via the grid.
    Private _SpecialDates As Hashtable

    ' The row that held the current cell before the latest cell change
    Private PreviousRowIndex As Integer = 0

    ''' <summary>
    ''' Copies the header fields and the grid lines into _Invoice. Returns False, after showing a
    ''' message, when there are no usable lines, no external invoice number (except for special
    ''' treatment), no clinic, failed clinic checks or no patient. Nothing is written to _Invoice
    ''' unless every check passes.
    ''' </summary>
    Public Function SaveInvoice() As Boolean
        Dim ClinicInfo As PrireRel.CybeTor.Clinic.DL.ClinicObject
        Dim InvoiceLines As List(Of ContractInvoiceLineObject)

        ' Built first: each row that fails to parse shows its own message and is dropped. So a
        ' grid with only bad or empty-id rows ends up in the "no lines" message.
        InvoiceLines = CurrentInvoiceLines()
        If InvoiceLines.Count = 0 Then
            MessageBox.Show("Der er ingen fakturalinier at gemme", "Gem faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            'Set header info

            ' The invoice number at the private clinic must always be specified
            If Me.InvoiceHeaderControl.ExternalInvoiceId = "" And Not InvoiceHeaderControl.HeaderInfo.IsSpecialTreatement Then
                MessageBox.Show("Angiv venligst det fakturanr, som er på fakturaen", "Gem faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.InvoiceHeaderControl.FocusOnExternalInvoiceId()
                Return False
            End If

            ClinicInfo = Me.InvoiceHeaderControl.Clinic
            If (ClinicInfo Is Nothing) Then
                MessageBox.Show("Der er ikke tilknyttet nogen private klinik", "Gem faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else
                ' Check the clinic's vital information
                If Not (ValidClinicInfo(ClinicInfo)) Then
                    Return False
                End If
            End If

            If _Patient Is Nothing Then
                MessageBox.Show("Der er ikke tilknyttet nogen patient??", "Gem faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else
                ' ValidClinicInfo may have replaced empty clinic fields with "-", and SetClinic
                ' copies those values onto the invoice.
                SetClinic(ClinicInfo)
                _Invoice.BillingDate = InvoiceHeaderControl.BillingDate
                _Invoice.TreatmentDate = InvoiceHeaderControl.TreatmentDate
                _Invoice.PaymentDate = InvoiceHeaderControl.PaymentDate
                _Invoice.PatientId = _Patient.PatientId
                _Invoice.ExternalInvoiceId = Me.InvoiceHeaderControl.ExternalInvoiceId
                _Invoice.Description = InvoiceHeaderControl.Description
                _Invoice.Account = InvoiceHeaderControl.Account
                _Invoice.PaymentId = Me.InvoiceHeaderControl.PaymentId
                ' Empties the previous list object in place before the new list takes its place,
                ' so anyone still holding the old list sees it empty.
                If Not _Invoice.ContractInvoiceLines Is Nothing Then _Invoice.ContractInvoiceLines.Clear()
                _Invoice.ContractInvoiceLines = InvoiceLines
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' In disabled mode the row itself is left as loaded, but the totals are still recomputed.
    ''' </summary>
    Private Sub ValidateCurrentRow(ByVal RowIndex As Integer)
        'Handles updating the constant parts of the current row

        If Not _Disable Then
            UpdateRow(RowIndex)
        End If

        'Process the computed values of the row
        ProcessComputedValues()
    End Sub

    ''' <summary>
    ''' ContractHealthcareIds is filled by ActivateContract. When no contract exists it holds every
    ''' known healthcare id.
    ''' </summary>
    Private Function HasValidHealthcareId(ByVal HealthcareId As Integer) As Boolean
        'Returns true if the healthcare id specified is a valid one according to the contract

        If ContractHealthcareIds.Contains(HealthcareId) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Always returns True. With no contract found, an empty ContractObject is created whose id
    ''' list is every healthcare in HealthcareDataList, so HealthcareDataList must be loaded before
    ''' this runs.
    ''' </summary>
    Private Function ActivateContract() As Boolean

        'Find the contract this invoice is for
        Contract = GetContract()
        If Contract Is Nothing Then
            ' Without a contract all healthcares are valid
            Dim HDO As HealthcareObject
            Contract = New ContractObject
            Dim ContractHIDs As New List(Of Integer)
            For Each HDO In HealthcareDataList
                ContractHIDs.Add(HDO.HealthcareId)
            Next
            Contract.HealthcareIds = ContractHIDs
            ContractHealthcareIds = ContractHIDs
            Return True
        Else
            'Prepare the list of valid healthcare IDs. 
            'This list is used to validate input in the datagrid.
            If Not _Disable Then
                ' In disabled mode the list is not refreshed, because rows are never revalidated
                ' there.
                ContractHealthcareIds = Contract.HealthcareIds
            End If

            Return True
        End If
    End Function

    ''' <summary>
    ''' Sizes every column to its content, then gives the warnings column whatever room is left.
    ''' Example: client width 872, columns summing to 750, so the warnings column grows by 872 - 750
    ''' - 40 = 82. A negative result shrinks it.
    ''' </summary>
    Private Sub AutoSizeGrid(ByRef grdCont As InvoiceDataGrid, ByVal Tablestyle As String)
        'Purpose: To size the columns to show all data.
        'Pre:   grdCont contains all required Columns.
        'Post:  all column have been sized.

        Dim i As Integer
        Dim nPrevColsWidth As Integer  'holds the sum of column width for the following width adjustment.
        Dim n As Integer

        'Determine the total width of the columns.
        For i = 0 To DT.Columns.Count - 1
            nPrevColsWidth += AutoSizeCol(i, grdCont, Tablestyle)
        Next

        If DT.Columns.Count > 0 Then
            'adjust the last column width to fill the datagrid.
            n = grdCont.ClientSize.Width - nPrevColsWidth - 40
            With grdCont.TableStyles(Tablestyle).GridColumnStyles(COLUMN_WARNINGS)
                .Width += n
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns the new width, which is the larger of the header width (at least ColumnSizes) and
    ''' the widest cell text, plus 10. Example: header measures 40 against a minimum of 55, longest
    ''' cell 70, so the width is 80. The Graphics object is created from the grid handle, so the
    ''' grid must already have a window.
    ''' </summary>
    Private Function AutoSizeCol(ByVal col As Integer, ByRef grdCont As InvoiceDataGrid, ByVal Tablestyle As String) As Integer
        'Purpose: To size a columns to the size of the longest entry.
        'Pre:   cont defines a valid component on the form.
        '       col defines a valid column index.
        '       grdCont contains the required column.
        'Post:  The columns width has been adjusted.
        '       Function result contains the new width of the column.

        Dim g As Graphics
        Dim sf As StringFormat
        Dim sfClient As SizeF
        Dim nMaxSFWidth As Single   'width of the longest entry.
        Dim i As Integer            'loop control counter.
        Dim nMaxRows As Integer
        Dim nSpacer As Integer = 10    'used to add a indentation of sorts to the width.
        Dim nMaxHeaderWidth As Integer = 10   'distance between the header and the next header.

        'Create a graphics object for determining text width.
        g = Graphics.FromHwnd(grdCont.Handle)

        'Use the measure string method.
        sf = New StringFormat(StringFormat.GenericTypographic)

        nMaxRows = DT.Rows.Count
        nMaxSFWidth = 0

        'determine the size of the column header.
        sfClient = g.MeasureString(grdCont.TableStyles(Tablestyle).GridColumnStyles(col).HeaderText, grdCont.Font, 500, sf)

        If sfClient.Width < ColumnSizes(col) Then
            sfClient.Width = ColumnSizes(col)
        End If


        ' Measures the cell text through the grid indexer, so every row counted in DT must be
        ' reachable through the grid's binding.
        For i = 0 To nMaxRows - 1
            'Get width of column for this row.
            Dim sfRow As SizeF = g.MeasureString(grdCont(i, col).ToString, grdCont.Font, 500, sf)

            'set max width for this row.
            If sfRow.Width > nMaxSFWidth Then
                nMaxSFWidth = sfRow.Width
            End If
        Next

        g.Dispose()

        'set the width of the column in the data grid
        If sfClient.Width < nMaxSFWidth Then
            grdCont.TableStyles(Tablestyle).GridColumnStyles(col).Width = CInt(nMaxSFWidth) + nSpacer
        Else
            grdCont.TableStyles(Tablestyle).GridColumnStyles(col).Width = CInt(sfClient.Width) + nMaxHeaderWidth
        End If

        'return the column width
        Return grdCont.TableStyles(Tablestyle).GridColumnStyles(col).Width

    End Function

    ''' <summary>
    ''' CStr of a DBNull cell throws, so callers rely on the column defaults never leaving a cell
    ''' null.
    ''' </summary>
    Private Function GetGridItem(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As String
        Return CStr(DataGridInvoiceLines(RowIndex, ColumnIndex))
    End Function

    ''' <summary>
    ''' The column's edit TextBox holds only the cell currently being edited. This returns that
    ''' pending text whatever RowIndex is passed.
    ''' </summary>
    Private Function GetGridItemFromStyle(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As String
        Return CType(DataGridInvoiceLines.TableStyles(0).GridColumnStyles(ColumnIndex), DataGridTextBoxColumn).TextBox.Text
    End Function


    ''' <summary>
    ''' Mutates the clinic object. For emergency treatment an empty VAT id or address becomes "-".
    ''' An empty contractor id becomes "-" for emergency or special treatment. Any other empty field
    ''' shows a message and returns False. ClinicId 0 is treated as no clinic chosen.
    ''' </summary>
    Private Function ValidClinicInfo(ByVal C As PrireRel.CybeTor.Clinic.DL.ClinicObject) As Boolean
        'Makes a vital check on an incoming clinic record.
        If C.ClinicId = 0 Then
            MessageBox.Show("Vælg venligst en privat klinik", "Gem faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            If C.VatId = "" Then
                If _HeaderInfo.EmergencyTreatment Then
                    C.VatId = "-"
                Else
                    MessageBox.Show("Klinikken har ingen SE/CPR nummer, hvilket den skal have.", "Gem faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

            End If
            If C.ContractorId = "" Then
                If _HeaderInfo.EmergencyTreatment Or HeaderInfo.IsSpecialTreatement Then
                    C.ContractorId = "-"

                Else
                    MessageBox.Show("Klinikken har ingen ydernummer, hvilket den skal have.", "Gem faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

            End If
            If C.StreetAddress = "" Then
                If _HeaderInfo.EmergencyTreatment Then
                    C.StreetAddress = "-"
                Else
                    MessageBox.Show("Klinikken har ikke en adresse angivet, hvilket den skal have.", "Gem faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
            Return True
        End If

    End Function


    ''' <summary>
    ''' Builds one column style per DataColumn. Integer columns get number-only editors for id and
    ''' amount, and decimal editors for correction and total. MappingName is the column index as
    ''' text, matching the DataColumn names made in ClearDataGrid.
    ''' </summary>
    Private Sub AddSchemaDataTableStyle()
        Dim ColCtr As Integer
        Dim objTableStyle As New DataGridTableStyle
        Dim objNewCol As DataGridColumnStyle  'holds a new width column.
        Dim sbHdrFG As New SolidBrush(Color.Blue)
        Dim sbHdrBg As New SolidBrush(Color.White)

        ColCtr = DT.Columns.Count - 1

        'Name the table to be customized the same as the data table.
        objTableStyle.MappingName = DATAGRID_DATA_TABLE

        objTableStyle.AlternatingBackColor = System.Drawing.Color.White

        objTableStyle.HeaderBackColor = Color.FromArgb(242, 248, 253)
        objTableStyle.SelectionBackColor = Color.FromArgb(243, 77, 0)
        For ColCtr = 0 To ColCtr

            Select Case ColCtr
                Case COLUMN_HEALTHCARE_ID
                    Dim col As New DataGridNumberTextBoxColumn(DataGridNumberTextBoxColumn.DataGridNumberColumnType.TYPE_INTEGER)
                    ' Kept so the id editor's events can be handled through the WithEvents field.
                    Me.HealthcareIdTextBox = col.TextBox
                    objNewCol = col
                Case COLUMN_AMOUNT
                    objNewCol = New DataGridNumberTextBoxColumn(DataGridNumberTextBoxColumn.DataGridNumberColumnType.TYPE_INTEGER)
                Case COLUMN_CORRECTION, COLUMN_TOTAL
                    objNewCol = New DataGridNumberTextBoxColumn(DataGridNumberTextBoxColumn.DataGridNumberColumnType.TYPE_DECIMAL)
                Case Else
                    Dim col As New DataGridTextBoxColumn
                    col.TextBox.Multiline = True
                    col.TextBox.Height = 50
                    objNewCol = col
            End Select
            objTableStyle.PreferredRowHeight = 5

            objNewCol.Width = ColumnSizes(ColCtr)

            objNewCol.MappingName = ColCtr.ToString
            objNewCol.HeaderText = ColumnLabels(ColCtr)
            objNewCol.Alignment = ColumnAlignments(ColCtr)
            objNewCol.ReadOnly = ColumnReadOnlyStates(ColCtr)

            'add the column to grid style.
            objTableStyle.GridColumnStyles.Add(objNewCol)
        Next

        objTableStyle.RowHeadersVisible = True
        objTableStyle.AllowSorting = True

        DataGridInvoiceLines.TableStyles.Add(objTableStyle)
    End Sub

    ''' <summary>
    ''' Loads by a filter on healthcareId and then picks by key. Returns Nothing when the id has no
    ''' record.
    ''' </summary>
    Private Function GetHealthcareInfo(ByVal HealthcareId As String) As HealthcareObject
        Return CType(DataManagerFactory.HealthcareDataManager.GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("healthcareId", HealthcareId)).GetDataObjectByKey(HealthcareId.ToString), HealthcareObject)
    End Function

    ''' <summary>
    ''' Updates the datagrid with the given invoice
    ''' </summary>
    ''' <param name="invoice">The invoice from which to update the invoice data grid</param>
    ''' <param name="clearGrid">Clears the grid before adding new rows</param>
    ''' <remarks></remarks>
    Friend Sub UpdateDataGrid(ByVal invoice As ContractInvoiceObject, ByVal clearGrid As Boolean)
        ' A Nothing invoice leaves the grid untouched. With clearGrid False the rows are appended
        ' after the existing ones.
        If Not invoice Is Nothing Then
            ' The current row is moved only on a grid with a window: Mono refuses a current cell before
            ' (an invoice set before the form is shown), where the grid has no row to leave yet.
            If clearGrid Then
                'Clear the grid
                If DataGridInvoiceLines.IsHandleCreated Then DataGridInvoiceLines.CurrentRowIndex = 0
                DT.Rows.Clear()
            ElseIf DataGridInvoiceLines.IsHandleCreated Then
                DataGridInvoiceLines.CurrentRowIndex = DT.Rows.Count - 1
            End If
            ' Save the Invoice
            Dim invoiceLines As List(Of ContractInvoiceLineObject) = invoice.ContractInvoiceLines
            If Not invoiceLines Is Nothing Then
                If invoiceLines.Count > 0 Then
                    For Each invoiceLine As ContractInvoiceLineObject In invoiceLines
                        Dim currentDataRow As DataRow = DT.NewRow()
                        ' The row is added before it is filled, so column defaults cover any item
                        ' not set below.
                        DT.Rows.Add(currentDataRow)
                        Dim am As Integer = invoiceLine.Amount
                        Dim up As Double = invoiceLine.UnitPrice
                        Dim healthCareId As Integer = invoiceLine.HealthcareId
                        Dim correction As Double = invoiceLine.Correction
                        Dim description As String = invoiceLine.Description
                        Dim own As Double = invoiceLine.PatientPart
                        Dim county As Double = invoiceLine.CountyPart
                        ' The line total is recomputed from the stored parts rather than read from
                        ' the invoice. Example: 2 × 150,00 + (-20,00) = 280,00.
                        Dim tp As Double = am * up + correction
                        currentDataRow.Item(COLUMN_HEALTHCARE_ID) = healthCareId.ToString
                        currentDataRow.Item(COLUMN_AMOUNT) = am.ToString
                        currentDataRow.Item(COLUMN_DESCRIPTION) = description
                        currentDataRow.Item(COLUMN_UNIT_PRICE) = FormatNumber(up, 2)
                        currentDataRow.Item(COLUMN_CORRECTION) = FormatNumber(correction, 2)
                        currentDataRow.Item(COLUMN_TOTAL) = FormatNumber(tp.ToString, 2)
                        If invoiceLine.Warnings Is Nothing Then
                            currentDataRow.Item(COLUMN_WARNINGS) = ""
                        Else
                            currentDataRow.Item(COLUMN_WARNINGS) = invoiceLine.Warnings
                        End If
                        currentDataRow.Item(COLUMN_OWN_PAYMENT) = FormatNumber(own, 2)
                        currentDataRow.Item(COLUMN_PUBLIC_PAYMENT) = FormatNumber(county, 2)
                        If invoiceLine.Special.HasValue Then
                            ' Shows the keyword text, not the number. CurrentInvoiceLines maps the
                            ' text back to the number when saving.
                            currentDataRow.Item(COLUMN_SPECIAL) = GetSpecialInfo(invoiceLine.Special.Value)
                        Else
                            currentDataRow.Item(COLUMN_SPECIAL) = ""
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the row's description and warnings as a tooltip. Columns 2 and 9 are
    ''' COLUMN_DESCRIPTION and COLUMN_WARNINGS.
    ''' </summary>
    Private Sub DataGridInvoiceLines_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridInvoiceLines.MouseMove

        Dim grd As DataGrid
        grd = DataGridInvoiceLines

        Dim hti As DataGrid.HitTestInfo = grd.HitTest(New Point(e.X, e.Y))
        Dim cm As BindingManagerBase = Me.BindingContext(grd.DataSource, grd.DataMember)

        If hti.Row < cm.Count AndAlso hti.Type = DataGrid.HitTestType.Cell Then
            ' hitRow remembers the row the tooltip was built for. Resetting the tooltip on every
            ' move would restart its delay timer.
            If hti.Row <> hitRow Then   ' if we are still hitting the same row, don't redo the tooltip since it may restart the timer.
                If (Not Me.ToolTip Is Nothing) AndAlso Me.ToolTip.Active Then Me.ToolTip.Active = False

                Dim strDescription As String = ""
                Dim strWarnings As String
                ' First the description
                strDescription = strDescription & Me.DataGridInvoiceLines(hti.Row, 2).ToString

                ' Now the warnings
                strDescription = strDescription & vbCrLf & vbCrLf & "[ADVARSLER]" & vbCrLf
                strWarnings = Me.DataGridInvoiceLines(hti.Row, 9).ToString
                If strWarnings = "" Then strWarnings = "Ingen"
                strDescription = strDescription & strWarnings

                If Not strDescription = "" Then
                    hitRow = hti.Row
                    Me.ToolTip.SetToolTip(DataGridInvoiceLines, strDescription)
                    Me.ToolTip.Active = True
                Else
                    hitRow = -1
                End If
            End If
        End If

    End Sub

    Dim hitRow As Integer = -1

    ''' <summary>
    ''' Rebuilds the table, the binding and the column set from the per-column arrays. The flag
    ''' stops SizeChanged from auto-sizing while columns and styles are missing. Table styles are
    ''' cleared here and added again in AddSchemaDataTableStyle.
    ''' </summary>
    Private Sub ClearDataGrid()
        InitializingDataGrid = True

        'Initialize the grid
        DS.Clear()
        Dim DC As DataColumn
        Dim ColCtr As Integer

        DT.Columns.Clear()
        DT.Rows.Clear()
        DS.Tables.Clear()
        DataGridInvoiceLines.TableStyles.Clear()

        'Add the columns to the table, set the length of the columns
        For ColCtr = 0 To ColumnLabels.Length - 1
            ' Column names "0".."9" are what the column styles map to.
            DC = New DataColumn(ColCtr.ToString)
            DC.DefaultValue = ColumnDefaults(ColCtr)
            DT.Columns.Add(DC)
            DC.AutoIncrement = False
            DC.MaxLength = ColumnLengths(ColCtr)
        Next ColCtr

        'Add the DataTable to the DataSet
        DS.Tables.Add(DT)

        'Set the DataGridInvoiceLines DataSource to the dataset
        DataGridInvoiceLines.SetDataBinding(DS, DATAGRID_DATA_TABLE)

        'Set the caption for the datagrid
        DataGridInvoiceLines.CaptionText = "Faktura"

        InitializingDataGrid = False
    End Sub

    ''' <summary>
    ''' Returns the price of the first interval whose start and end dates both include SearchDate,
    ''' or -1 when there are no intervals or none matches. The time of day is dropped first, so a
    ''' treatment late on an interval's end date still matches when EndDate is stored at midnight.
    ''' </summary>
    Private Function GetHealthcarePriceFrom(ByVal SearchDate As Date, ByVal HDO As HealthcareObject) As Double
        'Returns the price of a certain healthcare HDO'
        Dim CurrentStart As Date
        Dim CurrentEnd As Date
        Dim CurrentPrice As Double = -1

        SearchDate = New Date(SearchDate.Year, SearchDate.Month, SearchDate.Day, 0, 0, 0, 0)

        'Find the price to this particular treatment date
        Dim PriceIntervals As List(Of HealthcarePriceIntervalObject)
        Dim HPI As HealthcarePriceIntervalObject

        'Get the intervals
        PriceIntervals = HDO.HealthcarePriceIntervals

        'Have the HPOs got any price intervals?
        If PriceIntervals Is Nothing Then
            Return -1
        Else
            If PriceIntervals.Count < 1 Then
                Return -1
            Else
                For Each HPI In PriceIntervals
                    CurrentStart = HPI.StartDate
                    CurrentEnd = HPI.EndDate

                    'Is the treatment occuring within the given interval?
                    If SearchDate >= CurrentStart And SearchDate <= CurrentEnd Then
                        CurrentPrice = HPI.Price
                        Exit For
                    End If
                Next
                Return CurrentPrice
            End If
        End If
    End Function

    ''' <summary>
    ''' Turns a special key into its text through the "healthcareSpecialType" keyword. Without a
    ''' keyword manager it returns the number as text. When the keyword is missing it shows a
    ''' message and returns "".
    ''' </summary>
    Private Function GetSpecialInfo(ByVal Special As Integer) As String
        'Returns the information related to a particular special key
        Dim SpecialInfo As String = ""
        If DataManagerFactory.KeywordDataManager Is Nothing Then
            Return Special.ToString
        Else
            Dim SpecialKW As Keyword

            ' Get the special keyword from the keywordmanager
            SpecialKW = DataManagerFactory.KeywordDataManager.GetKeyword("healthcareSpecialType")
            If SpecialKW Is Nothing Then
                MessageBox.Show("Mangler keyword: healthcareSpecialType")
            Else
                SpecialInfo = SpecialKW.GetItemText(Special.ToString)
            End If
            Return SpecialInfo
        End If
    End Function

    ''' <summary>
    ''' Resets every column that is derived from the healthcare id, while keeping the amount.
    ''' Negative indexes, as with no current row, are ignored.
    ''' </summary>
    Private Sub ClearRow(ByVal RowIndex As Integer)
        'Clears the values of the rows up to the columns based upon healthcared id
        If RowIndex >= 0 Then
            DataGridInvoiceLines.Item(RowIndex, COLUMN_HEALTHCARE_ID) = ""
            DataGridInvoiceLines.Item(RowIndex, COLUMN_DESCRIPTION) = ""
            DataGridInvoiceLines.Item(RowIndex, COLUMN_CORRECTION) = ColumnDefaults(COLUMN_CORRECTION)
            DataGridInvoiceLines.Item(RowIndex, COLUMN_SPECIAL) = ""
            DataGridInvoiceLines.Item(RowIndex, COLUMN_TOTAL) = ColumnDefaults(COLUMN_TOTAL)
            DataGridInvoiceLines.Item(RowIndex, COLUMN_UNIT_PRICE) = ColumnDefaults(COLUMN_UNIT_PRICE)
            DataGridInvoiceLines.Item(RowIndex, COLUMN_OWN_PAYMENT) = ColumnDefaults(COLUMN_UNIT_PRICE)
            DataGridInvoiceLines.Item(RowIndex, COLUMN_PUBLIC_PAYMENT) = ColumnDefaults(COLUMN_UNIT_PRICE)
            DataGridInvoiceLines.Item(RowIndex, COLUMN_WARNINGS) = ""
        End If
    End Sub

    ''' <summary>
    ''' Recomputes one row from its healthcare id. It checks the id against the contract, takes the
    ''' price for the header's treatment date, sets the description, special and warnings, computes
    ''' the total, and splits it into public and patient parts. An id that does not parse clears the
    ''' row without a message. An id outside the contract clears it with a message.
    ''' </summary>
    Private Sub UpdateRow(ByVal RowIndex As Integer)
        'Sets the values of the colums based upon healthcared id
        Dim price As Double
        Dim newtp As Double
        Dim correction As Double


        Dim HealthcareId As Integer
        Dim HDO As HealthcareObject
        Dim TreatmentDate As Date
        Dim HealthcarePrice As Double

        ' Get the billing information that will have to be applied to this part of the invoice
        '(Botilbud).
        Dim HealthcareGeneral As IBUTContract
        ' Patients older than 15 on the treatment date use the teen rules: 16 is teen, 15 is still
        ' minor. GetContract uses the same limit when choosing the contract.
        If PrireRel.Framework.AgeCalculator.CalcAge(_Patient.PersonCpr, Me.InvoiceHeaderControl.TreatmentDate) > 15 Then
            HealthcareGeneral = New BUTContractTeen
        Else
            HealthcareGeneral = New BUTContractMinor
        End If

        'First check if the healthcareid is valid in the contract
        Try
            HealthcareId = Integer.Parse(GetGridItem(RowIndex, COLUMN_HEALTHCARE_ID))

            'Validate the healthcare id
            If Not HasValidHealthcareId(HealthcareId) Then
                MessageBox.Show("Dette er ikke en valid sygesikringskode, ifølge kontrakten.", "Check fakturalinie", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ClearRow(RowIndex)
                Return
            End If
        Catch
            ClearRow(RowIndex)
            Return
        End Try

        'Get the HDO according to the given healthcare id
        HDO = GetHealthcareInfo(HealthcareId.ToString)

        'Have a valid HDO been found (it always should, since an entry is found in the ContractHealthCare table)
        If Not HDO Is Nothing Then

            'Find the price for this particular treatment date
            TreatmentDate = Me.InvoiceHeaderControl.TreatmentDate
            ' A missing price is shown as 0, so the user sees that no price covers this treatment
            ' date.
            HealthcarePrice = GetHealthcarePriceFrom(TreatmentDate, HDO)

            'If no price has been found... Set it to 0, so the user will see we cannot find a price for this treatment date
            If HealthcarePrice = -1 Then
                ' Set it to zero in the datagrid, so the user is prompted for this information.
                HealthcarePrice = 0
            End If

            'Update row values 
            If String.IsNullOrEmpty(DataGridInvoiceLines.Item(RowIndex, COLUMN_DESCRIPTION).ToString) Then
                ' A description the user already typed is kept. Only an empty one is filled from
                ' the healthcare.
                DataGridInvoiceLines.Item(RowIndex, COLUMN_DESCRIPTION) = HDO.Description
            End If
            DataGridInvoiceLines.Item(RowIndex, COLUMN_UNIT_PRICE) = FormatNumber(HealthcarePrice, 2)
            If HDO.Special.HasValue Then
                DataGridInvoiceLines.Item(RowIndex, COLUMN_SPECIAL) = GetSpecialInfo(HDO.Special.Value)
            Else
                DataGridInvoiceLines.Item(RowIndex, COLUMN_SPECIAL) = ""
            End If
            ' Validate the special
            If HDO.Special.HasValue Then
                If HDO.Special.Value > 0 Then
                    ' Only positive special keys are checked. Others clear the warnings cell.
                    ValidateSpecial(HDO.Special.Value, RowIndex)
                Else
                    DataGridInvoiceLines.Item(RowIndex, COLUMN_WARNINGS) = ""
                End If
            Else
                DataGridInvoiceLines.Item(RowIndex, COLUMN_WARNINGS) = ""
            End If
        Else
            ClearRow(RowIndex)
            Return
        End If


        Try
            ' "price" holds the amount column. When it fails to parse, the cell is reset to 1 but
            ' this pass computes with 0.
            price = Double.Parse(GetGridItem(RowIndex, COLUMN_AMOUNT))
        Catch
            DataGridInvoiceLines.Item(RowIndex, COLUMN_AMOUNT) = ColumnDefaults(COLUMN_AMOUNT)
            NotifyRowError(String.Format(Statics.LORVAFENResourcePool.GetString("ERR_INVOICE_AMOUNT_NOT_NUMERIC"), RowIndex + 1))
        End Try

        ' A correction that fails to parse is reset to 0,00 and counts as 0 in this pass.
        Try
            correction = Double.Parse(GetGridItem(RowIndex, COLUMN_CORRECTION))
            newtp = price * HealthcarePrice + correction
            DataGridInvoiceLines.Item(RowIndex, COLUMN_CORRECTION) = FormatNumber(correction, 2)
        Catch
            DataGridInvoiceLines.Item(RowIndex, COLUMN_CORRECTION) = ColumnDefaults(COLUMN_CORRECTION)
            NotifyRowError(String.Format(Statics.LORVAFENResourcePool.GetString("ERR_INVOICE_CORRECTION_NOT_NUMERIC"), RowIndex + 1))
        End Try


        ' This computation sets the row total. Example: amount 3, price 100,00, correction 15,00
        ' gives 315,00.
        newtp = price * HealthcarePrice + correction
        DataGridInvoiceLines.Item(RowIndex, COLUMN_TOTAL) = FormatNumber(newtp, 2)

        ' For necessary treatment at a clinic other than the patient's own private clinic, or when
        ' the patient has none, the whole total is put on the public part and nothing on the
        ' patient. The split below is then skipped.
        If Me.Invoice.NecessaryTreatment Then
            'If patient's private clinic location, not the contract should pay
            If Not Me.Patient.PrivateClinicid.HasValue OrElse Me.Patient.PrivateClinicid.Value <> Me.InvoiceHeaderControl.Clinic.ClinicId Then
                ' The whole price goes to the private clinic
                DataGridInvoiceLines.Item(RowIndex, COLUMN_PUBLIC_PAYMENT) = newtp
                DataGridInvoiceLines.Item(RowIndex, COLUMN_OWN_PAYMENT) = 0
                Return

            End If
        End If

        'Get the public part of the bill
        DataGridInvoiceLines.Item(RowIndex, COLUMN_PUBLIC_PAYMENT) = FormatNumber(HealthcareGeneral.GetPublicPartOfPayment(_Patient, newtp, 0, Nothing), 2)

        'Get the private part of the bill
        DataGridInvoiceLines.Item(RowIndex, COLUMN_OWN_PAYMENT) = FormatNumber(HealthcareGeneral.GetUserPartOfPayment(_Patient, newtp, 0, Nothing), 2)


    End Sub


    ''' <summary>
    ''' Writes warnings for special keys into the row's warnings cell, based on earlier specials
    ''' recorded in the header's SpecialDates. Key 1 warns on any earlier first-time service and on
    ''' a journal sent on or before the treatment date. Keys 2 and 3 warn on a key 2 or key 3
    ''' service created within the last year.
    ''' </summary>
    Private Sub ValidateSpecial(ByVal Special As Integer, ByVal RowIndex As Integer)
        ' Validates a special given by its key. Make sure that special is valid given the
        ' data filled in by the user

        Dim SI As SpecialInfoBag
        Dim FoundError As Boolean = False

        Select Case Special
            Case 1
                ' Validate that special 1 can only be used once per patient
                ' NOTE: When sending invoices, WM doesn't care about the first time.
                SI = Nothing
                If Me.InvoiceHeaderControl.SpecialDates.ContainsKey(Special) Then
                    SI = Me.InvoiceHeaderControl.SpecialDates(Special)
                    If SI IsNot Nothing Then
                        Me.DataGridInvoiceLines.Item(RowIndex, COLUMN_WARNINGS) = "Flere førstegangsydelser."
                        FoundError = True
                    End If
                End If

                ' Warn if the patient's journal was already sent by the treatment date.
                If _Patient.JournalSent.HasValue AndAlso _Patient.JournalSent.Value Then
                    Dim PJSD As Date = _Patient.JournalSentDate.Value
                    Dim TRDate As Date = Me.InvoiceHeaderControl.TreatmentDate
                    Dim Warning As String = "Journal allerede sendt."

                    ' When the first-time warning was already set, this one is added on a new line
                    ' instead of replacing it.
                    If PJSD <= TRDate Then
                        If FoundError Then
                            Warning = Me.DataGridInvoiceLines.Item(RowIndex, COLUMN_WARNINGS).ToString & vbCrLf & Warning
                        End If
                        Me.DataGridInvoiceLines.Item(RowIndex, COLUMN_WARNINGS) = Warning
                        FoundError = True
                    End If
                End If
            Case 2, 3
                'Code for special 2 (only one per year) and 3 (first additional service (Tilskudsberettiget)
                SI = Nothing
                If Me.InvoiceHeaderControl.SpecialDates.ContainsKey(2) Then
                    SI = Me.InvoiceHeaderControl.SpecialDates(2)
                    If Not SI Is Nothing Then
                        ' Measured against the current clock, not the treatment date. An entry
                        ' created 11 months ago warns, one created 13 months ago does not.
                        If SI.Created.AddYears(1) > DateTime.Now() Then
                            Me.DataGridInvoiceLines.Item(RowIndex, COLUMN_WARNINGS) = "Flere årsydelser indenfor 1 år."
                            FoundError = True
                        End If
                    End If
                End If

                ' Key 3 is only looked at when key 2 gave no warning, so at most one yearly
                ' warning is written.
                If Not FoundError Then
                    SI = Nothing

                    ' Check if the first additional service has been delivered within the last year
                    If Me.InvoiceHeaderControl.SpecialDates.ContainsKey(3) Then
                        SI = Me.InvoiceHeaderControl.SpecialDates(3)

                        If SI IsNot Nothing Then
                            If SI.Created.AddYears(1) > DateTime.Now() Then
                                ' Set a warning
                                Me.DataGridInvoiceLines.Item(RowIndex, COLUMN_WARNINGS) = "Flere årsydelser indenfor 1 år."
                                FoundError = True
                            End If
                        End If
                    End If
                End If
        End Select

    End Sub


    Private Sub NotifyRowError(ByVal ErrorMsg As String)
        MessageBox.Show(ErrorMsg, "Validering af række input", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Recomputes the grand, municipal and patient totals, the special services text, the row and
    ''' warning counts and the claim status, and writes them to the labels and the header. Requires
    ''' Invoice to be set, since TransactionId and FiscalYear are read from it.
    ''' </summary>
    Friend Sub ProcessComputedValues()
        'Calculates the computed values of the fields of the data grid

        Dim specialKeyword As Keyword = CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("healthcareSpecialType")
        Dim warnings As HashSet(Of String) = New HashSet(Of String)
        Dim total As Double = 0.0 'GrandTotal
        Dim currentValue As String
        Dim specialString As String = ""
        Dim fieldValue As Integer
        Dim warningCount As Integer = 0

        'these were meant to be used for a tooltip to think about.
        Dim currentSpecials As Hashtable = New Hashtable
        'The patient total
        Dim patientTotal As Double = 0.0
        'The county/municipality total
        Dim countyTotal As Double = 0.0

        Dim i As Integer
        ' Counts rows through the grid's binding, matching how the cells are read below.
        Dim rowCount As Integer = CurrentRowCount()

        For i = 0 To rowCount - 1

            Dim rowAmount As Integer
            ' Unparsable amount, correction or price counts as 0 in the grand total instead of
            ' failing.
            Integer.TryParse(DataGridInvoiceLines(i, COLUMN_AMOUNT), rowAmount)
            Dim rowCorrection As Double
            Double.TryParse(DataGridInvoiceLines(i, COLUMN_CORRECTION), rowCorrection)
            Dim rowPrice As Double
            Double.TryParse(DataGridInvoiceLines(i, COLUMN_UNIT_PRICE), rowPrice)

            Dim strWarning As String = ""
            If Not DataGridInvoiceLines(i, COLUMN_WARNINGS).Equals(DBNull.Value) Then
                strWarning = DataGridInvoiceLines(i, COLUMN_WARNINGS)
            End If

            If strWarning <> "" Then
                ' The set keeps each distinct warning text once for the status box, while
                ' warningCount counts every row that has a warning.
                warnings.Add(strWarning)
                warningCount += 1
            End If


            ' The grand total is computed from amount, price and correction, independently of the
            ' public and patient cells. So it can differ from their sum, for example when the
            ' values were entered by hand.
            total = total + rowAmount * rowPrice + rowCorrection

            'Add the amount of the entire row to the grand total
            countyTotal = countyTotal + Double.Parse(DataGridInvoiceLines(i, COLUMN_PUBLIC_PAYMENT))
            patientTotal = patientTotal + Double.Parse(DataGridInvoiceLines(i, COLUMN_OWN_PAYMENT))



            currentValue = DataGridInvoiceLines(i, COLUMN_SPECIAL).ToString


            'Add specials to treatment to be diplayed as tooltip
            If currentValue <> "" Then

                ' Add the specials to the a string in the grid
                Try
                    fieldValue = Integer.Parse(specialKeyword.GetItemValue(currentValue))
                Catch 'Ignore any errors
                End Try

                currentValue = specialKeyword.GetItemText(fieldValue.ToString)
                ' Each special service is listed once, comma-separated, in the order first seen.
                If Not currentSpecials.ContainsKey(fieldValue) Then
                    currentSpecials.Add(fieldValue, currentValue)
                    If specialString = "" Then
                        specialString = currentValue
                    Else
                        specialString = specialString & "," & currentValue
                    End If

                End If
            End If

        Next i

        'Set the grandtotal
        If Not _Invoice Is Nothing Then
            _Invoice.TotalPrice = total
        End If

        'Set the total value in the value
        LabelTotalValue.Text = FormatNumber(total, 2)
        'Set the county part in the house.
        LabelCountyTotal.Text = FormatNumber(countyTotal, 2)
        'set the patient part in the house.
        LabelPatientTotal.Text = FormatNumber(patientTotal, 2)

        ' Copy to the invoice header
        Dim ttotal As Double
        ' The header values are read back from the label text, so they are the totals rounded to
        ' two decimals. Example: 280,456 becomes 280,46.
        Double.TryParse(LabelTotalValue.Text, ttotal)
        Me.InvoiceHeaderControl.TotalPrice = ttotal

        Dim ctotal As Double
        Double.TryParse(LabelCountyTotal.Text, ctotal)
        Me.InvoiceHeaderControl.CountyTotalPrice = ctotal

        Dim ptotal As Double
        Double.TryParse(LabelPatientTotal.Text, ptotal)
        Me.InvoiceHeaderControl.PatientTotalPrice = ptotal

        Me.InvoiceHeaderControl.SpecialServices = specialString
        Me.InvoiceHeaderControl.RowCount = rowCount
        Me.InvoiceHeaderControl.WarningCount = warningCount


        Dim reStatus As String
        ' The keyword value for the transaction id is appended to the fiscal year as "year /
        ' value" when present.
        Dim claimStatus As String = CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("G19_NumRetriesForErrorCode").GetItemValue(Me.Invoice.TransactionId)

        If String.IsNullOrEmpty(claimStatus) Then
            reStatus = Me.Invoice.FiscalYear
        Else
            reStatus = Me.Invoice.FiscalYear & " / " & claimStatus
        End If


        Me.InvoiceHeaderControl.LabelClaimStatusAttemptValue.Text = reStatus
        Me.InvoiceHeaderControl.LabelClaimStatusCodeValue.Text = Me.Invoice.TransactionId
        Dim strWarn As String = String.Join(Environment.NewLine, warnings)
        ' The status text is cut to its first 255 characters. Math.Min keeps shorter texts whole
        ' instead of throwing.
        Me.InvoiceHeaderControl.TextBoxClaimStatusText.Text = strWarn.Substring(0, Math.Min(255, strWarn.Length))

    End Sub

    ''' <summary>
    ''' Picks the clinic's teen contract for patients older than 15 and the minor contract
    ''' otherwise. Returns Nothing when there is no patient, the chosen contract id is empty, or the
    ''' contract is not found.
    ''' </summary>
    Private Function GetContract() As ContractObject
        'Returns the instance of the contract object which matches to the data set in the current header
        Dim patientage As Long
        Dim minorContractId As Integer?
        Dim teenContractId As Integer?
        Dim contractId As Integer?
        Dim cid As Integer

        If Not _Patient Is Nothing Then
            patientage = PrireRel.Framework.AgeCalculator.CalcAge(_Patient.PersonCpr, Me.InvoiceHeaderControl.TreatmentDate)

            Dim clinic As PrireRel.CybeTor.Clinic.DL.ClinicObject = InvoiceHeaderControl.Clinic
            ' If either contract id is missing on the clinic from the header, both are taken from
            ' the clinic record loaded by ClinicId.
            If Not clinic.TeenContractId.HasValue Or Not clinic.MinorContractId.HasValue Then
                'Look in db for contract id
                Dim dbClinic As PrireRel.CybeTor.Clinic.DL.ClinicObject = Nothing
                Dim clinics As ArrayList = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("clinicId", clinic.ClinicId)).ToArrayList
                If clinics.Count > 0 Then
                    dbClinic = CType(clinics.Item(0), PrireRel.CybeTor.Clinic.DL.ClinicObject)
                    minorContractId = dbClinic.MinorContractId
                    teenContractId = dbClinic.TeenContractId
                End If
            Else
                minorContractId = clinic.MinorContractId
                teenContractId = clinic.TeenContractId
            End If

            If patientage > 15 Then
                contractId = teenContractId
            Else
                contractId = minorContractId
            End If

            If Not contractId.HasValue Then
                Return Nothing
            End If
            cid = contractId.Value

            Dim G As ContractManager = CType(CybeTor.Data.DataManagerFactory.ContractDatamanager, ContractManager)

            'Instantiate a filter for fetching the healthcare for the actual healthcare id
            Dim ContractFilter = New ContractIdFilter(cid)
            Dim DFList As PrireRel.Data.DataFilterList = New PrireRel.Data.DataFilterList
            DFList.Add(ContractFilter)

            Dim DL As PrireRel.Data.DataList = G.GetDataList(DFList)
            Dim Con As ContractObject = Nothing

            If DL.ContainsDataObjectWithKey(cid.ToString()) Then


                Con = CType(DL.GetDataObjectByKey(cid.ToString()), ContractObject)

            End If
            Return Con
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Counts rows as the grid's binding sees them, which is the count used by every loop over the
    ''' grid cells.
    ''' </summary>
    Private Function CurrentRowCount() As Integer
        Return DataGridInvoiceLines.BindingContext(DataGridInvoiceLines.DataSource, DataGridInvoiceLines.DataMember).Count
    End Function

    ''' <summary>
    ''' Builds a list of the invoice lines from the data grid's current value
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CurrentInvoiceLines() As List(Of ContractInvoiceLineObject)
        ' Turns grid rows into invoice lines. Rows with an empty healthcare id are skipped
        ' silently. A row where any number fails to parse shows one message, naming the last
        ' failing column, and is left out, while the loop continues with the next row.
        Dim InvoiceLines As New List(Of ContractInvoiceLineObject)
        Dim IL As ContractInvoiceLineObject
        Dim invoiceId As Integer
        Dim invoiceInfo As String
        Dim ErrorMsg As String
        Dim specialKeyword As Keyword = CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("healthcareSpecialType")
        Dim rowCount As Integer = CurrentRowCount()

        For Ctr As Integer = 0 To CurrentRowCount() - 1
            IL = New ContractInvoiceLineObject()
            invoiceInfo = CStr(DataGridInvoiceLines(Ctr, COLUMN_HEALTHCARE_ID))
            'Should this row be stored?
            If invoiceInfo <> "" Then
                ' Each row is validated on its own
                ErrorMsg = Nothing

                If Not (Integer.TryParse(invoiceInfo, invoiceId)) Then
                    ErrorMsg = String.Format(Statics.LORVAFENResourcePool.GetString("ERR_INVOICE_HEALTHCARE_ID_NOT_NUMERIC"), Ctr + 1)
                End If

                Dim amount As Integer
                If Not (Integer.TryParse(DataGridInvoiceLines.Item(Ctr, COLUMN_AMOUNT).ToString, amount)) Then
                    ErrorMsg = String.Format(Statics.LORVAFENResourcePool.GetString("ERR_INVOICE_AMOUNT_NOT_NUMERIC"), Ctr + 1)
                End If

                Dim correction As Double
                If Not (Double.TryParse(DataGridInvoiceLines.Item(Ctr, COLUMN_CORRECTION).ToString, correction)) Then
                    ErrorMsg = String.Format(Statics.LORVAFENResourcePool.GetString("ERR_INVOICE_CORRECTION_NOT_NUMERIC"), Ctr + 1)
                End If

                Dim p As Double
                If Not (Double.TryParse(DataGridInvoiceLines.Item(Ctr, COLUMN_UNIT_PRICE).ToString, p)) Then
                    ErrorMsg = String.Format(Statics.LORVAFENResourcePool.GetString("ERR_INVOICE_UNITPRICE_NOT_NUMERIC"), Ctr + 1)
                End If

                Dim ownPayment As Double
                If Not (Double.TryParse(DataGridInvoiceLines.Item(Ctr, COLUMN_OWN_PAYMENT).ToString, ownPayment)) Then
                    ErrorMsg = String.Format(Statics.LORVAFENResourcePool.GetString("ERR_INVOICE_UNITPRICE_NOT_NUMERIC"), Ctr + 1)
                End If

                Dim publicPayment As Double
                If Not (Double.TryParse(DataGridInvoiceLines.Item(Ctr, COLUMN_PUBLIC_PAYMENT).ToString, publicPayment)) Then
                    ErrorMsg = String.Format(Statics.LORVAFENResourcePool.GetString("ERR_INVOICE_UNITPRICE_NOT_NUMERIC"), Ctr + 1)
                End If

                If ErrorMsg Is Nothing Then
                    IL.HealthcareId = invoiceId
                    IL.Amount = amount
                    IL.Correction = correction
                    IL.Description = CStr(DataGridInvoiceLines(Ctr, COLUMN_DESCRIPTION))
                    Dim strWarning As String = ""
                    If Not DataGridInvoiceLines(Ctr, COLUMN_WARNINGS).Equals(DBNull.Value) Then
                        strWarning = DataGridInvoiceLines(Ctr, COLUMN_WARNINGS).ToString
                    End If

                    IL.Warnings = strWarning
                    IL.UnitPrice = p
                    IL.PatientPart = ownPayment
                    IL.CountyPart = publicPayment
                    Dim special As String = DataGridInvoiceLines(Ctr, COLUMN_SPECIAL).ToString()
                    Dim value As Integer
                    Try
                        ' The special cell holds keyword text. It is mapped back to its number,
                        ' and text without a numeric value leaves Special empty.
                        value = Integer.Parse(specialKeyword.GetItemValue(special))
                        IL.Special = value
                    Catch
                        IL.Special = Nothing
                    End Try

                    InvoiceLines.Add(IL)
                Else
                    ' Try to save something that cannot be saved. The area will focus again on the empty field, 
                    ' so one will have to throw away the line or fill out the missing data.
                    MessageBox.Show(ErrorMsg, "Gem faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next Ctr

        ' Return list of lines
        Return InvoiceLines
    End Function


    ''' <summary>
    ''' Copies the clinic's details onto the invoice. The disability welfare EAN is copied only for
    ''' special treatment.
    ''' </summary>
    Private Sub SetClinic(ByVal Clinic As PrireRel.CybeTor.Clinic.DL.ClinicObject)
        _Invoice.ClinicId = Clinic.ClinicId
        _Invoice.ClinicName = Clinic.Name
        _Invoice.ClinicStreetaddress = Clinic.StreetAddress
        _Invoice.ClinicZip = Clinic.Zip
        _Invoice.ClinicPhonenumber = Clinic.PhoneNumber
        _Invoice.ClinicFaxnumber = Clinic.FaxNumber
        _Invoice.ClinicVatId = Clinic.VatId
        _Invoice.ClinicContractorId = Clinic.ContractorId
        _Invoice.ClinicCountyCode = Clinic.CountyCode
        If HeaderInfo.IsSpecialTreatement Then
            _Invoice.ClinicDisabilityWelfareEan = Clinic.DisabilitiWelfareEan
        End If
    End Sub

    ''' <summary>
    ''' Once the grid reports an edit the flag stays True until set False from outside.
    ''' </summary>
    Public Property HasBeenEdited() As Boolean
        Get
            If Not _HasBeenEdited Then
                _HasBeenEdited = Me.DataGridInvoiceLines.HasBeenEdited
            End If
            Return _HasBeenEdited
        End Get
        Set(ByVal Value As Boolean)
            _HasBeenEdited = Value
        End Set
    End Property

    Public ReadOnly Property Header() As InvoiceHeaderControl
        Get
            Return Me.InvoiceHeaderControl
        End Get
    End Property

    ' Invoice header information
    Private _HeaderInfo As InvoiceHeaderInfo


    ''' <summary>
    ''' A header without a patient or invoice leaves the current ones in place. Setting Invoice
    ''' reloads the grid and totals before the header control receives the info.
    ''' </summary>
    Public Property HeaderInfo() As InvoiceHeaderInfo
        Get
            Return _HeaderInfo
        End Get
        Set(ByVal Value As InvoiceHeaderInfo)
            _HeaderInfo = Value
            If Not _HeaderInfo Is Nothing Then
                ' Handle the Patient
                If Not _HeaderInfo.Patient Is Nothing Then
                    Me.Patient = _HeaderInfo.Patient
                End If
                If Not _HeaderInfo.Invoice Is Nothing Then
                    Me.Invoice = _HeaderInfo.Invoice
                End If
                Me.InvoiceHeaderControl.HeaderInfo = _HeaderInfo
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only setting True has an effect: it makes the grid and header read-only. Setting False
    ''' afterwards does not make them editable again.
    ''' </summary>
    Public Property Disable() As Boolean
        Get
            Return _Disable
        End Get
        Set(ByVal Value As Boolean)
            _Disable = Value
            If _Disable Then
                DataGridInvoiceLines.ReadOnly = _Disable
                Me.InvoiceHeaderControl.EditMode = InvoiceHeaderControl.EditModeType.MODE_READONLY
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting an invoice replaces all grid rows with its lines and recomputes the totals. Nothing
    ''' keeps the grid unchanged.
    ''' </summary>
    Public Property Invoice() As ContractInvoiceObject
        Get
            Return _Invoice
        End Get
        Set(ByVal Value As ContractInvoiceObject)
            _Invoice = Value
            If Not _Invoice Is Nothing Then
                UpdateDataGrid(_Invoice, True)
                ProcessComputedValues()
            End If
        End Set
    End Property

    Public Property Patient() As PatientObject
        Get
            Return _Patient
        End Get
        Set(ByVal Value As PatientObject)
            _Patient = Value
        End Set
    End Property

    ' Get the 'healthcare id text field' so we can intercept the events on it.
    Private WithEvents HealthcareIdTextBox As TextBox
    Private Contract As ContractObject
    Private ContractHealthcareIds As List(Of Integer)

#End Region

#Region "Event handlers"

    Private Sub DataGridInvoiceLines_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridInvoiceLines.SizeChanged
        ' The style exists only after Load, so resizes before then, or during ClearDataGrid, are
        ' ignored.
        If Not InitializingDataGrid And DataGridInvoiceLines.TableStyles(DATAGRID_DATA_TABLE) IsNot Nothing Then
            AutoSizeGrid(DataGridInvoiceLines, DATAGRID_DATA_TABLE)
        End If
    End Sub

    Private Sub ButtonSelectHealthcareCode_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'Code for showing the interface which simplifies the entry of new healthcare codes
        Dim HCF As New FormHealthcareCodes()
        HCF.HealthcareDataList = HealthcareDataList.ToArrayList
        HCF.Contract = Contract
        HCF.ShowOKButton = False
    End Sub

    ''' <summary>
    ''' Requires _Invoice to be set. On the first row the user cannot leave the id column while it
    ''' is empty; the cell is moved back to (0, 0). Every other move revalidates the row being left.
    ''' </summary>
    Private Sub DataGridInvoiceLines_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridInvoiceLines.CurrentCellChanged
        If _Invoice.IsEditable Then
            'Update the current row
            Dim RowIndex As Integer = DataGridInvoiceLines.CurrentRowIndex
            Dim LeftRowIndex As Integer = PreviousRowIndex
            PreviousRowIndex = RowIndex

            'If the column is <> 0 and the row index is zero then exit
            If DataGridInvoiceLines.CurrentCell.ColumnNumber <> 0 And RowIndex = 0 Then
                'Already attempted input a value into a cell in the first row?
                'In that case don't allow access to values of other cells in that row

                'If the first column is empty then don't let the user move to another cell
                ' This is the equivalent of being on a new row.
                Dim InvoiceHealthcareId As String

                'Check if there is input in the first column
                InvoiceHealthcareId = Me.GetGridItem(RowIndex, COLUMN_HEALTHCARE_ID)
                If InvoiceHealthcareId = "" Then
                    Me.DataGridInvoiceLines.CurrentCell = New DataGridCell(0, 0)
                Else
                    'Update the row based upon the data entered
                    If LeftRowIndex >= 0 AndAlso LeftRowIndex < CurrentRowCount() Then ValidateCurrentRow(LeftRowIndex)
                End If

            Else
                'No, just go ahead, you must have a proper healthcare id in order to continue
                If LeftRowIndex >= 0 AndAlso LeftRowIndex < CurrentRowCount() Then ValidateCurrentRow(LeftRowIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The full healthcare list is loaded once and then reused.
    ''' </summary>
    Private Function GetHealthcareDataList() As PrireRel.Data.DataList
        'Returns the list of all the healthcares. Retrieves it from the database
        If HealthcareDataList Is Nothing Then
            HealthcareDataList = PrireRel.CybeTor.Data.DataManagerFactory.HealthcareDataManager.GetDataList()
        End If
        Return HealthcareDataList
    End Function

    ''' <summary>
    ''' Order matters: the column styles must exist before sizing, and the healthcare list must be
    ''' loaded before ActivateContract, which walks it when no contract is found.
    ''' </summary>
    Private Sub InvoiceLineControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not DesignMode Then

            ' Binding again ends an edit begun before Load (an invoice set first) with the grid's own
            ' columns, whose editor Mono would keep shown over the cells once these columns are added.
            DataGridInvoiceLines.SetDataBinding(DS, DATAGRID_DATA_TABLE)
            AddSchemaDataTableStyle()

            If Not _Disable Then
                ' Make sure everything in the header is editable by default
                Me.InvoiceHeaderControl.EditMode = InvoiceHeaderControl.EditModeType.MODE_EDIT_ALL
            End If

            'Find the contract and enable valid healthcared ids
            HealthcareDataList = GetHealthcareDataList()

            If Not ActivateContract() AndAlso Not _HeaderInfo.EmergencyTreatment Then
                MessageBox.Show("Denne klinik har ingen kontrakt", "Find kontrakt", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            DataGridInvoiceLines.HealthcareDataList = HealthcareDataList
            DataGridInvoiceLines.Contract = Contract

        End If

    End Sub

    ''' <summary>
    ''' Requires _Invoice to be set. When focus leaves the grid on the first row outside the id
    ''' column, the text still in the cell editor is not yet in the table. So it is copied in before
    ''' the row is recomputed.
    ''' </summary>
    Private Sub DataGridInvoiceLines_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridInvoiceLines.Leave
        ' if the invoice isn't editable, the edits can't be accepted.

        If _Invoice.IsEditable Then
            Dim gridDataSet As DataSet = CType(DataGridInvoiceLines.DataSource, DataSet)
            Dim gridTable As DataTable = gridDataSet.Tables(DATAGRID_DATA_TABLE)

            'Get both the cell in which the next entry should be focused
            Dim c As DataGridCell = DataGridInvoiceLines.CurrentCell
            Dim RowIndex As Integer = c.RowNumber

            'Check if the grid row has been modified
            If DataGridInvoiceLines.CurrentCell.ColumnNumber <> 0 And RowIndex = 0 AndAlso GetGridItem(RowIndex, COLUMN_HEALTHCARE_ID) <> "" Then
                'Update the row
                DataGridInvoiceLines(RowIndex, c.ColumnNumber) = GetGridItemFromStyle(RowIndex, c.ColumnNumber)
                UpdateRow(RowIndex)
            End If
        End If
    End Sub
#End Region


    ''' <summary>
    ''' ClearDataGrid builds the table and binding here. The column styles are added later, in Load.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Clear the data grid
        ClearDataGrid()

    End Sub 'New

    ''' <summary>
    ''' The current row is set to -1 before the rows are removed, so the grid no longer points into
    ''' the cleared table. The header is cleared as well.
    ''' </summary>
    Public Sub Clear()
        ' Make sure that invoice doesn't get points to the same invoice again
        DataGridInvoiceLines.CurrentRowIndex = -1
        CType(DataGridInvoiceLines, System.ComponentModel.ISupportInitialize).EndInit()

        DT.Rows.Clear()

        Header.Clear()
    End Sub


    Private Sub InvoiceHeaderControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles InvoiceHeaderControl.Load

    End Sub

End Class
End Namespace
