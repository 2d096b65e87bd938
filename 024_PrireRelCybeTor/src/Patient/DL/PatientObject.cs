/*
 * Maps one patient record onto the base class's Items store: each property reads and writes its
 * own string key with a cast, and the ITEM_ constants are those keys. Nullable properties pass a
 * missing value through as null, while the few plain bool properties read it as false. The key is
 * reachable both as the int PatientId and as the string UniqueKey, which share one slot, and
 * FullName, FormattedCpr and the primary phone are derived on each read instead of being stored.
 */
using System;
using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.Interfaces;

namespace PrireRel.CybeTor.Patient.DL
{
    /// <summary>
    /// A patient of the dental clinic, keyed by PatientId, which is also its entity id. The
    /// items are the elements of the server's "patient" entity. The person parts of IPatient are
    /// read from the patient's own fields; the birth date comes from the CPR number.
    /// </summary>
    public class PatientObject : DataObject, IPatient
    {
        /// <summary>
        /// Returned by EntityTag as the name of the entity.
        /// </summary>
        public const string XMLTAG_ENTITY = "patient";

        /// <summary>
        /// Each ITEM_ value is the Items key its property reads and writes; the
        /// DatabaseFieldAttribute on that property repeats the same literal rather than naming the
        /// constant.
        /// </summary>
        public const string ITEM_PATIENT_ID = "patientId";
        public const string ITEM_CPR = "cpr";
        public const string ITEM_FIRST_NAME = "firstName";
        public const string ITEM_LAST_NAME = "lastName";
        public const string ITEM_NICK_NAME = "nickName";
        public const string ITEM_STREET_ADDRESS1 = "streetAddress1";
        public const string ITEM_STREET_ADDRESS2 = "streetAddress2";
        public const string ITEM_CO_NAME1 = "coName1";
        public const string ITEM_CO_NAME2 = "coName2";
        public const string ITEM_ZIP1 = "zip1";
        public const string ITEM_ZIP2 = "zip2";
        public const string ITEM_CITY1 = "city1";
        public const string ITEM_CITY2 = "city2";
        public const string ITEM_ADDRESS_PROTECTION = "addressProtection";
        public const string ITEM_EMAIL = "email";
        public const string ITEM_MOBILE_PHONE_NUMBER = "mobilePhoneNumber";
        public const string ITEM_NORMAL_PHONE_NUMBER = "normalPhoneNumber";
        public const string ITEM_PRIVATE_PHONE_NUMBER = "privatePhoneNumber";
        public const string ITEM_IS_PHONE_NUMBER_SECRET = "isPhoneNumberSecret";
        public const string ITEM_CITIZENSHIP = "citizenship";
        public const string ITEM_NATIVE_LANGUAGE = "nativeLanguage";
        public const string ITEM_CONVEYANCE = "conveyance";
        public const string ITEM_PHYSICAL_JOURNAL = "physicalJournal";
        public const string ITEM_DAY_INSTITUTION_NAME = "dayInstitutionName";
        public const string ITEM_DAY_INSTITUTION_PHONE_NUMBER = "dayInstitutionPhoneNumber";
        public const string ITEM_INSTITUTION_NAME = "institutionName";
        public const string ITEM_SCHOOL_CLASS = "schoolClass";
        public const string ITEM_SCHOOL_CODE = "schoolCode";
        public const string ITEM_SCHOOL_DISTRICT = "schoolDistrict";
        public const string ITEM_SCHOOL_DISTRICT_CODE = "schoolDistrictCode";
        public const string ITEM_HOME_COUNTY_CODE = "homeCountyCode";
        public const string ITEM_RESPONSIBLE_COUNTY_CODE = "responsibleCountyCode";
        public const string ITEM_MOVED_FROM_COUNTY = "movedFromCounty";
        public const string ITEM_IS_HOME_COUNTY_EQUALIZED = "isHomeCountyEqualized";
        public const string ITEM_HOME_COUNTY_AGREEMENT_DATE = "homeCountyAgreementDate";
        public const string ITEM_HOME_COUNTY_AGREEMENT_END_DATE = "homeCountyAgreementEndDate";
        public const string ITEM_DENTIST_COUNTY_COMMENT = "dentistCountyComment";
        public const string ITEM_DENTIST_ID = "dentistId";
        /// <summary>
        /// The key ends in a capital "ID", unlike the other id keys, and is used exactly as
        /// written.
        /// </summary>
        public const string ITEM_ORTHO_DENTIST_I_D = "orthoDentistID";
        public const string ITEM_PRIVATE_DENTIST_ID = "privateDentistId";
        public const string ITEM_PRIVATE_DENTIST_CHANGE_DATE = "privateDentistChangeDate";
        public const string ITEM_CLINIC_ID = "clinicId";
        public const string ITEM_PRIVATE_CLINIC_ID = "privateClinicId";
        public const string ITEM_PREFERRED_DENTAL_CLINIC_ID = "preferredDentalClinicId";
        public const string ITEM_PREFERRED_ORTHO_CLINIC_ID = "preferredOrthoClinicId";
        public const string ITEM_IS_PREFERRED_DENTAL_CLINIC_LOCKED = "isPreferredDentalClinicLocked";
        public const string ITEM_IS_PREFERRED_ORTHO_CLINIC_LOCKED = "isPreferredOrthoClinicLocked";
        public const string ITEM_PATIENT_STATUS = "patientStatus";
        public const string ITEM_PATIENT_STATUS_COMMENT = "patientStatusComment";
        public const string ITEM_PATIENT_STATUS_CHANGE_DATE = "patientStatusChangeDate";
        /// <summary>
        /// These keys say "orto" while the next one says "ortho"; each is used exactly as written.
        /// </summary>
        public const string ITEM_ORTO_STATUS = "ortoStatus";
        public const string ITEM_ORTO_STATUS_DATE = "ortoStatusDate";
        public const string ITEM_GENERAL_ORTHO_STATUS = "generalOrthoStatus";
        public const string ITEM_TREATMENT_CONTRACT = "treatmentContract";
        public const string ITEM_RISK_PROFILE = "riskProfile";
        public const string ITEM_INDUCTION_MEDIA_ID = "inductionMediaId";
        public const string ITEM_INDUCTION_WITH_PARENTS = "inductionWithParents";
        public const string ITEM_NEXT_INDUCTION = "nextInduction";
        public const string ITEM_DISPLAY_MISSING_INDUCTION = "displayMissingInduction";
        public const string ITEM_PREFERRED_DAY = "preferredDay";
        public const string ITEM_PREFERRED_DAY_EQUAL_WEEKS = "preferredDayEqualWeeks";
        public const string ITEM_PREFERRED_TIME = "preferredTime";
        public const string ITEM_JOURNAL_SENT = "journalSent";
        public const string ITEM_JOURNAL_SENT_DATE = "journalSentDate";
        public const string ITEM_IS_REPORTED = "isReported";
        public const string ITEM_REPORTED_DATE = "reportedDate";
        public const string ITEM_IS_YOUTH_OFFER_GIVEN = "isYouthOfferGiven";
        public const string ITEM_IS_ARCHIVED = "isArchived";
        public const string ITEM_IS_EDITED = "isEdited";
        /// <summary>
        /// The key is spelled "manuel" while its property is ManualEditingAllowed.
        /// </summary>
        public const string ITEM_MANUEL_EDITING_ALLOWED = "manuelEditingAllowed";
        public const string ITEM_INTERNAL_NOTE = "internalNote";
        public const string ITEM_YELLOW_NOTE = "yellowNote";
        public const string ITEM_HAS_CAVE = "hasCave";
        /// <summary>
        /// These two keys back HasNemSMS and HasDigitalPost, whose names differ from the keys.
        /// </summary>
        public const string ITEM_IS_D_K_A_L_S_M_S_SUBSCRIBER = "isDKALSMSSubscriber";
        public const string ITEM_IS_D_K_A_L_MAIL_SUBSCRIBER = "isDKALMailSubscriber";
        /// <summary>
        /// These four keys hold the CPR numbers of the message recipients: notificationRecipient
        /// for NemSMS, the three DKAL keys for digital post.
        /// </summary>
        public const string ITEM_NOTIFICATION_RECIPIENT = "notificationRecipient";
        public const string ITEM_PRIMARY_D_K_A_L_RECIPIENT = "primaryDKALRecipient";
        public const string ITEM_SECONDARY_D_K_A_L_RECIPIENT = "secondaryDKALRecipient";
        public const string ITEM_THIRD_D_K_A_L_RECIPIENT = "thirdDKALRecipient";
        public const string ITEM_ALLOW_PATIENT_BOOKING_REGULAR = "allowPatientBookingRegular";
        public const string ITEM_ALLOW_PATIENT_BOOKING_EMERGENCY = "allowPatientBookingEmergency";
        public const string ITEM_ALLOW_HEALTH_SCHEMA_REQUEST = "allowHealthSchemaRequest";
        public const string ITEM_LAST_UPDATE = "lastUpdate";

