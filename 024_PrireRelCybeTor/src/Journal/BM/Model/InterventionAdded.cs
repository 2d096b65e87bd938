
/*
 * Signature for reporting an intervention added to a journal item.
 */
namespace PrireRel.CybeTor.Journal.BM.Model
{
    public delegate void InterventionAdded(JournalBaseItem sender, InterventionItem intervention);
}
