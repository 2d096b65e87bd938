/*
 * Value type whose Tag is "vaerdiHeltal", shaped like VaerdiDectal but with an IntType Vaerdi
 * instead of FloatType; Enhed is a KlassId in "enhed", and VaerdiTypeName returns "VaerdiHeltal".
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes
{
    class VaerdiHeltal : AbstractVaerdiType
    {
        #region Constants

        private const string TAG = "vaerdiHeltal";
        private const string NODE_VAERDI = "vaerdi";
        private const string NODE_ENHED = "enhed";

        #endregion

        #region Properties

        public override string Tag
        {
            get
            {
                return TAG;
            }
        }

        public IntType Vaerdi
        {
            get
            {
                return (IntType)GetNode(NODE_VAERDI);
            }
            set
            {
                SetNode(NODE_VAERDI, value);
            }
        }

        public KlassId Enhed
        {
            get
            {
                return (KlassId)GetNode(NODE_ENHED);
            }
            set
            {
                SetNode(NODE_ENHED, value);
            }
        }

        #endregion

        #region Constructors

        public VaerdiHeltal()
        {
        }

        /// <summary>
        /// Runs the parameterless constructor first, then assigns Vaerdi and Enhed through the
        /// setters, storing them in the "vaerdi" and "enhed" nodes.
        /// </summary>
        public VaerdiHeltal(IntType vaerdi, KlassId enhed)
            : this()
        {
            Vaerdi = vaerdi;
            Enhed = enhed;
        }

        /// <summary>
        /// Passes root to the AbstractVaerdiType constructor and sets no property; the values come
        /// from whatever that constructor reads from root.
        /// </summary>
        public VaerdiHeltal(XmlElement root)
            : base(root)
        {
        }

        #endregion

        #region AbstractType

        protected override string VaerdiTypeName
        {
            get
            {
                return "VaerdiHeltal";
            }
        }

        #endregion
    }
}
