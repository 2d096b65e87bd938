' Serves journal data for one patient through IJournalBusinessManager; subclasses supply a
' diagnosis code, an intervention code and the data object type. getCourses turns the patient's
' journal entries with the subclass's intervention code into course objects, and getActiveCourses
' filters those. getHeaders turns each result of a course's entry into a header. getDataObject
' loads a header's full result tree into a new data object, and save writes results back against
' the course. newCourseObject creates an entry and then reads it back before wrapping it.
Imports PrireRel.Journal
Imports PrireRel.Framework

Public MustInherit Class GenericOneItemBusinessManager
    Implements PrireRel.Journal.IJournalBusinessManager

    ''' <summary>
    ''' Set once in the constructor and shared by every method. The patient id is also passed as a
    ''' string key to GetData.
    ''' </summary>
    Protected _patientId As Integer
    Protected _JRM As JournalInterventionResultManager
    Protected _JEM As JournalEntryManager

    Public Sub New(patientId As Integer, JRM As JournalInterventionResultManager, JEM As JournalEntryManager)
        _patientId = patientId
        _JRM = JRM
        _JEM = JEM
    End Sub

    Protected MustOverride Function getDiagnoseCode() As String
    Protected MustOverride Function getInterventionCode() As String

    Public MustOverride Function newDataObject() As JournalSchemaDataObject Implements IJournalBusinessManager.newDataObject
    ''' <summary>
    ''' Each result the manager returns for the course's entry becomes one header, in the order
    ''' returned. When the manager returns Nothing, the method returns an empty array instead, so
    ''' callers can loop without a null check.
    ''' </summary>
    Public Function getHeaders(Course As JournalSchemaCourseObject) As JournalSchemaDataHeaderObject() Implements IJournalBusinessManager.getHeaders
        Dim AllJIROs As List(Of JournalInterventionResultObject) = _JRM.GetResultsToIntervention(Course.getJournalEntryObject)
        If AllJIROs Is Nothing Then
            Return CType(Array.CreateInstance(GetType(JournalSchemaDataHeaderObject), 0), JournalSchemaDataHeaderObject())
        End If

        Dim dataHeaderList As New ArrayList()

        For Each JIRO In AllJIROs
            dataHeaderList.Add(New JournalSchemaDataHeaderObject(JIRO, Course))
        Next

        Return CType(dataHeaderList.ToArray(GetType(JournalSchemaDataHeaderObject)), JournalSchemaDataHeaderObject())
    End Function

    ''' <summary>
    ''' Only courses with status InProgress count as active. All other courses are dropped, and the
    ''' original order is kept.
    ''' </summary>
    Public Function getActiveCourses() As JournalSchemaCourseObject()
        Dim Courses() = getCourses()
        Dim statedCourses As New ArrayList()

        For Each course As JournalSchemaCourseObject In Courses
            If course.getStatus = JournalSchemaCourseObject.CourseStatus.InProgress Then
                statedCourses.Add(course)
            End If
        Next

        Return CType(statedCourses.ToArray(GetType(JournalSchemaCourseObject)), JournalSchemaCourseObject())
    End Function

    Public Function getCourses() As JournalSchemaCourseObject() Implements IJournalBusinessManager.getCourses
        ' Only entries whose interventKlassId equals this subclass's intervention code become
        ' courses, so each subclass sees only its own courses.
        Dim allJEOs() As JournalEntryObject = _JEM.GetData(_patientId.ToString(), New PrireRel.Data.Filters.SingleFieldFilter("interventKlassId", getInterventionCode()))

        Dim dataCourseList As New ArrayList()

        For Each jeo As JournalEntryObject In allJEOs
            dataCourseList.Add(New JournalSchemaCourseObject(jeo))
        Next

        Return CType(dataCourseList.ToArray(GetType(JournalSchemaCourseObject)), JournalSchemaCourseObject())
    End Function

    Public Function getDataObject(headerObject As JournalSchemaDataHeaderObject) As JournalSchemaDataObject Implements IJournalBusinessManager.getDataObject
        ' Course and Header are attached before setFromResult runs, and the whole tree is passed
        ' so the data object can reach the nested sub-results.
        Dim allSubResults = _JRM.GetFullResultTree(headerObject.getJournalInterventionResultObject)

        Dim dataObject As JournalSchemaDataObject = newDataObject()
        dataObject.Course = headerObject.Course
        dataObject.Header = headerObject
        dataObject.setFromResult(allSubResults.ToArray)

        Return dataObject
    End Function

    Public Function save(dataObj As JournalSchemaDataObject) As Object Implements IJournalBusinessManager.save
        Dim result As Object

        ' Each result from the data object is linked to the course by copying the course entry's
        ' InterventionGepjId. All of them are then stored in one AddResultsToIntervention call, so
        ' dataObj.Course must be set.
        Dim emptyJIROs() = dataObj.getJournalInterventionResults
        Dim saveJIROs As New List(Of JournalInterventionResultObject)
        For Each jiro In emptyJIROs
            jiro.InterventionId = dataObj.Course.getJournalEntryObject.InterventionGepjId
            saveJIROs.Add(jiro)
        Next

        _JRM.AddResultsToIntervention(saveJIROs)

        Return result
    End Function

    Public Function newCourseObject(DeciderId As Integer, Status As JournalSchemaCourseObject.CourseStatus, Title As String) As JournalSchemaCourseObject Implements IJournalBusinessManager.newCourseObject
        Dim newJEO As New JournalEntryObject()
        ' The diagnosis and intervention parts get the same location value and decider. Each
        ' timestamp reads Now on its own, so the values can differ slightly.
        newJEO.DiagnosisLocation = 313
        newJEO.DiagnosisClassId = getDiagnoseCode()
        newJEO.DiagnosisStatusClassId = "TMTABA01"
        newJEO.DiagnosisStatusDecidedBy = DeciderId
        newJEO.DiagnosisStatusDecided = Now
        newJEO.DiagnosisStatusDocumentedBy = PrireRel.Framework.Statics.TMCUser.UserId
        newJEO.DiagnosisStatusDocumented = Now

        ' The requested course status is stored as a class id through courseStatusToKlassId. The
        ' diagnosis status uses a fixed code instead.
        newJEO.InterventionStatusClassId = JournalSchemaCourseObject.courseStatusToKlassId(Status)
        newJEO.InterventionStatusDecidedBy = DeciderId
        newJEO.InterventionStatusDecided = Now
        newJEO.InterventionStatusDocumentedBy = PrireRel.Framework.Statics.TMCUser.UserId
        newJEO.InterventionStatusDocumented = Now
        newJEO.InterventionLocation = 313
        newJEO.InterventionClassId = getInterventionCode()
        newJEO.Note = Title
        newJEO.PatientId = _patientId

        ' The object returned by Create replaces the local one, so the two ids used in the
        ' read-back below come from the stored entry.
        newJEO = _JEM.Create(newJEO)

        Dim Filters = New PrireRel.Data.DataFilterList()
        Filters.Add(New PrireRel.Data.Filters.SingleFieldFilter("diagGepjId", newJEO.DiagnosisGepjId))
        Filters.Add(New PrireRel.Data.Filters.SingleFieldFilter("interventGepjId", newJEO.InterventionGepjId))
        ' The entry is read back by both of its ids, and the first match is wrapped. If nothing
        ' comes back, the method throws rather than return an empty course.
        Dim newJEOs = _JEM.GetData(_patientId.ToString(), Filters)

        If newJEOs Is Nothing OrElse newJEOs.Length = 0 Then
            Throw New InvalidOperationException("Data was lost somewhere. Unable to create course")
        End If

        newJEO = newJEOs(0)
        Return New JournalSchemaCourseObject(newJEO)
    End Function

End Class

Public Class OrtoVisitationBusinessManager
    Inherits GenericOneItemBusinessManager

    ''' <summary>
    ''' getDiagnoseCode returns this value, which is stamped on new entries. The intervention code
    ''' below both filters courses and is stamped on new entries.
    ''' </summary>
    Private SCHEMA_CLASS_ID As String = "DZ009E"
    Private ORTOVISITATION_CLASS_ID As String = "AUX35"

    Protected Overrides Function getDiagnoseCode() As String
        Return SCHEMA_CLASS_ID
    End Function

    Protected Overrides Function getInterventionCode() As String
        Return ORTOVISITATION_CLASS_ID
    End Function

    Public Sub New(patientId As Integer, JRM As JournalInterventionResultManager, JEM As JournalEntryManager)
        MyBase.New(patientId, JRM, JEM)
    End Sub

    ''' <summary>
    ''' getDataObject calls this factory, so a loaded result tree is read by
    ''' JournalSchemaOrtoVisitationDataObject.setFromResult.
    ''' </summary>
    Public Overrides Function newDataObject() As JournalSchemaDataObject
        Return New JournalSchemaOrtoVisitationDataObject()
    End Function

End Class
