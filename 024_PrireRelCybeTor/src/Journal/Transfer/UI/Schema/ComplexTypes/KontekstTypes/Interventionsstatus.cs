/*
 * Status element whose Tag is "interventionsstatus", adding six properties to GEpjStatus: an
 * ObjektId UdfoerendeEnhed, a Tidspunkt ForventetStart, a Tidsinterval ForventetVarighed, KlassId
 * Prioritet and UdfoerLokation, and an IntType NumeriskPrioritet. Each property only casts
 * GetNode's result for its node name or forwards the value to SetNode.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.KontekstTypes
{
    class Interventionsstatus : GEpjStatus
    {
        #region Constants

        private const string TAG = "interventionsstatus";
        private const string NODE_UDFOERENDE_ENHED = "udfoerendeEnhed";
        private const string NODE_FORVENTET_START = "forventetStart";
        private const string NODE_FORVENTET_VARIGHED = "forventetVarighed";
        private const string NODE_PRIORITET = "prioritet";
        private const string NODE_UDFOER_LOKATION = "udfoerLokation";
        private const string NODE_NUMERISK_PRIORITET = "numeriskPrioritet";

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
        /// UdfoerendeEnhed is an ObjektId, whereas Resultatstatus keeps its Enhed as a KlassId
        /// under a different node name.
        /// </summary>
        public ObjektId UdfoerendeEnhed
        {
            get
            {
                return (ObjektId)GetNode(NODE_UDFOERENDE_ENHED);
            }
            set
            {
                SetNode(NODE_UDFOERENDE_ENHED, value);
            }
        }

        /// <summary>
        /// ForventetStart and ForventetVarighed are separate nodes; nothing here derives one from
        /// the other or checks them against each other.
        /// </summary>
        public Tidspunkt ForventetStart
        {
            get
            {
                return (Tidspunkt)GetNode(NODE_FORVENTET_START);
            }
            set
            {
                SetNode(NODE_FORVENTET_START, value);
            }
        }

        public Tidsinterval ForventetVarighed
        {
            get
            {
                return (Tidsinterval)GetNode(NODE_FORVENTET_VARIGHED);
            }
            set
            {
                SetNode(NODE_FORVENTET_VARIGHED, value);
            }
        }

        /// <summary>
        /// Prioritet and NumeriskPrioritet are two independent nodes, a KlassId and an IntType, and
        /// this class does not keep them in step.
        /// </summary>
        public Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId Prioritet
        {
            get
            {
                return (UI.Schema.ComplexTypes.VaerdiTypes.KlassId)GetNode(NODE_PRIORITET);
            }
            set
            {
                SetNode(NODE_PRIORITET, value);
            }
        }

        public Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId UdfoerLokation
        {
            get
            {
                return (Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId)GetNode(NODE_UDFOER_LOKATION);
            }
            set
            {
                SetNode(NODE_UDFOER_LOKATION, value);
            }
        }

        /// <summary>
        /// NumeriskPrioritet accepts any IntType value; no range is enforced in this class.
        /// </summary>
        public IntType NumeriskPrioritet
        {
            get
            {
                return (IntType)GetNode(NODE_NUMERISK_PRIORITET);
            }
            set
            {
                SetNode(NODE_NUMERISK_PRIORITET, value);
            }
        }

        #endregion
    }
}
