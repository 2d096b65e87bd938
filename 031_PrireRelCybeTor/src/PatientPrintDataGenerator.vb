' Builds an XML dataset of patients for printing, together with a schema that describes its
' tables. GetSchema declares a patient table, with relation and event tables nested inside it, and
' top-level clinic, dentist, county and currentUser tables. It also declares keys from patient and
' event id fields to those lookup tables. PrepareDataForPrint writes one patient element per input
' patient, with its events and living family members as child elements, and gathers the distinct
' clinic, county and dentist ids that patients and events refer to. After every patient is
' written, those ids are turned into lookup elements by PrepareClinic, PrepareCounty and
' PrepareDentist, and a currentUser element closes the document.
Imports log4net
Imports PrireRel.General
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Event.DL
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.FamilyMember.DL
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.Framework
Imports PrireRel.CybeTor.FamilyMember
''' <summary>
''' Print data generator for patients; the element names written by the Prepare methods mirror the
''' field names declared in GetSchema.
''' </summary>
Public Class PatientPrintDataGenerator
    Inherits DataPrintGenerator
    ''' <summary>
    ''' Logger used only for debug timing messages, one per patient and one total per print run.
    ''' </summary>
    Private ReadOnly log As ILog
    Public Sub New()
        ' The logger is named after the declaring type, found through reflection, so its messages
        ' can be filtered by class.
        log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    End Sub
    ''' <summary>
    ''' Builds the schema document by adding table nodes and typed fields (string, integer, date)
    ''' through base-class helpers. It ends with key declarations that link id fields to the lookup
    ''' tables.
    ''' </summary>
    Public Overrides Function GetSchema() As Xml.XmlDocument
        Dim d As New Xml.XmlDocument
        ' The root is named PatientDataset, the same root element name that PrepareDataForPrint
        ' loads into its output document.
        Dim r As Xml.XmlNode = AddSchemaHeaderElement(d, "PatientDataset")
        Dim p, rr As Xml.XmlNode
        'patient
        p = AddSchemaTableField("patient", r)
        ' Patient fields are declared in alphabetical order here, while PrepareDataForPrint writes
        ' them in a different order, for example the phone numbers last.
        AddSchemaStrField("addressProtection", p)
        AddSchemaDateField("birthDate", p)
        AddSchemaStrField("citizenship", p)
        AddSchemaStrField("city1", p)
        AddSchemaStrField("city2", p)
        AddSchemaStrField("cpr", p)
        AddSchemaStrField("coName1", p)
        AddSchemaStrField("coName2", p)
        AddSchemaStrField("conveyance", p)
        AddSchemaIntField("movedFromCounty", p)
        AddSchemaStrField("dayInstitutionName", p)
        AddSchemaStrField("dayInstitutionPhoneNumber", p)
        AddSchemaStrField("dentistCountyComment", p)
        AddSchemaIntField("dentistId", p)
        AddSchemaStrField("displayMissingInduction", p)
        AddSchemaStrField("email", p)
        AddSchemaStrField("firstName", p)
        AddSchemaStrField("generalOrthoStatus", p)
        AddSchemaStrField("homeCountyAgreementDate", p)
        AddSchemaIntField("homeCountyCode", p)
        AddSchemaIntField("inductionMediaId", p)
        AddSchemaIntField("inductionWithParents", p)
        AddSchemaStrField("institutionName", p)
        AddSchemaStrField("internalNote", p)
        AddSchemaIntField("isArchived", p)
        AddSchemaIntField("isEdited", p)
        AddSchemaIntField("isHomeCountyEqualized", p)
        AddSchemaIntField("isPhoneNumberSecret", p)
        AddSchemaIntField("isPreferredDentalClinicLocked", p)
        AddSchemaIntField("isPreferredOrthoClinicLocked", p)
        AddSchemaIntField("isReported", p)
        AddSchemaIntField("isYouthOfferGiven", p)
        AddSchemaStrField("journalSent", p)
        AddSchemaDateField("journalSentDate", p)
        AddSchemaDateField("lastUpdate", p)
        AddSchemaStrField("lastName", p)
        AddSchemaIntField("manuelEditingAllowed", p)
        AddSchemaStrField("mobilePhoneNumber", p)
        AddSchemaStrField("nativeLanguage", p)
        AddSchemaStrField("nextInduction", p)
        AddSchemaStrField("normalPhoneNumber", p)
        AddSchemaIntField("orthoDentistID", p)
        AddSchemaStrField("patientStatus", p)
        AddSchemaDateField("patientStatusChangeDate", p)
        AddSchemaStrField("patientStatusComment", p)
        AddSchemaStrField("patientId", p)
        AddSchemaStrField("physicalJournal", p)
        AddSchemaStrField("preferredDay", p)
        AddSchemaStrField("preferredDayEqualWeeks", p)
        AddSchemaIntField("preferredDentalClinicId", p)
        AddSchemaIntField("preferredOrthoClinicId", p)
        AddSchemaStrField("preferredTime", p)
        AddSchemaIntField("privateClinicId", p)
        AddSchemaDateField("privateDentistChangeDate", p)
        AddSchemaIntField("privateDentistId", p)
        AddSchemaStrField("privatePhoneNumber", p)
        AddSchemaDateField("reportedDate", p)
        AddSchemaIntField("responsibleCountyCode", p)
        AddSchemaStrField("schoolClass", p)
        AddSchemaStrField("schoolCode", p)
        AddSchemaStrField("schoolName", p)
        AddSchemaStrField("schoolDistrict", p)
        AddSchemaStrField("streetAddress1", p)
        AddSchemaStrField("streetAddress2", p)
        AddSchemaStrField("treatmentContract", p)
        AddSchemaStrField("zip1", p)
        AddSchemaStrField("zip2", p)

        'relationer
        rr = p
        ' rr keeps the patient table node, so that the event table added next is also nested under
        ' patient and not under relation.
        p = AddSchemaTableField("relation", p)
        AddSchemaStrField("patientId", p)
        AddSchemaStrField("relationId", p)
        AddSchemaStrField("firstName", p)
        AddSchemaStrField("civStatus", p)
        AddSchemaStrField("city", p)
        AddSchemaIntField("isRemovable", p)
        AddSchemaStrField("lastName", p)
        AddSchemaStrField("mobilePhoneNumber", p)
        AddSchemaStrField("phoneNumber", p)
        AddSchemaStrField("relationNote", p)
        AddSchemaStrField("relationType", p)
        AddSchemaStrField("streetAddress", p)
        AddSchemaStrField("workPhoneNumber", p)
        AddSchemaStrField("zip", p)

        'event
        p = AddSchemaTableField("event", rr)
        ' Event rows carry the clinicId that is keyed to the clinic table below; patientId holds
        ' the event's patient CPR value.
        AddSchemaStrField("entityId", p)
        AddSchemaStrField("patientId", p)
        AddSchemaStrField("currentStateText", p)
        AddSchemaIntField("clinicId", p)
        AddSchemaIntField("archived", p)
        AddSchemaStrField("currentStateUserName", p)
        AddSchemaStrField("type", p)
        AddSchemaDateField("currentStateDate", p)

        'clinic
        p = AddSchemaTableField("clinic", r)
        ' Clinic, dentist and county are top-level tables under the header node, filled with one
        ' element per distinct id collected during the patient loop.
        AddSchemaIntField("clinicId", p)
        AddSchemaStrField("city", p)
        AddSchemaStrField("comments", p)
        AddSchemaStrField("contractorId", p)
        AddSchemaIntField("countyCode", p)
        AddSchemaStrField("email", p)
        AddSchemaStrField("faxNumber", p)
        AddSchemaIntField("isDental", p)
        AddSchemaIntField("isOrtho", p)
        AddSchemaIntField("isPrimary", p)
        AddSchemaIntField("minorContractId", p)
        AddSchemaStrField("name", p)
        AddSchemaStrField("phoneNumber", p)
        AddSchemaStrField("streetAddress", p)
        AddSchemaIntField("teenContractId", p)
        AddSchemaIntField("type", p)
        AddSchemaStrField("vatId", p)
        AddSchemaStrField("externalVendorId", p)
        AddSchemaStrField("zip", p)

        'dentist
        p = AddSchemaTableField("dentist", r)
        ' Dentist rows are produced only for the patient's dentistId and orthoDentistID.
        ' privateDentistId is declared as a patient field but is given no key and no dentist row.
        AddSchemaIntField("dentistId", p)
        AddSchemaStrField("initials", p)
        AddSchemaIntField("isActive", p)
        AddSchemaStrField("loginId", p)
        AddSchemaStrField("name", p)

        'county
        p = AddSchemaTableField("county", r)
        ' County rows are produced for the home, responsible and moved-from county codes of the
        ' patients.
        AddSchemaIntField("countyId", p)
        AddSchemaStrField("name", p)

        'currentuser
        p = AddSchemaTableField("currentUser", r)
        ' A single-field table holding the name of the logged-in user, written once per document.
        AddSchemaStrField("currentUser", p)
        ' The key declarations are attached two levels above the header node returned by
        ' AddSchemaHeaderElement, outside the node that holds the table definitions.
        p = r.ParentNode.ParentNode
        ' Three patient fields share the county.countyId key. The dentist and clinic keys below
        ' follow the same pattern, so one lookup row serves every field that holds its id.
        AddSchemaFKField("patient", "movedFromCounty", "county", "countyId", p)
        AddSchemaFKField("patient", "homeCountyCode", "county", "countyId", p)
        AddSchemaFKField("patient", "responsibleCountyCode", "county", "countyId", p)
        AddSchemaFKField("patient", "dentistId", "dentist", "dentistId", p)
        AddSchemaFKField("patient", "orthoDentistID", "dentist", "dentistId", p)
        AddSchemaFKField("patient", "privateClinicId", "clinic", "clinicId", p)
        AddSchemaFKField("patient", "preferredOrthoClinicId", "clinic", "clinicId", p)
        AddSchemaFKField("patient", "preferredDentalClinicId", "clinic", "clinicId", p)

        ' Event clinics are keyed as well, which is why PrepareDataForPrint adds event clinic ids
        ' to the same clinic list as patient clinics.
        AddSchemaFKField("event", "clinicId", "clinic", "clinicId", p)

        Return d
    End Function
    ''' <summary>
    ''' Builds one county element for a collected county id. When no county object is found, the
    ''' name is written as empty, so the element still exists to match the id.
    ''' </summary>
    Protected Function PrepareCounty(doc As Xml.XmlDocument, ID As String) As Xml.XmlNode
        Dim cnty As Xml.XmlNode = doc.CreateElement("county")
        AddPrintElement(doc, cnty, "countyId", ID)
        ' GetObjectByID can yield Nothing for an unknown id, for example the county code 0 that a
        ' patient may carry as responsible county.
        Dim c As CountyObject = DataManagerFactory.CountyDataManager.GetObjectByID(ID)
        If c IsNot Nothing Then
            AddPrintElement(doc, cnty, "name", c.Name)
        Else
            AddPrintElement(doc, cnty, "name", "")
        End If
        Return cnty
    End Function
    ''' <summary>
    ''' Builds one dentist element by filtering the dentist list on dentistId. If nothing matches,
    ''' it writes the id with all other fields blank, so patient rows that refer to it still find a
    ''' row.
    ''' </summary>
    Protected Function PrepareDentist(doc As Xml.XmlDocument, ID As String) As Xml.XmlNode
        Dim dent As Xml.XmlNode = doc.CreateElement("dentist")
        Dim d As DentistObject
        Dim dl As DataList = DataManagerFactory.DentistDataManager.GetDataList(New SingleFieldFilter("dentistId", ID))
        If dl.Count > 0 Then
            ' The match is taken from the filtered list by indexing it with the same ID string
            ' that was used in the filter.
            d = dl(ID)
            AddElement(doc, dent, "dentistId", d.DentistId)
            AddPrintElement(doc, dent, "initials", d.Initials)
            AddElement(doc, dent, "isActive", d.IsActive)
            AddPrintElement(doc, dent, "loginId", d.LoginId)
            AddPrintElement(doc, dent, "name", d.Name)
        Else
            AddElement(doc, dent, "dentistId", ID)
            AddPrintElement(doc, dent, "initials", "")
            AddElement(doc, dent, "isActive", "")
            AddPrintElement(doc, dent, "loginId", "")
            AddPrintElement(doc, dent, "name", "")
        End If
        Return dent
    End Function
    ''' <summary>
    ''' Builds one clinic element in the same found-or-blank way as PrepareDentist. The id is always
    ''' written, so event and patient clinic references can still be joined when the clinic is
    ''' unknown.
    ''' </summary>
    Protected Function PrepareClinic(Doc As Xml.XmlDocument, ID As String) As Xml.XmlNode
        Dim clinic As Xml.XmlNode = Doc.CreateElement("clinic")
        Dim c As ClinicObject
        Dim cl As DataList = DataManagerFactory.ClinicDataManager.GetDataList(New SingleFieldFilter("clinicId", ID))
        If cl.Count > 0 Then
            c = cl(ID)
            AddElement(Doc, clinic, "clinicId", c.ClinicId)
            AddPrintElement(Doc, clinic, "city", c.City)
            AddPrintElement(Doc, clinic, "comments", c.Comments)
            AddPrintElement(Doc, clinic, "contractorId", c.ContractorId)
            AddElement(Doc, clinic, "countyCode", c.CountyCode)
            AddPrintElement(Doc, clinic, "email", c.Email)
            AddPrintElement(Doc, clinic, "faxNumber", c.FaxNumber)
            AddElement(Doc, clinic, "isDental", c.IsDental)
            AddElement(Doc, clinic, "isOrtho", c.IsOrtho)
            AddElement(Doc, clinic, "isPrimary", c.IsPrimary)
            ' The contract ids are nullable; a missing value is written as an empty element
            ' instead of being left out, so every clinic row has the same fields.
            If (c.MinorContractId.HasValue) Then
                AddElement(Doc, clinic, "minorContractId", c.MinorContractId.Value)
            Else
                AddElement(Doc, clinic, "minorContractId", "")
            End If
            AddPrintElement(Doc, clinic, "name", c.Name)
            AddPrintElement(Doc, clinic, "phoneNumber", c.PhoneNumber)
            AddPrintElement(Doc, clinic, "streetAddress", c.StreetAddress)
            If (c.TeenContractId.HasValue) Then
                AddElement(Doc, clinic, "teenContractId", c.TeenContractId.Value)
            Else
                AddElement(Doc, clinic, "teenContractId", "")
            End If
            AddPrintElement(Doc, clinic, "vatId", c.VatId)
            AddPrintElement(Doc, clinic, "zip", c.Zip)
            AddPrintElement(Doc, clinic, "externalVendorId", c.ExternalVendorId)
        Else
            ' Unknown clinic: only the id is meaningful, and the other fields are written empty.
            AddElement(Doc, clinic, "clinicId", ID)
            AddPrintElement(Doc, clinic, "city", "")
            AddPrintElement(Doc, clinic, "comments", "")
            AddElement(Doc, clinic, "contractorId", "")
            AddElement(Doc, clinic, "countyCode", "")
            AddPrintElement(Doc, clinic, "email", "")
            AddPrintElement(Doc, clinic, "faxNumber", "")
            AddElement(Doc, clinic, "isDental", "")
            AddElement(Doc, clinic, "isOrtho", "")
            AddElement(Doc, clinic, "isPrimary", "")
            AddElement(Doc, clinic, "minorContractId", "")
            AddPrintElement(Doc, clinic, "name", "")
            AddPrintElement(Doc, clinic, "phoneNumber", "")
            AddPrintElement(Doc, clinic, "streetAddress", "")
            AddPrintElement(Doc, clinic, "teenContractId", "")
            AddPrintElement(Doc, clinic, "vatId", "")
            AddPrintElement(Doc, clinic, "externalVendorId", "")
        End If
        Return clinic
    End Function
    ''' <summary>
    ''' Converts an ArrayList of patient objects into the print dataset. It writes each patient,
    ''' then the collected lookup rows, then the current user. The progress form is stepped once per
    ''' patient and can end the run early.
    ''' </summary>
    Public Overrides Function PrepareDataForPrint(Data As ArrayList, FP As FormProgress) As Xml.XmlDocument
        Dim TotalMsNow As Long
        Dim doc As New Xml.XmlDocument
        Dim Pc As PatientObject
        Dim statusKw As Keyword
        Dim eventKw As Keyword
        Dim reltypeKw As Keyword
        ' The output starts from an empty PatientDataset root, and every later element is appended
        ' under DocumentElement.
        doc.LoadXml("<PatientDataset></PatientDataset>")
        Dim pn As Xml.XmlNode
        ' These three lists collect distinct ids across all patients, so a lookup row is written
        ' once per document. For example, two patients with preferred dental clinic 5 add 5 to cl
        ' only once, and only one clinic element with id 5 is written.
        Dim cl As New ArrayList
        Dim cty As New ArrayList
        Dim dnt As New ArrayList
        ' The keyword tables are loaded once before the loop and are used to turn coded status,
        ' event type and relation type values into display text.
        statusKw = DataManagerFactory.KeywordDataManager.GetKeyword("patientStatus")
        eventKw = DataManagerFactory.KeywordDataManager.GetKeyword("patientEventType")
        reltypeKw = DataManagerFactory.KeywordDataManager.GetKeyword("relationType")
        ' Each item of Data is treated as a PatientObject by the loop variable's type.
        For Each Pc In Data
            pn = doc.CreateElement("patient")
            ' When StepIt returns True, the document is returned at once. It then holds only the
            ' patients finished so far, not the current one, and has no clinic, county, dentist or
            ' currentUser elements.
            If FP.StepIt Then Return doc
            ' Start of the per-patient timing that is logged at the end of the loop body.
            Dim starttime As DateTime = Now()
            AddElement(doc, pn, "addressProtection", Pc.AddressProtection)
            AddDateElement(doc, pn, "birthDate", Pc.BirthDay)
            AddPrintElement(doc, pn, "citizenship", Pc.Citizenship)
            AddPrintElement(doc, pn, "city1", Pc.City1)
            AddPrintElement(doc, pn, "city2", Pc.City2)
            AddPrintElement(doc, pn, "cpr", Pc.PersonCpr)
            AddPrintElement(doc, pn, "coName1", Pc.Coname1)
            AddPrintElement(doc, pn, "coName2", Pc.Coname2)
            AddPrintElement(doc, pn, "conveyance", Pc.Conveyance)
            ' The extra True argument is passed for the patient id fields that point at county,
            ' dentist or clinic rows, and for privateDentistId.
            AddElement(doc, pn, "movedFromCounty", Pc.MovedFromCounty, True)
            AddPrintElement(doc, pn, "dayInstitutionName", Pc.DayInstitutionName)
            AddPrintElement(doc, pn, "dayInstitutionPhoneNumber", Pc.DayInstitutionPhonenumber)
            AddPrintElement(doc, pn, "dentistCountyComment", Pc.DentistCountyComment)
            AddElement(doc, pn, "dentistId", Pc.Dentistid, True)
            AddPrintElement(doc, pn, "displayMissingInduction", Pc.DisplayMissingInduction)
            AddPrintElement(doc, pn, "email", Pc.Email)
            AddPrintElement(doc, pn, "firstName", Pc.Firstname)
            AddPrintElement(doc, pn, "generalOrthoStatus", Pc.GeneralOrthoStatus)
            AddDateElement(doc, pn, "homeCountyAgreementDate", Pc.HomeCountyAgreementDate)
            AddElement(doc, pn, "homeCountyCode", Pc.HomeCountyCode, True)
            AddElement(doc, pn, "inductionMediaId", Pc.InductionMediaid)
            AddElement(doc, pn, "inductionWithParents", Pc.InductionWithParents)
            AddPrintElement(doc, pn, "institutionName", Pc.InstitutionName)
            AddPrintElement(doc, pn, "internalNote", Pc.InternalNote)
            AddElement(doc, pn, "isArchived", Pc.IsArchived)
            AddElement(doc, pn, "isHomeCountyEqualized", Pc.IsHomeCountyEqualized)
            AddElement(doc, pn, "isPhoneNumberSecret", Pc.IsPhonenumberSecret)
            AddElement(doc, pn, "isPreferredDentalClinicLocked", Pc.IsPreferredDentalClinicLocked)
            AddElement(doc, pn, "isPreferredOrthoClinicLocked", Pc.IsPreferredOrthoClinicLocked)
            AddElement(doc, pn, "isReported", Pc.IsReported)
            AddElement(doc, pn, "isYouthOfferGiven", Pc.IsYouthofferGiven)
            AddElement(doc, pn, "journalSent", Pc.JournalSent)
            AddDateElement(doc, pn, "journalSentDate", Pc.JournalSentDate)
            AddDateElement(doc, pn, "lastUpdate", Pc.LastUpdate)
            AddPrintElement(doc, pn, "lastName", Pc.Lastname)
            AddElement(doc, pn, "manuelEditingAllowed", Pc.ManualEditingAllowed)
            AddPrintElement(doc, pn, "nativeLanguage", Pc.Nativelanguage)
            AddPrintElement(doc, pn, "nextInduction", Pc.NextInduction)
            AddElement(doc, pn, "orthoDentistID", Pc.OrthoDentistid, True)
            ' The status is looked up in the keyword table only when it has a value; with no
            ' status, an empty string is printed.
            Dim statusText As Object = ""
            If Pc.PatientStatus.HasValue Then _
                statusText = statusKw.GetItemText(Pc.PatientStatus)
            AddPrintElement(doc, pn, "patientStatus", statusText)
            AddDateElement(doc, pn, "patientStatusChangeDate", Pc.PatientStatusChangeDate)
            AddPrintElement(doc, pn, "patientStatusComment", Pc.PatientStatusComment)
            AddPrintElement(doc, pn, "patientId", Pc.PatientId)
            AddPrintElement(doc, pn, "physicalJournal", Pc.PhysicalJournal)
            AddElement(doc, pn, "preferredDay", Pc.PreferredDay)
            AddElement(doc, pn, "preferredDayEqualWeeks", Pc.PreferredDayEqualWeeks)
            AddElement(doc, pn, "preferredDentalClinicId", Pc.PreferredDentalClinicid, True)
            AddElement(doc, pn, "preferredOrthoClinicId", Pc.PreferredOrthoClinicid, True)
            AddElement(doc, pn, "preferredTime", Pc.PreferredTime)
            AddElement(doc, pn, "privateClinicId", Pc.PrivateClinicid, True)
            AddDateElement(doc, pn, "privateDentistChangeDate", Pc.PrivateDentistChangedDate)
            AddElement(doc, pn, "privateDentistId", Pc.PrivateDentistid, True)
            AddDateElement(doc, pn, "reportedDate", Pc.ReportedDate)
            AddElement(doc, pn, "responsibleCountyCode", Pc.ResponsibleCountyCode, True)
            AddPrintElement(doc, pn, "schoolClass", Pc.SchoolClass)
            AddElement(doc, pn, "schoolCode", Pc.SchoolCode)
            ' The school name defaults to a single space, not empty, when the school code is
            ' missing or matches no institution. For example, a code with no institution prints "
            ' ".
            Dim institutionName As String = " "
            If Pc.SchoolCode.HasValue AndAlso _
               DataManagerFactory.InstitutionDataManager.GetObjectByID(Pc.SchoolCode.Value.ToString) IsNot Nothing Then
                ' The institution is fetched a second time here, after the condition above has
                ' confirmed it exists.
                institutionName = DirectCast(DataManagerFactory.InstitutionDataManager.GetObjectByID(Pc.SchoolCode.Value.ToString), _
                                             InstitutionObject).Name
            End If
            AddPrintElement(doc, pn, "schoolName", institutionName)

            AddPrintElement(doc, pn, "schoolDistrict", Pc.SchoolDistrict)
            AddPrintElement(doc, pn, "streetAddress1", Pc.Streetaddress1)
            AddPrintElement(doc, pn, "streetAddress2", Pc.Streetaddress2)
            AddElement(doc, pn, "treatmentContract", Pc.TreatmentContract)
            AddPrintElement(doc, pn, "zip1", Pc.Zip1)
            AddElement(doc, pn, "zip2", Pc.Zip2)

            ' A null secret flag counts as not secret. When the flag is True, all three phone
            ' fields print the fixed placeholder text instead of the numbers.
            If Pc.IsPhonenumberSecret.HasValue AndAlso Pc.IsPhonenumberSecret.Value Then
                AddPrintElement(doc, pn, "mobilePhoneNumber", "(hemmeligt)")
                AddPrintElement(doc, pn, "normalPhoneNumber", "(hemmeligt)")
                AddPrintElement(doc, pn, "privatePhoneNumber", "(hemmeligt)")
            Else
                AddPrintElement(doc, pn, "mobilePhoneNumber", Pc.MobilePhonenumber)
                AddPrintElement(doc, pn, "normalPhoneNumber", Pc.NormalPhonenumber)
                AddPrintElement(doc, pn, "privatePhoneNumber", Pc.PrivatePhonenumber)
            End If

            Dim evs As New ArrayList
            ' The patient's events are fetched by filtering entityId on the patient id, and the
            ' result is copied into an ArrayList for the loop.
            evs = DataManagerFactory.PatientEventDataManager.GetDataList(New SingleFieldFilter("entityId", Pc.PatientId)).ToArrayList
            If evs.Count > 0 Then
                For Each ev As PatientEventObject In evs
                    Dim en As Xml.XmlNode = doc.CreateElement("event")

                    AddPrintElement(doc, en, "entityId", ev.EntityId)
                    AddPrintElement(doc, en, "patientId", ev.PatientCpr)
                    AddPrintElement(doc, en, "currentStateText", ev.CurrentStateText)
                    AddElement(doc, en, "clinicId", ev.ClinicId)
                    AddElement(doc, en, "archived", ev.Archived)
                    AddPrintElement(doc, en, "currentStateUserName", ev.CurrentStateUserName)
                    ' The event type code is shown as its keyword text, not the raw code.
                    Dim Etp As String = eventKw.GetItemText(ev.Type)
                    AddPrintElement(doc, en, "type", Etp)
                    AddDateElement(doc, en, "currentStateDate", ev.CurrentStateDate)
                    Try
                        ' An event clinic id of 0 is not collected. Any exception while comparing
                        ' or adding is swallowed, so a faulty clinic id only loses its lookup row
                        ' and does not stop the print.
                        If ev.ClinicId <> 0 AndAlso Not (cl.Contains(ev.ClinicId)) Then cl.Add(ev.ClinicId)
                    Catch ex As Exception
                        'does not add clinicId
                    End Try
                    ' Each event element is nested inside its patient element, matching the
                    ' schema, where event is a child table of patient.
                    pn.AppendChild(en)
                Next
            End If
            ' The event list is emptied once this patient's events are written.
            evs.Clear()
            '################start Family#################
            Dim fm() As FamilyMemberObject
            Dim frm As FamilyMemberObject
            ' Family members are fetched per patient, and only those not marked as dead become
            ' relation elements.
            fm = DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(Pc.PatientId)

            If fm.Length > 0 Then
                For Each frm In fm
                    If Not FamilyMemberHelper.IsMarkedAsDead(frm) Then
                        Dim rt As Xml.XmlNode = doc.CreateElement("relation")
                        AddPrintElement(doc, rt, "patientId", frm.PatientId)
                        AddPrintElement(doc, rt, "relationId", frm.RelationId)
                        AddPrintElement(doc, rt, "firstName", frm.FirstName)
                        AddPrintElement(doc, rt, "civStatus", frm.CivStatus)
                        ' City, street address and zip come from the Protected properties of the
                        ' family member, not the plain address fields.
                        AddPrintElement(doc, rt, "city", frm.ProtectedCity)
                        AddElement(doc, rt, "isRemovable", frm.IsRemovable)
                        AddPrintElement(doc, rt, "lastName", frm.LastName)
                        AddPrintElement(doc, rt, "mobilePhoneNumber", frm.MobilePhoneNumber)
                        AddPrintElement(doc, rt, "phoneNumber", frm.PhoneNumber)
                        AddPrintElement(doc, rt, "relationNote", frm.RelationNote)
                        ' The relation type code is shown as its keyword text.
                        Dim Ftp As String = reltypeKw.GetItemText(frm.RelationType)
                        AddPrintElement(doc, rt, "relationType", Ftp)
                        AddPrintElement(doc, rt, "streetAddress", frm.ProtectedStreetAddress)
                        AddPrintElement(doc, rt, "workPhoneNumber", frm.WorkPhoneNumber)
                        AddPrintElement(doc, rt, "zip", frm.ProtectedZip)
                        pn.AppendChild(rt)
                    End If
                Next
            End If
            '################End Family#################

            If Pc.HomeCountyCode.HasValue AndAlso Pc.HomeCountyCode.Value <> 0 AndAlso _
             Not cty.Contains(Pc.HomeCountyCode.Value) Then cty.Add(Pc.HomeCountyCode.Value)
            ' Unlike the home county above, the responsible and moved-from counties are collected
            ' even when their value is 0. A 0 code then gets its own county row, with an empty
            ' name if no county is found.
            If Pc.ResponsibleCountyCode.HasValue AndAlso Not cty.Contains(Pc.ResponsibleCountyCode.Value) Then cty.Add(Pc.ResponsibleCountyCode.Value)
            If Pc.MovedFromCounty.HasValue AndAlso Not cty.Contains(Pc.MovedFromCounty.Value) Then cty.Add(Pc.MovedFromCounty.Value)
            ' Only the regular and ortho dentist ids are collected; privateDentistId is written on
            ' the patient but gets no dentist row.
            If Pc.Dentistid.HasValue AndAlso Not dnt.Contains(Pc.Dentistid.Value) Then dnt.Add(Pc.Dentistid.Value)
            If Pc.OrthoDentistid.HasValue AndAlso Not dnt.Contains(Pc.OrthoDentistid.Value) Then dnt.Add(Pc.OrthoDentistid.Value)
            ' The preferred and private clinic ids are collected without the zero check that event
            ' clinic ids get.
            If Pc.PreferredDentalClinicid.HasValue AndAlso Not cl.Contains(Pc.PreferredDentalClinicid.Value) Then cl.Add(Pc.PreferredDentalClinicid.Value)
            If Pc.PreferredOrthoClinicid.HasValue AndAlso Not cl.Contains(Pc.PreferredOrthoClinicid.Value) Then cl.Add(Pc.PreferredOrthoClinicid.Value)
            If Pc.PrivateClinicid.HasValue AndAlso Not cl.Contains(Pc.PrivateClinicid.Value) Then cl.Add(Pc.PrivateClinicid.Value)
            ' The patient element is appended only after all its fields, events and relations are
            ' built, so an early return never leaves a half-built patient in the output.
            doc.DocumentElement.AppendChild(pn)
            Dim endtime As DateTime = Now()
            Dim elapsedSpan As TimeSpan = endtime.Subtract(starttime)
            log.Debug("Tid: " & elapsedSpan.TotalMilliseconds)
            ' Each per-patient duration is added to a Long, so the logged total is in whole
            ' milliseconds.
            TotalMsNow += elapsedSpan.TotalMilliseconds
        Next
        log.Debug("Total time: " & TotalMsNow)
        Dim s As String
        ' The lookup rows are appended after all patients, in the order each id was first
        ' collected: clinics, then counties, then dentists. Each collected id is handed to the
        ' Prepare methods as a String.
        For Each s In cl
            pn = PrepareClinic(doc, s)
            doc.DocumentElement.AppendChild(pn)
        Next
        For Each s In cty
            pn = PrepareCounty(doc, s)
            doc.DocumentElement.AppendChild(pn)
        Next

        For Each s In dnt
            pn = PrepareDentist(doc, s)
            doc.DocumentElement.AppendChild(pn)
        Next
        Dim curUser As Xml.XmlNode
        curUser = doc.CreateElement("currentUser")
        ' One currentUser element is written per document, holding the name of the framework's
        ' current user at print time.
        AddPrintElement(doc, curUser, "currentUser", PrireRel.Framework.Statics.CurrentUser.Name)
        doc.DocumentElement.AppendChild(curUser)
        Return doc
    End Function
End Class
