' Base user control for booking screens. It lazily loads and caches clinic, dentist, chair,
' booking type and institution lists plus the "bookingStatus" keyword from DataManagerFactory, and
' releases them in Dispose. HandleChangeStatusOnBookings gets user confirmation from
' PreStatusChange, saves each booking through BookingDataManager, then calls PostBookingsModifed
' to clear journal caches for the affected patients. OnCreateControl calls FetchFirstTime, which
' sets FetchedFirstTime.
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports PrireRel.General
Imports PrireRel.Data
Imports PrireRel.CybeTor.Booking.DL
Imports PrireRel.CybeTor.Framework


Public Class ControlBookingBase
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


    Public Sub New()
        MyBase.New()

        ' Stays False until FetchFirstTime runs from OnCreateControl.
        FetchedFirstTime = False

    End Sub

    ''' <summary>
    ''' Derived overrides that skip MyBase.FetchFirstTime leave FetchedFirstTime False.
    ''' </summary>
    Public Overridable Sub FetchFirstTime()

        FetchedFirstTime = True

    End Sub


#Region "Properties"

    Private _Clinics As DataList
    ''' <summary>
    ''' Loaded on the first Get and then reused without reloading until Dispose clears it. The other
    ''' list properties here work the same way.
    ''' </summary>
    Public ReadOnly Property Clinics() As DataList
        Get
            If ((_Clinics Is Nothing)) = True Then

                _Clinics = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetDataList
            End If

            Return _Clinics

        End Get
    End Property


    Private _Dentists As DataList
    Public ReadOnly Property Dentists() As DataList
        Get
            If ((_Dentists Is Nothing)) = True Then

                _Dentists = PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetDataList
            End If

            Return _Dentists

        End Get
    End Property

    Private _Chairs As DataList
    Public ReadOnly Property Chairs() As DataList
        Get
            If ((_Chairs Is Nothing)) = True Then

                _Chairs = PrireRel.CybeTor.Data.DataManagerFactory.ChairDataManager.GetDataList
            End If

            Return _Chairs

        End Get
    End Property


    Private _BookingTypes As DataList
    Public ReadOnly Property BookingTypes() As DataList
        Get
            If ((_BookingTypes Is Nothing)) = True Then

                _BookingTypes = PrireRel.CybeTor.Data.DataManagerFactory.BookingTypeDataManager.GetDataList
            End If

            Return _BookingTypes

        End Get

    End Property


    ''' <summary>
    ''' The backing field _Institutions is Protected and declared further down, so derived classes
    ''' can also read or set it.
    ''' </summary>
    Public ReadOnly Property Institutions() As DataList
        Get
            If ((_Institutions Is Nothing)) = True Then

                _Institutions = PrireRel.CybeTor.Data.DataManagerFactory.InstitutionDataManager.GetDataList
            End If

            Return _Institutions

        End Get
    End Property


    Private _BookingStatus As Keyword
    Public ReadOnly Property BookingStatus() As Keyword
        Get
            If ((_BookingStatus Is Nothing)) = True Then
                _BookingStatus = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("bookingStatus")
            End If

            Return _BookingStatus

        End Get
    End Property

#End Region

    Public FetchedFirstTime As Boolean
    ''' <summary>
    ''' _Bookings is never filled in this class; it is only released in Dispose.
    ''' </summary>
    Protected _Bookings As DataList
    Protected _Institutions As DataList

    ''' <summary>
    ''' Returns False as soon as the user answers No, which cancels the whole change. A Yes exits
    ''' that loop, so each loop shows at most one prompt and one answer covers every booking in AL.
    ''' </summary>
    Public Function PreStatusChange(ByVal AL As ArrayList, ByVal Status As Integer) As Boolean
        Dim Bo As Booking.DL.BookingObject
        For Each Bo In AL
            If Status = 500 Then
                If Bo.GetItem("status") <> 500 Then
                    ' Positive when the booking lies in the future. With an offset of 60, a
                    ' booking starting in 90 minutes gives about 90 > 60 and triggers the prompt;
                    ' one starting in 30 minutes does not.
                    Dim StatusOK As TimeSpan = Bo.StartTime.Subtract(Now)
                    If ((StatusOK.TotalMinutes > Statics.LORVAFENConfiguration.BookingWarningStatusChangeFutureOffset)) = True Then
                        If MsgBox("Er du sikker på at du vil skifte status til ankommet, da en eller flere aftaler er i fremtiden ? ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Exit For
                        Else
                            Return False
                        End If
                    End If
                End If
            End If
        Next Bo


        ' The same future-start check, for target status 600.
        For Each Bo In AL
            If Status = 600 Then
                If Bo.Status <> 600 Then
                    Dim StatusOK As TimeSpan = Bo.StartTime.Subtract(Now)
                    If ((StatusOK.TotalMinutes > Statics.LORVAFENConfiguration.BookingWarningStatusChangeFutureOffset)) = True Then
                        If MsgBox("Er du sikker på at du vil skifte status til udeblevet, da en eller flere aftaler er i fremtiden ? ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Exit For
                        Else
                            Return False
                        End If
                    End If
                End If
            End If
        Next Bo


        ' Runs for every target status and prompts if any booking already has a higher status,
        ' such as moving a 600 booking to 500.
        For Each Bo In AL
            If Bo.Status > Status Then
                If MsgBox("En eller flere aftaler har allerede højere status end den valgte. Vil du fortsætte ? ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Exit For
                Else
                    Return False
                End If
            End If
        Next Bo

        Return True

    End Function

    ''' <summary>
    ''' Gathers each distinct PatientId from the qualifying bookings and clears their journal cache
    ''' in one call. A null or empty AL does nothing. If no booking qualifies, ClearCache still runs
    ''' with an empty list.
    ''' </summary>
    Public Shared Sub PostBookingsModifed(ByVal AL As ArrayList, ByVal NewBooking As Boolean)

        If ((AL Is Nothing) OrElse AL.Count = 0) = False Then

            Dim Bo As Booking.DL.BookingObject
            Dim AP As New ArrayList
            Dim IdList As New ArrayList

            For Each Bo In AL
                If CheckStatusClearJournalCache(Bo.Status, NewBooking) = True Then
                    If Not IdList.Contains(Bo.PatientId) Then IdList.Add(Bo.PatientId)
                End If
            Next

            PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager.ClearCache(IdList)

        End If

    End Sub

    Private Shared Function CheckStatusClearJournalCache(ByVal BStatus As Integer, ByVal IsCreated As Boolean) As Boolean

        ' A newly created booking always counts. Otherwise only statuses 400, 500, 600, 700 and
        ' 800 count, so an edited booking at 300 returns False.
        If (IsCreated = True) = True Then
            Return True
        End If

        Return _
            BStatus = 400 OrElse
            BStatus = 500 OrElse
            BStatus = 600 OrElse
            BStatus = 700 OrElse
            BStatus = 800

    End Function

    Public Sub HandleChangeStatusOnBookings(ByVal AL As ArrayList, ByVal Status As Integer)

        Dim Keyword0 As Keyword = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("bookingStatus")

        ' Nothing is written unless the user accepted every prompt.
        If PreStatusChange(AL, Status) = True Then

            Dim Bo As Booking.DL.BookingObject
            For Each Bo In AL
                Dim Oldstatus As Integer = Bo.Status

                Bo.SetItem("status", Status)

                ' set patienNotifiedVia for Letter
                If Status = 400 Then
                    ' The timestamp is stored as text, formatted by Now.ToString.
                    Bo.PatientNotified = Now.ToString
                    Bo.PatientNotifiedVia = "Brev"

                End If

                ' Each booking is saved separately, so an exception partway through leaves the
                ' earlier ones already updated.
                PrireRel.CybeTor.Data.DataManagerFactory.BookingDataManager.Update(Bo)


            Next Bo


            PostBookingsModifed(AL, False)

        End If

        ' Runs whether or not the change went ahead.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Passes the booking under the key "bookingObject" and has UIPLinker launch the function
    ''' "M212".
    ''' </summary>
    Protected Sub OpenBooking(ByRef BDO As Booking.DL.BookingObject)

        Dim FuncArgs As FunctionArguments = New FunctionArguments
        FuncArgs.Add("bookingObject", BDO)
        Dim LaunchArgs As LaunchFunctionEventAgrs = New LaunchFunctionEventAgrs("M212", FuncArgs)
        Framework.Statics.UIPLinker.LaunchUIP(LaunchArgs)

    End Sub

    ''' <summary>
    ''' Clearing the caches means any property read after disposal loads its data again.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        log.Debug("ControlBookingBase is disposing..." & Me.Name)

        If ((_BookingTypes Is Nothing)) = False Then _BookingTypes = Nothing
        If ((_Institutions Is Nothing)) = False Then _Institutions = Nothing
        If ((_Chairs Is Nothing)) = False Then _Chairs = Nothing
        If ((_Dentists Is Nothing)) = False Then _Dentists = Nothing
        If ((_Clinics Is Nothing)) = False Then _Clinics = Nothing
        If ((_BookingStatus Is Nothing)) = False Then _BookingStatus = Nothing
        If ((_Bookings Is Nothing)) = False Then _Bookings = Nothing
        MyBase.Dispose(disposing)

    End Sub

    ''' <summary>
    ''' The base runs first, then FetchFirstTime, so the first load happens when the control is
    ''' created rather than in the constructor.
    ''' </summary>
    Protected Overrides Sub OnCreateControl()


        MyBase.OnCreateControl()


        FetchFirstTime()

    End Sub


End Class
