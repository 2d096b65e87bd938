/*
 * Value type whose Tag is "vaerdiDectal", pairing a FloatType Vaerdi with a KlassId Enhed in the
 * nodes "vaerdi" and "enhed". It can be built empty, from the two values, or from an XmlElement
 * handed to the AbstractVaerdiType constructor, and it reports "VaerdiDectal" through
 * VaerdiTypeName.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes
{
    class VaerdiDectal : AbstractVaerdiType
    {
        #region Constants

        private const string TAG = "vaerdiDectal";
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

        public FloatType Vaerdi
        {
            get
            {
                return (FloatType)GetNode(NODE_VAERDI);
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

        public VaerdiDectal()
        {
        }

        /// <summary>
        /// Assigns Vaerdi before Enhed through the setters, so both values go through SetNode just
        /// as later assignments would.
        /// </summary>
        public VaerdiDectal(FloatType vaerdi, KlassId enhed)
        {
            Vaerdi = vaerdi;
            Enhed = enhed;
        }

        /// <summary>
        /// Sets nothing itself; any Vaerdi or Enhed present afterwards comes from what the base
        /// constructor does with root.
        /// </summary>
        public VaerdiDectal(XmlElement root)
            : base(root)
        {
        }
        
        #endregion

        #region AbstractType

        protected override string VaerdiTypeName
        {
            get
            {
                return "VaerdiDectal";
            }
        }

        #endregion
    }
}
