/*
 * A ClassObject variant whose EntityTag returns "classCriteria", through a static field that hides
 * the inherited XMLTAG_ENTITY_CRIT.
 */
namespace PrireRel.ObdeRa.Class.DL
{
    public class ClassCriteriaObject : ClassObject
    {
        public new static string XMLTAG_ENTITY_CRIT = "classCriteria";

        #region Constructors


        public override string EntityTag()
        {
            return XMLTAG_ENTITY_CRIT;
        }

        public ClassCriteriaObject()
        {
        }
        #endregion
    }
}
