/*
 * Holds a list of strings, written as one comma-joined text inside a CDATA section and split on
 * commas when read back.
 */
using System;
using System.Collections;
using System.Text;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes {
    /// <summary>
    /// Summary description for StringListType.
    /// </summary>
    internal class StringListType : AbstractSimpleType {
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private string[] value;

        public string[] Value {
            get { return value; }
            set { this.value = value; }
        }

        public StringListType() {
        }

        public StringListType(string[] value) {
            this.value = value;
        }

        /// <summary>
        /// Each item is cast to string, so a non-string item throws InvalidCastException; an empty
        /// ArrayList gives an empty array.
        /// </summary>
        public static StringListType Generate(ArrayList al) {
            string[] sl = new string[al.Count];
            for (int i = 0; i < al.Count; i++) {
                sl[i] = (String)al[i];
            }

            return new StringListType(sl);
        }

        protected override void Read(XmlNodeList nodes) {
            string list = nodes[0].Value;
            // Items containing commas do not round-trip: ["a,b","c"] is written as "a,b,c" and
            // read back as three items. An empty array is written as an empty section and reads
            // back as one empty string.
            value = list.Split(',');
        }

        protected override void Write(XmlDocument doc, XmlElement root) {
            StringBuilder sb = new StringBuilder();

            foreach (string str in value) {
                if (sb.Length > 0) sb.Append(',');
                sb.Append(str);
            }

            XmlCDataSection cs = doc.CreateCDataSection(sb.ToString());
            root.AppendChild(cs);
        }
    }
}
