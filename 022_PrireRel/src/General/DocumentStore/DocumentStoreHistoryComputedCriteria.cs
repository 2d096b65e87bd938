/*
 * Criteria type for computed document store history lookups, with its own criteria tag.
 */
namespace PrireRel.General.DocumentStore
{
    public class DocumentStoreHistoryComputedCriteria : DocumentStoreHistoryComputedObject
    {
        public const string XMLTAG_ENTITY_CRIT = "documentStoreHistoryComputedCriteria";
    }
}
