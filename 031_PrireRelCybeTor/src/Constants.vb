' Holds the shared constants and shared fields the client reads instead of literals. These cover
' tooth id orderings, form and timing numbers, role ids with display texts, message-resource keys,
' XML element names, configuration tag and file names, HTTP header values, path fragments and
' layout widths for tooth cell grids. No logic runs here. The only computed values are the two
' tooth id lists, split from comma strings when the class is first used, and the two facet id
' strings, built from the facet index fields in declaration order. Const members are copied into
' calling code when it is compiled. Shared fields are read at run time, and any caller can
' reassign them.
Imports System.Collections

Public Class Constants

  ''' <summary>
  ''' Splitting on the comma gives 32 ids at indexes 0 to 31. The upper row runs 8+ down to 1+, then
  ''' +1 up to +8; the lower row runs -8 up to -1, then 1- up to 8-. IndexOf maps an id to its
  ''' position: "+1" gives 8, "-8" gives 16, and an id that is not listed gives -1. This is a
  ''' shared, writable ArrayList, so an Add, Remove or Sort by one caller changes it for all
  ''' callers.
  ''' </summary>
  Public Shared PermanentTeethIds As ArrayList = New ArrayList("8+,7+,6+,5+,4+,3+,2+,1+,+1,+2,+3,+4,+5,+6,+7,+8,-8,-7,-6,-5,-4,-3,-2,-1,1-,2-,3-,4-,5-,6-,7-,8-".Split(","))

  ''' <summary>
  ''' Holds the same 32 ids as PermanentTeethIds, with the upper row in the same order but the lower
  ''' row run the other way: 8- down to 1-, then -1 up to -8. A lower-row id at index 16 + k in
  ''' PermanentTeethIds sits at 31 - k here. For example, "-8" moves from 16 to 31 and "1-" from 24
  ''' to 23. Convert between the two lists by id, never by reusing an index.
  ''' </summary>
  Public Shared RegOrderTeethIds As ArrayList = New ArrayList("8+,7+,6+,5+,4+,3+,2+,1+,+1,+2,+3,+4,+5,+6,+7,+8,8-,7-,6-,5-,4-,3-,2-,1-,-1,-2,-3,-4,-5,-6,-7,-8".Split(","))

  Public Const PRODUCT_OWNER_COMPANY As String = "Renmeno Denmark A/S"

  ' Constants for Forms
  Public Const FORM_WIDTH As Integer = 1024
  Public Const FORM_HEIGHT As Integer = 699

  ' Window Commands
  Public Const WINCMD_WM_KEYDOWN As Integer = &H100
  ''' <summary>
  ''' Together with the key-down value above, these are the Win32 message ids &amp;H100 (256) and
  ''' &amp;H101 (257) for a key being pressed and released, the numbers a message handler compares
  ''' incoming message ids against.
  ''' </summary>
  Public Const WINCMD_WM_KEYUP As Integer = &H101

  ' Constant for changing patient event settings
  Public Const MAX_HOURS_TO_MODIFY As Integer = 48

  ' Attributes for tooth and tooth facet
  Public Shared FACET_MIN_INDEX As Integer = 1
  ''' <summary>
  ''' Facet indexes run from 1 to 5 inclusive, five values in all. They are Shared fields rather
  ''' than Const, so a later reassignment would not reach MIN_FACETID and MAX_FACETID, which are
  ''' computed only once.
  ''' </summary>
  Public Shared FACET_MAX_INDEX As Integer = 5

  ' Delimiters for Teeth- and facetID et al
  Public Shared TOOTH_MIN_INDEX As Integer = 0
  ''' <summary>
  ''' Tooth indexes run from 0 to 31, matching the 32 positions of PermanentTeethIds and
  ''' RegOrderTeethIds, so the maximum equals the list Count minus one. A loop from minimum to
  ''' maximum inclusive visits each position once.
  ''' </summary>
  Public Shared TOOTH_MAX_INDEX As Integer = 31
  Public Shared FACET_ALL As String = "*"
  ''' <summary>
  ''' Neither ":" nor "*" appears in any tooth id in the two lists, so a tooth id joined to a facet
  ''' id with TOOTHFACET_SEP, as in "+1:3", can be split at the first ':' to recover both parts.
  ''' </summary>
  Public Shared TOOTHFACET_SEP As String = ":"

  ''' <summary>
  ''' Shared field initializers run in declaration order, so both facet index fields already hold
  ''' their values here, and these strings become "1" and "5". They are set once, when the class is
  ''' first used.
  ''' </summary>
  Public Shared MIN_FACETID As String = FACET_MIN_INDEX.ToString
  Public Shared MAX_FACETID As String = FACET_MAX_INDEX.ToString

  ' Selectiontimer til Picturebox
  Public Shared SELECTION_TIMER_INTERVAL As Integer = 250

#Region " Roles "

  ''' <summary>
  ''' Role identifier strings. ROLE_AVAILABILITY_EDITOR and ROLE_TMTBKT have no _TEXT display
  ''' counterpart below; the other four do.
  ''' </summary>
  Public Const ROLE_TMTADMIN As String = "LORVAFENAdmin"
  Public Const ROLE_TMTDENTIST As String = "LORVAFENDentist"
  Public Const ROLE_TMTASSISTANT As String = "LORVAFENAssistant"
  Public Const ROLE_TMTACCOUNTING As String = "LORVAFENAccounting"
  Public Const ROLE_AVAILABILITY_EDITOR As String = "LORVAFENAvailabilityEditor"
  Public Const ROLE_TMTBKT As String = "LORVAFENPridania"

  ''' <summary>
  ''' Display names for four of the roles above, paired by name: ROLE_TMTADMIN goes with
  ''' ROLE_TMTADMIN_TEXT, and so on. Adding a role that needs a visible name means adding a matching
  ''' _TEXT constant.
  ''' </summary>
  Public Const ROLE_TMTADMIN_TEXT As String = "Administrator"
  Public Const ROLE_TMTDENTIST_TEXT As String = "Tandlæge"
  Public Const ROLE_TMTASSISTANT_TEXT As String = "Assistent"
  Public Const ROLE_TMTACCOUNTING_TEXT As String = "Regningsansvarlig"

#End Region

