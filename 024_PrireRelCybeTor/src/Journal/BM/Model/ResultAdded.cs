
/*
 * Signature for reporting a result added to an intervention.
 */
namespace PrireRel.CybeTor.Journal.BM.Model
{
    public delegate void ResultAdded(InterventionItem sender, ResultItem result);
}
