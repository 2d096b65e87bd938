/*
 * Wraps a county value for the transfer XML tree, keeping its name and id as StringType children
 * in the base class's keyed store under the keys "name" and "countyId". The Generate factories
 * turn empty or missing input into null, which WriteOptionalElement then skips. Equality and
 * hashing look only at the name value, so two counties with the same name but different ids
 * compare equal.
 */
using System;
using System.Xml;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes {
    [System.Diagnostics.DebuggerDisplay("County ( {Vaerdi.Value} )")]
    internal class County : AbstractComplexType {
        private const string TAG                     = "county";
        private const string NODE_VAERDI             = "name";
        private const string NODE_COUNTYID = "countyId";

        public override string Tag {
            get { return TAG; }
        }

        /// <summary>
        /// The getter returns null until a value is set under "name".
        /// </summary>
        public StringType Vaerdi {
            get { return (StringType)GetNode(NODE_VAERDI); }
            set { SetNode(NODE_VAERDI, value); }
        }

        public StringType CountyID {
            get { return (StringType)GetNode(NODE_COUNTYID); }
            set { SetNode(NODE_COUNTYID, value); }
        }

        public County() : base() {

        }

        public County(StringType vaerdi) {
            Vaerdi = vaerdi;
        }

        public County(XmlElement root)
          : base() {
            
        }

        public static County Generate(string vaerdi) {
            if (vaerdi == null || vaerdi.Length == 0) {
                return null;
            } else {
                return new County(new StringType(vaerdi));
            }
        }

        /// <summary>
        /// For example 7 becomes "7"; an int never gives an empty string, so this always returns a
        /// County.
        /// </summary>
        public static County Generate(int vaerdi) {
            return Generate(vaerdi.ToString());
        }

        public static County Generate(int? vaerdi) {
            if (!vaerdi.HasValue) {
                return null;
            }
            return Generate(vaerdi.Value.ToString());
        }

        public override bool Equals(Object obj) {
            if (obj == null) {
                return false;
            }
            County o = obj as County;
            if (o == null) {
                return false;
            }
            return o.Vaerdi == this.Vaerdi;
        }

        public bool Equals(County o) {
            if (o == null)
                return false;
            return o.Vaerdi == this.Vaerdi;
        }

        public override int GetHashCode() {
            return Vaerdi.GetHashCode();
        }

        /// <summary>
        /// Two nulls are equal; otherwise this defers to Equals(County), which compares Vaerdi
        /// through StringType's == operator.
        /// </summary>
        public static bool operator ==(County o1, County o2) {
            if ((object)o1 == null && (object)o2 == null) return true;
            if ((object)o1 == null) return false;
            return o1.Equals(o2);
        }

        public static bool operator !=(County o1, County o2) {
            return !(o1 == o2);
        }
    }
}
