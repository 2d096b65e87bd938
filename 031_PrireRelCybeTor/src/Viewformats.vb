' Defines list-view formats that turn the data object held in a CleverListViewItem's Tag into
' sub-item texts, matching objects and, for some formats, colors. Each format overrides Populate,
' casts the Tag to the object type it expects, builds parallel lists with one entry per column,
' and passes them to CLVI.Populate. The booking format finds the right case for each displayed
' column by locating its header in the owning ControlBookingList's AllColumnHeaders. It also looks
' up chairs, clinics, dentists, booking types and institutions in that control's data lists, and
' caches keyword texts across rows. The other formats use fixed column orders or match on header
' text, and BookingStatus groups status numbers into hundred-wide bands.
Imports PrireRel.Controls
Imports PrireRel.General
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.CybeTor.Patient
Imports PrireRel.CybeTor.Booking.DL
Imports PrireRel.CybeTor.Dentist.DL
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.CybeTor.Data
Imports System.Reflection
Imports System.ComponentModel
Imports log4net

''' <summary>
''' Renders one booking per row for the ControlBookingList passed in. Keyword lookups and
''' risk-profile colors are prepared once in the constructor and reused by every Populate call,
''' while status texts are cached as rows are drawn.
''' </summary>
Public Class BookingViewFormat
    Inherits ListViewFormat


    Private ReadOnly log As ILog = LogManager.GetLogger(MethodInfo.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Owning control. It supplies the full header catalogue used to map columns, the current view
    ''' mode, and the chair, clinic, dentist, booking type and institution lists used for lookups.
    ''' </summary>
    Private CBS As ControlBookingList
    Private BookingStatus As Keyword
    Private PatientStatus As Keyword
    Private PatientRiskProfile As Keyword
    ''' <summary>
    ''' Filled lazily in Populate with one entry per distinct status number, including the fallback
    ''' text for statuses that are not in the keyword.
    ''' </summary>
    Private cacheBookingStatus As Dictionary(Of Integer, String)
    ''' <summary>
    ''' Keyed by the patient status value and filled lazily in Populate.
    ''' </summary>
    Private cachePatientStatus As Dictionary(Of String, String)
    Private cachePatientRiskProfile As Dictionary(Of Integer, String)
    Private dctRiskProfileColor As Dictionary(Of Integer, Color)
    ''' <summary>
    ''' Stays Nothing when the global setting is missing or not an integer; in that case
    ''' ResolveSubItemColor never applies the late-arrival color.
    ''' </summary>
    Private receptionServiceBookingStatusLateArrival? As Integer = Nothing
    ''' <summary>
    ''' All keyword and settings reads happen here, once per format instance, so later changes to
    ''' those keywords are not seen until a new format is created.
    ''' </summary>
    Public Sub New(ByRef ControlBookingListPassed As ControlBookingList)
        MyBase.New()
        Me.CBS = ControlBookingListPassed
        BookingStatus = DataManagerFactory.KeywordDataManager.GetKeyword("bookingStatus")
        PatientStatus = DataManagerFactory.KeywordDataManager.GetKeyword("patientStatus")
        PatientRiskProfile = DataManagerFactory.KeywordDataManager.GetKeyword("PatientRiskProfile")
        cacheBookingStatus = New Dictionary(Of Integer, String)
        cachePatientStatus = New Dictionary(Of String, String)
        Dim tmpInt As Integer
        ' TryParse fails on empty or non-numeric text, which leaves the nullable field unset.
        If Integer.TryParse(DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("ReceptionServiceBookingStatusLateArrival"), tmpInt) Then
            receptionServiceBookingStatusLateArrival = tmpInt
        End If


        cachePatientRiskProfile = New Dictionary(Of Integer, String)
        Dim tmpRiskProfile As Integer
        ' Keyword items whose value is not an integer are skipped. Two items that parse to the
        ' same integer would make Dictionary.Add throw and abort construction.
        For Each r In PatientRiskProfile.Items
            If Integer.TryParse(r.Value, tmpRiskProfile) Then
                cachePatientRiskProfile.Add(tmpRiskProfile, r.Text)

            End If
        Next

        dctRiskProfileColor = New Dictionary(Of Integer, Color)
        ' Profiles 1, 2 and 3 get green, sandy brown and red; any other profile maps to
        ' Color.Empty. This gives every key in the text cache a color entry, which Populate relies
        ' on when it reads dctRiskProfileColor for a known profile.
        For Each riskProfileKey In cachePatientRiskProfile.Keys
            Select Case riskProfileKey
                Case 1
                    dctRiskProfileColor.Add(riskProfileKey, Color.Green)

                Case 2
                    dctRiskProfileColor.Add(riskProfileKey, Color.SandyBrown)
                Case 3
                    dctRiskProfileColor.Add(riskProfileKey, Color.Red)
                Case Else
                    dctRiskProfileColor.Add(riskProfileKey, Color.Empty)
            End Select


        Next

    End Sub

    ''' <summary>
    ''' Linear scan that compares item values as strings with ordinal equality; it is used before
    ''' GetItemText so an unknown status can fall back to a default text. Example: a keyword with
    ''' values "100" and "500" returns True for "500" and False for "0500".
    ''' </summary>
    Public Function CheckItem(ByVal kw As Keyword, ByVal Value As String) As Boolean
        For Each KeywordItem As KeywordItem In kw.Items
            If KeywordItem.Value.Equals(Value) Then
                Return True
            End If
        Next

        Return False
    End Function


    ''' <summary>
    ''' The three lists grow by exactly one entry per displayed column, in the same order, so every
    ''' Case branch must add one text and one object. SubItems holds what is shown, SubItemObjects
    ''' holds the typed value passed alongside it (dates, minutes, integers), and SubItemStyles
    ''' holds the color of each cell.
    ''' </summary>
    Public Overrides Sub Populate(ByVal CLVI As CleverListViewItem)
        Dim BDO As Booking.DL.BookingObject = CType(CLVI.Tag, Booking.DL.BookingObject)


        Dim ChairDO As ChairObject
        Dim ClinicDO As Clinic.DL.ClinicObject
        Dim ClinicId As Integer


        ' Populate our listview
        Dim ColHeader As ColumnHeader

        Dim SubItems As New List(Of String)
        Dim SubItemObjects As New List(Of Object)
        Dim SubItemStyles As New List(Of SubItemStyle)

        ' Each displayed header is matched by text against the full catalogue, and its position
        ' there selects the Case. Example: a displayed header whose text equals the third
        ' catalogue entry stops the scan with ColIndex 2 and is rendered as the start time.
        For Each ColHeader In Me.ColumnHeaders
            Dim ColIndex As Integer = 0
            For Each DefinedColumnHeader As ColumnHeader In CBS.AllColumnHeaders
                If DefinedColumnHeader.Text = ColHeader.Text Then
                    Exit For
                Else
                    ColIndex += 1
                End If
            Next

            ' Every cell starts with the row-level foreground color; only the risk profile column
            ' replaces it.
            Dim colStyle As New SubItemStyle(ResolveSubItemColor(BDO), Color.Empty)


            Select Case ColIndex
                Case 0 ' Patient cpr

                    ' A null CPR yields empty text instead of calling the formatting helper.
                    If BDO.PatientCpr Is Nothing Then
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    Else
                        SubItems.Add(Main.LORVAFENTools.MassageCPRString(BDO.PatientCpr))
                        SubItemObjects.Add(Main.LORVAFENTools.MassageCPRString(BDO.PatientCpr))
                    End If

                Case 14 ' "Patient Status"

                    ' Patient status text is fetched from the keyword once per distinct value and
                    ' reused for later rows.
                    Dim patientStatusText As String = ""
                    If BDO.PatientStatus IsNot Nothing Then
                        If (Not cachePatientStatus.ContainsKey(BDO.PatientStatus)) Then
                            cachePatientStatus.Add(BDO.PatientStatus, PatientStatus.GetItemText(BDO.PatientStatus.ToString))
                        End If
                        patientStatusText = cachePatientStatus(BDO.PatientStatus)
                    End If
                    SubItems.Add(patientStatusText)
                    SubItemObjects.Add(patientStatusText)

                Case 11 ' Dato/tid for seneste ændring (eller ghost event hvis dagens ændringer)
                    ' The today's-changes view shows only the time. Every other view shows the
                    ' date, the zero-padded hour and minute, and the login of the last modifier;
                    ' for example, a change at 9:05 shows as the short date followed by " 09:05
                    ' (login)". With no modification time, Date.MinValue is stored as the object
                    ' so the column still holds dates.
                    If CBS.ViewMode = ControlBookingList.ViewModeOptions.TodaysChanges Then
                        If BDO.LastModifiedDateTime.HasValue Then
                            SubItems.Add(BDO.LastModifiedDateTime.Value.ToShortTimeString())
                            SubItemObjects.Add(BDO.LastModifiedDateTime.Value)

                        Else
                            SubItems.Add("(ukendt)")
                            SubItemObjects.Add(Date.MinValue)
                        End If
                    Else
                        If BDO.LastModifiedDateTime.HasValue Then
                            ' The modifier is looked up in the dentist list by user id; when none
                            ' is found, the login text keeps its default.
                            Dim modifiedByDentist As Dentist.DL.DentistObject = CType(CBS.Dentists.GetDataObjectByKey(BDO.LastModifiedByUserId.ToString), Dentist.DL.DentistObject)
                            Dim modifiedByLogin As String = "ukendt"
                            If modifiedByDentist IsNot Nothing Then
                                modifiedByLogin = modifiedByDentist.LoginId
                            End If
                            SubItems.Add(
                                BDO.LastModifiedDateTime.Value.ToShortDateString() & " " _
                                  & BDO.LastModifiedDateTime.Value.Hour.ToString("00") _
                                  & ":" & BDO.LastModifiedDateTime.Value.Minute.ToString("00") _
                                  & " (" & modifiedByLogin & ")"
                            )
                            SubItemObjects.Add(BDO.LastModifiedDateTime.Value)
                        Else
                            SubItems.Add("(ukendt)")
                            SubItemObjects.Add(Date.MinValue)
                        End If
                    End If

                Case 7 ' Klinik navn
                    ' The clinic is reached only through the booking's first chair. With no
                    ' chairs, key -1 is looked up. A missing chair or clinic leaves "?", while any
                    ' exception on the way yields "ukendt".
                    Try
                        Dim ClinicName As String = "?"
                        Dim ChairId As Integer = -1
                        If BDO.ChairIds IsNot Nothing AndAlso Not BDO.ChairIds.Count = 0 Then
                            ChairId = BDO.ChairIds(0)
                        End If

                        ChairDO = CType(CBS.Chairs.GetDataObjectByKey(ChairId.ToString), ChairObject)
                        ClinicId = -1
                        If ChairDO IsNot Nothing Then
                            ClinicId = ChairDO.ClinicId
                        End If
                        If ClinicId <> -1 Then
                            ClinicDO = CBS.Clinics.GetDataObjectByKey(ClinicId.ToString)
                            If ClinicDO IsNot Nothing Then
                                ClinicName = ClinicDO.Name
                                ' A non-empty short name takes precedence over the full name.
                                If ClinicDO.ShortName IsNot Nothing AndAlso Not ClinicDO.ShortName.Equals("") Then
                                    ClinicName = ClinicDO.ShortName
                                End If
                            End If

                        End If
                        SubItems.Add(ClinicName)
                        SubItemObjects.Add(ClinicName)

                    Catch
                        SubItems.Add("ukendt")
                        SubItemObjects.Add("ukendt")
                    End Try
                Case 6 ' Primary Dentist


                    ' A missing dentist makes CType return Nothing, so reading Initials throws and
                    ' the Catch supplies "ukendt". The cell shows initials, while the object holds
                    ' the full name.
                    Try

                        SubItems.Add(CType(CBS.Dentists.GetDataObjectByKey(BDO.PrimaryDentistId.ToString), Dentist.DL.DentistObject).Initials)
                        SubItemObjects.Add(CType(CBS.Dentists.GetDataObjectByKey(BDO.PrimaryDentistId.ToString), Dentist.DL.DentistObject).Name)
                    Catch ex As Exception
                        SubItems.Add("ukendt")
                        SubItemObjects.Add("ukendt")
                    End Try

                Case 4 ' Booking Type
                    ' Same lookup pattern for the booking type; a missing type produces empty text
                    ' through the Catch.
                    Try
                        SubItems.Add(CType(CBS.BookingTypes.GetDataObjectByKey(BDO.BookingTypeId.ToString), BookingTypeObject).Description)
                        SubItemObjects.Add(CType(CBS.BookingTypes.GetDataObjectByKey(BDO.BookingTypeId.ToString), BookingTypeObject).Description)
                    Catch ex As Exception
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    End Try

                Case 3 ' varighed
                    ' Duration is end minus start, shown as minutes and stored as an integer.
                    ' Example: start 10:00 and end 10:45 give "45" and 45; an end before the start
                    ' gives a negative value.
                    Dim st As Date = CDate(BDO.GetItem("startTime"))
                    Dim et As Date = CDate(BDO.GetItem("endTime"))
                    Dim span As TimeSpan = et.Subtract(st)
                    SubItems.Add(span.TotalMinutes.ToString)
                    SubItemObjects.Add(CInt(span.TotalMinutes))

                Case 1 ' PatientName

                    If BDO.PatientName Is Nothing Then
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    Else
                        SubItems.Add(Convert.ToString(BDO.PatientName))
                        SubItemObjects.Add(Convert.ToString(BDO.PatientName))
                    End If

                Case 9
                    ' Falls back to the full institution name when the short name is empty or just
                    ' repeats the institution id. A missing institution list, id or institution
                    ' shows "(ukendt)".
                    Dim institutionName As String
                    Try
                        If CBS.Institutions IsNot Nothing Then
                            If BDO.InstitutionId.HasValue Then
                                Dim institution As InstitutionObject = CBS.Institutions.GetDataObjectByKey(BDO.InstitutionId.ToString)
                                If institution IsNot Nothing Then
                                    institutionName = institution.ShortName
                                    If institutionName = "" OrElse institutionName.Equals(institution.InstitutionId.ToString) Then
                                        institutionName = institution.Name
                                    End If
                                Else
                                    institutionName = "(ukendt)"
                                End If
                            Else
                                institutionName = "(ukendt)"
                            End If
                        Else
                            institutionName = "(ukendt)"
                        End If

                        SubItems.Add(institutionName)
                        SubItemObjects.Add(institutionName)
                    Catch ex As Exception
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    End Try
                Case 10
                    If BDO.schoolClass Is Nothing Then
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    Else
                        SubItems.Add(Convert.ToString(BDO.schoolClass))
                        SubItemObjects.Add(Convert.ToString(BDO.schoolClass))
                    End If
                Case 2 ' StartTime
                    ' The multiple-patients-today view shows only the short time; other views show
                    ' the date plus zero-padded HH:mm. In both cases the object is the full
                    ' StartTime.
                    If CBS.ViewMode = ControlBookingList.ViewModeOptions.MultiplePatientsToday Then
                        SubItems.Add(BDO.StartTime.ToShortTimeString)
                        SubItemObjects.Add(BDO.StartTime)
                    Else
                        SubItems.Add(
                            BDO.StartTime.ToShortDateString & " " _
                              & BDO.StartTime.Hour.ToString("00") _
                              & ":" & BDO.StartTime.Minute.ToString("00")
                        )

                        SubItemObjects.Add(BDO.StartTime)
                    End If
                Case 5 ' Status (textual)
                    ' CheckItem guards GetItemText, so a status missing from the keyword caches
                    ' "(ukendt)". Either way, each status number is resolved only once per format
                    ' instance.
                    Dim bookingStatusText As String = "(ukendt)"
                    If (Not cacheBookingStatus.ContainsKey(BDO.Status)) Then
                        If CheckItem(BookingStatus, BDO.Status.ToString) Then
                            bookingStatusText = BookingStatus.GetItemText(BDO.Status.ToString)
                        End If
                        cacheBookingStatus.Add(BDO.Status, bookingStatusText)
                    End If
                    bookingStatusText = cacheBookingStatus.Item(BDO.Status)
                    SubItems.Add(bookingStatusText)
                    SubItemObjects.Add(bookingStatusText)
                Case 8 ' booking text
                    If BDO.BookingText IsNot Nothing Then
                        ' Line breaks are flattened to spaces so the text fits on one list row;
                        ' only CR+LF pairs are replaced.
                        SubItems.Add(BDO.BookingText.Replace(vbCrLf, " "))
                        SubItemObjects.Add(BDO.BookingText.Replace(vbCrLf, " "))
                    Else
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    End If
                Case 12 ' "Notification event (send)"
                    ' Cases 12, 13, 15 and 16 render a boolean flag as "X" or empty text.
                    If BDO.AnyNotificationsSent Then
                        SubItems.Add("X")
                        SubItemObjects.Add("X")
                    Else
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    End If
                Case 13 ' "Pending Not. (ping)"
                    If BDO.AnyNotificationsPending Then
                        SubItems.Add("X")
                        SubItemObjects.Add("X")
                    Else
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    End If
                Case 15 ' "Send SMS"
                    If BDO.NotifyByMediaType(Booking.DL.BookingObject.NotificationMediaType.Sms) Then
                        SubItems.Add("X")
                        SubItemObjects.Add("X")
                    Else
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    End If
                Case 16 ' "SMS Error"
                    If BDO.NotificationError Then
                        SubItems.Add("X")
                        SubItemObjects.Add("X")
                    Else
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    End If
                Case 17 ' "SMS Response
                    If BDO.PatientResponse IsNot Nothing Then
                        SubItems.Add(BDO.PatientResponse.Replace(vbCrLf, " "))
                        SubItemObjects.Add(BDO.PatientResponse.Replace(vbCrLf, " "))
                    Else
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    End If
                Case 18 ' "Risiko profil"
                    ' A known profile shows its keyword text, stores the integer and replaces the
                    ' cell color with the profile color. A missing or unknown profile shows empty
                    ' text with object 0 and keeps the row color.
                    If BDO.RiskProfile.HasValue Then
                        If cachePatientRiskProfile.ContainsKey(BDO.RiskProfile.Value) Then
                            Dim intRiskProfile As Integer = BDO.RiskProfile.Value
                            SubItems.Add(cachePatientRiskProfile.Item(intRiskProfile))
                            SubItemObjects.Add(intRiskProfile)
                            colStyle = New SubItemStyle(dctRiskProfileColor.Item(intRiskProfile), Color.Empty)
                        Else
                            SubItems.Add("")
                            SubItemObjects.Add(0)
                        End If
                    Else
                        SubItems.Add("")
                        SubItemObjects.Add(0)
                    End If

                Case 19 ' "Søskende"
                    ' Any non-blank sibling booking id marks the row with "*".
                    If Not String.IsNullOrWhiteSpace(BDO.SiblingsBookingId) Then
                        SubItems.Add("*")
                        SubItemObjects.Add("*")
                    Else
                        SubItems.Add("")
                        SubItemObjects.Add("")
                    End If
                Case 20 ' "Tilkn. Tand"
                    Try

                        ' Cases 20 and 21 repeat the dentist lookup of case 6 for
                        ' PatientRegularDentistId and PatientOrthoDentistId, giving "ukendt" when
                        ' the lookup fails.
                        SubItems.Add(CType(CBS.Dentists.GetDataObjectByKey(BDO.PatientRegularDentistId.ToString), Dentist.DL.DentistObject).Initials)
                        SubItemObjects.Add(CType(CBS.Dentists.GetDataObjectByKey(BDO.PatientRegularDentistId.ToString), Dentist.DL.DentistObject).Name)
                    Catch ex As Exception
                        SubItems.Add("ukendt")
                        SubItemObjects.Add("ukendt")
                    End Try
                Case 21 ' "BL, Tand"
                    Try

                        SubItems.Add(CType(CBS.Dentists.GetDataObjectByKey(BDO.PatientOrthoDentistId.ToString), Dentist.DL.DentistObject).Initials)
                        SubItemObjects.Add(CType(CBS.Dentists.GetDataObjectByKey(BDO.PatientOrthoDentistId.ToString), Dentist.DL.DentistObject).Name)
                    Catch ex As Exception
                        SubItems.Add("ukendt")
                        SubItemObjects.Add("ukendt")
                    End Try

                Case Else
                    ' A column whose catalogue position has no case shows "?".
                    SubItems.Add("?")
                    SubItemObjects.Add("?")
            End Select

            SubItemStyles.Add(colStyle)

        Next
        ' Hands the aligned text, object and style lists to the item in one call.
        CLVI.Populate(SubItems, SubItemObjects, SubItemStyles)

    End Sub

    ''' <summary>
    ''' Row foreground color. In the single-patient date-span view, bookings on days before today
    ''' are gray and all others black. In other views, the configured late-arrival status is blue,
    ''' statuses below 500 are black, 500 to 599 green, and anything higher gray. Emergency bookings
    ''' are red in every view because that check runs last; for example, status 520 gives green, or
    ''' red if Emergency is set.
    ''' </summary>
    Private Function ResolveSubItemColor(ByVal bdo As PrireRel.General.BookingObject) As Color
        Dim subItemColor As Color

        Select Case CBS.ViewMode
            Case ControlBookingList.ViewModeOptions.SinglePatientDateSpan
                If bdo.StartTime.Date < Now.Date Then
                    subItemColor = Color.FromArgb(255, 127, 127, 127)
                Else
                    subItemColor = Color.FromArgb(255, 0, 0, 0)
                End If

            Case Else
                ' The late-arrival check comes first, so it wins even when that status also falls
                ' inside one of the numeric bands.
                If receptionServiceBookingStatusLateArrival.HasValue AndAlso bdo.Status = receptionServiceBookingStatusLateArrival.Value Then
                    subItemColor = Color.FromArgb(255, 0, 120, 215)
                ElseIf bdo.Status < 500 Then
                    subItemColor = Color.FromArgb(255, 0, 0, 0)
                ElseIf bdo.Status >= 500 And bdo.Status <= 599 Then
                    subItemColor = Color.FromArgb(255, 0, 200, 0)
                Else
                    subItemColor = Color.FromArgb(255, 127, 127, 127)
                End If

        End Select

        If bdo.Emergency Then
            subItemColor = Color.FromArgb(255, 200, 0, 0)
        End If

        Return subItemColor
    End Function

