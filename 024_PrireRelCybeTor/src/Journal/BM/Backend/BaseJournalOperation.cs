/*
 * Represents one change posted to a journal as a DataObject. Its property setters store each value
 * in a private field and also copy it into the Items map under the matching ITEM_ key, so Items
 * holds just the properties a constructor set. Subclass constructors pick the Operation kind and
 * fill only the fields that kind needs. Index is the sole key field: JournalChangeSet.Add assigns
 * it in the order operations are added, and UniqueKey exposes it as text.
 */
using System;
using System.Collections;
using PrireRel.Data;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    // This is the base type for all operations posted to a journal.

    internal class BaseJournalOperation : DataObject
    {

        /// <summary>
        /// Backing field read by Operation and ToString; assigning it directly, rather than through
        /// Operation, leaves the Items entry unchanged.
        /// </summary>
        internal JournalOperation journalOperation;
        

        /// <summary>
        /// Kinds of operation an instance can carry. Operation writes the member name as text, for
        /// example "setDiagnoseStatus", so the names rather than the numeric positions reach Items,
        /// and renaming a member changes that text.
        /// </summary>
        public enum JournalOperation
        {
            nop, createDiagnose, createIntervention, createMaterial, createResult, addInterventionToDiagnose, addMaterialToIntervention,
            setDiagnoseStatus, setInterventionStatus, setMaterialStatus, 
            invalidate,
            setResultStatus,
            approveDiagnoseStatus,
            approveInterventionStatus,
            approveMaterialStatus,
            approveResultStatus
        }

        /// <summary>
        /// Backing fields for the properties below. The nullable ones let a setter tell an absent
        /// value apart; ExpectedStart, ExpectedDuration, DrugMeasure, Department and DecidedBy
        /// store a null as null in Items.
        /// </summary>
        int gepjId, assocId;
        string sksCode;
        ArrayList location;
        string note; // or comment
        int documentedBy;
        DateTime documented;
        int? decidedBy;
        DateTime? decided;
        int index;
        DateTime? expectedStart;
        int? expectedDuration;
        int? department;
        double? drugMeasure;
        string drugUnit;
        int priority;




        /// <summary>
        /// Keys into Items; each equals the name in its property's DatabaseField attribute.
        /// </summary>
        public const string ITEM_OPERATION = "journalOperation";
        public const string ITEM_GEPJ_ID = "gepjId";
        public const string ITEM_ASSOC_ID = "assocId";
        public const string ITEM_SKS_CODE = "sksCode";
        public const string ITEM_DECIDED = "decided";
        public const string ITEM_DOCUMENTED = "documented";
        public const string ITEM_DECIDED_BY = "decidedBy";
        public const string ITEM_DOCUMENTED_BY = "documentedBy";
        public const string ITEM_INDEX = "index";
        public const string ITEM_LOCATION = "location";
        public const string ITEM_NOTE = "note";
        public const string ITEM_EXPECTED_START = "expectedStart";
        public const string ITEM_EXPECTED_DURATION = "expectedDuration";
        public const string ITEM_DEPARTMENT = "department";
        public const string ITEM_DRUG_UNIT = "drugUnit";
        public const string ITEM_DRUG_MEASURE = "drugMeasure";
        public const string ITEM_PRIORITY = "priority";


        [DataObject.DatabaseField("journalOperation")]
        protected JournalOperation Operation
        {
            get
            {
                return journalOperation;
            }
            set
            {
                journalOperation = value;
                // Items gets the member name as a string, for example "invalidate", not the enum
                // value itself.
                Items[ITEM_OPERATION] = journalOperation.ToString();
            }
        }

        [DataObject.DatabaseField("expectedStart")]
        protected DateTime? ExpectedStart
        {
            get
            {
                return expectedStart;
            }
            set
            {
                expectedStart = value;
                // Null writes a null entry, so clearing the value also clears what Items holds.
                if (!expectedStart.HasValue)
                {
                    Items[ITEM_EXPECTED_START] = null;
                }
                else
                {
                    Items[ITEM_EXPECTED_START] = value.Value; // set as a datetime, XMLTransform figures out whats up on serverside
                }
            }
        }

        [DataObject.DatabaseField("expectedDuration")]
        protected int? ExpectedDuration
        {
            get
            {
                return expectedDuration;
            }
            set
            {
                expectedDuration = value;
                if (!expectedDuration.HasValue)
                {
                    Items[ITEM_EXPECTED_DURATION] = null;
                }
                else
                {
                    Items[ITEM_EXPECTED_DURATION] = value;
                }
            }

        }

        [DataObject.DatabaseField("drugMeasure")]
        public double? DrugMeasure
        {
            get
            {
                return drugMeasure;
            }
            set
            {
                drugMeasure = value;
                // The cast to object lets the conditional mix null with a double; a value is
                // stored as a boxed double, and null as null.
                Items[ITEM_DRUG_MEASURE] = (value == null) ? null : (object)value.Value;
            }
        }
        [DataObject.DatabaseField("priority")]
        public int Priority
        {
            get
            {
                return priority;
            }
            set
            {
                priority = value;
                // Priority is not nullable, so once it is set it always has an Items entry, even
                // when it is 0.
                Items[ITEM_PRIORITY] = value;
            }
        }

        [DataObject.DatabaseField("department")]
        public int? Department
        {
            get
            {
                return department;
            }
            set
            {
                department = value;
                if (value == null)
                {
                    Items[ITEM_DEPARTMENT] = null;
                }
                else
                {
                    Items[ITEM_DEPARTMENT] = value.Value;
                }
            }
        }
        [DataObject.DatabaseField("drugUnit")]
        public string DrugUnit
        {
            get
            {
                return drugUnit;
            }

            set
            {
                drugUnit = value;
                Items[ITEM_DRUG_UNIT] = value;
            }
        }

        [DataObject.DatabaseField("location")] 
        protected ArrayList Location
        {
            get
            {
                return location;
            }
            set
            {
                location = value;
                // Items holds the same ArrayList reference, so later edits to the list show
                // through both the field and Items.
                Items[ITEM_LOCATION] = value;
            }
        }

        [DataObject.DatabaseField("documented")]
        public DateTime Documented
        {
            get
            {
                return documented;
            }
            set
            {
                documented = value;
                Items[ITEM_DOCUMENTED] = value;
            }
        }

        [DataObject.DatabaseField("decidedBy")]
        public int? DecidedBy
        {
            get
            {
                return decidedBy;
            }
            set
            {
                decidedBy = value;
                // Assigning the int? as an object boxes null as null and a value as a plain int,
                // the same outcome as the explicit branches in Department.
                Items[ITEM_DECIDED_BY] = value;
            }
        }

        [DataObject.DatabaseField("documentedBy")]
        public int DocumentedBy
        {
            get
            {
                return documentedBy;
            }
            set
            {
                documentedBy = value;
                Items[ITEM_DOCUMENTED_BY] = value;
            }
        }
        [DataObject.DatabaseField("note")]
        protected string Note
        {
            get
            {
                return note;
            }
            set
            {
                note = value;
                Items[ITEM_NOTE] = value;
            }
        }  

        [DataObject.DatabaseField("assocId")]
        public int AssocId
        {
            get
            {
                return assocId;
            }
            set
            {
                assocId = value;
                Items[ITEM_ASSOC_ID] = value;
            }
        }


        [DataObject.DatabaseField("gepjId")]
        public int GepjId
        {
            get
            {
                return gepjId;
            }
            set
            {
                gepjId = value;
                Items[ITEM_GEPJ_ID] = value;
            }
        }

        [DataObject.DatabaseField("sksCode")]
        public string SKSCode
        {
            get
            {
                return sksCode;
            }
            set
            {
                sksCode = value;
                Items[ITEM_SKS_CODE] = value;
            }
        }


        [DataObject.DatabaseField("decided")]
        public DateTime? Decided
        {
            get
            {
                return decided;
            }
            set
            {
                decided = value;
                // Only a non-null value is copied into Items; setting null changes the field
                // alone.
                if (Decided.HasValue)
                {
                    Items[ITEM_DECIDED] = value.Value;
                }
            }
        }

        [DataObject.DatabaseField("index")]
        public int Index
        {
            get
            {
                return index;
            }
            set
            {
                index = value;
                Items[ITEM_INDEX] = value;
            }
        }

        public override string ToString()
        {
            // Location is concatenated as the ArrayList object, so the list's type name prints
            // rather than its elements, and a null SKSCode prints as an empty string.
            return GetType().Name
                + "  - Operation: " + journalOperation + " for gepjid  : " + GepjId + " - SKSCode : " + SKSCode + " -  Location: " + Location;
        }

        /// <summary>
        /// Index as decimal text, for example 12 gives "12"; the setter parses it back with
        /// int.Parse, which throws on non-numeric or out-of-range text.
        /// </summary>
        public override string UniqueKey
        {
            get { return "" + Index; }
            set { Index = int.Parse(value); }
        }
        /// <summary>
        /// Index is the only key field, matching what UniqueKey reads and writes.
        /// </summary>
        public override string[] KeyTags
        {
            get { return new string[] { ITEM_INDEX }; }
        }
        /// <summary>
        /// Any subclass that does not override this uses the same tag.
        /// </summary>
        public override string EntityTag()
        {
           return "baseJournalOperation";
        }

    }
}
