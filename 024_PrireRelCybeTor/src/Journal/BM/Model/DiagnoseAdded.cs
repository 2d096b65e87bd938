
/*
 * Signature for reporting a diagnosis added to an intervention.
 */
namespace PrireRel.CybeTor.Journal.BM.Model
{
    public delegate void DiagnoseAdded(InterventionItem sender, DiagnoseItem diagnose);
}
