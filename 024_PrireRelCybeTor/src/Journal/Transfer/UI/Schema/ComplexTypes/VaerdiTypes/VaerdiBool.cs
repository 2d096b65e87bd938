/*
 * Wraps one BoolType child named vaerdi as a value-type node, and VaerdiTypeName returns the same
 * string as its tag.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes
{
    internal class VaerdiBool : AbstractVaerdiType
    {
        private const string TAG = "vaerdiBool";

        private const string NODE_VAERDI = "vaerdi";

        public override string Tag => TAG;

        public BoolType Vaerdi
        {
            get { return (BoolType)GetNode(NODE_VAERDI); }
            set { SetNode(NODE_VAERDI, value); }
        }

        public VaerdiBool()
        {
        }

        /// <summary>
        /// Passes the given BoolType to SetNode without any checks.
        /// </summary>
        public VaerdiBool(BoolType vaerdi)
        {
            Vaerdi = vaerdi;
        }

        protected override string VaerdiTypeName => TAG;
    }
}