#Region " Keywords "

  ''' <summary>
  ''' Keyword category names. KWD_RELATION_TYPE has the same value as XMLTAG_RELATION_TYPE, but the
  ''' two are separate constants, and changing one leaves the other as it is.
  ''' </summary>
  Public Const KWD_PATIENT_EVENT_TYPE As String = "patientEventType"
  Public Const KWD_RELATION_TYPE As String = "relationType"
  Public Const KWD_CLINIC_TYPE As String = "clinicType"
  Public Const KWD_MERGE_FILE As String = "mergeFile"
  Public Const KWD_ADDRESS_PROTECTION As String = "addressProtection"
  Public Const KWD_HEALTHCARE_SPECIAL_TYPE As String = "healthcareSpecialType"

#End Region

#Region " Message keys "

  ' Errors
  Public Const ERR_CONNECTION_FAILURE As String = "ERR_CONNECTION_FAILURE"
  ''' <summary>
  ''' Every key in this region has a value spelled exactly like its constant's name; for example,
  ''' ERR_NET is "ERR_NET". The value is the key, so new keys should follow the pattern, and a
  ''' renamed constant must keep its old value for existing texts to be found.
  ''' </summary>
  Public Const ERR_CONNECTION_CLOSED As String = "ERR_CONNECTION_CLOSED"
  Public Const ERR_CONNECTION_KEEPALIVE As String = "ERR_CONNECTION_KEEPALIVE"
  Public Const ERR_CONNECTION_TIMEOUT As String = "ERR_CONNECTION_TIMEOUT"
  Public Const ERR_CONNECTION_UNKNOWN As String = "ERR_CONNECTION_UNKNOWN"
  Public Const ERR_NET As String = "ERR_NET"
  Public Const ERR_BUILD_REQUEST As String = "ERR_BUILD_REQUEST"
  Public Const ERR_NO_SERVER_URL As String = "ERR_NO_SERVER_URL"
  Public Const ERR_SAVE_USERLOG As String = "ERR_SAVE_USERLOG"
  Public Const ERR_READ_CONTROL_CONFIG As String = "ERR_READ_CONTROL_CONFIG"
  Public Const ERR_READ_USER_CONFIG As String = "ERR_READ_USER_CONFIG"
  Public Const ERR_READ_CLIENT_CONFIG As String = "ERR_READ_CLIENT_CONFIG"
  Public Const ERR_READ_BOOKING_CONFIG As String = "ERR_READ_BOOKING_CONFIG"
  Public Const ERR_READ_SERVER_CONFIG As String = "ERR_READ_SERVER_CONFIG"
  Public Const ERR_READ_STATISTICS_CONFIG As String = "ERR_READ_STATISTICS_CONFIG"
  Public Const ERR_READ_SCHEMA As String = "ERR_READ_SCHEMA"
  Public Const ERR_SAVE_USER_CONFIG As String = "ERR_SAVE_USER_CONFIG"
  Public Const ERR_SAVE_SERVER_CONFIG As String = "ERR_SAVE_SERVER_CONFIG"
  Public Const ERR_SAVE_CLIENT_CONFIG As String = "ERR_SAVE_CLIENT_CONFIG"
  Public Const ERR_SAVE_STATISTICS_CONFIG As String = "ERR_SAVE_STATISTICS_CONFIG"
  Public Const ERR_REQ_NO_DATA As String = "ERR_REQ_NO_DATA"
  Public Const ERR_READ_FAMILYMEMBERS As String = "ERR_READ_FAMILYMEMBERS"
  Public Const ERR_EXPORT As String = "ERR_EXPORT"
  Public Const ERR_COLLECT_EXPORT As String = "ERR_COLLECT_EXPORT"
  Public Const ERR_OPEN_PATIENT As String = "ERR_OPEN_PATIENT"
  Public Const ERR_SORTING As String = "ERR_SORTING"
  Public Const ERR_BAD_LOGIN As String = "ERR_BAD_LOGIN"
  Public Const ERR_OPEN_MERGEFILE As String = "ERR_OPEN_MERGEFILE"
  Public Const ERR_UPDATE_FAILED As String = "ERR_UPDATE_FAILED"
  Public Const ERR_READ_GUI_CONFIG As String = "ERR_READ_GUI_CONFIG"
  Public Const ERR_OPEN_URL As String = "ERR_OPEN_URL"
  Public Const ERR_INVOICE_HEALTHCARE_ID_NOT_NUMERIC As String = "ERR_INVOICE_HEALTHCARE_ID_NOT_NUMERIC"
  Public Const ERR_INVOICE_AMOUNT_NOT_NUMERIC As String = "ERR_INVOICE_AMOUNT_NOT_NUMERIC"
  Public Const ERR_INVOICE_CORRECTION_NOT_NUMERIC As String = "ERR_INVOICE_CORRECTION_NOT_NUMERIC"
  Public Const ERR_INVOICE_UNITPRICE_NOT_NUMERIC As String = "ERR_INVOICE_UNITPRICE_NOT_NUMERIC"
  Public Const ERR_STATISTICS_EXECUTE As String = "ERR_STATISTICS_EXECUTE"
  Public Const ERR_STATISTICS_EXCEL As String = "ERR_STATISTICS_EXCEL"
  Public Const ERR_STATISTICS_EXCEL_CREATE As String = "ERR_STATISTICS_EXCEL_CREATE"

  ' Information
  Public Const INFO_PATIENTID As String = "INFO_PATIENTID"
  Public Const INFO_FOUND As String = "INFO_FOUND"
  Public Const INFO_SAVE_FORMAT As String = "INFO_SAVE_FORMAT"
  Public Const INFO_COUNT As String = "INFO_COUNT"

  ' Window titles
  Public Const WTL_LOAD_CLINIC_EVENTS As String = "WTL_LOAD_CLINIC_EVENTS"
  ''' <summary>
  ''' Title keys share suffixes with keys in other groups. ERR_NO_SERVER_URL and ERR_OPEN_PATIENT
  ''' have WTL_ twins, so a title and a body text can be picked by a common suffix.
  ''' </summary>
  Public Const WTL_STATUS_PATIENTEVENTS As String = "WTL_STATUS_PATIENTEVENTS"
  Public Const WTL_SAVE_PATIENTEVENTS As String = "WTL_SAVE_PATIENTEVENTS"
  Public Const WTL_REMOVE_PATIENTEVENTS As String = "WTL_REMOVE_PATIENTEVENTS"
  Public Const WTL_INTERNAL_NOTES As String = "WTL_INTERNAL_NOTES"
  Public Const WTL_APP_NAME As String = "WTL_APP_NAME"
  Public Const WTL_NO_PATIENT_SEARCH_CRITERIA As String = "WTL_NO_PATIENT_SEARCH_CRITERIA"
  Public Const WTL_SAVE_CHANGES As String = "WTL_SAVE_CHANGES"
  Public Const WTL_CLOSE_FORM As String = "WTL_CLOSE_FORM"
  Public Const WTL_PATIENTEVENTS_NOT_SAVED As String = "WTL_PATIENTEVENTS_NOT_SAVED"
  Public Const WTL_QUIT_APP As String = "WTL_QUIT_APP"
  Public Const WTL_XML As String = "WTL_XML"
  Public Const WTL_FAMILYMEMBERS As String = "WTL_FAMILYMEMBERS"
  Public Const WTL_OPEN_PATIENT As String = "WTL_OPEN_PATIENT"
  Public Const WTL_NO_SERVER_URL As String = "WTL_NO_SERVER_URL"
  Public Const WTL_ERR_MSG As String = "WTL_ERR_MSG"
  Public Const WTL_SELECT_CLINIC As String = "WTL_SELECT_CLINIC"
  Public Const WTL_EXPORT_PATIENT As String = "WTL_EXPORT_PATIENT"
  Public Const WTL_SEARCH_PATIENT As String = "WTL_SEARCH_PATIENT"
  Public Const WTL_NO_PATIENT_SELECTED As String = "WTL_NO_PATIENT_SELECTED"
  Public Const WTL_MAILMERGE As String = "WTL_MAILMERGE"
  Public Const WTL_MAIN_WINDOW As String = "WTL_MAIN_WINDOW"
  Public Const WTL_PATIENT_EVENT_LIST As String = "WTL_PATIENT_EVENT_LIST"
  Public Const WTL_ERR_LOGIN As String = "WTL_ERR_LOGIN"

  ' Messages
  Public Const MSG_LOAD_CLINIC_EVENTS As String = "MSG_LOAD_CLINIC_EVENTS"
  ''' <summary>
  ''' Eight suffixes here also exist as WTL_ keys: LOAD_CLINIC_EVENTS, NO_PATIENT_SEARCH_CRITERIA,
  ''' SAVE_CHANGES, CLOSE_FORM, PATIENTEVENTS_NOT_SAVED, QUIT_APP, NO_PATIENT_SELECTED and
  ''' REMOVE_PATIENTEVENTS. The remaining MSG_ keys have no title key with the same suffix.
  ''' </summary>
  Public Const MSG_NO_CLINIC_SELECTED As String = "MSG_NO_CLINIC_SELECTED"
  Public Const MSG_NO_PATIENT_SEARCH_CRITERIA As String = "MSG_NO_PATIENT_SEARCH_CRITERIA"
  Public Const MSG_SAVE_CHANGES As String = "MSG_SAVE_CHANGES"
  Public Const MSG_CLOSE_FORM As String = "MSG_CLOSE_FORM"
  Public Const MSG_PATIENTEVENTS_NOT_SAVED As String = "MSG_PATIENTEVENTS_NOT_SAVED"
  Public Const MSG_QUIT_APP As String = "MSG_QUIT_APP"
  Public Const MSG_OVERWRITE_OPEN_PATIENT As String = "MSG_OVERWRITE_OPEN_PATIENT"
  Public Const MSG_NO_PATIENT_SELECTED As String = "MSG_NO_PATIENT_SELECTED"
  Public Const MSG_ONE_CLASS As String = "MSG_ONE_CLASS"
  Public Const MSG_AGE_INTERVAL As String = "MSG_AGE_INTERVAL"
  Public Const MSG_AGE_INTERVAL_NOT_BEFORE As String = "MSG_AGE_INTERVAL_NOT_BEFORE"
  Public Const MSG_MISSING_LOGINID_FIELD As String = "MSG_MISSING_LOGINID_FIELD"
  Public Const MSG_MISSING_PASSWORD_FIELD As String = "MSG_MISSING_PASSWORD_FIELD"
  Public Const MSG_SELECT_TEMPLATE As String = "MSG_SELECT_TEMPLATE"
  Public Const MSG_SELECT_PATIENT_STATUS As String = "MSG_SELECT_PATIENT_STATUS"
  Public Const MSG_SELECT_PATIENT_ZIP As String = "MSG_SELECT_PATIENT_ZIP"
  Public Const MSG_INPUT_VALID_PATIENTID As String = "MSG_INPUT_VALID_PATIENTID"
  Public Const MSG_NO_PATIENTEVENT_SELECTED As String = "MSG_NO_PATIENTEVENT_SELECTED"
  Public Const MSG_REMOVE_PATIENTEVENTS As String = "MSG_REMOVE_PATIENTEVENTS"
  Public Const MSG_NO_PATIENTEVENT_CHANGED As String = "MSG_NO_PATIENTEVENT_CHANGED"
  Public Const MSG_PATIENT_SEARCH_TOO_MANY As String = "MSG_PATIENT_SEARCH_TOO_MANY"

  ' Status texts
  Public Const STS_READY As String = "STS_READY"
  Public Const STS_LOGIN As String = "STS_LOGIN"
  Public Const STS_LOGIN_START As String = "STS_LOGIN_START"
  Public Const STS_LOGIN_OK As String = "STS_LOGIN_OK"
  Public Const STS_KEYWORDS As String = "STS_KEYWORDS"
  Public Const STS_INSTITUTIONS As String = "STS_INSTITUTIONS"
  Public Const STS_DENTISTS As String = "STS_DENTISTS"
  Public Const STS_CONFIG As String = "STS_CONFIG"
  Public Const STS_GUI As String = "STS_GUI"
  Public Const STS_LOGIN_AGAIN As String = "STS_LOGIN_AGAIN"
  Public Const STS_CLINICS As String = "STS_CLINICS"
  Public Const STS_BOOKINGTYPES As String = "STS_BOOKINGTYPES"

