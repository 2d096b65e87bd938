/*
 * Defines the stored fields of a prescription data object, which keeps every value in the
 * inherited Items collection rather than in fields of its own. Each property reads and writes
 * Items under one ITEM_ constant, and its DatabaseField attribute carries the same string, so one
 * name links the item key and the database field. The prescription id is the only key: UniqueKey
 * reads it as text and KeyTags names only its item. Getters cast the stored object back to the
 * declared type, so what is placed in Items must have exactly that type.
 */
using System;
using PrireRel.Data;
using static PrireRel.Data.DataObject;

namespace PrireRel.CybeTor.Drug.DL
{
    public partial class PrescriptionObject : DataObject
    {
        #region Members
        /// <summary>
        /// Entity name returned by EntityTag; the ITEM_ strings below are the keys used inside the
        /// entity.
        /// </summary>
        public const string XMLTAG_ENTITY = "prescription";
        // XML items
        public const string ITEM_ID = "prescriptionId";
        /// <summary>
        /// Every ITEM_ string is repeated literally in a DatabaseField attribute below, so renaming
        /// a key means changing both places to keep the Items key and the field name in step.
        /// </summary>
        public const string ITEM_PATIENT_ID = "patientId";
        public const string ITEM_PATIENT_NAME = "patientName";
        public const string ITEM_PATIENT_CPR = "patientCpr";
        public const string ITEM_PHARMACY_NAME = "pharmacyName";
        public const string ITEM_PHARMACY_ADDRESS = "pharmacyAddress";
        public const string ITEM_PHARMACY_ID = "pharmacyId";
        public const string ITEM_PHARMACY_ZIP_CITY = "pharmacyZipCity";
        public const string ITEM_PRINTED = "printed";
        public const string ITEM_MED_COM_ID = "medComID";
        public const string ITEM_NOTES = "notes";
        public const string ITEM_DELIVER_BY_MAIL = "deliverByMail";
        public const string ITEM_DELIVER_BY_MESSENGER = "deliverByMessenger";
        public const string ITEM_DELIVERY_ADDRESS = "deliveryAddress";
        public const string ITEM_COPY_OF_DOSIS_CARD_WANTED = "copyOfDosisCardWanted";
        public const string ITEM_DOCUMENTED_BY = "documentedBy";
        public const string ITEM_DOCUMENTED = "documented";
        public const string ITEM_APPROVED_BY = "approvedBy";
        public const string ITEM_APPROVED = "approved";
        #endregion

        #region Interface
        /// <summary>
        /// Non-nullable reads such as this one unbox with a plain cast, so a null stored value, or
        /// one boxed as another type such as a long, throws instead of returning.
        /// </summary>
        [DatabaseField("prescriptionId")]
        public int Id
        {
            get { return (int)Items[ITEM_ID]; }
            set { Items[ITEM_ID] = value; }
        }

        [DatabaseField("patientId")]
        public int PatientId
        {
            get { return (int)Items[ITEM_PATIENT_ID]; }
            set { Items[ITEM_PATIENT_ID] = value; }
        }

        [DatabaseField("patientName")]
        public string PatientName
        {
            get { return (string)Items[ITEM_PATIENT_NAME]; }
            set { Items[ITEM_PATIENT_NAME] = value; }
        }

        [DatabaseField("patientCpr")]
        public string PatientCpr
        {
            get { return (string)Items[ITEM_PATIENT_CPR]; }
            set { Items[ITEM_PATIENT_CPR] = value; }
        }

        [DatabaseField("pharmacyName")]
        public string PharmacyName
        {
            get { return (string)Items[ITEM_PHARMACY_NAME]; }
            set { Items[ITEM_PHARMACY_NAME] = value; }
        }

        [DatabaseField("pharmacyAddress")]
        public string PharmacyAddress
        {
            get { return (string)Items[ITEM_PHARMACY_ADDRESS]; }
            set { Items[ITEM_PHARMACY_ADDRESS] = value; }
        }

