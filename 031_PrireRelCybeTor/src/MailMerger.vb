' Builds delimited mail-merge data for patients, optionally paired with bookings, writes it to a
' data file and then hands a template to the word processor. MergePatients picks field and record
' separators from the template extension, calls GetAllMergeData, writes the result with
' WriteMergeFile and then calls WordProcessor.Start. GetAllMergeData turns ids or bookings into
' PatientBookingWrapper items and joins patient, dentist, relation, clinic and booking fields into
' one record per item, after a single header row of tag names. The helpers read the instance
' fields FIELD_SEP, RECORD_SEP and USING_WORD, so these must be set before data is built.
Imports System.Collections.Generic
Imports log4net
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.CybeTor.Booking.DL
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.CybeTor.FamilyMember
Imports PrireRel.CybeTor.FamilyMember.DL
Imports PrireRel.CybeTor.Patient.DL

Public Class MailMerger
    ''' <summary>
    ''' Pairs a patient with the booking it came from. Booking stays Nothing when records are built
    ''' from patient ids, and GetBookingData then emits empty booking fields for that row.
    ''' </summary>
    Private Class PatientBookingWrapper
        Public Patient As PatientObject
        Public Booking As BookingObject
    End Class

    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Field separator read by every helper that builds fields or tags. It is set by the
    ''' two-argument constructor or by MergePatients, and it stays Nothing after the parameterless
    ''' constructor until one of those sets it.
    ''' </summary>
    Private FIELD_SEP As String
    ''' <summary>
    ''' Record separator set alongside FIELD_SEP by MergePatients or the two-argument constructor.
    ''' </summary>
    Private RECORD_SEP As String

#Region "Constants"
    '-----------------------------------------------------------------------------
    Private Const WORD_FIELD_SEP As String = ";"

    ''' <summary>
    ''' Record separator for all Word templates: one line break per record.
    ''' </summary>
    Private Const WORD_RECORD_SEP As String = vbNewLine

    ''' <summary>
    ''' A single double-quote character, used by MakeSafeForExport both to wrap a value and,
    ''' doubled, to escape quotes inside it.
    ''' </summary>
    Private Const QUOTE As String = """"

    ''' <summary>
    ''' Field separator for templates that are not Word files. It is two characters long, and
    ''' RemoveLastFieldSep strips both characters at the end of a row.
    ''' </summary>
    Private Const WORDPRO_FIELD_SEP As String = "~|"

    ''' <summary>
    ''' Record separator for non-Word templates: a marker line between two line breaks. Non-Word
    ''' values keep their own line breaks, because MakeSafeForExport returns them unchanged, so
    ''' records are told apart by the marker line.
    ''' </summary>
    Private Const WORDPRO_RECORD_SEP As String = vbNewLine & "~^" & vbNewLine

    ''' <summary>
    ''' Status bar panel for progress text. SetStatusMessage ignores every message while this is
    ''' Nothing.
    ''' </summary>
    Private StatusLine As StatusBarPanel = Nothing

    ''' <summary>
    ''' Texts written for type-3 (boolean) fields: the yes text for an XML value of exactly "1", and
    ''' the no text for anything else, including an empty value.
    ''' </summary>
    Private Const TEXT_BOOLEAN_YES As String = "Ja"
    Private Const TEXT_BOOLEAN_NO As String = "Nej"
    ''' <summary>
    ''' The slash is escaped, so it stays a literal slash whatever the culture's date separator is.
    ''' For example, 5 March 2010 becomes 05/03-2010.
    ''' </summary>
    Private Const CONST_DATETIME_FORMAT As String = "dd\/MM-yyyy"
    ''' <summary>
    ''' 24-hour time format used for booking start and meeting times, so 2:05 pm is written as
    ''' 14:05.
    ''' </summary>
    Private Const CONST_TIME_FORMAT As String = "HH:mm"

    ''' <summary>
    ''' Switches MakeSafeForExport between Word-style quoting and passing values through. It starts
    ''' True, so data built without MergePatients gets Word quoting.
    ''' </summary>
    Private USING_WORD As Boolean = True

    '-----------------------------------------------------------------------------

