using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.BM.Backend.ServerObjects
{
    /// <summary>
    /// Diagnose object mapping of values returned from server (queryJournalDiagnose method from database procedure)
    /// </summary>
    public class ServerDiagnoseObject : ServerJournalBaseObject
    {
        /// <summary>
        /// Tag under which the server returns a diagnose record; EntityTag reports it so the record
        /// maps to this type.
        /// </summary>
        public const string XMLTAG = "journalDiagnoseItem";
        public const string ITEM_PARENT_DIAGNOSE = "parentDiagnose";

        [DatabaseField(ITEM_PARENT_DIAGNOSE)]
        public int? ParentDiagnose
        {
            // A missing or null entry gives null; any entry that is not an int throws on the cast.
            get { return (int?)this.Items[ITEM_PARENT_DIAGNOSE]; }
            set { this.Items[ITEM_PARENT_DIAGNOSE] = value; }
        }

        public override string EntityTag()
        {
            return XMLTAG;
        }
    }
}
