' Patient-record tab that shows one patient's bookings and hosts a journal view in PanelViewPort.
' UpdateControl points the booking day control at the patient. On the first call only, while
' uipGuid is still empty, it builds a continuation business manager and an AND/OR filter chain,
' then launches "M51_A" into the panel; later patients do not relaunch it. A warning label is
' shown when any diagnosis that passes the shared DiagnosisStatusFilter has SKS code "TMTAR07".
' That check is rerun after launch and after every CommitDone, which also notifies the launched
' UIP. Entry points return early when Main.IsRunning is false.
Imports PrireRel.CybeTor.Framework
Imports PrireRel.Journal
Imports PrireRel.Cd3Interface
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Users.DL
Imports PrireRel.CybeTor.Patient.UI
Imports PrireRel.CybeTor.Cd4Interface
Imports PrireRel.CybeTor.CdCore.UI
Imports PrireRel.CybeTor.Calendar.UI
Imports PrireRel.CybeTor.Prescription.DL
Imports PrireRel.CybeTor.Calendar.BI
Imports PrireRel.CybeTor.Journal
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.CybeTor.Test.DL
Imports PrireRel.CybeTor.Career

''' <summary>
''' Driven by the patient form through IPatientControl; the control stays disabled until
''' UpdateControl or DataObjectSynced supplies a patient.
''' </summary>
Public Class ControlPatientRecordBookings
    Implements IPatientControl
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Created with the control but hidden and disposed in InitJournalEntries, so journal lines are
    ''' shown by the launched UIP rather than here.
    ''' </summary>
    Private CLV As New PrireRel.Controls.ListView
    ''' <summary>
    ''' WithEvents only so the DataOutOfSyncEvent handler further down is wired.
    ''' </summary>
    Private WithEvents JEM As PrireRel.Journal.JournalEntryManager = PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager
    ''' <summary>
    ''' Set by UpdateControl and DataObjectSynced; read by the print menu title and as the query key
    ''' in GetJournalEntriesOLD.
    ''' </summary>
    Private PatientId As Integer
    Private WithEvents JournalEntries As PrireRel.Data.DataList

    Private Sub Init()
        ' When Main.IsRunning is false, only the designer-built state from InitializeComponent
        ' remains.
        If Not Main.IsRunning Then Return
        log.Debug("-------------ControlPatientRecordBookings Init-----------")

        'CALENDAR

        ControlBookingDay.ShouldSaveFromDate = False
        ' The booking list shows a single patient, but which patient is only known later through
        ' DefaultPatientId.
        ControlBookingDay.ViewMode = ControlBookingList.ViewModeOptions.SinglePatientDateSpan

        InitJournalEntries()
        Me.Enabled = False
    End Sub

    Private Sub InitJournalEntries()
        Me.CLV.Visible = False
        Me.CLV.Dispose()

    End Sub

    ''' <summary>
    ''' InitializeComponent must run before Init, because Init configures ControlBookingDay and the
    ''' list view.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Init()
    End Sub

    Public Sub UpdateControl(ByVal P As PatientObject) Implements IPatientControl.UpdateControl
        If Not Main.IsRunning Then Return

        Me.Enabled = True

        ControlBookingDay.DefaultPatientId = P.PatientId
        ' DefaultPatientId is assigned first so the scheduled refresh loads this patient's
        ' bookings.
        ControlBookingDay.ScheduleImmediateUpdate(1000)
        PatientId = P.PatientId
        ' Does nothing after the first patient, because uipGuid is no longer empty by then.
        GetJournalEntriesOriginal(P)

    End Sub

