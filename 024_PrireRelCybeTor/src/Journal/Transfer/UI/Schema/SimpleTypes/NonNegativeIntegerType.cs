/*
 * Holds an unsigned 32-bit value for non-negative integers, written as decimal text and read with
 * uint.Parse. Int inputs go through a constructor that rejects negatives, so every way in keeps
 * the value at zero or above. Check narrows the value further to an inclusive range.
 */
using System;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes {
    /// <summary>
    /// Summary description for NonNegativeIntegerType.
    /// </summary>
    [System.Diagnostics.DebuggerDisplay("NonNegativeIntegerType ( {mValue} )")]
    internal class NonNegativeIntegerType : AbstractSimpleType {
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private UInt32 value;

        public UInt32 Value {
            get { return value; }
            set { this.value = value; }
        }

        public NonNegativeIntegerType() {
            value = 0u;
        }

        public NonNegativeIntegerType(UInt32 value) {
            this.value = value;
        }

        /// <summary>
        /// For example, -1 throws ArgumentOutOfRangeException, while 0 and 5 are stored as 0u and
        /// 5u; after the check the cast cannot change the value.
        /// </summary>
        public NonNegativeIntegerType(int value) {
            if (value < 0) {
                throw new System.ArgumentOutOfRangeException("Value must be non-negative");
            }

            this.value = (uint)value;
        }

        public NonNegativeIntegerType(XmlElement root) {
            value = uint.Parse(root.FirstChild.Value);
        }

        /// <summary>
        /// Inclusive bounds, as in LongType.Check: Check(1, 3, name) passes the values 1 to 3 and
        /// throws for 0 or 4.
        /// </summary>
        public void Check(UInt32 minValue, UInt32 maxValue, String name) {
            if ((value < minValue) || (value > maxValue)) {
                throw new System.ArgumentOutOfRangeException(name,
                  value,
                  "NonNegativeInteger '" + name + "' should be between " + minValue +
                  " and " + maxValue);
            }
        }

        public static NonNegativeIntegerType Generate(UInt32 value) {
            return new NonNegativeIntegerType(value);
        }

        public static NonNegativeIntegerType Generate(UInt32? value) {
            if (!value.HasValue) {
                return null;
            }

            return new NonNegativeIntegerType(value.Value);
        }

        public static NonNegativeIntegerType Generate(int value) {
            return new NonNegativeIntegerType(value);
        }

        /// <summary>
        /// Null yields null; a negative value throws through the int constructor instead of
        /// returning null.
        /// </summary>
        public static NonNegativeIntegerType Generate(int? value) {
            if (!value.HasValue) {
                return null;
            }

            return new NonNegativeIntegerType(value.Value);
        }

        protected override void Read(XmlNodeList nodes) {
            // uint.Parse throws on text such as "-3" or on anything above 4294967295, so a
            // negative value cannot enter through Read either.
            value = uint.Parse(nodes[0].Value);
        }

        protected override void Write(XmlDocument doc, XmlElement root) {
            XmlText xt = doc.CreateTextNode(value.ToString());

            root.AppendChild(xt);
        }
    }
}
