' Loads the client, server and statistics settings files from a per-client folder, plus record
' templates from the shipped Config folder, into XmlDocuments, and exposes typed getters and
' setters over them. Most typed properties go through GetValue/SetValue or
' GetArrayList/SetArrayList, which address an element as root/section/name, return the caller's
' default when it is absent, and create missing section and name elements when writing. The
' constructor fixes folders and file names; LoadConfiguration must then run before any accessor,
' and it publishes this instance as Statics.TMCServerConfig. Booking colours are read through a
' per-instance cache, and several booking setters also mirror their value into
' CybeTor.Framework.Statics.
Imports System.Data.OleDb
Imports System.Xml
Imports System.Drawing
Imports System.Text
Imports PrireRel.Configuration

''' <summary>
''' Holds the client, server and statistics settings plus the record templates as in-memory
''' XmlDocuments. Setters change only the loaded document. The statistics setters and most
''' journal setters save at once through Statics.LORVAFENConfiguration. Every other setter needs a
''' later SaveClientConfiguration, SaveServerConfiguration or SaveConfiguration, or the change
''' is lost on exit. LoadConfiguration must run before any getter, since each read walks a
''' loaded document.
''' </summary>
Public Class ConfigurationManager
    Implements IDisposable, IServerConfig, IGeneralConfig, IPrinterConfig, IJournalConfig, IRenmenoCareApiConfig

    ''' <summary>
    ''' Shared ColorConverter used to parse the colour fallbacks in the Booking colour properties
    ''' and the stored colour text in GetBookingColor.
    ''' </summary>
    Private CC As New System.Drawing.ColorConverter

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
#Region "Fields"
    ''' <summary>
    ''' Template file names, set by the constructor; the schema ones are resolved against
    ''' ConfigFolder, not the client folder.
    ''' </summary>
    Private ControlDataMapperFileName As String
    Private PatientFileName As String
    Private CountyFileName As String
    Private DentistFileName As String
    Private ClinicFileName As String
    Private PatientFamilyMemberFileName As String
    Private PatientEventFileName As String

    'ConfigFileNames
    Private _ServerFileName As String
    Private _UserLogFileName As String
    Private _StatisticsFileName As String

    ''' <summary>
    ''' Raw program folder as passed to the constructor; it may end in \bin, which
    ''' ProgramFolderNoBin strips.
    ''' </summary>
    Private _sProgramFolder As String
    Private _sImageFolder As String
    Private _sConfigFolder As String
    Private _sFileName As String
    Private _sFormText As String
    Private _configFolderClient As String
    Private _sLanguage As Integer


    Private XMLUserLog As XmlDocument
    ''' <summary>
    ''' Client settings document read and written by most properties; XMLServer and XMLStatistics
    ''' hold the server and statistics files from the same client folder.
    ''' </summary>
    Private XMLConfig As XmlDocument
    Private XMLServer As XmlDocument
    Private XMLStatistics As XmlDocument
    ''' <summary>
    ''' Template documents loaded by LoadSchemaTemplates and handed out only as deep copies by the
    ''' Get...XML methods.
    ''' </summary>
    Private XMLPatient As XmlDocument
    Private XMLClinic As XmlDocument
    Private XMLCounty As XmlDocument
    Private XMLDentist As XmlDocument
    Private XMLPatientFamilyMember As xmlDocument
    Private XMLPatientEvent As xmlDocument
    Private XMLControlDataMapper As XmlDocument

    Private PathToConfigFiles As String

    Public Enum ClientLanguage
        da = 0
    End Enum

    ''' <summary>
    ''' Leaves folders and file names unset; they must be assigned before any Load method, since
    ''' Path.Combine rejects Nothing.
    ''' </summary>
    Public Sub New()


    End Sub

    ''' <summary>
    ''' Derives every folder from ProgramFolder and fixes the file names; nothing is read from disk
    ''' until the Load methods run. ProgramFolder is assigned first because ImageFolder and
    ''' ConfigFolder are built from ProgramFolderNoBin.
    ''' </summary>
    Public Sub New(ProgramFolder As String, Language As ClientLanguage, FormName As String, Optional AltConfigPath As String = "")
        Me.ProgramFolder = ProgramFolder
        FormText = FormName
        ' For example ProgramFolder C:\App\bin gives ImageFolder C:\App\images.
        ImageFolder = ProgramFolderNoBin & "\images"

        ' The Config folder beside the program holds the shipped templates and is passed to
        ' EnsureClientConfigPath for each editable file.
        ConfigFolder1 = System.IO.Path.Combine(ProgramFolderNoBin, "Config")

        ' An empty or Nothing AltConfigPath selects the folder from
        ' ConfigHelper.ClientConfigFolderProper; otherwise the given path is used for loading and
        ' saving the three editable files.
        If String.IsNullOrEmpty(AltConfigPath) Then
            ConfigFolderClientProper = Config.ConfigHelper.ClientConfigFolderProper
        Else
            ConfigFolderClientProper = AltConfigPath
        End If

        ' Names of the three editable documents, resolved against ConfigFolderClientProper by the
        ' Load and Save methods.
        ConfigFileName = "LORVAFENClientConfig.xml"
        ServerFileName = "LORVAFENServerConfig.xml"
        StatisticsFileName = "LorviLinConfig.xml"

        ' Template names, resolved against ConfigFolder by LoadSchemaTemplates.
        PatientFileName = "LORVAFENPatientSchema.xml"
        DentistFileName = "LORVAFENDentistSchema.xml"
        CountyFileName = "LORVAFENCountySchema.xml"
        ClinicFileName = "LORVAFENClinicSchema.xml"
        PatientFamilyMemberFileName = "LORVAFENPatientFamilyMemberSchema.xml"
        PatientEventFileName = "LORVAFENPatientEventSchema.xml"
        ControlDataMapperFileName = "LORVAFENMapFormCtrlToPatientData.xml"
    End Sub

    Public Property StatisticsSearchPaths() As ArrayList
        Get
            ' Read as the list of value children of statisticDefinitions/searchPaths; when that
            ' element is absent GetArrayList returns an empty list.
            Return GetArrayList(XMLStatistics, "statisticDefinitions", "searchPaths", ProgramFolderNoBin & "\statistics")
        End Get
        Set(value As ArrayList)
            ' Replaces the whole stored list, then saves through the shared
            ' Statics.LORVAFENConfiguration instance; the immediate save persists this change only
            ' when that instance is this object.
            SetArrayList(XMLStatistics, "statisticDefinitions", "searchPaths", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    Public Property StatisticsServer() As String
        Get
            ' The literal is returned only when databaseConnection/server is missing; an empty
            ' element returns an empty string.
            Return GetString(XMLStatistics, "databaseConnection", "server", "dbserver.example")
        End Get
        Set(value As String)
            SetString(XMLStatistics, "databaseConnection", "server", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    Public Property StatisticsServerHistory() As ArrayList
        Get
            ' Histories are value lists like searchPaths, so setting one rewrites every entry
            ' rather than appending.
            Return GetArrayList(XMLStatistics, "databaseConnection", "serverHistory", "")
        End Get
        Set(value As ArrayList)
            SetArrayList(XMLStatistics, "databaseConnection", "serverHistory", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    Public Property StatisticsDatabase() As String
        Get
            Return GetString(XMLStatistics, "databaseConnection", "database", "tmtdemojour")
        End Get
        Set(value As String)
            SetString(XMLStatistics, "databaseConnection", "database", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    Public Property StatisticsDatabaseHistory() As ArrayList
        Get
            Return GetArrayList(XMLStatistics, "databaseConnection", "databaseHistory", "")
        End Get
        Set(value As ArrayList)
            SetArrayList(XMLStatistics, "databaseConnection", "databaseHistory", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    Public Property StatisticsCloseExcel() As String
        Get
            ' Stored as a Boolean but exposed as text: the getter returns "True" or "False" via
            ' CStr, and the setter needs text CBool accepts, or the conversion throws before
            ' anything is written or saved.
            Return CStr(GetBoolean(XMLStatistics, "saveFile", "close", False))
        End Get
        Set(value As String)
            SetBoolean(XMLStatistics, "saveFile", "close", CBool(value))
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    Public Property StatisticsSaveFilePath() As String
        Get
            Return GetString(XMLStatistics, "saveFile", "path", "")
        End Get
        Set(value As String)
            SetString(XMLStatistics, "saveFile", "path", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set

    End Property

    Public Property StatisticsOverwrite() As String
        Get
            ' Unlike StatisticsCloseExcel this flag is stored as raw text; the default CStr(False)
            ' is "False" and the setter writes whatever string it receives.
            Return GetString(XMLStatistics, "saveFile", "overwrite", CStr(False))
        End Get
        Set(value As String)
            SetString(XMLStatistics, "saveFile", "overwrite", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    Public Property StatisticsSaveAutomatically() As String
        Get
            Return GetString(XMLStatistics, "saveFile", "saveAutomatically", CStr(True))
        End Get
        Set(value As String)
            SetString(XMLStatistics, "saveFile", "saveAutomatically", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    Public Property StatisticsSaveFileAddDate() As Boolean
        Get
            ' addDate and addTime are Booleans with default True; their format strings are stored
            ' exactly as given and nothing here checks them.
            Return GetBoolean(XMLStatistics, "saveFile", "addDate", True)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLStatistics, "saveFile", "addDate", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set

    End Property

    Public Property StatisticsSaveFileAddDateFormat() As String
        Get
            Return GetString(XMLStatistics, "saveFile", "dateFormat", "YYYYMMDD")
        End Get
        Set(value As String)
            SetString(XMLStatistics, "saveFile", "dateFormat", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    Public Property StatisticsTimeoutValue() As String
        Get
            ' Kept as text; the default is "30000" and no numeric check is made on read or write.
            Return GetString(XMLStatistics, "saveFile", "timeoutValue", CStr(30000))
        End Get
        Set(value As String)
            SetString(XMLStatistics, "saveFile", "timeoutValue", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    Public Property StatisticsSaveFileAddTime() As Boolean
        Get
            Return GetBoolean(XMLStatistics, "saveFile", "addTime", True)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLStatistics, "saveFile", "addTime", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    Public Property StatisticsSaveFileAddTimeFormat() As String
        Get
            Return GetString(XMLStatistics, "saveFile", "timeFormat", "HHMMSS")
        End Get
        Set(value As String)
            SetString(XMLStatistics, "saveFile", "timeFormat", value)
            Statics.LORVAFENConfiguration.SaveStatisticsConfiguration()
        End Set
    End Property

    ''' <summary>
    ''' Only the exact text "1" in the server document's AutoUpdate element counts as enabled; a
    ''' Nothing result or any other text, such as "true", gives False.
    ''' </summary>
    Public Function ShouldAutoUpdate() As Boolean
        Dim AutoUpdate As Boolean
        Dim getAUH As String = "AutoUpdate"
        Dim Value As String

        Value = Tools.GetValueByTagName(getAUH, XMLServer)
        If Value IsNot Nothing AndAlso Value = "1" Then
            AutoUpdate = True
        Else
            AutoUpdate = False
        End If
        Return AutoUpdate
    End Function

    Public Sub SetShouldAutoUpdate(state As Boolean)
        Dim Node As XmlNode

        ' Searched at any depth in the server document; when no AutoUpdate element exists nothing
        ' is created and the call has no effect. The change stays in memory until
        ' SaveServerConfiguration.
        Node = XMLServer.SelectSingleNode("//AutoUpdate")
        If Node IsNot Nothing Then
            If state Then
                Node.InnerText = "1"
            Else
                Node.InnerText = "0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same "1"-only rule as ShouldAutoUpdate, but read from the client document.
    ''' </summary>
    Public Function ShouldOpenPatientOnSingleHit() As Boolean
        Dim ShouldOpenPatient As Boolean
        Dim getAUH As String = "OpenPatientOnSingleHit"
        Dim Value As String
        Value = Tools.GetValueByTagName(getAUH, XMLConfig)
        If Value IsNot Nothing AndAlso Value = "1" Then
            ShouldOpenPatient = True
        Else
            ShouldOpenPatient = False
        End If
        Return ShouldOpenPatient
    End Function

    Public Sub SetShouldOpenPatientOnSingleHit(state As Boolean)
        Dim Node As XmlNode
        ' As in SetShouldAutoUpdate, a missing element is not created; persisting needs
        ' SaveClientConfiguration.
        Node = XMLConfig.SelectSingleNode("//OpenPatientOnSingleHit")
        If Node IsNot Nothing Then
            If state Then
                Node.InnerText = "1"
            Else
                Node.InnerText = "0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the field itself rather than a clone, so edits by one caller are seen by every later
    ''' caller.
    ''' </summary>
    Public Function GetControlDataMapper() As XmlDocument
        Return XMLControlDataMapper
    End Function

    ''' <summary>
    ''' CloneNode(True) makes a deep copy, so a caller can fill in the template without altering the
    ''' loaded one; cloning an XmlDocument yields an XmlDocument, which the assignment relies on.
    ''' </summary>
    Public Function GetPatientXML() As XmlDocument
        Dim XMLDoc As XmlDocument
        XMLDoc = XMLPatient.CloneNode(True)
        Return XMLDoc
    End Function

    ''' <summary>
    ''' Each template getter below follows GetPatientXML: a fresh deep copy per call, so every call
    ''' copies the whole template.
    ''' </summary>
    Public Function GetClinicXML() As XmlDocument
        Dim XMLDoc As XmlDocument
        XMLDoc = XMLClinic.CloneNode(True)
        Return XMLDoc
    End Function

    Public Function GetCountyXML() As XmlDocument
        Dim XMLDoc As XmlDocument
        XMLDoc = XMLCounty.CloneNode(True)
        Return XMLDoc
    End Function

    Public Function GetDentistXML() As XmlDocument
        Dim XMLDoc As XmlDocument
        XMLDoc = XMLDentist.CloneNode(True)
        Return XMLDoc
    End Function

    Public Function GetPatientEventXML() As XmlDocument
        Dim XMLDoc As XmlDocument
        XMLDoc = XMLPatientEvent.CloneNode(True)
        Return XMLDoc
    End Function

    Public Function GetPatientFamilyMemberXML() As xmlDocument
        Dim XMLDoc As XmlDocument
        XMLDoc = XMLPatientFamilyMember.CloneNode(True)
        Return xmlDoc
    End Function

    Public Function GetServerTimeout() As Integer
        Dim getUTO As String = "ServerTimeout"
        Dim Value As String
        ' The tag's text is converted with CInt, so non-numeric text throws; only a Nothing result
        ' falls back to 600000.
        Value = Tools.GetValueByTagName(getUTO, XMLServer)

        If Not Value Is Nothing Then
            Return CInt(Value)
        Else
            Return 600000
        End If
    End Function

    ''' <summary>
    ''' Builds the XPath "//" &amp; id, so the first element with that name at any depth matches,
    ''' e.g. id "UpdateUrl" gives //UpdateUrl; the id must be a valid XPath name or SelectSingleNode
    ''' throws.
    ''' </summary>
    Public Function GetNode(XMLDoc As XmlDocument, id As String) As XmlNode
        Return XMLDoc.SelectSingleNode("//" & id)
    End Function

    Public Sub SetServerTimeout(MilliSecs As Integer)
        Dim Node As XmlNode
        ' Writes MilliSecs as plain decimal text; if the element is missing the value is dropped
        ' rather than created.
        Node = GetNode(XMLServer, "ServerTimeout")
        If Node IsNot Nothing Then
            Node.InnerText = MilliSecs.ToString
        End If
    End Sub

    Public Function GetUpdateURL() As String
        Dim Node As XmlNode

        ' Returns an empty string instead of Nothing when the server document has no UpdateUrl
        ' element.
        Node = GetNode(XMLServer, "UpdateUrl")
        If Node IsNot Nothing Then
            Return Node.InnerText
        Else
            Return ""
        End If
    End Function

    Public Property JournalShowOnlyOpen() As Boolean
        Get
            ' Journal flags live in the client document's Journal section; each of these setters
            ' saves the whole client file at once through Statics.LORVAFENConfiguration.
            Return GetBoolean(XMLConfig, "Journal", "ShowOnlyOpen", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Journal", "ShowOnlyOpen", value)
            Statics.LORVAFENConfiguration.SaveClientConfiguration()
        End Set
    End Property

    Public Property JournalShowOrtoOverview() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Journal", "ShowOrtoOverview", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Journal", "ShowOrtoOverview", value)
            Statics.LORVAFENConfiguration.SaveClientConfiguration()
        End Set
    End Property

    Public Property JournalDefaultActionOnAddAdmJournalNote() As Integer
        Get
            Return GetInteger(XMLConfig, "Journal", "DefaultActionOnAddAdmJournalNote", 0)
        End Get
        Set(value As Integer)
            SetInteger(XMLConfig, "Journal", "DefaultActionOnAddAdmJournalNote", value)
            Statics.LORVAFENConfiguration.SaveClientConfiguration()
        End Set
    End Property

    Public Property JournalShowCancelled() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Journal", "ShowCancelled", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Journal", "ShowCancelled", value)
            Statics.LORVAFENConfiguration.SaveClientConfiguration()
        End Set
    End Property

    Public Property JournalShowAdministrativelyStopped() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Journal", "ShowAdministrativelyStopped", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Journal", "ShowAdministrativelyStopped", value)
            Statics.LORVAFENConfiguration.SaveClientConfiguration()
        End Set
    End Property

    Public Property JournalShowNoSchemaesInMainContinuation() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Journal", "ShowNoSchemaesInMainContinuation", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Journal", "ShowNoSchemaesInMainContinuation", value)
            Statics.LORVAFENConfiguration.SaveClientConfiguration()
        End Set
    End Property

    Public Property JournalShowNotes() As Boolean
        Get
            ' ShowNotes is the only Journal flag in this group that defaults to True when absent.
            Return GetBoolean(XMLConfig, "Journal", "ShowNotes", True)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Journal", "ShowNotes", value)
            Statics.LORVAFENConfiguration.SaveClientConfiguration()
        End Set
    End Property

    Public Property JournalStandardElements() As String
        Get
            Return GetString(XMLConfig, "Journal", "StandardElements", "")
        End Get
        Set(value As String)
            ' Unlike the Journal setters around it, this one does not save, so the value survives
            ' only if a Save method runs later.
            SetString(XMLConfig, "Journal", "StandardElements", value)
        End Set
    End Property

    Public Property JournalIgnoreDoNotShowInContinuation() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Journal", "IgnoreDoNotShowInContinuation", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Journal", "IgnoreDoNotShowInContinuation", value)
            Statics.LORVAFENConfiguration.SaveClientConfiguration()
        End Set
    End Property

    Public Property CollateScorRegistrations() As Boolean
        Get
            ' Stored in the Journal section and saved at once like the Journal flags.
            Return GetBoolean(XMLConfig, "Journal", "CollateScorRegistrations", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Journal", "CollateScorRegistrations", value)
            Statics.LORVAFENConfiguration.SaveClientConfiguration()
        End Set
    End Property

    Public Property CalendarFont() As String
        Get
            ' The Booking, FindPatient, PatientCard and MailMerge settings below change only
            ' XMLConfig; SaveClientConfiguration must be called to keep them.
            Return GetString(XMLConfig, "Booking", "CalendarFont", "Verdana")
        End Get
        Set(value As String)
            SetString(XMLConfig, "Booking", "CalendarFont", value)
        End Set
    End Property

    Public Property CalendarFontSize() As Integer
        Get
            Return GetInteger(XMLConfig, "Booking", "CalendarFontSize", 7)
        End Get
        Set(value As Integer)
            SetInteger(XMLConfig, "Booking", "CalendarFontSize", value)
        End Set
    End Property

    Public Property PatientSearchDefaultStatus() As String
        Get
            Return GetString(XMLConfig, "FindPatient", "DefaultStatus", "")
        End Get
        Set(value As String)
            SetString(XMLConfig, "FindPatient", "DefaultStatus", value)
        End Set
    End Property

    Public Property PatientCardShowBookingsFrom() As Integer
        Get
            Return GetInteger(XMLConfig, "PatientCard", "ShowBookingsFrom", 6)
        End Get
        Set(value As Integer)
            SetInteger(XMLConfig, "PatientCard", "ShowBookingsFrom", value)
        End Set
    End Property

    Public Property PatientCardShowBookingsTo() As Integer
        Get
            Return GetInteger(XMLConfig, "PatientCard", "ShowBookingsTo", 18)
        End Get
        Set(value As Integer)
            SetInteger(XMLConfig, "PatientCard", "ShowBookingsTo", value)
        End Set
    End Property

    Public Property MailMergeSeperator() As String
        Get
            ' The element name keeps the spelling MailMergeSeperator; renaming it would make
            ' existing files fall back to ";".
            Return GetString(XMLConfig, "MailMerge", "MailMergeSeperator", ";")
        End Get
        Set(value As String)
            SetString(XMLConfig, "MailMerge", "MailMergeSeperator", value)
        End Set
    End Property

    Public Property BookingSettingsFilename() As String
        Get
            Return GetString(XMLConfig, "Booking", "BookingSettingsFilename", "")
        End Get
        Set(value As String)
            SetString(XMLConfig, "Booking", "BookingSettingsFilename", value)
        End Set
    End Property

    Public Sub SetUpdateURL(UpdateURL As String)
        Dim Node As Object

        ' Same missing-element rule as SetServerTimeout: the URL is written only into an existing
        ' UpdateUrl element.
        Node = GetNode(XMLServer, "UpdateUrl")
        If Node IsNot Nothing Then
            Node.innertext = UpdateURL
        End If
    End Sub

    Public Function GetSupportURL() As String
        Dim Node As XmlNode

        ' Returns "" when the server document has no SupportURL element.
        Node = GetNode(XMLServer, "SupportURL")
        If Node IsNot Nothing Then
            Return Node.InnerText
        Else
            Return ""
        End If

    End Function

    Public Function GetFAQURL() As String
        Dim getUrl As String = "FAQURL"
        ' Returns whatever Tools.GetValueByTagName yields, with no Nothing-to-empty fallback such
        ' as GetHelpFileName has.
        Return Tools.GetValueByTagName(getUrl, XMLServer)
    End Function

    Public Function GetProductSiteURL() As String
        Dim getUrl As String = "ProductSiteURL"
        ' The product site and owner URLs come from the client document, while the FAQ, support
        ' and update URLs come from the server document.
        Return Tools.GetValueByTagName(getUrl, XMLConfig)
    End Function

    Public Function GetProductOwnerURL() As String
        Dim getUrl As String = "ProductOwnerURL"
        Return Tools.GetValueByTagName(getUrl, XMLConfig)
    End Function


    Public Function GetDefaultWindowWidth() As Integer
        Dim getWW As String = "DefaultWindowWidth"
        Dim WW As Object
        WW = Tools.GetValueByTagName(getWW, XMLConfig)

        ' An empty value falls back to 800; any other text goes through CInt and throws if it is
        ' not numeric.
        If WW = "" Then
            Return 800
        Else
            Return CInt(WW)
        End If
    End Function

    Public Function GetDefaultWindowHeight() As Integer
        Dim getWH As String = "DefaultWindowHeight"
        Dim WH As Object
        WH = Tools.GetValueByTagName(getWH, XMLConfig)

        ' Same rule as GetDefaultWindowWidth, with 580 as the fallback.
        If WH = "" Then
            Return 580
        Else
            Return CInt(WH)
        End If
    End Function

    Public Function GetHelpFileName() As String
        Dim getUrl As String = "HelpFileName"
        ' A Nothing lookup result becomes "", so callers can test for an empty name.
        Dim _Value As String = Tools.GetValueByTagName(getUrl, XMLServer)
        If Not _Value Is Nothing Then
            Return _Value
        Else
            Return ""
        End If
    End Function

    Public Function GetXMLCoding() As System.Text.Encoding
        Dim getUrl As String = "XMLCoding"
        Dim Value As String

        ' When the lookup gives Nothing UTF-8 is used; any text goes through
        ' GetEncodingFromString.
        Value = Tools.GetValueByTagName(getUrl, XMLServer)
        If Not Value Is Nothing Then
            Return GetEncodingFromString(Value)
        Else
            Return System.Text.Encoding.UTF8
        End If
    End Function

    ''' <summary>
    ''' Matches case-insensitively against utf-7, utf-8, unicode (Encoding.Unicode, UTF-16) and
    ''' ascii; anything else, such as "latin1", falls back to UTF-8 without an error. For example
    ''' "UTF-8" lowers to "utf-8" and returns UTF8.
    ''' </summary>
    Private Function GetEncodingFromString(Value As String) As System.Text.Encoding
        If Value.ToLower = "utf-7" Then
            Return System.Text.Encoding.UTF7
        Else
            If Value.ToLower = "utf-8" Then
                Return System.Text.Encoding.UTF8
            Else
                If Value.ToLower = "unicode" Then
                    Return System.Text.Encoding.Unicode
                Else
                    If Value.ToLower = "ascii" Then
                        Return System.Text.Encoding.ASCII
                    Else
                        Return System.Text.Encoding.UTF8
                    End If
                End If
            End If
        End If
    End Function

    Public Function GetHTTPCoding() As System.Text.Encoding
        Dim getUrl As String = "HTTPCoding"
        Dim Value As String

        ' Same lookup and fallback as GetXMLCoding, for the HTTPCoding tag.
        Value = Tools.GetValueByTagName(getUrl, XMLServer)
        If Not Value Is Nothing Then
            Return GetEncodingFromString(Value)
        Else
            Return System.Text.Encoding.UTF8
        End If
    End Function

    Public Function GetServerURL() As String
        ' Read from Servers/serverUrl in the server document; an empty and a missing element both
        ' yield "".
        Return GetString(XMLServer, "Servers", "serverUrl", "")
    End Function

    Public Function GetServerURLHistory() As String
        ' The history is stored as one text value, not as a value list like the statistics
        ' histories.
        Return GetString(XMLServer, "Servers", "serverUrlHistory", "")
    End Function

    Public Sub SetServerURL(ServerURL As String)
        ' Creates Servers and serverUrl when needed; nothing reaches disk until
        ' SaveServerConfiguration.
        SetString(XMLServer, "Servers", "serverUrl", ServerURL)
    End Sub

    Public Sub SetServerURLHistory(ServerURLHistory As String)
        SetString(XMLServer, "Servers", "serverUrlHistory", ServerURLHistory)
    End Sub

    Public Function GetScannerDeviceId() As String
        ' Scanner settings live in the client document's Scanner section, with defaults "", False
        ' and 150 when absent.
        Return GetString(XMLConfig, "Scanner", "DeviceId", "")
    End Function

    Public Function GetScannerShowPreview() As Boolean
        Return GetBoolean(XMLConfig, "Scanner", "ShowPreview", False)
    End Function

    Public Function GetScannerTargetDPI() As Integer
        Return GetInteger(XMLConfig, "Scanner", "TargetDPI", 150)
    End Function

    Public Sub SetScannerDeviceId(DevId As String)
        ' The scanner setters only change XMLConfig; a later SaveClientConfiguration persists
        ' them.
        SetString(XMLConfig, "Scanner", "DeviceId", DevId)
    End Sub

    Public Sub SetScannerShowPreview(ShowPreview As Boolean)
        SetBoolean(XMLConfig, "Scanner", "ShowPreview", ShowPreview)
    End Sub

    Public Sub SetScannerTargetDPI(dpi As Integer)
        SetInteger(XMLConfig, "Scanner", "TargetDPI", dpi)
    End Sub

    Public Function GetMergeFileName() As String
        Dim getUrl As String = "MergeFileName"
        ' Read from the server document; a Nothing result becomes "".
        Dim _Value As String = Tools.GetValueByTagName(getUrl, XMLServer)
        If Not _Value Is Nothing Then
            Return _Value
        Else
            Return ""
        End If
    End Function

    Public Sub SetMergeFileName(MergeFileName As String)
        Dim Node As XmlNode
        ' Only updates an existing MergeFileName element at any depth in the server document; none
        ' is created.
        Node = GetNode(XMLServer, "MergeFileName")
        If Node IsNot Nothing Then
            Node.InnerText = MergeFileName
        End If
    End Sub

