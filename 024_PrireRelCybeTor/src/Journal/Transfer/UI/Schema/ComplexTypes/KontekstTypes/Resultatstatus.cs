/*
 * Status element whose Tag is "resultatstatus"; it adds two KlassId values, Rolle and Enhed, in
 * the nodes "rolle" and "enhed", to the GEpjStatus and AbstractKontekst properties.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.KontekstTypes
{
    /// <summary>
    /// Like its siblings it declares no constructors, so all values, ID included, are assigned
    /// through setters after creation.
    /// </summary>
    class Resultatstatus : GEpjStatus
    {
        #region Constants

        private const string TAG = "resultatstatus";
        private const string NODE_ROLLE = "rolle";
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

        public Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId Rolle
        {
            get
            {
                return (Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId)GetNode(NODE_ROLLE);
            }
            set
            {
                SetNode(NODE_ROLLE, value);
            }
        }

        /// <summary>
        /// Enhed uses the node name "enhed", the same name VaerdiDectal and VaerdiHeltal use for
        /// their KlassId.
        /// </summary>
        public Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId Enhed
        {
            get
            {
                return (Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId)GetNode(NODE_ENHED);
            }
            set
            {
                SetNode(NODE_ENHED, value);
            }
        }

        #endregion
    }
}