        /// <summary>
        /// Sets nothing itself; every getter reads whatever Items holds under its key.
        /// </summary>
        public PatientObject()
        {
        }

        /// <summary>
        /// Reads and writes the same patientId slot as PatientId. The getter formats the stored
        /// value with ToString; the setter parses with int.Parse, so "42" stores 42 and a
        /// non-numeric text throws FormatException.
        /// </summary>
        public override string UniqueKey
        {
            get { return Items[ITEM_PATIENT_ID].ToString(); }
            set { Items[ITEM_PATIENT_ID] = int.Parse(value); }
        }

        /// <summary>
        /// Gives XMLTAG_ENTITY, so this object is handled as the "patient" entity.
        /// </summary>
        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// A new one-element array on each read, naming patientId as the only key.
        /// </summary>
        public override string[] KeyTags
        {
            get { return new string[] { ITEM_PATIENT_ID }; }
        }

        [DatabaseFieldAttribute("patientId")]
        public int PatientId
        {
            // The unboxing cast needs a boxed int: a stored null throws NullReferenceException and
            // a boxed long or other type throws InvalidCastException.
            get { return (int)Items[ITEM_PATIENT_ID]; }
            set { Items[ITEM_PATIENT_ID] = value; }
        }

        [DatabaseFieldAttribute("cpr")]
        public string Cpr
        {
            // A direct string cast, so a missing value reads as null; FormattedCpr, BirthDay,
            // PersonCpr and the message screens all read the CPR through here.
            get { return (string)Items[ITEM_CPR]; }
            set { Items[ITEM_CPR] = value; }
        }

