' Turns a list of booking objects into one XML document for printing, rooted at a printerdata
' element. PrepareDataForPrint walks the bookings in order and writes a booking element for each
' one. Alongside it, the method adds patient, dentist and clinic elements copied from each
' object's own XML, each added once per id by an XPath lookup on the document being built. For
' bookings with a patient it also appends parent, mother and father elements built from the
' patient's family members, whose relation codes GetRelationType maps to keyword text.
' BookingDurationSorter is a separate comparer that orders bookings by length in minutes.
Imports System.Xml
Imports PrireRel.Data
Imports PrireRel.General
Imports PrireRel.Data.Filters
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.CybeTor.Booking.DL
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.FamilyMember.DL

Partial Public Class BookingDataPrintGenerator
    Inherits DataPrintGenerator

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Creates an element owned by XML, so the result can only be appended to nodes of that same
    ''' document. Callers also pass integers, dates and booleans; VB converts them to String
    ''' implicitly, so that text follows the current culture's formatting.
    ''' </summary>
    Private Function MakeElement(Name As String, Value As String, XML As XmlDocument) As XmlElement
        Dim ele As XmlElement

        ele = XML.CreateElement(Name)
        ele.InnerText = Value
        Return ele
    End Function

    ''' <summary>
    ''' Returns Nothing; no schema is supplied for the generated print data.
    ''' </summary>
    Public Overrides Function GetSchema() As XmlDocument
        Return Nothing
    End Function

    ''' <summary>
    ''' Expects Data to hold only BookingObject items, since the For Each casts each one. Returns
    ''' Nothing when progress reports a stop or a booking type cannot be found, and otherwise
    ''' returns the filled document.
    ''' </summary>
    Public Overrides Function PrepareDataForPrint(Data As ArrayList, FP As FormProgress) As XmlDocument
        Dim BookingTypeDataList As DataList
        Dim bookingTypeObject As General.BookingTypeObject
        Dim Xml As New System.Xml.XmlDocument
        Dim Root As System.Xml.XmlNode
        Dim ClinicID As Nullable(Of Integer)
        Dim Duration As TimeSpan

        ' Loads the full booking type list once before the loop, so most bookings resolve their
        ' type without a further query.
        BookingTypeDataList = DataManagerFactory.BookingTypeDataManager.GetDataList

        ' Xml is newly created and empty, so this lookup finds nothing and the root is always
        ' created and appended here.
        Root = Xml.SelectSingleNode("printerdata")
        If Root Is Nothing Then
            Root = Xml.CreateElement("printerdata")

            Xml.AppendChild(Root)
        End If

        Dim SN As Xml.XmlNode

        Dim kwStatus As General.Keyword
        ' Fetched once before the loop and used to turn each numeric status into its display text
        ' for the status element.
        kwStatus = DataManagerFactory.KeywordDataManager.GetKeyword("bookingStatus")

        For Each BookingObject As Booking.DL.BookingObject In Data
            ' StepIt is called once per booking before any work. When it returns True the whole
            ' run stops and Nothing is returned, so the partly built document is discarded.
            If FP.StepIt Then
                Return Nothing
            End If

            ' Example: a 09:00 to 09:45 booking gives 45 minutes; CInt rounds TotalMinutes to the
            ' nearest integer, with halves going to the even number.
            Duration = BookingObject.EndTime.Subtract(BookingObject.StartTime)

            ' Later steps read ClinicID.Value without a check, so a booking whose clinic cannot be
            ' resolved raises InvalidOperationException there.
            ClinicID = BookingObject.GetClinicId(DataManagerFactory.ChairDataManager)

            SN = Xml.CreateElement("booking")

            SN.AppendChild(MakeElement("bookingId", BookingObject.BookingId, Xml))
            ' A missing text is written as an empty element rather than omitted, so the
            ' bookingText child is present for every booking.
            If Not BookingObject.BookingText Is Nothing Then
                SN.AppendChild(MakeElement("bookingText", BookingObject.BookingText, Xml))
            Else
                SN.AppendChild(MakeElement("bookingText", "", Xml))
            End If
            SN.AppendChild(MakeElement("startTime", BookingObject.StartTime, Xml))
            SN.AppendChild(MakeElement("duration", CInt(Duration.TotalMinutes), Xml))
            SN.AppendChild(MakeElement("dentistId", BookingObject.PrimaryDentistId, Xml))
            SN.AppendChild(MakeElement("clinicId", ClinicID.Value.ToString, Xml))
            ' status carries the keyword text for the code, while statusCode further down carries
            ' the raw code itself.
            SN.AppendChild(MakeElement("status", kwStatus.GetItemText(BookingObject.Status), Xml))
            ' Unlike PatientNotified below, MeetingTime is read through Value directly, which
            ' requires it to hold a value.
            SN.AppendChild(MakeElement("meetingTime", BookingObject.MeetingTime.Value, Xml))
            If BookingObject.PatientNotified.HasValue Then
                SN.AppendChild(MakeElement("patientNotified", BookingObject.PatientNotified.Value, Xml))
            Else
                ' An unset notification flag becomes a single space rather than an empty string.
                SN.AppendChild(MakeElement("patientNotified", " ", Xml))
            End If
            SN.AppendChild(MakeElement("patientNotifiedVia", BookingObject.PatientNotifiedVia, Xml))
            SN.AppendChild(MakeElement("patientResponse", BookingObject.PatientResponse, Xml))
            If Not BookingObject.Notes Is Nothing Then
                SN.AppendChild(MakeElement("notes", BookingObject.Notes, Xml))
            Else
                SN.AppendChild(MakeElement("notes", "", Xml))
            End If
            SN.AppendChild(MakeElement("warnings", BookingObject.Warnings, Xml))
            SN.AppendChild(MakeElement("emergency", BookingObject.Emergency, Xml))
            SN.AppendChild(MakeElement("statusCode", CStr(BookingObject.Status), Xml))

            ' Reset per booking so a type found for the previous booking is never carried over.
            bookingTypeObject = Nothing
            If Not BookingTypeDataList Is Nothing Then
                ' The cached list is keyed by the type id as a string, so the same ToString form
                ' is used for both the check and the fetch.
                If BookingTypeDataList.ContainsDataObjectWithKey(BookingObject.BookingTypeId.ToString) Then
                    bookingTypeObject = BookingTypeDataList.GetDataObjectByKey(BookingObject.BookingTypeId.ToString)
                End If
            End If

            If bookingTypeObject Is Nothing Then
                ' Fallback when the type is not in the cached list: a filtered query on
                ' bookingTypeId, taking the first match.
                Dim bookingTypeList As DataList = DataManagerFactory.BookingTypeDataManager.GetDataList(New SingleFieldFilter("bookingTypeId", BookingObject.BookingTypeId.ToString))
                If Not bookingTypeList Is Nothing Then
                    If bookingTypeList.Count > 0 Then
                        bookingTypeObject = bookingTypeList.Item(0)
                    End If
                    bookingTypeList = Nothing
                End If
            End If

            If bookingTypeObject Is Nothing Then
                ' If neither source yields a type, the whole run stops with a message box and
                ' returns Nothing, even when earlier bookings were already written.
                MsgBox("Kunne ikke finde bookingtypen!")
                Return Nothing
            End If

            If Not bookingTypeObject Is Nothing Then
                SN.AppendChild(MakeElement("description", bookingTypeObject.Description, Xml))
                SN.AppendChild(MakeElement("friendlyName", bookingTypeObject.PrinterFriendlyText, Xml))
                SN.AppendChild(MakeElement("explanation", bookingTypeObject.PrinterExplanation, Xml))
            End If

            ' Bookings without a patient get patientId -1, which matches the id of the placeholder
            ' patient element added below.
            If BookingObject.PatientId.HasValue Then
                SN.AppendChild(MakeElement("patientId", BookingObject.PatientId.ToString, Xml))
            Else
                SN.AppendChild(MakeElement("patientId", "-1", Xml))
            End If

            ' The booking element is attached before any related patient, dentist or clinic
            ' element added for it, so the output interleaves them in booking order.
            Root.AppendChild(SN)

            Dim NodeToImport As XmlNode

            If BookingObject.PatientId.HasValue Then
                ' Each distinct patient id gets one patient element; a later booking for the same
                ' patient finds it here and skips the reload.
                NodeToImport = Xml.SelectSingleNode("/printerdata/patient[@id=""" + BookingObject.PatientId.ToString + """]")
                If NodeToImport Is Nothing Then
                    Dim PatientObject As Patient.DL.PatientObject
                    Dim TmpXML As XmlDocument
                    Dim XAttr As XmlAttribute
                    Dim XElem As XmlElement

                    If BookingObject.PatientId.HasValue Then
                        PatientObject = DataManagerFactory.PatientDataManager.GetObjectByID(BookingObject.PatientId.ToString)
                        ' The schoolCode and schoolName children are appended to this source
                        ' document before its content is copied, so they end up inside the output
                        ' patient element.
                        TmpXML = PatientObject.XML
                        NodeToImport = TmpXML.SelectSingleNode("//patient")
                        If Not PatientObject.SchoolCode.HasValue Then
                            NodeToImport.AppendChild(MakeElement("schoolCode", " ", TmpXML))
                        End If
                        ' schoolName defaults to a single space and is replaced only when a school
                        ' code is set and the institution lookup returns an object; the lookup
                        ' runs twice, once to test and once to read Name.
                        Dim InstitutionName As String = " "
                        If PatientObject.SchoolCode.HasValue Then
                            If Not DataManagerFactory.InstitutionDataManager.GetObjectByID(PatientObject.SchoolCode.Value.ToString()) Is Nothing Then
                                InstitutionName = CType(DataManagerFactory.InstitutionDataManager.GetObjectByID(PatientObject.SchoolCode.Value.ToString()), General.InstitutionObject).Name
                            End If
                        End If

                        NodeToImport.AppendChild(MakeElement("schoolName", InstitutionName, TmpXML))

                        ' Nodes from another XmlDocument cannot be appended directly, so a new
                        ' patient element is made in Xml and the source node's children are copied
                        ' in as markup. The source root's own attributes are not carried over;
                        ' only the id attribute used by the lookup above is added.
                        XAttr = Xml.CreateAttribute("id")
                        XAttr.Value = BookingObject.PatientId.ToString
                        XElem = Xml.CreateElement("patient")
                        XElem.InnerXml = NodeToImport.InnerXml
                        XElem.Attributes.Append(XAttr)
                        Root.AppendChild(XElem)
                    Else
                        NodeToImport = Xml.SelectSingleNode("/printerdata/patient[@id=""-1""]")
                        If NodeToImport Is Nothing Then
                            TmpXML = Statics.LORVAFENConfiguration.GetPatientXML
                            NodeToImport = TmpXML.SelectSingleNode("//patient")

                            XAttr = Xml.CreateAttribute("id")
                            XAttr.Value = "-1"
                            XElem = Xml.CreateElement("patient")
                            XElem.InnerXml = NodeToImport.InnerXml
                            XElem.Attributes.Append(XAttr)
                            Root.AppendChild(XElem)
                        End If
                    End If
                End If
            Else
                ' All bookings without a patient share one placeholder patient with id -1. It is
                ' built from the configured default patient XML and added at most once.
                NodeToImport = Xml.SelectSingleNode("/printerdata/patient[@id=""-1""]")
                If NodeToImport Is Nothing Then
                    NodeToImport = Statics.LORVAFENConfiguration.GetPatientXML.SelectSingleNode("//patient")

                    Dim XAttr As XmlAttribute
                    Dim XElem As XmlElement

                    XAttr = Xml.CreateAttribute("id")
                    XAttr.Value = "-1"
                    XElem = Xml.CreateElement("patient")
                    XElem.InnerXml = NodeToImport.InnerXml
                    XElem.Attributes.Append(XAttr)
                    Root.AppendChild(XElem)
                End If
            End If

            ' Dentists are deduplicated by PrimaryDentistId the same way as patients, with the id
            ' concatenated into the XPath string literal.
            NodeToImport = Xml.SelectSingleNode("/printerdata/dentist[@id=""" & BookingObject.PrimaryDentistId & """]")
            If NodeToImport Is Nothing Then
                Dim DentistCriteria As New General.DentistCriteria
                DentistCriteria.DentistID = BookingObject.PrimaryDentistId

                ' Queries a single dentist by id. When none is found or its XML is Nothing, no
                ' dentist element is added, and the next booking with that dentist queries again.
                Dim SingleDentistList As DataList = DataManagerFactory.DentistDataManager.GetDataList(New SingleFieldFilter("dentistId", BookingObject.PrimaryDentistId))

                If SingleDentistList.Count > 0 Then
                    Dim DentistObject As Dentist.DL.DentistObject = SingleDentistList.First
                    Dim XAttr As XmlAttribute
                    Dim XElem As XmlElement
                    Dim TmpXML As XmlDocument

                    TmpXML = DentistObject.XML
                    If Not TmpXML Is Nothing Then
                        NodeToImport = TmpXML.SelectSingleNode("//dentist")

                        XAttr = Xml.CreateAttribute("id")
                        XAttr.Value = BookingObject.PrimaryDentistId
                        XElem = Xml.CreateElement("dentist")
                        XElem.InnerXml = NodeToImport.InnerXml
                        XElem.Attributes.Append(XAttr)
                        Root.AppendChild(XElem)
                    End If
                End If
            End If

            ' Clinics follow the same once-per-id pattern, keyed by the clinic id resolved from
            ' the booking's chair.
            NodeToImport = Xml.SelectSingleNode("/printerdata/clinic[@id=""" & ClinicID.Value.ToString & """]")
            If NodeToImport Is Nothing Then
                Dim SingleClinicList As DataList = DataManagerFactory.ClinicDataManager.GetDataList(New SingleFieldFilter("clinicId", ClinicID))

                If SingleClinicList.Count > 0 Then
                    Dim ClinicObject As General.ClinicObject = SingleClinicList.First
                    Dim XAttr As XmlAttribute
                    Dim XElem As XmlElement
                    Dim TmpXML As XmlDocument

                    TmpXML = ClinicObject.XML
                    If Not TmpXML Is Nothing Then
                        NodeToImport = TmpXML.SelectSingleNode("//clinic")

                        XAttr = Xml.CreateAttribute("id")
                        XAttr.Value = ClinicID.Value.ToString
                        XElem = Xml.CreateElement("clinic")
                        XElem.InnerXml = NodeToImport.InnerXml
                        XElem.Attributes.Append(XAttr)
                        Root.AppendChild(XElem)
                    End If
                End If
            End If

            ' Unlike patients, the parent, mother and father elements are not deduplicated. They
            ' are appended for every booking that has a patient, so a patient with three bookings
            ' yields three sets. The patient is loaded again here rather than reused from the
            ' branch above.
            If BookingObject.PatientId.HasValue Then
                Dim ParentPatient As Patient.DL.PatientObject = DataManagerFactory.PatientDataManager.GetObjectByID(BookingObject.PatientId.ToString)
                If Not ParentPatient Is Nothing Then
                    Root.AppendChild(Me.CreateParentNode(Xml, ParentPatient))
                    Root.AppendChild(Me.CreateMotherNode(Xml, ParentPatient))
                    Root.AppendChild(Me.CreateFatherNode(Xml, ParentPatient))
                End If
            End If
        Next

        Return Xml

    End Function

    ''' <summary>
    ''' Builds one parent element for the patient by choosing a family member who lives at the
    ''' patient's first street address. A Mor member at that address wins over a Far member at that
    ''' address. When neither exists, the element gets the patient's own id and single-space
    ''' placeholders for every field.
    ''' </summary>
    Protected Function CreateParentNode(doc As XmlDocument, Patient As Patient.DL.PatientObject) As XmlNode
        Dim Members As DataObject() = DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(Patient.PatientId)
        Dim CurrentMember As FamilyMember.DL.FamilyMemberObject

        Dim Father As XmlNode

        Father = doc.CreateElement("parent")

        ' FatherAddedFromAddress is set by a Mor match and MotherAddedFromAddress by a Far match;
        ' only these two flags decide which branch below runs.
        Dim FatherAddedFromAddress As Boolean = False
        Dim MotherAddedFromAddress As Boolean = False

        Dim FatherAdded As Boolean = False
        Dim MotherAdded As Boolean = False

        If Not Members Is Nothing Then
            ' This first pass only records whether an address match exists. The comparison is
            ' plain string equality, so differing case or spacing counts as a different address.
            For i As Integer = 0 To Members.Length - 1
                CurrentMember = Members(i)
                ' RelationType.Value is mapped to its keyword text and compared with the literal
                ' texts Mor and Far, so the keyword data must use exactly those texts.
                If GetRelationType(CurrentMember.RelationType.Value) = "Mor" Then
                    If CurrentMember.StreetAddress = Patient.Streetaddress1 Then
                        FatherAddedFromAddress = True
                    End If
                ElseIf GetRelationType(CurrentMember.RelationType.Value) = "Far" Then
                    If CurrentMember.StreetAddress = Patient.Streetaddress1 Then
                        MotherAddedFromAddress = True
                    End If
                End If
            Next
        End If

        ' Writes the first "Mor" member sharing the patient's street address into the parent
        ' element.
        If FatherAddedFromAddress Then
            For i As Integer = 0 To Members.Length - 1
                CurrentMember = Members(i)
                If GetRelationType(CurrentMember.RelationType.Value) = "Mor" And CurrentMember.StreetAddress = Patient.Streetaddress1 And Not FatherAdded Then
                    FatherAdded = True
                    AddPrintElement(doc, Father, "patientId", CurrentMember.PatientId)
                    AddPrintElement(doc, Father, "relationType", GetRelationType(CurrentMember.RelationType.Value))
                    AddPrintElement(doc, Father, "firstName", CurrentMember.FirstName)
                    AddPrintElement(doc, Father, "lastName", CurrentMember.LastName)
                    ' The written address fields come from the Protected properties, while the
                    ' match above used StreetAddress.
                    AddPrintElement(doc, Father, "streetAddress", CurrentMember.ProtectedStreetAddress)
                    AddPrintElement(doc, Father, "zip", CurrentMember.ProtectedZip)
                    AddPrintElement(doc, Father, "city", CurrentMember.ProtectedCity)
                    AddPrintElement(doc, Father, "phoneNumber", CurrentMember.PhoneNumber)
                    AddPrintElement(doc, Father, "mobilePhoneNumber", CurrentMember.MobilePhoneNumber)
                    AddPrintElement(doc, Father, "workPhoneNumber", CurrentMember.WorkPhoneNumber)
                End If
            Next
        ElseIf MotherAddedFromAddress Then
            ' Reached only when no Mor member shares the address; writes the first Far member at
            ' the patient's address, with the same fields.
            For i As Integer = 0 To Members.Length - 1
                CurrentMember = Members(i)
                If GetRelationType(CurrentMember.RelationType.Value) = "Far" And CurrentMember.StreetAddress = Patient.Streetaddress1 And Not MotherAdded Then
                    MotherAdded = True
                    AddPrintElement(doc, Father, "patientId", CurrentMember.PatientId)
                    AddPrintElement(doc, Father, "relationType", GetRelationType(CurrentMember.RelationType.Value))
                    AddPrintElement(doc, Father, "firstName", CurrentMember.FirstName)
                    AddPrintElement(doc, Father, "lastName", CurrentMember.LastName)
                    AddPrintElement(doc, Father, "streetAddress", CurrentMember.ProtectedStreetAddress)
                    AddPrintElement(doc, Father, "zip", CurrentMember.ProtectedZip)
                    AddPrintElement(doc, Father, "city", CurrentMember.ProtectedCity)
                    AddPrintElement(doc, Father, "phoneNumber", CurrentMember.PhoneNumber)
                    AddPrintElement(doc, Father, "mobilePhoneNumber", CurrentMember.MobilePhoneNumber)
                    AddPrintElement(doc, Father, "workPhoneNumber", CurrentMember.WorkPhoneNumber)
                End If
            Next
        Else
            ' Placeholder element: the patient's own id plus a single space in every other field,
            ' keeping the same children as in the matched case.
            AddPrintElement(doc, Father, "patientId", Patient.PatientId)
            AddPrintElement(doc, Father, "relationType", " ")
            AddPrintElement(doc, Father, "firstName", " ")
            AddPrintElement(doc, Father, "lastName", " ")
            AddPrintElement(doc, Father, "streetAddress", " ")
            AddPrintElement(doc, Father, "zip", " ")
            AddPrintElement(doc, Father, "city", " ")
            AddPrintElement(doc, Father, "phoneNumber", " ")
            AddPrintElement(doc, Father, "mobilePhoneNumber", " ")
            AddPrintElement(doc, Father, "workPhoneNumber", " ")
        End If

        Return Father
    End Function

    ''' <summary>
    ''' Builds a mother element from the first family member whose relation maps to Mor, at any
    ''' address, and otherwise writes the same placeholder as CreateParentNode. Each of the three
    ''' node builders queries the family members separately, so a booking with a patient causes
    ''' three lookups.
    ''' </summary>
    Protected Function CreateMotherNode(doc As XmlDocument, Patient As Patient.DL.PatientObject) As XmlNode
        Dim Father As XmlNode
        Dim Members As DataObject() = DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(Patient.PatientId)
        Dim CurrentMember As FamilyMember.DL.FamilyMemberObject

        Father = doc.CreateElement("mother")

        Dim FatherAdded As Boolean = False

        For i As Integer = 0 To Members.Length - 1
            CurrentMember = Members(i)
            If GetRelationType(CurrentMember.RelationType.Value) = "Mor" And Not FatherAdded = True Then
                FatherAdded = True
                AddPrintElement(doc, Father, "patientId", CurrentMember.PatientId)
                AddPrintElement(doc, Father, "relationType", GetRelationType(CurrentMember.RelationType.Value))
                AddPrintElement(doc, Father, "firstName", CurrentMember.FirstName)
                AddPrintElement(doc, Father, "lastName", CurrentMember.LastName)
                AddPrintElement(doc, Father, "streetAddress", CurrentMember.ProtectedStreetAddress)
                AddPrintElement(doc, Father, "zip", CurrentMember.ProtectedZip)
                AddPrintElement(doc, Father, "city", CurrentMember.ProtectedCity)
                AddPrintElement(doc, Father, "phoneNumber", CurrentMember.PhoneNumber)
                AddPrintElement(doc, Father, "mobilePhoneNumber", CurrentMember.MobilePhoneNumber)
                AddPrintElement(doc, Father, "workPhoneNumber", CurrentMember.WorkPhoneNumber)
            End If
        Next
        If Not FatherAdded Then
            AddPrintElement(doc, Father, "patientId", Patient.PatientId)
            AddPrintElement(doc, Father, "relationType", " ")
            AddPrintElement(doc, Father, "firstName", " ")
            AddPrintElement(doc, Father, "lastName", " ")
            AddPrintElement(doc, Father, "streetAddress", " ")
            AddPrintElement(doc, Father, "zip", " ")
            AddPrintElement(doc, Father, "city", " ")
            AddPrintElement(doc, Father, "phoneNumber", " ")
            AddPrintElement(doc, Father, "mobilePhoneNumber", " ")
            AddPrintElement(doc, Father, "workPhoneNumber", " ")
        End If

        Return Father
    End Function

    ''' <summary>
    ''' Mirror of CreateMotherNode that writes the first member whose relation maps to Far into a
    ''' father element.
    ''' </summary>
    Protected Function CreateFatherNode(doc As XmlDocument, Patient As Patient.DL.PatientObject) As XmlNode
        Dim Father As XmlNode
        Dim Members As DataObject() = DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(Patient.PatientId)
        Dim CurrentMember As FamilyMember.DL.FamilyMemberObject

        Father = doc.CreateElement("father")
        Dim FatherAdded As Boolean = False
        For i As Integer = 0 To Members.Length - 1
            CurrentMember = Members(i)
            If GetRelationType(CurrentMember.RelationType.Value) = "Far" And Not FatherAdded Then
                FatherAdded = True
                AddPrintElement(doc, Father, "patientId", CurrentMember.PatientId)
                AddPrintElement(doc, Father, "relationType", GetRelationType(CurrentMember.RelationType.Value))
                AddPrintElement(doc, Father, "firstName", CurrentMember.FirstName)
                AddPrintElement(doc, Father, "lastName", CurrentMember.LastName)
                AddPrintElement(doc, Father, "streetAddress", CurrentMember.ProtectedStreetAddress)
                AddPrintElement(doc, Father, "zip", CurrentMember.ProtectedZip)
                AddPrintElement(doc, Father, "city", CurrentMember.ProtectedCity)
                AddPrintElement(doc, Father, "phoneNumber", CurrentMember.PhoneNumber)
                AddPrintElement(doc, Father, "mobilePhoneNumber", CurrentMember.MobilePhoneNumber)
                AddPrintElement(doc, Father, "workPhoneNumber", CurrentMember.WorkPhoneNumber)
            End If
        Next
        If Not FatherAdded Then
            AddPrintElement(doc, Father, "patientId", Patient.PatientId)
            AddPrintElement(doc, Father, "relationType", " ")
            AddPrintElement(doc, Father, "firstName", " ")
            AddPrintElement(doc, Father, "lastName", " ")
            AddPrintElement(doc, Father, "streetAddress", " ")
            AddPrintElement(doc, Father, "zip", " ")
            AddPrintElement(doc, Father, "city", " ")
            AddPrintElement(doc, Father, "phoneNumber", " ")
            AddPrintElement(doc, Father, "mobilePhoneNumber", " ")
            AddPrintElement(doc, Father, "workPhoneNumber", " ")
        End If

        Return Father
    End Function

    ''' <summary>
    ''' Maps a relation type code to its display text from the relationType keyword node. It scans
    ''' the children of that node's second child, reading each entry's text and value children, and
    ''' returns the text of the first entry whose value equals TypeId. When the node is missing or
    ''' nothing matches, the code itself is returned.
    ''' </summary>
    Private Function GetRelationType(TypeId As String) As String
        Dim rNode As XmlNode

        rNode = DataManagerFactory.KeywordDataManager.GetKeywordNode("relationType")
        If Not rNode Is Nothing Then
            For Each subNode As XmlNode In rNode.ChildNodes.Item(1)
                Dim Description As String
                Dim value As String

                For Each subNode2 As XmlNode In subNode.ChildNodes
                    If subNode2.Name = "text" Then
                        Description = subNode2.InnerText
                    End If
                    If subNode2.Name = "value" Then
                        value = subNode2.InnerText
                    End If
                Next
                If value = TypeId Then
                    Return Description
                End If
            Next
        End If

        Return TypeId
    End Function
End Class

''' <summary>
''' Comparer for ArrayList.Sort and similar calls: orders bookings by their length in whole minutes,
''' shortest first.
''' </summary>
Public Class BookingDurationSorter
    Implements System.Collections.IComparer

    Public Overridable Function Compare(X As Object, Y As Object) As Integer Implements IComparer.Compare
        Dim duration1 As Integer
        Dim Start1 As DateTime
        Dim Start2 As DateTime
        Dim End1 As DateTime
        Dim End2 As DateTime
        Dim Difference As TimeSpan
        Dim duration2 As Integer
        Dim Booking1 As Booking.DL.BookingObject
        Dim Booking2 As Booking.DL.BookingObject

        ' X and Y are converted to BookingObject implicitly, so any other item type raises
        ' InvalidCastException.
        Booking1 = X
        Booking2 = Y

        Start1 = Booking1.StartTime
        End1 = Booking1.EndTime
        Difference = End1.Subtract(Start1)
        ' Rounded as in PrepareDataForPrint, so 30.4 and 29.6 minutes both become 30 and compare
        ' as equal.
        duration1 = CInt(Difference.TotalMinutes)


        Start2 = Booking2.StartTime
        End2 = Booking2.EndTime
        Difference = End2.Subtract(Start2)
        duration2 = CInt(Difference.TotalMinutes)

        ' Example: 30 against 45 minutes returns -1, 45 against 30 returns 1, and equal rounded
        ' lengths return 0 regardless of start time.
        If duration1 = duration2 Then
            Return 0
        Else
            If duration1 < duration2 Then
                Return -1
            Else
                Return 1
            End If
        End If
    End Function

End Class
