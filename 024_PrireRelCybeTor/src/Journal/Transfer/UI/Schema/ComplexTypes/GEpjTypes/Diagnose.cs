/*
 * Element type whose Tag is "diagnose"; besides the inherited ID it reads and writes two ObjektId
 * values, Art and UdgoererDelDiagnoseAf, each in its own named child node.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes
{
    /// <summary>
    /// It declares no constructors, so only the implicit parameterless one exists and ID must be
    /// assigned after creation.
    /// </summary>
    class Diagnose : AbstractGEpjType
    {
        #region Constants

        private const string TAG = "diagnose";
        private const string NODE_ART = "art";
        private const string NODE_UDGOERER_DEL_DIAGNOSE_AF = "udgoererDelDiagnoseAf";

        #endregion

        #region Properties

        public override string Tag
        {
            get
            {
                return TAG;
            }
        }

        public ObjektId Art
        {
            get
            {
                return (ObjektId)GetNode(NODE_ART);
            }
            set
            {
                SetNode(NODE_ART, value);
            }
        }

        public ObjektId UdgoererDelDiagnoseAf
        {
            get
            {
                return (ObjektId)GetNode(NODE_UDGOERER_DEL_DIAGNOSE_AF);
            }
            set
            {
                SetNode(NODE_UDGOERER_DEL_DIAGNOSE_AF, value);
            }
        }

        #endregion
    }
}
