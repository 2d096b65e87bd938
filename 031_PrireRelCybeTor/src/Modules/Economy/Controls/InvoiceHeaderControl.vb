' Holds and shows the head of one invoice in a two-column grid of captioned fields built in code.
' Most properties read and write their control directly, so the control is the only store for that
' value. Setting HeaderInfo passes its parts on to Patient, Clinic, Invoice, SpecialDates and
' Emergency. Setting Invoice copies into the controls while _Filling is raised, so Field_Changed
' does not count the fill as a user edit. The five totals and counts live in fields, and each of
' their setters repaints the one totals label through ShowTotals; Clear resets all of it together
' with HasBeenEdited.
Imports System.Collections.Generic
Imports PrireRel.CybeTor.Modules.Economy.Data
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Clinic.DL

Namespace Modules.Economy.Controls
    ''' <summary>
    ''' Head of a free-choice invoice (InvoiceControl, InvoiceLineControl): patient and clinic, the
    ''' invoice's number, dates, payment and account fields, the totals and counts the line
    ''' controls compute, and the claim status. MODE_READONLY locks the fields; any edit sets
    ''' HasBeenEdited.
    ''' </summary>
    Public Class InvoiceHeaderControl
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' There are only two modes; the EditMode setter turns the chosen one into the Enabled
        ''' state of the editable fields.
        ''' </summary>
        Public Enum EditModeType
            MODE_READONLY
            MODE_EDIT_ALL
        End Enum

        ''' <summary>
        ''' Starts editable; the EditMode setter does not run for this default, so the fields are
        ''' enabled only because controls start enabled.
        ''' </summary>
        Private _EditMode As EditModeType = EditModeType.MODE_EDIT_ALL
        Private _HeaderInfo As InvoiceHeaderInfo
        Private _Invoice As ContractInvoiceObject
        Private _Patient As PatientObject
        Private _Clinic As ClinicObject
        Private _SpecialDates As Dictionary(Of Integer, SpecialInfoBag)
        Private _TotalPrice As Double
        Private _CountyTotalPrice As Double
        Private _PatientTotalPrice As Double
        Private _RowCount As Integer
        Private _WarningCount As Integer
        Private _SavePatientOnSet As Boolean
        ''' <summary>
        ''' True while code fills the fields (Invoice, Clear), so the change events those
        ''' assignments raise do not set HasBeenEdited.
        ''' </summary>
        Private _Filling As Boolean

        ''' <summary>
        ''' Field_Changed sets this on a user change to an editable field, and only Clear resets it;
        ''' filling from an invoice neither sets nor resets it.
        ''' </summary>
        Public HasBeenEdited As Boolean

        ''' <summary>
        ''' These are created in their declarations, which run right after MyBase.New, so the
        ''' constructor's AddRow calls find them ready.
        ''' </summary>
        Friend WithEvents LabelPatientValue As New System.Windows.Forms.Label
        Friend WithEvents LabelClinicValue As New System.Windows.Forms.Label
        Friend WithEvents TextBoxExternalInvoiceId As New System.Windows.Forms.TextBox
        Friend WithEvents DateTimePickerTreatment As New System.Windows.Forms.DateTimePicker
        Friend WithEvents DateTimePickerBilling As New System.Windows.Forms.DateTimePicker
        Friend WithEvents DateTimePickerPayment As New System.Windows.Forms.DateTimePicker
        Friend WithEvents DateTimePickerNextTreatment As New System.Windows.Forms.DateTimePicker
        Friend WithEvents TextBoxPaymentId As New System.Windows.Forms.TextBox
        Friend WithEvents TextBoxAccount As New System.Windows.Forms.TextBox
        Friend WithEvents TextBoxDescription As New System.Windows.Forms.TextBox
        Friend WithEvents CheckBoxEmergency As New System.Windows.Forms.CheckBox
        Friend WithEvents LabelTotalsValue As New System.Windows.Forms.Label
        Friend WithEvents LabelSpecialServicesValue As New System.Windows.Forms.Label
        Friend WithEvents LabelClaimStatusAttemptValue As New System.Windows.Forms.Label
        Friend WithEvents LabelClaimStatusCodeValue As New System.Windows.Forms.Label
        Friend WithEvents TextBoxClaimStatusText As New System.Windows.Forms.TextBox

        Public Sub New()
            MyBase.New()
            ' Rows are 26 px apart, with a left column at x 4 and a right one at x 440; for
            ' example, the second row puts Fakturanr. at (4, 33) and its box at (118, 30).
            Dim y As Integer = 4
            AddRow("Patient", LabelPatientValue, 4, y, 320)
            AddRow("Klinik", LabelClinicValue, 440, y, 320) : y += 26
            AddRow("Fakturanr.", TextBoxExternalInvoiceId, 4, y, 150)
            AddRow("Akut", CheckBoxEmergency, 440, y, 150) : y += 26
            AddRow("Behandlingsdato", DateTimePickerTreatment, 4, y, 150)
            AddRow("Faktureringsdato", DateTimePickerBilling, 440, y, 150) : y += 26
            AddRow("Betalingsdato", DateTimePickerPayment, 4, y, 150)
            AddRow("Næste behandling", DateTimePickerNextTreatment, 440, y, 150) : y += 26
            AddRow("Betalings-id", TextBoxPaymentId, 4, y, 150)
            AddRow("Konto", TextBoxAccount, 440, y, 150) : y += 26
            ' Full-width fields are 756 px wide and run from x 118 to 874, inside the control's
            ' width of 880.
            AddRow("Beskrivelse", TextBoxDescription, 4, y, 756) : y += 26
            AddRow("I alt", LabelTotalsValue, 4, y, 756) : y += 26
            AddRow("Særydelser", LabelSpecialServicesValue, 4, y, 756) : y += 26
            AddRow("Forsøg", LabelClaimStatusAttemptValue, 4, y, 150)
            AddRow("Transaktion", LabelClaimStatusCodeValue, 440, y, 320) : y += 26
            ' Multiline has to come before the Height of 40 below, because a single-line text box
            ' keeps its one-line height; AddRow sets only Width, so a height set after it stays.
            TextBoxClaimStatusText.Multiline = True
            TextBoxClaimStatusText.ReadOnly = True
            ' MaxLength limits only what is typed; text assigned in code is not cut to 255
            ' characters.
            TextBoxClaimStatusText.MaxLength = 255
            AddRow("Status", TextBoxClaimStatusText, 4, y, 756)
            TextBoxClaimStatusText.Height = 40
            ' Short format shows only the date, but each picker's Value still carries a time of
            ' day; Date.Today, which Invoice and Clear use, is midnight.
            For Each dtp As System.Windows.Forms.DateTimePicker In New System.Windows.Forms.DateTimePicker() {DateTimePickerTreatment, DateTimePickerBilling, DateTimePickerPayment, DateTimePickerNextTreatment}
                dtp.Format = System.Windows.Forms.DateTimePickerFormat.Short
            Next
            Me.Size = New System.Drawing.Size(880, 248)
            ' Paints the totals line with every amount and count at zero before any invoice is
            ' set.
            ShowTotals()
        End Sub

        ''' <summary>
        ''' Puts a 110 px caption at (x, y + 3), 3 px lower than its field, and the field 114 px
        ''' right of x, then adds both to Controls; the field keeps its own height.
        ''' </summary>
        Private Sub AddRow(ByVal Caption As String, ByVal Field As System.Windows.Forms.Control, ByVal x As Integer, ByVal y As Integer, ByVal Width As Integer)
            Dim Label As New System.Windows.Forms.Label
            Label.Text = Caption
            Label.Location = New System.Drawing.Point(x, y + 3)
            Label.Size = New System.Drawing.Size(110, 18)
            Field.Location = New System.Drawing.Point(x + 114, y)
            Field.Width = Width
            Me.Controls.Add(Label)
            Me.Controls.Add(Field)
        End Sub

        ''' <summary>
        ''' One handler serves all nine editable fields, and the patient, clinic and claim status
        ''' fields are not hooked to it; a DateTimePicker raises ValueChanged only when its value
        ''' actually changes.
        ''' </summary>
        Private Sub Field_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxExternalInvoiceId.TextChanged, TextBoxPaymentId.TextChanged, TextBoxAccount.TextChanged, TextBoxDescription.TextChanged, CheckBoxEmergency.CheckedChanged, DateTimePickerTreatment.ValueChanged, DateTimePickerBilling.ValueChanged, DateTimePickerPayment.ValueChanged, DateTimePickerNextTreatment.ValueChanged
            If Not _Filling Then HasBeenEdited = True
        End Sub

        Public Property EditMode() As EditModeType
            Get
                Return _EditMode
            End Get
            Set(ByVal Value As EditModeType)
                ' Enables or disables the nine editable fields; the claim status box is read-only
                ' in both modes, and the labels are not touched.
                _EditMode = Value
                Dim Editable As Boolean = (Value = EditModeType.MODE_EDIT_ALL)
                For Each Field As System.Windows.Forms.Control In New System.Windows.Forms.Control() {TextBoxExternalInvoiceId, DateTimePickerTreatment, DateTimePickerBilling, DateTimePickerPayment, DateTimePickerNextTreatment, TextBoxPaymentId, TextBoxAccount, TextBoxDescription, CheckBoxEmergency}
                    Field.Enabled = Editable
                Next
            End Set
        End Property

        ''' <summary>
        ''' Fills the head from the info: patient, clinic, invoice, special dates and emergency. Without a
        ''' clinic in the info the invoice is the patient's private clinic's, which its callers require.
        ''' </summary>
        Public Property HeaderInfo() As InvoiceHeaderInfo
            Get
                Return _HeaderInfo
            End Get
            Set(ByVal Value As InvoiceHeaderInfo)
                ' The value is stored before the Nothing check, so Nothing drops the info but
                ' leaves every shown field as it was.
                _HeaderInfo = Value
                If Value Is Nothing Then Return
                If Not Value.Patient Is Nothing Then Patient = Value.Patient
                If Not Value.Clinic Is Nothing Then
                    Clinic = Value.Clinic
                ElseIf Not Value.Patient Is Nothing AndAlso Value.Patient.PrivateClinicid.HasValue Then
                    ' Without a clinic in the info, the patient's private clinic is fetched by its
                    ' id as a string (id 12 gives GetObjectByID("12")); with neither, Clinic keeps
                    ' its earlier value.
                    Clinic = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(Value.Patient.PrivateClinicid.Value.ToString())
                End If
                If Not Value.Invoice Is Nothing Then Invoice = Value.Invoice
                ' SpecialDates and Emergency are assigned on every call, so an info without them
                ' replaces whatever an earlier info left.
                SpecialDates = Value.SpecialDates
                Emergency = Value.EmergencyTreatment
            End Set
        End Property

        ''' <summary>
        ''' Shows the invoice's number, dates, payment id, account, description and total.
        ''' </summary>
        Public Property Invoice() As ContractInvoiceObject
            Get
                Return _Invoice
            End Get
            Set(ByVal Value As ContractInvoiceObject)
                _Invoice = Value
                ' As in HeaderInfo, Nothing is stored but the fields keep their last values.
                If Value Is Nothing Then Return
                _Filling = True
                ExternalInvoiceId = Value.ExternalInvoiceId
                ' A new invoice has no billing date yet (DateTime.MinValue), which the picker cannot show:
                ' its dates start today, as after Clear.
                If Value.BillingDate = Date.MinValue Then
                    TreatmentDate = Date.Today
                    BillingDate = Date.Today
                    PaymentDate = Date.Today
                Else
                    BillingDate = Value.BillingDate
                End If
                ' A date replaces its picker only when the invoice has one; for an invoice with a
                ' billing date but no treatment or payment date, those pickers keep what they
                ' showed before.
                If Value.TreatmentDate.HasValue Then TreatmentDate = Value.TreatmentDate.Value
                If Value.PaymentDate.HasValue Then PaymentDate = Value.PaymentDate.Value
                PaymentId = Value.PaymentId
                Account = Value.Account
                Description = Value.Description
                ' Only the total comes from the invoice; the county and patient parts and the two
                ' counts stay as they were last set.
                TotalPrice = Value.TotalPrice
                _Filling = False
            End Set
        End Property

        Public Property Patient() As PatientObject
            Get
                Return _Patient
            End Get
            Set(ByVal Value As PatientObject)
                _Patient = Value
                If Value Is Nothing Then
                    LabelPatientValue.Text = ""
                Else
                    ' Shows the CPR number and the full name, separated by two spaces.
                    LabelPatientValue.Text = Value.PersonCpr & "  " & Value.FullName
                End If
            End Set
        End Property

        Public Property Clinic() As ClinicObject
            Get
                Return _Clinic
            End Get
            Set(ByVal Value As ClinicObject)
                _Clinic = Value
                If Value Is Nothing Then
                    LabelClinicValue.Text = ""
                Else
                    LabelClinicValue.Text = Value.Name
                End If
            End Set
        End Property

        Public Property SpecialDates() As Dictionary(Of Integer, SpecialInfoBag)
            Get
                Return _SpecialDates
            End Get
            Set(ByVal Value As Dictionary(Of Integer, SpecialInfoBag))
                _SpecialDates = Value
            End Set
        End Property

        Public Property SavePatientOnSet() As Boolean
            Get
                Return _SavePatientOnSet
            End Get
            Set(ByVal Value As Boolean)
                _SavePatientOnSet = Value
            End Set
        End Property

        ''' <summary>
        ''' These properties keep no field: they read and write the controls, so a get returns what
        ''' is shown, including what the user typed.
        ''' </summary>
        Public Property ExternalInvoiceId() As String
            Get
                Return TextBoxExternalInvoiceId.Text
            End Get
            Set(ByVal Value As String)
                TextBoxExternalInvoiceId.Text = Value
            End Set
        End Property

        Public Property PaymentId() As String
            Get
                Return TextBoxPaymentId.Text
            End Get
            Set(ByVal Value As String)
                TextBoxPaymentId.Text = Value
            End Set
        End Property

        Public Property Account() As String
            Get
                Return TextBoxAccount.Text
            End Get
            Set(ByVal Value As String)
                TextBoxAccount.Text = Value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return TextBoxDescription.Text
            End Get
            Set(ByVal Value As String)
                TextBoxDescription.Text = Value
            End Set
        End Property

        Public Property Emergency() As Boolean
            Get
                Return CheckBoxEmergency.Checked
            End Get
            Set(ByVal Value As Boolean)
                CheckBoxEmergency.Checked = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the picker's full Value, time of day included, though only the date is shown.
        ''' </summary>
        Public Property TreatmentDate() As Date
            Get
                Return DateTimePickerTreatment.Value
            End Get
            Set(ByVal Value As Date)
                DateTimePickerTreatment.Value = Value
            End Set
        End Property

        Public Property BillingDate() As Date
            Get
                Return DateTimePickerBilling.Value
            End Get
            Set(ByVal Value As Date)
                DateTimePickerBilling.Value = Value
            End Set
        End Property

        Public Property PaymentDate() As Date
            Get
                Return DateTimePickerPayment.Value
            End Get
            Set(ByVal Value As Date)
                DateTimePickerPayment.Value = Value
            End Set
        End Property

        ''' <summary>
        ''' Neither Invoice nor Clear sets this picker, so it shows only what a caller assigns, or
        ''' the date and time it was created with.
        ''' </summary>
        Public Property PatientNextTreatmentDate() As Date
            Get
                Return DateTimePickerNextTreatment.Value
            End Get
            Set(ByVal Value As Date)
                DateTimePickerNextTreatment.Value = Value
            End Set
        End Property

        ''' <summary>
        ''' Each of these five setters repaints the totals line, so setting all five repaints it
        ''' five times; Clear sets the fields directly and repaints once.
        ''' </summary>
        Public Property TotalPrice() As Double
            Get
                Return _TotalPrice
            End Get
            Set(ByVal Value As Double)
                _TotalPrice = Value
                ShowTotals()
            End Set
        End Property

        Public Property CountyTotalPrice() As Double
            Get
                Return _CountyTotalPrice
            End Get
            Set(ByVal Value As Double)
                _CountyTotalPrice = Value
                ShowTotals()
            End Set
        End Property

        Public Property PatientTotalPrice() As Double
            Get
                Return _PatientTotalPrice
            End Get
            Set(ByVal Value As Double)
                _PatientTotalPrice = Value
                ShowTotals()
            End Set
        End Property

        Public Property RowCount() As Integer
            Get
                Return _RowCount
            End Get
            Set(ByVal Value As Integer)
                _RowCount = Value
                ShowTotals()
            End Set
        End Property

        Public Property WarningCount() As Integer
            Get
                Return _WarningCount
            End Get
            Set(ByVal Value As Integer)
                _WarningCount = Value
                ShowTotals()
            End Set
        End Property

        Public Property SpecialServices() As String
            Get
                Return LabelSpecialServicesValue.Text
            End Get
            Set(ByVal Value As String)
                LabelSpecialServicesValue.Text = Value
            End Set
        End Property

        ''' <summary>
        ''' N2 follows the current culture; under Danish culture, a total of 1000 with parts 650 and
        ''' 350, 3 lines and no warnings shows "1.000,00 kr. (kommune 650,00, patient 350,00)   3
        ''' linier, 0 advarsler".
        ''' </summary>
        Private Sub ShowTotals()
            LabelTotalsValue.Text = _TotalPrice.ToString("N2") & " kr. (kommune " & _CountyTotalPrice.ToString("N2") & ", patient " & _PatientTotalPrice.ToString("N2") & ")   " & _RowCount & " linier, " & _WarningCount & " advarsler"
        End Sub

        ''' <summary>
        ''' An invoice needs a patient and a clinic in its head.
        ''' </summary>
        Public Function IsValid() As Boolean
            ' Checks only that a patient and a clinic are set; dates, the invoice number and the
            ' totals are not looked at.
            Return Not _Patient Is Nothing AndAlso Not _Clinic Is Nothing
        End Function

        Public Sub FocusOnExternalInvoiceId()
            TextBoxExternalInvoiceId.Focus()
        End Sub

        ''' <summary>
        ''' Empties the head for a new invoice.
        ''' </summary>
        Public Sub Clear()
            ' Raises _Filling across the reset so the cleared fields do not count as edits, then
            ' resets HasBeenEdited anyway, since the user may already have set it.
            _Filling = True
            _HeaderInfo = Nothing
            _Invoice = Nothing
            _SpecialDates = Nothing
            ' Patient and Clinic go through their setters so that their labels are blanked.
            Patient = Nothing
            Clinic = Nothing
            ExternalInvoiceId = ""
            PaymentId = ""
            Account = ""
            Description = ""
            Emergency = False
            ' Clear leaves EditMode, SavePatientOnSet and the next-treatment picker as they were.
            TreatmentDate = Date.Today
            BillingDate = Date.Today
            PaymentDate = Date.Today
            SpecialServices = ""
            LabelClaimStatusAttemptValue.Text = ""
            LabelClaimStatusCodeValue.Text = ""
            TextBoxClaimStatusText.Text = ""
            _TotalPrice = 0
            _CountyTotalPrice = 0
            _PatientTotalPrice = 0
            _RowCount = 0
            _WarningCount = 0
            ShowTotals()
            HasBeenEdited = False
            _Filling = False
        End Sub
    End Class
End Namespace
