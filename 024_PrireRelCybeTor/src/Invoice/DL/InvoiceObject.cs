/*
 * Holds one invoice record as named values. Each mapped property reads and writes the inherited
 * Items collection under a string key. That key is also the name given in the property's
 * DatabaseFieldAttribute, so each constant below ties property, storage key and field together.
 * EntityTag, UniqueKey, KeyTags and GetChildObject override DataObject members: the record is
 * identified by its invoice id, and any child tag produces an InvoiceItemObject. The invoice lines
 * sit in Items as a List of InvoiceItemObject. BillItems and the two patient-share values live in
 * private fields outside Items and carry no field attribute.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using log4net;
using PrireRel.Data;
using static PrireRel.Configuration.Statics;

namespace PrireRel.CybeTor.Invoice.DL
{
    /// <summary>
    /// Invoice object - collects information that concerns the invoices.
    /// </summary>
    public class InvoiceObject : DataObject
    {
        #region Constants

        /// <summary>
        /// Returned by EntityTag as the tag for this entity, whatever the instance holds.
        /// </summary>
        public const string XMLTAG_ENTITY = "pridaNiaInvoice";

		/// <summary>
		/// Each ITEM_ constant is used twice by its property: as the key into Items and as the name
		/// in DatabaseFieldAttribute. Editing one string therefore changes both the stored key and
		/// the mapped field name at once.
		/// </summary>
		public const string ITEM_INVOICEID = "invoiceId";
		public const string ITEM_COPIED_FROM = "copiedFrom";
		public const string ITEM_INVOICE_NUMBER = "invoiceNumber";
		public const string ITEM_PROPOSAL_NUMBER = "proposalNumber";
		public const string ITEM_INVOICE_STATUS = "invoiceStatus";
		public const string ITEM_INVOICE_NUM_LAB = "invoiceNumLab";
		public const string ITEM_CLINIC_ID = "clinicId";
		public const string ITEM_PATIENT_ID = "patientId";
		public const string ITEM_ELDER_CARE_PLAN = "elderCarePlan";
		public const string ITEM_TREATMENT_START = "treatmentStart";
		public const string ITEM_TREATMENT_END = "treatmentEnd";
		public const string ITEM_TREATMENT_PROVIDERID = "treatmentProviderId";
		public const string ITEM_STATISTIC = "statistic";
		public const string ITEM_ECONOMY_ACCEPTED = "economyAccepted";
		public const string ITEM_ECONOMY_ACCEPTED_DATE = "economyAcceptedDate";
		public const string ITEM_PUBLIC_INS_ACCEPTED = "publicInsAccepted";
		public const string ITEM_PUBLIC_INS_ACCEPTED_DATE = "publicInsAcceptedDate";
		public const string ITEM_DANMARK_ACCEPTED = "danmarkAccepted";
		public const string ITEM_DANMARK_ACCEPTED_DATE = "danmarkAcceptedDate";
		public const string ITEM_CREATED_BY = "createdBy";
		public const string ITEM_CREATED_DATE = "createdDate";
		public const string ITEM_LAST_UPDATED_BY = "lastUpdateBy";
		public const string ITEM_LAST_UPDATED_DATE = "lastUpdatedDate";
		public const string ITEM_COMMENT = "comment";
		public const string ITEM_HEALTH_INS_PERC = "healthInsPerc";
		public const string ITEM_DANMARK_GRP = "danmarkGrp";
		public const string ITEM_CURRENT_GRANT_BALANCE = "currentGrantBalance";
		public const string ITEM_LAST_YEAR_GRANT_BALANCE = "lastYearGrantBalance";
		/// <summary>
		/// ConsiderLastYearBalance uses this string exactly as written, so the stored key and the
		/// mapped field name are the text shown here, not the property name.
		/// </summary>
		public const string ITEM_CONSIDER_LAST_YEAR_GRANT = "considerLasrYeatGrant";
		public const string ITEM_LAST_RDU = "lastRDU";
		public const string ITEM_BALANCE_BEFORE_BILL = "balanceBeforeBill";
		/// <summary>
		/// These two keys back CurrentShareWithInsShare and CurrentShareWithoutInsShare, which are
		/// stored in Items. They are separate from the PatientShareWPublicInsShare and
		/// PatientShareWOPublicInsShare values held in private fields.
		/// </summary>
		public const string ITEM_CURRENT_SHARE_WITH_INS = "currentShareWithInsShare";
		public const string ITEM_CURRENT_SHARE_WITHOUT_INS = "currentShareWithoutInsShare";
		public const string ITEM_BK_GRANT_WITH_T = "bkGrantWithTCard";
		public const string ITEM_BK_GRANT_WITHOUT_T = "bkGrantWithoutTCard";
		public const string ITEM_GRANT_FROM_T = "grantFromTCard";
		public const string ITEM_TOTAL = "total";
		public const string ITEM_EXPECTED_DANMARK_SUBSIDY = "expectedDanmarkSubsidy";
		public const string ITEM_ACTUAL_PAYMENT = "actualPayment";
		public const string ITEM_CURRENT_BALANCE = "currentBalance";
		public const string ITEM_RATE = "rate";
		public const string ITEM_EXPORT_BATCH_ID = "exportBatchId";
        public const string ITEM_PATIENT_STATUS = "patientStatus";
        public const string ITEM_PATIENT_CPR = "patientCpr";
        public const string ITEM_PATIENT_NAME = "patientName";

        /// <summary>
        /// Key for the list of InvoiceItemObject children read and written by InvoiceItems;
        /// GetChildObject produces the same type.
        /// </summary>
        public const string ITEM_PRIDANIA_INVOICE_ITEMS = "pridaNiaInvoiceItems";
        #endregion

        #region Attributes
        /// <summary>
        /// Bill items keep Bill object for all courses
        /// </summary>
        private System.Collections.ArrayList billItems = null;

        /// <summary>
        /// Patient share with health insurance option
        /// </summary>
        private double patientShareWPublicInsShare = 0;

        /// <summary>
        /// Patient share without health insurance option
        /// </summary>
        private double patientShareWOPublicInsShare = 0;
        #endregion

        #region Constructors

        /// <summary>
        /// Sets no values of its own, so any property not yet assigned reads whatever the base
        /// class placed in Items.
        /// </summary>
        public InvoiceObject() : base()
        {
        }

        #endregion

        #region Methods

        public override String EntityTag()
        {
            return XMLTAG_ENTITY;
        } 

        public override string UniqueKey
        {
            // The id round-trips as decimal text, for example InvoiceId 42 gives "42". The getter
            // goes through InvoiceId, so it throws when no id is stored.
            get { return this.InvoiceId.ToString(); }
            // int.Parse throws on null, non-numeric or out-of-range text, so "42a" raises an
            // exception and leaves InvoiceId unchanged, while "42" stores 42.
            set { this.InvoiceId = int.Parse(value); }
        }

        /// <summary>
        /// Get the child object.
        /// </summary>
        /// <param name="ChildTagName">Name of the tag.</param>
        /// <returns>The child object.</returns>
        public override DataObject GetChildObject(String ChildTagName)
        {
            // ChildTagName is ignored: every child tag, including an unexpected one, yields a new
            // empty InvoiceItemObject.
            return new InvoiceItemObject();
        }

        /// <summary>
        /// Get the primary key tag list.
        /// </summary>
        public override string[] KeyTags
        {
            // A new one-element array is built on each read, so a caller changing it does not
            // affect later reads; the invoice id alone forms the key.
            get { return new string[] { InvoiceObject.ITEM_INVOICEID }; }
        }
        #endregion

        #region Properties

        [DatabaseFieldAttribute(InvoiceObject.ITEM_INVOICEID)]
        public int InvoiceId
        {
            // Unboxing to int throws NullReferenceException when the stored value is null, so
            // InvoiceId must be set before it is read. Unboxing also needs the exact boxed type: a
            // stored long throws InvalidCastException even when it fits in int.
            get { return (int)this.Items[ITEM_INVOICEID]; }
            set { this.Items[ITEM_INVOICEID] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_COPIED_FROM)]
        public int? CopiedFrom
        {
            // Nullable properties such as this one return null for a stored null instead of
            // throwing, but still need an exactly matching boxed type.
            get { return (int?)this.Items[ITEM_COPIED_FROM]; }
            set { this.Items[ITEM_COPIED_FROM] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_INVOICE_NUMBER)]
        public string InvoiceNumber
        {
            get { return (string)this.Items[ITEM_INVOICE_NUMBER]; }
            set { this.Items[ITEM_INVOICE_NUMBER] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_PROPOSAL_NUMBER)]
        public string ProposalNumber
        {
            get { return (string)this.Items[ITEM_PROPOSAL_NUMBER]; }
            set { this.Items[ITEM_PROPOSAL_NUMBER] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_INVOICE_STATUS)]
        public int InvoiceStatus
        {
            // Same rule as InvoiceId: a null stored value makes this non-nullable cast throw.
            get { return (int)this.Items[ITEM_INVOICE_STATUS]; }
            set { this.Items[ITEM_INVOICE_STATUS] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_INVOICE_NUM_LAB)]
        public string InvoiceNumLab
        {
            get { return (string)this.Items[ITEM_INVOICE_NUM_LAB]; }
            set { this.Items[ITEM_INVOICE_NUM_LAB] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_CLINIC_ID)]
        public int? ClinicId
        {
            get { return (int?)this.Items[ITEM_CLINIC_ID]; }
            set { this.Items[ITEM_CLINIC_ID] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_PATIENT_ID)]
        public int PatientId
        {
            // PatientId is non-nullable here, unlike InvoicePatientInfoObject.PatientId, so a null
            // stored value throws on read.
            get { return (int)this.Items[ITEM_PATIENT_ID]; }
            set { this.Items[ITEM_PATIENT_ID] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_ELDER_CARE_PLAN)]
        public string ElderCarePlan
        {
            get { return (string)this.Items[ITEM_ELDER_CARE_PLAN]; }
            set { this.Items[ITEM_ELDER_CARE_PLAN] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_TREATMENT_START)]
        public DateTime? TreatmentStart
        {
            get { return (DateTime?)this.Items[ITEM_TREATMENT_START]; }
            set { this.Items[ITEM_TREATMENT_START] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_TREATMENT_END)]
        public DateTime? TreatmentEnd
        {
            get { return (DateTime?)this.Items[ITEM_TREATMENT_END]; }
            set { this.Items[ITEM_TREATMENT_END] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_TREATMENT_PROVIDERID)]
        public int? TreatmentProviderId
        {
            get { return (int?)this.Items[ITEM_TREATMENT_PROVIDERID]; }
            set { this.Items[ITEM_TREATMENT_PROVIDERID] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_STATISTIC)]
        public string Statistic
        {
            get { return (string)this.Items[ITEM_STATISTIC]; }
            set { this.Items[ITEM_STATISTIC] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_ECONOMY_ACCEPTED)]
        public bool? EconomyAccepted
        {
            get { return (bool?)this.Items[ITEM_ECONOMY_ACCEPTED]; }
            set { this.Items[ITEM_ECONOMY_ACCEPTED] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_ECONOMY_ACCEPTED_DATE)]
        public DateTime? EconomyAcceptedDate
        {
            get { return (DateTime?)this.Items[ITEM_ECONOMY_ACCEPTED_DATE]; }
            set { this.Items[ITEM_ECONOMY_ACCEPTED_DATE] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_PUBLIC_INS_ACCEPTED)]
        public bool? PublicInsAccepted
        {
            get { return (bool?)this.Items[ITEM_PUBLIC_INS_ACCEPTED]; }
            set { this.Items[ITEM_PUBLIC_INS_ACCEPTED] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_PUBLIC_INS_ACCEPTED_DATE)]
        public DateTime? PublicInsAcceptedDate
        {
            get { return (DateTime?)this.Items[ITEM_PUBLIC_INS_ACCEPTED_DATE]; }
            set { this.Items[ITEM_PUBLIC_INS_ACCEPTED_DATE] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_DANMARK_ACCEPTED)]
        public bool? DanmarkAccepted
        {
            get { return (bool?)this.Items[ITEM_DANMARK_ACCEPTED]; }
            set { this.Items[ITEM_DANMARK_ACCEPTED] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_DANMARK_ACCEPTED_DATE)]
        public DateTime? DanmarkAcceptedDate
        {
            get { return (DateTime?)this.Items[ITEM_DANMARK_ACCEPTED_DATE]; }
            set { this.Items[ITEM_DANMARK_ACCEPTED_DATE] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_CREATED_BY)]
        public int CreatedBy
        {
            // CreatedBy, CreatedDate, LastUpdateBy and LastUpdatedDate all use non-nullable casts,
            // so each must hold a value before it is read.
            get { return (int)this.Items[ITEM_CREATED_BY]; }
            set { this.Items[ITEM_CREATED_BY] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_CREATED_DATE)]
        public DateTime CreatedDate
        {
            get { return (DateTime)this.Items[ITEM_CREATED_DATE]; }
            set { this.Items[ITEM_CREATED_DATE] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_LAST_UPDATED_BY)]
        public int LastUpdateBy
        {
            get { return (int)this.Items[ITEM_LAST_UPDATED_BY]; }
            set { this.Items[ITEM_LAST_UPDATED_BY] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_LAST_UPDATED_DATE)]
        public DateTime LastUpdatedDate
        {
            get { return (DateTime)this.Items[ITEM_LAST_UPDATED_DATE]; }
            set { this.Items[ITEM_LAST_UPDATED_DATE] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_COMMENT)]
        public string Comment
        {
            get { return (string)this.Items[ITEM_COMMENT]; }
            set { this.Items[ITEM_COMMENT] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_HEALTH_INS_PERC)]
        public double? HealthInsPerc
        {
            // The cast accepts only a boxed double or null; a boxed float or decimal throws
            // InvalidCastException. The same holds for every double? amount below.
            get { return (double?)this.Items[ITEM_HEALTH_INS_PERC]; }
            set { this.Items[ITEM_HEALTH_INS_PERC] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_DANMARK_GRP)]
        public string DanmarkGrp
        {
            get { return (string)this.Items[ITEM_DANMARK_GRP]; }
            set { this.Items[ITEM_DANMARK_GRP] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_CURRENT_GRANT_BALANCE)]
        public double? CurrentGrantBalance
        {
            get { return (double?)this.Items[ITEM_CURRENT_GRANT_BALANCE]; }
            set { this.Items[ITEM_CURRENT_GRANT_BALANCE] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_LAST_YEAR_GRANT_BALANCE)]
        public double? LastYearGrantBalance
        {
            get { return (double?)this.Items[ITEM_LAST_YEAR_GRANT_BALANCE]; }
            set { this.Items[ITEM_LAST_YEAR_GRANT_BALANCE] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_LAST_RDU)]
        public DateTime? LastRDU
        {
            get { return (DateTime?)this.Items[ITEM_LAST_RDU]; }
            set { this.Items[ITEM_LAST_RDU] = value; }
        }

        /// <summary>
        /// Not backed by Items and carrying no DatabaseFieldAttribute, this list lives only in the
        /// object. It starts null, so a caller must assign a list before adding entries.
        /// </summary>
        public ArrayList BillItems
        {
            get { return this.billItems; }
            set { this.billItems = value; }
        }

        /// <summary>
        /// Patient share with health insurance option
        /// </summary>
        public double PatientShareWPublicInsShare
        {
            // Plain field defaulting to 0 and kept outside Items, so it has no storage link to
            // CurrentShareWithInsShare.
            get { return this.patientShareWPublicInsShare; }
            set { this.patientShareWPublicInsShare = value; }
        }

        /// <summary>
        /// Patient share without health insurance option
        /// </summary>
        public double PatientShareWOPublicInsShare
        {
            // Plain field defaulting to 0 and kept outside Items, so it has no storage link to
            // CurrentShareWithoutInsShare.
            get { return this.patientShareWOPublicInsShare; }
            set { this.patientShareWOPublicInsShare = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_BALANCE_BEFORE_BILL)]
        public double? BalanceBeforeBill
        {
            get { return (double?)this.Items[ITEM_BALANCE_BEFORE_BILL]; }
            set { this.Items[ITEM_BALANCE_BEFORE_BILL] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_CURRENT_SHARE_WITH_INS)]
        public double? CurrentShareWithInsShare
        {
            get { return (double?)this.Items[ITEM_CURRENT_SHARE_WITH_INS]; }
            set { this.Items[ITEM_CURRENT_SHARE_WITH_INS] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_CURRENT_SHARE_WITHOUT_INS)]
        public double? CurrentShareWithoutInsShare
        {
            get { return (double?)this.Items[ITEM_CURRENT_SHARE_WITHOUT_INS]; }
            set { this.Items[ITEM_CURRENT_SHARE_WITHOUT_INS] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_BK_GRANT_WITH_T)]
        public double? BkGrantWithTCard
        {
            get { return (double?)this.Items[ITEM_BK_GRANT_WITH_T]; }
            set { this.Items[ITEM_BK_GRANT_WITH_T] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_BK_GRANT_WITHOUT_T)]
        public double? BkGrantWithoutTCard
        {
            get { return (double?)this.Items[ITEM_BK_GRANT_WITHOUT_T]; }
            set { this.Items[ITEM_BK_GRANT_WITHOUT_T] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_GRANT_FROM_T)]
        public double? GrantFromTCard
        {
            get { return (double?)this.Items[ITEM_GRANT_FROM_T]; }
            set { this.Items[ITEM_GRANT_FROM_T] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_TOTAL)]
        public double? Total
        {
            get { return (double?)this.Items[ITEM_TOTAL]; }
            set { this.Items[ITEM_TOTAL] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_EXPECTED_DANMARK_SUBSIDY)]
        public double? ExpectedDanmarkSubsidy
        {
            get { return (double?)this.Items[ITEM_EXPECTED_DANMARK_SUBSIDY]; }
            set { this.Items[ITEM_EXPECTED_DANMARK_SUBSIDY] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_ACTUAL_PAYMENT)]
        public double? ActualPayment
        {
            get { return (double?)this.Items[ITEM_ACTUAL_PAYMENT]; }
            set { this.Items[ITEM_ACTUAL_PAYMENT] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_CURRENT_BALANCE)]
        public double? CurrentBalance
        {
            get { return (double?)this.Items[ITEM_CURRENT_BALANCE]; }
            set { this.Items[ITEM_CURRENT_BALANCE] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_RATE)]
        public bool? Rate
        {
            get { return (bool?)this.Items[ITEM_RATE]; }
            set { this.Items[ITEM_RATE] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_EXPORT_BATCH_ID)]
        public int? ExportBatchId
        {
            get { return (int?)this.Items[ITEM_EXPORT_BATCH_ID]; }
            set { this.Items[ITEM_EXPORT_BATCH_ID] = value; }
        }

        [DatabaseFieldAttribute(ITEM_CONSIDER_LAST_YEAR_GRANT)]
        public bool ConsiderLastYearBalance
        {
            // Non-nullable bool cast: a null stored value throws, so this flag must be set before
            // it is read.
            get { return (bool)this.Items[ITEM_CONSIDER_LAST_YEAR_GRANT]; }
            set { this.Items[ITEM_CONSIDER_LAST_YEAR_GRANT] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_PATIENT_STATUS)]
        public int? PatientStatus
        {
            // Reaches Items without the this qualifier; the behaviour is the same as the
            // properties above.
            get { return (int?)Items[ITEM_PATIENT_STATUS]; }
            set { Items[ITEM_PATIENT_STATUS] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_PATIENT_CPR)]
        public string PatientCpr
        {
            get { return (string)Items[ITEM_PATIENT_CPR]; }
            set { Items[ITEM_PATIENT_CPR] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_PATIENT_NAME)]
        public string PatientName
        {
            get { return (string)Items[ITEM_PATIENT_NAME]; }
            set { Items[ITEM_PATIENT_NAME] = value; }
        }

        [DatabaseFieldAttribute(InvoiceObject.ITEM_PRIDANIA_INVOICE_ITEMS)]
        public List<InvoiceItemObject> InvoiceItems
        {
            // Returns the stored list itself, not a copy, so adding to the result changes this
            // invoice's children. A stored null gives null.
            get { return (List<InvoiceItemObject>)this.Items[ITEM_PRIDANIA_INVOICE_ITEMS]; }
            set { this.Items[ITEM_PRIDANIA_INVOICE_ITEMS] = value; }
        }
        #endregion
    }
}