        [DatabaseFieldAttribute("firstName")]
        public string Firstname
        {
            // Read by FullName and PersonFirstName; null is tolerated there, since FullName
            // concatenates it as empty.
            get { return (string)Items[ITEM_FIRST_NAME]; }
            set { Items[ITEM_FIRST_NAME] = value; }
        }

        [DatabaseFieldAttribute("lastName")]
        public string Lastname
        {
            // Read by FullName and PersonLastName under the same null rule.
            get { return (string)Items[ITEM_LAST_NAME]; }
            set { Items[ITEM_LAST_NAME] = value; }
        }

        [DatabaseFieldAttribute("nickName")]
        public string NickName
        {
            // Not part of FullName, which combines only the first and last name.
            get { return (string)Items[ITEM_NICK_NAME]; }
            set { Items[ITEM_NICK_NAME] = value; }
        }

        [DatabaseFieldAttribute("streetAddress1")]
        public string Streetaddress1
        {
            // PersonAddress exposes only this line, never Streetaddress2.
            get { return (string)Items[ITEM_STREET_ADDRESS1]; }
            set { Items[ITEM_STREET_ADDRESS1] = value; }
        }

        [DatabaseFieldAttribute("streetAddress2")]
        public string Streetaddress2
        {
            // The second address set (street 2, c/o 2, zip 2, city 2) has no IPatient counterpart.
            get { return (string)Items[ITEM_STREET_ADDRESS2]; }
            set { Items[ITEM_STREET_ADDRESS2] = value; }
        }

        [DatabaseFieldAttribute("coName1")]
        public string Coname1
        {
            // No IPatient member reads the c/o name.
            get { return (string)Items[ITEM_CO_NAME1]; }
            set { Items[ITEM_CO_NAME1] = value; }
        }

        [DatabaseFieldAttribute("coName2")]
        public string Coname2
        {
            get { return (string)Items[ITEM_CO_NAME2]; }
            set { Items[ITEM_CO_NAME2] = value; }
        }

        [DatabaseFieldAttribute("zip1")]
        public int? Zip1
        {
            // A nullable unboxing cast: null reads as no zip, a boxed int as its value; PersonZip
            // forwards this first zip only.
            get { return (int?)Items[ITEM_ZIP1]; }
            set { Items[ITEM_ZIP1] = value; }
        }

        [DatabaseFieldAttribute("zip2")]
        public int? Zip2
        {
            get { return (int?)Items[ITEM_ZIP2]; }
            set { Items[ITEM_ZIP2] = value; }
        }

        [DatabaseFieldAttribute("city1")]
        public string City1
        {
            // PersonAddress does not include the city; code needing it reads City1 directly.
            get { return (string)Items[ITEM_CITY1]; }
            set { Items[ITEM_CITY1] = value; }
        }

        [DatabaseFieldAttribute("city2")]
        public string City2
        {
            get { return (string)Items[ITEM_CITY2]; }
            set { Items[ITEM_CITY2] = value; }
        }

        [DatabaseFieldAttribute("addressProtection")]
        public int? AddressProtection
        {
            // Passed through untouched; no member here interprets its values.
            get { return (int?)Items[ITEM_ADDRESS_PROTECTION]; }
            set { Items[ITEM_ADDRESS_PROTECTION] = value; }
        }

        [DatabaseFieldAttribute("email")]
        public string Email
        {
            // PersonPrimaryEmail forwards this value as stored.
            get { return (string)Items[ITEM_EMAIL]; }
            set { Items[ITEM_EMAIL] = value; }
        }

        [DatabaseFieldAttribute("mobilePhoneNumber")]
        public string MobilePhonenumber
        {
            // Preferred by PersonPrimaryPhone whenever it is non-empty.
            get { return (string)Items[ITEM_MOBILE_PHONE_NUMBER]; }
            set { Items[ITEM_MOBILE_PHONE_NUMBER] = value; }
        }

        [DatabaseFieldAttribute("normalPhoneNumber")]
        public string NormalPhonenumber
        {
            // Used as the primary phone only when the mobile number is null or empty.
            get { return (string)Items[ITEM_NORMAL_PHONE_NUMBER]; }
            set { Items[ITEM_NORMAL_PHONE_NUMBER] = value; }
        }

