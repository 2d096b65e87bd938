/*
 * Holds one boolean leaf, which AbstractNode writes as the text "true" or "false" inside the
 * element named by the parent's key.
 */
using System;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes {
    /// <summary>
    /// Summary description for BoolType.
    /// </summary>
    [System.Diagnostics.DebuggerDisplay("BoolType ( {mValue} )")]
    internal class BoolType : AbstractSimpleType {
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private bool value;

        public bool Value {
            get { return value; }
            set { this.value = value; }
        }

        public BoolType() {
            value = false;
        }

        public BoolType(bool value) {
            this.value = value;
        }

        /// <summary>
        /// Boolean.Parse accepts "true" or "false" in any letter case and throws on anything else,
        /// so this constructor is stricter than Read.
        /// </summary>
        public BoolType(XmlElement root) {
            value = Boolean.Parse(root.FirstChild.Value);
        }

        protected override void Read(XmlNodeList nodes) {
            // Any other text, such as "1" or "yes", reads as false. An element with no child node
            // makes nodes[0] null, and the access then throws.
            if (nodes[0].Value.ToLower() == "true") {
                value = true;
            } else {
                value = false;
            }
        }

        protected override void Write(XmlDocument doc, XmlElement root) {
            XmlText xt;

            if (value) {
                xt = doc.CreateTextNode("true");
            } else {
                xt = doc.CreateTextNode("false");
            }

            root.AppendChild(xt);
        }
    }
}
