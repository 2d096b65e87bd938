/*
 * Element type whose Tag is "interventionsresultat", with five properties beside the inherited ID:
 * Midlertidig as an IntType, ResType as a KlassId, and three ObjektId values, InterventionID,
 * UdgoerDelresultatAfID and TopLevelResultatID, each read and written through GetNode and SetNode
 * under its own node name.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes
{
    class Interventionsresultat : AbstractGEpjType
    {
        #region Constants

        private const string TAG = "interventionsresultat";
        private const string NODE_MIDLERTIDIG = "midlertidig";
        private const string NODE_RES_TYPE = "resType";
        private const string NODE_INTERVENTION_ID = "interventionId";
        private const string NODE_UDGOER_DEL_RESULTAT_AF = "udgoerDelResultatAf";
        private const string NODE_TOP_LEVEL_RESULTAT_ID = "topLevelResultatId";

        #endregion

        #region Properties

        public override string Tag
        {
            get
            {
                return TAG;
            }
        }

        /// <summary>
        /// Midlertidig is stored as an IntType, so any integer is accepted here; no mapping to a
        /// flag happens in this class.
        /// </summary>
        public IntType Midlertidig
        {
            get
            {
                return (IntType)GetNode(NODE_MIDLERTIDIG);
            }
            set
            {
                SetNode(NODE_MIDLERTIDIG, value);
            }
        }

        public KlassId ResType
        {
            get
            {
                return (KlassId)GetNode(NODE_RES_TYPE);
            }
            set
            {
                SetNode(NODE_RES_TYPE, value);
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

        /// <summary>
        /// The property UdgoerDelresultatAfID maps to the node "udgoerDelResultatAf", which has no
        /// "Id" suffix and a capital R, so search by node name rather than by property name.
        /// </summary>
        public ObjektId UdgoerDelresultatAfID
        {
            get
            {
                return (ObjektId)GetNode(NODE_UDGOER_DEL_RESULTAT_AF);
            }
            set
            {
                SetNode(NODE_UDGOER_DEL_RESULTAT_AF, value);
            }
        }

        /// <summary>
        /// TopLevelResultatID is a separate node from UdgoerDelresultatAfID, and nothing in this
        /// class keeps the two consistent.
        /// </summary>
        public ObjektId TopLevelResultatID
        {
            get
            {
                return (ObjektId)GetNode(NODE_TOP_LEVEL_RESULTAT_ID);
            }
            set
            {
                SetNode(NODE_TOP_LEVEL_RESULTAT_ID, value);
            }
        }

        #endregion
    }
}
