/*
 * Immutable EDI portal menu entry: a module code, its display text, and whether an active
 * patient's data must be supplied.
 */
namespace PrireRel.CybeTor.EdiPortal
{
    public class EdiModule
    {
        public EdiModule(string module, string description, bool requirePatientData = true)
        {
            Module = module;
            Description = description;
            RequirePatientData = requirePatientData;
        }

        public string Module { get; }
        public string Description { get; }
        public bool RequirePatientData { get; }
    }
}