        /// <summary>
        /// Unlike the patient id, the pharmacy id is held as a string, so a value stored as a
        /// number would fail the cast on read.
        /// </summary>
        [DatabaseField("pharmacyId")]
        public string PharmacyId
        {
            get { return (string)Items[ITEM_PHARMACY_ID]; }
            set { Items[ITEM_PHARMACY_ID] = value; }
        }

        [DatabaseField("pharmacyZipCity")]
        public string PharmacyZipCity
        {
            get { return (string)Items[ITEM_PHARMACY_ZIP_CITY]; }
            set { Items[ITEM_PHARMACY_ZIP_CITY] = value; }
        }

        /// <summary>
        /// Nullable casts turn a null stored value into null, so a prescription that was never
        /// printed reads as null without throwing.
        /// </summary>
        [DatabaseField("printed")]
        public DateTime? Printed
        {
            get { return (DateTime?)Items[ITEM_PRINTED]; }
            set { Items[ITEM_PRINTED] = value; }
        }

        [DatabaseField("medComID")]
        public int? MedComId
        {
            get { return (int?)Items[ITEM_MED_COM_ID]; }
            set { Items[ITEM_MED_COM_ID] = value; }
        }

        [DatabaseField("notes")]
        public string Notes
        {
            get { return (string)Items[ITEM_NOTES]; }
            set { Items[ITEM_NOTES] = value; }
        }

        [DatabaseField("deliverByMail")]
        public bool? DeliverByMail
        {
            get { return (bool?)Items[ITEM_DELIVER_BY_MAIL]; }
            set { Items[ITEM_DELIVER_BY_MAIL] = value; }
        }

        [DatabaseField("deliverByMessenger")]
        public bool? DeliverByMessenger
        {
            get { return (bool?)Items[ITEM_DELIVER_BY_MESSENGER]; }
            set { Items[ITEM_DELIVER_BY_MESSENGER] = value; }
        }

        [DatabaseField("deliveryAddress")]
        public string DeliveryAddress
        {
            get { return (string)Items[ITEM_DELIVERY_ADDRESS]; }
            set { Items[ITEM_DELIVERY_ADDRESS] = value; }
        }

        [DatabaseField("copyOfDosisCardWanted")]
        public bool? CopyOfDosisCardWanted
        {
            get { return (bool?)Items[ITEM_COPY_OF_DOSIS_CARD_WANTED]; }
            set { Items[ITEM_COPY_OF_DOSIS_CARD_WANTED] = value; }
        }

        /// <summary>
        /// DocumentedBy and Documented are non-nullable while their approval counterparts are
        /// nullable, so the documenting user and time must be set before they are read, whereas
        /// approval values may stay null.
        /// </summary>
        [DatabaseField("documentedBy")]
        public int DocumentedBy
        {
            get { return (int)Items[ITEM_DOCUMENTED_BY]; }
            set { Items[ITEM_DOCUMENTED_BY] = value; }
        }

        [DatabaseField("documented")]
        public DateTime Documented
        {
            get { return (DateTime)Items[ITEM_DOCUMENTED]; }
            set { Items[ITEM_DOCUMENTED] = value; }
        }

        [DatabaseField("approvedBy")]
        public int? ApprovedBy
        {
            get { return (int?)Items[ITEM_APPROVED_BY]; }
            set { Items[ITEM_APPROVED_BY] = value; }
        }

        [DatabaseField("approved")]
        public DateTime? Approved
        {
            get { return (DateTime?)Items[ITEM_APPROVED]; }
            set { Items[ITEM_APPROVED] = value; }
        }

        /// <summary>
        /// The getter turns the stored id into text, so an id of 42 gives "42"; because it calls
        /// ToString on the stored value, a null id throws.
        /// </summary>
        public override string UniqueKey
        {
            get { return Items[ITEM_ID].ToString(); }
            set { Items[ITEM_ID] = value; }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// Builds a new one-item array on each call, naming the id item as the only key, which
        /// matches the value UniqueKey reads.
        /// </summary>
        public override string[] KeyTags
        {
            get
            {
                return new string[] { ITEM_ID };
            }
        }

        #endregion
    }
}
