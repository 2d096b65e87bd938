/*
 * Element type whose Tag is "diagnostiknotat"; next to the inherited ID it holds a StringType
 * Beskrivelse and an ObjektId KontekstID, each stored under its own child node name.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes
{
    class Diagnostiknotat : AbstractGEpjType
    {
        #region Constants

        private const string TAG = "diagnostiknotat";
        private const string NODE_BESKRIVELSE = "beskrivelse";
        private const string NODE_KONTEKST_ID = "kontekstId";

        #endregion

        #region Properties

        public override string Tag
        {
            get
            {
                return TAG;
            }
        }

        public StringType Beskrivelse
        {
            get
            {
                return (StringType)GetNode(NODE_BESKRIVELSE);
            }
            set
            {
                SetNode(NODE_BESKRIVELSE, value);
            }
        }

        /// <summary>
        /// The property KontekstID maps to the node name "kontekstId"; GetNode's result is cast to
        /// ObjektId, so a value of another type stored under that name fails at the cast.
        /// </summary>
        public ObjektId KontekstID
        {
            get
            {
                return (ObjektId)GetNode(NODE_KONTEKST_ID);
            }
            set
            {
                SetNode(NODE_KONTEKST_ID, value);
            }
        }

        #endregion
    }
}
