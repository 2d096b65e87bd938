using System;

namespace PrireRel.CybeTor.Journal.BM.Backend.ServerObjects
{
    /// <summary>
    /// Intervention status server object
    /// </summary>
    public class ServerJournalInterventionStatusObject : ServerJournalBaseStatusObject
    {
        /// <summary>
        /// Intervention-specific status tag, made through GetChildObject on interventions and
        /// materials.
        /// </summary>
        public const string XMLTAG = "journalInterventionStatusItem";
        public const string ITEM_EXPECTED_START = "forventetStart";
        public const string ITEM_EXPECTED_DURATION = "forventetVarighed";
        public const string ITEM_DEPARTMENT = "afdeling";

        public ServerJournalInterventionStatusObject()
        {
        }

        /// <summary>
        /// Expected start for intevention, used if status is active
        /// </summary>
        [DatabaseField(ITEM_EXPECTED_START)]
        public DateTime? ExpectedStart
        {
            // Planning fields are nullable because they are only filled for an active status.
            get { return (DateTime?)this.Items[ITEM_EXPECTED_START]; }
            set { this.Items[ITEM_EXPECTED_START] = value; }
        }

        /// <summary>
        /// Expected duration, used if status is active
        /// </summary>
        [DatabaseField(ITEM_EXPECTED_DURATION)]
        public int? ExpectedDuration
        {
            get { return (int?)this.Items[ITEM_EXPECTED_DURATION]; }
            set { this.Items[ITEM_EXPECTED_DURATION] = value; }
        }

        /// <summary>
        /// Department number, used if status is active
        /// </summary>
        [DatabaseField(ITEM_DEPARTMENT)]
        public int? Department
        {
            // A missing entry reads as null rather than throwing.
            get { return (int?)this.Items[ITEM_DEPARTMENT]; }
            set { this.Items[ITEM_DEPARTMENT] = value; }
        }

        public override string EntityTag()
        {
            return XMLTAG;
        }
    }
}
