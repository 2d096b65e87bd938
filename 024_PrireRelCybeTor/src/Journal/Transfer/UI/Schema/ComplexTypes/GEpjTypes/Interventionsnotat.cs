/*
 * Element type whose Tag is "interventionsnotat": a Beskrivelse string and a KontekstID as in
 * Diagnostiknotat, plus an Art held as a KlassId, all beside the inherited ID.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes
{
    class Interventionsnotat : AbstractGEpjType
    {
        #region Constants

        private const string TAG = "interventionsnotat";
        private const string NODE_ART = "art";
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

        /// <summary>
        /// Art is the VaerdiTypes KlassId, written with a partly qualified name because this file
        /// imports only SimpleTypes; Intervention and Diagnose use the same node name "art" for an
        /// ObjektId.
        /// </summary>
        public UI.Schema.ComplexTypes.VaerdiTypes.KlassId Art
        {
            get
            {
                return (UI.Schema.ComplexTypes.VaerdiTypes.KlassId)GetNode(NODE_ART);
            }
            set
            {
                SetNode(NODE_ART, value);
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