#Region "New journal framework"
    ''' <summary>
    ''' Guid.Empty until the journal UIP is launched; once set it both locates the UIP for
    ''' notifications and blocks a second launch.
    ''' </summary>
    Private uipGuid As Guid
    Private WithEvents ii As PrireRel.CybeTor.Journal.BM.Model.InterventionItem
    ''' <summary>
    ''' CommitDone is attached with AddHandler in the load methods, not through a Handles clause.
    ''' </summary>
    Private WithEvents cbm As Journal.BM.ContinuationBusinessManager
    ''' <summary>
    ''' The same instance sits in the launched filter chain and is reused by ReCalcShowCave, so both
    ''' judge diagnoses alike.
    ''' </summary>
    Private dsf As Patient.UI.DiagnosisStatusFilter
    Private Const CONST_FILTER_CLASS_ARGS_KEY As String = "filterClass"

    Private Sub cbm_CommitDone(ByVal sender As Object, ByVal e As System.EventArgs)
        ReCalcShowCave()
        ' Parses as (uipGuid = Guid.Empty) = False, so the notify step runs only after a UIP has
        ' been launched.
        If uipGuid = Guid.Empty = False Then
            Dim uip As BaseUIP = PrireRel.CybeTor.Framework.Statics.UIPLinker.getUIP(uipGuid)
            ' If the linker no longer resolves the guid, the notification is skipped.
            If uip IsNot Nothing Then
                Dim fa As New FunctionArguments()
                uip.NotifyEnvironmentChange(fa)
            End If
        End If
    End Sub

    Private Delegate Sub CaveWarningDelegate()
    Private Sub HideCaveWarning()
        ' Off the label's thread, the same method is posted to the UI thread with BeginInvoke and
        ' runs again there; the caller returns before the label changes.
        If Me.LabelCaveWarning.InvokeRequired Then
            Me.LabelCaveWarning.BeginInvoke(New CaveWarningDelegate(AddressOf Me.HideCaveWarning))
            Return
        End If
        Me.LabelCaveWarning.Visible = False
    End Sub

    Private Sub ShowCaveWarning()
        If Me.LabelCaveWarning.InvokeRequired Then
            Me.LabelCaveWarning.BeginInvoke(New CaveWarningDelegate(AddressOf Me.ShowCaveWarning))
            Return
        End If
        Me.LabelCaveWarning.Visible = True
    End Sub

    ''' <summary>
    ''' Hides first, then shows on the first match. Example: diagnoses X (code "TMTAR07", excluded
    ''' by dsf) and Y (code "TMTAR07", included) leave the label visible because of Y. With cbm
    ''' Nothing the label stays hidden.
    ''' </summary>
    Private Sub ReCalcShowCave()
        HideCaveWarning()
        If cbm IsNot Nothing Then
            For Each d As PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem In cbm.Diagnoses
                If dsf.IsIncluded(d) Then
                    If d.SKSCode.Equals("TMTAR07") Then
                        ShowCaveWarning()
                        Return
                    End If
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Completion handler for the BackgroundWorker path; e.Result carries the patient passed
    ''' through by loadJournalThreaded.
    ''' </summary>
    Private Sub loadJournalThreadedDone(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        AddHandler cbm.CommitDone, AddressOf cbm_CommitDone

        Dim JF1 As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.InProgressFilter
        Dim JF2 As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.CompletedFilter
        Dim JF3 As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.InPlanningFilter
        Dim JF4 As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.CancelledFilter
        Dim HLF As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.HiddenLinesFilter
        Dim ErrorFilter As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.MarkedAsErrorFilter
        ' Cancelled and marked-as-error filters are still placed in the OR group below, but with
        ' Enabled set to False.
        HLF.ShowHiddenLines = False
        JF4.Enabled = False
        ErrorFilter.Enabled = False

        Dim fa = New PrireRel.CybeTor.Framework.FunctionArguments()
        fa.Add("patientObject", e.Result)

        ' An item must pass dsf, the hidden-lines filter and at least one of the status filters in
        ' the OR group.
        Dim filter As BM.IJournalItemFilter = New BM.JournalItemFilterAND()
        dsf = New Patient.UI.DiagnosisStatusFilter()
        filter.Add(dsf)
        filter.Add(HLF)
        filter.Add(New BM.JournalItemFilterOR().AddRange(New BM.IJournalItemFilter() {JF1, JF3, JF2, JF4, ErrorFilter}))
        fa.Add(CONST_FILTER_CLASS_ARGS_KEY, filter)

        Dim evt As PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs
        evt = New LaunchFunctionEventAgrs("M51_A", False, Nothing, fa)
        ' ViewPort makes the launched function render inside PanelViewPort; the returned guid is
        ' kept for notifications and the launch guard.
        evt.ViewPort = PanelViewPort
        uipGuid = PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(evt)
        ReCalcShowCave()

    End Sub

    Private Sub loadJournalThreaded(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Runs on the worker thread and only builds cbm; the patient is handed on unchanged as the
        ' result.
        cbm = PrireRel.CybeTor.Journal.BM.BusinessManagers.continuationBusinessManager(CType(e.Argument, PrireRel.Interfaces.IPatient))
        e.Result = e.Argument
    End Sub

    Private Sub GetJournalEntries(ByVal P As PatientObject)

        If uipGuid = Guid.Empty Then

            ' DoWork builds the manager off the UI thread, and RunWorkerCompleted then wires
            ' events and launches the UIP.
            Dim bgw = New System.ComponentModel.BackgroundWorker
            AddHandler bgw.RunWorkerCompleted, AddressOf loadJournalThreadedDone
            AddHandler bgw.DoWork, AddressOf loadJournalThreaded
            bgw.RunWorkerAsync(P)


        End If
    End Sub

    ''' <summary>
    ''' Synchronous form of GetJournalEntries, called from UpdateControl.
    ''' </summary>
    Private Sub GetJournalEntriesOriginal(ByVal P As PatientObject)

        If uipGuid = Guid.Empty Then

            cbm = PrireRel.CybeTor.Journal.BM.BusinessManagers.continuationBusinessManager(P)

            AddHandler cbm.CommitDone, AddressOf cbm_CommitDone

            Dim di As New ArrayList
            For Each dia As PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem In cbm.Diagnoses
                If dia.Status.SKScode.Equals("TMTABA01") Then
                    di.Add(dia)
                End If
            Next

            Dim JF1 As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.InProgressFilter
            Dim JF2 As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.CompletedFilter
            Dim JF3 As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.InPlanningFilter
            Dim JF4 As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.CancelledFilter
            Dim HLF As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.HiddenLinesFilter
            Dim ErrorFilter As New PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters.MarkedAsErrorFilter
            HLF.ShowHiddenLines = False
            JF4.Enabled = False
            ErrorFilter.Enabled = False

            Dim fa = New PrireRel.CybeTor.Framework.FunctionArguments()
            fa.Add("patientObject", P)

            Dim filter As BM.IJournalItemFilter = New BM.JournalItemFilterAND()
            dsf = New Patient.UI.DiagnosisStatusFilter()
            filter.Add(dsf)
            filter.Add(HLF)
            filter.Add(New BM.JournalItemFilterOR().AddRange(New BM.IJournalItemFilter() {JF1, JF3, JF2, JF4, ErrorFilter}))
            ' A fourth AND member, ImportedJournalFilter, which the threaded path does not add.
            filter.Add(New BM.Filters.ImportedJournalFilter())
            fa.Add(CONST_FILTER_CLASS_ARGS_KEY, filter)

            Dim evt As PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs
            evt = New LaunchFunctionEventAgrs("M51_A", False, Nothing, fa)
            evt.ViewPort = PanelViewPort
            uipGuid = PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(evt)
            ReCalcShowCave()
        End If

    End Sub

    ''' <summary>
    ''' Builds a DataFilterList of diagnosis exclusions and queries the entry manager by the
    ''' PatientId field rather than by P. It then sets the warning label, collates the entries and
    ''' fills CLV.
    ''' </summary>
    Private Sub GetJournalEntriesOLD(ByVal P As PatientObject)
        Dim EntryManager As PrireRel.Journal.JournalEntryManager = PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager

        Dim DFL As New DataFilterList()
        Dim filterH3 As New PrireRel.Journal.JournalEntryFilter()
        DFL.Add(filterH3)

        Dim f0155 As New SingleFieldNotFilter("diagKlassId", "TMTAR01")
        DFL.Add(f0155)

        ' Unlike the surrounding exclusions, this one requires a diagnosis status field value.
        Dim f06 As New SingleFieldFilter("diagStatusKlassId", "TMTABA01")
        DFL.Add(f06)

        DFL.Add(New SingleFieldNotFilter("diagKlassId", "TMTAR02"))
        DFL.Add(New SingleFieldNotFilter("diagKlassId", "TMTAR04"))
        DFL.Add(New SingleFieldNotFilter("diagKlassId", "TMTAR03"))
        DFL.Add(New SingleFieldNotFilter("diagKlassId", "TMTAR05"))
        DFL.Add(New SingleFieldNotFilter("diagKlassId", "TMTAR06"))

        Dim SymbolsExaminationExclude() As PrireRel.Journal.JournalSymbolObject
        SymbolsExaminationExclude = EntryManager.GetSymbolList(Journal.JournalHelper.CONST_SKS_TYPE_DIAGNOSE)
        ' Narrows the diagnose symbol list to those under the examination prefix; each one's
        ' ClassId is then excluded. The two blocks below repeat this for the cause and
        ' clinic-journal prefixes.
        SymbolsExaminationExclude = EntryManager.GetSymbolSubSection(SymbolsExaminationExclude, Journal.JournalHelper.CONST_EXAMINATION_SKSCODE_PREFIX, False)

        For Each Symbol As PrireRel.Journal.JournalSymbolObject In SymbolsExaminationExclude
            DFL.Add(New SingleFieldNotFilter("diagKlassId", Symbol.ClassId))
        Next

        ' Exclude Cause Symbols D01..
        Dim SymbolsCauseExclude() As PrireRel.Journal.JournalSymbolObject
        SymbolsCauseExclude = EntryManager.GetSymbolList(Journal.JournalHelper.CONST_SKS_TYPE_DIAGNOSE)
        SymbolsCauseExclude = EntryManager.GetSymbolSubSection(SymbolsCauseExclude, Journal.JournalHelper.CONST_ODONT_CAUSE_SKSCODE_PREFIX, False)

        For Each Symbol As PrireRel.Journal.JournalSymbolObject In SymbolsCauseExclude
            DFL.Add(New SingleFieldNotFilter("diagKlassId", Symbol.ClassId))
        Next

        ' Exclude Journal Symbols C..
        Dim SymbolsJouranlExclude() As PrireRel.Journal.JournalSymbolObject
        SymbolsJouranlExclude = EntryManager.GetSymbolList(Journal.JournalHelper.CONST_SKS_TYPE_DIAGNOSE)
        SymbolsJouranlExclude = EntryManager.GetSymbolSubSection(SymbolsJouranlExclude, Journal.JournalHelper.CONST_CLINIC_JOURNAL_SKSCODE_PREFIX, False)

        For Each Symbol As PrireRel.Journal.JournalSymbolObject In SymbolsJouranlExclude
            DFL.Add(New SingleFieldNotFilter("diagKlassId", Symbol.ClassId))
        Next
        ' Fill the dataset
        Dim Entries() As PrireRel.Journal.JournalEntryObject = EntryManager.GetData(CStr(PatientId), DFL)

        ' Hidden first, then shown if any returned entry has class id "TMTAR07"; a Nothing result
        ' leaves it hidden.
        LabelCaveWarning.Visible = False
        If Entries IsNot Nothing Then
            For Each E As PrireRel.Journal.JournalEntryObject In Entries
                If E.DiagnosisClassId = "TMTAR07" Then
                    LabelCaveWarning.Visible = True
                End If
            Next
        End If

        ' Entries are collated before populating so the list view gets the merged rows.
        Dim DataCollated() As PrireRel.Journal.JournalEntryObject = Journal.JournalHelper.CollateEntries(Entries)

        CLV.Populate(DataCollated, New PrireRel.Journal.Controls.JournalEntryViewFormat(EntryManager))

    End Sub

    Public Sub UpdateDataObject(ByRef P As PatientObject) Implements IPatientControl.UpdateDataObject
        If Not Main.IsRunning Then Return
        'Nothing to update
    End Sub

    Public Event ContentChangedEvent As EventHandler Implements IPatientControl.ContentChangedEvent

    Public Event RequestGlobalRefresh As EventHandler Implements IPatientControl.RequestGlobalRefresh

    ''' <summary>
    ''' Updates the patient id and enables the control, but unlike UpdateControl it neither
    ''' schedules a booking refresh nor loads the journal.
    ''' </summary>
    Public Sub DataObjectSynced(ByRef P As PatientObject) Implements IPatientControl.DataObjectSynced
        If Not Main.IsRunning Then Return

        Me.Enabled = True

        ControlBookingDay.DefaultPatientId = P.PatientId
        PatientId = P.PatientId

    End Sub

    Private Sub JEM_JournalEntriesNeedSyncEvent(ByVal Key As String) Handles JEM.DataOutOfSyncEvent
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Prints CLV under the current user's name with PatientId appended to the title; the title
        ' holds 0 if no patient has been supplied yet.
        Me.CLV.Print(PrireRel.Framework.Statics.TMCUser.UserName, "Behandlingskrævende tilstande for " & PatientId, Statics.LORVAFENConfiguration.PrinterPreviewLists, True)
    End Sub

#End Region
End Class