        [DatabaseFieldAttribute("privatePhoneNumber")]
        public string PrivatePhonenumber
        {
            get { return (string)Items[ITEM_PRIVATE_PHONE_NUMBER]; }
            set { Items[ITEM_PRIVATE_PHONE_NUMBER] = value; }
        }

        [DatabaseFieldAttribute("isPhoneNumberSecret")]
        public bool? IsPhonenumberSecret
        {
            // A nullable bool, so null is distinct from false and is passed through as is.
            get { return (bool?)Items[ITEM_IS_PHONE_NUMBER_SECRET]; }
            set { Items[ITEM_IS_PHONE_NUMBER_SECRET] = value; }
        }

        [DatabaseFieldAttribute("citizenship")]
        public string Citizenship
        {
            get { return (string)Items[ITEM_CITIZENSHIP]; }
            set { Items[ITEM_CITIZENSHIP] = value; }
        }

        [DatabaseFieldAttribute("nativeLanguage")]
        public string Nativelanguage
        {
            get { return (string)Items[ITEM_NATIVE_LANGUAGE]; }
            set { Items[ITEM_NATIVE_LANGUAGE] = value; }
        }

        [DatabaseFieldAttribute("conveyance")]
        public string Conveyance
        {
            get { return (string)Items[ITEM_CONVEYANCE]; }
            set { Items[ITEM_CONVEYANCE] = value; }
        }

        [DatabaseFieldAttribute("physicalJournal")]
        public string PhysicalJournal
        {
            get { return (string)Items[ITEM_PHYSICAL_JOURNAL]; }
            set { Items[ITEM_PHYSICAL_JOURNAL] = value; }
        }

        [DatabaseFieldAttribute("dayInstitutionName")]
        public string DayInstitutionName
        {
            get { return (string)Items[ITEM_DAY_INSTITUTION_NAME]; }
            set { Items[ITEM_DAY_INSTITUTION_NAME] = value; }
        }

        [DatabaseFieldAttribute("dayInstitutionPhoneNumber")]
        public string DayInstitutionPhonenumber
        {
            get { return (string)Items[ITEM_DAY_INSTITUTION_PHONE_NUMBER]; }
            set { Items[ITEM_DAY_INSTITUTION_PHONE_NUMBER] = value; }
        }

        [DatabaseFieldAttribute("institutionName")]
        public string InstitutionName
        {
            get { return (string)Items[ITEM_INSTITUTION_NAME]; }
            set { Items[ITEM_INSTITUTION_NAME] = value; }
        }

        [DatabaseFieldAttribute("schoolClass")]
        public string SchoolClass
        {
            get { return (string)Items[ITEM_SCHOOL_CLASS]; }
            set { Items[ITEM_SCHOOL_CLASS] = value; }
        }

        [DatabaseFieldAttribute("schoolCode")]
        public int? SchoolCode
        {
            // Like the other int? properties, a stored value must be a boxed int or null for the
            // cast to succeed.
            get { return (int?)Items[ITEM_SCHOOL_CODE]; }
            set { Items[ITEM_SCHOOL_CODE] = value; }
        }

        [DatabaseFieldAttribute("schoolDistrict")]
        public string SchoolDistrict
        {
            get { return (string)Items[ITEM_SCHOOL_DISTRICT]; }
            set { Items[ITEM_SCHOOL_DISTRICT] = value; }
        }

        [DatabaseFieldAttribute("schoolDistrictCode")]
        public int? SchoolDistrictCode
        {
            get { return (int?)Items[ITEM_SCHOOL_DISTRICT_CODE]; }
            set { Items[ITEM_SCHOOL_DISTRICT_CODE] = value; }
        }

        [DatabaseFieldAttribute("homeCountyCode")]
        public int? HomeCountyCode
        {
            // HomeCountyCode, ResponsibleCountyCode and MovedFromCounty are independent nullable
            // numbers; setting one never changes another.
            get { return (int?)Items[ITEM_HOME_COUNTY_CODE]; }
            set { Items[ITEM_HOME_COUNTY_CODE] = value; }
        }

        [DatabaseFieldAttribute("responsibleCountyCode")]
        public int? ResponsibleCountyCode
        {
            get { return (int?)Items[ITEM_RESPONSIBLE_COUNTY_CODE]; }
            set { Items[ITEM_RESPONSIBLE_COUNTY_CODE] = value; }
        }

        [DatabaseFieldAttribute("movedFromCounty")]
        public int? MovedFromCounty
        {
            get { return (int?)Items[ITEM_MOVED_FROM_COUNTY]; }
            set { Items[ITEM_MOVED_FROM_COUNTY] = value; }
        }

