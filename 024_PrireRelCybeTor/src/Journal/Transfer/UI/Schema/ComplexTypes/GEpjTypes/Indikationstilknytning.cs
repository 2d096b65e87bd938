/*
 * Element type whose Tag is "indikationstilknytning"; its two extra properties, InterventionID and
 * DiagnoseID, are ObjektId values in "interventionId" and "diagnoseId", alongside the inherited
 * ID.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes
{
    /// <summary>
    /// The constants are private copies: "diagnoseId" also appears in ForloebSymbolisering and
    /// "interventionId" in IDeling, and changing the text in one file does not change the others.
    /// </summary>
    class Indikationstilknytning : AbstractGEpjType
    {
        #region Constants

        private const string TAG = "indikationstilknytning";
        private const string NODE_INTERVENTION_ID = "interventionId";
        private const string NODE_DIAGNOSE_ID = "diagnoseId";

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

        public ObjektId DiagnoseID
        {
            get
            {
                return (ObjektId)GetNode(NODE_DIAGNOSE_ID);
            }
            set
            {
                SetNode(NODE_DIAGNOSE_ID, value);
            }
        }

        #endregion
    }
}