End Class

''' <summary>
''' Wraps a booking status number and exposes the band it belongs to. Constructors accept a string,
''' an integer or a keyword item; the string and keyword forms convert with CInt, which throws on
''' non-numeric text.
''' </summary>
Public Class BookingStatus
    Private _status As Integer

    Public Sub New(BookingStatus As String)
        _status = CInt(BookingStatus)
    End Sub
    Public Sub New(BookingStatus As Integer)
        _status = BookingStatus
    End Sub

    Public Sub New(BookingStatus As KeywordItem)
        _status = CInt(BookingStatus.Value)
    End Sub

    ''' <summary>
    ''' 0 to 199 form one band; above that, each band is 100 wide up to 1299. A status outside 0 to
    ''' 1299 matches no case, and the property returns the Integer default, 0. Example: 534 gives
    ''' 500.
    ''' </summary>
    Public ReadOnly Property StartRange As Integer
        Get
            Select Case _status
                Case 0 To 199
                    Return 0
                Case 200 To 299
                    Return 200
                Case 300 To 399
                    Return 300
                Case 400 To 499
                    Return 400
                Case 500 To 599
                    Return 500
                Case 600 To 699
                    Return 600
                Case 700 To 799
                    Return 700
                Case 800 To 899
                    Return 800
                Case 900 To 999
                    Return 900
                Case 1000 To 1099
                    Return 1000
                Case 1100 To 1199
                    Return 1100
                Case 1200 To 1299
                    Return 1200
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Example: 534 gives 599 and 150 gives 199. For a status outside 0 to 1299, StartRange is 0,
    ''' so the result is 99.
    ''' </summary>
    Public ReadOnly Property EndRange As Integer
        Get
            Select Case _status
                Case 0 To 199
                    Return 199
                Case Else
                    Return Me.StartRange + 99
            End Select
        End Get
    End Property