        [DatabaseFieldAttribute("isHomeCountyEqualized")]
        public bool? IsHomeCountyEqualized
        {
            // Null stays null here, unlike the plain bool properties further down that read null
            // as false.
            get { return (bool?)Items[ITEM_IS_HOME_COUNTY_EQUALIZED]; }
            set { Items[ITEM_IS_HOME_COUNTY_EQUALIZED] = value; }
        }

        [DatabaseFieldAttribute("homeCountyAgreementDate")]
        public DateTime? HomeCountyAgreementDate
        {
            // Dates unbox to DateTime?; a stored date text would throw InvalidCastException rather
            // than be parsed.
            get { return (DateTime?)Items[ITEM_HOME_COUNTY_AGREEMENT_DATE]; }
            set { Items[ITEM_HOME_COUNTY_AGREEMENT_DATE] = value; }
        }

        [DatabaseFieldAttribute("homeCountyAgreementEndDate")]
        public DateTime? HomeCountyAgreementEndDate
        {
            // No check ties the end date to the start date; any pair can be stored.
            get { return (DateTime?)Items[ITEM_HOME_COUNTY_AGREEMENT_END_DATE]; }
            set { Items[ITEM_HOME_COUNTY_AGREEMENT_END_DATE] = value; }
        }

        [DatabaseFieldAttribute("dentistCountyComment")]
        public string DentistCountyComment
        {
            get { return (string)Items[ITEM_DENTIST_COUNTY_COMMENT]; }
            set { Items[ITEM_DENTIST_COUNTY_COMMENT] = value; }
        }

        [DatabaseFieldAttribute("dentistId")]
        public int? Dentistid
        {
            // Dentist ids are nullable, so null means none stored; the cast still needs a boxed
            // int when a value is set.
            get { return (int?)Items[ITEM_DENTIST_ID]; }
            set { Items[ITEM_DENTIST_ID] = value; }
        }

        [DatabaseFieldAttribute("orthoDentistID")]
        public int? OrthoDentistid
        {
            // Reads through ITEM_ORTHO_DENTIST_I_D, the capital-ID key.
            get { return (int?)Items[ITEM_ORTHO_DENTIST_I_D]; }
            set { Items[ITEM_ORTHO_DENTIST_I_D] = value; }
        }

        [DatabaseFieldAttribute("privateDentistId")]
        public int? PrivateDentistid
        {
            get { return (int?)Items[ITEM_PRIVATE_DENTIST_ID]; }
            set { Items[ITEM_PRIVATE_DENTIST_ID] = value; }
        }

        [DatabaseFieldAttribute("privateDentistChangeDate")]
        public DateTime? PrivateDentistChangedDate
        {
            // The property name says Changed while the key says change date; both refer to this
            // one value.
            get { return (DateTime?)Items[ITEM_PRIVATE_DENTIST_CHANGE_DATE]; }
            set { Items[ITEM_PRIVATE_DENTIST_CHANGE_DATE] = value; }
        }

        [DatabaseFieldAttribute("clinicId")]
        public int? ClinicId
        {
            // ClinicId, PrivateClinicid and the preferred clinic ids are separate keys; none is
            // derived from another.
            get { return (int?)Items[ITEM_CLINIC_ID]; }
            set { Items[ITEM_CLINIC_ID] = value; }
        }

        [DatabaseFieldAttribute("privateClinicId")]
        public int? PrivateClinicid
        {
            get { return (int?)Items[ITEM_PRIVATE_CLINIC_ID]; }
            set { Items[ITEM_PRIVATE_CLINIC_ID] = value; }
        }

        [DatabaseFieldAttribute("preferredDentalClinicId")]
        public int? PreferredDentalClinicid
        {
            get { return (int?)Items[ITEM_PREFERRED_DENTAL_CLINIC_ID]; }
            set { Items[ITEM_PREFERRED_DENTAL_CLINIC_ID] = value; }
        }

        [DatabaseFieldAttribute("preferredOrthoClinicId")]
        public int? PreferredOrthoClinicid
        {
            get { return (int?)Items[ITEM_PREFERRED_ORTHO_CLINIC_ID]; }
            set { Items[ITEM_PREFERRED_ORTHO_CLINIC_ID] = value; }
        }

        [DatabaseFieldAttribute("isPreferredDentalClinicLocked")]
        public bool? IsPreferredDentalClinicLocked
        {
            // A nullable lock flag; nothing in this class stops PreferredDentalClinicid from being
            // set while it is true.
            get { return (bool?)Items[ITEM_IS_PREFERRED_DENTAL_CLINIC_LOCKED]; }
            set { Items[ITEM_IS_PREFERRED_DENTAL_CLINIC_LOCKED] = value; }
        }

        [DatabaseFieldAttribute("isPreferredOrthoClinicLocked")]
        public bool? IsPreferredOrthoClinicLocked
        {
            get { return (bool?)Items[ITEM_IS_PREFERRED_ORTHO_CLINIC_LOCKED]; }
            set { Items[ITEM_IS_PREFERRED_ORTHO_CLINIC_LOCKED] = value; }
        }

