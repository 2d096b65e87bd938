' Shows and edits a single patient record, and hosts that patient's journal views. The constructor
' finds every patient-aware child control, builds the menus, and either prepares a blank patient
' or loads the given one into the controls. Edits are pulled from the controls into P, validated,
' and saved through the patient data manager. A save can also record clinic departure and arrival
' events and, on archiving, change the status of future bookings. The journal tab launches its UIP
' lazily the first time it is opened; F6 cycles between the tooth-card, orto and continuation
' views, and F5 clears caches and refreshes. A CAVE tab with a blinking label appears and
' disappears with the CAVE state, and closing asks about unsaved journal input and missing future
' appointments.
Imports System.Drawing.Printing
Imports PrireRel.Framework
Imports PrireRel.Data

Imports System.Threading
Imports System.Timers
Imports System.ComponentModel

Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.Journal.BM
Imports PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters
Imports PrireRel.CybeTor.Journal.BM.Filters
Imports PrireRel.CybeTor.Journal.BM.Model
Imports PrireRel.CybeTor.Journal.BM.SCOR
Imports PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View

#If Not TestMode Then
Imports PrireRel.CybeTor.EdiPortal
#End If

''' <summary>
''' Through IFormPatient, callers can read the patient id and pick a tab. P, PatientIsNew, OldClinic
''' and OldIsArchived hold the state that Save compares and updates.
''' </summary>
Public Class FormPatient
    Implements IFormPatient

    ''' <summary>
    ''' Passing no patient opens the form for a new patient. Passing a patient opens that existing
    ''' record for editing.
    ''' </summary>
    Public Sub New(Optional ByVal patient As PrireRel.CybeTor.Patient.DL.PatientObject = Nothing)
        MyBase.New()

        ' When IsRunning is not True, nothing at all is set up, not even the designer components.
        If IsRunning = True Then
            'This call is required by the Windows Form Designer.
            InitializeComponent()

            ' P may still be Nothing at this point. The new-patient branch below replaces it, and
            ' the menu and control setup in between does not read it.
            P = patient

            ' PRIDANIA Adds
            Dim MI As New MenuItem("Scan til dokumentskab", AddressOf scanToDocument)
            ' Index 0 is the File menu. SetupMenu later inserts the save and print items at
            ' position 0, so this scan item ends up after them.
            Menu.MenuItems(0).MenuItems.Add(MI)

            If IsRunning = True Then

                log.Debug("----patient form init----")

                ' The cave icons takes the main form as constructor, in order to resolve a memory leak bug
                ControlPatientCAVE1.ParentFormForDispose = Me
                CLV.StatusMessageHandler = LORVAFENStatusMessageHandler
                ' The CAVE page must be the first page of TabMain in the designer. It is detached
                ' here and kept in TabPageCAVEHolder, and HandlesCAVEChanged puts it back in front
                ' whenever CAVE is set.
                TabPageCAVEHolder = CType(TabMain, TabControl).TabPages.Item(0)
                CType(TabMain, TabControl).TabPages.Remove(TabPageCAVEHolder)
                ' This runs after the CAVE page is detached, so the recursive search does not
                ' reach that page's controls. The loop below adds them by hand.
                PatientControls = GetPatientControls(Me)

                ' Only direct children of the CAVE page are checked, matched by interface name.
                ' Each match is cast to ControlPatientCAVE, so any other IPatientControl type
                ' placed directly on that page would make the cast throw.
                For Each C As Control In TabPageCAVEHolder.Controls
                    For i As Integer = 0 To UBound(C.GetType().GetInterfaces())
                        If C.GetType.GetInterfaces(i).Name.Equals(GetType(PrireRel.CybeTor.Patient.UI.IPatientControl).Name) Then
                            PatientControls.Add(C)
                            AddHandler CType(C, PrireRel.CybeTor.Patient.UI.ControlPatientCAVE).CAVEChanged, AddressOf HandlesCAVEChanged
                        End If
                    Next
                Next
                ' Handlers are attached only once every control, including the CAVE ones, is in
                ' PatientControls. Otherwise some controls would never report changes.
                HandleControls(True)

                ' The plugin menu and the EDI menu are each inserted in front of the last
                ' top-level menu, so they land after File, View and any other menus already
                ' present.
                SetupPluginsMenu(Me.Menu)

                ' Setup EDI/Ortoplan menu
                SetupEdiPortalMenu(Me.Menu)

                PatientIsSaved = False
                ToggleJournalSentDateBox()
                ' The setter calls RecalcTitle only when the flag actually changes.
                FormHasChanged = False

                Me.Width = 1024
                Me.Height = 699

                ' SetupMenu must run before PatientIsNew is set, because the PatientIsNew setter
                ' looks up the PRIDANIA items that SetupMenu creates.
                SetupMenu()

                ' For a new patient, OldClinic is Nothing. The first save that sets a clinic
                ' therefore records only an arrival event, with the text about no previously known
                ' clinic.
                If (P Is Nothing) Then
                    PatientIsNew = True
                    P = New PrireRel.CybeTor.Patient.DL.PatientObject
                    P.ManualEditingAllowed = True
                    P.HasNemSMS = False
                    P.HasDigitalPost = False
                    ' PatientIsNew is already True here, so the title becomes
                    ' CONST_NEW_PATIENT_TEXT and P's name fields are not read.
                    RecalcTitle()
                    OldClinic = Nothing
                    OldIsArchived = False
                    ControlPatientRecord.ControlPatientRecordGeneralInfo1.PrepareControlForNewPatient()
                Else
                    ' OldIsArchived and OldClinic are snapshots that Save compares against.
                    ' UpdateControls fills the controls from P, then DataObjectSynced marks that
                    ' state as the clean baseline.
                    PatientIsNew = False
                    OldIsArchived = P.IsArchived
                    OldClinic = P.PreferredDentalClinicid
                    UpdateControls()
                    DataObjectSynced()
                End If

                ' Only existing patients get a journal view mode here. For a new patient, Save
                ' attaches the tooth-card and orto handlers after the first successful create.
                If Not PatientIsNew Then

                    ' A configuration flag decides the starting view. Each Switch method does
                    ' nothing when the requested mode is already active.
                    If Statics.LORVAFENConfiguration.JournalShowOrtoOverview Then
                        SwitchToOrtoMode()
                    Else
                        SwithToToothCardMode()
                    End If
                    ' The orto handler is registered here for existing patients. For new patients,
                    ' Save registers it after the first create.
                    addOrtoStatusRefreshHandler()
                End If

                log_state = "Patient"
                Try
                    ' Because this uses And rather than AndAlso, the log_units lookup runs even
                    ' when Info logging is off. Any exception from it is logged and swallowed, so
                    ' opening the form is never stopped by it.
                    If log.IsInfoEnabled And (log_units.Item("FormPatient") IsNot Nothing) Then
                        Dim TS As TimeSpan = Now.Subtract(CDate(log_units.Item("FormPatient")))
                        ' TotalMilliseconds covers the whole span, so an opening time of
                        ' 2.3 seconds is logged as 2300.
                        log.Debug(log_state & ",FormPatient->Open," & CLng(TS.TotalMilliseconds))
                    End If
                Catch ex As Exception
                    log.Error("Error trying to get do 'log_state' logic ", ex)
                End Try

                TabMain.BringToFront()

                ' JEDM is set only now, so the RefreshAll call made by SwithToToothCardMode above
                ' found it Nothing and returned without loading anything.
                JEDM = DataManagerFactory.JournalEntryDataManager
                ' This event is shared across the whole application and fires for every patient's
                ' SCOR registration. SCORRegCreated filters the calls down to this patient.
                AddHandler PrireRel.Journal.JournalEntryManager.SCORRegistrationCreated, AddressOf SCORRegCreated

            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles the yellow-note click on the tooth card. It shows the note dialog and writes the
    ''' note back only if the dialog was not cancelled and returned a note. It marks the form
    ''' changed and refreshes both note icons only when the text actually differs; for example,
    ''' "abc" edited to "abc " counts as a change.
    ''' </summary>
    Private Sub OnClickToothCardYellowNote()

        If Not (P Is Nothing) Then  ' Also check on journal once launched !!!!
            Dim F As New FormYellowNote(ControlPatientRecord.ControlPatientRecordGeneralInfo1.Note)
            Dim noteBefore As String = ControlPatientRecord.ControlPatientRecordGeneralInfo1.Note
            If (F.ShowNote <> DialogResult.Cancel) Then
                Dim note As String = F.GetNote
                If note IsNot Nothing Then
                    ControlPatientRecord.ControlPatientRecordGeneralInfo1.Note = note
                    If Not (noteBefore.Equals(F.GetNote.ToString)) Then
                        FormHasChanged = True
                        ControlPatientRecord.ControlPatientRecordGeneralInfo1.DetermineYellowNotePicture()
                        DetermineYellowNotePictureOnToothCard()
                    End If
                End If
            End If
        End If
    End Sub

    Private _PatientIsNew As Boolean = False
    ''' <summary>
    ''' Setting this flag also enables or disables the three PRIDANIA view items: disabled for a new
    ''' patient, enabled once the patient exists. The items must already exist, which is why
    ''' SetupMenu runs first.
    ''' </summary>
    Private Property PatientIsNew() As Boolean
        Get
            Return _PatientIsNew
        End Get
        Set(ByVal value As Boolean)

            _PatientIsNew = value

            ' Menu.MenuItems(1) is the view menu that holds the PRIDANIA items.
            For Each M As MenuItem In Menu.MenuItems(1).MenuItems

                ' The PRIDANIA items are found by their exact menu text, so renaming them in SetupMenu
                ' breaks this. Enabled here follows only PatientIsNew, independent of the
                ' EnablePRIDANIA keyword that SetupMenu applies.
                If ((M.Text = "PRIDANIA Patient Data") Or (M.Text = "PRIDANIA Fakturaoversigt") Or (M.Text = "PRIDANIA Ny Faktura")) Then
                    M.Enabled = Not value
                End If

            Next
        End Set
    End Property

    ''' <summary>
    ''' The economy tab is enabled only while this flag is True. Setting the same value again does
    ''' nothing.
    ''' </summary>
    Private Property PatientIsSaved() As Boolean
        Get
            Return _PatientIsSaved
        End Get
        Set(ByVal value As Boolean)
            If value <> _PatientIsSaved Then
                _PatientIsSaved = value
                If value Then
                    TabPageEconomy.Enabled = True
                Else
                    TabPageEconomy.Enabled = False
                End If
            End If
        End Set
    End Property

#Region " Constants "
    ''' <summary>
    ''' RecalcTitle uses this as the window title for an unsaved patient and appends " (rettet)"
    ''' when there are edits.
    ''' </summary>
    Public Const CONST_NEW_PATIENT_TEXT As String = "Ny patient"
#End Region

#Region " Private class variables "

    Private _PatientState As Integer ' As PatientState
    ''' <summary>
    ''' ValidatePatient uses this to check the CPR date part and the full CPR check.
    ''' </summary>
    Private Validator As Validator = New Validator()
    ''' <summary>
    ''' P is the one patient object that every patient control reads from (UpdateControl) and writes
    ''' into (UpdateDataObject). After a save it is replaced by the object that Create or Update
    ''' returns.
    ''' </summary>
    Private P As PrireRel.CybeTor.Patient.DL.PatientObject
    Private _PatientIsSaved As Boolean = False
    Private _PatientList As ArrayList = Nothing
    ''' <summary>
    ''' The patient controls are kept in discovery order: nested controls depth-first, with the CAVE
    ''' page's controls at the end. That order decides which control writes last in UpdatePatient.
    ''' </summary>
    Private PatientControls As ArrayList = New ArrayList
    ''' <summary>
    ''' Holds the CAVE page while it is detached from TabMain, so it can be reinserted without being
    ''' rebuilt.
    ''' </summary>
    Friend WithEvents TabPageCAVEHolder As TabPage
    ''' <summary>
    ''' Receives one timing line each time the journal tab is loaded.
    ''' </summary>
    Private Shared PerformanceLog As log4net.ILog = log4net.LogManager.GetLogger("Performance")
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
#End Region

    ''' <summary>
    ''' The tooth card is created once and reused. Mode switches only take it out of
    ''' PanelJournalToothCard and put it back; Controls.Clear does not dispose it.
    ''' </summary>
    Private ctrlJournalToothCard As ControlToothCard = New ControlToothCard()

    ''' <summary>
    ''' UpdateUI sets this flag and RefreshTimer_Elapsed clears it.
    ''' </summary>
    Private GUINeedRefresh As Boolean = False
    Private WithEvents RefreshTimer As System.Timers.Timer

    Private Const TOOTHCARD_UPDATE_INTERVAL As Double = 60000 '1 minut

    ''' <summary>
    ''' continuationBusinessManager for this Patient
    ''' </summary>
    ''' <remarks></remarks>
    Private cbm As ContinuationBusinessManager

    ''' <summary>
    ''' Hash table of IdType->List of ConfigList's
    ''' </summary>
    ''' <remarks></remarks>
    Private toShow As Hashtable = New Hashtable()

    '===============================================
    ' Holds a current intervention type->status
    '===============================================
    Private _matchingInterventions As Hashtable = New Hashtable()

#Region "KOR"
    '===============================================
    ' track the current Intervention item
    '===============================================
    Private currentIntervention As InterventionItem = Nothing

    '===============================================
    'Holds a reference to the current question panel
    '===============================================
    Private qPanel As QuestionsPanel = Nothing

    '===============================================
    'Counter that help us count how long the blinking of 
    'the cave label should last
    '===============================================
    Private CaveCounter As Integer = 0

#End Region

    ''' <summary>
    ''' panelselector cycles through ToothCard, then Orto, then Continuation, then back to
    ''' ToothCard. None is the value before any mode is chosen, and it leads to ToothCard.
    ''' </summary>
    Enum JournalViewModes
        None = 0
        ToothCard = 1
        Orto = 2
        Continuation = 3
    End Enum

    Enum PatientState
        Edit = 0
        [New] = 1
    End Enum

    ''' <summary>
    ''' JEDM is Nothing until the end of the constructor. RefreshAll does nothing while it is
    ''' Nothing.
    ''' </summary>
    Private WithEvents JEDM As PrireRel.Journal.JournalEntryManager

#Region " Journal filtersetup "

    ''' <summary>
    ''' The journal filters are Nothing until InitializeFilters runs, either on the first journal
    ''' tab load or when the orto view is launched. That is why the quick-schema and F5 code check
    ''' _CancelledFilter before using it.
    ''' </summary>
    Private _InProgressFilter As InProgressFilter
    Private _CompletedFilter As CompletedFilter
    Private _InPlanningFilter As InPlanningFilter
    Private _CancelledFilter As CancelledFilter
    Private _HiddenLinesFilter As HiddenLinesFilter
    Private _MarkedAsErrorFilter As MarkedAsErrorFilter

