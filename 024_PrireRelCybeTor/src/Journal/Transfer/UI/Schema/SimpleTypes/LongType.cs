/*
 * Holds a 64-bit integer leaf, written as decimal text and read back with long.Parse; Check lets
 * callers enforce a range before writing.
 */
using System;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes {
    /// <summary>
    /// Summary description for LongType.
    /// </summary>
    [System.Diagnostics.DebuggerDisplay("LongType ( {mValue} )")]
    internal class LongType : AbstractSimpleType {
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private long value;

        public long Value {
            get { return value; }
            set { this.value = value; }
        }

        public LongType() {
            value = 0;
        }

        public LongType(long value) {
            this.value = value;
        }

        /// <summary>
        /// The int overload widens without loss, and an int argument binds to it directly.
        /// </summary>
        public LongType(int value) {
            this.value = value;
        }

        public LongType(XmlElement root) {
            value = long.Parse(root.FirstChild.Value);
        }

        /// <summary>
        /// Bounds are inclusive: with 1 and 10, the values 1 and 10 pass, while 0 or 11 throw
        /// ArgumentOutOfRangeException carrying name and the value.
        /// </summary>
        public void Check(long minValue, long maxValue, String name) {
            if ((value < minValue) || (value > maxValue)) {
                throw new System.ArgumentOutOfRangeException(name,
                  value,
                  "LongType '" + name + "' should be between " + minValue +
                  " and " + maxValue);
            }
        }

        public static LongType Generate(long value) {
            return new LongType(value);
        }

        /// <summary>
        /// Null maps to null; any present value, including 0, yields an instance.
        /// </summary>
        public static LongType Generate(long? value) {
            if (!value.HasValue) {
                return null;
            }

            return new LongType(value.Value);
        }

        protected override void Read(XmlNodeList nodes) {
            // An element without a text child, or text outside the long range, throws.
            value = long.Parse(nodes[0].Value);
        }

        protected override void Write(XmlDocument doc, XmlElement root) {
            XmlText xt = doc.CreateTextNode(value.ToString());

            root.AppendChild(xt);
        }
    }
}
