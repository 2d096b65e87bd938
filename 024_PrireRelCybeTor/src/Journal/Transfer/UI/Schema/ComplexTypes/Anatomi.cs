/*
 * Wraps an anatomi node as three typed properties, one ObjektId and two KlassId, each read and
 * written through the inherited GetNode and SetNode under its constant name.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    internal class Anatomi : AbstractComplexType
    {
        private const string TAG = "anatomi";

        private const string NODE_ANATOMI_ID = "anatomiId";

        private const string NODE_FOKUS = "fokus";

        private const string NODE_LATERALITET = "lateralitet";

        public override string Tag => TAG;

        public ObjektId AnatomiID
        {
            get { return (ObjektId)GetNode(NODE_ANATOMI_ID); }
            set { SetNode(NODE_ANATOMI_ID, value); }
        }

        /// <summary>
        /// Fokus and Lateralitet both use the KlassId cast, so each holds a KlassId wrapping a
        /// TermID string rather than an ObjektId.
        /// </summary>
        public KlassId Fokus
        {
            get { return (KlassId)GetNode(NODE_FOKUS); }
            set { SetNode(NODE_FOKUS, value); }
        }

        public KlassId Lateralitet
        {
            get { return (KlassId)GetNode(NODE_LATERALITET); }
            set { SetNode(NODE_LATERALITET, value); }
        }

        public Anatomi()
        {
        }
    }
}
