' Filters patients down to those with no booking starting on or after a given date, optionally
' narrowed to one booking type and to the types of one booking category. The constructor resolves
' the category into a list of booking type ids once. IsIncluded then queries the bookings of each
' patient, and SetCriteriaValues stores the criteria on a data object for the next search.
Imports PrireRel.CybeTor.Patient
Imports PrireRel.Data.Filters
Imports PrireRel.Data
Imports PrireRel.Data.Common
Imports PrireRel.Controls
Imports PrireRel.General
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Appointment.DL
Imports PrireRel.CybeTor.Booking.DL

Namespace Patient.UI
Friend Class BookingFilter
    Inherits DataFilter

    Private AfterDate As Date
    Private _BookingTypeId As Integer
    Private BookingCategory As Integer
    Private BookingTypesOfCategory As ArrayList

    ''' <summary>
    ''' A category value of "(alle)" becomes -1, meaning no category restriction; any other value
    ''' must parse as an integer or Integer.Parse throws.
    ''' </summary>
    Public Sub New(ByVal _AfterDate As Date, ByVal bookingTypeId As Integer, ByVal _BookingCategory As KeywordItem)
        Me.AfterDate = _AfterDate
        Me._BookingTypeId = bookingTypeId
        If (_BookingCategory.Value <> "(alle)") Then
            Me.BookingCategory = Integer.Parse(_BookingCategory.Value)
        Else
            Me.BookingCategory = -1
        End If

        ' Ids are kept as strings so IsIncluded can match them with IndexOf against CStr of each
        ' booking's type id.
        Dim bookingTypes As DataList = CType(PrireRel.CybeTor.Data.DataManagerFactory.BookingTypeDataManager, DataManager).GetDataList(New SingleFieldFilter("bookingCategory", BookingCategory))
        Me.BookingTypesOfCategory = New ArrayList
        For Each bookingType As PrireRel.General.BookingTypeObject In bookingTypes
            Me.BookingTypesOfCategory.Add(bookingType.BookingTypeId.ToString())
        Next
    End Sub
    ''' <summary>
    ''' Include patients that havent already got a booking with a specified type after a specified date.
    ''' </summary>
    ''' <param name="DataObj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function IsIncluded(ByVal DataObj As PrireRel.Data.DataObject) As Boolean
        Dim Patient As PatientObject
        Patient = CType(DataObj, PatientObject)

        ' A fixed far-future upper bound, so the range covers every booking starting from
        ' AfterDate onward.
        Dim BeforeDate As New Date(2099, 1, 1)
        Dim filters As New DataFilterList
        Dim dateRangeFilter As New PrireRel.Data.Filters.SingleFieldDateRangeFilter("startTime", Me.AfterDate, BeforeDate)
        filters.Add(dateRangeFilter)

        ' A type id of -1 means any booking type; the patient filter below is added in every case.
        If (Me._BookingTypeId <> -1) Then
            filters.Add(New SingleFieldFilter("bookingTypeId", Me._BookingTypeId))
        End If

        filters.Add(New SingleFieldFilter("patientId", Patient.PatientId))
        Dim bookingList As DataList = CType(PrireRel.CybeTor.Data.DataManagerFactory.BookingDataManager, DataManager).GetDataList(filters)

        ' Without a category, any matching booking excludes the patient; with a category, only a
        ' booking whose type belongs to it does. Example: with category types 3 and 5, a single
        ' booking of type 7 leaves the patient included.
        If bookingList.Count > 0 Then
            If (Not BookingCategory = -1) Then
                For Each bookingobject As PrireRel.CybeTor.Booking.DL.BookingObject In bookingList.ToArrayList
                    If BookingTypesOfCategory.IndexOf(CStr(bookingobject.BookingTypeId)) >= 0 Then
                        Return False
                    End If
                Next
            Else
                Return False
            End If
        End If
        Return True

    End Function

    Public Overrides Sub SetCriteriaValues(ByRef DataObj As PrireRel.Data.DataObject)

        'Include stuff in data object that should be remembered when doing search next time
        DataObj.SetItem("withoutBookings", "1")
        DataObj.SetItem("withoutBookingsAfterDate", Me.AfterDate)
        If (Me._BookingTypeId <> Nothing) Then
            DataObj.SetItem("bookingType", Me._BookingTypeId)
        End If
        If (Not Me.BookingCategory = -1) Then
            DataObj.SetItem("bookingCategory", Me.BookingCategory)
        End If


    End Sub

End Class
End Namespace
