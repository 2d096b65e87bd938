/*
 * Holds a 32-bit integer leaf, written as decimal text and read back with int.Parse. It compares
 * equal both to another IntType and to a boxed int of the same value.
 */
using System;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes {
    /// <summary>
    /// Summary description for IntType.
    /// </summary>
    [System.Diagnostics.DebuggerDisplay("IntType ( {mValue} )")]
    internal class IntType : AbstractSimpleType {
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private int value;

        public int Value {
            get { return value; }
            set { this.value = value; }
        }

        public IntType() {
            value = 0;
        }

        public IntType(int value) {
            this.value = value;
        }

        public IntType(XmlElement root) {
            value = int.Parse(root.FirstChild.Value);
        }

        public override bool Equals(Object obj) {
            if (obj is IntType) {
                return value == ((IntType)obj).value;
            }
            else {
                // Any argument that is not an IntType goes to Int32.Equals, so new
                // IntType(5).Equals(5) is true but Equals(5L) is false, because a boxed long is
                // not an int. The reverse call, 5.Equals(new IntType(5)), is also false.
                return value.Equals(obj);
            }
        }

        public override int GetHashCode() {
            return value.GetHashCode();
        }

        /// <summary>
        /// Null maps to null, so the optional element is skipped.
        /// </summary>
        public static IntType Generate(int? i) {
            return i.HasValue ? new IntType(i.Value) : null;
        }

        public static IntType Generate(int i) {
            return new IntType(i);
        }

        protected override void Read(XmlNodeList nodes) {
            value = int.Parse(nodes[0].Value);
        }

        protected override void Write(XmlDocument doc, XmlElement root) {
            XmlText xt = doc.CreateTextNode(value.ToString());
            root.AppendChild(xt);
        }
    }
}