End Class
''' <summary>
''' Admin list of chairs with fixed columns: id, clinic name, chair name, and the x-ray flag as "Ja"
''' or "Nej".
''' </summary>
Public Class ChairViewFormatAdmin
    Inherits ListViewFormat
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The clinic name comes from a fresh ClinicDataManager query filtered on the chair's clinic id
    ''' and indexed by that id as a string, so one query runs per row.
    ''' </summary>
    Public Overrides Sub Populate(ByVal CLVI As CleverListViewItem)
        Dim CDO As ChairObject = CType(CLVI.Tag, ChairObject)

        Dim sChairId As String = CDO.ChairId.ToString
        Dim sName As String = CDO.Name
        Dim sHasXray As String

        'Clinic
        Dim ClinicName As String = CType(DataManagerFactory.ClinicDataManager.GetDataList(New SingleFieldFilter("clinicId", CDO.ClinicId))(CType(CDO.ClinicId, String)), Clinic.DL.ClinicObject).Name
        If CDO.HasXray Then
            sHasXray = "Ja"
        Else
            sHasXray = "Nej"
        End If

        Dim SubItems As New ArrayList
        SubItems.Add(sChairId)
        SubItems.Add(ClinicName)
        SubItems.Add(sName)
        SubItems.Add(sHasXray)
        CLVI.Populate(SubItems)

    End Sub
