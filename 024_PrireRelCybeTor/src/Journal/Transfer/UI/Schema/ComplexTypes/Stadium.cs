/*
 * Pairs a KlassId skala with a value child, both kept by name in the inherited node store.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    internal class Stadium : AbstractComplexType
    {
        private const string TAG = "stadium";

        private const string NODE_SKALA = "skala";

        private const string NODE_VAERDI = "vaerdi";

        public override string Tag => TAG;

        public KlassId Skala
        {
            get { return (KlassId)GetNode(NODE_SKALA); }
            set { SetNode(NODE_SKALA, value); }
        }

        /// <summary>
        /// Vaerdi is returned uncast as AbstractNode and its setter takes any AbstractNode, though
        /// the two-argument constructor only accepts an AbstractVaerdiType.
        /// </summary>
        public AbstractNode Vaerdi
        {
            get { return GetNode(NODE_VAERDI); }
            set { SetNode(NODE_VAERDI, value); }
        }

        public Stadium()
        {
        }

        public Stadium(KlassId skala, AbstractVaerdiType vaerdi)
        {
            Skala = skala;
            Vaerdi = vaerdi;
        }
    }
}
