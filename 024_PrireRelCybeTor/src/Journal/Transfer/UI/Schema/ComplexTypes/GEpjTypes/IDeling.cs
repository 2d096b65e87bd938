/*
 * Element type whose Tag is "iDeling", holding two ObjektId values beside its inherited ID:
 * InterventionID in "interventionId" and DelAfInterventionID in "delAfInterventionId".
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes
{
    /// <summary>
    /// The node name "interventionId" also appears in Indikationstilknytning and
    /// Interventionsresultat; each class keeps its own private copy of the constant, so renaming
    /// one leaves the others unchanged.
    /// </summary>
    class IDeling : AbstractGEpjType
    {
        #region Constants

        private const string TAG = "iDeling";
        private const string NODE_INTERVENTION_ID = "interventionId";
        private const string NODE_DEL_AF_INTERVENTION_ID = "delAfInterventionId";

        #endregion

        #region Properties

        public override string Tag
        {
            get
            {
                return TAG;
            }
        }

        public ObjektId InterventionID
        {
            get
            {
                return (ObjektId)GetNode(NODE_INTERVENTION_ID);
            }
            set
            {
                SetNode(NODE_INTERVENTION_ID, value);
            }
        }

        public ObjektId DelAfInterventionID
        {
            get
            {
                return (ObjektId)GetNode(NODE_DEL_AF_INTERVENTION_ID);
            }
            set
            {
                SetNode(NODE_DEL_AF_INTERVENTION_ID, value);
            }
        }
        
        #endregion
    }
}
