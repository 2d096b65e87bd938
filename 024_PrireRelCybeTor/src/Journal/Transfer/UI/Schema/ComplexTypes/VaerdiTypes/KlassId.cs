/*
 * Wraps a term string as a klassId node and compares instances by that TermID. Generate returns
 * null for null or empty terms and otherwise a KlassId holding the given text, so "abc" gives
 * TermID "abc".
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using System.Diagnostics;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes
{
    [DebuggerDisplay("KlassId ( {TermID.Value} )")]
    internal class KlassId : AbstractVaerdiType
    {
        private const string TAG = "klassId";

        private const string NODE_TERM_ID = "termId";

        public override string Tag => TAG;

        public StringType TermID
        {
            get { return (StringType)GetNode(NODE_TERM_ID); }
            set { SetNode(NODE_TERM_ID, value); }
        }

        protected override string VaerdiTypeName => TAG;

        public KlassId()
        {
        }

        public KlassId(StringType termId)
        {
            TermID = termId;
        }

        public KlassId(XmlElement root)
        {
        }

        public override bool Equals(object obj)
        {
            if (obj == null)
            {
                return false;
            }
            KlassId k = obj as KlassId;
            if (k == null)
            {
                return false;
            }
            // Equality and the hash both come from TermID alone, so equal KlassIds hash alike as
            // long as StringType's own Equals and GetHashCode agree.
            return TermID.Equals(k.TermID);
        }

        /// <summary>
        /// This overload compares against a raw string through StringType's Equals, so its result
        /// depends on how StringType treats a string argument.
        /// </summary>
        public bool Equals(string termId)
        {
            return TermID.Equals(termId);
        }

        public override int GetHashCode()
        {
            return TermID.GetHashCode();
        }

        public static KlassId Generate(string term)
        {
            if (term == null || term.Length <= 0)
            {
                return null;
            }
            return new KlassId(new StringType(term));
        }
    }
}