#End Region

  ' Empty list item no
  Public Const EMPTY_LIST_ITEM_NO As String = "0"


#Region " XML Constants"

  ''' <summary>
  ''' The version number of the XML standard, the one virtually all XML parsers read.
  ''' </summary>
  Public Const XML_DOC_VERSION As String = "1.0"

  ''' <summary>
  ''' XML element names are case-sensitive, so each value from here to the end of the region must
  ''' match the documents it is used on letter for letter; "loginId" and "LoginId" name different
  ''' elements.
  ''' </summary>
  Public Const XMLTAG_PASSWORD As String = "password"
  Public Const XMLTAG_LOGIN_ID As String = "loginId"
  Public Const XMLTAG_IS_ACTIVE As String = "isActive"

  ' LORVAFEN Envelope specific xml tags
  Public Const XMLTAG_ENVELOPE As String = "LORVAFENEnvelope"
  Public Const XMLTAG_HEADER As String = "header"
  Public Const XMLTAG_BODY As String = "body"
  Public Const XMLTAG_COMMAND As String = "command"
  Public Const XMLTAG_FAULT_CODE As String = "faultCode"
  Public Const XMLTAG_FAULT_MESSAGE As String = "faultMessage"
  Public Const XMLTAG_SYSTEM_MESSAGE As String = "systemMessage"
  Public Const XMLTAG_CLIENT_VERSION As String = "clientVersion"
  Public Const XMLTAG_CURRENT_USER As String = "currentUser"
  ''' <summary>
  ''' "type", "token" and the later "name", "value" and "text" are generic names. A search by tag
  ''' name alone over a whole document finds every descendant with that name, so such tags should be
  ''' looked up under their parent element.
  ''' </summary>
  Public Const XMLTAG_TYPE As String = "type"
  Public Const XMLTAG_TOKEN As String = "token"
  Public Const XMLTAG_LAST_UPDATE As String = "lastUpdate"


  ' Patient collection specific xml tags
  Public Const XMLTAG_PATIENT_COLLECTION As String = "patientCollection"
  Public Const XMLTAG_PATIENT_FAMILY_MEMBER As String = "patientFamilyMember"
  Public Const XMLTAG_RELATION_ID As String = "relationId"
  Public Const XMLTAG_IS_REMOVABLE As String = "isRemovable"
  Public Const XMLTAG_RELATION_TYPE As String = "relationType"
  Public Const XMLTAG_RELATION_NAME As String = "relationName"
  ''' <summary>
  ''' Separates several values inside one piece of text, so "1;4;7" holds three. A value that itself
  ''' contains ';' would be cut in two. If the text is split with String.Split, an empty text yields
  ''' one empty item, not zero.
  ''' </summary>
  Public Const XML_MULTIVALUE_SEPERATOR As String = ";"

  ' Patient template specific xml tags
  Public Const XMLTAG_IS_REPORTED As String = "isReported"
  Public Const XMLTAG_REPORTED_DATE As String = "reportedDate"
  Public Const XMLTAG_PATIENT As String = "patient"
  Public Const XMLTAG_PATIENT_ID As String = "patientId"
  Public Const XMLTAG_PATIENT_NAME As String = "patientName"
  Public Const XMLTAG_PATIENT_STATUS As String = "patientStatus"
  Public Const XMLTAG_PATIENT_GENDER As String = "gender"
  Public Const XMLTAG_PATIENT_ORTO_STATUS As String = "ortoStatus"

  ' Comand ACL specific xml tags
  Public Const XMLTAG_CLINIC As String = "clinic"
  Public Const XMLTAG_COMMAND_ACL As String = "commandACL"
  Public Const XMLTAG_CLINIC_ID As String = "clinicId"

  Public Const XMLTAG_DENTIST As String = "dentist"
  Public Const XMLTAG_DENTIST_ID As String = "dentistId"
  Public Const XMLTAG_NAME As String = "name"
  Public Const XMLTAG_SHORTNAME As String = "shortName"
  Public Const XMLTAG_TIMESTAMP As String = "timestamp"
  Public Const XMLTAG_MINOR_CONTRACT_ID As String = "minorContractId"
  Public Const XMLTAG_TEEN_CONTRACT_ID As String = "teenContractId"

  ' PatientEvent template specific xml tags
  Public Const XMLTAG_PATIENT_EVENT As String = "patientEvent"
  Public Const XMLTAG_EVENT_ID As String = "eventId"
  Public Const XMLTAG_CURRENT_STATE_TEXT As String = "currentStateText"
  Public Const XMLTAG_CURRENT_STATE_DATE As String = "currentStateDate"
  Public Const XMLTAG_CURRENT_STATE_USERNAME As String = "currentStateUserName"
  Public Const XMLTAG_INTERNAL_NOTE As String = "internalNote"

  Public Const XMLTAG_PREFERRED_DAY As String = "preferredDay"
  ''' <summary>
  ''' The element name stored in documents is "preferredDayEqualWeeks", which is longer than the
  ''' constant's name; documents must use the value.
  ''' </summary>
  Public Const XMLTAG_PREFERRED_WEEK As String = "preferredDayEqualWeeks"
  Public Const XMLTAG_WITHOUT_BOOKINGS As String = "withoutBookings"
  Public Const XMLTAG_WITHOUT_BOOKINGS_AFTER_DATE As String = "withoutBookingsAfterDate"
  Public Const XMLTAG_BOOKING_TYPE As String = "bookingType"

  ' History specific xml tags
  Public Const XMLTAG_HISTORY As String = "history"
  Public Const XMLTAG_ENTITY_ID As String = "entityId"
  Public Const XMLTAG_ENTITY_TYPE As String = "entityType"
  Public Const XMLTAG_USER_ID As String = "userId"
  Public Const XMLTAG_PROPERTY_ID As String = "propertyId"
  Public Const XMLTAG_PROPERTY_LABEL As String = "propertyLabel"
  Public Const XMLTAG_VALUE As String = "value"
  Public Const XMLTAG_SORT_NO As String = "sortNo"
  Public Const XMLTAG_TEXT As String = "text"
  Public Const XMLTAG_CHANGE_DATE As String = "changeDate"

  ' Relation template specific xml tags.
  Public Const XMLTAG_INSTITUTION As String = "institution"
  Public Const XMLTAG_DAY_INSTITUTION_NAME As String = "dayInstitutionName"
  Public Const XMLTAG_INSTITUTION_ID As String = "institutionId"
  Public Const XMLTAG_FIRSTNAME As String = "firstName"
  Public Const XMLTAG_LASTNAME As String = "lastName"
  Public Const XMLTAG_KEYWORD_ID As String = "keywordId"
  Public Const XMLTAG_KEYWORD As String = "keyword"
  ''' <summary>
  ''' This flag's element name is "journalSent", with no "is" prefix, unlike "isActive" or
  ''' "isRemovable".
  ''' </summary>
  Public Const XMLTAG_IS_JOURNAL_SENT As String = "journalSent"
  Public Const XMLTAG_JOURNAL_SENT_DATE As String = "journalSentDate"
  Public Const XMLTAG_PREFERRED_DENTAL_CLINIC_ID As String = "preferredDentalClinicId"
  Public Const XMLTAG_PREFERRED_ORTHO_CLINIC_ID As String = "preferredOrthoClinicId"
  Public Const XMLTAG_PRIVATE_CLINIC_ID As String = "privateClinicId"
  Public Const XMLTAG_AGE_INTERVAL As String = "ageInterval"
  Public Const XMLTAG_SCHOOL_CLASS As String = "schoolClass"
  Public Const XMLTAG_SCHOOL_CODE As String = "schoolCode"
  Public Const XMLTAG_IS_CLINIC_LOCKED As String = "isClinicLocked"
  Public Const XMLTAG_DENTISTS As String = "dentists"
  Public Const XMLTAG_COUNTY_CODE As String = "countyCode"
  ' Allergy relation template specific xml tags
  Public Const XMLTAG_STREETADDRESS As String = "streetAddress"
  ''' <summary>
  ''' The names from here to the end of the region are address, contact, comment, county, flag, role
  ''' and access-list elements.
  ''' </summary>
  Public Const XMLTAG_ZIP As String = "zip"
  Public Const XMLTAG_CITY As String = "city"
  Public Const XMLTAG_EMAIL As String = "email"
  Public Const XMLTAG_PHONENUMBER As String = "phoneNumber"
  Public Const XMLTAG_WORKPHONENUMBER As String = "workPhoneNumber"
  Public Const XMLTAG_MOBILEPHONENUMBER As String = "mobilePhoneNumber"
  Public Const XMLTAG_FAXNUMBER As String = "faxNumber"
  Public Const XMLTAG_COMMENT As String = "comment"
  ''' <summary>
  ''' "comment" and "comments" differ only in the final s and are distinct elements.
  ''' </summary>
  Public Const XMLTAG_COMMENTS As String = "comments"
  Public Const XMLTAG_COUNTY As String = "county"
  Public Const XMLTAG_COUNTY_ID As String = "countyId"
  Public Const XMLTAG_ISPRIMARY As String = "isPrimary"
  Public Const XMLTAG_ISDENTAL As String = "isDental"
  Public Const XMLTAG_ISORTHO As String = "isOrtho"
  Public Const XMLTAG_RELATIONNOTE As String = "relationNote"
  Public Const XMLTAG_ROLES As String = "roles"
  Public Const XMLTAG_ROLE As String = "role"
  Public Const XMLTAG_INITIALS As String = "initials"
  Public Const XMLTAG_ACLENTRY As String = "aclEntry"
  Public Const XMLTAG_COMMAND_ID As String = "commandId"

  Public Const XMLTAG_ELEMENTS As String = "elements"
  Public Const XMLTAG_ELEMENT As String = "element"

#End Region ' XML Constants

#Region " Applcation Config Constants"

  ' LORVAFEN Client Configuration file
  ' Scanner config section
  Public Const CONFIGTAG_SCANNER As String = "Scanner"
  ''' <summary>
  ''' Configuration names are mostly PascalCase, while the XML element names above are camelCase;
  ''' case matters in both.
  ''' </summary>
  Public Const CONFIGTAG_SCANNER_DEVICEID As String = "DeviceId"
  Public Const CONFIGTAG_SCANNER_SHOW_PREVIEW As String = "ShowPreview"
  Public Const CONFIGTAG_SCANNER_TARGET_DPI As String = "TargetDPI"


  ' Default main windows width
  Public Const CONFIGTAG_DEFAULT_WINDOW_WIDTH As String = "DefaultWindowWidth"

  ' Default main windows height
  Public Const CONFIGTAG_DEFAULT_WINDOW_HEIGHT As String = "DefaultWindowHeight"

  ' Client timeout
  Public Const CONFIGTAG_SERVER_TIMEOUT As String = "ServerTimeout"

  ' Product owner url
  Public Const CONFIGTAG_PRODUCT_OWNER_URL As String = "ProductOwnerURL"

  ' Product site url
  Public Const CONFIGTAG_PRODUCT_SITE_URL As String = "ProductSiteURL"

  ' LORVAFEN Server URL
  Public Const CONFIGTAG_SERVER_URL As String = "serverUrl"
  ''' <summary>
  ''' "serverUrl" and "serverUrlHistory" start in lower case, unlike the neighbouring "Servers"
  ''' section name. A case-sensitive lookup for "ServerUrl" would not find them.
  ''' </summary>
  Public Const CONFIGTAG_SECTION_SERVERS As String = "Servers"
  Public Const CONFIGTAG_SERVER_URL_HISTORY As String = "serverUrlHistory"
  ''' <summary>
  ''' Separates the entries within the server URL history, so two URLs appear as "a|b". An entry
  ''' containing '|' would be split at that point.
  ''' </summary>
  Public Const SEPERATOR_SERVER_URL_HISTORY As String = "|"

  ' AutoUpdate section
  Public Const CONFIGTAG_AUTOUPDATE As String = "AutoUpdate"
  Public Const CONFIGTAG_UPDATE_URL As String = "UpdateUrl"

  ' LORVAFEN Client support url
  Public Const CONFIGTAG_SUPPORT_URL As String = "SupportURL"

  ' LORVAFEN Client faq url
  Public Const CONFIGTAG_FAQ_URL As String = "FAQURL"

  ' LORVAFEN Client help file name
  Public Const CONFIGTAG_HELP_FILENAME As String = "HelpFileName"

  ' Merge file name
  Public Const CONFIGTAG_MERGE_FILENAME As String = "MergeFileName"

  ' Xml coding
  Public Const CONFIGTAG_XML_CODING As String = "XMLCoding"

  ' Http coding
  Public Const CONFIGTAG_HTTP_CODING As String = "HTTPCoding"

  ' LORVAFEN Client forms
  Public Const CONFIGTAG_FORMS As String = "LORVAFENForms"

  ' PatientEvent clinics to distribute
  Public Const CONFIGTAG_PATIENT_EVENT_CLINICS As String = "PatientEventClinics"
  ''' <summary>
  ''' "Ids" and "Names" are generic child names, so they identify a setting only when read beneath
  ''' the PatientEventClinics section.
  ''' </summary>
  Public Const CONFIGTAG_PATIENT_EVENT_CLINIC_IDS As String = "Ids"
  Public Const CONFIGTAG_PATIENT_EVENT_CLINIC_NAMES As String = "Names"

  ' Default clinic id
  Public Const CONFIGTAG_DEFAULT_CLINIC_ID As String = "DefaultClinicId"

  ' Limit default clinic search
  Public Const CONFIGTAG_LIMIT_DEFAULT_CLINIC As String = "LimitDefaultClinic"

  ' Limit default home county search
  Public Const CONFIGTAG_LIMIT_DEFAULT_HOME_COUNTY As String = "LimitDefaultHomeCounty"

  ' Default search countyid
  Public Const CONFIGTAG_DEFAULT_SEARCH_COUNTY_ID As String = "DefaultSearchCountyId"

  ' Client users
  Public Const CONFIGTAG_CLIENT_USERS As String = "LORVAFENClientUsers"
  Public Const CONFIGTAG_LOGIN_NAME As String = "LoginName"
  Public Const CONFIGTAG_USER As String = "User"
  Public Const CONFIGTAG_LOG_DATE As String = "LogDate"

  ' Open patient with single search hit
  Public Const CONFIGTAG_OPEN_PATIENT_ON_SINGLE_HIT As String = "OpenPatientOnSingleHit"

  ' Booking saved settings
  Public Const CONFIGTAG_BOOKING_SETTINGS_FILENAME As String = "BookingSettingsFilename"

  ' Undo settings per session
  Public Const CONFIGTAG_UNDO As String = "Undo"
  Public Const CONFIGTAG_UNDO_COUNT As String = "Count"

  ' Column witdt for applied setting
  Public Const CONFIGTAG_BOOKING_SETTINGS_COLUMNS_DAY As String = "BookingSettingsColumnsDay"
  Public Const CONFIGTAG_BOOKING_SETTINGS_COLUMNS_SPAN As String = "BookingSettingsColumnsSpan"

  ' Config file header
  Public Const CONFIGTAG_HEADER As String = "Header"

  ' LORVAFEN Client configuration file tag name
  Public Const CONFIGTAG_CLIENT_CONFIG As String = "LORVAFENClientConfig"

  ' LORVAFEN Client configuration filename
  Public Const CONFIG_CLIENT_FILENAME As String = "LORVAFENClientConfig.xml"

  ' LORVAFEN Server configuration filename
  Public Const CONFIG_SERVER_FILENAME As String = "LORVAFENServerConfig.xml"

  ' LORVAFEN Statistics configuration filename
  Public Const CONFIG_STATISTICS_FILENAME As String = "LorviLinConfig.xml"


  ' Template file names
  Public Const CONFIG_PATIENT_TEMPLATE_FILENAME As String = "LORVAFENPatientSchema.xml"
  ''' <summary>
  ''' Template file names are bare names with an .xml extension and no folder, so the caller must
  ''' supply the directory they are read from.
  ''' </summary>
  Public Const CONFIG_COMMAND_ACL_TEMPLATE_FILENAME As String = "LORVAFENCommandACLSchema.xml"
  Public Const CONFIG_CLINIC_TEMPLATE_FILENAME As String = "LORVAFENClinicSchema.xml"
  Public Const CONFIG_DENTIST_TEMPLATE_FILENAME As String = "LORVAFENDentistSchema.xml"
  Public Const CONFIG_COUNTY_TEMPLATE_FILENAME As String = "LORVAFENCountySchema.xml"
  Public Const CONFIG_PATIENT_FAMILY_MEMBER_TEMPLATE_FILENAME As String = "LORVAFENPatientFamilyMemberSchema.xml"
  Public Const CONFIG_PATIENT_EVENT_TEMPLATE_FILENAME As String = "LORVAFENPatientEventSchema.xml"

  ' Control data mapper
  Public Const CONFIG_CONTROL_DATA_MAPPER_FILENAME As String = "LORVAFENMapFormCtrlToPatientData.xml"

  ' LORVAFEN Client configuration sections
  Public Const CONFIG_BOOKING_COLOR As String = "BookingColorScheme"
  Public Const CONFIG_BOOKING As String = "Booking"
  Public Const CONFIG_JOURNAL As String = "Journal"
  Public Const CONFIG_MODUS As String = "Modus"
  Public Const CONFIG_MAILMERGE As String = "MailMerge"
  Public Const CONFIG_PATIENT_SEARCH As String = "FindPatient"
  Public Const CONFIG_PATIENT_CARD As String = "PatientCard"
  Public Const CONFIG_PRINTING As String = "Printing"


  ' Mail merge seperator
  Public Const CONFIG_MAILMERGE_SEPERATOR As String = "MailMergeSeperator"

#End Region ' Application Config Constants

#Region " LORVAFEN Statistics Constants & configCosntants "

  ' Config names
  Public Const CONFIG_STATISTICS_DEFINITION As String = "statisticDefinitions"
  ''' <summary>
  ''' These lower-case names, such as "server", "database", "path", "type" and "column", are generic
  ''' and carry meaning only under the statistics section they belong to.
  ''' </summary>
  Public Const CONFIG_STATISTICS_DEFINITION_SEARCH_PATHS As String = "searchPaths"
  Public Const CONFIG_STATISTICS_DATABASE_CONNECTION As String = "databaseConnection"
  Public Const CONFIG_STATISTICS_DATABASE_CONNECTION_SERVER As String = "server"
  Public Const CONFIG_STATISTICS_DATABASE_CONNECTION_SERVER_HISTORY As String = "serverHistory"
  Public Const CONFIG_STATISTICS_DATABASE_CONNECTION_DATABASE As String = "database"
  Public Const CONFIG_STATISTICS_DATABASE_CONNECTION_DATABASE_HISTORY As String = "databaseHistory"
  Public Const CONFIG_STATISTICS_SAVE_FILE As String = "saveFile"
  Public Const CONFIG_STATISTICS_SAVE_FILE_CLOSE As String = "close"
  Public Const CONFIG_STATISTICS_SAVE_FILE_SAVE_AUTOMATICALLY As String = "saveAutomatically"
  Public Const CONFIG_STATISTICS_SAVE_FILE_PATH As String = "path"
  Public Const CONFIG_STATISTICS_SAVE_FILE_OVERWRITE As String = "overwrite"
  Public Const CONFIG_STATISTICS_SAVE_FILE_ADD_DATE As String = "addDate"
  Public Const CONFIG_STATISTICS_SAVE_FILE_ADD_DATE_FORMAT As String = "dateFormat"
  Public Const CONFIG_STATISTICS_TIMEOUT_VALUE As String = "timeoutValue"
  Public Const CONFIG_STATISTICS_SAVE_FILE_ADD_TIME As String = "addTime"
  Public Const CONFIG_STATISTICS_SAVE_FILE_ADD_TIME_FORMAT As String = "timeFormat"
  Public Const CONFIG_STATISTICS_COLUMN_FORMATINGS As String = "columnFormatings"
  Public Const CONFIG_STATISTICS_COLUMN_FORMATINGS_COLUMN As String = "column"
  Public Const CONFIG_STATISTICS_COLUMN_FORMATINGS_COLUMN_TYPE As String = "type"
  Public Const CONFIG_STATISTICS_COLUMN_FORMATINGS_COLUMN_NUMBER_FORMAT As String = "numberFormat"
#End Region

#Region " LORVAFEN Server Constants & Config Constants"

  ''' <summary>
  ''' DataTimeout and BasicDataTimeout are keys of their own, distinct from the ServerTimeout tag of
  ''' the client configuration; each must be read under its own name.
  ''' </summary>
  Public Const CONFIG_SERVER As String = "Server"
  Public Const CONFIG_USE_COMPRESSION As String = "UseCompression"
  Public Const CONFIG_USE_BINARY As String = "UseBinary"
  Public Const CONFIG_DATA_TIMEOUT As String = "DataTimeout"
  Public Const CONFIG_BASIC_DATA_TIMEOUT As String = "BasicDataTimeout"

#End Region

#Region " Application config constants "

  ' Colors
  Public Const CONFIGTAG_SLOT_HEADER_COLOR As String = "SlotHeaderColor"
  Public Const CONFIGTAG_SLOT_FOCUS_COLOR As String = "SlotFocusColor"
  Public Const CONFIGTAG_SLOT_SELECTED_COLOR As String = "SlotSelectedColor"
  Public Const CONFIGTAG_SLOT_BACKGROUND_COLOR As String = "SlotBackgroundColor"
  Public Const CONFIGTAG_COLUMN_TODAY_COLOR As String = "ColumnTodayColor"
  Public Const CONFIGTAG_COLUMN_SELECTED_COLOR As String = "ColumnSelectedColor"
  Public Const CONFIGTAG_COLUMN_SELECTED_FRAME_COLOR As String = "ColumnSelectedFrameColor"
  Public Const CONFIGTAG_COLUMN_BACKGROUND_COLOR As String = "ColumnBackgroundColor"
  Public Const CONFIGTAG_AVAILABILITY_BACKGROUND_COLOR As String = "AvailabilityColor"
  Public Const CONFIGTAG_AVAILABILITY_WIDTH As String = "AvailabilityWidth"
  Public Const CONFIGTAG_AVAILABILITY_ALPHA As String = "AvailabilityAlpha"

  ' Printer
  Public Const CONFIGTAG_PRINTER_TEMPLATE_NAME As String = "PrinterTemplateName"
  Public Const CONFIGTAG_PRINTER_PREVIEW_CARDS As String = "PrinterPreviewCards"
  Public Const CONFIGTAG_PRINTER_PREVIEW_LISTS As String = "PrinterPreviewLists"

  Public Const CONFIGTAG_WORKING_DAY_START_HOUR As String = "WorkingDayStartHour"
  Public Const CONFIGTAG_WORKING_DAY_END_HOUR As String = "WorkingDayEndHour"

  Public Const CONFIGTAG_AUTOMATIC_REFRESH_INTERVAL As String = "AutomaticRefreshInterval"
  Public Const CONFIGTAG_OVERVIEW_DEFAULT_RANGE As String = "OverviewDefaultRange"
  Public Const CONFIGTAG_SHOW_SATURDAY As String = "ShowSaturday"
  Public Const CONFIGTAG_SHOW_SUNDAY As String = "ShowSunday"
  Public Const CONFIGTAG_AUTOMATIC_REFRESH As String = "AutomaticRefresh"

  ''' <summary>
  ''' Lookups use the value exactly as written, "ColumnWidhtBeforeColorOnly", not the spelling of
  ''' the identifier.
  ''' </summary>
  Public Const CONFIGTAG_COLUMN_WIDTH_BEFORE_COLOR_ONLY As String = "ColumnWidhtBeforeColorOnly"
  Public Const CONFIGTAG_DEFAULT_BOOKING_TYPE As String = "DefaultBookingType"

  ' Booking future status change warning offset
  Public Const CONFIGTAG_BOOKING_WARNING_STATUS_CHANGE_FUTURE_OFFSET As String = "BookingWarningStatusChangeFutureOffset"

  ' Default booking status
  Public Const CONFIGTAG_DEFAULT_BOOKING_STATUS As String = "DefaultBookingStatus"

  ' Use default booking type & status
  Public Const CONFIGTAG_USE_DEFAULT_BOOKING_TYPE As String = "UseDefaultBookingType"
  Public Const CONFIGTAG_USE_DEFAULT_BOOKING_STATUS As String = "UseDefaultBookingStatus"

#End Region

#Region " HTTP Protocol Constants "

  ' Request methods
  Public Const REQ_METHOD_POST As String = "POST"

  ' Request header tags
  Public Const REQ_HEADER_AUTH As String = "Authorization"
  ''' <summary>
  ''' The scheme word for HTTP Basic authentication. The Authorization header value is this word,
  ''' one space, then the Base64 encoding of "user:password". The constant has no trailing space, so
  ''' the space must be added when the value is built.
  ''' </summary>
  Public Const REQ_HEADER_AUTH_BASIC As String = "Basic"
  Public Const REQ_CONTENT_TYPE As String = "text/xml"
  Public Const REQ_HEADER_ACCEPT_ENCODING As String = "Accept-Encoding"
  ''' <summary>
  ''' Sent as the Accept-Encoding value to allow a gzip-compressed reply. A server that uses gzip
  ''' marks the reply with Content-Encoding gzip, and the body must be decompressed before it can be
  ''' parsed as XML.
  ''' </summary>
  Public Const REQ_HEADER_ENCODING_GZIP As String = "gzip"

#End Region

#Region " Files and directories Constants "

  Public Const ICON_NETWORK_OFF As String = "NetworkOff.ico"
  Public Const ICON_NETWORK_ON As String = "NetworkOn.ico"
  ' Default server timeout in miliseconds
  Public Const DEFAULT_SERVER_TIMEOUT As Integer = 10 * 60 * 1000

  ''' <summary>
  ''' DIR_BIN_NO_END_SLASH, DIR_IMAGES and DIR_STATISTICS start with a backslash and have none at
  ''' the end, so "C:\App" &amp; "\images" gives "C:\App\images". DIR_CONFIG has no leading
  ''' backslash, so "C:\App" &amp; "Config" gives "C:\AppConfig"; it needs a separator added.
  ''' Path.Combine with a backslash-led part returns only that part, "\images", because a rooted
  ''' second path replaces the first.
  ''' </summary>
  Public Const DIR_BIN_NO_END_SLASH As String = "\bin"
  Public Const DIR_IMAGES As String = "\images"
  Public Const DIR_CONFIG As String = "Config"
  Public Const DIR_STATISTICS As String = "\statistics"
  ' General configuration file for the teethtool parser.
  Public Const CONST_FILENAME_PARSER_CONFIG As String = "JournalParserConfig.xml"