End Class

''' <summary>
''' Admin list of booking types showing a color swatch, the type id and its description.
''' </summary>
Public Class BookingTypeViewFormatAdmin
    Inherits ListViewFormat
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The first column holds a single space and acts as a color swatch: with
    ''' UseItemStyleForSubItems off, the item's BackColor colors only that first cell. The stored
    ''' color gets an "&amp;H" prefix so ColorConverter reads it as a hexadecimal number.
    ''' </summary>
    Public Overrides Sub Populate(ByVal CLVI As CleverListViewItem)
        Dim B As BookingTypeObject = CType(CLVI.Tag, BookingTypeObject)
        Dim C As ArrayList = New ArrayList
        C.Add(" ")
        C.Add(B.BookingTypeId.ToString)
        C.Add(B.Description)
        CLVI.Populate(C)
        ' set color subitem
        CLVI.UseItemStyleForSubItems = False
        Dim cc As New ColorConverter
        CLVI.BackColor = cc.ConvertFromString("&H" & B.Color)
    End Sub
End Class

Public Class BookingCalendarViewFormat
    Inherits ListViewFormat
    ''' <summary>
    ''' Booking types keyed by id, used only to color rows.
    ''' </summary>
    Private _BookingTypes As DataList

    Public Sub New(ByVal BookingTypes As DataList)
        MyBase.New()
        _BookingTypes = BookingTypes
    End Sub

    ''' <summary>
    ''' Background color from the booking's type: the type's hex color when it parses, White when
    ''' ColorConverter throws, and Green when the type id is not in the list.
    ''' </summary>
    Private Function getColor(ByVal bdo As Booking.DL.BookingObject) As Color
        Dim bookingType As BookingTypeObject

        Dim btId As Integer = bdo.BookingTypeId
        bookingType = CType(_BookingTypes.GetDataObjectByKey(btId.ToString), BookingTypeObject)
        If bookingType IsNot Nothing Then
            Dim cc As New ColorConverter
            Try
                Return cc.ConvertFromString("&H" & bookingType.Color)
            Catch ex As Exception
                Return Color.White

            End Try
        End If

        Return Color.Green


    End Function
    Public Overrides Sub Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Four fixed columns: a blank swatch, the start time as HH:mm, the duration in minutes and the
    ''' patient name. Every column stores StartTime as its object, so all columns carry the same
    ''' value.
    ''' </summary>
    Public Overrides Sub Populate(ByVal CLVI As CleverListViewItem)
        Dim BDO As Booking.DL.BookingObject = CType(CLVI.Tag, Booking.DL.BookingObject)
        Dim Subitems As New ArrayList
        Dim SubItemsO As New ArrayList
        Subitems.Add(" ")
        SubItemsO.Add(BDO.StartTime)

        Subitems.Add(BDO.StartTime.ToString("HH:mm"))
        SubItemsO.Add(BDO.StartTime)

        Subitems.Add(BDO.EndTime.Subtract(BDO.StartTime).TotalMinutes.ToString)
        SubItemsO.Add(BDO.StartTime)

        Subitems.Add(BDO.PatientName)
        SubItemsO.Add(BDO.StartTime)

        CLVI.Populate(Subitems, SubItemsO)

        ' Turned off after Populate so that BackColor colors only the blank first cell.
        CLVI.UseItemStyleForSubItems = False

        CLVI.BackColor = getColor(BDO)




    End Sub

