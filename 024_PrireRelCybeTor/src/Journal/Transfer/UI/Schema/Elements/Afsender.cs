/*
 * Models the sender element, holding an integer id and an extraction timestamp as typed child
 * nodes that AbstractNode writes under the element names "id" and "udtraekstidspunkt".
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.Elements {
    internal class Afsender : AbstractElement {
        private const string TAG = "afsender";
        private const string NODE_ID = "id";
        /// <summary>
        /// All lower-case, unlike Constants.UDTRAEKSTIDSPUNKT; XML treats the two spellings as
        /// different names.
        /// </summary>
        private const string NODE_UDTRAEKSTIDSPUNKT = "udtraekstidspunkt";

        public override string Tag {
            get { return TAG; }
        }

        public IntType ID {
            get { return (IntType)GetNode(NODE_ID); }
            set { SetNode(NODE_ID, value); }
        }

        public DateTimeType Udtraekstidpunkt {
            get { return (DateTimeType)GetNode(NODE_UDTRAEKSTIDSPUNKT); }
            set { SetNode(NODE_UDTRAEKSTIDSPUNKT, value); }
        }

        public Afsender() {

        }

        public Afsender(XmlElement root) {

        }

    }
}
