/*
 * Wraps a personale identifier as a node holding one ObjektId child, stored and read by name
 * through the inherited node store.
 */
namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    internal class Personale : AbstractComplexType
    {
        private const string TAG = "personale";

        private const string NODE_PERSONALE_ID = "personaleId";

        public override string Tag => TAG;

        public ObjektId PersonaleID
        {
            get { return (ObjektId)GetNode(NODE_PERSONALE_ID); }
            set { SetNode(NODE_PERSONALE_ID, value); }
        }

        public Personale()
        {
        }

        public Personale(ObjektId personaleId)
        {
            PersonaleID = personaleId;
        }

        /// <summary>
        /// Null or empty input returns null; otherwise the string becomes an ObjektId, so "7"
        /// yields a Personale whose PersonaleID holds "7".
        /// </summary>
        public static Personale Generate(string personaleId)
        {
            if (personaleId == null || personaleId.Length <= 0)
            {
                return null;
            }
            return new Personale(ObjektId.Generate(personaleId));
        }
    }
}
