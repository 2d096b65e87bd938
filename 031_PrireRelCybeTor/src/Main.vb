' Starts and shuts down the client. The four-argument Main overload, which the other three reach,
' configures logging, parses the command line, loads configuration, installs message filters and
' shows the splash. It then loads patient plugins and logs in. After login it builds data
' managers, undo and clipboard objects, journal schemas and UIP modules, and runs a ClientUIP
' context whose main form is FormFront. Results live in public module fields and are copied into
' Framework.Statics and PrireRel.Configuration.Statics. Later steps use objects made by earlier
' ones, so the order matters. The remaining members show patients, run the login dialog and close
' open forms.
Imports System.Threading
Imports System.Globalization
Imports PrireRel.Framework
Imports PrireRel.Framework.Product
Imports PrireRel.CybeTor.Journal
Imports PrireRel.CybeTor.CprBroker

Imports System.Drawing
Imports System.Collections.Generic
Imports System.Reflection
Imports PrireRel.General
Imports System.IO
Imports System.Runtime.InteropServices

Imports PrireRel.CybeTor.Framework
Imports log4net
Imports log4net.Config
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Config
Imports System.Linq

Public Module Main
    ''' <summary>
    ''' Assigned to Framework.Statics.TMCStatusMessageHandler at startup; Busy and NotBusy switch
    ''' its network indicator.
    ''' </summary>
    Public LORVAFENStatusMessageHandler As New PrireRel.General.StatusMessageHandler

    ''' <summary>
    ''' Created first in startup and advanced through the startup steps. ClientUIP hands it to
    ''' FormFront, and Application_ApplicationExit closes it.
    ''' </summary>
    Public LORVAFENFormSplash As FormSplash

    Public LORVAFENPatientPluginManager As PatientPluginManager
    Public LORVAFENBookingUndoManager As UndoManager
    Public LORVAFENBookingClipboard As BookingClipboard
    Public LORVAFENAvailabilityUndoManager As UndoManager
    Public LORVAFENAvailabilityClipboard As AvailabilityClipboard
    ''' <summary>
    ''' Both journal lists are filled once by Main from JournalUtils, after data precaching and
    ''' before the UIP modules start.
    ''' </summary>
    Public LORVAFENJournalSchemaDescriptions As List(Of Journal.BM.SchemaClassDescriptor)
    Public LORVAFENJournalSchemes As List(Of Type)
    ''' <summary>
    ''' Created and loaded only after a successful login; saved on exit when the user is
    ''' authenticated.
    ''' </summary>
    Public LORVAFENUserConfiguration As Config.UserConfiguration
    Public LORVAFENTools As New Tools

    Private PerformanceLog As ILog = LogManager.GetLogger("Performance")

    ''' <summary>
    ''' Arguments given to Main, read by ParseCmdLine through getCmdElem.
    ''' </summary>
    Public CmdLineParam() As String
    ''' <summary>
    ''' Stays empty unless /c or /configpath is given; then ParseCmdLine makes it end with a
    ''' backslash before ConfigurationManager receives it.
    ''' </summary>
    Public AltConfigPath As String = ""
    ''' <summary>
    ''' Set True early in startup and False in Application_ApplicationExit.
    ''' </summary>
    Public IsRunning As Boolean = False
    ''' <summary>
    ''' True only when started through an overload that takes a ModuleId.
    ''' </summary>
    Public LORVAFENEconomy As Boolean = False

    ''' <summary>
    ''' Hosted entry point for the economy module. Setting LORVAFENEconomy keeps the logout message
    ''' filter from being installed.
    ''' </summary>
    Public Sub Main(vCmdLineParam() As String, ModuleId As String)
        LORVAFENEconomy = True
        Main(vCmdLineParam, False, "", "")
    End Sub

    Public log_units As New Hashtable()

    Public log_state As String = "Login"

    Private log As ILog
    Private loginForm As FormLogin

    Public msgFilter As MessageFilterGlobal
    Public msgLogoutFilter As MessageFilterLogout

    Private waitCursor As Cursor = Cursors.WaitCursor
    Private normalCursor As Cursor = Cursors.Default

    Public LORVAFENFormFront As FormFront

    ''' <summary>
    ''' Economy-hosted start with optional auto-login: marks the economy flag, then runs the normal
    ''' startup.
    ''' </summary>
    Public Sub Main(vCmdLineParam() As String, ModuleId As String, autoLogin As Boolean, autoLoginUsername As String, autoLoginPassword As String)
        LORVAFENEconomy = True
        Main(vCmdLineParam, autoLogin, autoLoginUsername, autoLoginPassword)
    End Sub

    ''' <summary>
    ''' The program's start: a normal start without auto-login.
    ''' </summary>
    Public Sub Main(vCmdLineParam() As String)
        Main(vCmdLineParam, False, "", "")
    End Sub

    ''' <summary>
    ''' Full startup sequence. It returns without running the message loop if the command line asks
    ''' to stop, if the configuration cannot be created, or if login is not confirmed.
    ''' </summary>
    Public Sub Main(vCmdLineParam() As String, autoLogin As Boolean, autoLoginUsername As String, autoLoginPassword As String)
        PrireRel.Framework.Product.Name = PrireRel.Framework.Product.Names.CybeTor
        ' The relative name log.config is resolved against the current working directory, not the
        ' startup path.
        log4net.Config.XmlConfigurator.Configure(New System.IO.FileInfo("log.config"))

        log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

        log.Info("Client startup!")
        log.Info("Client version : " + Application.ProductVersion)

        PrireRel.Framework.ErrorHandler.Initialize()

        LORVAFENFormSplash = New FormSplash

        ' Framework code reaches this client's status and message handlers through these statics.
        Framework.Statics.TMCStatusMessageHandler = LORVAFENStatusMessageHandler
        Framework.Statics.MessageHandler = LORVAFENMessageHandler

        IsRunning = True

        Framework.Statics.IsRunning = True

        CmdLineParam = vCmdLineParam
        ' ParseCmdLine returns an Integer, so Not is bitwise. A return of -1 gives 0, read as
        ' False, and startup goes on. A return of 0 gives -1, read as True, and the client stops
        ' here, as after /help or /seturl=.
        If Not ParseCmdLine() Then
            ' The ApplicationExit event has no handler yet at this point, so shutdown work is run
            ' by calling the handler directly.
            Application_ApplicationExit(Nothing, Nothing)
            Exit Sub
        End If

        LoadConfiguration()
        If LORVAFENConfiguration Is Nothing Then
            Application_ApplicationExit(Nothing, Nothing)
            Exit Sub
        End If

        msgFilter = New MessageFilterGlobal
        msgLogoutFilter = New MessageFilterLogout

        ' SimpleClient skips both filters; an economy-hosted start keeps the global filter but
        ' skips the logout filter.
        If Not LORVAFENConfiguration.SimpleClient Then
            Application.AddMessageFilter(msgFilter)
            If Not LORVAFENEconomy Then
                Application.AddMessageFilter(msgLogoutFilter)
            End If
        End If

        ' Set before any FormSuper is created, including the one InitUIPSystem takes its icon
        ' from.
        Controls.FormSuper.UseAlternateIcon = LORVAFENConfiguration.UseAlternateIcon

        ' Only the UI culture is set, so resource lookups use Danish while number and date
        ' formatting keep the thread's existing culture.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("da-DK")

        ' Created before the splash is shown and before the STS_LOGIN and STS_GUI texts are read
        ' from it.
        LORVAFENResourcePool = New ResourcePool

        LORVAFENFormSplash.Show()

        'Plugins
        LORVAFENPatientPluginManager = New PatientPluginManager

        ' Application_ApplicationExit later reads this user's Authenticated flag to decide whether
        ' to save the user configuration.
        PrireRel.Framework.Statics.TMCUser = New PrireRel.Framework.User

        ' Hands the framework this client's patient-form factory and the concrete form and helper
        ' types it looks up through Framework.Statics.
        Framework.Statics.FormPatientFactory = New FormPatientFactory()
        PrireRel.Framework.Statics.FormErrorType = GetType(FormError)
        Framework.Statics.FormSelectDentistsType = GetType(FormSelectDentists)
        Framework.Statics.FormBookingWarningsType = GetType(FormBookingWarnings)
        Framework.Statics.FormSelectChairsType = GetType(FormSelectChairs)
        Framework.Statics.FormProgressType = GetType(FormProgress)
        Framework.Statics.PatientPrintDataGeneratorType = GetType(PatientPrintDataGenerator)

        ' Plugins are read from the PatientPlugins folder under the startup path, and the path
        ' gets a trailing separator, for example <startup>\PatientPlugins\.
        LORVAFENPatientPluginManager.LoadPlugins(System.IO.Path.Combine(Application.StartupPath, "PatientPlugins") + System.IO.Path.DirectorySeparatorChar)


        ' Splash progress steps 10, 30, 80, 95 and 100 mark login, user configuration, journal
        ' schemas, module start and GUI.
        LORVAFENFormSplash.SetStatusProgress(10, LORVAFENResourcePool.GetString("STS_LOGIN"))

        log.Debug("url=" & LORVAFENConfiguration.GetServerURL())

        ' Login calls Application.Exit itself when the dialog is not confirmed.
        If Login(autoLogin, autoLoginUsername, autoLoginPassword) = False Then
            Application_ApplicationExit(Nothing, Nothing)
            Exit Sub
        End If

        ' Shows the wait cursor and network indicator by hand for the whole load; NotBusy undoes
        ' this once the front form exists.
        Busy(Nothing, Nothing)

        LORVAFENFormSplash.SetStatusProgress(30, "Henter bruger konfiguration...")

        ' Loaded after login and before InitUIPSystem, whose Linker is built from it.
        LORVAFENUserConfiguration = New Config.UserConfiguration
        LORVAFENUserConfiguration.Load()

        ' These managers are set before SetupDataManagerFactory runs. The booking, availability
        ' and keyword managers used below are read from the factory after it.
        DataManagerFactory.InstitutionDataManager = New InstitutionManager()
        DataManagerFactory.BookingNotificationTemplateDataManager = New PrireRel.CybeTor.BookingNotificationTemplate.DL.BookingNotificationTemplateManager()
        DataManagerFactory.ContractInvoiceDataManager = New Modules.Economy.Data.ContractInvoiceManager()
        DataManagerFactory.ContractDatamanager = New ContractManager()
        DataManagerFactory.HealthcareDataManager = New HealthcareManager()

        UtilityFunctions.SetupDataManagerFactory()

        'Undo & copy/paste, on the data managers made just above
        LORVAFENBookingUndoManager = New UndoManager(DataManagerFactory.BookingDataManager, LORVAFENConfiguration.UndoCount)
        LORVAFENBookingClipboard = New BookingClipboard
        ' Only the booking clipboard is published to Framework.Statics; the availability clipboard
        ' stays in this module.
        Framework.Statics.LORVAFENBookingClipboard = LORVAFENBookingClipboard
        LORVAFENBookingClipboard.UndoManager = LORVAFENBookingUndoManager

        LORVAFENAvailabilityUndoManager = New UndoManager(DataManagerFactory.AvailabilityDataManager, LORVAFENConfiguration.UndoCount)
        LORVAFENAvailabilityClipboard = New AvailabilityClipboard()
        LORVAFENAvailabilityClipboard.UndoManager = LORVAFENAvailabilityUndoManager

        ' Wraps the booking data manager, so it must come after SetupDataManagerFactory.
        DataManagerFactory.BookingNotificationDataManager = New PrireRel.General.BookingNotificationManager(DataManagerFactory.BookingDataManager)

        ' Receives the splash so it can report progress while caching.
        UtilityFunctions.PreCacheData(LORVAFENFormSplash)

        ' Needs KeywordDataManager from the factory set up above.
        PrireRel.Framework.ErrorHandler.InitializeKeywords(DataManagerFactory.KeywordDataManager)

        LORVAFENFormSplash.SetStatusProgress(80, "Henter journal skemaer...")

        LORVAFENJournalSchemes = JournalUtils.GetJournalSchemes()
        LORVAFENJournalSchemaDescriptions = JournalUtils.GetJournalDescriptions()

        ' Attached only while the UIP system and modules start, so each added module updates the
        ' splash. It is detached afterwards so later additions do not touch the splash.
        AddHandler PrireRel.Framework.ModuleManager.ModuleAdded, AddressOf ModuleAdded

        InitUIPSystem()
        UtilityFunctions.InitUIPModules()

        RemoveHandler PrireRel.Framework.ModuleManager.ModuleAdded, AddressOf ModuleAdded

        LORVAFENFormSplash.SetStatusProgress(100, LORVAFENResourcePool.GetString("STS_GUI"))
        LORVAFENFormSplash.Refresh()

        ' Registered only now, which is why earlier failures call the handler directly.
        AddHandler Application.ApplicationExit, AddressOf Application_ApplicationExit
        ' Created before ClientUIP, whose constructor may open it through Statics.LORVAFENClinics
        ' to pick a default clinic.
        LORVAFENClinics = New FormFindClinics()

        Framework.Statics.FormFindClinics = LORVAFENClinics
        Framework.Statics.FormFindClinicsType = GetType(FormFindClinics)

        ' Shows the MainForm, and when closed, the application.
        _AppContext = New ClientUIP
        ' ClientUIP's constructor has already shown FormFront; its reference is published for
        ' framework code.
        LORVAFENFormFront = _AppContext.FormFront
        Framework.Statics.LORVAFENFormFront = LORVAFENFormFront

        ' From here on, the busy state follows individual server calls instead of the whole
        ' startup.
        NotBusy(Nothing, Nothing)
        EnableBusyIndicators()

        ' Registers admin control types under fixed Danish labels in
        ' Framework.Statics.AdminLegacyTypes.
        Framework.Statics.AdminLegacyTypes.Add("Tilgængelighed", GetType(ControlCalendarAvailabilityAdmin))
        Framework.Statics.AdminLegacyTypes.Add("Afregn. med privat tandpleje", GetType(ControlAdminHealthcare_New))
        Framework.Statics.AdminLegacyTypes.Add("Kommando/rolle relationer", GetType(ControlCommandACL))
        Framework.Statics.AdminLegacyTypes.Add("Brugere", GetType(ControlAdminDentist))
        Framework.Statics.AdminLegacyTypes.Add("Klinikker", GetType(Modules.Admin.Controls.Clinic.ControlAdminClinic))
        Framework.Statics.AdminLegacyTypes.Add("Stole", GetType(ControlAdminChair))
        Framework.Statics.AdminLegacyTypes.Add("Kommuner", GetType(ControlMunicipal))
        Framework.Statics.AdminLegacyTypes.Add("Institutioner", GetType(ControlAdminInstitution))
        Framework.Statics.AdminLegacyTypes.Add("Produkt", GetType(ControlProduct))

        Framework.Statics.BookingHelperVB = New BookingHelperVB

        ' Blocks until the context ends. Because ClientUIP sets MainForm, closing FormFront ends
        ' it and ApplicationExit then runs the handler registered above.
        Application.Run(_AppContext)

    End Sub

    Public Sub InitUIPSystem()
        Dim MainForm As Controls.FormSuper
        MainForm = New Controls.FormSuper
        ' Needs LORVAFENUserConfiguration, so this must run after the user configuration is loaded.
        Framework.Statics.UIPLinker = New Framework.Linker(LORVAFENUserConfiguration)
        Framework.Statics.UIPLinker.initializeApplication(Application.ProductName + " v" + Application.ProductVersion, MainForm.Icon)
    End Sub

    ''' <summary>
    ''' If the constructor throws, the user is told and LORVAFENConfiguration stays Nothing. The load and
    ''' the registrations below are then skipped.
    ''' </summary>
    Private Sub LoadConfiguration()
        Try
            LORVAFENConfiguration = New ConfigurationManager(Application.StartupPath, ConfigurationManager.ClientLanguage.da, "LORVAFEN - ", AltConfigPath)
        Catch ex As Exception
            MsgBox("" + "Der er opstået en alvorlig fejl ved initialiseringen af konfigurationen, programmet afsluttes.", MsgBoxStyle.Critical, "Fejl!")
            Exit Sub
        End Try

        ' Reached only when the constructor succeeded. The one configuration object is then loaded
        ' and registered under five configuration roles.
        LORVAFENConfiguration.LoadConfiguration()

        PrireRel.Configuration.Statics.TMCGeneralConfig = LORVAFENConfiguration
        PrireRel.Configuration.Statics.TMCJournalConfig = LORVAFENConfiguration
        PrireRel.Configuration.Statics.TMCPrinterConfig = LORVAFENConfiguration
        PrireRel.Configuration.Statics.TMCServerConfig = LORVAFENConfiguration
        PrireRel.Configuration.Statics.RenmenoCareApiConfig = LORVAFENConfiguration
    End Sub

    Private Sub EnableBusyIndicators()
        ' Binds the shared TMCRequest server-call events to Busy and NotBusy, so server calls
        ' after startup show and then clear the wait cursor and network indicator.
        For Each ResourceManager As PrireRel.Data.DataManagerBase In PrireRel.Data.Statics.TMCDataManagers.Values
            AddHandler PrireRel.Data.Statics.TMCRequest.ServerCallStarted, AddressOf Busy
            AddHandler PrireRel.Data.Statics.TMCRequest.ServerCallCompleted, AddressOf NotBusy

        Next
    End Sub

    ''' <summary>
    ''' Replaces CurrentDecider with a new User built from the dentist. UserId is CInt of
    ''' DentistId's text, which throws InvalidCastException when that text is not numeric.
    ''' </summary>
    Public Sub SetDecider(ByVal Dentist As Dentist.DL.DentistObject)
        PrireRel.Framework.Statics.CurrentDecider = New PrireRel.Framework.User() With {
            .Initials = Dentist.Initials,
            .UserId = CInt(Dentist.DentistId.ToString()),
            .UserName = Dentist.LoginId,
            .Name = Dentist.Name
        }
    End Sub

    ''' <summary>
    ''' Event-handler signature so it can be attached to ServerCallStarted; startup also calls it
    ''' directly with Nothing arguments.
    ''' </summary>
    Private Sub Busy(sender As Object, e As EventArgs)
        Cursor.Current = waitCursor
        LORVAFENStatusMessageHandler.ShowNetwork(True)
    End Sub

    ''' <summary>
    ''' Counterpart of Busy, attached to ServerCallCompleted and called directly once startup is
    ''' done.
    ''' </summary>
    Private Sub NotBusy(sender As Object, e As EventArgs)
        Cursor.Current = normalCursor
        LORVAFENStatusMessageHandler.ShowNetwork(False)
    End Sub

    ''' <summary>
    ''' Held WithEvents so its ThreadExit can be handled; startup creates it and passes it to
    ''' Application.Run.
    ''' </summary>
    Private WithEvents _AppContext As ClientUIP

    ''' <summary>
    ''' Progress stays at 95 for every module; only the message changes, naming the module's ID.
    ''' </summary>
    Private Sub ModuleAdded(m As PrireRel.Framework.IModule)
        LORVAFENFormSplash.SetStatusProgress(95, "Initialiserer modul " & m.ID)
    End Sub

    ''' <summary>
    ''' Application context whose MainForm is FormFront. Its constructor builds and shows that form,
    ''' and asks for a default clinic when none is set and LimitDefaultClinic is off.
    ''' </summary>
    Private Class ClientUIP
        Inherits ApplicationContext

        Public FormFront As FormFront

        Public Sub New()
            FormFront = New FormFront
            FormFront.IsMdiContainer = True
            FormFront.StartPosition = FormStartPosition.CenterScreen
            FormFront.SetSplashForm(PrireRel.CybeTor.Main.LORVAFENFormSplash)


            ' Setting MainForm ties the message loop's lifetime to FormFront.
            MainForm = FormFront

            ' A stored clinic ID that no longer resolves is cleared but not saved, and the prompt
            ' below is skipped on this start. For example, a stored ID 7 with no clinic 7 ends as
            ' Nothing with no dialog.
            If Statics.LORVAFENConfiguration.DefaultClinicId IsNot Nothing Then
                If DataManagerFactory.ClinicDataManager.GetObjectByID(CStr(Statics.LORVAFENConfiguration.DefaultClinicId.Value)) Is Nothing Then
                    Statics.LORVAFENConfiguration.DefaultClinicId = Nothing
                End If
            Else
                ' With LimitDefaultClinic off, the user is asked to pick a clinic; the choice is
                ' saved only on OK with a clinic selected.
                If Not Statics.LORVAFENConfiguration.LimitDefaultClinic Then
                    MessageBox.Show("Der er ikke valgt nogen standard klinik i systemet." + Environment.NewLine + Environment.NewLine + _
                                    "Vælg en klinik og tryk ok.", "Opsætning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    ' Single selection, since only one SelectedClinic is read and one default
                    ' clinic ID is stored.
                    Statics.LORVAFENClinics.MultiSelect = False

                    If Statics.LORVAFENClinics.ShowDialog() = DialogResult.OK Then
                        Dim clinic = Statics.LORVAFENClinics.SelectedClinic

                        If clinic IsNot Nothing Then
                            Statics.LORVAFENConfiguration.DefaultClinicId = clinic.ClinicId
                            Statics.LORVAFENConfiguration.Save()
                        End If
                    End If


                    ' Covers both a cancelled dialog and OK without a selection.
                    If Statics.LORVAFENConfiguration.DefaultClinicId Is Nothing Then
                        MessageBox.Show("Der er stadig ikke valgt nogen standard klinik i systemet." + Environment.NewLine + Environment.NewLine + _
                                   "Det anbefales at du vælger en før du går igang med at bruge systemet.", "Opsætning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    End If
                End If
            End If

            FormFront.Show()
            FormFront.BringToFront()

        End Sub

    End Class

    ''' <summary>
    ''' Shutdown work for both an early startup stop and a normal exit. The check on
    ''' LORVAFENConfiguration covers a start that failed while creating it.
    ''' </summary>
    Private Sub Application_ApplicationExit(ByVal sender As Object, ByVal e As EventArgs)
        IsRunning = False
        If LORVAFENFormSplash IsNot Nothing Then LORVAFENFormSplash.cmdClose()
        ' Make sure configuration is up to date
        If LORVAFENConfiguration IsNot Nothing Then
            log.Info("Saving client configuration settings before closing application")
            LORVAFENConfiguration.SaveConfiguration()
        End If
        ' LORVAFENUserConfiguration is created only after a successful login, so saving it is tied
        ' to the user being authenticated.
        If PrireRel.Framework.Statics.TMCUser.Authenticated Then
            LORVAFENUserConfiguration.Save()
            log.Info("Saving the userconfiguration on the server before closing application")


        End If

        log.Info("Client uptime : " + PrireRel.Framework.ErrorHandler.Uptime)

        log.Info("### CLIENT CLOSED ###")

    End Sub

    Private Sub _AppContext_ThreadExit(sender As Object, e As EventArgs) Handles _AppContext.ThreadExit
    End Sub

    ''' <summary>
    ''' Returns an empty string past the end, so an option missing its value reads as empty; a
    ''' trailing /c makes AltConfigPath a lone backslash.
    ''' </summary>
    Public Function getCmdElem(ByVal i As Integer) As String
        If i < CmdLineParam.Length Then
            Return CmdLineParam(i)
        Else
            Return ""
        End If
    End Function

    ' Show how to use
    Public Sub ShowUsage()
        MsgBox("Kommandolinie ikke korrekt. Brug:" + Chr(13) + Chr(10) + _
                    " /c <path_to_config>")
    End Sub


    Public Sub ShowPatient(PatientId As Integer)
        Framework.Statics.ShowPatient(PatientId, Nothing)
    End Sub

    Public Sub ShowPatientByCpr(Cpr As String)
        Framework.Statics.ShowPatientByCpr(Cpr)
    End Sub

    ''' <summary>
    ''' Does nothing, and shows no message, when no patient matches the CPR number.
    ''' </summary>
    Public Sub ShowPatientByCprSilently(Cpr As String)

        Dim P As Patient.DL.PatientObject = Patient.BM.PatientHelper.GetPatientByCPR(Cpr)

        If P IsNot Nothing Then
            ShowPatient(P)
        End If
    End Sub

    Public Sub ShowPatient(P As Patient.DL.PatientObject)
        Framework.Statics.ShowPatient(P, Nothing)
    End Sub


    ''' <summary>
    ''' Non-Nothing only while the startup login dialog is open or after it was not confirmed. Login
    ''' sets the field back to Nothing on OK, and the parameterless Login uses a local variable
    ''' instead.
    ''' </summary>
    Public Function GetLoginForm() As FormLogin
        Return loginForm
    End Function

    ''' <summary>
    ''' Returns -1 to let startup go on and 0 to stop it. Arguments not starting with / or -, and
    ''' unknown options, are skipped, and option names match case-insensitively. Example: "-C"
    ''' "D:\cfg" sets AltConfigPath to D:\cfg\ and returns -1.
    ''' </summary>
    Public Function ParseCmdLine() As Integer
        Dim t As String

        Dim i As Integer
        Dim length = CmdLineParam.Length()
        i = 0
        While i < length
            t = getCmdElem(i)
            i = i + 1
            ' Check if it is an option.. if the first char is a slash (for windows)
            ' or dash (for unix/linux)
            If t.StartsWith("/") Or t.StartsWith("-") Then
                t = t.Substring(1)
                If t.ToLower() = "configpath" Or t.ToLower() = "c" Then
                    AltConfigPath = getCmdElem(i)
                    If (Not AltConfigPath.EndsWith("\")) Then
                        AltConfigPath = AltConfigPath & "\"

                    End If
                    ' Skips the value just consumed as the configuration path.
                    i = i + 1
                    Continue While
                End If

                If t.ToLower().StartsWith("seturl=") Then
                    ' i was already advanced, so i - 1 is the original argument with its case
                    ' kept. Substring(8) drops the prefix character plus "seturl=", so
                    ' "/seturl=<url>" gives "<url>", and startup then stops.
                    Config.ConfigHelper.SetServerURLDirect(getCmdElem(i - 1).Substring(8))
                    Return 0
                End If

                If t.ToLower() = "help" Or t.ToLower() = "h" Or t.ToLower() = "?" Then
                    ShowUsage()
                    Return 0
                End If

            End If
        End While

        Return -1
    End Function

    ''' <summary>
    ''' Startup login. On a non-OK result it calls Application.Exit before returning False; on OK it
    ''' drops the stored form.
    ''' </summary>
    Public Function Login(autoLogin As Boolean, autoLoginUsername As String, autoLoginPassword As String) As Boolean
        loginForm = New FormLogin(autoLogin, autoLoginUsername, autoLoginPassword)


        If loginForm.ShowDialog() <> DialogResult.OK Then
            Application.Exit()
            Return False
        End If

        loginForm = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Login without auto-login values. A non-OK result force-closes FormFront, so
    ''' LORVAFENFormFront must already be set.
    ''' </summary>
    Public Function Login() As Boolean
        Dim loginForm As FormLogin
        loginForm = New FormLogin

        If loginForm.ShowDialog() <> DialogResult.OK Then
            LORVAFENFormFront.ForceClose()
            Return False
        End If


        Return True
    End Function

    ''' <summary>
    ''' Walks backwards because a closed form leaves LORVAFENFormContainer. Stops at the first form that
    ''' stays open and returns False. Forms closed before that stay closed.
    ''' </summary>
    Public Function CloseAllFormsButFront() As Boolean
        log.Debug("---------CloseAllFormsButFront------------BEGIN")
        For i As Integer = Framework.Statics.LORVAFENFormContainer.Count - 1 To 0 Step -1
            ' Empty slots in the container are skipped.
            If Framework.Statics.LORVAFENFormContainer(i) Is Nothing = False Then


                ' DirectCast needs each non-Nothing entry to be a FormMainBase; any other form
                ' type throws InvalidCastException.
                Dim openForm = DirectCast(Framework.Statics.LORVAFENFormContainer(i), FormMainBase)

                ' Exact type comparison: only FormFront itself is kept, not a subclass of it.
                If openForm.[GetType]() IsNot GetType(FormFront) Then
                    ' The form is brought forward before Close so the user sees it while its close
                    ' handling runs. If it is still in the container afterwards, the close was
                    ' refused and the walk stops.
                    If (openForm.HasUnsavedChanges) Then
                        log.Debug(openForm.[GetType]().FullName + " has unsaved changes")
                        openForm.Activate()
                        openForm.Focus()
                        openForm.Close()
                        If Framework.Statics.LORVAFENFormContainer.Contains(openForm) Then
                            log.Debug(openForm.[GetType]().FullName + ", user did not want to close this form")
                            Return False
                        End If
                        log.Debug(openForm.[GetType]().FullName + " was closed!")
                    Else
                        ' Without unsaved changes the close is expected to go through; still being
                        ' in the container means something cancelled it.
                        openForm.Close()
                        If (Framework.Statics.LORVAFENFormContainer.Contains(openForm)) Then
                            log.Debug(openForm.[GetType]().FullName + ", something prevented the form from closing.. maybe a dialog.")
                            Return False
                        End If
                        log.Debug(openForm.[GetType]().FullName + " was closed!")
                    End If
                End If

            End If

        Next
        log.Debug("---------CloseAllFormsButFront------------END")


        Return True
    End Function


    ''' <summary>
    ''' Same backward walk and stop-on-refusal rule as CloseAllFormsButFront, but only for
    ''' FormContractInvoiceOverview and FormAdmin, matched by exact type; all other forms stay open.
    ''' </summary>
    Public Function CloseForms_Economy_And_Administration() As Boolean
        log.Debug("---------CloseForms_Economy_And_Administration------------BEGIN")
        For i As Integer = Framework.Statics.LORVAFENFormContainer.Count - 1 To 0 Step -1

            Dim openForm = DirectCast(Framework.Statics.LORVAFENFormContainer(i), FormMainBase)

            If openForm.[GetType]() Is GetType(Modules.Economy.Forms.FormContractInvoiceOverview) OrElse _
               openForm.[GetType]() Is GetType(Modules.Admin.Forms.FormAdmin) Then
                If (openForm.HasUnsavedChanges) Then
                    log.Debug(openForm.[GetType]().FullName + " has unsaved changes")
                    openForm.Activate()
                    openForm.Focus()
                    openForm.Close()
                    If Framework.Statics.LORVAFENFormContainer.Contains(openForm) Then
                        log.Debug(openForm.[GetType]().FullName + ", user did not want to close this form")
                        Return False
                    End If
                    log.Debug(openForm.[GetType]().FullName + " was closed!")
                Else
                    openForm.Close()
                    If (Framework.Statics.LORVAFENFormContainer.Contains(openForm)) Then
                        log.Debug(openForm.[GetType]().FullName + ", something prevented the form from closing.. maybe a dialog.")
                        Return False
                    End If
                    log.Debug(openForm.[GetType]().FullName + " was closed!")
                End If
            End If

        Next
        log.Debug("---------CloseForms_Economy_And_Administration------------END")
        Return True
    End Function


    Public Sub ShowUserInfo()
        Dim User As New FormUserInfo
        User.ShowDialog()
    End Sub

    ''' <summary>
    ''' Any exception from Process.Start is shown through LORVAFENMessageHandler with the
    ''' ERR_OPEN_URL text and is not rethrown.
    ''' </summary>
    Public Sub ExecuteLink(Link As String)
        Try
            Process.Start(Link)
        Catch ex As Exception
            LORVAFENMessageHandler.ShowMessageAndError(LORVAFENResourcePool.GetString("ERR_OPEN_URL"), ex, 16)
        End Try
    End Sub

End Module
