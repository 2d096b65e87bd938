/*
 * Value type whose Tag is "vaerdiStreng", holding a single StringType Vaerdi with no unit; it is
 * built empty, from a value, or from an XmlElement passed to the AbstractVaerdiType constructor.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes
{
    class VaerdiStreng : AbstractVaerdiType
    {
        #region Constants

        private const string TAG = "vaerdiStreng";
        private const string NODE_VAERDI_STRENG = "vaerdiStreng";

        #endregion

        #region Properties

        /// <summary>
        /// Tag returns NODE_VAERDI_STRENG, which has the same text as TAG, so the element name and
        /// the name of its value node are both "vaerdiStreng".
        /// </summary>
        public override string Tag
        {
            get
            {
                return NODE_VAERDI_STRENG;
            }
        }

        public StringType Vaerdi
        {
            get
            {
                return (StringType)GetNode(NODE_VAERDI_STRENG);
            }
            set
            {
                SetNode(NODE_VAERDI_STRENG, value);
            }
        }

        #endregion

        #region Constructors

        public VaerdiStreng()
        {
        }

        public VaerdiStreng(StringType vaerdi)
        {
            Vaerdi = vaerdi;
        }

        public VaerdiStreng(XmlElement root)
            : base (root)
        {
        }

        #endregion

        #region AbstractType

        /// <summary>
        /// The type name "VaerdiStreng" differs from the Tag text only in its capital V.
        /// </summary>
        protected override string VaerdiTypeName
        {
            get
            {
                return "VaerdiStreng";
            }
        }
        
        #endregion
    }
}
