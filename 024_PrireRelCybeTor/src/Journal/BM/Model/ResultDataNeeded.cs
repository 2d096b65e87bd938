
/*
 * Signature for a result collection that needs data for its owning intervention.
 */
namespace PrireRel.CybeTor.Journal.BM.Model
{
    public delegate void ResultDataNeeded(ResultCollection sender, InterventionItem owner);
}
