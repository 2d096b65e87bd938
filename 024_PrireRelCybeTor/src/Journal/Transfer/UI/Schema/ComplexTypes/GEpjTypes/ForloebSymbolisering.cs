/*
 * Element type whose Tag is "forloebSymbolisering"; beside its inherited ID it holds two further
 * ObjektId values, ForloebID and DiagnoseID, in the nodes "forloebId" and "diagnoseId".
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes
{
    class ForloebSymbolisering : AbstractGEpjType
    {
        #region Constants

        private const string TAG = "forloebSymbolisering";
        private const string NODE_FORLOEB_ID = "forloebId";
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

        /// <summary>
        /// Each getter calls GetNode afresh, so nothing is cached in this class; a set followed by
        /// a get goes through the base class store both times.
        /// </summary>
        public ObjektId ForloebID
        {
            get
            {
                return (ObjektId)GetNode(NODE_FORLOEB_ID);
            }
            set
            {
                SetNode(NODE_FORLOEB_ID, value);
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
