' Fills one row of a contract invoice list view from the ContractInvoiceObject stored in the
' item's Tag. For each column header it builds a display string and a matching raw value. The
' healthcare list given to the constructor is read during Populate to resolve each invoice line's
' special treatment type. GetSpecialInfo turns that type into text through the keyword manager,
' and patient names come from the patient data manager.
Imports PrireRel.Controls
Imports PrireRel.Data
Imports PrireRel.General
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Modules.Healthcare.Data
Imports System.Windows.Forms
Imports PrireRel.CybeTor.Patient.DL

Namespace Modules.Economy.Data
    Public Class ContractInvoiceOverviewViewFormat
        Inherits ListViewFormat

        Private Const COLUMN_EXTERNAL_INVOICE_ID As Integer = 0
        Private Const COLUMN_INVOICE_ID As Integer = 1
        Private Const COLUMN_REPORTED_DATE As Integer = 2
        Private Const COLUMN_BILLING_DATE As Integer = 3
        Private Const COLUMN_TOTAL_PRICE As Integer = 4
        Private Const COLUMN_SPECIAL As Integer = 5
        Private Const COLUMN_NECESSARY_TREATMENT As Integer = 6
        Private Const COLUMN_SENDT_TO_FINANCIAL_SYSTEM As Integer = 7

        ''' <summary>
        ''' Holds the caller's list. Populate looks up invoice lines in it by HealthcareId as text,
        ''' so it must be assigned and filled before a row with a 'special beh.' column is
        ''' populated.
        ''' </summary>
        Private _HealthcareObjectList As DataList

        Public Sub New(ByRef HealthcareObjectList As DataList)
            _HealthcareObjectList = HealthcareObjectList
        End Sub

        ''' <summary>
        ''' Turns a special type number into its text. Without a keyword manager the number itself
        ''' is returned, so 3 gives "3". If the 'healthcareSpecialType' keyword is missing, a
        ''' message box is shown and an empty string is returned, which Populate then joins like any
        ''' other text.
        ''' </summary>
        Private Function GetSpecialInfo(Special As Integer) As String
            Dim item As String = ""
            If (DataManagerFactory.KeywordDataManager Is Nothing) Then
                Return Special.ToString()
            End If
            Dim keywordsDM As PrireRel.CybeTor.Data.KeywordManager = DataManagerFactory.KeywordDataManager
            Dim specialType As Keyword = keywordsDM.GetKeyword("healthcareSpecialType")
            If specialType Is Nothing Then
                MessageBox.Show("Mangler keyword: healthcareSpecialType")
            Else
                item = specialType.GetItemText(Special.ToString())
            End If

            Return item
        End Function

        ''' <summary>
        ''' Columns are matched by lowercased header text, so the values follow the order and set of
        ''' ColumnHeaders rather than the COLUMN_ constants. Every branch adds exactly one entry to
        ''' each list, which keeps both lists aligned with the headers. The raw list carries dates
        ''' and numbers where the display list carries formatted text.
        ''' </summary>
        Public Overrides Sub Populate(CLVI As PrireRel.Controls.CleverListViewItem)

            Dim invoice As ContractInvoiceObject = CLVI.Tag
            Dim displayValues As List(Of String) = New List(Of String)
            Dim dbValues As List(Of Object) = New List(Of Object)

            For Each col As ColumnHeader In ColumnHeaders
                Select Case col.Text.ToLower()
                    Case "patient"
                        Dim PatientText As String
                        ' When the patient is not found, the cell shows only the id. Otherwise it
                        ' shows first name, last name, two spaces and the id in parentheses.
                        Dim Patient As PatientObject = CType(DataManagerFactory.PatientDataManager.GetObjectByID(invoice.PatientId.ToString()), PatientObject)
                        If Not Patient Is Nothing Then
                            PatientText = Patient.Firstname & " " & Patient.Lastname & "  (" & invoice.PatientId & ")"
                        Else
                            PatientText = invoice.PatientId.ToString()
                        End If
                        displayValues.Add(PatientText)
                        dbValues.Add(PatientText)
                    Case "behandlingsstart"
                        displayValues.Add(invoice.BillingDate.ToString("dd-MM-yyyy"))
                        dbValues.Add(invoice.BillingDate)
                    Case "behandlingsslut"
                        ' A missing treatment date shows an empty cell with DateTime.MinValue as
                        ' its raw value; 'afsendt til øko' handles a missing transfer date the
                        ' same way.
                        If invoice.TreatmentDate IsNot Nothing Then
                            displayValues.Add(invoice.TreatmentDate.Value.ToString("dd-MM-yyyy"))
                            dbValues.Add(invoice.TreatmentDate.Value)
                        Else
                            displayValues.Add("")
                            dbValues.Add(DateTime.MinValue)
                        End If
                    Case "eksternt nr."
                        Dim externalInvoiceId As String = ""
                        If Not String.IsNullOrEmpty(invoice.ExternalInvoiceId) Then
                            externalInvoiceId = invoice.ExternalInvoiceId

                        End If
                        displayValues.Add(externalInvoiceId)
                        dbValues.Add(externalInvoiceId)
                    Case "indberet. dato"
                        displayValues.Add(invoice.ReportDate.ToString("dd-MM-yyyy"))
                        dbValues.Add(invoice.ReportDate)
                    Case "beløb"
                        displayValues.Add(FormatCurrency(invoice.TotalPrice))
                        dbValues.Add(invoice.TotalPrice)
                    Case "special beh."

                        Dim specialList As List(Of ContractInvoiceLineObject) = invoice.ContractInvoiceLines
                        Dim contractInvoiceLine As ContractInvoiceLineObject
                        Dim healthcareObject As HealthcareObject
                        Dim healthcareSpecial As Integer
                        ' Keyed by special number, so each type appears once however many invoice
                        ' lines share it. Lines whose healthcare object is not in the list, or has
                        ' no Special, are skipped. For example, lines with specials 2, 2 and 5
                        ' give two texts joined by a comma.
                        Dim specials As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)

                        For Each contractInvoiceLine In specialList
                            healthcareObject = _HealthcareObjectList.GetDataObjectByKey(contractInvoiceLine.HealthcareId.ToString())
                            If Not healthcareObject Is Nothing Then

                                If healthcareObject.Special IsNot Nothing Then
                                    healthcareSpecial = healthcareObject.Special
                                    If Not specials.ContainsKey(healthcareSpecial) Then
                                        ' GetSpecialInfo runs once per distinct number in each
                                        ' row, so a missing keyword shows its message box once for
                                        ' each of them.
                                        specials.Add(healthcareSpecial, GetSpecialInfo(healthcareSpecial))

                                    End If
                                End If
                            End If
                        Next

                        Dim specialStr = Join(New ArrayList(specials.Values).ToArray(), ",")

                        ' Ensures the cell receives a string even if Join yields Nothing.
                        If (specialStr Is Nothing) Then
                            specialStr = ""
                        End If

                        displayValues.Add(specialStr)
                        dbValues.Add(specialStr)

                    Case "nødbeh."
                        Dim nec As String = ""
                        If invoice.NecessaryTreatment = True Then
                            nec = "X"
                        End If

                        displayValues.Add(nec)
                        dbValues.Add(nec)
                    Case "afsendt til øko"
                        If invoice.TransferDate IsNot Nothing Then
                            displayValues.Add(invoice.TransferDate.Value.ToString("dd-MM-yyyy"))
                            dbValues.Add(invoice.TransferDate.Value)
                        Else
                            displayValues.Add("")
                            dbValues.Add(DateTime.MinValue)
                        End If
                    Case "afs. status"
                        ' Raw status codes: '0' means no EAN. '1' means no transfer date and no
                        ' transaction id. '2' means a transfer date with an empty id. '3' means id
                        ' '4000'. '4' means a transfer date with any other id. '5' means an id
                        ' without a transfer date.
                        If String.IsNullOrEmpty(invoice.ClinicDisabilityWelfareEan) Then
                            displayValues.Add("")
                            dbValues.Add("0")
                        Else
                            If invoice.TransferDate IsNot Nothing Then
                                Select Case invoice.TransactionId
                                    Case Nothing, "" 'empty. Not executed yet!
                                        displayValues.Add("Afventer")
                                        dbValues.Add("2")
                                    Case "4000"
                                        displayValues.Add("Afsendt (OK)")
                                        dbValues.Add("3")
                                    Case Else 'Error with code
                                        displayValues.Add("Fejlet (gensendes)")
                                        dbValues.Add("4")
                                End Select
                            Else
                                If String.IsNullOrEmpty(invoice.TransactionId) Then
                                    displayValues.Add("Ej afsendt")
                                    dbValues.Add("1")
                                Else
                                    displayValues.Add("Fejlet (kan ej sendes)")
                                    dbValues.Add("5")
                                End If
                            End If


                        End If

                    Case "klinik"
                        Dim clinic As String = invoice.ClinicName
                        displayValues.Add(clinic)
                        dbValues.Add(clinic)
                    ' Unknown headers still add '?' to both lists so later columns stay aligned;
                    ' Continue For only moves on to the next header.
                    Case Else
                        displayValues.Add("?")
                        dbValues.Add("?")
                        Continue For
                End Select
            Next
            CLVI.Populate(displayValues, dbValues)
        End Sub

    End Class

End Namespace