#End Region

    Structure Schemas
        Dim SKSKode As String
        Dim Value As String
    End Structure

    ''' <summary>
    ''' Escapes text for XML. Nothing is returned unchanged. An apostrophe is replaced only when it
    ''' is the whole string, so "it's" keeps its apostrophe.
    ''' </summary>
    Private Overloads Function EscapeChars(ByVal myStr As String) As String
        If Not myStr Is Nothing Then
            ' "&" must be replaced first; done later it would turn the "&lt;" produced below into
            ' "&amp;lt;". Example: "a<b & c" becomes "a&lt;b &amp; c".
            myStr = myStr.Replace("&", "&amp;")
            myStr = myStr.Replace("<", "&lt;")
            myStr = myStr.Replace(">", "&gt;")
            If (myStr.Equals("'")) Then
                myStr = "&apos;"
            End If
            myStr = myStr.Replace("""", "&quot;")
        End If
        Return myStr
    End Function

    ''' <summary>
    ''' Normalises line breaks. First every CRLF becomes LF, then every LF becomes CRLF, so existing
    ''' CRLFs are not doubled. For example, "a" CRLF "b" LF "c" becomes "a" CRLF "b" CRLF "c".
    ''' </summary>
    Private Overloads Sub ReplaceXMLLineBreaks(ByRef obj As Control)
        obj.Text = obj.Text.Replace(ChrW(13) & ChrW(10), ChrW(10))
        obj.Text = obj.Text.Replace(ChrW(10), ChrW(13) & ChrW(10))
    End Sub

    Private Sub ToggleJournalSentDateBox()
    End Sub

    ''' <summary>
    ''' These two handlers have event signatures so menu Click events can call the parameterless
    ''' public print methods.
    ''' </summary>
    Private Sub PrintPatientData(ByVal sender As Object, ByVal e As System.EventArgs)
        PrintPatientData()
    End Sub

    Private Sub PrintPatientJournal(ByVal sender As Object, ByVal e As System.EventArgs)
        PrintPatientJournal()
    End Sub

    ''' <summary>
    ''' Prints only this patient, passing the "patientPrintingTemplate" keyword to PrintManager as
    ''' the template.
    ''' </summary>
    Public Sub PrintPatientData()
        Dim pm As New PrintManager
        Dim toPrint As New ArrayList

        toPrint.Add(P)
        pm.PrintData(toPrint, New PatientPrintDataGenerator, DataManagerFactory.KeywordDataManager.GetKeyword("patientPrintingTemplate"))

    End Sub

    ''' <summary>
    ''' Builds the print XML from P through PatientPrintDataGenerator, with a progress form sized
    ''' for one item, then hands the XML to PrintHelper.PrintJournal. Before that, the cbm field is
    ''' set to this patient's business manager.
    ''' </summary>
    Public Sub PrintPatientJournal()
        Dim toPrint As New ArrayList
        cbm = BusinessManagers.continuationBusinessManager(P)
        toPrint.Add(P)
        Dim F As FormProgress = New FormProgress
        F.SetProgress(0, toPrint.Count, 0, "Klargører data til print")
        Dim doc As Xml.XmlDocument = (New PatientPrintDataGenerator).PrepareDataForPrint(toPrint, F)
        Printing.PrintHelper.PrintJournal(P, doc, Nothing, Nothing)

    End Sub


    ''' <summary>
    ''' Asks for confirmation first. It then prints two templates found by item name in the printing
    ''' keyword; a missing template shows a warning and the next step still runs. Finally it
    ''' launches UIP M4040_3 with the patient and closes it at once, and the completion message
    ''' appears only after all of that.
    ''' </summary>
    Public Sub PrintPatientJournalAll()
        Dim r As DialogResult = System.Windows.Forms.MessageBox.Show("Dette kommer måske til at tage lang tid. Ønsker du at forsætte?", "Print journal samlet", MessageBoxButtons.YesNo)
        If r = DialogResult.No Then
            Exit Sub
        End If

        Dim pm As New PrintManager()
        Dim toPrint As New ArrayList
        cbm = BusinessManagers.continuationBusinessManager(P)
        toPrint.Add(P)
        Dim keywordMgr As PrireRel.General.KeywordManager = DataManagerFactory.KeywordDataManager
        Dim templateKeyword As PrireRel.General.Keyword = keywordMgr.GetKeyword("patientPrintingTemplate")
        Dim template As String = templateKeyword.GetItemValue("Patient stamkort")
        If Not String.IsNullOrEmpty(template) Then
            pm.PrintData(toPrint, New PatientPrintDataGenerator, template, False, False)
        Else
            System.Windows.Forms.MessageBox.Show("Advarsel: Kunne ikke finde skabelonen til patientstamkort")
        End If

        template = templateKeyword.GetItemValue("Patientstatusoversigt")
        If Not String.IsNullOrEmpty(template) Then
            pm.PrintData(toPrint, New PatientPrintDataGenerator, template, False, False)
        Else
            System.Windows.Forms.MessageBox.Show("Advarsel: Kunne ikke finde skabelonen til patientstatusoversigt")
        End If

        Dim args As FunctionArguments = New FunctionArguments
        args("patientObject") = P
        Dim ev As LaunchFunctionEventAgrs = New LaunchFunctionEventAgrs("M4040_3", args)
        ' LaunchUIP returns the UIP's guid, which is the only handle available for looking the UIP
        ' up again to close it.
        Dim launchedGuid As Guid = Framework.Statics.UIPLinker.LaunchUIP(ev)
        Framework.Statics.UIPLinker.getUIP(launchedGuid).Close()

        System.Windows.Forms.MessageBox.Show("Udskrift af den samlede journal er færdig.")

    End Sub

    ''' <summary>
    ''' The GlobalSettings item "HenvisningsVersion" is compared in lower case. So "NyVersion" also
    ''' selects the M601 path, which gets a patient object fetched by id and originatedFrom 3. Any
    ''' other value uses the event-based referral.
    ''' </summary>
    Public Sub HenvisPatient(ByVal Sender As Object, ByVal e As System.EventArgs)
        Dim ogV601 As Boolean
        If (DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("HenvisningsVersion").ToLower = "nyversion") Then
            ogV601 = True
        Else
            ogV601 = False
            ogV601 = False
        End If
        If ogV601 Then

            Dim functionArgs As FunctionArguments = New FunctionArguments
            functionArgs.Add("patientObject", Framework.Statics.UIPLinker.GetPatient(P.PatientId))
            functionArgs.Add("originatedFrom", 3)
            Dim ev As LaunchFunctionEventAgrs = New LaunchFunctionEventAgrs("M601", functionArgs)
            Framework.Statics.UIPLinker.LaunchUIP(ev)

        Else
            HenvisPatientViaHaendelser(Sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Creates a referral event on a clinic chosen in the shared clinic dialog, which is switched
    ''' to single selection first. The proposed message names the current user and, if one is
    ''' configured, the default clinic, and the user can edit it. An empty message, which is also
    ''' what InputBox returns on Cancel, means nothing is created.
    ''' </summary>
    Public Sub HenvisPatientViaHaendelser(ByVal Sender As Object, ByVal e As System.EventArgs)
        Statics.LORVAFENClinics.MultiSelect = False
        If Statics.LORVAFENClinics.ShowDialog = DialogResult.OK Then
            Dim pe As New PrireRel.General.PatientEventObject()
            pe.ClinicId = Statics.LORVAFENClinics.SelectedClinic.ClinicId
            pe.EntityId = PatientId
            pe.Type = PrireRel.General.PatientEventObject.EventType.henvisning
            pe.Archived = False
            pe.CurrentStateDate = Now
            pe.TimeStamp = Now
            pe.CurrentStateUserName = PrireRel.Framework.Statics.TMCUser.UserName
            pe.CurrentStateText = "Henvisning fra " & PrireRel.Framework.Statics.TMCUser.Name

            If (Not Statics.LORVAFENConfiguration.GetDefaultClinic Is Nothing) Then
                If Statics.LORVAFENConfiguration.GetDefaultClinic.Name <> "" Then
                    pe.CurrentStateText &= " på " & Statics.LORVAFENConfiguration.GetDefaultClinic.Name
                End If
            End If

            pe.CurrentStateText = InputBox("Besked", "Besked på henvisning", pe.CurrentStateText)
            If pe.CurrentStateText <> "" Then
                DataManagerFactory.PatientEventDataManager.Create(pe)
                MsgBox("Henvisning oprettet som hændelse på klinik " & Statics.LORVAFENClinics.SelectedClinic.Name)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up invoice patient info by CPR. If none is found, M0030 is launched without that
    ''' argument rather than stopped.
    ''' </summary>
    Public Sub CreateNewPRIDANIAInvoice(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim args As New FunctionArguments
        Dim invoicePatientInfoObject As Invoice.DL.InvoicePatientInfoObject = Invoice.UI.InvoiceOverview.InvoiceOverviewUIP.GetPatientInfoObjectByCpr(P.Cpr)
        If Not invoicePatientInfoObject Is Nothing Then
            args.Add("invoicePatientInfoObject", invoicePatientInfoObject)
        End If
        Dim ev As New LaunchFunctionEventAgrs("M0030", args)
        Framework.Statics.UIPLinker.LaunchUIP(ev)
    End Sub

    ''' <summary>
    ''' Unlike the overview and new-invoice handlers, this passes the CPR lookup result even when it
    ''' is Nothing.
    ''' </summary>
    Public Sub ShowPRIDANIAPatientData(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim functionArgs As FunctionArguments = New FunctionArguments
        functionArgs.Add("invoicePatientInfoObject", Invoice.UI.InvoiceOverview.InvoiceOverviewUIP.GetPatientInfoObjectByCpr(P.Cpr))
        Dim ev As LaunchFunctionEventAgrs = New LaunchFunctionEventAgrs("M0010", functionArgs)
        Framework.Statics.UIPLinker.LaunchUIP(ev)

    End Sub

    ''' <summary>
    ''' Two guards run in order: no patient object, then no invoice info found. Either one shows a
    ''' message and launches nothing.
    ''' </summary>
    Public Sub ShowPRIDANIAInvoiceOverview(ByVal sender As Object, ByVal e As System.EventArgs)
        If P Is Nothing Then
            MessageBox.Show("Patienten er ikke gemt.")
            Exit Sub
        End If

        ' Load or create patientinfoobject for invoice
        Dim invoicePatientInfoObject As Invoice.DL.InvoicePatientInfoObject = Invoice.UI.InvoiceOverview.InvoiceOverviewUIP.GetPatientInfoObjectByCpr(P.Cpr)

        If invoicePatientInfoObject Is Nothing Then
            MessageBox.Show("Kunne ikke hente eller oprette faktura patient info.")
            Exit Sub
        End If

        Dim args As New FunctionArguments
        args.Add("invoicePatientInfoObject", invoicePatientInfoObject)

        Dim ev As New LaunchFunctionEventAgrs("M0020", args)
        Framework.Statics.UIPLinker.LaunchUIP(ev)

    End Sub

    ''' <summary>
    ''' Opens UIP M160 with the in-memory P, including any unsaved edits.
    ''' </summary>
    Public Sub ShowMedicine(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim args As New FunctionArguments
        args.Add("patientObject", P)
        Dim ev As New LaunchFunctionEventAgrs("M160", args)
        Framework.Statics.UIPLinker.LaunchUIP(ev)

    End Sub

#Region " Journal "
    ''' <summary>
    ''' Reloads the patient from storage by PatientId, so the new journal is created for the stored
    ''' record, not the edited copy.
    ''' </summary>
    Public Sub OpretNyJournal(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pat As PrireRel.CybeTor.Patient.DL.PatientObject = PrireRel.CybeTor.Patient.BM.PatientHelper.GetPatient(PatientId)
        If Not pat Is Nothing Then
            JournalUtils.OpretNyJournal(pat.PatientId)
        Else
            MsgBox("patient ikke fundet!")
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Moves focus to the first tab stop after ControlPatientRecord, searching nested controls and
    ''' wrapping around. If nothing can take focus, ControlPatientRecord itself becomes active.
    ''' </summary>
    Private Sub FormPatient_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If SelectNextControl(ControlPatientRecord, True, True, True, True) Then
            log.Debug("Current focus is at: " & ActiveControl.GetType.Name)
            Exit Sub
        End If

        ActiveControl = ControlPatientRecord
    End Sub

    ''' <summary>
    ''' Pushes P into every patient control, then brings the tooth card's yellow-note icon in line
    ''' with the note that was just loaded.
    ''' </summary>
    Private Sub UpdateControls()
        Dim c As PrireRel.CybeTor.Patient.UI.IPatientControl
        For Each c In PatientControls
            c.UpdateControl(P)
        Next c

        DetermineYellowNotePictureOnToothCard()

    End Sub

    ''' <summary>
    ''' Dashes and surrounding spaces are removed first. A 10-character value whose first two digits
    ''' parse to 61 or more counts as temporary. For example, "610190-1234" gives day 61 and returns
    ''' True; "010190-1234" gives day 1 and returns False; a 9-digit value returns False.
    ''' </summary>
    Private Function IsTemporaryCpr(Cpr As String) As Boolean
        If Not String.IsNullOrEmpty(Cpr) Then
            Cpr = Cpr.Trim.Replace("-", "")
        End If
        If Cpr IsNot Nothing AndAlso Cpr.Length = 10 Then
            Dim day As Integer
            If Integer.TryParse(Cpr.Substring(0, 2), day) Then
                If day >= 61 Then
                    Return True
                End If
            End If
        End If
        Return False

    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message. The CPR checks are
    ''' skipped in one case only: an existing, previously unarchived patient with a temporary CPR
    ''' that is being archived now. After the CPR comes the required status, then the e-mail shape.
    ''' </summary>
    Private Function ValidatePatient() As Boolean
        Dim pat As PrireRel.CybeTor.Patient.DL.PatientObject = P

        If IsTemporaryCpr(pat.Cpr) And Not PatientIsNew And Not OldIsArchived And pat.IsArchived Then
            log.DebugFormat("Skipping validation of cpr {0} on existing patient. Because cpr is detected as temporary and patient archive status is changing from false to true.", pat.Cpr)
        Else
            Dim CPR As String = pat.Cpr.Replace("-", "")

            ' After dashes are removed, the CPR must be exactly 10 characters and numeric. For
            ' example, "010190-1234" becomes "0101901234" and passes this step.
            If CPR.Length <> 10 OrElse Not IsNumeric(CPR) Then
                Framework.Statics.MessageHandler.ShowMessage("CPR må kun bestå af tal og skal være præcis 10 cifre langt", "Fejl i ny patient", MessageBoxIcon.Error)
                Return False
            End If

            If Not Validator.IsCprDatePartValid(pat.Cpr) Then
                Framework.Statics.MessageHandler.ShowMessage("CPR skal starte med en dato, f.eks. 090798", "Fejl i ny patient", MessageBoxIcon.Error)
                Return False
            ElseIf Not Validator.IsCprValid(pat.Cpr) AndAlso PatientIsNew Then
                If MsgBox("CPR nummeret er ikke korrekt. Er dette acceptabelt?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical) <> MsgBoxResult.Yes Then
                    Return False
                End If
            End If
        End If

        ' Because of ElseIf, the e-mail is checked only when a status is present. In VB, comparing
        ' a string with Nothing treats Nothing as "", so both a missing and an empty e-mail skip
        ' the check.
        If pat.PatientStatus Is Nothing Then
            Framework.Statics.MessageHandler.ShowMessage("Mangler patient status!", "Fejl i ny patient", MessageBoxIcon.Error)
            Return False
        ElseIf pat.Email <> Nothing AndAlso pat.Email.Length > 0 Then
            Dim AtIndex As Integer = pat.Email.IndexOf("@")
            Dim DotIndex As Integer = pat.Email.LastIndexOf(".")

            If AtIndex < 1 OrElse pat.Email.LastIndexOf("@") <> AtIndex OrElse AtIndex > DotIndex OrElse DotIndex + 1 = pat.Email.Length OrElse AtIndex + 1 = DotIndex Then

                Framework.Statics.MessageHandler.ShowMessage("E-mail skal indeholde ét @ og mindst et . efter @. F.eks. minmail@tele.dk", "Fejl i ny patient", MessageBoxIcon.Error)
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Raised by any patient control on edit. It marks the form dirty and refreshes the tooth-card
    ''' note icon, because the note may be what changed.
    ''' </summary>
    Private Sub HandleContentChangedEvent(ByVal Sender As Object, ByVal e As System.EventArgs)
        FormHasChanged = True
        DetermineYellowNotePictureOnToothCard()
    End Sub

    ''' <summary>
    ''' In VB, Nothing = "" is True, so a note that is Nothing also counts as no note.
    ''' </summary>
    Private Sub DetermineYellowNotePictureOnToothCard()
        If (Not ControlPatientRecord.ControlPatientRecordGeneralInfo1.Note = "") Then
            ctrlJournalToothCard.HasYellowNote = True
        Else
            ctrlJournalToothCard.HasYellowNote = False
        End If
    End Sub


    ''' <summary>
    ''' Lets one control make the whole form re-read itself. All controls write into P, then all are
    ''' refilled from P. Handlers are detached during the refill, so events raised by controls while
    ''' being refilled reach no form handler.
    ''' </summary>
    Private Sub HandleRequestGlobalRefresh(ByVal Sender As Object, ByVal e As System.EventArgs)

        FormHasChanged = True

        UpdatePatient()

        'Remove the handlers to insure that they are not handlers more than once.
        HandleControls(False)

        'Update the view with data from the PatientObject
        UpdateControls()

        'Add the handlers to insure that all the other controls will alert the upperclass of changes made
        HandleControls(True)
    End Sub

    ''' <summary>
    ''' True attaches both handlers to every control and False detaches them. Two True calls in a
    ''' row would attach them twice, so calls must stay paired as in HandleRequestGlobalRefresh.
    ''' </summary>
    Private Sub HandleControls(ByVal value As Boolean)
        Dim c As PrireRel.CybeTor.Patient.UI.IPatientControl
        For Each c In PatientControls
            If value = True Then
                AddHandler c.RequestGlobalRefresh, AddressOf HandleRequestGlobalRefresh
                AddHandler c.ContentChangedEvent, AddressOf HandleContentChangedEvent
            Else
                RemoveHandler c.RequestGlobalRefresh, AddressOf HandleRequestGlobalRefresh
                RemoveHandler c.ContentChangedEvent, AddressOf HandleContentChangedEvent
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each control writes its fields into P in PatientControls order. If two controls write the
    ''' same field, the later one wins.
    ''' </summary>
    Private Sub UpdatePatient()
        Dim c As PrireRel.CybeTor.Patient.UI.IPatientControl
        For Each c In PatientControls
            c.UpdateDataObject(P)
        Next
    End Sub

    ''' <summary>
    ''' Tells every control that P now matches the stored state, then clears the dirty flag. Save
    ''' and the constructor call it only after P is final.
    ''' </summary>
    Private Sub DataObjectSynced()
        Dim c As PrireRel.CybeTor.Patient.UI.IPatientControl
        For Each c In PatientControls
            c.DataObjectSynced(P)
        Next
        FormHasChanged = False
    End Sub

    Dim CaveLabel As Label
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so CaveLabelUpdate can change the
    ''' label's colours directly.
    ''' </summary>
    Dim CaveThreadTicker As System.Windows.Forms.Timer

    ''' <summary>
    ''' Each tick swaps the fore and back colours. The interval is set before the swap, so the
    ''' red-background phase lasts 1000 ms and the red-text phase 250 ms. Ticks with counters 0 to 8
    ''' swap, nine swaps in all. The tenth tick leaves white text on red, resets the counter, then
    ''' stops and disposes the timer.
    ''' </summary>
    Private Sub CaveLabelUpdate(ByVal Sender As Object, ByVal E As EventArgs)
        Dim col As Color

        If (CaveCounter < 9) Then
            If (Not (CaveLabel Is Nothing)) Then
                If (CaveLabel.ForeColor.Equals(Color.Red)) Then
                    CaveThreadTicker.Interval = 1000
                Else
                    CaveThreadTicker.Interval = 250
                End If

                col = CaveLabel.ForeColor
                CaveLabel.ForeColor = CaveLabel.BackColor
                CaveLabel.BackColor = col
            End If

            CaveCounter += 1

        Else
            If (Not (CaveLabel Is Nothing)) Then
                CaveLabel.ForeColor = Color.White
                CaveLabel.BackColor = Color.Red
            End If

            CaveCounter = 0
            CaveThreadTicker.Stop()

            RemoveHandler CaveThreadTicker.Tick, AddressOf CaveLabelUpdate
            CaveThreadTicker.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Runs only when the label is not already on the form, so repeated CAVE notifications do not
    ''' add a second label or timer. The label is docked at the top, 30 pixels high, and starts as
    ''' red text.
    ''' </summary>
    Private Sub StartCaveBlinker()
        If (Not (Controls.Contains(CaveLabel))) Then
            CaveLabel = New Label()
            CaveLabel.Text = "CAVE"
            CaveLabel.ForeColor = Color.Red
            CaveLabel.Font = New Font("Arial", 16, FontStyle.Bold)
            CaveLabel.TextAlign = ContentAlignment.MiddleCenter
            CaveLabel.Dock = DockStyle.Top
            CaveLabel.Height = 30


            Controls.Add(CaveLabel)

            CaveThreadTicker = New System.Windows.Forms.Timer
            CaveThreadTicker.Interval = 1000

            AddHandler CaveThreadTicker.Tick, AddressOf CaveLabelUpdate
            CaveThreadTicker.Start()

        End If


    End Sub

    ''' <summary>
    ''' Removes and disposes the label and stops the timer, even if the blink sequence is still
    ''' running. Setting CaveLabel to Nothing lets StartCaveBlinker build a new one next time.
    ''' </summary>
    Private Sub StopCaveBlinker()

        If (Not (CaveLabel Is Nothing)) Then
            Controls.Remove(CaveLabel)

            CaveLabel.Dispose()
            CaveLabel = Nothing
            CaveThreadTicker.Stop()

            RemoveHandler CaveThreadTicker.Tick, AddressOf CaveLabelUpdate
            CaveThreadTicker.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' If CAVE is set and the page is already shown, nothing happens. Setting CAVE rebuilds the tab
    ''' list so the CAVE page comes first, then restores the previous selection or selects the CAVE
    ''' page when forced, and starts the blinker. Clearing CAVE stops the blinker, removes the page,
    ''' and reselects the previous tab if it still exists.
    ''' </summary>
    Private Sub HandlesCAVEChanged(ByVal CAVE As Boolean, ByVal ForceSelectCavePage As Boolean)
        If CAVE And TabMain.TabPages.Contains(TabPageCAVEHolder) Then

        Else
            ' Layout is suspended so that clearing and re-adding every tab page triggers one
            ' layout pass instead of one per page.
            TabMain.SuspendLayout()
            If (CAVE = True) Then
                Dim T As TabPage = (CType(TabMain, TabControl).SelectedTab)
                Dim newtabs As ArrayList = New ArrayList

                For Each x As TabPage In CType(TabMain, TabControl).TabPages
                    newtabs.Add(x)
                Next
                CType(TabMain, TabControl).TabPages.Clear()
                CType(TabMain, TabControl).TabPages.Add(TabPageCAVEHolder)

                For Each y As TabPage In newtabs
                    CType(TabMain, TabControl).TabPages.Add(y)
                Next
                If ForceSelectCavePage Then
                    CType(TabMain, TabControl).SelectedTab = TabPageCAVEHolder
                Else
                    CType(TabMain, TabControl).SelectedTab = T
                End If

                StartCaveBlinker()

            Else
                StopCaveBlinker()
                Dim tab As TabPage = CType(TabMain, TabControl).SelectedTab

                CType(TabMain, TabControl).TabPages.Remove(TabPageCAVEHolder)

                If CType(TabMain, TabControl).TabPages.Contains(tab) Then
                    CType(TabMain, TabControl).SelectedTab = tab
                End If


            End If
            TabMain.ResumeLayout()
        End If

    End Sub


#Region "ControlToothCard event handlers"


    ''' <summary>
    ''' Copies the tooth card's check boxes onto the filter instances. ShowStopped drives the
    ''' completed filter, and ShowHiddenLines sets a property rather than Enabled. The handler is
    ''' attached only after InitializeFilters, so the filters exist when it runs.
    ''' </summary>
    Public Sub FilterSettingsChanged(ByVal Sender As Object, ByVal ShowPlanned As Boolean, ByVal ShowInPogress As Boolean, ByVal ShowCancelled As Boolean, ByVal ShowStopped As Boolean, ByVal ShowHiddenLines As Boolean, ByVal ShowMarkedAsError As Boolean)
        _InProgressFilter.Enabled = ShowInPogress
        _HiddenLinesFilter.ShowHiddenLines = ShowHiddenLines
        _CompletedFilter.Enabled = ShowStopped
        _CancelledFilter.Enabled = ShowCancelled
        _InPlanningFilter.Enabled = ShowPlanned
        _MarkedAsErrorFilter.Enabled = ShowMarkedAsError
    End Sub

#End Region

#Region " Business logic UpdateUI "

    ''' <summary>
    ''' This is attached to Diagnoses.ItemAdded, and the overload below to Interventions.ItemAdded.
    ''' VB chooses the overload from the delegate signature. Every added item then triggers UpdateUI
    ''' when its status changes.
    ''' </summary>
    Public Sub NewItem(ByVal sender As InterventionItem, ByVal D As DiagnoseItem)
        AddHandler D.StatusChanged, AddressOf UpdateUI
    End Sub

    Public Sub NewItem(ByVal sender As JournalBaseItem, ByVal I As InterventionItem)
        AddHandler I.StatusChanged, AddressOf UpdateUI
    End Sub

    ''' <summary>
    ''' Any status change on a diagnosis or intervention reloads the whole journal display through
    ''' RefreshAll.
    ''' </summary>
    Public Sub UpdateUI(ByVal Sender As Object, ByVal E As EventArgs)
        Dim it As JournalBaseItem = Sender
        RefreshAll()
        GUINeedRefresh = True
    End Sub

#End Region

#Region "Menu Setups "

    ''' <summary>
    ''' Builds the File, Funktioner and View entries. The File items are each inserted at 0, so they
    ''' end up in the order save, print patient, print journal. The View section replaces the
    ''' designer's bktpd and bktfo items with three new items that take their enabled and visible
    ''' state, unless the EnablePRIDANIA keyword overrides it.
    ''' </summary>
    Private Sub SetupMenu()

        ' Note: menus will only be enabled if patient and dentist objects are set

        If Me.Menu Is Nothing Then
            Me.Menu = New MainMenu
            Dim fileM As New MenuItem
            fileM.Text = "&Fil"
            Me.Menu.MenuItems.Add(fileM)
        End If

        ' Setup File menu
        Dim M As MenuItem = Me.Menu.MenuItems(0)
        Dim savePatient As New MenuItem
        ' Ctrl+S saves and Ctrl+U prints the patient record.
        savePatient.Shortcut = Windows.Forms.Shortcut.CtrlS
        savePatient.Text = "&Gem patient"
        AddHandler savePatient.Click, AddressOf HandleSave
        Dim printPatient As New MenuItem
        printPatient.Shortcut = Windows.Forms.Shortcut.CtrlU
        printPatient.Text = "&Udskriv patient"
        AddHandler printPatient.Click, AddressOf PrintPatientData

        Dim printJournalItem As New MenuItem
        printJournalItem.Text = "Udskriv journal"
        AddHandler printJournalItem.Click, AddressOf PrintPatientJournal

        M.MenuItems.Add(0, printJournalItem)
        M.MenuItems.Add(0, printPatient)
        M.MenuItems.Add(0, savePatient)


        Dim functions As New MenuItem
        functions.Text = "F&unktioner"
        Me.Menu.MenuItems.Add(2, functions)

        Dim Henvis As New MenuItem
        Henvis.Text = "&Henvis patient"
        AddHandler Henvis.Click, AddressOf HenvisPatient
        functions.MenuItems.Add(Henvis)

        Dim newjournal As New MenuItem
        ' This item starts disabled, and no shown code enables it.
        newjournal.Enabled = False
        newjournal.Text = "&Ny Journal"
        AddHandler newjournal.Click, AddressOf OpretNyJournal
        functions.MenuItems.Add(newjournal)


        'Medicine
        Dim opmedicin As New MenuItem()
        opmedicin.Text = "&Medicin"
        AddHandler opmedicin.Click, AddressOf ShowMedicine
        functions.MenuItems.Add(opmedicin)


        ' Each quick-schema item carries its schema key in Tag, which QuickSchemaClick passes to
        ' LaunchQuickSchema.
        Dim quickschemas() As Windows.Forms.TaggedMenuItem = JournalUtils.AppendQuickSchemaMenuItems(functions)
        For i As Integer = 0 To quickschemas.Length - 1
            AddHandler quickschemas(i).Click, AddressOf QuickSchemaClick
        Next

        'View section
        M = Me.Menu.MenuItems(1)
        ' These are read from menuItemBKTPD before the tagged items are removed, so the new items
        ' take over its state.
        Dim pridaniaEnabled As Boolean = menuItemBKTPD.Enabled
        Dim pridaniaVisible As Boolean = menuItemBKTPD.Visible

        ' first.. we need to delete existing entries
        Dim delidx As Integer?
        Dim lastidx As Integer?

        For Each mi As Windows.Forms.MenuItem In M.MenuItems
            If (CStr(mi.Tag) = "bktpd") Then
                delidx = mi.Index
            End If
            If (CStr(mi.Tag) = "bktfo") Then
                lastidx = mi.Index
            End If
        Next

        ' bktfo assumed above bktpd
        If (lastidx.HasValue) Then
            M.MenuItems.RemoveAt(lastidx.Value)
        End If
        If (delidx.HasValue) Then
            M.MenuItems.RemoveAt(delidx.Value)
        End If

        ' With no tagged item found, the new items go to the top of the View menu.
        If Not delidx.HasValue Then
            delidx = 0
        End If
        '------------------------------------------------------------------
        Dim bktpd As New MenuItem()
        bktpd.Enabled = pridaniaEnabled
        bktpd.Text = "PRIDANIA Patient Data"
        bktpd.Visible = pridaniaVisible
        AddHandler bktpd.Click, AddressOf ShowPRIDANIAPatientData
        ' The three items are inserted at delidx, delidx+1 and delidx+2, so they sit together
        ' where bktpd was. In the earlier example they land at positions 2, 3 and 4.
        M.MenuItems.Add(delidx.Value, bktpd)

        '------------------------------------------------------------------
        Dim bktfo As New MenuItem()
        bktfo.Enabled = pridaniaEnabled
        bktfo.Text = "PRIDANIA Fakturaoversigt"
        bktfo.Visible = pridaniaVisible
        AddHandler bktfo.Click, AddressOf ShowPRIDANIAInvoiceOverview
        M.MenuItems.Add(delidx.Value + 1, bktfo)

        Dim bktni As New MenuItem()
        bktni.Enabled = pridaniaEnabled
        bktni.Text = "PRIDANIA Ny Faktura"
        bktni.Visible = pridaniaVisible
        AddHandler bktni.Click, AddressOf CreateNewPRIDANIAInvoice
        M.MenuItems.Add(delidx.Value + 2, bktni)

        ' adjust pridania entries alred seeting default
        If DataManagerFactory.KeywordDataManager IsNot Nothing Then

            ' When the keyword manager exists, EnablePRIDANIA overrides the state copied from
            ' menuItemBKTPD.
            If DataManagerFactory.KeywordDataManager.IsPositive("GlobalSettings", "EnablePRIDANIA") Then
                bktpd.Visible = True
                bktpd.Enabled = True
                bktfo.Visible = True
                bktfo.Enabled = True
                bktni.Visible = True
                bktni.Enabled = True
            Else
                bktpd.Visible = False
                bktpd.Enabled = False
                bktfo.Visible = False
                bktfo.Enabled = False
                bktni.Visible = False
                bktni.Enabled = False
            End If


        End If

    End Sub
#End Region

#Region " Quick toothcard buttons "

    '=========================================================================================
    ' Catch any created SCOR registration and refresh the quick-buttons if it is for us. A new
    ' patient has no id yet (reading it throws), so no registration is for it.
    '=========================================================================================
    Private Sub SCORRegCreated(ByVal jsro As PrireRel.Journal.JournalSCORRegistrationObject)
        If Not PatientIsNew AndAlso (jsro.Patientid = PatientId) Then
            RefreshQuickButtons()
        End If
    End Sub

    ''' <summary>
    ''' Detaches the click handler from all six buttons first, so refilling them never stacks
    ''' handlers. Buttons are filled in the order AddQuickSchemaButtons returns them, and only the
    ''' first six entries are used. Text and Tag are copied, and the colour comes from the patient's
    ''' status for that schema.
    ''' </summary>
    Private Sub RefreshQuickButtons()
        Dim jqBh As New JournalQuickButtonHelper(P)

        RemoveHandler ctrlJournalToothCard.ButtonQ1.Click, AddressOf QuickSchemaButtonClick
        RemoveHandler ctrlJournalToothCard.ButtonQ2.Click, AddressOf QuickSchemaButtonClick
        RemoveHandler ctrlJournalToothCard.ButtonQ3.Click, AddressOf QuickSchemaButtonClick
        RemoveHandler ctrlJournalToothCard.ButtonQuick4.Click, AddressOf QuickSchemaButtonClick
        RemoveHandler ctrlJournalToothCard.ButtonQuick5.Click, AddressOf QuickSchemaButtonClick
        RemoveHandler ctrlJournalToothCard.ButtonQuick6.Click, AddressOf QuickSchemaButtonClick

        Dim idx As Integer = 1
        For Each B As PrireRel.Controls.Button In JournalUtils.AddQuickSchemaButtons()
            If idx = 1 Then
                ctrlJournalToothCard.ButtonQ1.Text = B.Text
                ctrlJournalToothCard.ButtonQ1.Tag = B.Tag
                ctrlJournalToothCard.ButtonQ1.BackColor = CheckSkemaStatus(B).BackColor
                ctrlJournalToothCard.ButtonQ1.Visible = True
                AddHandler ctrlJournalToothCard.ButtonQ1.Click, AddressOf QuickSchemaButtonClick
            End If
            If idx = 2 Then
                ctrlJournalToothCard.ButtonQ2.Text = B.Text
                ctrlJournalToothCard.ButtonQ2.Tag = B.Tag
                ctrlJournalToothCard.ButtonQ2.BackColor = CheckSkemaStatus(B).BackColor
                ctrlJournalToothCard.ButtonQ2.Visible = True
                AddHandler ctrlJournalToothCard.ButtonQ2.Click, AddressOf QuickSchemaButtonClick
            End If

            If idx = 3 Then
                ctrlJournalToothCard.ButtonQ3.Text = B.Text
                ctrlJournalToothCard.ButtonQ3.Tag = B.Tag
                ctrlJournalToothCard.ButtonQ3.BackColor = CheckSkemaStatus(B).BackColor
                ctrlJournalToothCard.ButtonQ3.Visible = True
                AddHandler ctrlJournalToothCard.ButtonQ3.Click, AddressOf QuickSchemaButtonClick
            End If

            If idx = 4 Then
                ctrlJournalToothCard.ButtonQuick4.Text = B.Text
                ctrlJournalToothCard.ButtonQuick4.Tag = B.Tag
                ctrlJournalToothCard.ButtonQuick4.BackColor = CheckSkemaStatus(B).BackColor
                ctrlJournalToothCard.ButtonQuick4.Visible = True
                AddHandler ctrlJournalToothCard.ButtonQuick4.Click, AddressOf QuickSchemaButtonClick
            End If
            If idx = 5 Then
                ctrlJournalToothCard.ButtonQuick5.Text = B.Text
                ctrlJournalToothCard.ButtonQuick5.Tag = B.Tag
                ctrlJournalToothCard.ButtonQuick5.BackColor = CheckSkemaStatus(B).BackColor
                ctrlJournalToothCard.ButtonQuick5.Visible = True
                AddHandler ctrlJournalToothCard.ButtonQuick5.Click, AddressOf QuickSchemaButtonClick
            End If

            If idx = 6 Then
                ctrlJournalToothCard.ButtonQuick6.Text = B.Text
                ctrlJournalToothCard.ButtonQuick6.Tag = B.Tag
                ctrlJournalToothCard.ButtonQuick6.BackColor = CheckSkemaStatus(B).BackColor
                ctrlJournalToothCard.ButtonQuick6.Visible = True
                AddHandler ctrlJournalToothCard.ButtonQuick6.Click, AddressOf QuickSchemaButtonClick
            End If
            idx += 1
        Next
    End Sub


    ''' <summary>
    ''' Handles the quick-schema items in the Funktioner menu. The item's Tag is the schema key, and
    ''' the schema is launched for P's entity id.
    ''' </summary>
    Private Sub QuickSchemaClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim PMI As Windows.Forms.TaggedMenuItem = sender

        If (Not (P Is Nothing)) Then
            Dim A As New JournalUtils.LaunchQuickSchema(P.EntityId, CStr(PMI.Tag))
            ' A new schema is launched modally, so it is closed by now. Closed unsaved, its diagnose
            ' and phase were invalidated (OnModID), which the journal tab's lists are not told of,
            ' so they are rebuilt as F5 rebuilds them.
            If (_CancelledFilter IsNot Nothing) Then _CancelledFilter.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Does the same as QuickSchemaClick for the six tooth-card buttons, whose Tag was copied in
    ''' RefreshQuickButtons.
    ''' </summary>
    Private Sub QuickSchemaButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim PMI As PrireRel.Controls.Button = sender

        If (Not (P Is Nothing)) Then
            Dim A As New JournalUtils.LaunchQuickSchema(P.EntityId, CStr(PMI.Tag))
            If (_CancelledFilter IsNot Nothing) Then _CancelledFilter.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Resets the cursor and returns the button that the helper produces for this patient's schema
    ''' status. RefreshQuickButtons reads only its BackColor.
    ''' </summary>
    Private Function CheckSkemaStatus(ByVal B As PrireRel.Controls.Button) As PrireRel.Controls.Button
        If (Not (P Is Nothing)) Then
            Dim jqbh As New JournalQuickButtonHelper(P)
            Me.Cursor = Cursors.Default
            Return jqbh.CheckStatus(B)
        End If
        Return Nothing
    End Function

#End Region

#Region "Utility functions"
    ''' <summary>
    ''' Searches depth-first, adding each matching control before its descendants. A control matches
    ''' when any of its interfaces has the simple name IPatientControl; the namespace is not
    ''' compared.
    ''' </summary>
    Private Function GetPatientControls(ByVal C As Control) As ArrayList
        Dim Controls As New ArrayList
        For Each C2 As Control In C.Controls
            If Not C2.GetType.GetInterfaces Is Nothing Then
                For i As Integer = 0 To UBound(C2.GetType().GetInterfaces())
                    If C2.GetType.GetInterfaces(i).Name.Equals(GetType(PrireRel.CybeTor.Patient.UI.IPatientControl).Name) Then
                        Controls.Add(C2)
                    End If
                Next
            End If
            Dim Controls2 As ArrayList = GetPatientControls(C2)
            If Controls2.Count > 0 Then Controls.AddRange(Controls2.ToArray)
        Next
        Return Controls
    End Function
#End Region

#Region "Ortoplan flere applikationer"

    ''' <summary>
    ''' Adds one item per plugin under "Eksterne værktøjer", in plugin list order. If no plugins are
    ''' loaded, the submenu is not added at all.
    ''' </summary>
    Public Sub SetupPluginsMenu(ByVal M As Menu)
        If IsRunning = True Then

            ' Setup menu item: External tools
            Dim ToolsMenu As New MenuItem("Eksterne værktøjer")

            ' Add menu item for each plugin
            Dim x As Integer = 0
            For Each Actual As BasePatientPlugin In LORVAFENPatientPluginManager.PluginsList
                Dim PluginMenuItem As New MenuItem(Actual.GetMenuName)
                AddHandler PluginMenuItem.Click, AddressOf PluginMenuItem_Click
                ToolsMenu.MenuItems.Add(PluginMenuItem)

                ' The item's Index is set to its list position. PluginMenuItem_Click uses that
                ' Index to find the plugin in PluginsList, so the two orders must stay the same.
                PluginMenuItem.Index = x
                x = x + 1
            Next

            ' Add items toolsmenu to menu
            If ToolsMenu.MenuItems.Count > 0 Then
                M.MenuItems.Add(M.MenuItems.Count - 1, ToolsMenu)
            End If

        End If
    End Sub

#End Region

#Region " EDI Portal"

    Dim ediIntegration As EdiPortal.EdiPortalIntegration = New EdiPortal.EdiPortalIntegration

    ''' <summary>
    ''' These hold the guids of the launched M51 (journal continuation) and M10300 UIPs. The mode
    ''' switches reuse the UIPs rather than relaunching them, and OnClosing queries M51.
    ''' </summary>
    Dim M51uip As Guid? = Nothing
    Dim M10300uip As Guid? = Nothing


    ''' <summary>
    ''' Adds the EDI menu only when the current user's dentist record has a CPR, an EDI login and an
    ''' EDI password. Modules are listed group by group, with a "-" separator between groups but not
    ''' before the first. For example, groups of 2 and 1 modules give m1, m2, separator, m3.
    ''' </summary>
    Public Sub SetupEdiPortalMenu(ByVal M As Menu)

        If Main.IsRunning Then

            Dim dentistManager As Dentist.DL.DentistDataManager = DataManagerFactory.DentistDataManager
            Dim currentDentist As Dentist.DL.DentistObject = CType(dentistManager.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId.ToString), Dentist.DL.DentistObject)

            If (String.IsNullOrEmpty(currentDentist.Cpr) Or String.IsNullOrEmpty(currentDentist.EdiLogin) Or String.IsNullOrEmpty(currentDentist.EdiPassword)) Then
                ' End early
                Exit Sub
            End If

            Dim addSeparator As Boolean
            Dim ediPortalTopMenu As MenuItem = New MenuItem("&EDI Portal")
            addSeparator = False


            For Each gr As EdiModuleGroup In ediIntegration.GetEdiModules
                If (addSeparator) Then
                    ediPortalTopMenu.MenuItems.Add(New MenuItem("-"))
                Else
                    addSeparator = True
                End If
                For Each ediMod As EdiPortal.EdiModule In gr.ModuleArray
                    Dim ediModuleMenuItem As MenuItem = New MenuItem(ediMod.Description)
                    ediModuleMenuItem.Tag = ediMod

                    AddHandler ediModuleMenuItem.Click, AddressOf EdiPortalMenuItem_Click

                    ediPortalTopMenu.MenuItems.Add(ediModuleMenuItem)
                Next
            Next


            If (ediPortalTopMenu.MenuItems.Count > 0) Then
                M.MenuItems.Add(M.MenuItems.Count - 1, ediPortalTopMenu)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The clicked item's Tag holds its module. GetUrl builds the URL from the module, the current
    ''' dentist and P. Process.Start with a ProcessStartInfo hands the URL to the shell's default
    ''' handler.
    ''' </summary>
    Private Sub EdiPortalMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Main.IsRunning Then
            Dim mi As MenuItem = sender
            Dim ediMod As EdiModule = mi.Tag
            Dim currentDentist As Dentist.DL.DentistObject = CType(DataManagerFactory.DentistDataManager.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId.ToString), Dentist.DL.DentistObject)

            If (Not (mi Is Nothing)) Then
                Dim loginUrl As String = ediIntegration.GetUrl(ediMod, currentDentist, P)
                If (Not loginUrl Is String.Empty) Then
                    Process.Start(New ProcessStartInfo(loginUrl))
                End If
            End If
        End If
    End Sub


#End Region


    ''' <summary>
    ''' Finds the plugin by the clicked item's Index and picks one of three Execute overloads by
    ''' exact menu name. The first reads a path, user, password and default-login flag from app
    ''' settings and also passes this window's handle. The second passes CPR, names and the keyword
    ''' manager. Every other plugin gets only CPR and names.
    ''' </summary>
    Private Sub PluginMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If Main.IsRunning Then
            Dim M As MenuItem = sender
            Dim Actual As BasePatientPlugin = CType(LORVAFENPatientPluginManager.PluginsList(M.Index), BasePatientPlugin)
            If Actual IsNot Nothing Then
                If Actual.GetMenuName = "Åbn i A&rion" Then
                    Dim AppReader As System.Configuration.AppSettingsReader = New System.Configuration.AppSettingsReader
                    Dim ArionPath As String = CType(AppReader.GetValue("ArionPath", GetType(System.String)), String)
                    Dim ArionUser As String = CType(AppReader.GetValue("ArionUser", GetType(System.String)), String)
                    Dim ArionPassword As String = CType(AppReader.GetValue("ArionPassword", GetType(System.String)), String)
                    Dim ArionDefaultLogin As Boolean = CType(AppReader.GetValue("ArionDefaultLogin", GetType(System.Boolean)), Boolean)

                    Actual.Execute(P.PatientId, ArionUser, ArionPassword, ArionDefaultLogin, ArionPath, Me.Handle.ToInt32(), DataManagerFactory.KeywordDataManager)

                ElseIf Actual.GetMenuName = "Åbn i DentalEye" Then
                    Actual.Execute(P.Cpr, P.Firstname, P.Lastname, DataManagerFactory.KeywordDataManager)
                Else
                    Actual.Execute(P.Cpr, P.Firstname, P.Lastname)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' These are the clinic and archive flag as last loaded or saved. Save compares them with P to
    ''' detect clinic moves and archiving, then updates them.
    ''' </summary>
    Dim OldClinic As Integer?
    Dim OldIsArchived As Boolean

    ''' <summary>
    ''' Event-signature wrapper so the Ctrl+S menu item can call Save.
    ''' </summary>
    Public Sub HandleSave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Save()
    End Sub

    ''' <summary>
    ''' Order matters. Control values go into P, P is validated, and P is created or updated; then
    ''' come clinic events, booking updates for newly archived patients, and the sync of all
    ''' controls. It returns False on a validation failure or when no object comes back. When
    ''' IsRunning is not True, the function ends without Return and so yields False.
    ''' </summary>
    Protected Overrides Function Save() As Boolean
        If IsRunning = True Then

            log.Debug("PATIENTFORM.FormToPatient()")

            ' Validation reads P, so the controls must write into it first.
            UpdatePatient()
            If ValidatePatient() = False Then
                Return False
            End If

            SetStatusMessage("Vent, gemmer patient...")

            LORVAFENStatusMessageHandler.ShowNetwork(True)

            P.IsEdited = True

            Dim newP As PrireRel.CybeTor.Patient.DL.PatientObject

            ' A new patient's CPR is looked up first. If it already exists, the user either opens
            ' the existing record in a new form or just closes this one; in neither case is
            ' anything created.
            If PatientIsNew Then

                Dim pCpr As PrireRel.CybeTor.Patient.DL.PatientObject
                pCpr = DataManagerFactory.PatientDataManager.GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("cpr", P.Cpr)).First
                Dim result As MsgBoxResult
                If Not pCpr Is Nothing Then
                    result = MsgBox("CPR nummeret findes allerede i databasen og kan ikke overskrives. Ønsker du at åbne den eksisterende profil?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
                    If result = MsgBoxResult.Yes Then
                        'Åbne den eksisterende patient
                        If Not P Is Nothing Then
                            Close()
                            Dim patientForm = New FormPatient(pCpr)
                            patientForm.Show()
                            newP = Nothing
                        End If
                    Else
                        'Luk vinduet
                        Close()
                    End If
                Else
                    ' The object returned by Create replaces P after the checks below, so later
                    ' saves go to Update.
                    newP = DataManagerFactory.PatientDataManager.Create(P)
                End If

            Else
                newP = DataManagerFactory.PatientDataManager.Update(P)
            End If
            LORVAFENStatusMessageHandler.ShowNetwork(False)
            SetStatusMessage("")

            If Not newP Is Nothing Then
                P = newP
                FormHasChanged = False
                ' A new patient's journal handlers were skipped in the constructor, so they are
                ' attached after the first successful create.
                If (PatientIsNew = True) Then
                    addToothCardHandlers()
                    addOrtoStatusRefreshHandler()
                End If

                ' Clearing PatientIsNew also enables the PRIDANIA menu items.
                PatientIsNew = False
                RecalcTitle()

                ' Comparing the two nullable values counts two missing clinics as equal. Clinic 4
                ' to 7 gives a departure at 4 naming clinic 7 and an arrival at 7 naming clinic 4.
                ' No clinic to 7 gives only the arrival with no previous clinic. Clinic 4 to none
                ' gives only a departure with no receiving clinic.
                If Not OldClinic.Equals(P.PreferredDentalClinicid) Then
                    ' clinic change .. add events on clinic change
                    If OldClinic.HasValue Then
                        ' we had OldClinic -> departure event
                        Dim pe As New PrireRel.General.PatientEventObject
                        pe.Type = PrireRel.General.PatientEventObject.EventType.atDeparture
                        pe.EntityId = P.EntityId
                        pe.ClinicId = OldClinic.Value
                        Dim txt As String = String.Empty
                        If Not P.PreferredDentalClinicid.HasValue Then
                            txt = "Afgang uden ny modtager klinik"
                        Else
                            Dim clinicName As String = DataManagerFactory.ClinicDataManager.GetNameById(P.PreferredDentalClinicid.ToString)
                            txt = "Afgang til klinik " & clinicName
                        End If
                        pe.CurrentStateText = txt
                        pe.CurrentStateDate = Now
                        pe.CurrentStateUserName = PrireRel.Framework.Statics.TMCUser.UserName
                        ' A failed event insert is only logged. The patient has already been saved
                        ' and the method carries on.
                        Try
                            DataManagerFactory.PatientEventDataManager.Create(pe)
                        Catch ex As Exception
                            log.Error("Error during save of departure event", ex)
                        End Try
                    End If

                    If P.PreferredDentalClinicid.HasValue Then

                        ' the new PreferredDentalClinicid .. its an arrival !
                        Dim pe As New PrireRel.General.PatientEventObject
                        pe.Type = PrireRel.General.PatientEventObject.EventType.atArrival
                        pe.EntityId = P.EntityId
                        pe.ClinicId = P.PreferredDentalClinicid.Value
                        Dim txt As String = String.Empty
                        If Not OldClinic.HasValue Then
                            txt = "Tilgang uden tidligere kendt klinik"
                        Else
                            Dim clinicName As String = DataManagerFactory.ClinicDataManager.GetNameById(OldClinic.Value.ToString)
                            txt = "Tilgang fra klinik " & clinicName
                        End If

                        pe.CurrentStateText = txt
                        pe.CurrentStateDate = Now
                        pe.CurrentStateUserName = PrireRel.Framework.Statics.TMCUser.UserName

                        Try
                            DataManagerFactory.PatientEventDataManager.Create(pe)
                        Catch ex As Exception
                            log.Error("Error during save of departure event", ex)
                        End Try

                    End If

                End If

                ' Only the change from not archived to archived triggers this. Every booking of
                ' the patient that starts after now is set to status 900 and saved one at a time.
                If (Not OldIsArchived And P.IsArchived) Then
                    SetStatusMessage("Grundet arkivering, skiftes der nu status på fremtidige aftaler...")
                    Dim bookings As DataList = DataManagerFactory.BookingDataManager.GetDataList(New PrireRel.Data.Filters.SingleFieldFilter("patientId", P.PatientId))
                    For Each B As Booking.DL.BookingObject In bookings
                        If B.StartTime > Now Then
                            B.Status = 900
                            DataManagerFactory.BookingDataManager.Update(B)
                        End If
                    Next
                    SetStatusMessage("")
                End If

                ' DataObjectSynced runs after all follow-up writes, so the controls' baseline and
                ' the cleared dirty flag match the stored state.
                DataObjectSynced()
                SetStatusMessage("Patient er gemt.")

                ' OldClinic is cleared when the patient now has no clinic.
                If P.PreferredDentalClinicid.HasValue Then
                    OldClinic = P.PreferredDentalClinicid
                Else
                    OldClinic = Nothing
                End If
                OldIsArchived = P.IsArchived
            Else
                SetStatusMessage("Patient ikke gemt korrekt.")
                Return False
            End If

            Me.Cursor = Cursors.Default

            Return True
        End If

    End Function

    ''' <summary>
    ''' First, the journal input UIP is asked whether it can close. If it refuses, the journal tab
    ''' is shown and the user chooses: Yes requests a save and checks again, asking once more if it
    ''' still refuses; No closes anyway; Cancel keeps the form open. Then the base closing logic
    ''' runs, and the future-appointment check runs only if closing was not cancelled.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)


        ' Ask for permission to close input if input exists
        If M51uip.HasValue Then
            Dim uip As BaseUIP = Framework.Statics.UIPLinker.getUIP(M51uip.Value)
            If Not uip Is Nothing Then

                If Not uip.QueryClose() Then
                    ' not able to close...

                    If TabMain.SelectedTab IsNot Me.TabPageJournal Then
                        TabMain.SelectedTab = Me.TabPageJournal
                    End If

                    Dim r = System.Windows.Forms.MessageBox.Show("Ønsker du at gemme teksten før inputfeltet lukkes?", "Journal input", MessageBoxButtons.YesNoCancel)
                    If (r = DialogResult.Yes) Then

                        ' try to save
                        Dim functionArgs As FunctionArguments = New FunctionArguments
                        ' The requestSave argument is sent as an environment change. The second
                        ' QueryClose shows whether that save let the input close.
                        functionArgs("requestSave") = True
                        uip.NotifyEnvironmentChange(functionArgs)

                        If Not uip.QueryClose Then

                            If System.Windows.Forms.MessageBox.Show("Teksten i inputfeltet kunne ikke gemmes. Ønsker du fortsat at lukke?", "Journal input", System.Windows.Forms.MessageBoxButtons.YesNo) <> DialogResult.Yes Then
                                e.Cancel = True
                                Exit Sub
                            End If

                        End If

                    ElseIf (r = DialogResult.No) Then
                        ' go on.. user only wants to close w/o saving
                    Else
                        e.Cancel = True
                        Exit Sub
                    End If


                End If
            End If

        End If

        ' Make sure we have control of the form when unsaved changes were made
        If ((HasUnsavedChanges) AndAlso (TabMain.SelectedTab IsNot TabPageRecord)) Then
            ' The record tab is selected before the base class handles closing, so the unsaved
            ' fields are in view.
            TabMain.SelectedTab = TabPageRecord
        End If
        MyBase.OnClosing(e)

        If Not e.Cancel Then
            ' The appointment check can still cancel closing after the base class allowed it.
            checkIfPatientHasAppointmentInFuture(e)
        End If

    End Sub

#Region "Form Properties and Values"

    ''' <summary>
    ''' Wraps the base class's HasUnsavedChanges and recalculates the title only when the value
    ''' actually changes.
    ''' </summary>
    Public Property FormHasChanged() As Boolean
        Get
            Return HasUnsavedChanges
        End Get
        Set(ByVal Value As Boolean)
            If HasUnsavedChanges <> Value Then
                HasUnsavedChanges = Value
                RecalcTitle()
            End If
        End Set
    End Property

    ''' <summary>
    ''' For an existing patient, the title is the formatted CPR, first name and last name, then " -
    ''' Stamkort", with " (rettet)" appended while there are unsaved changes.
    ''' </summary>
    Private Sub RecalcTitle()
        If PatientIsNew Then
            Dim t As String = CONST_NEW_PATIENT_TEXT
            If FormHasChanged Then
                t &= " (rettet)"
            End If
            Text = t
        Else
            Dim t As String = P.FormattedCpr & " " & P.Firstname & " " & P.Lastname & " - Stamkort"
            If FormHasChanged Then
                t &= " (rettet)"
            End If
            Text = t
        End If
    End Sub

    ''' <summary>
    ''' Returns P.PatientId, so it depends on P being set, which the constructor ensures.
    ''' </summary>
    Public ReadOnly Property PatientId() As Integer Implements IFormPatient.PatientId
        Get
            Return P.PatientId
        End Get
    End Property

    ''' <summary>
    ''' Selects a tab only if it is currently in TabMain. Setting SelectedIndex raises
    ''' SelectedIndexChanged, and the extra direct call is guarded by journalLoaded, so the journal
    ''' is not loaded twice. A tab that is already selected is left alone.
    ''' </summary>
    Public Sub SetTab(ByVal tabName As PatientFormTabs) Implements IFormPatient.SetTab
        Dim tp As TabPage = Nothing
        Select Case tabName
            Case PatientFormTabs.General
                tp = TabPageRecord
            Case PatientFormTabs.Journal
                tp = TabPageJournal
            Case PatientFormTabs.Economy
                tp = TabPageEconomy
        End Select
        If CType(TabMain, TabControl).SelectedTab Is tp Then
            'already selected
        Else
            If CType(TabMain, TabControl).TabPages.IndexOf(tp) >= 0 Then
                CType(TabMain, TabControl).SelectedIndex = CType(TabMain, TabControl).TabPages.IndexOf(tp)
                TabMain_SelectedIndexChanged(Nothing, Nothing)
            End If

        End If


    End Sub
#End Region

#Region "Keyboard handling"
    Private Sub FormPatient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (Main.IsRunning) Then
            ' Ctrl plus a digit, without Alt or Shift, focuses a record sub-tab. Ctrl+1 to Ctrl+9
            ' map to tabs 0 to 8 (for example, Ctrl+3 gives D3 minus D1 = 2), and Ctrl+0 maps to
            ' tab 9.
            If (e.Control And Not e.Alt And Not e.Shift) Then
                If (e.KeyCode >= Keys.D0) And (e.KeyCode <= Keys.D9) Then
                    If e.KeyCode = Keys.D0 Then
                        ControlPatientRecord.FocusTab(9)
                        e.Handled = True
                    Else
                        ControlPatientRecord.FocusTab(e.KeyCode - Keys.D1)
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "TAbMain"
    ''' <summary>
    ''' Set only after M51 has been launched, so the journal tab is built once. A failed load leaves
    ''' it False, and the next selection tries again.
    ''' </summary>
    Private journalLoaded As Boolean = False

    ''' <summary>
    ''' Builds the journal UIP the first time the journal tab is selected, for a patient reloaded
    ''' from storage. The filter chain is an AND of the hidden-lines filter with an OR group of the
    ''' five status filters. M51 is launched into PanelJournalContinuation and its guid kept, then
    ''' the tooth card's filter changes are wired and the data is refreshed.
    ''' </summary>
    Private Sub TabMain_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabMain.SelectedIndexChanged
        If TabMain.SelectedTab Is TabPageJournal AndAlso journalLoaded = False Then
            Dim t1 As DateTime = DateTime.Now
            log.Debug("**journal load START")
            Dim dbP As PrireRel.CybeTor.Patient.DL.PatientObject = PrireRel.CybeTor.Patient.BM.PatientHelper.GetPatient(PatientId)
            If Not dbP Is Nothing Then
                InitializeFilters()

                ' Build common filters
                Dim FC As New JournalItemFilterAND
                FC.Add(_HiddenLinesFilter)

                Dim FCStatus As BaseJournalItemFilter
                FCStatus = New JournalItemFilterOR

                ' AddRange's return value is what gets added to FC, so the OR group holding the
                ' five status filters becomes FC's second member.
                FC.Add(FCStatus.AddRange(New IJournalItemFilter() {_InProgressFilter, _InPlanningFilter, _CompletedFilter, _CancelledFilter, _MarkedAsErrorFilter}))

                ' Launch UIP M51
                log.Debug("before M51 launch")

                Dim args As New FunctionArguments
                args.Add("filterClass", FC)
                args.Add("patientObject", Framework.Statics.UIPLinker.GetPatient(dbP.PatientId))
                Dim ev As New LaunchFunctionEventAgrs("M51", args)
                ev.ViewPort = Me.PanelJournalContinuation
                M51uip = Framework.Statics.UIPLinker.LaunchUIP(ev)
                log.Debug("after M51 launch")

                AddHandler ctrlJournalToothCard.FilterSettingsChanged, AddressOf FilterSettingsChanged

                log.Debug("before refresh")
                RefreshAll()
                log.Debug("after refresh")

                Dim t2 As DateTime = DateTime.Now
                Dim ts As TimeSpan = t2.Subtract(t1)
                PerformanceLog.Info("ChangeToJournalTab (id:" & dbP.PatientId.ToString & "). Total seconds : " & ts.TotalSeconds.ToString("0.00"))
                journalLoaded = True
            Else
                log.Error("Patient not found? Odd: " & PatientId)
                journalLoaded = False
            End If


            log.Debug("journal load END")
        End If


    End Sub

    ''' <summary>
    ''' Creates fresh instances and replaces the fields on every call. After a second call,
    ''' FilterSettingsChanged and F5 act on the newest instances. Only cancelled, marked-as-error
    ''' and hidden lines get explicit starting values here.
    ''' </summary>
    Private Sub InitializeFilters()
        ' initialize all filter instances
        _HiddenLinesFilter = New HiddenLinesFilter
        _InProgressFilter = New InProgressFilter
        _InPlanningFilter = New InPlanningFilter
        _CompletedFilter = New CompletedFilter

        _CancelledFilter = New CancelledFilter
        _MarkedAsErrorFilter = New MarkedAsErrorFilter

        _CancelledFilter.Enabled = False
        _HiddenLinesFilter.ShowHiddenLines = False
        _MarkedAsErrorFilter.Enabled = False
    End Sub

    ''' <summary>
    ''' Does nothing until JEDM is set. During a business-manager commit, the data reload is
    ''' skipped, but the quick buttons are still refreshed. A PatientId of 0 leaves before the quick
    ''' buttons. Otherwise it loads the visual status for now and the newest decided SCOR result.
    ''' </summary>
    Private Sub RefreshAll()
        If Not (JEDM Is Nothing) Then
            Dim cbm As ContinuationBusinessManager = BusinessManagers.continuationBusinessManager(P)
            If Not cbm.CommitInProgress Then

                log.Debug("****** REFRESH ALL ********")

                If (PatientId = 0) Then
                    Exit Sub
                End If

                LORVAFENStatusMessageHandler.SetStatusMessage("Henter journal")

                ' get current/future status
                Dim JVSO As PrireRel.Journal.JournalVisualStatusObject = JEDM.GetJournalVisualStatusObject(PatientId, Now)
                ctrlJournalToothCard.JournalVisualStatusObject = JVSO

                ' Setup SCOR values
                Dim newestSSO As SCORSchemaDataObject = Nothing
                ' Only results whose exact type is SCORSchemaDataObject and that have a documented
                ' date and a decision are candidates, and a later day replaces the current pick.
                ' For example, decided on day 1, undecided on day 5 and decided on day 3 ends with
                ' the day-3 result. On equal days the earlier one in the list is kept.
                For Each r As ResultItem In cbm.ResultsWithoutImported
                    If (r.GetType().Equals(GetType(SCORSchemaDataObject))) Then
                        Dim sso As SCORSchemaDataObject = r

                        If (r.Status.Documented IsNot Nothing) Then
                            If (newestSSO IsNot Nothing) AndAlso (r.Status.Documented.Date.CompareTo(newestSSO.Status.Documented.Date) <= 0) Then
                                '  skip
                            Else
                                If (sso.Status.Decided IsNot Nothing) Then
                                    newestSSO = sso
                                End If
                            End If
                        End If

                    End If
                Next

                If (Not (newestSSO Is Nothing)) Then
                    newestSSO.setFromResult()
                    Me.ctrlJournalToothCard.SCORValues = newestSSO
                End If

                LORVAFENStatusMessageHandler.SetStatusMessage("")

            Else
                log.Debug("skipping ****** REFRESH ALL ********, due to commit in progress")
            End If

            RefreshQuickButtons()

            TabMain.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Runs on F6: tooth card goes to orto, orto goes to continuation, and anything else goes to
    ''' tooth card.
    ''' </summary>
    Private Sub panelselector()
        If JournalViewMode = JournalViewModes.ToothCard Then
            SwitchToOrtoMode()
        ElseIf JournalViewMode = JournalViewModes.Orto Then
            SwithToContinuationMode()
        Else
            SwithToToothCardMode()
        End If
    End Sub

    Private JournalViewMode As JournalViewModes = JournalViewModes.None

    ''' <summary>
    ''' Takes the M51 control out of the panel that continuation mode placed it in, detaches the
    ''' tooth-card handlers, and gives the top panel 300 pixels. The existing M10300 UIP control is
    ''' reused if there is one. Otherwise M10300 is launched with two filter chains: the "Faser"
    ''' chain leaves out the completed filter, while the diagnose chain has all five.
    ''' </summary>
    Private Sub SwitchToOrtoMode()
        If JournalViewMode <> JournalViewModes.Orto Then
            JournalViewMode = JournalViewModes.Orto

            If M51uip.HasValue Then
                Dim uip As BaseUIP = Framework.Statics.UIPLinker.getUIP(M51uip.Value)
                DirectCast(SplitContainer1.Parent, Panel).Controls.Remove(uip.MainControl)
            End If

            SplitContainer1.Visible = True

            removeToothCardHandlers()

            PanelJournalToothCard.Controls.Clear()
            PanelJournalToothCard.Size = New Size(984, 300)
            PanelJournalToothCard.Visible = True

            If M10300uip.HasValue Then
                Dim uip2 As BaseUIP = Framework.Statics.UIPLinker.getUIP(M10300uip.Value)
                PanelJournalToothCard.Controls.Add(uip2.MainControl)
            Else

                ' Launch uip
                Dim args As New FunctionArguments
                args.Add("patientObject", P)

                ' Job
                Dim FC As New JournalItemFilterAND
                ' This replaces the filter fields, so later changes from the tooth card or F5
                ' reach these new instances.
                InitializeFilters()

                FC.Add(_HiddenLinesFilter)

                Dim FCStatus As BaseJournalItemFilter
                FCStatus = New JournalItemFilterOR

                FC.Add(FCStatus.AddRange(New IJournalItemFilter() {_InProgressFilter, _InPlanningFilter, _CancelledFilter, _MarkedAsErrorFilter}))
                args.Add("filterClassFaser", FC)

                ' Diagnose
                Dim FCD As New JournalItemFilterAND
                FCD.Add(_HiddenLinesFilter)

                Dim FCStatusD As BaseJournalItemFilter
                FCStatusD = New JournalItemFilterOR

                FCD.Add(FCStatusD.AddRange(New IJournalItemFilter() {_InProgressFilter, _InPlanningFilter, _CompletedFilter, _CancelledFilter, _MarkedAsErrorFilter}))
                args.Add("filterClassDiagnose", FCD)

                Dim ev As New LaunchFunctionEventAgrs("M10300", args)
                ev.ViewPort = PanelJournalToothCard
                Framework.Statics.UIPLinker.LaunchUIP(ev)
                ' The guid is read from the event args after launch, and the next switch to orto
                ' uses it to reuse the UIP.
                M10300uip = ev.LaunchedGuid
            End If
            log.Debug("F6 Mode = " & CInt(JournalViewMode))
        End If
    End Sub

    ''' <summary>
    ''' Hides the tooth-card panel and the split container and shows M51 directly in their parent
    ''' panel, so it fills the journal area. M51 is launched there, with its own split-container
    ''' configuration name, if it has not been launched yet.
    ''' </summary>
    Private Sub SwithToContinuationMode()
        If JournalViewMode <> JournalViewModes.Continuation Then
            JournalViewMode = JournalViewModes.Continuation

            removeToothCardHandlers()

            PanelJournalToothCard.Visible = False
            PanelJournalToothCard.Controls.Clear()
            SplitContainer1.Visible = False

            If M51uip.HasValue Then
                Dim uip As BaseUIP = Framework.Statics.UIPLinker.getUIP(M51uip.Value)
                DirectCast(SplitContainer1.Parent, Panel).Controls.Add(uip.MainControl)
            Else
                ' Initialise Journal Filtersetup
                Dim args As New FunctionArguments
                args.Add("patientObject", P)
                args.Add("splitContainerMainConfigName", "FormPatientF6ContinuationMode")

                Dim ev As New LaunchFunctionEventAgrs("M51", args)
                ev.ViewPort = CType(SplitContainer1.Parent, Panel)
                Framework.Statics.UIPLinker.LaunchUIP(ev)
                M51uip = ev.LaunchedGuid
            End If

            log.Debug("F6 Mode = " & CInt(JournalViewMode))
        End If
    End Sub

    ''' <summary>
    ''' Moves the M51 control back from the parent panel into PanelJournalContinuation. The reused
    ''' tooth card gets a 168-pixel panel, is refreshed, and gets its handlers reattached. Leaving
    ''' this mode removes them again, so adds and removes stay paired.
    ''' </summary>
    Private Sub SwithToToothCardMode()
        If JournalViewMode <> JournalViewModes.ToothCard Then
            JournalViewMode = JournalViewModes.ToothCard
            SplitContainer1.Visible = True
            If M51uip.HasValue Then
                Dim uip As BaseUIP = Framework.Statics.UIPLinker.getUIP(M51uip.Value)
                DirectCast(SplitContainer1.Parent, Panel).Controls.Remove(uip.MainControl)
                PanelJournalContinuation.Controls.Add(uip.MainControl)
            End If

            PanelJournalToothCard.Controls.Clear()
            PanelJournalToothCard.Size = New Size(984, 168)
            PanelJournalToothCard.Visible = True
            ctrlJournalToothCard.Dock = DockStyle.Fill
            PanelJournalToothCard.Controls.Add(ctrlJournalToothCard)

            RefreshAll()

            addToothCardHandlers()


            log.Debug("F6 Mode = " & CInt(JournalViewMode))
        End If
    End Sub

    ''' <summary>
    ''' Stops removeToothCardHandlers from touching the business manager before any handler was ever
    ''' attached.
    ''' </summary>
    Private toothCardHandlersEverAdded As Boolean = False

    ''' <summary>
    ''' Mirrors addToothCardHandlers exactly: the same events, the same handlers and the same item
    ''' lists. Removing a handler that is not attached has no effect in VB.
    ''' </summary>
    Private Sub removeToothCardHandlers()
        If (toothCardHandlersEverAdded) Then
            If (ctrlJournalToothCard IsNot Nothing) Then
                RemoveHandler ctrlJournalToothCard.OnClickYellowNote, AddressOf OnClickToothCardYellowNote
            End If

            ' Handle refresh of data
            Dim cbm As ContinuationBusinessManager = BusinessManagers.continuationBusinessManager(P)

            RemoveHandler cbm.CommitDone, AddressOf CBM_CommitDone

            RemoveHandler cbm.Diagnoses.ItemAdded, AddressOf NewItem
            RemoveHandler cbm.Interventions.ItemAdded, AddressOf NewItem

            For Each D As DiagnoseItem In CType(cbm.Diagnoses, ArrayList)
                RemoveHandler D.StatusChanged, AddressOf UpdateUI
            Next
            For Each I As InterventionItem In CType(cbm.Interventions, ArrayList)
                RemoveHandler I.StatusChanged, AddressOf UpdateUI
            Next
        End If
    End Sub

    ''' <summary>
    ''' Wires the yellow-note click, a commit-done refresh, and status-change refreshes for every
    ''' diagnosis and intervention, both existing ones and those added later through ItemAdded.
    ''' </summary>
    Private Sub addToothCardHandlers()
        toothCardHandlersEverAdded = True
        If (ctrlJournalToothCard IsNot Nothing) Then
            AddHandler ctrlJournalToothCard.OnClickYellowNote, AddressOf OnClickToothCardYellowNote
        End If

        ' Handle refresh of data
        Dim cbm As ContinuationBusinessManager = BusinessManagers.continuationBusinessManager(P)

        AddHandler cbm.CommitDone, AddressOf CBM_CommitDone

        AddHandler cbm.Diagnoses.ItemAdded, AddressOf NewItem
        AddHandler cbm.Interventions.ItemAdded, AddressOf NewItem

        For Each D As DiagnoseItem In CType(cbm.Diagnoses, ArrayList)
            AddHandler D.StatusChanged, AddressOf UpdateUI
        Next
        For Each I As InterventionItem In CType(cbm.Interventions, ArrayList)
            AddHandler I.StatusChanged, AddressOf UpdateUI
        Next

    End Sub

    Private ortoStatusRefreshHandlerAdded As Boolean = False

    Private Sub removeOrtoStatusRefreshHandler()
        ' Handle refresh of data
        Dim cbm As ContinuationBusinessManager = BusinessManagers.continuationBusinessManager(P)
        RemoveHandler cbm.CommitDone, AddressOf RefreshOrtoStatus
    End Sub

    ''' <summary>
    ''' A second call would attach RefreshOrtoStatus again. The constructor and Save each call it
    ''' only for a patient that exists.
    ''' </summary>
    Private Sub addOrtoStatusRefreshHandler()
        ' Handle refresh of data
        Dim cbm As ContinuationBusinessManager = BusinessManagers.continuationBusinessManager(P)
        AddHandler cbm.CommitDone, AddressOf RefreshOrtoStatus
        ortoStatusRefreshHandlerAdded = True
    End Sub


    ''' <summary>
    ''' &amp;H100 is the Win32 key-down message. F6 cycles the journal views, but only on the
    ''' journal tab. F5 works on any tab: it clears the invoice and journal caches, reloads the
    ''' business manager and the journal display, and refreshes the invoice control. Returning True
    ''' marks the key as handled.
    ''' </summary>
    Protected Overrides Function ProcessKeyPreview(ByRef m As System.Windows.Forms.Message) As Boolean
        If (Main.IsRunning) Then
            If (m.WParam.ToInt32 = Keys.F6 And m.Msg = &H100) AndAlso TabMain.SelectedTab.Name = TabPageJournal.Name Then ' F6 was pressed
                panelselector()
                Return True
            ElseIf (m.WParam.ToInt32 = Keys.F5 And m.Msg = &H100) Then ' F5 was pressed
                ' Only F5 pressed
                If (m.WParam.ToInt32 = Keys.F5) Then
                    DataManagerFactory.ContractInvoiceDataManager.ClearCache()
                    ControlPatientRecordInvoice.UpdateControl(P)
                    JEDM.ClearCache(PatientId)
                    BusinessManagers.continuationBusinessManager(P).refresh(False)
                    RefreshAll()
                    ' Enabled is flipped twice, which leaves it at its original value. The two
                    ' assignments serve only to pass through the filter's setter twice.
                    If (_CancelledFilter IsNot Nothing) Then
                        _CancelledFilter.Enabled = Not _CancelledFilter.Enabled
                        _CancelledFilter.Enabled = Not _CancelledFilter.Enabled
                    End If
                    Return True
                End If
            End If


            Return MyBase.ProcessKeyPreview(m)

        Else
            Return False
        End If
    End Function


#Region "Sessioner"

    ''' <summary>
    ''' Only clears the flag that UpdateUI sets. No other work happens on the timer.
    ''' </summary>
    Private Sub RefreshTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles RefreshTimer.Elapsed
        If GUINeedRefresh Then
            GUINeedRefresh = False
        End If
    End Sub

    ''' <summary>
    ''' After the business manager finishes a commit, the tooth card and SCOR values are reloaded.
    ''' </summary>
    Private Sub CBM_CommitDone(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshAll()
    End Sub

    ''' <summary>
    ''' After a commit, each orto visitation result with a status that differs from P's is copied
    ''' into P and into the general info control, so a later save does not overwrite it. When
    ''' several results differ, the last one in list order wins.
    ''' </summary>
    Private Sub RefreshOrtoStatus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cbm As ContinuationBusinessManager = BusinessManagers.continuationBusinessManager(P)
        If Not cbm.CommitInProgress Then
            ' Determine if we have ortostatus
            For Each r As ResultItem In cbm.ResultsWithoutImported
                If (r.GetType().Equals(GetType(OrtoVisitation.OrtoVisitationSchemaDataObject))) Then
                    If (CType(r, OrtoVisitation.OrtoVisitationSchemaDataObject).OrtoStatus IsNot Nothing) Then
                        If CType(r, OrtoVisitation.OrtoVisitationSchemaDataObject).OrtoStatus <> P.OrtoStatus Then
                            P.OrtoStatus = CType(r, OrtoVisitation.OrtoVisitationSchemaDataObject).OrtoStatus

                            ControlPatientRecord.ControlPatientRecordGeneralInfo1.UpdateOrtoStatus(P.OrtoStatus)
                        End If


                    End If
                End If
            Next
        End If


    End Sub

#End Region

#End Region

#Region "Check if patient has appointment in future"

    ''' <summary>
    ''' Runs only when the keyword setting asks for it. Bookings starting from one day from now
    ''' onward are loaded, and one with a status below 600 counts as a future appointment. Otherwise
    ''' the user must confirm closing. The default button is No, and No cancels closing.
    ''' </summary>
    Private Sub checkIfPatientHasAppointmentInFuture(e As ComponentModel.CancelEventArgs)

        If (DataManagerFactory.KeywordDataManager.CheckPatientHasBookingInFuture) Then
            Dim filterList As DataFilterList = New DataFilterList
            filterList.Add(New PrireRel.Data.Filters.SingleFieldFilter("patientId", Me.PatientId))

            ' The range starts at now plus 24 hours, so a booking 20 hours away falls outside it
            ' and does not count.
            filterList.Add(New PrireRel.Data.Filters.SingleFieldDateRangeFilter("startTime", DateTime.Now.AddDays(1), New DateTime(2200, 1, 1)))

            Dim gotFutureAppointment As ArrayList = DataManagerFactory.BookingDataManager.GetDataList(filterList).ToArrayList()
            ' check if any
            Dim hasBooking As Boolean = False
            For Each futureBooking As PrireRel.General.BookingObject In gotFutureAppointment
                If (futureBooking.Status < 600) Then
                    hasBooking = True
                    Exit For
                End If
            Next


            ' only if no future bookings
            If (Not hasBooking) Then

                Me.BringToFront()

                If MessageBox.Show("Patienten har ikke en fremtidig aftale, vil du stadig lukke stamkortet?", "Luk stamkort", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Scans one page and stores it among the patient's documents, the way other documents reach the
    ''' document store (WebDav upload under the patient's id).
    ''' </summary>
    Private Sub scanToDocument(ByVal sender As Object, ByVal e As EventArgs)
        ' The temp file name combines the patient id with a timestamp down to the second, so
        ' repeated scans of the same patient get different files.
        Dim fileName As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Scanning_" & P.PatientId.ToString() & "_" & Now.ToString("yyyyMMddHHmmss") & ".jpg")
        Try
            Dim image As WIA.ImageFile = New WIA.CommonDialogClass().ShowAcquireImage(WIA.WiaDeviceType.ScannerDeviceType)
            ' If the WIA dialog returns no image, nothing is saved or uploaded.
            If image Is Nothing Then Exit Sub
            image.SaveFile(fileName)
        Catch ex As System.Runtime.InteropServices.COMException
            log.Error("Scanning failed", ex)
            MessageBox.Show("Ingen WIA kompatibel scanner er tilsluttet.")
            Exit Sub
        End Try
        Dim settings As PrireRel.General.Keyword = DataManagerFactory.KeywordDataManager.GlobalSettings
        ' The WebDav client is built from GlobalSettings items. Its last argument is True whenever
        ' "disableWebDavProperties" has any non-empty value.
        Dim dav As New PrireRel.Framework.WebDav(DataManagerFactory.DocumentStoreDataManager, settings.GetItemValue("WebDavURL"), settings.GetItemValue("WebDavProtectedURL"), settings.GetItemValue("Domain"), DataManagerFactory.ServerLogDataManager, settings.GetItemValue("disableWebDavProperties") <> "")
        ' The file is uploaded under the patient id with the title "Scannet dokument". A failed
        ' upload is shown to the user along with the returned message.
        Dim result As PrireRel.Framework.UploadResult = dav.UploadFileToWebDavServer(fileName, P.PatientId.ToString(), "Scannet dokument", "", False)
        If Not result.Success Then
            MessageBox.Show("Dokumentet kunne ikke gemmes i dokumentarkivet. Følgende fejl blev fundet: " & result.Msg)
        End If
    End Sub

End Class
