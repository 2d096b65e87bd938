/*
 * Holds one group of EDI modules; configurations return arrays of groups.
 */
namespace PrireRel.CybeTor.EdiPortal
{
    public class EdiModuleGroup
    {
        public EdiModule[] ModuleArray { get; set; }
    }
}
