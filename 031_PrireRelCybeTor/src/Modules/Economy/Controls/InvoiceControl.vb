' Lists contract invoices in a WinForms user control, either for one patient or, in Overview mode,
' for a date interval, and drives creating, opening, emergency creation, removal, transfer and
' printing of them. RefreshListViewThreaded builds or refreshes a DataList through the data
' manager factory and fills ListViewInvoices, whose item Tags hold the ContractInvoiceObject
' instances that the other methods read back. Header totals and special-treatment dates are
' recomputed from those list items, so they reflect only what the last refresh loaded. Patient and
' Mode must be assigned before refreshing, and setting Patient drops the cached list so the next
' refresh rebuilds its filter.
Imports log4net
Imports PrireRel.Data

Imports PrireRel.CybeTor.Data.Patients
Imports PrireRel.CybeTor.Modules.Economy
Imports PrireRel.CybeTor.Modules.Economy.Data
Imports PrireRel.Data.Filters
Imports PrireRel.Controls
Imports PrireRel.Framework
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.CybeTor.Modules.Healthcare.Data
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Patient.BM
Imports PrireRel.CybeTor.Controls


Namespace Modules.Economy.Controls

    ''' <summary>
    ''' Overview or single Patient Invoice.
    ''' </summary>
    Public Class InvoiceControl
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Logger named after the declaring type; only EmergencyInvoice writes to it, when the
        ''' dialog, create or refresh fails.
        ''' </summary>
        Private ReadOnly log As ILog = LogManager.GetLogger(Reflection.MethodInfo.GetCurrentMethod().DeclaringType)


        Public Sub New()
            MyBase.New()
            InitializeComponent()

        End Sub


        Private RefreshListViewThread As System.Threading.Thread

        ''' <summary>
        ''' Current patient. In the Patient and PatientInvoiceSelection modes a refresh does nothing
        ''' while it is Nothing. InitNewInvoice, CreateInvoice and EmergencyInvoice read its id, and
        ''' OpenInvoice overwrites it in Overview mode.
        ''' </summary>
        Private _Patient As PatientObject

        ''' <summary>
        ''' Invoice list built on the first refresh after a patient is assigned, reused through
        ''' Refresh afterwards, and cleared only by the Patient setter.
        ''' </summary>
        Private _ContractInvoiceList As DataList
        ''' <summary>
        ''' Healthcare codes loaded on the first refresh and never reloaded. They are passed to both
        ''' view formats, and CollectSpecialDatesInfo uses them to resolve each line's HealthcareId
        ''' by its string form.
        ''' </summary>
        Private _HealthCodeList As DataList


        ''' <summary>
        ''' The initializer bypasses the Mode setter, so header visibility and columns keep their
        ''' designer state until Mode is assigned.
        ''' </summary>
        Private _Mode As ModeOptions = ModeOptions.Patient

        Private PatientNameCache As New Hashtable

        ''' <summary>
        ''' Both bounds start at DateTime's default value and are copied into IntervalFilter on
        ''' every refresh; they affect the list only in Overview mode.
        ''' </summary>
        Private _IntervalStartFilter As DateTime = New DateTime
        Private _IntervalEndFilter As DateTime = New DateTime
        ''' <summary>
        ''' One filter instance is reused for every refresh. Its Today bounds are overwritten from
        ''' the two interval properties before use, and this same object is the one placed in the
        ''' Overview list's filter collection.
        ''' </summary>
        Private IntervalFilter As New ContractInvoiceIntervalFilter(Today, Today)


        ''' <summary>
        ''' Display modes of the control.
        ''' </summary>
        Public Enum ModeOptions
            Patient
            Overview
            PatientInvoiceSelection
        End Enum


        ''' <summary>
        ''' Sets InvoiceHeaderControl and the list columns according to current Mode.
        ''' </summary>
        Public Property Mode() As ModeOptions
            Get


                Return _Mode

            End Get
            Set(ByVal Value As ModeOptions)

                _Mode = Value

                ' The setter never adds columns back, so after a patient mode has removed the
                ' patient-name and clinic columns, switching to Overview keeps them hidden.
                Select Case _Mode

                    Case ModeOptions.Overview

                        InvoiceHeaderControl.Visible = False

                    Case ModeOptions.Patient

                        InvoiceHeaderControl.Visible = True
                        ListViewInvoices.Columns.Remove(ColumnHeaderPatientName)
                        ListViewInvoices.Columns.Remove(ColumnHeaderClinic)

                    Case ModeOptions.PatientInvoiceSelection

                        InvoiceHeaderControl.Visible = False
                        ListViewInvoices.Columns.Remove(ColumnHeaderPatientName)
                        ListViewInvoices.Columns.Remove(ColumnHeaderClinic)

                End Select


            End Set
        End Property


        ''' <summary>
        ''' Retrieves information about a special
        ''' </summary>
        Private Function GetSpecialInfo(ByVal Special As Integer) As String
            Dim HealthSpecial As String = ""


            ' Without a keyword data manager the raw numeric code is returned; for example, 2
            ' becomes "2".
            If PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager Is Nothing Then Return Special.ToString


            Dim kw As PrireRel.General.Keyword = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("healthcareSpecialType")
            ' When the keyword is missing, a message box appears on every call and the function
            ' returns an empty description.
            If kw Is Nothing Then
                MessageBox.Show("Mangler keyword: healthcareSpecialType")
            Else
                HealthSpecial = kw.GetItemText(Special.ToString)
            End If


            Return HealthSpecial

        End Function


        ''' <summary>
        ''' Gathers the special-category information for the patients that
        ''' have been treated for special categories. 
        ''' Such as special for emergency for example
        ''' </summary>
        Private Function CollectSpecialDatesInfo() As Dictionary(Of Integer, SpecialInfoBag)

            'this structure will contain a list of the specials that have been treated
            Dim ResultList As New Dictionary(Of Integer, SpecialInfoBag)

            ' Overview lists are not filtered by patient, so no special dates are gathered and
            ' callers receive Nothing rather than an empty dictionary.
            If Mode = ModeOptions.Overview Then Return Nothing


            Dim Invoice As ContractInvoiceObject
            Dim InvLines As List(Of ContractInvoiceLineObject)

            Dim InvLine As ContractInvoiceLineObject
            Dim Special As Integer
            Dim HealtSpecialDesc As String

            For Each LVI As ListViewItem In ListViewInvoices.Items

                Invoice = LVI.Tag
                InvLines = Invoice.ContractInvoiceLines

                For Each InvLine In InvLines

                    ' Lines whose HealthcareId is not in the cached code list are skipped
                    ' entirely.
                    Dim HealthcareObject As HealthcareObject = _
                        _HealthCodeList.GetDataObjectByKey(InvLine.HealthcareId.ToString)


                    If Not HealthcareObject Is Nothing Then

                        HealtSpecialDesc = ""
                        ' Lines whose healthcare code has no Special value share key 0, so they
                        ' compete for a single entry just like real special codes.
                        Special = 0
                        If HealthcareObject.Special IsNot Nothing Then
                            Special = HealthcareObject.Special.Value
                            HealtSpecialDesc = GetSpecialInfo(Special)
                        End If

                        Dim Created As DateTime = Invoice.BillingDate

                        Dim SpecialBag As New SpecialInfoBag(Created, Special, HealtSpecialDesc, Invoice.InvoiceId, Invoice.ExternalInvoiceId)

                        ' One bag per special code survives: the one with the latest BillingDate.
                        ' The strict comparison keeps the first bag seen when dates are equal. For
                        ' example, code 2 seen on invoices billed on day 10 and day 40 leaves only
                        ' the day-40 bag.
                        If Not ResultList.ContainsKey(Special) Then
                            ResultList.Add(Special, SpecialBag)
                        Else 'more than one special of that kind

                            'in this scenario, determine which one is the most recent
                            If Created > ResultList(Special).Created Then
                                ResultList.Remove(Special) 'remove old entry
                                ResultList.Add(Special, SpecialBag)
                            End If
                        End If
                    End If
                Next
            Next

            Return ResultList

        End Function


        ''' <summary>
        ''' Goes through all the special treatments scattered throughout the invoices and
        ''' flag cases were there are conflicts between the two special treatments.
        ''' </summary>
        ''' <remarks>
        ''' When the method is done, the IsConflict property of the special treatment info objects
        ''' is set to True, in case of conflicts for those specific special treatments
        '''</remarks>

        Private Sub TrackSpecialConflicts(ByVal AllSpecials As ArrayList)

            'to spot conflicts the ArrayList must contain items listed on dates
            AllSpecials.Sort()


            Dim ReferenceDate As DateTime
            Dim idx As Integer = 0

            Dim SpecialInfoBag As SpecialInfoBag
            Dim Initialized As Boolean = False

            ' The Sort above runs before this check, so the caller's list is reordered even when
            ' the method returns early in Overview mode.
            If Mode = ModeOptions.Overview Then Return


            For Each SpecialInfoBag In AllSpecials

                ' Only codes 2 and 3 take part, and both are measured against one shared reference
                ' date; bags with other codes pass through untouched. The first 2 or 3 found only
                ' sets the reference.
                If Not Initialized And (SpecialInfoBag.Special = 2 Or SpecialInfoBag.Special = 3) Then
                    ReferenceDate = SpecialInfoBag.Created
                    Initialized = True
                ElseIf (SpecialInfoBag.Special = 2 Or SpecialInfoBag.Special = 3) _
                    AndAlso ReferenceDate.AddYears(1) > SpecialInfoBag.Created Then
                    ' A later 2 or 3 dated less than a year after the reference is flagged and
                    ' becomes the new reference. One dated a year or more later is neither flagged
                    ' nor used as the reference. Example: reference at month 0, a bag at month 11
                    ' is flagged and moves the reference to 11; a bag at month 24 is not flagged
                    ' and the reference stays at 11.
                    SpecialInfoBag.IsConflict = True 'flag that there is a special time conflict
                    ReferenceDate = SpecialInfoBag.Created
                End If

                idx += 1
            Next

        End Sub

        ''' <summary>
        ''' Set values for InvoiceHeaderControl
        ''' </summary>
        Private Sub UpdateHeaderInfo()

            ' Overview mode leaves the header untouched, since the setter hides it there.
            If Mode = ModeOptions.Overview Then
                Exit Sub
            End If

            Dim HeaderInfo As New InvoiceHeaderInfo

            ' Specials and totals are read from the list items' Tags, so this must run after the
            ' list view has been filled.
            HeaderInfo.SpecialDates = CollectSpecialDatesInfo()

            HeaderInfo.TotalInvoiceCount = ListViewInvoices.Items.Count

            ' Slots 0, 1 and 2 hold the invoice totals, the county parts and the patient parts.
            Dim Values As Double() = ComputeTotalExpences()
            HeaderInfo.TotalExpences = Values(0)
            HeaderInfo.TotalCountyExpences = Values(1)
            HeaderInfo.TotalPatientExpences = Values(2)

            InvoiceHeaderControl.HeaderInfo = HeaderInfo

        End Sub

        ''' <summary>
        ''' Computes the invoice totals and updates InvoiceHeaderControl
        ''' </summary>
        Private Sub ProcessComputedValues(ByRef Invoice As ContractInvoiceObject)

            ' In Overview mode nothing is computed and the hidden header is not updated.
            If Mode = ModeOptions.Overview Then Exit Sub


            Dim ContractInvoiceLines As List(Of ContractInvoiceLineObject) = Invoice.contractinvoicelines
            Dim invline As ContractInvoiceLineObject
            '
            'compute price for invoice
            Dim TotalPrice As Double = 0
            Dim UnitPrice As Double
            Dim Amount As Integer
            Dim Correction As Double

            Dim warnings As HashSet(Of String) = New HashSet(Of String)


            Dim TotalCountyPart As Double = 0
            Dim TotalPatientPart As Double = 0

            Dim Specials As New Hashtable
            Dim Warnings2 As New Hashtable

            Dim SpecialText As String

            Dim warningCount = 0

            For Each invline In contractinvoicelines
                ' Each distinct special code adds its description once. The header later joins the
                ' descriptions with commas in Hashtable enumeration order, which is unspecified.
                If invline.Special IsNot Nothing Then
                    SpecialText = GetSpecialInfo(invline.Special)
                    If Not Specials.ContainsKey(invline.Special.Value) Then
                        Specials.Add(invline.Special.Value, SpecialText)
                    End If
                End If

                Dim closeWarning As String = invline.getitemstring("warnings")

                ' VB string comparison treats Nothing as equal to an empty string, so lines with
                ' no warning item are skipped too. The set keeps only distinct texts, but the
                ' count grows per line: three lines with the same warning give WarningCount 3 and
                ' a single line of status text.
                If (closeWarning <> "") Then
                    warnings.add(closeWarning)
                    warningCount += 1
                End If


                UnitPrice = invline.UnitPrice
                Correction = invline.Correction
                Amount = invline.Amount

                ' Each line's price is UnitPrice times Amount plus Correction; for example, 250 *
                ' 2 + (-50) = 450. County and patient parts are summed as stored, not derived from
                ' this price.
                TotalPrice += (UnitPrice * Amount) + Correction
                TotalCountyPart += invline.CountyPart
                TotalPatientPart += invline.PatientPart
            Next


            ' The invoice's TransactionId is looked up in the G19_NumRetriesForErrorCode keyword.
            ' A non-empty value is appended to the fiscal year as "year / value" in the attempt
            ' label.
            Dim numRetries = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("G19_NumRetriesForErrorCode").GetItemValue(Invoice.TransactionId)

            Dim fy As String
            If (String.IsNullOrEmpty(numRetries)) Then
                fy = Invoice.FiscalYear
            Else
                fy = Invoice.FiscalYear & " / " & numRetries
            End If

            InvoiceHeaderControl.SpecialServices = Join((New ArrayList(Specials.Values)).ToArray, ",")
            InvoiceHeaderControl.RowCount = contractinvoicelines.Count
            InvoiceHeaderControl.totalprice = TotalPrice
            InvoiceHeaderControl.CountyTotalPrice = TotalCountyPart
            InvoiceHeaderControl.PatientTotalPrice = TotalPatientPart
            InvoiceHeaderControl.WarningCount = warningCount

            InvoiceHeaderControl.LabelClaimStatusAttemptValue.Text = fy
            InvoiceHeaderControl.LabelClaimStatusCodeValue.Text = Invoice.TransactionId
            Dim fullStatus = String.Join(Environment.NewLine, warnings)
            ' Warnings are joined one per line and cut to at most 255 characters; Math.Min keeps
            ' Substring within range for shorter text.
            InvoiceHeaderControl.TextBoxClaimStatusText.Text = fullStatus.Substring(0, Math.Min(255, fullStatus.Length))

        End Sub

        ''' <summary>
        ''' Initiates a new invoice object that will be used through the edit process.
        ''' </summary>
        Private Function InitNewInvoice() As ContractInvoiceObject

            ' Requires _Patient to be set. necessaryTreatment starts at 0, and EmergencyInvoice
            ' changes it to 1 after this call.
            Dim Invoice As ContractInvoiceObject = New ContractInvoiceObject

            'fixed data

            Invoice.SetItem("necessaryTreatment", 0)
            Invoice.ReportDate = DateTime.Now
            Invoice.SetItem("patientId", _Patient.PatientId)

            Return Invoice

        End Function

        Public Property IntervalStartFilter() As DateTime
            Get
                Return _IntervalStartFilter
            End Get
            Set(ByVal Value As DateTime)
                _IntervalStartFilter = Value
            End Set
        End Property

        Public Property IntervalEndFilter() As DateTime
            Get
                Return _IntervalEndFilter
            End Get
            Set(ByVal Value As DateTime)
                _IntervalEndFilter = Value
            End Set
        End Property

        ''' <summary>
        ''' Refreshes the control data.
        ''' </summary>
        Public Sub RefreshListView()

            ' Runs the refresh synchronously on the calling thread, which must be the control's UI
            ' thread because list items are modified.
            RefreshListViewThreaded()

        End Sub

        ''' <summary>
        ''' Refreshes the list.
        ''' </summary>
        Public Sub RefreshListViewThreaded()
            ' A ThreadAbortException ends the refresh silently; any other exception reaches the
            ' caller.
            Try
                ' The patient modes need a patient. Without one the method returns before touching
                ' the list, so the earlier rows stay in place.
                If (Mode = ModeOptions.Patient OrElse Mode = ModeOptions.PatientInvoiceSelection) Then
                    If _Patient Is Nothing Then
                        Exit Sub
                    End If
                End If

                If _HealthCodeList Is Nothing Then _
                    _HealthCodeList = PrireRel.CybeTor.Data.DataManagerFactory.HealthcareDataManager.GetDataList

                ' Copied on every refresh so the filter object held by a cached Overview list
                ' carries the current interval when Refresh is called.
                IntervalFilter._StartDate = IntervalStartFilter
                IntervalFilter._EndDate = IntervalEndFilter

                ' The list and its filter are built once per assigned Patient. Later changes of
                ' Mode do not rebuild it. They only call Refresh on the list made with the current
                ' patient id or with the interval filter.
                If _ContractInvoiceList Is Nothing Then
                    Dim filters As New DataFilterList

                    If (Mode = ModeOptions.Patient OrElse Mode = ModeOptions.PatientInvoiceSelection) Then
                        Dim ContractInvoicePatientFilter As ContractInvoicePatientFilter = New ContractInvoicePatientFilter(_Patient.PatientId)
                        filters.add(ContractInvoicePatientFilter)
                    Else
                        filters.add(IntervalFilter)
                    End If

                    _ContractInvoiceList = PrireRel.CybeTor.Data.DataManagerFactory.ContractInvoiceDataManager.GetDataList(filters)
                Else
                    _ContractInvoiceList.Refresh()
                End If

                ' The view is cleared first. With no invoices it stays empty, and the header
                ' totals below become zero.
                ListViewInvoices.Items.Clear()

                If _ContractInvoiceList.Count > 0 Then
                    'setup listview
                    If Mode = ModeOptions.Overview Then
                        ' Overview rows use the overview format; both patient modes share the
                        ' per-patient format.
                        ListViewInvoices.Populate(_ContractInvoiceList.ToArrayList, New ContractInvoiceOverviewViewFormat(_HealthCodeList))
                    Else
                        ListViewInvoices.Populate(_ContractInvoiceList.ToArrayList, New ContractInvoiceViewFormat(_HealthCodeList))
                    End If
                End If
                ' Header totals come from the freshly populated items, so this call must follow
                ' Populate.
                UpdateHeaderInfo()
                ListViewInvoices.Select()
                ListViewInvoices.Sort()
                If Not ListViewInvoices.Items.Count = 0 Then
                    ' After sorting, the first visible item is selected and focused. Once the
                    ' control's handle exists, selecting it raises SelectedIndexChanged, which
                    ' shows that invoice in the header.
                    Dim TopItem As ListViewItem = ListViewInvoices.TopItem
                    TopItem.Selected = True
                    TopItem.Focused = True
                End If


            Catch ex As System.Threading.ThreadAbortException
            End Try

        End Sub

        ''' <summary>
        ''' Marks each selected invoice that has no TransferDate as transferred and saves it.
        ''' Invoices that already carry a TransferDate are skipped without notice, and the list is
        ''' refreshed once after the loop.
        ''' </summary>
        Public Sub SendToFinancialSystem()

            If ListViewInvoices.SelectedItems.Count > 0 Then

                Dim invoice As ContractInvoiceObject

                For Each item As ListViewItem In ListViewInvoices.SelectedItems
                    invoice = CType(item.Tag, ContractInvoiceObject)

                    If invoice.TransferDate Is Nothing Then
                        'object is free to send
                        If Not PrireRel.CybeTor.Data.DataManagerFactory.ContractInvoiceDataManager Is Nothing Then

                            'update object

                            invoice.FiscalYear = 0
                            ' Clearing the fiscal year, TransactionId and line warnings drops the
                            ' previous claim status that ProcessComputedValues shows as attempt,
                            ' code and status text.
                            invoice.TransactionId = Nothing

                            For Each Line In invoice.ContractInvoiceLines
                                Line.Warnings = Nothing
                            Next

                            invoice.TransferDate = DateTime.Now

                            PrireRel.CybeTor.Data.DataManagerFactory.ContractInvoiceDataManager.Update(invoice)

                        End If
                    End If
                Next

                RefreshListView()
            End If

        End Sub

        ''' <summary>
        ''' Deletes only the first selected invoice, even when several rows are selected, without
        ''' asking for confirmation, and then reloads the list.
        ''' </summary>
        Public Sub RemoveInvoice()

            If Not PrireRel.CybeTor.Data.DataManagerFactory.ContractInvoiceDataManager Is Nothing Then
                If ListViewInvoices.SelectedItems.Count > 0 Then

                    Dim invoice As ContractInvoiceObject
                    invoice = CType(ListViewInvoices.SelectedItems(0).Tag, ContractInvoiceObject)

                    PrireRel.CybeTor.Data.DataManagerFactory.ContractInvoiceDataManager.remove(invoice)


                    'reload list
                    RefreshListView()
                End If
            End If


        End Sub

        ''' <summary>
        ''' Computes Total, CountyPart and PatientPart
        ''' </summary>
        Private Function ComputeTotalExpences() As Double()

            ' An upper bound of 3 gives four slots, but callers read only 0 to 2. Slot 0 sums each
            ' invoice's stored TotalPrice, while slots 1 and 2 sum the line parts, so slot 0 need
            ' not equal slot 1 plus slot 2.
            Dim Result(3) As Double
            For Each LVI As ListViewItem In Me.ListViewInvoices.Items

                Dim ContractInvoiceObject As ContractInvoiceObject = LVI.Tag

                For Each Invline As ContractInvoiceLineObject In ContractInvoiceObject.ContractInvoiceLines
                    Result(1) += Invline.CountyPart
                    Result(2) += Invline.PatientPart
                Next

                Result(0) += ContractInvoiceObject.TotalPrice

            Next

            Return Result

        End Function


        ''' <summary>
        ''' Generates an error invoice with the necessary flag being true, if the treatment is not registered as regular treatment but is registred as emergency 
        ''' </summary>

        Public Sub EmergencyInvoice()
            Dim FormContractInvoiceLines As New FormContractInvoiceLines()

            ' The user picks the clinic first. If the selector returns Nothing, no invoice is
            ' built.
            Dim AdmClinic As ClinicObject = (New PrireRel.CybeTor.Controls.ClinicSelector).FetchClinic
            If Not AdmClinic Is Nothing Then
                Dim HeaderInfo As New InvoiceHeaderInfo
                HeaderInfo.Patient = _Patient
                HeaderInfo.Clinic = AdmClinic

                'be aware that this assignment is what makes the treatment rate NOT treatment for emergencies
                'By setting this boolean to TRUE, the system takes the emergency treatment into consideration when
                'setting the healthcare rate
                HeaderInfo.EmergencyTreatment = True


                With HeaderInfo
                    Dim Invoice As ContractInvoiceObject = InitNewInvoice()
                    ' Overrides the 0 that InitNewInvoice sets.
                    Invoice.SetItem("necessaryTreatment", 1)

                    .Invoice = Invoice
                    .SpecialDates = CollectSpecialDatesInfo()

                    .TotalInvoiceCount = ListViewInvoices.Items.Count

                    Dim Values As Double() = ComputeTotalExpences()
                    .TotalExpences = Values(0)
                    .TotalCountyExpences = Values(1)
                    .TotalPatientExpences = Values(2)

                End With

                FormContractInvoiceLines.HeaderInfo = HeaderInfo

                ' Unlike CreateInvoice, this path has no accountant, private clinic or address
                ' check, and failures are shown here rather than thrown to the caller.
                Try
                    If FormContractInvoiceLines.ShowDialog(Me) = DialogResult.OK Then
                        With FormContractInvoiceLines
                            ' The header control is updated from the dialog's invoice before that
                            ' invoice is created.
                            ProcessComputedValues(.Invoice)

                            If Not PrireRel.CybeTor.Data.DataManagerFactory.ContractInvoiceDataManager Is Nothing Then

                                'create and save object
                                PrireRel.CybeTor.Data.DataManagerFactory.ContractInvoiceDataManager.Create(FormContractInvoiceLines.Invoice)
                                RefreshListView()
                            End If
                        End With

                    End If

                Catch ex As Exception
                    ' Any failure during the dialog, create or refresh is logged and shown to the
                    ' user.
                    log.Error(ex.Message, ex)
                    MessageBox.Show(ex.Message, "Opret faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                FormContractInvoiceLines.Dispose()
            End If

        End Sub

        ''' <summary>
        ''' Creates a new invoice
        ''' </summary>
        ''' <remarks>Creates only one form that helps the creation of the new patient invoice </remarks>
        Public Sub CreateInvoice(Optional ByVal isSpecial As Boolean = False)

            ' Permission is checked before anything else, in every mode.
            If Not PermissionManager.IsAccountant(PrireRel.Framework.Statics.TMCUser) Then
                MessageBox.Show("Kun regnskabsansvarlige og administratorer kan oprette regninger i systemet", "Slet faktura", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            ' Overview mode hands over to the multi-patient form and refreshes whatever the dialog
            ' returns.
            If (Mode = ModeOptions.Overview) Then

                Dim FormMultiPatientsInvoiceLines As New FormMultiPatientsInvoiceLines
                FormMultiPatientsInvoiceLines.HeaderInfo.IsSpecialTreatement = isSpecial
                FormMultiPatientsInvoiceLines.ShowDialog()
                FormMultiPatientsInvoiceLines.Dispose()

                RefreshListView()
                Exit Sub
            End If


            ' The patient modes require a private clinic id; the same id selects the clinic looked
            ' up for special invoices below.
            If Not _Patient.PrivateClinicid.HasValue Then
                MessageBox.Show("Patienten mangler en privat klinik." & vbNewLine & "Vælg venligst en privat klinik, og gem patienten", "Opret faktura", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim FormContractInvoiceLines As New FormContractInvoiceLines()

            Dim HeaderInfo As New InvoiceHeaderInfo
            HeaderInfo.Patient = _Patient
            HeaderInfo.Invoice = InitNewInvoice()

            HeaderInfo.IsSpecialTreatement = isSpecial
            HeaderInfo.SpecialDates = CollectSpecialDatesInfo()

            HeaderInfo.TotalInvoiceCount = ListViewInvoices.Items.Count

            Dim Values As Double() = ComputeTotalExpences()
            HeaderInfo.TotalExpences = Values(0)
            HeaderInfo.TotalCountyExpences = Values(1)
            HeaderInfo.TotalPatientExpences = Values(2)

            ' Special invoices need the private clinic's disability-welfare EAN, which is copied
            ' onto the invoice. Without it the form is disposed here, because the Finally below is
            ' not yet in effect.
            If isSpecial Then
                Dim clinic As PrireRel.General.ClinicObject = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(_Patient.PrivateClinicid.GetValueOrDefault)
                If String.IsNullOrEmpty(clinic.DisabilitiWelfareEan) Then
                    MessageBox.Show("Den tilknyttede privatklinik '" & clinic.Name & "' har ikke en specialtandpleje")
                    FormContractInvoiceLines.Dispose()
                    Exit Sub
                Else
                    HeaderInfo.Invoice.ClinicDisabilityWelfareEan = clinic.DisabilitiWelfareEan
                End If
            End If

            FormContractInvoiceLines.HeaderInfo = HeaderInfo

            Try
                If FormContractInvoiceLines.ShowDialog(Me) = DialogResult.OK Then
                    With FormContractInvoiceLines
                        ProcessComputedValues(.Invoice)

                        If Not PrireRel.CybeTor.Data.DataManagerFactory.ContractInvoiceDataManager Is Nothing Then
                            Try

                                ' This throw happens inside the inner Try, so its message reaches
                                ' the caller wrapped by the general Catch with the "could not be
                                ' created" prefix.
                                If FormContractInvoiceLines.Invoice.ClinicStreetaddress Is Nothing OrElse FormContractInvoiceLines.Invoice.ClinicStreetaddress.ToString.Length = 0 Then
                                    Throw New Exception("Den tilknyttede privatklinik SKAL have en gyldig adresse angivet. En gyldig adresse kan angives i administrationsmodulet.")
                                End If

                                'create and save object
                                PrireRel.CybeTor.Data.DataManagerFactory.ContractInvoiceDataManager.Create(FormContractInvoiceLines.Invoice)
                            Catch ex2 As PrireRel.Data.Exceptions.DatabaseConstraintViolationException
                                ' Constraint violations and any other failure are rethrown with
                                ' the original as the inner exception. There is no outer Catch, so
                                ' the caller receives them after Finally disposes the form.
                                Throw New Exception("Fakturaen kunne ikke oprettes, da følgende overtrædelse af database-reglerne er indtruffet: " & vbNewLine & vbNewLine & ex2.Message, ex2)
                            Catch ex As Exception
                                Throw New Exception("Fakturaen kunne ikke oprettes, da følgende fejl opstod: " & vbNewLine & vbNewLine & ex.Message, ex)
                            End Try
                            ' Reached only when Create succeeds.
                            RefreshListView()
                        End If
                    End With

                End If
            Finally
                FormContractInvoiceLines.Dispose()
            End Try

        End Sub

        Public Sub OpenInvoice()

            If ListViewInvoices.SelectedItems.Count > 0 Then

                '
                ' User wants to open patient invoice
                '
                Dim FormContractInvoiceLines As New FormContractInvoiceLines()
                Dim ContractInvoice As ContractInvoiceObject = CType(ListViewInvoices.SelectedItems(0).Tag, ContractInvoiceObject)
                ' In Overview mode the selected invoice's patient is loaded into _Patient unless
                ' it is already current. The field is set directly, so the cached list and
                ' InvoiceHeaderControl.Patient stay as they were.
                If Mode = ModeOptions.Overview Then
                    Dim needsReload = True
                    If _Patient IsNot Nothing AndAlso _Patient.PatientId = ContractInvoice.PatientId Then
                        needsReload = False
                    End If
                    If needsReload Then
                        _Patient = PrireRel.CybeTor.Patient.BM.PatientHelper.GetPatient(ContractInvoice.PatientId)
                    End If
                End If

                Dim HeaderInfo As New InvoiceHeaderInfo
                HeaderInfo.Patient = _Patient
                HeaderInfo.Invoice = ContractInvoice

                ' Returns Nothing in Overview mode.
                HeaderInfo.SpecialDates = CollectSpecialDatesInfo()

                HeaderInfo.TotalInvoiceCount = ListViewInvoices.Items.Count

                Dim Values As Double() = ComputeTotalExpences()
                HeaderInfo.TotalExpences = Values(0)
                HeaderInfo.TotalCountyExpences = Values(1)
                HeaderInfo.TotalPatientExpences = Values(2)

                ' An invoice counts as special when it carries a disability-welfare EAN, the same
                ' value CreateInvoice copies onto special invoices.
                HeaderInfo.IsSpecialTreatement = Not String.IsNullOrEmpty(ContractInvoice.ClinicDisabilityWelfareEan)

                FormContractInvoiceLines.HeaderInfo = HeaderInfo

                ' After OK the same ContractInvoice object is recomputed and updated; on any other
                ' result nothing is saved.
                If FormContractInvoiceLines.ShowDialog(Me) = DialogResult.OK Then

                    ProcessComputedValues(ContractInvoice)

                    If Not PrireRel.CybeTor.Data.DataManagerFactory.ContractInvoiceDataManager Is Nothing Then
                        'Save contractinvoice
                        PrireRel.CybeTor.Data.DataManagerFactory.ContractInvoiceDataManager.update(ContractInvoice)

                        'reload listview:
                        RefreshListView()
                    End If

                End If

                FormContractInvoiceLines.Dispose()

            End If

        End Sub


        ''' <summary>
        ''' Prints the selected invoices, or every listed invoice when none is selected, using the
        ''' invoicePrintingTemplate keyword.
        ''' </summary>
        Public Sub PrintInvoices()
            Dim Items As New ArrayList
            If ListViewInvoices.SelectedItems.Count > 0 Then
                For Each LVI As ListViewItem In ListViewInvoices.SelectedItems
                    Items.Add(LVI.Tag)
                Next
            Else
                For Each LVI As ListViewItem In ListViewInvoices.Items
                    Items.Add(LVI.Tag)
                Next
            End If

            Dim pm As New PrintManager
            Dim dg As New ContractInvoicePrintDataGenerator
            pm.PrintData(Items, dg, PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("invoicePrintingTemplate"))
        End Sub

        ''' <summary>
        ''' Sets/Gets Patient
        ''' </summary>
        Public Property Patient() As PatientObject
            Get
                Return _Patient
            End Get
            Set(ByVal Value As PatientObject)

                _Patient = Value
                ' Dropping the cached list forces the next refresh to build a new filter for this
                ' patient; the setter does not refresh by itself. Assigning Nothing leaves the
                ' header showing the previous patient.
                _ContractInvoiceList = Nothing


                If Not _Patient Is Nothing Then
                    InvoiceHeaderControl.Patient = _Patient
                End If

            End Set
        End Property

        Public ReadOnly Property ListView() As ContractInvoiceListView
            Get
                Return ListViewInvoices
            End Get
        End Property

        Private Sub ListViewInvoices_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListViewInvoices.KeyDown
            ' In selection mode, Enter confirms through the parent form's AcceptButton, which must
            ' be set; otherwise it opens the first selected invoice.
            Select Case e.KeyCode

                Case Keys.Enter
                    If Mode = ModeOptions.PatientInvoiceSelection Then
                        ParentForm.AcceptButton.PerformClick()
                    Else
                        OpenInvoice()
                    End If

            End Select
        End Sub

        Private Sub ListViewInvoices_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewInvoices.DoubleClick
            ' A double-click follows the same rule as Enter.
            If Mode = ModeOptions.PatientInvoiceSelection Then
                ParentForm.AcceptButton.PerformClick()
            Else
                OpenInvoice()
            End If
        End Sub

        Private Sub InvoiceControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        End Sub

        Private Sub ListViewInvoices_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
                    Handles ListViewInvoices.SelectedIndexChanged
            ' Each selection change shows the first selected invoice in the header and recomputes
            ' its totals; clearing the selection leaves the header unchanged.
            If ListViewInvoices.SelectedItems.Count > 0 Then
                Dim I As ContractInvoiceObject = CType(ListViewInvoices.SelectedItems(0).Tag, ContractInvoiceObject)
                InvoiceHeaderControl.Invoice = I
                ProcessComputedValues(I)
            End If
        End Sub

        Private Sub MenuItem1_Click(sender As Object, e As EventArgs) Handles MenuItem1.Click
            ' Prints the list view itself, titled with the patient id when a patient is set.
            Dim Title As String = "Fakturaoversigt"

            If Patient IsNot Nothing Then
                Title &= " for " & Patient.PatientId
            End If

            ListViewInvoices.Print(PrireRel.Framework.Statics.TMCUser.UserName, Title, Statics.LORVAFENConfiguration.PrinterPreviewLists, True)
        End Sub
    End Class
End Namespace