#End Region

#Region " Attributes "

  ' Attributes for problem/indikatorar
  Public Shared SCOR_ROW_NAMES() As String = {"OKK", "MES", "FAC", "DIS", "ORA"}

  ' Attributes for pareg fields
  Public Shared PAREG_TYPE_MG As String = "MG"
  Public Shared PAREG_TYPE_PO As String = "PO"
  Public Shared PAREG_TYPE_XBP As String = "XBP"
  Public Shared PAREG_TYPE_LO As String = "LO"
  Public Shared PAREG_TYPE_FU As String = "FU"

  ''' <summary>
  ''' Each type code has a label with the same suffix. MG and XBP show their code unchanged; PO, LO
  ''' and FU show longer words. A sixth type would need both a type field and a label field.
  ''' </summary>
  Public Shared PAREG_LABEL_MG As String = "MG"
  Public Shared PAREG_LABEL_PO As String = "Poche"
  Public Shared PAREG_LABEL_XBP As String = "XBP"
  Public Shared PAREG_LABEL_LO As String = "Løsning"
  Public Shared PAREG_LABEL_FU As String = "Furkatur"

  ' Facets
  Public Shared PAREG_FACET_FACIAL As String = "0"
  ''' <summary>
  ''' PAREG facet ids are the strings "0" and "1", a numbering separate from the 1 to 5 facet
  ''' indexes above, which do not admit "0".
  ''' </summary>
  Public Shared PAREG_FACET_LINGUAL As String = "1"

  ' Colors
  Public Shared PAREG_FACET_FACIAL_COLOR As Color = System.Drawing.Color.Blue
  ''' <summary>
  ''' Blue pairs with the facial facet and green with the lingual one, matched by name. Color is a
  ''' structure, so reading these fields yields a copy of the value.
  ''' </summary>
  Public Shared PAREG_FACET_LINGUAL_COLOR As Color = System.Drawing.Color.Green

  ' Cell dimension
  Public Shared PAREG_TOOTH_CELL_WIDTH As Integer = 57
  ''' <summary>
  ''' Tooth cells (57) are narrower than label cells (75). A grid that adds one tooth cell per tooth
  ''' grows by 57 each time, so 16 teeth take 912.
  ''' </summary>
  Public Shared PAREG_LABEL_CELL_WIDTH As Integer = 75

  ' Cell info seperator
  Public Shared PAREG_CELL_INFO_SEP As String = ";"

  ''' <summary>
  ''' Nine column widths, named by suffix 0 to 8. Together they add up to 760, and column 4 is the
  ''' widest at 150. Because they are separate fields rather than an array, code working over all
  ''' columns has to name each one.
  ''' </summary>
  Public Shared COLUMN_INFO_0 As Integer = 60
  Public Shared COLUMN_INFO_1 As Integer = 50
  Public Shared COLUMN_INFO_2 As Integer = 50
  Public Shared COLUMN_INFO_3 As Integer = 50
  Public Shared COLUMN_INFO_4 As Integer = 150
  Public Shared COLUMN_INFO_5 As Integer = 120
  Public Shared COLUMN_INFO_6 As Integer = 80
  Public Shared COLUMN_INFO_7 As Integer = 100
  Public Shared COLUMN_INFO_8 As Integer = 100

  ''' <summary>
  ''' SERVICE_STATUS_REMOVED and SERVICE_TREATMENT_NEEDED are both 1, so a bare 1 tells them apart
  ''' only by the field it was read from. SERVICE_TREATMENT_SUSPENDED is 2.
  ''' </summary>
  Public Shared SERVICE_STATUS_REMOVED As Integer = 1
  Public Shared SERVICE_TREATMENT_NEEDED As Integer = 1
  Public Shared SERVICE_TREATMENT_SUSPENDED As Integer = 2

#End Region

End Class
