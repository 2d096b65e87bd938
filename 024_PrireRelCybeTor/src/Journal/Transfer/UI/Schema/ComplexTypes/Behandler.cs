/*
 * Models a behandler node with one ObjektId identifier and seven simple-typed children, all kept
 * in the inherited node store and reached by name through GetNode and SetNode. The properties hold
 * no state themselves, so changing a NODE_ constant changes which child is read and written.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    internal class Behandler : AbstractComplexType
    {
        private const string TAG = "behandler";

        private const string NODE_BEHANDLER_ID = "behandlerId";

        private const string NODE_LOGIN_ID = "loginId";

        private const string NODE_NAVN = "navn";

        private const string NODE_INITIALER = "initialer";

        private const string NODE_TYPE = "type";

        private const string NODE_ER_AKTIV = "erAktiv";

        private const string NODE_AUTHORIZATION_ID = "authorizationId";

        private const string NODE_NOTE = "note";

        public override string Tag => TAG;

        public ObjektId BehandlerID
        {
            get { return (ObjektId)GetNode(NODE_BEHANDLER_ID); }
            set { SetNode(NODE_BEHANDLER_ID, value); }
        }

        public StringType LoginID
        {
            get { return (StringType)GetNode(NODE_LOGIN_ID); }
            set { SetNode(NODE_LOGIN_ID, value); }
        }

        public StringType Navn
        {
            get { return (StringType)GetNode(NODE_NAVN); }
            set { SetNode(NODE_NAVN, value); }
        }

        public StringType Initialer
        {
            get { return (StringType)GetNode(NODE_INITIALER); }
            set { SetNode(NODE_INITIALER, value); }
        }

        /// <summary>
        /// Type is numeric (IntType) and is stored as given; no range of codes is enforced here.
        /// </summary>
        public IntType Type
        {
            get { return (IntType)GetNode(NODE_TYPE); }
            set { SetNode(NODE_TYPE, value); }
        }

        /// <summary>
        /// ErAktiv is an IntType, not a BoolType, so callers set it as a number rather than through
        /// BoolType or VaerdiBool.
        /// </summary>
        public IntType ErAktiv
        {
            get { return (IntType)GetNode(NODE_ER_AKTIV); }
            set { SetNode(NODE_ER_AKTIV, value); }
        }

        /// <summary>
        /// AuthorizationID is a plain StringType, unlike BehandlerID, which is wrapped in an
        /// ObjektId.
        /// </summary>
        public StringType AuthorizationID
        {
            get { return (StringType)GetNode(NODE_AUTHORIZATION_ID); }
            set { SetNode(NODE_AUTHORIZATION_ID, value); }
        }

        public StringType Note
        {
            get { return (StringType)GetNode(NODE_NOTE); }
            set { SetNode(NODE_NOTE, value); }
        }

        public Behandler()
        {
        }
    }
}