#End Region

    ''' <summary>
    ''' Nullable overload. With no id it returns a row of empty clinic fields without touching the
    ''' cache. Otherwise the number becomes a string (12 becomes "12"), so both overloads share the
    ''' same cache keys.
    ''' </summary>
    Public Function GetClinicData(ClinicId As Integer?) As String
        If Not ClinicId.HasValue Then
            Return GetEmptyClinicValues()
        Else
            Return GetClinicData(ClinicId.Value & "")
        End If
    End Function

    ''' <summary>
    ''' Returns one clinic's merge fields, each followed by FIELD_SEP, and caches the result per id
    ''' string. The ids "" and "0" skip the lookup. An unknown id or an empty result falls back to
    ''' one FIELD_SEP per clinic field, so the column count still matches the header. That fallback
    ''' is cached too, so the same id is not queried again.
    ''' </summary>
    Public Function GetClinicData(ClinicId As String) As String
        ' Cached strings keep the FIELD_SEP they were built with. Reusing this instance with other
        ' separators therefore needs ClinicCache to be cleared first.
        If ClinicCache.ContainsKey(ClinicId) Then
            Return ClinicCache(ClinicId).ToString
        End If

        Dim ret As String

        If ClinicId <> "" And ClinicId <> "0" Then
            SetStatusMessage("Henter klinikker...")
            ' Looks the clinic up through a field filter and takes the first match. Only that
            ' clinic's "clinic" element feeds GetMergeDataRows.
            Dim cl As DataList = DataManagerFactory.ClinicDataManager.GetDataList(New SingleFieldFilter("clinicId", ClinicId))

            If cl.Count > 0 Then
                Dim Clinic As PrireRel.General.ClinicObject = cl.First
                ret = GetMergeDataRows(Clinic.XML, "clinic", GetClinicMergeFieldList)
            End If
        End If

        ' ret starts as Nothing, and VB compares Nothing as equal to "". This one check therefore
        ' covers a skipped lookup, no match and an empty result.
        If ret = "" Then
            ret = GetEmptyClinicValues()
        End If

        ' Hashtable.Add throws on a duplicate key; the ContainsKey test at the top rules that out
        ' for this instance.
        ClinicCache.Add(ClinicId, ret)
        Return ret
    End Function

    ''' <summary>
    ''' Builds fourteen booking values, each ending in FIELD_SEP, in the same order as
    ''' GetBookingMergeFieldList. A missing booking gives fourteen empty fields, so the columns stay
    ''' aligned with the booking_ header tags.
    ''' </summary>
    Public Function GetBookingData(Booking As BookingObject) As String
        If Booking Is Nothing Then
            Return GetEmptyBookingValues()
        Else
            Dim sb As New StringBuilder
            sb.Append(MakeSafeForExport(Booking.StartTime.ToString(CONST_DATETIME_FORMAT)) & FIELD_SEP)
            sb.Append(MakeSafeForExport(Booking.StartTime.ToString(CONST_TIME_FORMAT)) & FIELD_SEP)
            If Booking.MeetingTime.HasValue Then
                sb.Append(MakeSafeForExport(Booking.MeetingTime.Value.ToString(CONST_TIME_FORMAT)) & FIELD_SEP)
            Else
                sb.Append(MakeSafeForExport("") & FIELD_SEP)
            End If
            ' Duration in minutes, computed as end minus start: 09:00 to 09:45 gives "45".
            ' TotalMinutes is a Double, so a span with seconds gives a fractional value in the
            ' current culture's number format.
            sb.Append(MakeSafeForExport(Booking.EndTime.Subtract(Booking.StartTime).TotalMinutes.ToString) & FIELD_SEP)
            Dim Dentist As DentistObject
            ' The dentist, chair, clinic and booking type are each fetched by id. The dentist
            ' comes from PrimaryDentistId, whatever other dentists the booking may have.
            Dentist = DataManagerFactory.DentistDataManager.GetObjectByID(Booking.PrimaryDentistId.ToString)
            sb.Append(MakeSafeForExport(Dentist.Name) & FIELD_SEP)
            ' The clinic fields come from the clinic of the booking's first chair, not from the
            ' patient's preferred clinic, so ChairIds must hold at least one item.
            Dim Chair As PrireRel.General.ChairObject = DataManagerFactory.ChairDataManager.GetObjectByID(Booking.ChairIds.Item(0).ToString)
            Dim Clinic As ClinicObject = DataManagerFactory.ClinicDataManager.GetObjectByID(Chair.ClinicId.ToString())
            sb.Append(MakeSafeForExport(Clinic.Name) & FIELD_SEP)
            sb.Append(MakeSafeForExport(Clinic.StreetAddress) & FIELD_SEP)
            sb.Append(MakeSafeForExport(Clinic.City) & FIELD_SEP)
            sb.Append(MakeSafeForExport(Clinic.Zip.ToString) & FIELD_SEP)
            sb.Append(MakeSafeForExport(Clinic.PhoneNumber) & FIELD_SEP)
            sb.Append(MakeSafeForExport(Clinic.Email) & FIELD_SEP)
            ' The booking type supplies two separate columns: its Description and its
            ' PrinterFriendlyText.
            Dim BookingType As PrireRel.General.BookingTypeObject = DataManagerFactory.BookingTypeDataManager.GetObjectByID(Booking.BookingTypeId.ToString)
            sb.Append(MakeSafeForExport(BookingType.Description) & FIELD_SEP)
            sb.Append(MakeSafeForExport(BookingType.PrinterFriendlyText) & FIELD_SEP)
            sb.Append(MakeSafeForExport(Booking.BookingText) & FIELD_SEP)
            Return sb.ToString()
        End If
    End Function

    ''' <summary>
    ''' Nullable overload for dentists. With no id it returns the single empty dentist field without
    ''' touching the cache; otherwise it forwards the id as a string.
    ''' </summary>
    Public Function GetDentistData(DentistId As Integer?) As String
        If Not DentistId.HasValue Then
            Return GetEmptyDentistValues()
        Else
            Return GetDentistData(DentistId.Value & "")
        End If
    End Function

    ''' <summary>
    ''' Returns the dentist's single merge field (the name) plus FIELD_SEP, cached per id string
    ''' like GetClinicData. The ids "", "0", unknown ids and a Nothing result all give one empty
    ''' field, which is cached as well.
    ''' </summary>
    Public Function GetDentistData(DentistId As String) As String
        If DentistCache.ContainsKey(DentistId) Then
            Return DentistCache(DentistId).ToString
        End If

        Dim ret As String

        If DentistId <> "" And DentistId <> "0" Then
            SetStatusMessage("Henter behandlere...")
            Dim Dentist As PrireRel.General.DentistObject
            ' The Nothing test below covers the case where First yields no dentist.
            Dentist = DataManagerFactory.DentistDataManager.GetDataList(New SingleFieldFilter("dentistId", DentistId)).First
            If Not Dentist Is Nothing Then
                ret = GetMergeDataRows(Dentist.XML, "dentist", GetDentistMergeFieldList)
            End If
        End If

        If ret = "" Then
            ret = GetEmptyDentistValues()
        End If
        ' The cached string embeds the current FIELD_SEP, like the entries in ClinicCache.
        DentistCache.Add(DentistId, ret)
        Return ret
    End Function

    ''' <summary>
    ''' Booking-driven overload. AddPatientsWhenMissing decides whether a booking without a patient
    ''' still produces a row.
    ''' </summary>
    Public Function GetAllMergeData(BookingObjects As IEnumerable(Of BookingObject), FIELD_SEP As String, RECORD_SEP As String, AddPatientsWhenMissing As Boolean) As String
        Return GetAllMergeData(Nothing, BookingObjects, FIELD_SEP, RECORD_SEP, AddPatientsWhenMissing)
    End Function

    ''' <summary>
    ''' Patient-id overload. Rows carry empty booking fields, and every id must resolve to a patient
    ''' or the merge yields Nothing.
    ''' </summary>
    Public Function GetAllMergeData(PatientIds As IEnumerable(Of Integer), FIELD_SEP As String, RECORD_SEP As String) As String
        Return GetAllMergeData(PatientIds, Nothing, FIELD_SEP, RECORD_SEP, False)
    End Function

    ''' <summary>
    ''' Returns the header row plus one record per wrapper. It returns Nothing when there are no
    ''' wrappers or when any step throws. When BookingObjects is not Nothing, it takes precedence
    ''' over PatientIds. The FIELD_SEP parameter is not read inside; the helpers and
    ''' RemoveLastFieldSep use the instance field, while the RECORD_SEP parameter ends each row.
    ''' </summary>
    Public Function GetAllMergeData(PatientIds As IEnumerable(Of Integer), BookingObjects As IEnumerable(Of BookingObject), FIELD_SEP As String, RECORD_SEP As String, AddPatientsWhenMissing As Boolean) As String
        Dim PatientDataXMLDocument As New XmlDocument
        Dim FirstPass = True
        Dim ReturnValue As String

        Dim PatientMergeFields As ArrayList = GetPatientMergeFieldList()

        Try
            Dim defaultClinicId As String = ""


            ' A default clinic in configuration is required, because its data fills the default_
            ' columns of every row. Without it the method throws into its own handler and returns
            ' Nothing.
            If Statics.LORVAFENConfiguration.GetDefaultClinic IsNot Nothing Then
                defaultClinicId = Statics.LORVAFENConfiguration.GetDefaultClinic.ClinicId.ToString
            Else
                log.Debug("no default clinic in config!")
                Throw New Exception("no default clinic in config!")
            End If

            ' Fetched once before the loop and appended unchanged to every row.
            Dim defaultClinicData As String = GetClinicData(defaultClinicId)

            ' Header fragments. Each block of tag names must match, in order and count, a block of
            ' values appended to every row below. For example, the prefix "old_" gives
            ' old_clinic_clinicId, old_clinic_name and so on for all 17 clinic fields.
            Dim emptyPatientClinicData As String = GetEmptyClinicTagNames("", GetClinicMergeFieldList)
            Dim emptyOptionalPatientClinicData As String = GetEmptyClinicTagNames("old_", GetClinicMergeFieldList)
            Dim emptyPrivateOptionalPatientClinicData As String = GetEmptyClinicTagNames("privat_", GetClinicMergeFieldList)
            Dim emptyOrtoOptionalPatientClinicData As String = GetEmptyClinicTagNames("orto_", GetClinicMergeFieldList)
            Dim emptyDefaultClinicData As String = GetEmptyClinicTagNames("default_", GetClinicMergeFieldList)
            ' The dentist headers are literal single tags, matching the one name field that
            ' GetDentistData returns per dentist. They use Me.FIELD_SEP explicitly.
            Dim emptyPatientDentistData As String = "dentistName" & Me.FIELD_SEP
            Dim emptyPatientOrthoDentistData As String = "orthoDentistName" & Me.FIELD_SEP
            Dim emptyRelationData As String = GetRelationTagNames()
            Dim emptyBookingData As String = GetEmptyBookingTagNames(GetBookingMergeFieldList())

            Dim LastPatientOrthoDentistData As String
            Dim LastPatientDentistData As String
            Dim LastPrivatePatientClinicData As String
            Dim LastOrtoPatientClinicData As String
            Dim LastPatientClinicData As String
            Dim LastRelationData As String
            Dim LastOptionalPatientClinicData As String
            Dim LastBookingData As String

            ' The complete wrapper list is built before any row. A patient id that cannot be found
            ' therefore aborts the merge before any output is assembled.
            Dim Wrappers As IEnumerable(Of PatientBookingWrapper)
            If BookingObjects Is Nothing Then
                Wrappers = PatientIdsToPatientBookingWrapper(PatientIds)
            Else
                Wrappers = BookingsToPatientBookingWrapper(BookingObjects, AddPatientsWhenMissing)
            End If

            Dim numberOfPatientsExported As Long = 0
            Dim Wrapper As PatientBookingWrapper
            For Each Wrapper In Wrappers
                Dim Patient As PatientObject = Wrapper.Patient
                log.DebugFormat("Generating merge data for patient with id {0}.", Patient.PatientId)

                ' Relations are fetched per patient by PatientId. This includes synthetic
                ' patients, whose negative ids come from BookingsToPatientBookingWrapper.
                Dim FamilyMembers As IEnumerable(Of FamilyMemberObject) = DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(Patient.PatientId)
                LastRelationData = GetRelationValues(FamilyMembers)
                Dim patientXml As String = Patient.XML.OuterXml
                LastOptionalPatientClinicData = ""

                ' Three clinic blocks, taken from the patient's preferred dental, preferred ortho
                ' and private clinic ids. Repeated ids across patients are served from
                ' ClinicCache.
                LastPatientClinicData = GetClinicData(Patient.PreferredDentalClinicid)
                LastOrtoPatientClinicData = GetClinicData(Patient.PreferredOrthoClinicid)
                LastPrivatePatientClinicData = GetClinicData(Patient.PrivateClinicid)

                ' Two dentist blocks of one field each. Repeated dentists are served from
                ' DentistCache.
                LastPatientDentistData = GetDentistData(Patient.Dentistid)
                LastPatientOrthoDentistData = GetDentistData(Patient.OrthoDentistid)

                ' A wrapper built from patient ids has no booking, so it gets fourteen empty
                ' booking fields here.
                LastBookingData = GetBookingData(Wrapper.Booking)

                ' The old_ block is filled from a primary clinic whose countyCode equals the
                ' county the patient moved from. Patients without that value get empty old_
                ' fields.
                If Patient.MovedFromCounty IsNot Nothing Then
                    log.DebugFormat("Patient has a value in MovedFromCounty:{0}. Now begin resolving oldClinic values for merge file.", Patient.MovedFromCounty.Value)

                    Dim cdf As DataFilterList = New DataFilterList()

                    'Add: First condition should be (mandatory), we want all primary clinics for the patient's moved from county.
                    cdf.Add(New SingleFieldFilter("countyCode", Patient.MovedFromCounty.Value))

                    'Add: Second condition should be (mandatory), we want all primary clinics for the patient's moved from county.
                    cdf.Add(New SingleFieldFilter("isPrimary", True))

                    ' Both filters apply together: the countyCode must match and isPrimary must be
                    ' true.
                    Dim result As DataList = DataManagerFactory.ClinicDataManager.GetDataList(cdf)

                    log.DebugFormat("Found {0} primary clinic(s) with countyCode : {1}.", result.Count, Patient.MovedFromCounty.Value)

                    ' Several matches are only logged, and the first item of the returned list is
                    ' used. Which clinic is chosen then depends on the list's order.
                    If log.IsWarnEnabled Then
                        If result.Count > 1 Then
                            log.WarnFormat("Odd, More than 1 primary clinics were found with same countyCode {0}. This will result in a random one being used!", Patient.MovedFromCounty.Value)
                            log.Warn("---clinic list begin---")
                            For Each warnClinic As PrireRel.General.ClinicObject In result
                                log.WarnFormat("Clinic - id:{0} - name:{1}", warnClinic.ClinicID, warnClinic.Name)
                            Next
                            log.Warn("---clinic list end---")
                        End If
                    End If

                    Dim resolvedPrimaryClinic As PrireRel.General.ClinicObject = result.First

                    'If we have value, ...
                    If resolvedPrimaryClinic IsNot Nothing Then
                        log.DebugFormat("Using primary clinic with clinicid : {0} and name: {1} for merge file.", resolvedPrimaryClinic.ClinicID, resolvedPrimaryClinic.Name)
                        ' Uses the same clinic field list as the other clinic blocks, so this
                        ' block also has 17 columns, aligned with the old_ header.
                        LastOptionalPatientClinicData = GetMergeDataRows(resolvedPrimaryClinic.XML, "clinic", GetClinicMergeFieldList)
                    Else
                        'No value - Log the case in a warning and make sure we poulate the merge fields with empty data.
                        log.WarnFormat("Could not find any primary clinics with countyCode {0}. Old-clinic merge fields will remain empty!", Patient.MovedFromCounty.Value)
                        LastOptionalPatientClinicData = GetEmptyClinicValues()
                    End If

                Else
                    log.Debug("Patient has no value in MovedFromCounty. No need to resolve oldClinic fields")
                    LastOptionalPatientClinicData = GetEmptyClinicValues()
                End If
                ' Guards against an empty string, so the old_ block always contributes its 17
                ' columns.
                If LastOptionalPatientClinicData = "" Then
                    LastOptionalPatientClinicData = GetEmptyClinicValues()
                End If

                log.DebugFormat("Content of OldClinicValues : {0}.", LastOptionalPatientClinicData)

                ' The header is emitted once, before the first record, and only if at least one
                ' wrapper exists. With no wrappers, ReturnValue stays Nothing.
                If FirstPass Then
                    ' RemoveLastFieldSep drops the separator left after the last booking tag. With
                    ' ";" as separator, a;b;c; ends as a;b;c before RECORD_SEP is added.
                    ReturnValue = RemoveLastFieldSep(GetPatientTagNames("", PatientMergeFields) & emptyPatientDentistData & emptyPatientOrthoDentistData & emptyRelationData & emptyPatientClinicData & emptyOptionalPatientClinicData & emptyOrtoOptionalPatientClinicData & emptyPrivateOptionalPatientClinicData & emptyDefaultClinicData & emptyBookingData) & RECORD_SEP
                    FirstPass = False
                End If

                ' Value blocks are joined in the same order as the header: patient, dentist, ortho
                ' dentist, relations, then the preferred, old_, orto_, privat_ and default_ clinic
                ' blocks, then the booking. Reordering one side without the other shifts every
                ' later column.
                ReturnValue = ReturnValue & RemoveLastFieldSep(GetMergeDataRows(Patient.XML, "patient", PatientMergeFields) _
                     & LastPatientDentistData _
                     & LastPatientOrthoDentistData _
                     & LastRelationData _
                     & LastPatientClinicData _
                     & LastOptionalPatientClinicData _
                     & LastOrtoPatientClinicData _
                     & LastPrivatePatientClinicData _
                     & defaultClinicData _
                     & LastBookingData) & RECORD_SEP
                numberOfPatientsExported += 1
            Next

        Catch ex As Exception
            ' A ThreadAbortException is rethrown rather than shown to the user as a merge error.
            If ex.GetType.Equals(GetType(ThreadAbortException)) Then
                Throw ex
            End If
            ' After the message, no data is returned, also where rows were built before the failure.
            Statics.LORVAFENMessageHandler.ShowMessageAndError("Der opstod en fejl under indsamling af flette data.", ex, MessageBoxIcon.Error)
            ReturnValue = Nothing
        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Resolves every id to a patient before any row is built. One unknown id throws an
    ''' ArgumentException, which GetAllMergeData catches, so the whole merge yields Nothing. Booking
    ''' stays Nothing in each wrapper, and a duplicate id gives a duplicate row.
    ''' </summary>
    Private Function PatientIdsToPatientBookingWrapper(patientIds As IEnumerable(Of Integer)) As IEnumerable(Of PatientBookingWrapper)
        Dim listToReturn As New List(Of PatientBookingWrapper)
        For Each patientId As Integer In patientIds
            Dim Patient As PatientObject = Nothing
            Patient = DataManagerFactory.PatientDataManager.GetObjectByID(patientId.ToString)
            If Patient Is Nothing Then
                log.ErrorFormat("During initial scan of patientIds passed, we encountered value {0} for which the patientDataManager had no value. Action aborted", patientId)
                Throw New ArgumentException(String.Format("PatientID {0} kunne ikke findes. Fletning afbrudt", patientId))
            End If

            Dim Wrapper As New PatientBookingWrapper
            Wrapper.Patient = Patient
            listToReturn.Add(Wrapper)
        Next
        Return listToReturn
    End Function

    ''' <summary>
    ''' Wraps each booking together with its patient. A booking whose patient id does not resolve is
    ''' dropped. A booking with no patient id gets a new PatientObject when AddPatientsWhenMissing
    ''' is set, and is dropped otherwise.
    ''' </summary>
    Private Function BookingsToPatientBookingWrapper(BookingObjects As IEnumerable(Of BookingObject), AddPatientsWhenMissing As Boolean) As IEnumerable(Of PatientBookingWrapper)
        ' Synthetic patients get the ids -1, -2, -3 and so on, in booking order, so each has a
        ' distinct id. The counter restarts with every call.
        Dim nextNonDbPatientId As Integer = -1
        Dim listToReturn As New List(Of PatientBookingWrapper)
        For Each Booking As BookingObject In BookingObjects
            Dim Patient As PatientObject = Nothing
            If Booking.PatientId.HasValue Then
                Patient = DataManagerFactory.PatientDataManager.GetObjectByID(Booking.PatientId.Value.ToString)
            ElseIf AddPatientsWhenMissing Then
                Patient = New PatientObject
                Patient.PatientId = nextNonDbPatientId
                nextNonDbPatientId -= 1
            End If

            If Patient IsNot Nothing Then
                Dim Wrapper As New PatientBookingWrapper
                Wrapper.Patient = Patient
                Wrapper.Booking = Booking
                listToReturn.Add(Wrapper)
            End If
        Next
        Return listToReturn
    End Function

    ''' <summary>
    ''' Chooses separators from the template extension, builds the merge data, writes it to FileName
    ''' and then opens the template. Each failure is shown to the user and ends the method; only a
    ''' ThreadAbortException escapes.
    ''' </summary>
    Public Sub MergePatients(PatientIds As IEnumerable(Of Integer), Bookings As IEnumerable(Of BookingObject), TemplateFileName As String, FileName As String)
        Dim PatientDataXMLDocument As New XmlDocument

        Dim PatientMergeFields As ArrayList = GetPatientMergeFieldList()

        ' The .doc/.dot test comes first. Since ".docx" does not end with ".doc", docx templates
        ' reach the second branch. Any other extension uses the non-Word separators and turns Word
        ' quoting off.
        If TemplateFileName.ToLower.EndsWith(".doc") Or TemplateFileName.ToLower.EndsWith(".dot") Then
            FIELD_SEP = Statics.LORVAFENConfiguration.MailMergeSeperator
            RECORD_SEP = WORD_RECORD_SEP
            USING_WORD = True

        ElseIf TemplateFileName.ToLower.EndsWith(".docx") Or TemplateFileName.ToLower.EndsWith(".dotx") Then
            FIELD_SEP = WORD_FIELD_SEP
            RECORD_SEP = WORD_RECORD_SEP
            USING_WORD = True

        Else
            FIELD_SEP = WORDPRO_FIELD_SEP
            RECORD_SEP = WORDPRO_RECORD_SEP
            USING_WORD = False
        End If

        ' AddPatientsWhenMissing is passed as True, so bookings without a patient always produce a
        ' row with a synthetic patient.
        Dim PatientData As String = GetAllMergeData(PatientIds, Bookings, FIELD_SEP, RECORD_SEP, True)

        Dim w As New MailMerger

        SetStatusMessage("Vent venligst, henter data...")

        ' Nothing means either that there were no records or that an error was already shown by
        ' GetAllMergeData. In both cases no file is written and the template is not opened.
        If PatientData Is Nothing Then
            Exit Sub
        End If

        Try
            SetStatusMessage("Skriver til flettefil...")

            ' For Word, every ".doc" in the target name becomes ".dat", so letter.doc becomes
            ' letter.dat. Other templates keep the name exactly as given.
            If USING_WORD Then
                FileName = FileName.Replace(".doc", ".dat")
            End If

            WriteMergeFile(PatientData, FileName)

        Catch ex As Exception
            If ex.GetType.Equals(GetType(ThreadAbortException)) Then
                Throw ex
            End If
            ' WORD_RECORD_SEP puts the file name on its own line in the error message.
            Statics.LORVAFENMessageHandler.ShowMessageAndError(String.Format(Statics.LORVAFENResourcePool.GetString("ERR_EXPORT"), WORD_RECORD_SEP & FileName), ex, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' Reached only after the data file was written. WordProcessor.Start receives the template
        ' name, not the data file name.
        Dim WordPro As New WordProcessor

        Try
            SetStatusMessage("Starter skabelon i tekstbehandleren" & " ( " & TemplateFileName & " )...")
            WordPro.Start(TemplateFileName)
            SetStatusMessage("Fletning afsluttet...")

        Catch ex As Exception
            If ex.GetType.Equals(GetType(ThreadAbortException)) Then
                Throw ex
            End If
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_OPEN_MERGEFILE") & ". Template : " & TemplateFileName, ex, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub SetStatusMessage(ByVal Msg As String)
        If Not StatusLine Is Nothing Then
            StatusLine.Text = Msg
        End If
    End Sub

    ''' <summary>
    ''' Header tags for the relation block: six each for father, mother and types 3 and 5 to 10,
    ''' plus four sibling tags, 58 in all, each ending in FIELD_SEP. These counts must match what
    ''' GetRelationValues emits.
    ''' </summary>
    Private Function GetRelationTagNames() As String
        Dim RetVal As String = ""

        RetVal = RetVal & "relFatherName" & FIELD_SEP
        RetVal = RetVal & "relFatherPhoneNo" & FIELD_SEP
        RetVal = RetVal & "relFatherMobilePhoneNo" & FIELD_SEP
        RetVal = RetVal & "relFatherWorkPhoneNo" & FIELD_SEP
        RetVal = RetVal & "relFatherAddress" & FIELD_SEP
        RetVal = RetVal & "relFatherZipCity" & FIELD_SEP

        RetVal = RetVal & "relMotherName" & FIELD_SEP
        RetVal = RetVal & "relMotherPhoneNo" & FIELD_SEP
        RetVal = RetVal & "relMotherMobilePhoneNo" & FIELD_SEP
        RetVal = RetVal & "relMotherWorkPhoneNo" & FIELD_SEP
        RetVal = RetVal & "relMotherAddress" & FIELD_SEP
        RetVal = RetVal & "relMotherZipCity" & FIELD_SEP

        RetVal = RetVal & "relType3Name" & FIELD_SEP
        RetVal = RetVal & "relType3PhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType3MobilePhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType3WorkPhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType3Address" & FIELD_SEP
        RetVal = RetVal & "relType3ZipCity" & FIELD_SEP

        RetVal = RetVal & "relSibling1" & FIELD_SEP
        RetVal = RetVal & "relSibling2" & FIELD_SEP
        RetVal = RetVal & "relSibling3" & FIELD_SEP
        RetVal = RetVal & "relSibling4" & FIELD_SEP

        RetVal = RetVal & "relType5Name" & FIELD_SEP
        RetVal = RetVal & "relType5PhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType5MobilePhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType5WorkPhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType5Address" & FIELD_SEP
        RetVal = RetVal & "relType5ZipCity" & FIELD_SEP

        RetVal = RetVal & "relType6Name" & FIELD_SEP
        RetVal = RetVal & "relType6PhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType6MobilePhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType6WorkPhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType6Address" & FIELD_SEP
        RetVal = RetVal & "relType6ZipCity" & FIELD_SEP

        RetVal = RetVal & "relType7Name" & FIELD_SEP
        RetVal = RetVal & "relType7PhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType7MobilePhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType7WorkPhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType7Address" & FIELD_SEP
        RetVal = RetVal & "relType7ZipCity" & FIELD_SEP

        RetVal = RetVal & "relType8Name" & FIELD_SEP
        RetVal = RetVal & "relType8PhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType8MobilePhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType8WorkPhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType8Address" & FIELD_SEP
        RetVal = RetVal & "relType8ZipCity" & FIELD_SEP

        RetVal = RetVal & "relType9Name" & FIELD_SEP
        RetVal = RetVal & "relType9PhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType9MobilePhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType9WorkPhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType9Address" & FIELD_SEP
        RetVal = RetVal & "relType9ZipCity" & FIELD_SEP

        RetVal = RetVal & "relType10Name" & FIELD_SEP
        RetVal = RetVal & "relType10PhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType10MobilePhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType10WorkPhoneNo" & FIELD_SEP
        RetVal = RetVal & "relType10Address" & FIELD_SEP
        RetVal = RetVal & "relType10ZipCity" & FIELD_SEP

        Return RetVal
    End Function

    ''' <summary>
    ''' Builds one patient's relation values and skips members marked dead or without a relation
    ''' type. For types 1 to 3 and 5 to 10, the last matching member wins and gives six fields:
    ''' name, phone, mobile, work phone, protected address and protected zip/city. Type 4 members
    ''' fill up to four single fields.
    ''' </summary>
    Private Function GetRelationValues(ByVal Relations As IEnumerable(Of FamilyMemberObject)) As String
        Dim FatherData As String
        Dim MotherData As String
        ' Blocks are preset to six empty fields, so a relation type with no member still keeps its
        ' six columns.
        Dim Type3Data As String = FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP
        Dim Type4Data As String
        Dim Type5Data As String = FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP
        Dim Type6Data As String = FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP
        Dim Type7Data As String = FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP
        Dim Type8Data As String = FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP
        Dim Type9Data As String = FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP
        Dim Type10Data As String = FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP & FIELD_SEP
        Dim Relation As FamilyMemberObject
        Dim Type4Counter As Integer = 0
        Dim HasFather As Boolean = False
        Dim HasMother As Boolean = False

        For Each Relation In Relations
            If Not FamilyMemberHelper.IsMarkedAsDead(Relation) Then
                If Relation.RelationType IsNot Nothing Then
                    Select Case Relation.RelationType.Value
                        Case 1
                            FatherData = MakeSafeForExport(Relation.FirstName & " " & Relation.LastName) & FIELD_SEP
                            FatherData = FatherData & MakeSafeForExport(Relation.PhoneNumber) & FIELD_SEP
                            FatherData = FatherData & MakeSafeForExport(Relation.MobilePhoneNumber) & FIELD_SEP
                            FatherData = FatherData & MakeSafeForExport(Relation.WorkPhoneNumber) & FIELD_SEP
                            FatherData = FatherData & MakeSafeForExport(Relation.ProtectedStreetAddress) & FIELD_SEP
                            FatherData = FatherData & MakeSafeForExport(Relation.ProtectedZipCity) & FIELD_SEP
                            HasFather = True
                        Case 2
                            MotherData = MakeSafeForExport(Relation.FirstName & " " & Relation.LastName) & FIELD_SEP
                            MotherData = MotherData & MakeSafeForExport(Relation.PhoneNumber) & FIELD_SEP
                            MotherData = MotherData & MakeSafeForExport(Relation.MobilePhoneNumber) & FIELD_SEP
                            MotherData = MotherData & MakeSafeForExport(Relation.WorkPhoneNumber) & FIELD_SEP
                            MotherData = MotherData & MakeSafeForExport(Relation.ProtectedStreetAddress) & FIELD_SEP
                            MotherData = MotherData & MakeSafeForExport(Relation.ProtectedZipCity) & FIELD_SEP
                            HasMother = True
                        Case 3
                            Type3Data = MakeSafeForExport(Relation.FirstName & " " & Relation.LastName) & FIELD_SEP
                            Type3Data = Type3Data & MakeSafeForExport(Relation.PhoneNumber) & FIELD_SEP
                            Type3Data = Type3Data & MakeSafeForExport(Relation.MobilePhoneNumber) & FIELD_SEP
                            Type3Data = Type3Data & MakeSafeForExport(Relation.WorkPhoneNumber) & FIELD_SEP
                            Type3Data = Type3Data & MakeSafeForExport(Relation.ProtectedStreetAddress) & FIELD_SEP
                            Type3Data = Type3Data & MakeSafeForExport(Relation.ProtectedZipCity) & FIELD_SEP
                        Case 4
                            If Type4Counter < 4 Then
                                ' Each sibling field combines RelationId, first name and last
                                ' name. Siblings beyond the fourth are counted but not written, so
                                ' five siblings still give four fields.
                                Type4Data = Type4Data & MakeSafeForExport(Relation.RelationId & " " & Relation.FirstName & " " & Relation.LastName) & FIELD_SEP
                            End If
                            Type4Counter = Type4Counter + 1
                        Case 5
                            Type5Data = MakeSafeForExport(Relation.FirstName & " " & Relation.LastName) & FIELD_SEP
                            Type5Data = Type5Data & MakeSafeForExport(Relation.PhoneNumber) & FIELD_SEP
                            Type5Data = Type5Data & MakeSafeForExport(Relation.MobilePhoneNumber) & FIELD_SEP
                            Type5Data = Type5Data & MakeSafeForExport(Relation.WorkPhoneNumber) & FIELD_SEP
                            Type5Data = Type5Data & MakeSafeForExport(Relation.ProtectedStreetAddress) & FIELD_SEP
                            Type5Data = Type5Data & MakeSafeForExport(Relation.ProtectedZipCity) & FIELD_SEP
                        Case 6
                            Type6Data = MakeSafeForExport(Relation.FirstName & " " & Relation.LastName) & FIELD_SEP
                            Type6Data = Type6Data & MakeSafeForExport(Relation.PhoneNumber) & FIELD_SEP
                            Type6Data = Type6Data & MakeSafeForExport(Relation.MobilePhoneNumber) & FIELD_SEP
                            Type6Data = Type6Data & MakeSafeForExport(Relation.WorkPhoneNumber) & FIELD_SEP
                            Type6Data = Type6Data & MakeSafeForExport(Relation.ProtectedStreetAddress) & FIELD_SEP
                            Type6Data = Type6Data & MakeSafeForExport(Relation.ProtectedZipCity) & FIELD_SEP
                        Case 7
                            Type7Data = MakeSafeForExport(Relation.FirstName & " " & Relation.LastName) & FIELD_SEP
                            Type7Data = Type7Data & MakeSafeForExport(Relation.PhoneNumber) & FIELD_SEP
                            Type7Data = Type7Data & MakeSafeForExport(Relation.MobilePhoneNumber) & FIELD_SEP
                            Type7Data = Type7Data & MakeSafeForExport(Relation.WorkPhoneNumber) & FIELD_SEP
                            Type7Data = Type7Data & MakeSafeForExport(Relation.ProtectedStreetAddress) & FIELD_SEP
                            Type7Data = Type7Data & MakeSafeForExport(Relation.ProtectedZipCity) & FIELD_SEP
                        Case 8
                            Type8Data = MakeSafeForExport(Relation.FirstName & " " & Relation.LastName) & FIELD_SEP
                            Type8Data = Type8Data & MakeSafeForExport(Relation.PhoneNumber) & FIELD_SEP
                            Type8Data = Type8Data & MakeSafeForExport(Relation.MobilePhoneNumber) & FIELD_SEP
                            Type8Data = Type8Data & MakeSafeForExport(Relation.WorkPhoneNumber) & FIELD_SEP
                            Type8Data = Type8Data & MakeSafeForExport(Relation.ProtectedStreetAddress) & FIELD_SEP
                            Type8Data = Type8Data & MakeSafeForExport(Relation.ProtectedZipCity) & FIELD_SEP
                        Case 9
                            Type9Data = MakeSafeForExport(Relation.FirstName & " " & Relation.LastName) & FIELD_SEP
                            Type9Data = Type9Data & MakeSafeForExport(Relation.PhoneNumber) & FIELD_SEP
                            Type9Data = Type9Data & MakeSafeForExport(Relation.MobilePhoneNumber) & FIELD_SEP
                            Type9Data = Type9Data & MakeSafeForExport(Relation.WorkPhoneNumber) & FIELD_SEP
                            Type9Data = Type9Data & MakeSafeForExport(Relation.ProtectedStreetAddress) & FIELD_SEP
                            Type9Data = Type9Data & MakeSafeForExport(Relation.ProtectedZipCity) & FIELD_SEP
                        Case 10
                            Type10Data = MakeSafeForExport(Relation.FirstName & " " & Relation.LastName) & FIELD_SEP
                            Type10Data = Type10Data & MakeSafeForExport(Relation.PhoneNumber) & FIELD_SEP
                            Type10Data = Type10Data & MakeSafeForExport(Relation.MobilePhoneNumber) & FIELD_SEP
                            Type10Data = Type10Data & MakeSafeForExport(Relation.WorkPhoneNumber) & FIELD_SEP
                            Type10Data = Type10Data & MakeSafeForExport(Relation.ProtectedStreetAddress) & FIELD_SEP
                            Type10Data = Type10Data & MakeSafeForExport(Relation.ProtectedZipCity) & FIELD_SEP
                    End Select
                End If
            End If
        Next

        ' FatherData is still Nothing when no father was found. VB treats Nothing as "" in
        ' concatenation, so this yields exactly six separators.
        If Not (HasFather) Then
            FatherData = FatherData & FIELD_SEP
            FatherData = FatherData & FIELD_SEP
            FatherData = FatherData & FIELD_SEP
            FatherData = FatherData & FIELD_SEP
            FatherData = FatherData & FIELD_SEP
            FatherData = FatherData & FIELD_SEP
        End If

        If Not (HasMother) Then
            MotherData = MotherData & FIELD_SEP
            MotherData = MotherData & FIELD_SEP
            MotherData = MotherData & FIELD_SEP
            MotherData = MotherData & FIELD_SEP
            MotherData = MotherData & FIELD_SEP
            MotherData = MotherData & FIELD_SEP
        End If

        ' Pads the sibling block to four fields. With one sibling, three separators are appended;
        ' with none, four.
        While Type4Counter < 4
            Type4Data = Type4Data & FIELD_SEP
            Type4Counter = Type4Counter + 1
        End While

        Return MotherData & FatherData & Type3Data & Type4Data & Type5Data & Type6Data & Type7Data & Type8Data & Type9Data & Type10Data
    End Function

    ''' <summary>
    ''' Patient columns in output order. ExportItem type 1 copies the XML text, type 2 maps it
    ''' through the keyword list named by the third argument, and type 3 writes the yes/no texts.
    ''' GetMergeDataRows handles institutionName, cpr, cpr6, birthday, firstfirstName and the
    ''' computed names specially.
    ''' </summary>
    Friend Function GetPatientMergeFieldList() As ArrayList
        Dim ht As New ArrayList
        ht.Add(New ExportItem("patientId", 1))
        ht.Add(New ExportItem("cpr", 1))
        ht.Add(New ExportItem("firstName", 1))
        ht.Add(New ExportItem("firstfirstName", 1))
        ht.Add(New ExportItem("lastName", 1))
        ht.Add(New ExportItem("institutionName", 1))
        ht.Add(New ExportItem("schoolClass", 1))
        ht.Add(New ExportItem("schoolDistrict", 1))
        ht.Add(New ExportItem("citizenship", 1))
        ht.Add(New ExportItem("streetAddress1", 1))
        ht.Add(New ExportItem("streetAddress2", 1))
        ht.Add(New ExportItem("zip1", 1))
        ht.Add(New ExportItem("city1", 1))
        ht.Add(New ExportItem("email", 1))
        ht.Add(New ExportItem("privatePhoneNumber", 1))
        ht.Add(New ExportItem("mobilePhoneNumber", 1))
        ht.Add(New ExportItem("preferredDentalClinicId", 1))
        ht.Add(New ExportItem("patientStatus", 2, "patientStatus"))
        ht.Add(New ExportItem("schoolCode", 1))
        ht.Add(New ExportItem("movedFromCounty", 1))
        ht.Add(New ExportItem("isPhoneNumberSecret", 3))
        ht.Add(New ExportItem("isPreferredDentalClinicLocked", 3))
        ht.Add(New ExportItem("computedParentName", 1))
        ht.Add(New ExportItem("computedMotherName", 1))
        ht.Add(New ExportItem("computedFatherName", 1))
        ht.Add(New ExportItem("birthday", 1))

        ht.Add(New ExportItem("cpr6", 1))

        Return ht

    End Function

    ''' <summary>
    ''' The 17 entries set the column count shared by every clinic block, its empty fallback and its
    ''' header tags.
    ''' </summary>
    Private Function GetClinicMergeFieldList() As ArrayList
        ' This fieldlist must have specific types, due to the output (patient lists)
        Dim ht As New ArrayList
        ht.Add(New ExportItem("clinicId", 1))
        ht.Add(New ExportItem("name", 1))
        ht.Add(New ExportItem("type", 2, "clinicType"))
        ht.Add(New ExportItem("countyCode", 1))
        ht.Add(New ExportItem("streetAddress", 1))
        ht.Add(New ExportItem("zip", 1))
        ht.Add(New ExportItem("city", 1))
        ht.Add(New ExportItem("email", 1))
        ht.Add(New ExportItem("phoneNumber", 1))
        ht.Add(New ExportItem("faxNumber", 1))
        ht.Add(New ExportItem("comments", 1))
        ht.Add(New ExportItem("isPrimary", 1))
        ht.Add(New ExportItem("isDental", 1))
        ht.Add(New ExportItem("isOrtho", 1))
        ht.Add(New ExportItem("countyName", 1))
        ht.Add(New ExportItem("vatId", 1))
        ht.Add(New ExportItem("contractorId", 1))

        Return ht
    End Function

    ''' <summary>
    ''' Holds one entry, so each dentist block is exactly one column.
    ''' </summary>
    Private Function GetDentistMergeFieldList() As ArrayList
        ' This fieldlist must have specific types, due to the output (patient lists)
        Dim ht As New ArrayList
        ht.Add(New ExportItem("name", 1))
        Return ht
    End Function

    ''' <summary>
    ''' These names drive only the booking_ header tags and the empty-field count. The values come
    ''' from GetBookingData in its own fixed order, which must follow this list entry for entry.
    ''' </summary>
    Private Function GetBookingMergeFieldList() As ArrayList
        ' This fieldlist must have specific types, due to the output (patient lists)
        Dim ht As New ArrayList
        ht.Add(New ExportItem("start_date", 1))     ' (Short date)
        ht.Add(New ExportItem("start_time", 1))     ' (Short time)
        ht.Add(New ExportItem("meet_time", 1))      ' Kun for klinikbooking
        ht.Add(New ExportItem("duration", 1))       ' (Duration in minutes)
        ht.Add(New ExportItem("dentist_name", 1))   ' Behandler navn
        ht.Add(New ExportItem("clinic_name", 1))    ' Klinik navn
        ht.Add(New ExportItem("clinic_addr", 1))    ' Gadenavn og husnr
        ht.Add(New ExportItem("clinic_city", 1))    ' By
        ht.Add(New ExportItem("clinic_zip", 1))     ' Postnr
        ht.Add(New ExportItem("clinic_phone", 1))
        ht.Add(New ExportItem("clinic_email", 1))
        ht.Add(New ExportItem("bookingtype_name", 1))
        ht.Add(New ExportItem("bookingtype_friendly_name", 1))
        ht.Add(New ExportItem("bookingtext", 1))    ' Vilkårlig tekst i relation til bookingen

        Return ht
    End Function

    ''' <summary>
    ''' Cuts at the last FIELD_SEP, and only when the text ends with it. With the two-character
    ''' separator both characters go, so a~|b~| becomes a~|b.
    ''' </summary>
    Private Function RemoveLastFieldSep(ByVal Info As String) As String
        If Info.EndsWith(Me.FIELD_SEP) Then
            Return Info.Substring(0, Info.LastIndexOf(Me.FIELD_SEP))
        Else
            Return Info
        End If
    End Function

    ''' <summary>
    ''' Header tags for a clinic block: the prefix, then "clinic_", then the field name. With the
    ''' prefix "orto_", the first tag is orto_clinic_clinicId.
    ''' </summary>
    Private Function GetEmptyClinicTagNames(ByVal Prefix As String, ByVal ht As ArrayList) As String
        Dim RetVal As String = ""
        Dim item As ExportItem

        If ht Is Nothing Then
            Throw New Exception("Specifier list must be present")
        End If

        For Each item In ht
            RetVal = RetVal & Prefix & "clinic_" & item.Name & FIELD_SEP
        Next

        Return RetVal
    End Function

    ''' <summary>
    ''' Booking header tags such as booking_start_date, one per entry in the booking field list.
    ''' </summary>
    Private Function GetEmptyBookingTagNames(ByVal ht As ArrayList) As String
        Dim RetVal As String = ""
        Dim item As ExportItem

        If ht Is Nothing Then
            Throw New Exception("Specifier list must be present")
        End If

        For Each item In ht
            RetVal = RetVal & "booking_" & item.Name & FIELD_SEP
        Next

        Return RetVal
    End Function

    ''' <summary>
    ''' With the empty prefix used by GetAllMergeData, the patient tags are the bare field names,
    ''' such as patientId and cpr.
    ''' </summary>
    Private Function GetPatientTagNames(ByVal Prefix As String, ByVal ht As ArrayList) As String
        Dim RetVal As String = ""
        Dim item As ExportItem

        If ht Is Nothing Then
            Throw New Exception("Specifier list must be present")
        End If

        For Each item In ht
            RetVal = RetVal & Prefix & item.Name & FIELD_SEP
        Next

        Return RetVal
    End Function

    ''' <summary>
    ''' Builds dentist tags from a prefix, "dentist_" and each field name. With the prefix "x_", the
    ''' single entry gives x_dentist_name.
    ''' </summary>
    Private Function GetEmptyDentistTagNames(ByVal Prefix As String, ByVal ht As ArrayList) As String
        Dim RetVal As String = ""
        Dim item As ExportItem

        If ht Is Nothing Then
            Throw New Exception("Specifier list must be present")
        End If

        For Each item In ht
            RetVal = RetVal & Prefix & "dentist_" & item.Name & FIELD_SEP
        Next

        Return RetVal
    End Function

    ''' <summary>
    ''' One FIELD_SEP per clinic field, 17 in all, so a missing clinic keeps the row aligned with
    ''' its header.
    ''' </summary>
    Private Function GetEmptyClinicValues() As String
        Dim fl As ArrayList = GetClinicMergeFieldList()
        Dim i As Integer
        Dim ret As String = ""

        For i = 0 To fl.Count - 1
            ret &= FIELD_SEP
        Next

        Return ret
    End Function

    ''' <summary>
    ''' One FIELD_SEP, because the dentist field list has a single entry.
    ''' </summary>
    Private Function GetEmptyDentistValues() As String
        Dim fl As ArrayList = GetDentistMergeFieldList()
        Dim i As Integer
        Dim ret As String = ""

        For i = 0 To fl.Count - 1
            ret &= FIELD_SEP
        Next

        Return ret
    End Function

    ''' <summary>
    ''' Fourteen separators, one per booking field, used when a row has no booking.
    ''' </summary>
    Private Function GetEmptyBookingValues() As String
        Dim fl As ArrayList = GetBookingMergeFieldList()
        Dim i As Integer
        Dim ret As String = ""

        For i = 0 To fl.Count - 1
            ret &= FIELD_SEP
        Next

        Return ret
    End Function


    ''' <summary>
    ''' Overwrites any existing file, because append is False, and encodes with Encoding.Default,
    ''' whose code page depends on the runtime and the system.
    ''' </summary>
    Private Sub WriteMergeFile(ByVal Data As String, ByVal FileName As String)
        Dim str As New StreamWriter(FileName, False, System.Text.Encoding.Default)

        str.AutoFlush = True
        str.Write(Data)
        str.Flush()
        str.Close()
    End Sub

    ''' <summary>
    ''' Computes institutionName for a patient. It looks the patient up by the numeric text of
    ''' patientId, then the institution by the patient's SchoolCode, and returns that institution's
    ''' name. Any missing step gives an empty string.
    ''' </summary>
    Private Function ResolveProperInstitutionName(ByVal Elem As XmlNode) As String
        Dim xP As XmlNode = Elem.SelectSingleNode("patientId")

        If xP IsNot Nothing AndAlso xP.InnerText IsNot Nothing AndAlso IsNumeric(xP.InnerText) Then
            Dim resolvable As PatientObject = DataManagerFactory.PatientDataManager.GetObjectByID(xP.InnerText)

            'Did we find the patient and does the patient have a value in schoolCode? -  if not return empty.
            If resolvable IsNot Nothing AndAlso resolvable.SchoolCode.HasValue Then

                'attempt to resolve institutionName from schoolCode of the patient
                Dim m As Integer? = New Integer?(resolvable.SchoolCode.Value)
                Dim institution As PrireRel.General.InstitutionObject = CType(DataManagerFactory.InstitutionDataManager.GetObjectByID(m.ToString), PrireRel.General.InstitutionObject)

                'did we find the patients institution?
                If institution IsNot Nothing Then
                    Return institution.Name
                End If

            End If

        End If
        Return ""
    End Function

    ''' <summary>
    ''' Chooses which parents to name by comparing each parent's street address with the patient's
    ''' Streetaddress1. Dead members and other relation types are ignored, and the last father or
    ''' mother found wins.
    ''' </summary>
    Friend Function ResolveComputedRelationName(ByVal Elem As XmlNode, Optional ByVal evaluateMother As Boolean = True, Optional ByVal evaluateFather As Boolean = True) As String
        Dim xP As XmlNode = Elem.SelectSingleNode("patientId")
        Dim rPatient As PatientObject
        Dim motherStret As String
        Dim fatherStret As String
        Dim patientStret As String
        Dim fatherName As String
        Dim motherName As String

        If xP IsNot Nothing AndAlso xP.InnerText IsNot Nothing AndAlso IsNumeric(xP.InnerText) Then
            rPatient = DataManagerFactory.PatientDataManager.GetObjectByID(xP.InnerText)
        End If

        ' If the patient cannot be found, every address stays Nothing. VB string comparison treats
        ' Nothing as equal to "", which affects the address matches below.
        If Not rPatient Is Nothing Then
            patientStret = rPatient.Streetaddress1
            Dim allRelations As IEnumerable(Of FamilyMemberObject) = DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(rPatient.PatientId)

            For Each relation As FamilyMemberObject In allRelations
                If Not FamilyMemberHelper.IsMarkedAsDead(relation) Then
                    If relation.RelationType IsNot Nothing Then
                        Select Case relation.RelationType
                            Case 1
                                fatherStret = relation.StreetAddress
                                fatherName = relation.FullName
                            Case 2
                                motherStret = relation.StreetAddress
                                motherName = relation.FullName
                        End Select
                    End If
                End If
            Next
        End If

        'Case checks
        If evaluateMother Then
            ' With both flags set: if both parents match the patient's address, the father's and
            ' mother's names are joined by the text "\r\n". One matching parent gives that
            ' parent's name alone. No match falls through to the empty result.
            If evaluateFather Then
                If patientStret = fatherStret Then
                    If patientStret = motherStret Then
                        Return fatherName & "\r\n" & motherName
                    Else
                        Return fatherName
                    End If
                Else
                    If patientStret = motherStret Then
                        Return motherName
                    End If
                End If
            End If
        End If

        If evaluateMother Then
            If Not evaluateFather Then
                If patientStret = fatherStret Then
                    Return fatherName
                End If
            End If
        End If

        If evaluateFather Then
            If Not evaluateMother Then
                If patientStret = motherStret Then
                    Return motherName
                End If
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Reads the first element named TagName and returns one value per ItemNames entry, each passed
    ''' through MakeSafeForExport and followed by FIELD_SEP. It throws when the list or document is
    ''' Nothing or when no such element exists. Patient-only names get computed values; all other
    ''' names copy the child element's text, mapped by the ExportItem type.
    ''' </summary>
    Friend Function GetMergeDataRows(ByVal XMLDoc As XmlDocument, ByVal TagName As String, ByVal ItemNames As ArrayList) As String
        Dim Info As String = ""
        Dim dt As DateTime
        Dim DataRows As XmlNodeList
        Dim Item As ExportItem
        Dim ItemName As String
        Dim RetInfo As String
        Dim sRet As String
        Dim cNode As XmlNode

        ' This can be either multiple records (a list of patients) or a singular (a clinic or dentist object)
        ' Element will contain the actual elements (ex. item, item, item or office, name, phone)

        If ItemNames Is Nothing Then
            Throw New Exception("Specifier list must be present")
        ElseIf XMLDoc Is Nothing Then
            Throw New Exception("No xml data available for merge")
        Else
            DataRows = XMLDoc.GetElementsByTagName(TagName)
            If DataRows Is Nothing Then
                Throw New Exception("No xml data available for merge")
            Else
                If DataRows.Count = 0 Then
                    Throw New Exception("xml document was empty, or did not contain any sub-items")
                End If
            End If
            ' Only the first matching element is used, even when the document holds several.
            cNode = DataRows.Item(0)
        End If

        For Each Item In ItemNames
            ItemName = Item.Name
            If ItemName.Equals("institutionName", StringComparison.CurrentCultureIgnoreCase) AndAlso cNode.Name.Equals("patient", StringComparison.CurrentCultureIgnoreCase) Then
                Info = ResolveProperInstitutionName(cNode)
            ElseIf ItemName.Equals("cpr", StringComparison.CurrentCultureIgnoreCase) AndAlso cNode.Name.Equals("patient", StringComparison.CurrentCultureIgnoreCase) AndAlso cNode.SelectSingleNode("cpr") IsNot Nothing AndAlso Not String.IsNullOrEmpty(cNode.SelectSingleNode("cpr").InnerText) Then
                ' Inserts a hyphen after the sixth character, so ABCDEFGHIJ becomes ABCDEF-GHIJ.
                ' Text shorter than six characters makes Insert throw, and an empty cpr falls
                ' through to the generic branch.
                Info = cNode.SelectSingleNode("cpr").InnerText.Insert(6, "-")

            ElseIf ItemName.Equals("cpr6", StringComparison.CurrentCultureIgnoreCase) AndAlso cNode.Name.Equals("patient", StringComparison.CurrentCultureIgnoreCase) AndAlso cNode.SelectSingleNode("cpr") IsNot Nothing AndAlso Not String.IsNullOrEmpty(cNode.SelectSingleNode("cpr").InnerText) AndAlso cNode.SelectSingleNode("cpr").InnerText.Length() >= 6 Then
                'Only the 6 first digits
                Info = cNode.SelectSingleNode("cpr").InnerText.Substring(0, 6)

            ElseIf ItemName.Equals("birthday", StringComparison.CurrentCultureIgnoreCase) AndAlso cNode.Name.Equals("patient", StringComparison.CurrentCultureIgnoreCase) AndAlso cNode.SelectSingleNode("birthday") IsNot Nothing AndAlso Not String.IsNullOrEmpty(cNode.SelectSingleNode("birthday").InnerText) AndAlso Date.TryParse(cNode.SelectSingleNode("birthday").InnerText, dt) Then
                ' A parsable birthday is reformatted with CONST_DATETIME_FORMAT. Text that does
                ' not parse falls through to the generic branch, which copies it unchanged.
                Info = dt.ToString(CONST_DATETIME_FORMAT)

            ElseIf ItemName.Equals("computedMotherName", StringComparison.CurrentCultureIgnoreCase) AndAlso cNode.Name.Equals("patient", StringComparison.CurrentCultureIgnoreCase) Then
                ' The computed names pass their own flag combination to
                ' ResolveComputedRelationName: mother only, father only, or both.
                Info = ResolveComputedRelationName(cNode, True, False)
            ElseIf ItemName.Equals("computedFatherName", StringComparison.CurrentCultureIgnoreCase) AndAlso cNode.Name.Equals("patient", StringComparison.CurrentCultureIgnoreCase) Then
                Info = ResolveComputedRelationName(cNode, False, True)
            ElseIf ItemName.Equals("computedParentName", StringComparison.CurrentCultureIgnoreCase) AndAlso cNode.Name.Equals("patient", StringComparison.CurrentCultureIgnoreCase) Then
                Info = ResolveComputedRelationName(cNode, True, True)

            ElseIf ItemName.Equals("firstfirstName", StringComparison.CurrentCultureIgnoreCase) AndAlso cNode.Name.Equals("patient", StringComparison.CurrentCultureIgnoreCase) Then
                ' firstfirstName is derived from firstName as the text before the first space, so
                ' Anna Marie gives Anna. A name without a space, or one starting with a space, is
                ' kept whole.
                Dim xFirstName As XmlNode = cNode.SelectSingleNode("firstName")
                If xFirstName Is Nothing Then
                    Info = ""
                Else
                    ' Find the index of space, or -1:
                    Dim spaceIndex As Integer = xFirstName.InnerText.IndexOf(" ", StringComparison.Ordinal)
                    If spaceIndex > 0 Then
                        Info = xFirstName.InnerText.Substring(0, spaceIndex)
                    Else
                        Info = xFirstName.InnerText
                    End If
                End If

                ' Normal fields:
            Else
                ' Generic fields: a missing child element gives an empty value, which keeps the
                ' column in place.
                Dim xNode As XmlNode = cNode.SelectSingleNode(ItemName)
                If xNode Is Nothing Then
                    Info = ""
                Else
                    Select Case Item.Type
                        Case 2
                            ' Type 2 maps the stored code to its display text through the keyword
                            ' list named by KeywordId. If that keyword list is not found, the
                            ' value is empty.
                            Dim k As PrireRel.General.Keyword = CType(DataManagerFactory.KeywordDataManager, PrireRel.General.KeywordManager).GetKeyword(Item.KeywordId)
                            If k IsNot Nothing Then
                                Info = k.GetItemText(xNode.InnerText)
                            Else
                                Info = ""
                            End If

                        Case 1
                            Info = xNode.InnerText

                        Case 3
                            If xNode.InnerText.Equals("") Then
                                Info = TEXT_BOOLEAN_NO
                            ElseIf xNode.InnerText.Equals("1") Then
                                Info = TEXT_BOOLEAN_YES
                            Else
                                Info = TEXT_BOOLEAN_NO
                            End If
                    End Select

                End If
            End If
            ' Every value, whether special or generic, gets the same quoting and a trailing
            ' FIELD_SEP. RetInfo starts as Nothing, which concatenation treats as empty.
            sRet = MakeSafeForExport(Info) & FIELD_SEP
            RetInfo = RetInfo & sRet
        Next

        Return RetInfo
    End Function

    ''' <summary>
    ''' For Word output, a value containing FIELD_SEP or a quote is wrapped in quotes with any inner
    ''' quotes doubled: with ";" as separator, a;b"c becomes "a;b""c". Line breaks are then replaced
    ''' by spaces. Non-Word output is returned unchanged, and Nothing becomes an empty string.
    ''' </summary>
    Private Function MakeSafeForExport(ByVal s As String) As String
        If s Is Nothing Then Return ""
        If Not USING_WORD Then Return s
        If s.IndexOf(FIELD_SEP) <> -1 Or s.IndexOf(QUOTE) <> -1 Then
            If s.IndexOf(QUOTE) <> -1 Then
                s = s.Replace(QUOTE, QUOTE & QUOTE)
            End If
            s = QUOTE & s & QUOTE
        End If
        s = s.Replace(Environment.NewLine, " ")
        Return s
    End Function

    ''' <summary>
    ''' Leaves FIELD_SEP and RECORD_SEP as Nothing. MergePatients sets them, but calling
    ''' GetAllMergeData directly needs the two-argument constructor.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets the separators for direct use of GetAllMergeData and the per-object methods. USING_WORD
    ''' stays True, so values get Word-style quoting.
    ''' </summary>
    Public Sub New(fieldSeparator As String, recordSeparator As String)
        Me.FIELD_SEP = fieldSeparator
        Me.RECORD_SEP = recordSeparator
    End Sub

    ''' <summary>
    ''' Per-instance caches mapping an id string to its finished field string. They are public, so
    ''' callers can clear them, and entries otherwise last as long as the instance.
    ''' </summary>
    Public ClinicCache As New Hashtable
    Public DentistCache As New Hashtable

End Class
