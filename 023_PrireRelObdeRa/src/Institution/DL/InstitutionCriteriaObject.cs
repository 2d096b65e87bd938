/*
 * Institution object whose only change is its XML entity tag. EntityTag returns
 * "institutionCriteria", and every other field is inherited unchanged.
 */
using PrireRel.Data;

namespace PrireRel.ObdeRa.Institution.DL
{
    /// <summary>
    /// Search criteria for institutions.
    /// </summary>
    public class InstitutionCriteriaObject : InstitutionObject
    {
        public static string XMLTAG_ENTITY_CRIT = "institutionCriteria";

        public override string EntityTag()
        {
            return XMLTAG_ENTITY_CRIT;
        }

        #region Constructors

        public InstitutionCriteriaObject() : base()
        {
        }

        #endregion
    }
}
