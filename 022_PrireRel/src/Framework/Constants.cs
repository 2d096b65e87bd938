namespace PrireRel.Framework
{
    using System;
    using System.Collections;
    using System.Xml.Serialization;

    /// <summary>
    /// Constants used throughout application
    /// </summary>
    public class Constants
    {
        #region keywords
        #region window size
        /// <summary>
        /// PMP form width
        /// </summary>
        public const int FORM_WIDTH = 1024;

        /// <summary>
        /// PMP form height
        /// </summary>
        public const int FORM_HEIGHT = 699;
        #endregion

        /// <summary>
        /// WinCmd WM key down message
        /// </summary>
        public const int WINCMD_WM_KEYDOWN = 256;

        /// <summary>
        /// WinCmd MW key up message
        /// </summary>
        public const int WINCMD_WM_KEYUP = 257;

        /// <summary>
        /// Hardcoded default server timeout
        /// Is overwritten by config parameter.
        /// </summary>
        public const int DEFAULT_SERVER_TIMEOUT = 240000; //4 min

        /// <summary>
        /// Hardcoded default for minimum time, in hours,
        /// needed to modify a patient event.
        /// </summary>
        public const int MAX_HOURS_TO_MODIFY = 48;

        #region logo
        /// <summary>
        /// Owner company name
        /// </summary>
        public const string PRODUCT_OWNER_COMPANY = "Example Software a/s";
        #endregion logo

        #region preferences
        /// <summary>
        /// Directory name, appended to the startup path, contained in most programs
        /// </summary>
        public const string DIR_BIN_NO_END_SLASH = "\\bin";

        /// <summary>
        /// Directory name constant, containing images
        /// </summary>
        public const string DIR_IMAGES = "\\images\\";

        /// <summary>
        /// Directory name constant, containing configuration files
        /// </summary>
        public const string DIR_CONFIG = "\\config\\";

        /// <summary>
        /// Filename constant of xml configuration file for configuration of parsing xml to PatientEvent.
        /// </summary>
        public const string CONST_FILENAME_PARSER_CONFIG = "JournalParserConfig.xml";
        #endregion preferences

        #region roles
        /// <summary>
        /// Role of 'General Administrator'
        /// </summary>
        public const string ROLE_TMTADMIN = "LORVAFENAdmin";

        /// <summary>
        /// Role of 'Dentist'
        /// </summary>
        public const string ROLE_TMTDENTIST = "LORVAFENDentist";

        /// <summary>
        /// Role of 'Assistant'
        /// </summary>
        public const string ROLE_TMTASSISTANT = "LORVAFENAssistant";

        /// <summary>
        /// Role of 'Accounting'
        /// </summary>
        public const string ROLE_TMTACCOUNTING = "LORVAFENAccounting";

        /// <summary>
        /// Role for PRIDANIA Pension Importing
        /// </summary>
        public const string ROLE_PRIDANIA_PENSION = "PRIDANIAPension";
        #endregion roles

        #region role display names
        /// <summary>
        /// Role of 'General Administrator'
        /// </summary>
        public const string ROLE_TMTADMIN_TEXT = "Administrator";

        /// <summary>
        /// Role of 'Dentist'
        /// </summary>
        public const string ROLE_TMTDENTIST_TEXT = "Tandlæge";

        /// <summary>
        /// Role of 'Assistant'
        /// </summary>
        public const string ROLE_TMTASSISTANT_TEXT = "Assistent";

        /// <summary>
        /// Role of 'Accounting'
        /// </summary>
        public const string ROLE_TMTACCOUNTING_TEXT = "Regningsansvarlig";
        #endregion role display names

        #region keyword lists
        /// <summary>
        /// Keyword constant
        /// </summary>
        public const string KWD_PATIENT_EVENT_TYPE = "patientEventType";

        /// <summary>
        /// Keyword constant
        /// </summary>
        public const string KWD_RELATION_TYPE = "relationType";

        /// <summary>
        /// Keyword constant
        /// </summary>
        public const string KWD_CLINIC_TYPE = "clinicType";

        /// <summary>
        /// Keyword constant
        /// </summary>
        public const string KWD_MERGE_FILE = "mergeFile";

        /// <summary>
        /// Keyword constant
        /// </summary>
        public const string KWD_ADDRESS_PROTECTION = "addressProtection";

        /// <summary>
        /// Keyword containing the healthcare special type keywords
        /// </summary>
        public const string KWD_HEALTHCARE_SPECIAL_TYPE = "healthcareSpecialType";
        #endregion
        #endregion

        #region text keys / texts
        #region error/information messages
        #region keys
        /// <summary>
        /// Unable to connect to the server - cannot access address
        /// </summary>
        public const string ERR_CONNECTION_FAILURE = "ERR_CONNECTION_FAILURE";

        /// <summary>
        /// Unable to connect to the server - connection closed
        /// </summary>
        public const string ERR_CONNECTION_CLOSED = "ERR_CONNECTION_CLOSED";

        /// <summary>
        /// Unable to connect to the server - keep-alive error
        /// </summary>
        public const string ERR_CONNECTION_KEEPALIVE = "ERR_CONNECTION_KEEPALIVE";

        /// <summary>
        /// Unable to connect to the server - Server reply timeout
        /// </summary>
        public const string ERR_CONNECTION_TIMEOUT = "ERR_CONNECTION_TIMEOUT";

        /// <summary>
        /// General error when something unsuspected happens.
        /// </summary>
        public const string ERR_CONNECTION_UNKNOWN = "ERR_CONNECTION_UNKNOWN";

        /// <summary>
        /// Error recieving data from the server.
        /// </summary>
        public const string ERR_CONNECTION_RECIEVE_FAILURE = "Error recieving data from the server.";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_NET = "ERR_NET";

        /// <summary>
        /// Cannot create the HTTPWebRequest due to null instance returned.
        /// </summary>
        public const string ERR_BUILD_REQUEST = "ERR_BUILD_REQUEST";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_NO_SERVER_URL = "ERR_NO_SERVER_URL";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_SAVE_USERLOG = "ERR_SAVE_USERLOG";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_READ_CONTROL_CONFIG = "ERR_READ_CONTROL_CONFIG";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_READ_USER_CONFIG = "ERR_READ_USER_CONFIG";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_READ_CLIENT_CONFIG = "ERR_READ_CLIENT_CONFIG";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_READ_BOOKING_CONFIG = "ERR_READ_BOOKING_CONFIG";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_READ_SERVER_CONFIG = "ERR_READ_SERVER_CONFIG";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_READ_SCHEMA = "ERR_READ_SCHEMA";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_SAVE_USER_CONFIG = "ERR_SAVE_USER_CONFIG";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_SAVE_SERVER_CONFIG = "ERR_SAVE_SERVER_CONFIG";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_SAVE_CLIENT_CONFIG = "ERR_SAVE_CLIENT_CONFIG";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_REQ_NO_DATA = "ERR_REQ_NO_DATA";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_READ_FAMILYMEMBERS = "ERR_READ_FAMILYMEMBERS";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_EXPORT = "ERR_EXPORT";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_COLLECT_EXPORT = "ERR_COLLECT_EXPORT";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_OPEN_PATIENT = "ERR_OPEN_PATIENT";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_SORTING = "ERR_SORTING";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_BAD_LOGIN = "ERR_BAD_LOGIN";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_OPEN_MERGEFILE = "ERR_OPEN_MERGEFILE";

        /// <summary>
        /// General reason
        /// </summary>
        public const string ERR_UPDATE_FAILED = "ERR_UPDATE_FAILED";

        /// <summary>
        /// Filename related
        /// </summary>
        public const string ERR_READ_GUI_CONFIG = "ERR_READ_GUI_CONFIG";

        /// <summary>
        /// Unsuccesful call of Cmd : error calling url
        /// </summary>
        public const string ERR_OPEN_URL = "ERR_OPEN_URL";

        /// <summary>
        /// Teggningsfakturering
        /// </summary>
        public const string ERR_INVOICE_HEALTHCARE_ID_NOT_NUMERIC = "ERR_INVOICE_HEALTHCARE_ID_NOT_NUMERIC";

        /// <summary>
        /// Regningsfakturering
        /// </summary>
        public const string ERR_INVOICE_AMOUNT_NOT_NUMERIC = "ERR_INVOICE_AMOUNT_NOT_NUMERIC";

        /// <summary>
        /// Rettelse til tidligere afregning
        /// </summary>
        public const string ERR_INVOICE_CORRECTION_NOT_NUMERIC = "ERR_INVOICE_CORRECTION_NOT_NUMERIC";

        /// <summary>
        /// Tandplejetakst
        /// </summary>
        public const string ERR_INVOICE_UNITPRICE_NOT_NUMERIC = "ERR_INVOICE_UNITPRICE_NOT_NUMERIC";
        #endregion
        #region texts
        /// <summary>
        /// General reason
        /// </summary>
        public const string INFO_PATIENTID = "INFO_PATIENTID";

        /// <summary>
        /// General reason
        /// </summary>
        public const string INFO_FOUND = "INFO_FOUND";

        /// <summary>
        /// General reason
        /// </summary>
        public const string INFO_SAVE_FORMAT = "INFO_SAVE_FORMAT";

        /// <summary>
        /// General reason
        /// </summary>
        public const string INFO_COUNT = "INFO_COUNT";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_LOAD_CLINIC_EVENTS = "WTL_LOAD_CLINIC_EVENTS";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_STATUS_PATIENTEVENTS = "WTL_STATUS_PATIENTEVENTS";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_SAVE_PATIENTEVENTS = "WTL_SAVE_PATIENTEVENTS";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_REMOVE_PATIENTEVENTS = "WTL_REMOVE_PATIENTEVENTS";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_INTERNAL_NOTES = "WTL_INTERNAL_NOTES";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_APP_NAME = "WTL_APP_NAME";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_NO_PATIENT_SEARCH_CRITERIA = "WTL_NO_PATIENT_SEARCH_CRITERIA";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_SAVE_CHANGES = "WTL_SAVE_CHANGES";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_CLOSE_FORM = "WTL_CLOSE_FORM";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_PATIENTEVENTS_NOT_SAVED = "WTL_PATIENTEVENTS_NOT_SAVED";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_QUIT_APP = "WTL_QUIT_APP";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_XML = "WTL_XML";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_FAMILYMEMBERS = "WTL_FAMILYMEMBERS";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_OPEN_PATIENT = "WTL_OPEN_PATIENT";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_NO_SERVER_URL = "WTL_NO_SERVER_URL";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_ERR_MSG = "WTL_ERR_MSG";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_SELECT_CLINIC = "WTL_SELECT_CLINIC";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_EXPORT_PATIENT = "WTL_EXPORT_PATIENT";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_SEARCH_PATIENT = "WTL_SEARCH_PATIENT";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_NO_PATIENT_SELECTED = "WTL_NO_PATIENT_SELECTED";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_MAILMERGE = "WTL_MAILMERGE";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_MAIN_WINDOW = "WTL_MAIN_WINDOW";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_PATIENT_EVENT_LIST = "WTL_PATIENT_EVENT_LIST";

        /// <summary>
        /// GUI constants - window title
        /// </summary>
        public const string WTL_ERR_LOGIN = "WTL_ERR_LOGIN";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_LOAD_CLINIC_EVENTS = "MSG_LOAD_CLINIC_EVENTS";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_NO_CLINIC_SELECTED = "MSG_NO_CLINIC_SELECTED";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_NO_PATIENT_SEARCH_CRITERIA = "MSG_NO_PATIENT_SEARCH_CRITERIA";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_SAVE_CHANGES = "MSG_SAVE_CHANGES";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_CLOSE_FORM = "MSG_CLOSE_FORM";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_PATIENTEVENTS_NOT_SAVED = "MSG_PATIENTEVENTS_NOT_SAVED";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_QUIT_APP = "MSG_QUIT_APP";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_OVERWRITE_OPEN_PATIENT = "MSG_OVERWRITE_OPEN_PATIENT";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_NO_PATIENT_SELECTED = "MSG_NO_PATIENT_SELECTED";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_ONE_CLASS = "MSG_ONE_CLASS";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_AGE_INTERVAL = "MSG_AGE_INTERVAL";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_AGE_INTERVAL_NOT_BEFORE = "MSG_AGE_INTERVAL_NOT_BEFORE";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_MISSING_LOGINID_FIELD = "MSG_MISSING_LOGINID_FIELD";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_MISSING_PASSWORD_FIELD = "MSG_MISSING_PASSWORD_FIELD";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_SELECT_TEMPLATE = "MSG_SELECT_TEMPLATE";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_SELECT_PATIENT_STATUS = "MSG_SELECT_PATIENT_STATUS";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_SELECT_PATIENT_ZIP = "MSG_SELECT_PATIENT_ZIP";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_INPUT_VALID_PATIENTID = "MSG_INPUT_VALID_PATIENTID";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_NO_PATIENTEVENT_SELECTED = "MSG_NO_PATIENTEVENT_SELECTED";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_REMOVE_PATIENTEVENTS = "MSG_REMOVE_PATIENTEVENTS";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_NO_PATIENTEVENT_CHANGED = "MSG_NO_PATIENTEVENT_CHANGED";

        /// <summary>
        /// GUI constants - messages
        /// </summary>
        public const string MSG_PATIENT_SEARCH_TOO_MANY = "MSG_PATIENT_SEARCH_TOO_MANY";

        /// <summary>
        /// GUI constants - status bar
        /// </summary>
        public const string STS_READY = "STS_READY";

        /// <summary>
        /// GUI constants - status bar
        /// </summary>
        public const string STS_LOGIN = "STS_LOGIN";

        /// <summary>
        /// GUI constants - status bar
        /// </summary>
        public const string STS_LOGIN_START = "STS_LOGIN_START";

        /// <summary>
        /// GUI constants - status bar
        /// </summary>
        public const string STS_LOGIN_OK = "STS_LOGIN_OK";

        /// <summary>
        /// General reason
        /// </summary>
        public const string STS_KEYWORDS = "STS_KEYWORDS";

        /// <summary>
        /// General reason
        /// </summary>
        public const string STS_INSTITUTIONS = "STS_INSTITUTIONS";

        /// <summary>
        /// General reason
        /// </summary>
        public const string STS_GUI = "STS_GUI";

        /// <summary>
        /// GUI constants - status bar
        /// </summary>
        public const string STS_LOGIN_AGAIN = "STS_LOGIN_AGAIN";

        /// <summary>
        /// General reason
        /// </summary>
        public const string STS_CLINICS = "STS_CLINICS";

        /// <summary>
        /// General reason
        /// </summary>
        public const string STS_BOOKINGTYPES = "STS_BOOKINGTYPES";
        #endregion
        #endregion


        /// <summary>
        /// Used for empty list items
        /// </summary>
        public const string EMPTY_LIST_ITEM_NO = "0";
        #endregion keys / texts

        #region xml handling
        #region xml general tags
        /// <summary>
        /// General constant
        /// </summary>
        public const string XML_DOC_VERSION = "1.0";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PASSWORD = "password";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_LOGIN_ID = "loginId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_IS_ACTIVE = "isActive";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ENVELOPE = "LORVAFENEnvelope";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_HEADER = "header";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_BODY = "body";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_COMMAND = "command";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_FAULT_CODE = "faultCode";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_FAULT_MESSAGE = "faultMessage";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_SYSTEM_MESSAGE = "systemMessage";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_CLIENT_VERSION = "clientVersion";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_CLIENT = "client";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_TYPE = "type";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_TOKEN = "token";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_LAST_UPDATE = "lastUpdate";
        #endregion

        #region patient
        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PATIENT_COLLECTION = "patientCollection";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PATIENT_FAMILY_MEMBER = "patientFamilyMember";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_RELATION_ID = "relationId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_IS_REMOVABLE = "isRemovable";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_RELATION_TYPE = "relationType";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_RELATION_NAME = "relationName";

        // Comments and relation notes from patient family members
        // may hold multiple values. They are separated by ';'
        /// <summary>
        /// Seperator character between multi values in an xml string
        /// </summary>
        public const string XML_MULTIVALUE_SEPERATOR = ";";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_IS_REPORTED = "isReported";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_REPORTED_DATE = "reportedDate";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PATIENT = "patient";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PATIENT_ID = "patientId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PATIENT_NAME = "patientName";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PATIENT_STATUS = "patientStatus";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PATIENT_GENDER = "gender";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_CLINIC = "clinic";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_COMMAND_ACL = "commandACL";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_CLINIC_ID = "clinicId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_DENTIST = "dentist";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_DENTIST_ID = "dentistId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_NAME = "name";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_TIMESTAMP = "timestamp";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_MINOR_CONTRACT_ID = "minorContractId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_TEEN_CONTRACT_ID = "teenContractId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PATIENT_EVENT = "patientEvent";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_EVENT_ID = "eventId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_CURRENT_STATE_TEXT = "currentStateText";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_CURRENT_STATE_DATE = "currentStateDate";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_CURRENT_STATE_USERNAME = "currentStateUserName";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_INTERNAL_NOTE = "internalNote";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PREFERRED_DAY = "preferredDay";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PREFERRED_WEEK = "preferredDayEqualWeeks";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_WITHOUT_BOOKINGS = "withoutBookings";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_WITHOUT_BOOKINGS_AFTER_DATE = "withoutBookingsAfterDate";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_BOOKING_TYPE = "bookingType";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_HISTORY = "history";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ENTITY_ID = "entityId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ENTITY_TYPE = "entityType";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_USER_ID = "userId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PROPERTY_ID = "propertyId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PROPERTY_LABEL = "propertyLabel";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_VALUE = "value";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_SORT_NO = "sortNo";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_TEXT = "text";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_CHANGE_DATE = "changeDate";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_INSTITUTION = "institution";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_DAY_INSTITUTION_NAME = "dayInstitutionName";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_INSTITUTION_ID = "institutionId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_FIRSTNAME = "firstName";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_LASTNAME = "lastName";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_KEYWORD_ID = "keywordId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_KEYWORD = "keyword";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_IS_JOURNAL_SENT = "journalSent";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_JOURNAL_SENT_DATE = "journalSentDate";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PREFERRED_DENTAL_CLINIC_ID = "preferredDentalClinicId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PREFERRED_ORTHO_CLINIC_ID = "preferredOrthoClinicId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PRIVATE_CLINIC_ID = "privateClinicId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_AGE_INTERVAL = "ageInterval";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_SCHOOL_CLASS = "schoolClass";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_SCHOOL_CODE = "schoolCode";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_IS_CLINIC_LOCKED = "isClinicLocked";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_DENTISTS = "dentists";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_COUNTY_CODE = "countyCode";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_STREETADDRESS = "streetAddress";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ZIP = "zip";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_CITY = "city";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_EMAIL = "email";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_PHONENUMBER = "phoneNumber";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_WORKPHONENUMBER = "workPhoneNumber";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_MOBILEPHONENUMBER = "mobilePhoneNumber";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_FAXNUMBER = "faxNumber";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_COMMENT = "comment";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_COMMENTS = "comments";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_COUNTY = "county";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_COUNTY_ID = "countyId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ISPRIMARY = "isPrimary";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ISDENTAL = "isDental";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ISORTHO = "isOrtho";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_RELATIONNOTE = "relationNote";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ROLES = "roles";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ROLE = "role";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_INITIALS = "initials";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ACLENTRY = "aclEntry";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_COMMAND_ID = "commandId";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ELEMENTS = "elements";

        /// <summary>
        /// XML constant
        /// </summary>
        public const string XMLTAG_ELEMENT = "element";
        #endregion
        #endregion

        #region configuration
        // Client configuration xml settings
        #region client config
        // Client configuration

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_DEFAULT_WINDOW_WIDTH = "DefaultWindowWidth";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_DEFAULT_WINDOW_HEIGHT = "DefaultWindowHeight";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_SERVER_TIMEOUT = "ServerTimeout";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_PRODUCT_OWNER_URL = "ProductOwnerURL";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_PRODUCT_SITE_URL = "ProductSiteURL";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_SERVER_URL = "serverUrl";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_SECTION_SERVERS = "Servers";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_SERVER_URL_HISTORY = "serverUrlHistory";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string SEPERATOR_SERVER_URL_HISTORY = "|";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_AUTOUPDATE = "AutoUpdate";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_UPDATE_URL = "UpdateUrl";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_SUPPORT_URL = "SupportURL";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_FAQ_URL = "FAQURL";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_HELP_FILENAME = "HelpFileName";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_MERGE_FILENAME = "MergeFileName";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_XML_CODING = "XMLCoding";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_HTTP_CODING = "HTTPCoding";
        #endregion
        #region forms
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_FORMS = "LORVAFENForms";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_PATIENT_EVENT_CLINICS = "PatientEventClinics";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_PATIENT_EVENT_CLINIC_IDS = "Ids";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_PATIENT_EVENT_CLINIC_NAMES = "Names";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_DEFAULT_CLINIC = "DefaultClinic";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_CLINIC_ID = "Id";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_CLINIC_NAME = "Name";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_CLIENT_USERS = "LORVAFENClientUsers";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_LOGIN_NAME = "LoginName";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_USER = "User";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_LOG_DATE = "LogDate";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_OPEN_PATIENT_ON_SINGLE_HIT = "OpenPatientOnSingleHit";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_BOOKING_SETTINGS_FILENAME = "BookingSettingsFilename";
        #endregion
        #region undo
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_UNDO = "Undo";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_UNDO_COUNT = "Count";
        #endregion

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_BOOKING_SETTINGS_COLUMNS_DAY = "BookingSettingsColumnsDay";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_BOOKING_SETTINGS_COLUMNS_SPAN = "BookingSettingsColumnsSpan";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_HEADER = "Header";

        // TOP LEVEL tag in the xml configuration file
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_CLIENT_CONFIG = "LORVAFENClientConfig";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_CLIENT_FILENAME = "LORVAFENClientConfig.xml";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_USERLOG_FILENAME = "LORVAFENClientUserLog.xml";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_SERVER_FILENAME = "LORVAFENServerConfig.xml";

        // Patient schema file name
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_PATIENT_TEMPLATE_FILENAME = "LORVAFENPatientSchema.xml";

        // Command ACL schema file name
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_COMMAND_ACL_TEMPLATE_FILENAME = "LORVAFENCommandACLSchema.xml";

        // Clinic schema file name
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_CLINIC_TEMPLATE_FILENAME = "LORVAFENClinicSchema.xml";

        // Dentist schema file name
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_DENTIST_TEMPLATE_FILENAME = "LORVAFENDentistSchema.xml";

        // County schema file name
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_COUNTY_TEMPLATE_FILENAME = "LORVAFENCountySchema.xml";

        // Patient family member schema file name
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_PATIENT_FAMILY_MEMBER_TEMPLATE_FILENAME = "LORVAFENPatientFamilyMemberSchema.xml";

        // Patient event schema file name
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_PATIENT_EVENT_TEMPLATE_FILENAME = "LORVAFENPatientEventSchema.xml";

        // Control data mapper
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_CONTROL_DATA_MAPPER_FILENAME = "LORVAFENMapFormCtrlToPatientData.xml";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_BOOKING_COLOR = "BookingColorScheme";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_BOOKING = "Booking";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_JOURNAL = "Journal";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_MAILMERGE = "MailMerge";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_PATIENT_SEARCH = "FindPatient";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_PRINTING = "Printing";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_MAILMERGE_SEPERATOR = "MailMergeSeperator";

        // Server config 

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_SERVER = "Server";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_USE_COMPRESSION = "UseCompression";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_DATA_TIMEOUT = "DataTimeout";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIG_BASIC_DATA_TIMEOUT = "BasicDataTimeout";

        // BookingColorScheme Tags
        // Slots
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_SLOT_HEADER_COLOR = "SlotHeaderColor";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_SLOT_FOCUS_COLOR = "SlotFocusColor";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_SLOT_SELECTED_COLOR = "SlotSelectedColor";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_SLOT_BACKGROUND_COLOR = "SlotBackgroundColor";

        // Columns
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_COLUMN_TODAY_COLOR = "ColumnTodayColor";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_COLUMN_SELECTED_COLOR = "ColumnSelectedColor";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_COLUMN_SELECTED_FRAME_COLOR = "ColumnSelectedFrameColor";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_COLUMN_BACKGROUND_COLOR = "ColumnBackgroundColor";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_AVAILABILITY_BACKGROUND_COLOR = "AvailabilityColor";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_AVAILABILITY_WIDTH = "AvailabilityWidth";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_AVAILABILITY_ALPHA = "AvailabilityAlpha";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_PRINTER_TEMPLATE_NAME = "PrinterTemplateName";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_PRINTER_PREVIEW_CARDS = "PrinterPreviewCards";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_PRINTER_PREVIEW_LISTS = "PrinterPreviewLists";

        // default values for working hours
        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_WORKING_DAY_START_HOUR = "WorkingDayStartHour";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_WORKING_DAY_END_HOUR = "WorkingDayEndHour";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_AUTOMATIC_REFRESH_INTERVAL = "AutomaticRefreshInterval";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_OVERVIEW_DEFAULT_RANGE = "OverviewDefaultRange";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_SHOW_SATURDAY = "ShowSaturday";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_SHOW_SUNDAY = "ShowSunday";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_AUTOMATIC_REFRESH = "AutomaticRefresh";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_COLUMN_WIDTH_BEFORE_COLOR_ONLY = "ColumnWidhtBeforeColorOnly";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_DEFAULT_BOOKING_TYPE = "DefaultBookingType";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_DEFAULT_BOOKING_STATUS = "DefaultBookingStatus";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_USE_DEFAULT_BOOKING_TYPE = "UseDefaultBookingType";

        /// <summary>
        /// Config filename constant
        /// </summary>
        public const string CONFIGTAG_USE_DEFAULT_BOOKING_STATUS = "UseDefaultBookingStatus";
        #endregion configuration

        #region communications (http, tcp)
        /// <summary>
        /// Indicate that HTTPWebRequest is to use post.
        /// </summary>
        public const string REQ_METHOD_POST = "POST";

        /// <summary>
        /// Server authentication encryption constant.
        /// </summary>
        public const string REQ_HEADER_AUTH = "Authorization";

        /// <summary>
        /// Server encryption header constant.
        /// </summary>
        public const string REQ_HEADER_AUTH_BASIC = "Basic";

        /// <summary>
        /// Content type of all messages transmitted to a server
        /// </summary>
        public const string REQ_CONTENT_TYPE = "text/xml";

        /// <summary>
        /// Encoding header of a HTTPWebResponse
        /// </summary>
        public const string REQ_HEADER_ACCEPT_ENCODING = "Accept-Encoding";

        /// <summary>
        /// Encoding header value - gzip
        /// </summary>
        public const string REQ_HEADER_ENCODING_GZIP = "gzip";
        #endregion

        #region constants related to patient event schemas
        /// <summary>
        /// 32 tooth ids, addressed by positions TOOTH_MIN_INDEX to TOOTH_MAX_INDEX, which are 0 to
        /// 31. The order is 8+ down to 1+, +1 up to +8, -8 down to -1, then 1- up to 8-. Splitting
        /// on the comma alone keeps each id exactly as written. A space added after a comma would
        /// become part of the next id, and that id would no longer match. Adding or removing an id
        /// shifts every later position and breaks the 0 to 31 range.
        /// </summary>
        public static ArrayList PermanentTeethIds = new ArrayList("8+,7+,6+,5+,4+,3+,2+,1+,+1,+2,+3,+4,+5,+6,+7,+8,-8,-7,-6,-5,-4,-3,-2,-1,1-,2-,3-,4-,5-,6-,7-,8-".Split(",".ToCharArray()));

        /// <summary>
        /// Holds the same 32 ids as PermanentTeethIds, with the same first 16 in the same order.
        /// The last 16 run differently: 8- down to 1-, then -1 up to -8. A position therefore means
        /// a different tooth in each list from index 16 on. Index 16 is "8-" here and "-8" there,
        /// and "8-" sits at 31 in PermanentTeethIds. Translate between the two lists by id, not by
        /// index.
        /// </summary>
        public static ArrayList RegOrderTeethIds = new ArrayList("8+,7+,6+,5+,4+,3+,2+,1+,+1,+2,+3,+4,+5,+6,+7,+8,8-,7-,6-,5-,4-,3-,2-,1-,-1,-2,-3,-4,-5,-6,-7,-8".Split(",".ToCharArray()));

        /// <summary>
        /// Facets are numbered from 1, whereas teeth are numbered from 0. Unlike the const members
        /// above, this and the following fields are static fields read at run time. They are not
        /// values copied into callers when those are compiled.
        /// </summary>
        public static int FACET_MIN_INDEX = 1;

        /// <summary>
        /// Inclusive upper bound, which gives five facet numbers: 1 to 5.
        /// </summary>
        public static int FACET_MAX_INDEX = 5;

        /// <summary>
        /// Zero-based, so it is the first position in both tooth id lists.
        /// </summary>
        public static int TOOTH_MIN_INDEX = 0;

        /// <summary>
        /// Last valid position, one less than the 32 ids in each list. The range is inclusive.
        /// </summary>
        public static int TOOTH_MAX_INDEX = 31;

        /// <summary>
        /// Stands where a single facet number would go. As a non-digit, it cannot clash with any
        /// number from 1 to 5.
        /// </summary>
        public static string FACET_ALL = "*";

        /// <summary>
        /// None of the tooth ids, the facet numbers 1 to 5 or "*" contain ':'. One split on it
        /// therefore gives back both parts unchanged, e.g. "+1" and "3" from "+1:3".
        /// </summary>
        public static string TOOTHFACET_SEP = ":";

        /// <summary>
        /// Static field initializers run in textual order, so FACET_MIN_INDEX must stay declared
        /// above this line. If it were moved below, it would still hold its default 0 here and this
        /// would become "0". The string is taken once, when the type is initialized, so a later
        /// change to FACET_MIN_INDEX does not reach it.
        /// </summary>
        public static string MIN_FACETID = FACET_MIN_INDEX.ToString();

        /// <summary>
        /// Same rule as MIN_FACETID: FACET_MAX_INDEX must be initialized before this line, which
        /// gives "5".
        /// </summary>
        public static string MAX_FACETID = FACET_MAX_INDEX.ToString();

        /// <summary>
        /// 250 is a quarter second when read as milliseconds, the unit of the Windows Forms timer
        /// interval.
        /// </summary>
        public static int SELECTION_TIMER_INTERVAL = 250;

        /// <summary>
        /// Five names, the same count as the facet numbers 1 to 5. Adding or removing a name breaks
        /// that match.
        /// </summary>
        public static string[] SCOR_ROW_NAMES = new string[] { "OKK", "MES", "FAC", "DIS", "ORA" };

        /// <summary>
        /// The type codes MG, PO, XBP, LO and FU pair with the PAREG_LABEL_* fields of the same
        /// suffix. Only MG and XBP have a label equal to their code, so in general a code cannot
        /// stand in for its label.
        /// </summary>
        public static string PAREG_TYPE_MG = "MG";

        public static string PAREG_TYPE_PO = "PO";

        public static string PAREG_TYPE_XBP = "XBP";

        public static string PAREG_TYPE_LO = "LO";

        public static string PAREG_TYPE_FU = "FU";

        /// <summary>
        /// Display labels, one for each PAREG_TYPE_* code with the same suffix. Keep the two sets
        /// in step when adding a type.
        /// </summary>
        public static string PAREG_LABEL_MG = "MG";

        public static string PAREG_LABEL_PO = "Poche";

        public static string PAREG_LABEL_XBP = "XBP";

        /// <summary>
        /// Contains "ø". The source file's encoding has to keep it intact, or the label shows
        /// garbled text.
        /// </summary>
        public static string PAREG_LABEL_LO = "Løsning";

        public static string PAREG_LABEL_FU = "Furkatur";

        /// <summary>
        /// These facet values are "0" and "1", a separate scheme from the facet range 1 to 5 above.
        /// "1" here is lingual, while MIN_FACETID is also "1", so values from the two schemes must
        /// not be compared with each other.
        /// </summary>
        public static string PAREG_FACET_FACIAL = "0";

        public static string PAREG_FACET_LINGUAL = "1";

        /// <summary>
        /// A label cell beside 16 tooth cells takes 75 + 16 × 57 = 987, just under FORM_WIDTH of
        /// 1024. Raising either width can push such a row past the form.
        /// </summary>
        public static int PAREG_TOOTH_CELL_WIDTH = 57;

        public static int PAREG_LABEL_CELL_WIDTH = 75;

        /// <summary>
        /// The same ';' as XML_MULTIVALUE_SEPERATOR. A value that itself holds ';' splits into
        /// extra parts when read back.
        /// </summary>
        public static string PAREG_CELL_INFO_SEP = ";";

        /// <summary>
        /// Nine column widths, COLUMN_INFO_0 to COLUMN_INFO_8. Together they total 60 + 50 + 50 +
        /// 50 + 150 + 120 + 80 + 100 + 100 = 760, which leaves 264 of FORM_WIDTH 1024.
        /// </summary>
        public static int COLUMN_INFO_0 = 60;

        public static int COLUMN_INFO_1 = 50;

        public static int COLUMN_INFO_2 = 50;

        public static int COLUMN_INFO_3 = 50;

        public static int COLUMN_INFO_4 = 150;

        public static int COLUMN_INFO_5 = 120;

        public static int COLUMN_INFO_6 = 80;

        public static int COLUMN_INFO_7 = 100;

        public static int COLUMN_INFO_8 = 100;

        /// <summary>
        /// Equal to SERVICE_TREATMENT_NEEDED, since both are 1. A bare value of 1 cannot tell which
        /// of the two is meant; only the field it is compared with decides.
        /// </summary>
        public static int SERVICE_STATUS_REMOVED = 1;

        public static int SERVICE_TREATMENT_NEEDED = 1;

        public static int SERVICE_TREATMENT_SUSPENDED = 2;
        #endregion

        #region icons
        /// <summary>
        /// Constant containing filename of icon - network off
        /// </summary>
        public const string ICON_NETWORK_OFF = "NetworkOff.ico";

        /// <summary>
        /// Constant containing filename of icon - network on
        /// </summary>
        public const string ICON_NETWORK_ON = "NetworkOn.ico";
        #endregion
    }
}
