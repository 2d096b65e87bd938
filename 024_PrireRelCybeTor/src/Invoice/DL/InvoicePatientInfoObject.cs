/*
 * Holds per-patient invoice data as named values in the inherited Items collection, each property
 * keyed by a constant that also names its database field. The record is identified by patient id
 * alone: KeyTags lists only that tag and UniqueKey converts it to and from text.
 * InvoicePatientInfoDataManager creates these objects for both results and criteria. Every
 * property is nullable or a reference type, so a null stored value reads as null rather than
 * throwing, except DanmarkGrp, which substitutes an empty string.
 */
using System;
using PrireRel.Data;

namespace PrireRel.CybeTor.Invoice.DL
{
    public class InvoicePatientInfoObject : DataObject
    {
        public const String XMLTAG_ENTITY = "pridaNiaPatientInfo";

        public const String ITEM_PATIENTID = "patientId";
        public const String ITEM_LAST_RDU = "lastRDU";
        public const String ITEM_HEALTH_INS_PERC = "healthInsPerc";
        public const String ITEM_DANMARK_GRP = "danmarkGrp";
        public const String ITEM_CURRENT_GRANT_BALANCE = "currentGrantBalance";
        public const String ITEM_LAST_YEAR_GRANT_BALANCE = "lastYearGrantBalance";
        public const String ITEM_ELDER_PLAN = "elderPlan";
        public const String ITEM_PATIENT_TYPE = "patientType";

        #region Overrides

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        public override string UniqueKey
        {
            // When PatientId is null, Nullable ToString returns an empty string, so UniqueKey
            // gives "" rather than throwing.
            get { return this.PatientId.ToString(); }
            // int.Parse throws on null or non-numeric text, so UniqueKey can never set PatientId
            // back to null; "17" stores 17.
            set { this.PatientId = int.Parse(value); }
        }

        public override string[] KeyTags
        {
            // A new one-element array on each read; patient id is the only key tag.
            get { return new string[] { InvoicePatientInfoObject.ITEM_PATIENTID }; }
        }

        #endregion

        #region Properties

        [DatabaseFieldAttribute(InvoicePatientInfoObject.ITEM_PATIENTID)]
        public int? PatientId
        {
            get { return (int?)this.Items[ITEM_PATIENTID]; }
            set { this.Items[ITEM_PATIENTID] = value; }
        }

        [DatabaseFieldAttribute(InvoicePatientInfoObject.ITEM_PATIENT_TYPE)]
        public string PatientType
        {
            get { return (string)this.Items[ITEM_PATIENT_TYPE]; }
            set { this.Items[ITEM_PATIENT_TYPE] = value; }
        }

        [DatabaseFieldAttribute(InvoicePatientInfoObject.ITEM_LAST_RDU)]
        public DateTime? LastRDU
        {
            get { return (DateTime?)this.Items[ITEM_LAST_RDU]; }
            set { this.Items[ITEM_LAST_RDU] = value; }
        }

        [DatabaseFieldAttribute(InvoicePatientInfoObject.ITEM_HEALTH_INS_PERC)]
        public double? HealthInsPerc
        {
            get { return (double?)this.Items[ITEM_HEALTH_INS_PERC]; }
            set { this.Items[ITEM_HEALTH_INS_PERC] = value; }
        }

        [DatabaseFieldAttribute(InvoicePatientInfoObject.ITEM_DANMARK_GRP)]
        public string DanmarkGrp
        {
            // A null stored value reads as an empty string, but the setter stores null as given,
            // so Items can still hold null under this key.
            get { return (string)this.Items[ITEM_DANMARK_GRP] ?? ""; }
            set { this.Items[ITEM_DANMARK_GRP] = value; }
        }

        [DatabaseFieldAttribute(InvoicePatientInfoObject.ITEM_CURRENT_GRANT_BALANCE)]
        public double? CurrentGrantBalance
        {
            get { return (double?)this.Items[ITEM_CURRENT_GRANT_BALANCE]; }
            set { this.Items[ITEM_CURRENT_GRANT_BALANCE] = value; }
        }

        [DatabaseFieldAttribute(InvoicePatientInfoObject.ITEM_LAST_YEAR_GRANT_BALANCE)]
        public double? LastYearGrantBalance
        {
            get { return (double?)this.Items[ITEM_LAST_YEAR_GRANT_BALANCE]; }
            set { this.Items[ITEM_LAST_YEAR_GRANT_BALANCE] = value; }
        }

        [DatabaseFieldAttribute(InvoicePatientInfoObject.ITEM_ELDER_PLAN)]
        public string ElderPlan
        {
            get { return (string)this.Items[ITEM_ELDER_PLAN]; }
            set { this.Items[ITEM_ELDER_PLAN] = value; }
        }
        #endregion
    }
}