#Region "PatientEvent Settings"

    ''' <summary>
    ''' Both PatientEventClinics/Ids and PatientEventClinics/Names must exist in the client
    ''' document, since InnerText is read from each found node without a check.
    ''' </summary>
    Public Function GetPatientEventClinics() As PatientEventClinics
        Dim Clinic As New PatientEventClinics

        Clinic.Ids = ""
        Clinic.Names = ""

        Dim Node As XmlNode = XMLConfig.SelectSingleNode("//PatientEventClinics/Ids")
        Clinic.Ids = Node.InnerText

        Node = XMLConfig.SelectSingleNode("//PatientEventClinics/Names")
        Clinic.Names = Node.InnerText

        Node = Nothing
        Return Clinic
    End Function

    ''' <summary>
    ''' When a PatientEventClinics element exists, the first Ids and Names elements found anywhere
    ''' in the client document are updated; otherwise a new PatientEventClinics element with both
    ''' children is appended to the root. Only the in-memory document changes.
    ''' </summary>
    Public Sub SetPatientEventClinics(Clinics As PatientEventClinics)
        Dim Nodes As XmlNodeList
        If XMLConfig.GetElementsByTagName("PatientEventClinics").Count > 0 Then
            Nodes = XMLConfig.GetElementsByTagName("Ids")
            ' A missing Ids or Names element is skipped rather than added.
            If Nodes.Count > 0 Then
                Nodes.Item(0).InnerText = Clinics.Ids
            End If
            Nodes = XMLConfig.GetElementsByTagName("Names")
            If Nodes.Count > 0 Then
                Nodes.Item(0).InnerText = Clinics.Names
            End If
        Else
            Dim Element As XmlElement
            Dim SubElement As XmlElement

            Element = XMLConfig.CreateElement("PatientEventClinics")
            SubElement = XMLConfig.CreateElement("Ids")
            SubElement.InnerText = Clinics.Ids
            Element.AppendChild(SubElement)
            SubElement = XMLConfig.CreateElement("Names")
            SubElement.InnerText = Clinics.Names
            Element.AppendChild(SubElement)
            XMLConfig.DocumentElement.AppendChild(Element)
        End If
    End Sub

#End Region

    Public Property BookingColumnsDay() As String
        Get
            ' Column layouts are stored as single text values under Booking and only saved by
            ' SaveClientConfiguration.
            Return GetString(XMLConfig, "Booking", "BookingSettingsColumnsDay", "")
        End Get
        Set(value As String)
            SetString(XMLConfig, "Booking", "BookingSettingsColumnsDay", value)
        End Set
    End Property

    Public Property BookingColumnsSpan() As String
        Get
            Return GetString(XMLConfig, "Booking", "BookingSettingsColumnsSpan", "")
        End Get
        Set(value As String)
            SetString(XMLConfig, "Booking", "BookingSettingsColumnsSpan", value)
        End Set
    End Property

    Public ReadOnly Property BookingColorConfigElement() As XmlElement
        Get
            Dim Node As XmlNode
            ' Finds BookingColorScheme at any depth, or appends an empty one to the root and
            ' returns it, so callers get an element rather than Nothing; a created element stays
            ' unsaved until SaveClientConfiguration.
            Node = GetNode(XMLConfig, "BookingColorScheme")
            If Node Is Nothing Then
                Dim E As XmlElement
                E = XMLConfig.CreateElement("BookingColorScheme")
                XMLConfig.DocumentElement.AppendChild(E)
                Return E
            Else
                Return CType(Node, XmlElement)
            End If
        End Get
    End Property

    Public ReadOnly Property BookingConfigElement() As XmlElement
        Get
            Dim Node As XmlNode
            ' Same find-or-create rule as BookingColorConfigElement, for the Booking section.
            Node = GetNode(XMLConfig, "Booking")
            If Node Is Nothing Then
                Dim E As XmlElement
                E = XMLConfig.CreateElement("Booking")
                XMLConfig.DocumentElement.AppendChild(E)
                Return E
            Else
                Return CType(Node, XmlElement)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Builds an absolute path from the root element's name, e.g. root Config, section Journal and
    ''' name ShowNotes select /Config/Journal/ShowNotes; a Nothing section selects a direct child of
    ''' the root. Returns InnerText, or Nothing when absent, so callers can tell missing from empty.
    ''' </summary>
    Private Function GetValue(XML As XmlDocument, section As String, name As String) As String
        Dim RootNodeName As String = GetRootNodeName(XML)
        Dim Element As XmlElement
        If section Is Nothing Then
            Element = CType(XML.SelectSingleNode("/" & RootNodeName & "/" & name), XmlElement)
        Else
            Element = CType(XML.SelectSingleNode("/" & RootNodeName & "/" & section & "/" & name), XmlElement)
        End If
        If Not Element Is Nothing Then
            Return Element.InnerText
        Else
            Return Nothing
        End If
    End Function

    Public Function GetInteger(XML As XmlDocument, section As String, name As String, defaultInt As Integer) As Integer
        ' The Object result converts to Integer late-bound, so text "12" gives 12 but empty or
        ' non-numeric text throws; only a missing element gives defaultInt.
        Dim _Value As Object = GetValue(XML, section, name)
        If Not _Value Is Nothing Then
            Return _Value
        Else
            Return defaultInt
        End If
    End Function

    Public Function GetNullableInteger(XML As XmlDocument, section As String, name As String) As Nullable(Of Integer)
        ' Unlike GetInteger, both a missing and an empty element give a Nullable without a value;
        ' SetNullableInteger writes "" for that case, so the two round-trip.
        Dim _Value As Object = GetValue(XML, section, name)
        If Not String.IsNullOrEmpty(_Value) Then
            Return New Nullable(Of Integer)(CInt(_Value))
        Else
            Return New Nullable(Of Integer)
        End If
    End Function

    Public Function GetBoolean(XML As XmlDocument, section As String, name As String, defaultBool As Boolean) As Boolean
        ' Text converts to Boolean late-bound: "True" and "False", as written by SetBoolean,
        ' round-trip, while text that is not a Boolean throws. A missing element gives
        ' defaultBool.
        Dim _Value As Object = GetValue(XML, section, name)
        If Not _Value Is Nothing Then
            Return _Value
        Else
            Return defaultBool
        End If
    End Function

    Public Function GetString(XML As XmlDocument, section As String, name As String, defaultStr As String) As String
        ' Empty element text is returned as ""; defaultStr applies only when the element is
        ' missing.
        Dim _Value As Object = GetValue(XML, section, name)
        If Not _Value Is Nothing Then
            Return _Value
        Else
            Return defaultStr
        End If
    End Function

    ''' <summary>
    ''' Collects the InnerText of every value element below the target, in document order;
    ''' GetElementsByTagName searches all descendants, not only direct children. A missing target
    ''' gives an empty list.
    ''' </summary>
    Public Function GetArrayList(XML As XmlDocument, section As String, name As String, defaultStr As String) As ArrayList
        Dim List As New ArrayList
        Dim RootNodeName As String = GetRootNodeName(XML)
        Dim Element As XmlElement
        If section Is Nothing Then
            Element = CType(XML.SelectSingleNode("/" & RootNodeName & "/" & name), XmlElement)
        Else
            Element = CType(XML.SelectSingleNode("/" & RootNodeName & "/" & section & "/" & name), XmlElement)
        End If
        If Not Element Is Nothing Then
            Dim SubElement As XmlElement
            For Each SubElement In Element.GetElementsByTagName("value")
                List.Add(SubElement.InnerText)
                SubElement = Nothing
            Next
        End If
        Return List
    End Function

    ''' <summary>
    ''' Finds or creates the section and name elements, then RemoveAll clears the name element's
    ''' children and attributes and one value child is written per item, so the stored list matches
    ''' the given one. A Nothing or empty list leaves the element empty.
    ''' </summary>
    Private Sub SetArrayList(XML As XmlDocument, section As String, name As String, Value As ArrayList)
        Dim SectionElement As XmlElement
        Dim RootNodeName As String = GetRootNodeName(XML)
        Dim NameElement As XmlElement
        If section Is Nothing Then
            NameElement = CType(XML.SelectSingleNode("/" & RootNodeName & "/" & name), XmlElement)
            If NameElement Is Nothing Then
                NameElement = XML.CreateElement(name)
                XML.FirstChild.AppendChild(NameElement)
            End If
        Else
            SectionElement = CType(XML.SelectSingleNode("/" & RootNodeName & "/" & section), XmlElement)
            If SectionElement Is Nothing Then
                SectionElement = XML.CreateElement(section)
                CType(XML.SelectSingleNode("/" & RootNodeName), XmlElement).AppendChild(SectionElement)
            End If
            ' A relative SelectSingleNode, so only a direct child of the section matches.
            NameElement = SectionElement.SelectSingleNode(name)
            If NameElement Is Nothing Then
                NameElement = XML.CreateElement(name)
                SectionElement.AppendChild(NameElement)
            End If
        End If
        NameElement.RemoveAll()
        If Not Value Is Nothing Then
            If Value.Count > 0 Then
                Dim SubSubElement As XmlElement
                Dim Index As Integer
                For Index = 0 To Value.Count - 1
                    SubSubElement = NameElement.OwnerDocument.CreateElement("value")
                    ' Each item is stored as CStr of it, so an Integer 5 is written, and later
                    ' read back by GetArrayList, as the string "5".
                    SubSubElement.InnerText = CStr(Value.Item(Index))
                    NameElement.AppendChild(SubSubElement)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same addressing as GetValue; missing section and name elements are created under the root,
    ''' so a setter works on a document that lacks the key. Only the in-memory document is changed.
    ''' </summary>
    Private Sub SetValue(XML As XmlDocument, section As String, name As String, Value As String)
        Dim SectionElement As XmlElement
        Dim RootNodeName As String = GetRootNodeName(XML)
        Dim NameElement As XmlElement
        If section Is Nothing Then
            NameElement = CType(XML.SelectSingleNode("/" & RootNodeName & "/" & name), XmlElement)
            If NameElement Is Nothing Then
                SectionElement = CType(XML.SelectSingleNode("/" & RootNodeName), XmlElement)
                NameElement = XML.CreateElement(name)
                SectionElement.AppendChild(NameElement)
                NameElement.InnerText = Value
            Else
                NameElement.InnerText = Value
            End If
        Else
            SectionElement = CType(XML.SelectSingleNode("/" & RootNodeName & "/" & section), XmlElement)
            If SectionElement Is Nothing Then
                SectionElement = XML.CreateElement(section)
                CType(XML.SelectSingleNode("/" & RootNodeName), XmlElement).AppendChild(SectionElement)
            End If
            ' Relative lookup: only a direct child of the section is reused, otherwise a new one
            ' is appended.
            NameElement = CType(SectionElement.SelectSingleNode(name), XmlElement)
            If NameElement Is Nothing Then
                NameElement = XML.CreateElement(name)
                SectionElement.AppendChild(NameElement)
            End If
            NameElement.InnerText = Value
        End If
    End Sub

    Public Sub SetBoolean(XML As XmlDocument, section As String, name As String, bool As Boolean)
        ' CStr of a Boolean writes "True" or "False", the form GetBoolean reads back.
        SetValue(XML, section, name, CStr(bool))
    End Sub

    Public Sub SetInteger(XML As XmlDocument, section As String, name As String, int As Integer)
        SetValue(XML, section, name, CStr(int))
    End Sub

    Public Sub SetNullableInteger(XML As XmlDocument, section As String, name As String, int As Nullable(Of Integer))
        ' A value-less Nullable is written as an empty element rather than removed, which
        ' GetNullableInteger reads back as no value.
        If int.HasValue Then
            SetValue(XML, section, name, int.Value.ToString)
        Else
            SetValue(XML, section, name, "")
        End If
    End Sub

    Public Sub SetString(XML As XmlDocument, section As String, name As String, str As String)
        SetValue(XML, section, name, str)
    End Sub

