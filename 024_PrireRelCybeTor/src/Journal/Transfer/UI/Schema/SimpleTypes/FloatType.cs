/*
 * Keeps a decimal number as its raw string, so no parsing or rounding happens, and writes it
 * inside a CDATA section.
 */
using System;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes {
    /// <summary>
    /// Summary description for FloatType.
    /// </summary>
    [System.Diagnostics.DebuggerDisplay("FloatType ( {mValue} )")]
    internal class FloatType : AbstractSimpleType {
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private string value;

        public string Value {
            get { return value; }
            set { this.value = value; }
        }

        public FloatType() {
        }

        public FloatType(string value) {
            this.value = value;
        }

        public FloatType(XmlElement root) {
            value = root.FirstChild.Value;
        }

        /// <summary>
        /// Null or empty input yields null, so the optional element is omitted; any other text,
        /// numeric or not, is accepted unchecked.
        /// </summary>
        public static FloatType Generate(String value) {
            if (value == null || value.Length <= 0) {
                return null;
            }
            return new FloatType(value);
        }

        /// <summary>
        /// Takes the text of the first child node, which is the CDATA section that Write produces.
        /// </summary>
        protected override void Read(XmlNodeList nodes) {
            value = nodes[0].Value;
        }

        protected override void Write(XmlDocument doc, XmlElement root) {
            XmlCDataSection cs = doc.CreateCDataSection(value);
            root.AppendChild(cs);
        }
    }
}
