/*
 * Empty criteria object used by the header data manager for searches.
 */
namespace PrireRel.CybeTor.MedCom.DL
{
    public class MedComMessageHeaderCriteriaObject : MedComMessageHeaderObject
    {
        public MedComMessageHeaderCriteriaObject() : base()
        {
        }
    }
}