#Region "BookingColor"

    Dim ColorHT As New Hashtable
    ''' <summary>
    ''' Booking colours by element name, filled on first read and updated by SetBookingColor; it is
    ''' not refreshed from XMLConfig, so edits made to the document by other means are not seen by
    ''' later reads.
    ''' </summary>
    Dim ColorCache As New Hashtable
    ''' <summary>
    ''' The first call for a name fixes the result: a found element is parsed by ColorConverter, a
    ''' missing one caches defaultColor, and later calls return the cached value whatever default
    ''' they pass.
    ''' </summary>
    Public Function GetBookingColor(name As String, defaultColor As System.Drawing.Color) As System.Drawing.Color
        Dim _Color As System.Drawing.Color
        If ColorCache.ContainsKey(name) Then
            Dim c As Object = ColorCache.Item(name)
            ' Returning Nothing from a Color function gives the structure's default value,
            ' Color.Empty.
            If c Is Nothing Then
                Return Nothing
            Else
                Return CType(c, Color)
            End If
        Else
            ' GetNode searches the whole client document, so the element is found wherever it
            ' sits, not only under BookingColorScheme.
            Dim Node As XmlNode = GetNode(XMLConfig, name)
            If Not Node Is Nothing Then
                ' Text the converter cannot parse throws here, before anything is cached, so the
                ' next call for that name tries the document again.
                Dim Converted As Object = Me.CC.ConvertFromString(Node.InnerText)
                If Converted Is Nothing Then
                    _Color = Nothing
                Else
                    _Color = CType(Converted, Color)
                End If
                ColorCache.Add(name, _Color)
                Return _Color
            Else
                ColorCache.Add(name, defaultColor)
                Return defaultColor
            End If
        End If
    End Function

    ''' <summary>
    ''' Updates an existing element found at any depth or creates one under BookingColorScheme,
    ''' writes the converter's text form and updates the cache so the next GetBookingColor returns
    ''' this colour. The file changes only after SaveClientConfiguration.
    ''' </summary>
    Public Sub SetBookingColor(name As String, Color As System.Drawing.Color)
        Dim Node As XmlNode = GetNode(XMLConfig, name)
        Dim E As XmlElement
        If Not Node Is Nothing Then
            E = CType(Node, XmlElement)
        Else
            E = XMLConfig.CreateElement(name)
            BookingColorConfigElement.AppendChild(E)
        End If
        Dim CC As New System.Drawing.ColorConverter
        E.InnerText = CC.ConvertToString(Color)
        If ColorCache.ContainsKey(name) Then
            ColorCache.Item(name) = Color
        Else
            ColorCache.Add(name, Color)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Printer settings live in the client document's Printing section and back IPrinterConfig;
    ''' their setters do not save.
    ''' </summary>
    Public Property PrinterName As String Implements IPrinterConfig.PrinterName
        Get
            Return GetString(XMLConfig, "Printing", "PrinterName", "")
        End Get
        Set(value As String)
            SetString(XMLConfig, "Printing", "PrinterName", Value)
        End Set
    End Property

    Public Property PrinterPaperSource As String Implements IPrinterConfig.PrinterPaperSource
        Get
            Return GetString(XMLConfig, "Printing", "PaperSource", "")
        End Get
        Set(value As String)
            SetString(XMLConfig, "Printing", "PaperSource", Value)
        End Set
    End Property

    Public Property CardPrinterName As String Implements IPrinterConfig.CardPrinterName
        Get
            Return GetString(XMLConfig, "Printing", "CardPrinterName", "")
        End Get
        Set(value As String)
            SetString(XMLConfig, "Printing", "CardPrinterName", Value)
        End Set
    End Property
    Public Property CardPrinterPaperSource As String Implements IPrinterConfig.CardPrinterPaperSource
        Get
            ' CardPaperSource is the only Printing setting with a non-empty default.
            Return GetString(XMLConfig, "Printing", "CardPaperSource", "Auto")
        End Get
        Set(value As String)
            SetString(XMLConfig, "Printing", "CardPaperSource", Value)
        End Set
    End Property
    ''' <summary>
    ''' A value list under Journal that also backs IJournalConfig.JournalPhrases; unlike the Journal
    ''' flags, setting it does not save.
    ''' </summary>
    Public Property JournalPhrases As ArrayList
        Get
            Return GetArrayList(XMLConfig, "Journal", "JournalPhrases", "")
        End Get
        Set(value As ArrayList)
            SetArrayList(XMLConfig, "Journal", "JournalPhrases", value)
        End Set
    End Property
    Public Property WorkDayStartHour() As Integer
        Get
            ' Work-day hours default to 8 and 16; nothing here checks that the start lies before
            ' the end.
            Return GetInteger(XMLConfig, "Booking", "WorkingDayStartHour", 8)
        End Get
        Set(value As Integer)
            SetInteger(XMLConfig, "Booking", "WorkingDayStartHour", value)
        End Set
    End Property

    Public Property WorkDayEndHour() As Integer
        Get
            Return GetInteger(XMLConfig, "Booking", "WorkingDayEndHour", 16)
        End Get
        Set(value As Integer)
            SetInteger(XMLConfig, "Booking", "WorkingDayEndHour", value)
        End Set
    End Property

    ''' <summary>
    ''' The setter updates CybeTor.Framework.Statics.DefaultBookingType before the document, so code
    ''' reading that static sees the new value without a reload; LoadClientConfiguration seeds the
    ''' same static at start.
    ''' </summary>
    Public Property DefaultBookingType() As Integer
        Get
            Return GetInteger(XMLConfig, "Booking", "DefaultBookingType", 0)
        End Get
        Set(value As Integer)
            CybeTor.Framework.Statics.DefaultBookingType = value
            SetInteger(XMLConfig, "Booking", "DefaultBookingType", value)
        End Set
    End Property

    Public Property BookingWarningStatusChangeFutureOffset() As Integer
        Get
            Return GetInteger(XMLConfig, "Booking", "BookingWarningStatusChangeFutureOffset", 30)
        End Get
        Set(value As Integer)
            log.Debug("client load here?")
            ' Mirrored into CybeTor.Framework.Statics the same way as DefaultBookingType.
            CybeTor.Framework.Statics.BookingWarningStatusChangeFutureOffset = value
            SetInteger(XMLConfig, "Booking", "BookingWarningStatusChangeFutureOffset", value)
        End Set
    End Property

    Public Property DefaultBookingStatus() As String
        Get
            Return GetString(XMLConfig, "Booking", "DefaultBookingStatus", CStr(0))
        End Get
        Set(value As String)
            CybeTor.Framework.Statics.DefaultBookingStatus = value
            ' Read as text with default "0", but written through SetInteger, so the assigned
            ' string must be numeric to convert to Integer; the static copy is assigned before
            ' that conversion.
            SetInteger(XMLConfig, "Booking", "DefaultBookingStatus", value)
        End Set
    End Property

    Public Property UseDefaultBookingType() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Booking", "UseDefaultBookingType", False)
        End Get
        Set(value As Boolean)
            CybeTor.Framework.Statics.UseDefaultBookingType = value
            SetBoolean(XMLConfig, "Booking", "UseDefaultBookingType", value)
        End Set
    End Property

    Public Property UseAlternateIcon() As Boolean
        Get
            ' Stored under FindPatient, not Booking, and not mirrored into any static.
            Return GetBoolean(XMLConfig, "FindPatient", "UseAlternateIcon", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "FindPatient", "UseAlternateIcon", value)
        End Set
    End Property

    Public Property UseDefaultBookingStatus() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Booking", "UseDefaultBookingStatus", False)
        End Get
        Set(value As Boolean)
            ' Mirrored into CybeTor.Framework.Statics like the other booking defaults.
            CybeTor.Framework.Statics.UseDefaultBookingStatus = value
            SetBoolean(XMLConfig, "Booking", "UseDefaultBookingStatus", value)
        End Set
    End Property

    Public Property DataTimeout() As Integer
        Get
            ' Client-side timeouts with defaults 30 and 600, kept in the client document's Server
            ' section and separate from ServerTimeout in the server document.
            Return GetInteger(XMLConfig, "Server", "DataTimeout", 30)
        End Get
        Set(value As Integer)
            SetInteger(XMLConfig, "Server", "DataTimeout", value)
        End Set
    End Property

    Public Property BasicDataTimeout() As Integer
        Get
            Return GetInteger(XMLConfig, "Server", "BasicDataTimeout", 600)
        End Get
        Set(value As Integer)
            SetInteger(XMLConfig, "Server", "BasicDataTimeout", value)
        End Set
    End Property

    Public Property UseBinary() As Boolean
        Get
            ' UseBinary and UseCompression default to True when absent.
            Return GetBoolean(XMLConfig, "Server", "UseBinary", True)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Server", "UseBinary", value)
        End Set
    End Property

    Public Property UseCompression() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Server", "UseCompression", True)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Server", "UseCompression", value)
        End Set
    End Property

    Public Property PrinterTemplateName() As String
        Get
            ' The printer template and preview options are stored in the Booking section, not
            ' under Printing.
            Return GetString(XMLConfig, "Booking", "PrinterTemplateName", "")
        End Get
        Set(value As String)
            SetString(XMLConfig, "Booking", "PrinterTemplateName", value)
        End Set
    End Property

    Public Property PrinterPreviewCards() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Booking", "PrinterPreviewCards", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Booking", "PrinterPreviewCards", value)
        End Set
    End Property

    Public Property PrinterPreviewLists() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Booking", "PrinterPreviewLists", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Booking", "PrinterPreviewLists", value)
        End Set
    End Property

    Public Property AutomaticRefreshInterval() As Integer
        Get
            Return GetInteger(XMLConfig, "Booking", "AutomaticRefreshInterval", 5)
        End Get
        Set(value As Integer)
            SetInteger(XMLConfig, "Booking", "AutomaticRefreshInterval", value)
        End Set
    End Property

    Public Property UndoCount() As Integer
        Get
            ' Stored under Undo/Count; the setter writes CStr(value), the same text SetInteger
            ' would write.
            Return GetInteger(XMLConfig, "Undo", "Count", 10)
        End Get
        Set(value As Integer)
            SetString(XMLConfig, "Undo", "Count", CStr(value))
        End Set
    End Property

    Public Property OverviewDefaultRange() As Integer
        Get
            Return GetInteger(XMLConfig, "Booking", "OverviewDefaultRange", 7)
        End Get
        Set(value As Integer)
            SetInteger(XMLConfig, "Booking", "OverviewDefaultRange", value)
        End Set
    End Property

    Public Property ShowSunday() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Booking", "ShowSunday", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Booking", "ShowSunday", value)
        End Set
    End Property

    Public Property ShowSaturday() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Booking", "ShowSaturday", False)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Booking", "ShowSaturday", value)
        End Set
    End Property

    Public Property ColumnWidthBeforeColorOnly() As Integer
        Get
            ' The element name keeps the spelling ColumnWidhtBeforeColorOnly; a renamed element
            ' would not be found in existing files and 25 would be used.
            Return GetInteger(XMLConfig, "Booking", "ColumnWidhtBeforeColorOnly", 25)
        End Get
        Set(value As Integer)
            SetInteger(XMLConfig, "Booking", "ColumnWidhtBeforeColorOnly", value)
        End Set
    End Property

    Public Property AutomaticRefresh() As Boolean
        Get
            Return GetBoolean(XMLConfig, "Booking", "AutomaticRefresh", True)
        End Get
        Set(value As Boolean)
            SetBoolean(XMLConfig, "Booking", "AutomaticRefresh", value)
        End Set
    End Property

    ''' <summary>
    ''' Read with GetString and converted to Boolean on return; the default False is passed to a
    ''' String parameter and so becomes "False" first. The setter stores CStr(value).
    ''' </summary>
    Public Property SimpleClient() As Boolean
        Get
            Return GetString(XMLConfig, "Modus", "SimpleClient", False)
        End Get
        Set(value As Boolean)
            SetString(XMLConfig, "Modus", "SimpleClient", CStr(value))
        End Set
    End Property

    ' define standard color
    ' change in client config set
    Public Property BookingSlotHeaderColor() As System.Drawing.Color
        Get
            ' Each colour property passes its fallback on every read, but GetBookingColor caches
            ' the first result per name, so a fallback matters only on the first read of a missing
            ' element.
            Return GetBookingColor("SlotHeaderColor", System.Drawing.Color.White)
        End Get
        Set(value As System.Drawing.Color)
            SetBookingColor("SlotHeaderColor", value)
        End Set
    End Property

    ' define standard color
    ' change in client config set
    Public Property BookingSlotFocusColor() As System.Drawing.Color
        Get
            Return GetBookingColor("SlotFocusColor", System.Drawing.Color.White)
        End Get
        Set(value As System.Drawing.Color)
            SetBookingColor("SlotFocusColor", value)
        End Set
    End Property

    ' define standard color
    ' change in client config set
    Public Property BookingSlotSelectedColor() As System.Drawing.Color
        Get
            ' The fallback is parsed from a string by the shared ColorConverter on every read,
            ' even when the cached value is returned.
            Return GetBookingColor("SlotSelectedColor", CType(CC.ConvertFromString("&HFFFF41"), Color))
        End Get
        Set(value As System.Drawing.Color)
            SetBookingColor("SlotSelectedColor", value)
        End Set
    End Property

    ' define standard color
    ' change in client config set
    Public Property BookingSlotBackgroundColor() As System.Drawing.Color
        Get
            Return GetBookingColor("SlotBackgroundColor", CType(CC.ConvertFromString("&HFFFFE1"), Color))
        End Get
        Set(value As System.Drawing.Color)
            SetBookingColor("SlotBackgroundColor", value)
        End Set
    End Property

    Public Property BookingColumnBackgroundColor() As System.Drawing.Color
        Get
            Return GetBookingColor("ColumnBackgroundColor", CType(CC.ConvertFromString("&HCCCCCC"), Color))
        End Get
        Set(value As System.Drawing.Color)
            SetBookingColor("ColumnBackgroundColor", value)
        End Set
    End Property

    ' define standard color
    ' change in client config set
    Public Property BookingColumnSelectedColor() As System.Drawing.Color
        Get
            Return GetBookingColor("ColumnSelectedColor", CType(CC.ConvertFromString("&HAAAAAA"), Color))
        End Get
        Set(value As System.Drawing.Color)
            SetBookingColor("ColumnSelectedColor", value)
        End Set
    End Property

    ' define standard color
    ' change in client config set
    Public Property BookingColumnSelectedFrameColor() As System.Drawing.Color
        Get
            Return GetBookingColor("ColumnSelectedFrameColor", CType(CC.ConvertFromString("&HFFFF00"), Color))
        End Get
        Set(value As System.Drawing.Color)
            SetBookingColor("ColumnSelectedFrameColor", value)
        End Set
    End Property

    ' define standard color
    ' change in client config set
    Public Property BookingColumnTodayColor() As System.Drawing.Color
        Get
            Return GetBookingColor("ColumnTodayColor", CType(CC.ConvertFromString("&HFAFAFA"), Color))
        End Get
        Set(value As System.Drawing.Color)
            SetBookingColor("ColumnTodayColor", value)
        End Set
    End Property

    Public Property BookingAvailabilityBackgroundColor() As System.Drawing.Color
        Get
            Return GetBookingColor("AvailabilityColor", System.Drawing.Color.Green)
        End Get
        Set(value As System.Drawing.Color)
            SetBookingColor("AvailabilityColor", value)
        End Set
    End Property

    ''' <summary>
    ''' Ensures the client file is available through ConfigHelper, loads it, then copies the booking
    ''' defaults into CybeTor.Framework.Statics; those getters read XMLConfig, so the copy must
    ''' follow the Load.
    ''' </summary>
    Public Sub LoadClientConfiguration()
        Try
            Config.ConfigHelper.EnsureClientConfigPath(ConfigFolderClientProper,
                                                       ConfigFileName,
                                                       ConfigFolder)
            XMLConfig = New XmlDocument
            XMLConfig.Load(System.IO.Path.Combine(ConfigFolderClientProper, ConfigFileName))
            CybeTor.Framework.Statics.BookingWarningStatusChangeFutureOffset = Me.BookingWarningStatusChangeFutureOffset
            CybeTor.Framework.Statics.UseDefaultBookingStatus = Me.UseDefaultBookingStatus
            CybeTor.Framework.Statics.DefaultBookingStatus = Me.DefaultBookingStatus
            CybeTor.Framework.Statics.UseDefaultBookingType = Me.UseDefaultBookingType
            CybeTor.Framework.Statics.DefaultBookingType = Me.DefaultBookingType


        Catch ex As Exception
            ' Any failure, including a missing or malformed file, shows a critical message and
            ' requests Application.Exit; control still returns to the caller, so the later loads
            ' in LoadConfiguration run.
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_READ_CLIENT_CONFIG"), ex, MsgBoxStyle.Critical)
            Application.Exit()
        End Try
    End Sub

    Public Sub LoadServerConfiguration()
        Try
            ' Same ensure-then-load sequence as LoadClientConfiguration, for the server file with
            ' its own error text.
            Config.ConfigHelper.EnsureClientConfigPath(ConfigFolderClientProper,
                                                       ServerFileName,
                                                       ConfigFolder)
            XMLServer = New XmlDocument
            XMLServer.Load(System.IO.Path.Combine(ConfigFolderClientProper, ServerFileName))
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_READ_SERVER_CONFIG"), ex, MsgBoxStyle.Critical)
            Application.Exit()
        End Try
    End Sub

    Public Sub LoadStatisticsConfiguration()
        Try
            ' Same ensure-then-load sequence, for the statistics file.
            Config.ConfigHelper.EnsureClientConfigPath(ConfigFolderClientProper,
                                                       StatisticsFileName,
                                                       ConfigFolder)
            XMLStatistics = New XmlDocument
            XMLStatistics.Load(System.IO.Path.Combine(ConfigFolderClientProper, StatisticsFileName))
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_READ_STATISTICS_CONFIG"), ex, MsgBoxStyle.Critical)
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Templates are read from ConfigFolder, beside the program, not from the client folder, and no
    ''' method here saves them. Each file has its own Try, so one failing template does not keep the
    ''' others from loading.
    ''' </summary>
    Public Sub LoadSchemaTemplates()
        Try
            XMLPatient = New XmlDocument
            XMLPatient.Load(System.IO.Path.Combine(ConfigFolder, PatientFileName))
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_READ_SCHEMA"), ex, MsgBoxStyle.Critical)
            Application.Exit()
        End Try
        Try
            XMLClinic = New XmlDocument
            XMLClinic.Load(System.IO.Path.Combine(ConfigFolder, ClinicFileName))
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_READ_SCHEMA"), ex, MsgBoxStyle.Critical)
            Application.Exit()
        End Try
        Try
            XMLCounty = New XmlDocument
            XMLCounty.Load(System.IO.Path.Combine(ConfigFolder, CountyFileName))
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_READ_SCHEMA"), ex, MsgBoxStyle.Critical)
            Application.Exit()
        End Try
        Try
            XMLDentist = New XmlDocument
            XMLDentist.Load(System.IO.Path.Combine(ConfigFolder, DentistFileName))
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_READ_SCHEMA"), ex, MsgBoxStyle.Critical)
            Application.Exit()
        End Try
        Try
            XMLPatientFamilyMember = New XmlDocument
            xmlPatientFamilyMember.Load(System.IO.Path.Combine(ConfigFolder, PatientFamilyMemberFileName))
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_READ_SCHEMA"), ex, MsgBoxStyle.Critical)
            Application.Exit()
        End Try
        Try
            xmlPatientEvent = New XmlDocument
            xmlPatientEvent.Load(System.IO.Path.Combine(ConfigFolder, PatientEventFileName))
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_READ_SCHEMA"), ex, MsgBoxStyle.Critical)
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Order is client, server, statistics, templates; only after all of them does this instance
    ''' become Statics.TMCServerConfig, so other code can find it only once every load has run.
    ''' </summary>
    Public Sub LoadConfiguration()
        Me.LoadClientConfiguration()
        Me.LoadServerConfiguration()
        Me.LoadStatisticsConfiguration()
        Me.LoadSchemaTemplates()
        PrireRel.Configuration.Statics.TMCServerConfig = Me
    End Sub

    Public Sub SaveServerConfiguration()
        Try
            ' Overwrites the server file in the client folder with the in-memory document;
            ' failures show an error but are neither rethrown nor followed by an exit.
            XMLServer.Save(System.IO.Path.Combine(ConfigFolderClientProper, ServerFileName))
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_SAVE_SERVER_CONFIG"), ex, MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub SaveClientConfiguration()
        Try
            ' Also the method the immediate-save setters reach through
            ' Statics.LORVAFENConfiguration.
            XMLConfig.Save(System.IO.Path.Combine(ConfigFolderClientProper, ConfigFileName))
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_SAVE_CLIENT_CONFIG"), ex, MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub SaveStatisticsConfiguration()
        Try
            XMLStatistics.Save(System.IO.Path.Combine(ConfigFolderClientProper, StatisticsFileName))
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError(Statics.LORVAFENResourcePool.GetString("ERR_SAVE_STATISTICS_CONFIG"), ex, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the three editable documents in turn; each failure is reported on its own and the
    ''' remaining saves still run. Templates are not written.
    ''' </summary>
    Public Sub SaveConfiguration()
        Me.SaveClientConfiguration()
        Me.SaveServerConfiguration()
        SaveStatisticsConfiguration()
    End Sub

    Public Function GetFormConfig(FormName As String) As XmlNodeList
        ' Returns every element in the client document named FormName, at any depth; an unknown
        ' name gives an empty list.
        Return XMLConfig.GetElementsByTagName(FormName)
    End Function

    ' Implements the Idispose-functionality
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clears the document references; after Dispose the accessors that read these documents
        ' can no longer be used.
        XMLConfig = Nothing
        XMLUserLog = Nothing
        XMLServer = Nothing
        XMLStatistics = Nothing
        XMLPatient = Nothing
        XMLControlDataMapper = Nothing
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#Region "Properties"
    Property Language As Integer
        Get
            Return _sLanguage
        End Get
        Set(value As Integer)
            _sLanguage = Value
        End Set
    End Property
    Property ProgramFolder As String
        Get
            Return _sProgramFolder
        End Get
        Set(value As String)
            _sProgramFolder = Value
        End Set
    End Property
    ''' <summary>
    ''' Filename of main server configuration-file.
    ''' </summary>
    ''' <returns>Name of main server configuration-file.</returns>
    ''' <remarks>Default name of configuration-file is LORVAFENServerConfig.xml.</remarks>
    Property ServerFileName() As String
        Get
            Return _ServerFileName
        End Get
        Set(value As String)
            _ServerFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Filename of statistics server configuration-file.
    ''' </summary>
    ''' <returns>Name of main statistics configuration-file.</returns>
    ''' <remarks>Default name of configuration-file is LorviLinConfig.xml.</remarks>
    Property StatisticsFileName() As String
        Get
            Return _StatisticsFileName
        End Get
        Set(value As String)
            _StatisticsFileName = Value
        End Set
    End Property

    Property ImageFolder As String
        Get
            Return _sImageFolder
        End Get
        Set(value As String)
            _sImageFolder = Value
        End Set
    End Property
    ''' <summary>
    ''' Strips a trailing \bin case-insensitively, e.g. C:\App\Bin becomes C:\App, so images and
    ''' Config are looked up beside the bin folder; other paths are returned unchanged.
    ''' ProgramFolder must be set first, or ToLower on Nothing throws.
    ''' </summary>
    Private ReadOnly Property ProgramFolderNoBin() As String
        Get
            Dim ProgramFolderNB As String
            ProgramFolderNB = ProgramFolder
            If ProgramFolderNB.ToLower.EndsWith("\bin") Then
                ProgramFolderNB = ProgramFolderNB.Substring(0, ProgramFolderNB.Length - "\bin".Length)
            End If
            Return ProgramFolderNB
        End Get
    End Property

    ''' <summary>
    ''' Removes one trailing backslash and stores the trimmed value back into the field, e.g.
    ''' C:\Cfg\ becomes C:\Cfg; a path with two trailing backslashes loses one per read.
    ''' </summary>
    Property ConfigFolderClientProper As String
        Get
            If _configFolderClient IsNot Nothing Then
                If _configFolderClient.EndsWith("\") Then
                    _configFolderClient = _configFolderClient.Remove(_configFolderClient.Length - 1)
                End If
            End If
            Return _configFolderClient
        End Get
        Set(value As String)
            _configFolderClient = Value
        End Set
    End Property

    ''' <summary>
    ''' Public read-only view of ConfigFolder1, the IGeneralConfig.ConfigFolder implementation,
    ''' which the constructor sets to the program folder without bin plus \Config.
    ''' </summary>
    ReadOnly Property ConfigFolder() As String
        Get
            Return ConfigFolder1
        End Get
    End Property
    ''' <summary>
    ''' Trims one trailing backslash on read in the same way as ConfigFolderClientProper.
    ''' </summary>
    Private Property ConfigFolder1 As String Implements IGeneralConfig.ConfigFolder
        Get
            If _sConfigFolder IsNot Nothing Then
                If _sConfigFolder.EndsWith("\") Then
                    _sConfigFolder = _sConfigFolder.Remove(_sConfigFolder.Length - 1)
                End If
            End If
            Return _sConfigFolder
        End Get
        Set(value As String)
            _sConfigFolder = Value
        End Set
    End Property
    Property ConfigFileName() As String
        Get
            Return _sFileName
        End Get
        Set(value As String)
            _sFileName = Value
        End Set
    End Property
    Property UserLogFileName() As String
        Get
            Return _UserLogFileName
        End Get
        Set(value As String)
            _UserLogFileName = Value
        End Set
    End Property
    Property FormText() As String
        Get
            Return _sFormText
        End Get
        Set(value As String)
            _sFormText = Value
        End Set
    End Property
    ''' <summary>
    ''' Every path built by GetValue, SetValue and the list methods starts with this name, so each
    ''' document must have a root element.
    ''' </summary>
    Private Function GetRootNodeName(XML As XmlDocument) As String
        Return XML.DocumentElement.Name
    End Function
#End Region

    ''' <summary>
    ''' The IServerConfig members below delegate to the public getters, so interface callers read
    ''' the same document values.
    ''' </summary>
    Private Property BasicDataTimeout1 As Integer Implements IServerConfig.BasicDataTimeout
        Get
            Return BasicDataTimeout
        End Get
        Set(value As Integer)
        End Set
    End Property
    Private Property DataTimeout1 As Integer Implements IServerConfig.DataTimeout
        Get
            Return DataTimeout
        End Get
        Set(value As Integer)
        End Set
    End Property
    Public Property HTTPCoding As Encoding Implements IServerConfig.HTTPCoding
        Get
            Return GetHTTPCoding()
        End Get
        Set(value As Encoding)
        End Set
    End Property
    Public Property ServerTimeout As Integer Implements IServerConfig.ServerTimeout
        Get
            Return GetServerTimeout()
        End Get
        Set(value As Integer)
        End Set
    End Property
    Public Property ServerURL As String Implements IServerConfig.ServerURL
        Get
            Return GetServerURL()
        End Get
        Set(value As String)
        End Set
    End Property
    Public Property XMLCoding As Encoding Implements IServerConfig.XMLCoding
        Get
            Return GetXMLCoding()
        End Get
        Set(value As Encoding)
        End Set
    End Property

    ''' <summary>
    ''' Queries a new ClinicDataManager on every read, using DefaultClinicId; returns Nothing when
    ''' no id is stored, for example when the DefaultClinicId element is empty.
    ''' </summary>
    Public ReadOnly Property GetDefaultClinic As Clinic.DL.ClinicObject
        Get
            If DefaultClinicId.HasValue Then
                Return New Clinic.DL.ClinicDataManager().GetObjectByID(DefaultClinicId.Value)
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Stored as a direct child of the client root, since section is Nothing; an empty element
    ''' means no default clinic.
    ''' </summary>
    Public Property DefaultClinicId As Integer? Implements IGeneralConfig.DefaultClinicId
        Get
            Return GetNullableInteger(XMLConfig, Nothing, "DefaultClinicId")
        End Get
        Set(value As Integer?)
            SetNullableInteger(XMLConfig, Nothing, "DefaultClinicId", value)
        End Set
    End Property

    Public Property DefaultSearchCountyId() As Integer?
        Get
            Return GetNullableInteger(XMLConfig, Nothing, "DefaultSearchCountyId")
        End Get
        Set(value As Integer?)
            SetNullableInteger(XMLConfig, Nothing, "DefaultSearchCountyId", value)
        End Set
    End Property

    Private Property IGeneralConfig_FormText() As String Implements IGeneralConfig.FormText
        Get
            Return ""
        End Get
        Set(value As String)
        End Set
    End Property
    Public ReadOnly Property NetworkOffIcon As Icon Implements IGeneralConfig.NetworkOffIcon
    Public ReadOnly Property NetworkOnIcon As Icon Implements IGeneralConfig.NetworkOnIcon

    Private Property JournalPhrases1() As ArrayList Implements IJournalConfig.JournalPhrases
        Get
            Return JournalPhrases
        End Get
        Set(value As ArrayList)
            JournalPhrases = value
        End Set
    End Property

    Private Property JournalStandardElements1() As String Implements IJournalConfig.JournalStandardElements
        Get
            Return Nothing
        End Get
        Set(value As String)
        End Set
    End Property

    ''' <summary>
    ''' If true, a patientcard can only be opened if the patients
    ''' current default clinic matches the currently logged user
    ''' </summary>
    Public Property LimitDefaultClinic As Boolean
        Get
            ' Stored at the root level as "True" or "False" text via CStr and read back with
            ' GetBoolean.
            Return GetBoolean(XMLConfig, Nothing, "LimitDefaultClinic", False)
        End Get
        Set(value As Boolean)
            SetString(XMLConfig, Nothing, "LimitDefaultClinic", CStr(value))
        End Set
    End Property

    ''' <summary>
    ''' If true, a patientcard can only be opened if the patients
    ''' current home county matches the currently logged user
    ''' </summary>
    Public Property LimitDefaultHomeCounty As Boolean
        Get
            Return GetBoolean(XMLConfig, Nothing, "LimitDefaultHomeCounty", False)
        End Get
        Set(value As Boolean)
            SetString(XMLConfig, Nothing, "LimitDefaultHomeCounty", CStr(value))
        End Set
    End Property

    Public Sub Save() Implements IJournalConfig.Save
    End Sub

    ''' <summary>
    ''' Comes from CybeTor.Config.HealthschemaConfig.Instance on every read, not from any document
    ''' loaded here.
    ''' </summary>
    Public Property BaseUrl As String Implements IRenmenoCareApiConfig.BaseUrl
        Get
            Return CybeTor.Config.HealthschemaConfig.Instance.GetApiUrl()
        End Get
        Set(value As String)
        End Set
    End Property

    Public ReadOnly Property AllowPasswordLogin As Boolean Implements IRenmenoCareApiConfig.AllowPasswordLogin
        Get
            ' Like BaseUrl, taken from HealthschemaConfig.Instance on each read.
            Return CybeTor.Config.HealthschemaConfig.Instance.PasswordLoginAllowed
        End Get
    End Property


    Public ReadOnly Property IdentityServerUrl As String Implements IRenmenoCareApiConfig.IdentityServerUrl
        Get
            ' Also read from HealthschemaConfig.Instance each time rather than cached.
            Return CybeTor.Config.HealthschemaConfig.Instance.IdentityServerUrl
        End Get
    End Property
End Class