        [DatabaseFieldAttribute("patientStatus")]
        public int? PatientStatus
        {
            // PatientStatus is a number while OrtoStatus and GeneralOrthoStatus are strings; each
            // is cast as its own type.
            get { return (int?)Items[ITEM_PATIENT_STATUS]; }
            set { Items[ITEM_PATIENT_STATUS] = value; }
        }

        [DatabaseFieldAttribute("patientStatusComment")]
        public string PatientStatusComment
        {
            get { return (string)Items[ITEM_PATIENT_STATUS_COMMENT]; }
            set { Items[ITEM_PATIENT_STATUS_COMMENT] = value; }
        }

        [DatabaseFieldAttribute("patientStatusChangeDate")]
        public DateTime? PatientStatusChangeDate
        {
            // Stored apart from PatientStatus; setting the status does not stamp this date.
            get { return (DateTime?)Items[ITEM_PATIENT_STATUS_CHANGE_DATE]; }
            set { Items[ITEM_PATIENT_STATUS_CHANGE_DATE] = value; }
        }

        [DatabaseFieldAttribute("ortoStatus")]
        public string OrtoStatus
        {
            get { return (string)Items[ITEM_ORTO_STATUS]; }
            set { Items[ITEM_ORTO_STATUS] = value; }
        }

        [DatabaseFieldAttribute("ortoStatusDate")]
        public DateTime? OrtoStatusDate
        {
            get { return (DateTime?)Items[ITEM_ORTO_STATUS_DATE]; }
            set { Items[ITEM_ORTO_STATUS_DATE] = value; }
        }

        [DatabaseFieldAttribute("generalOrthoStatus")]
        public string GeneralOrthoStatus
        {
            get { return (string)Items[ITEM_GENERAL_ORTHO_STATUS]; }
            set { Items[ITEM_GENERAL_ORTHO_STATUS] = value; }
        }

        [DatabaseFieldAttribute("treatmentContract")]
        public bool? TreatmentContract
        {
            // A nullable bool: true, false or null, with no default applied.
            get { return (bool?)Items[ITEM_TREATMENT_CONTRACT]; }
            set { Items[ITEM_TREATMENT_CONTRACT] = value; }
        }

        [DatabaseFieldAttribute("riskProfile")]
        public int? RiskProfile
        {
            get { return (int?)Items[ITEM_RISK_PROFILE]; }
            set { Items[ITEM_RISK_PROFILE] = value; }
        }

        [DatabaseFieldAttribute("inductionMediaId")]
        public int? InductionMediaid
        {
            get { return (int?)Items[ITEM_INDUCTION_MEDIA_ID]; }
            set { Items[ITEM_INDUCTION_MEDIA_ID] = value; }
        }

        [DatabaseFieldAttribute("inductionWithParents")]
        public bool? InductionWithParents
        {
            get { return (bool?)Items[ITEM_INDUCTION_WITH_PARENTS]; }
            set { Items[ITEM_INDUCTION_WITH_PARENTS] = value; }
        }

        [DatabaseFieldAttribute("nextInduction")]
        public string NextInduction
        {
            // A string, not a date, so any text stored is returned unchanged.
            get { return (string)Items[ITEM_NEXT_INDUCTION]; }
            set { Items[ITEM_NEXT_INDUCTION] = value; }
        }

        [DatabaseFieldAttribute("displayMissingInduction")]
        public string DisplayMissingInduction
        {
            get { return (string)Items[ITEM_DISPLAY_MISSING_INDUCTION]; }
            set { Items[ITEM_DISPLAY_MISSING_INDUCTION] = value; }
        }

        [DatabaseFieldAttribute("preferredDay")]
        public int? PreferredDay
        {
            // PreferredDay, PreferredDayEqualWeeks and PreferredTime are plain numbers; this class
            // applies no range check to them.
            get { return (int?)Items[ITEM_PREFERRED_DAY]; }
            set { Items[ITEM_PREFERRED_DAY] = value; }
        }

        [DatabaseFieldAttribute("preferredDayEqualWeeks")]
        public int? PreferredDayEqualWeeks
        {
            get { return (int?)Items[ITEM_PREFERRED_DAY_EQUAL_WEEKS]; }
            set { Items[ITEM_PREFERRED_DAY_EQUAL_WEEKS] = value; }
        }

        [DatabaseFieldAttribute("preferredTime")]
        public int? PreferredTime
        {
            get { return (int?)Items[ITEM_PREFERRED_TIME]; }
            set { Items[ITEM_PREFERRED_TIME] = value; }
        }

        [DatabaseFieldAttribute("journalSent")]
        public bool? JournalSent
        {
            // JournalSent and JournalSentDate are separate keys; setting one does not touch the
            // other.
            get { return (bool?)Items[ITEM_JOURNAL_SENT]; }
            set { Items[ITEM_JOURNAL_SENT] = value; }
        }

