/*
 * Holds a text leaf, written inside a CDATA section and compared by value. Equals has overloads
 * for object, StringType and plain string. The == operator treats two nulls as equal and otherwise
 * calls Equals, which lets wrappers such as County compare their names directly. Generate returns
 * null for null or empty text, so the optional element is omitted.
 */
using System;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes {
    /// <summary>
    /// Summary description for StringType.
    /// </summary>
    [System.Diagnostics.DebuggerDisplay("StringType ( {mValue} )")]
    internal class StringType : AbstractSimpleType {
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        public string value;

        public string Value {
            get { return value; }
            set { this.value = value; }
        }

        /// <summary>
        /// Throws if value was set to null through the constructor, the setter or the public field.
        /// </summary>
        public int Length {
            get { return value.Length; }
        }

        public StringType() {
            value = "";
        }

        public StringType(string value) {
            this.value = value;
        }

        public StringType(XmlElement root) {
            // An empty element has no child node, so the value becomes "" instead of null.
            if (root.FirstChild != null) {
                value = root.FirstChild.Value;
            }
            else {
                value = "";
            }
        }

        public override bool Equals(object obj) {
            if (obj == null) {
                return false;
            }
            StringType st = obj as StringType;
            if (st == null) {
                return false;
            }
            return st.value == this.value;
        }

        public bool Equals(StringType st) {
            if (st == null) {
                return false;
            }
            return st.value == this.value;
        }

        /// <summary>
        /// Comparing against null gives true only when value is itself null.
        /// </summary>
        public bool Equals(string str) {
            return str == this.value;
        }

        public override int GetHashCode() {
            return value.GetHashCode();
        }

        public void Check(int minLength, int maxLength, String name) {
            // The length check is inclusive: Check(1, 5, name) accepts "abc" and throws for "" or
            // "abcdef", reporting the actual length.
            if ((value.Length < minLength) || (value.Length > maxLength)) {
                throw new System.ArgumentOutOfRangeException(name,
                  value.Length,
                  "String '" + name + "' should be between " + minLength +
                  " and " + maxLength + " chars");
            }
        }

        public static StringType Generate(string str) {
            if (str == null || str.Length == 0) {
                return null;
            }

            return new StringType(str);
        }

        protected override void Read(XmlNodeList nodes) {
            value = nodes[0].Value;
        }

        protected override void Write(XmlDocument doc, XmlElement root) {
            XmlCDataSection cs = doc.CreateCDataSection(value);
            root.AppendChild(cs);
        }

        public static bool operator ==(StringType st1, StringType st2) {
            if ((object)st1 == null && (object)st2 == null) return true;
            // Only the left side is tested here; a non-null st1 against a null st2 reaches
            // Equals(StringType), which returns false.
            if ((object)st1 == null) return false;
            return st1.Equals(st2);
        }

        public static bool operator !=(StringType st1, StringType st2) {
            return !(st1 == st2);
        }

    }
}
