/*
 * Signature for reporting a material added to an intervention.
 */
namespace PrireRel.CybeTor.Journal.BM.Model
{
    public delegate void MaterialAdded(InterventionItem sender, MaterialItem material);
}