        [DatabaseFieldAttribute("journalSentDate")]
        public DateTime? JournalSentDate
        {
            get { return (DateTime?)Items[ITEM_JOURNAL_SENT_DATE]; }
            set { Items[ITEM_JOURNAL_SENT_DATE] = value; }
        }

        [DatabaseFieldAttribute("isReported")]
        public bool? IsReported
        {
            // As with the journal pair, the flag and its date are stored independently.
            get { return (bool?)Items[ITEM_IS_REPORTED]; }
            set { Items[ITEM_IS_REPORTED] = value; }
        }

        [DatabaseFieldAttribute("reportedDate")]
        public DateTime? ReportedDate
        {
            get { return (DateTime?)Items[ITEM_REPORTED_DATE]; }
            set { Items[ITEM_REPORTED_DATE] = value; }
        }

        [DatabaseFieldAttribute("isYouthOfferGiven")]
        public bool? IsYouthofferGiven
        {
            get { return (bool?)Items[ITEM_IS_YOUTH_OFFER_GIVEN]; }
            set { Items[ITEM_IS_YOUTH_OFFER_GIVEN] = value; }
        }

        [DatabaseFieldAttribute("isArchived")]
        public bool? IsArchived
        {
            // A nullable flag passed through as stored; nothing in this class filters on it.
            get { return (bool?)Items[ITEM_IS_ARCHIVED]; }
            set { Items[ITEM_IS_ARCHIVED] = value; }
        }

        [DatabaseFieldAttribute("isEdited")]
        public bool? IsEdited
        {
            // Stored as given; no setter in this class sets it when other values change.
            get { return (bool?)Items[ITEM_IS_EDITED]; }
            set { Items[ITEM_IS_EDITED] = value; }
        }

        [DatabaseFieldAttribute("manuelEditingAllowed")]
        public bool? ManualEditingAllowed
        {
            // Reads the "manuelEditingAllowed" key under the property's English spelling.
            get { return (bool?)Items[ITEM_MANUEL_EDITING_ALLOWED]; }
            set { Items[ITEM_MANUEL_EDITING_ALLOWED] = value; }
        }

        [DatabaseFieldAttribute("internalNote")]
        public string InternalNote
        {
            get { return (string)Items[ITEM_INTERNAL_NOTE]; }
            set { Items[ITEM_INTERNAL_NOTE] = value; }
        }

        [DatabaseFieldAttribute("yellowNote")]
        public string YellowNote
        {
            get { return (string)Items[ITEM_YELLOW_NOTE]; }
            set { Items[ITEM_YELLOW_NOTE] = value; }
        }

        [DatabaseFieldAttribute("hasCave")]
        public bool HasCave
        {
            // Unlike the bool? properties, a null value reads as false through ??; a stored
            // non-bool object would still throw InvalidCastException.
            get { return (bool)(Items[ITEM_HAS_CAVE] ?? false); }
            set { Items[ITEM_HAS_CAVE] = value; }
        }

        [DatabaseFieldAttribute("isDKALSMSSubscriber")]
        public bool HasNemSMS
        {
            // The NemSMS flag is read from isDKALSMSSubscriber, with null read as false;
            // PersonHasNemSMS forwards it.
            get { return (bool)(Items[ITEM_IS_D_K_A_L_S_M_S_SUBSCRIBER] ?? false); }
            set { Items[ITEM_IS_D_K_A_L_S_M_S_SUBSCRIBER] = value; }
        }

        [DatabaseFieldAttribute("isDKALMailSubscriber")]
        public bool HasDigitalPost
        {
            // Digital post is the isDKALMailSubscriber key, null read as false;
            // PersonHasDigitalPost forwards it.
            get { return (bool)(Items[ITEM_IS_D_K_A_L_MAIL_SUBSCRIBER] ?? false); }
            set { Items[ITEM_IS_D_K_A_L_MAIL_SUBSCRIBER] = value; }
        }

        [DatabaseFieldAttribute("notificationRecipient")]
        public string NotificationRecipient
        {
            // Holds the CPR of the NemSMS recipient, or null when none; the settings screen writes
            // null, not an empty string, for no recipient.
            get { return (string)Items[ITEM_NOTIFICATION_RECIPIENT]; }
            set { Items[ITEM_NOTIFICATION_RECIPIENT] = value; }
        }

        [DatabaseFieldAttribute("primaryDKALRecipient")]
        public string PrimaryDKALRecipient
        {
            // The first of three digital post recipient CPRs; NemSMSPatientUtils skips null or
            // empty ones and drops duplicates across the three.
            get { return (string)Items[ITEM_PRIMARY_D_K_A_L_RECIPIENT]; }
            set { Items[ITEM_PRIMARY_D_K_A_L_RECIPIENT] = value; }
        }

        [DatabaseFieldAttribute("secondaryDKALRecipient")]
        public string SecondaryDKALRecipient
        {
            // Second recipient; the settings screen shows and writes the three slots in this
            // order.
            get { return (string)Items[ITEM_SECONDARY_D_K_A_L_RECIPIENT]; }
            set { Items[ITEM_SECONDARY_D_K_A_L_RECIPIENT] = value; }
        }