End Class

''' <summary>
''' ListViewItem built from a string array; Values has 21 slots, indexes 0 to 20.
''' </summary>
Public Class BookingListViewItem
    Inherits System.Windows.Forms.ListViewItem

    '====================================================
    'CONSTRUCTOR
    '====================================================
    Public Sub New(ByVal S() As String)
        MyBase.New(S)
    End Sub


    '====================================================
    'VALUES : Non relevant values that are set and tested with the object
    '====================================================
    Public Values(20) As Object

End Class

Public Class AvailabilityViewFormat
    Inherits ListViewFormat

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Columns are matched by header text, so a header that matches none of the listed texts shows
    ''' "?". The unnamed column shows "+" for allocation types 1, 4, 5 and 6, and "-" otherwise.
    ''' </summary>
    Public Overrides Sub Populate(ByVal CLVI As CleverListViewItem)
        Dim AO As PrireRel.Calendar.AvailabilityObject = CType(CLVI.Tag, PrireRel.Calendar.AvailabilityObject)

        Dim SubItems As New ArrayList
        Dim SubItemObjects As New ArrayList

        For Each colHeader As ColumnHeader In Me.ColumnHeaders

            Select Case colHeader.Text

                Case ""
                    Dim strIAonly As String
                    If AO.AllocationType = 1 Or AO.AllocationType = 4 Or AO.AllocationType = 5 Or AO.AllocationType = 6 Then
                        strIAonly = "+"
                    Else
                        strIAonly = "-"
                    End If
                    SubItems.Add(strIAonly)
                    SubItemObjects.Add(strIAonly)

                Case "Valid fra"
                    SubItems.Add(AO.ValidFrom.ToShortDateString)
                    SubItemObjects.Add(AO.ValidFrom)

                Case "Valid til"
                    SubItems.Add(AO.ValidTo.ToShortDateString)
                    SubItemObjects.Add(AO.ValidTo)

                Case "Start tid"

                    SubItems.Add(AO.StartTime.ToShortTimeString)
                    SubItemObjects.Add(AO.StartTime)

                Case "Slut tid"
                    SubItems.Add(AO.EndTime.ToShortTimeString)
                    SubItemObjects.Add(AO.EndTime)

                Case "Status"
                    ' Shows the label for the allocation type, while the object keeps the numeric
                    ' type.
                    SubItems.Add(ResolveAvailability(AO.AllocationType))
                    SubItemObjects.Add(AO.AllocationType)

                Case Else
                    SubItems.Add("?")
                    SubItemObjects.Add("?")
            End Select
        Next
        CLVI.Populate(SubItems, SubItemObjects)



    End Sub

    ''' <summary>
    ''' Maps allocation types 1 to 6 to fixed labels; any other value gives empty text.
    ''' </summary>
    Private Function ResolveAvailability(ByVal allocationType As Integer) As String

        Select Case allocationType
            Case 1
                Return "Tilgængelig på klinik"
            Case 2
                Return "Ikke tilgængelig"
            Case 3
                Return "Ekstra ikke tilgængelig"
            Case 4
                Return "Ekstra tilgængelig"
            Case 5
                Return "Tilgængelig til BVL aftaler"
            Case 6
                Return "Tilgængelig til BVL akut"
            Case Else
                Return ""
        End Select
    End Function

End Class