        [DatabaseFieldAttribute("thirdDKALRecipient")]
        public string ThirdDKALRecipient
        {
            // Because empty and duplicate slots are skipped, this CPR can land in an earlier list
            // of the send screen; for example, with the second slot empty it fills the send
            // screen's second list.
            get { return (string)Items[ITEM_THIRD_D_K_A_L_RECIPIENT]; }
            set { Items[ITEM_THIRD_D_K_A_L_RECIPIENT] = value; }
        }

        [DatabaseFieldAttribute("allowPatientBookingRegular")]
        public bool AllowPatientBookingRegular
        {
            // Null reads as false, so a patient with no stored value is treated as not allowing
            // it.
            get { return (bool)(Items[ITEM_ALLOW_PATIENT_BOOKING_REGULAR] ?? false); }
            set { Items[ITEM_ALLOW_PATIENT_BOOKING_REGULAR] = value; }
        }

        [DatabaseFieldAttribute("allowPatientBookingEmergency")]
        public bool AllowPatientBookingEmergency
        {
            // Same null-as-false rule as the regular booking flag; the two are independent.
            get { return (bool)(Items[ITEM_ALLOW_PATIENT_BOOKING_EMERGENCY] ?? false); }
            set { Items[ITEM_ALLOW_PATIENT_BOOKING_EMERGENCY] = value; }
        }

        [DatabaseFieldAttribute("allowHealthSchemaRequest")]
        public bool AllowHealthSchemaRequest
        {
            // Also a plain bool with null read as false; setting false stores a boxed false, not
            // null.
            get { return (bool)(Items[ITEM_ALLOW_HEALTH_SCHEMA_REQUEST] ?? false); }
            set { Items[ITEM_ALLOW_HEALTH_SCHEMA_REQUEST] = value; }
        }

        [DatabaseFieldAttribute("lastUpdate")]
        public DateTime? LastUpdate
        {
            // A nullable date passed through as stored; no setter in this class updates it.
            get { return (DateTime?)Items[ITEM_LAST_UPDATE]; }
            set { Items[ITEM_LAST_UPDATE] = value; }
        }

        /// <summary>
        /// The birth date written in the CPR number.
        /// </summary>
        public DateTime BirthDay
        {
            // Computed from Cpr through AgeCalculator on every read and never kept in Items.
            get { return AgeCalculator.CprToDate(Cpr); }
        }

        /// <summary>
        /// The CPR number as ddmmyy-xxxx.
        /// </summary>
        public string FormattedCpr
        {
            get
            {
                string cpr = Cpr;
                // Only a value of exactly ten characters gets the hyphen after the sixth:
                // "1234567890" becomes "123456-7890". Null, shorter, longer or already hyphenated
                // values come back unchanged.
                if (cpr != null && cpr.Length == 10)
                    return cpr.Substring(0, 6) + "-" + cpr.Substring(6);
                return cpr;
            }
        }

        public string FullName
        {
            // A null part concatenates as empty, and Trim drops the leftover space: first name
            // "Ida" with no last name gives "Ida", and neither name gives an empty string.
            get { return (Firstname + " " + Lastname).Trim(); }
        }

        #region IPatient

        public int EntityId
        {
            // The entity id is PatientId itself, so it has the same unboxing requirement.
            get { return PatientId; }
        }

        public EntityType EntityType
        {
            // Always Patient for this class, whatever is stored.
            get { return EntityType.Patient; }
        }

        public string PersonFirstName
        {
            // Forwards Firstname, null included.
            get { return Firstname; }
        }

        public string PersonLastName
        {
            get { return Lastname; }
        }

        public string PersonFullName
        {
            // FullName, so the trimmed combination rather than two raw parts.
            get { return FullName; }
        }

        public string PersonAddress
        {
            // Only the first street address line, without c/o, zip or city.
            get { return Streetaddress1; }
        }

        public string PersonCpr
        {
            // The raw CPR, not FormattedCpr.
            get { return Cpr; }
        }

        public string PersonPrimaryPhone
        {
            // Falls back to the normal number when the mobile number is null or empty, and that
            // fallback may itself be null. Example: mobile "" and normal "12345678" gives
            // "12345678".
            get { return string.IsNullOrEmpty(MobilePhonenumber) ? NormalPhonenumber : MobilePhonenumber; }
        }

        public string PersonPrimaryEmail
        {
            get { return Email; }
        }

        public int? PersonZip
        {
            // Only the first zip, matching PersonAddress's use of the first address.
            get { return Zip1; }
        }

        public bool PersonHasNemSMS
        {
            // Same value as HasNemSMS, with a stored null read as false.
            get { return HasNemSMS; }
        }

        public bool PersonHasDigitalPost
        {
            get { return HasDigitalPost; }
        }

        #endregion
    }
}
