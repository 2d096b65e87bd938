/*
 * Wraps a single string value as an identifier node and gives it value equality. The Generate
 * overloads turn raw strings and integers into an ObjektId, returning null for null or empty input
 * so callers can pass optional ids straight through. Equality, inequality and hashing all defer to
 * the Vaerdi child.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using System.Diagnostics;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    [DebuggerDisplay("ObjektId ( {Vaerdi.Value} )")]
    internal class ObjektId : AbstractComplexType
    {
        private const string TAG = "objektId";

        private const string NODE_VAERDI = "vaerdi";

        public override string Tag => TAG;

        public StringType Vaerdi
        {
            get { return (StringType)GetNode(NODE_VAERDI); }
            set { SetNode(NODE_VAERDI, value); }
        }

        public ObjektId()
        {
        }

        public ObjektId(StringType vaerdi)
        {
            Vaerdi = vaerdi;
        }

        public ObjektId(XmlElement root)
        {
        }

        /// <summary>
        /// Null or empty text yields null rather than an ObjektId with an empty value.
        /// </summary>
        public static ObjektId Generate(string vaerdi)
        {
            if (vaerdi == null || vaerdi.Length <= 0)
            {
                return null;
            }
            return new ObjektId(new StringType(vaerdi));
        }

        /// <summary>
        /// int.ToString never yields empty text, so this overload never returns null; 42 becomes an
        /// ObjektId holding "42".
        /// </summary>
        public static ObjektId Generate(int vaerdi)
        {
            return Generate(vaerdi.ToString());
        }

        public static ObjektId Generate(int? vaerdi)
        {
            if (!vaerdi.HasValue)
            {
                return null;
            }
            return Generate(vaerdi.Value.ToString());
        }

        public override bool Equals(object obj)
        {
            if (obj == null)
            {
                return false;
            }
            ObjektId o = obj as ObjektId;
            // Casting to object compares references directly instead of calling the overloaded ==
            // below.
            if ((object)o == null)
            {
                return false;
            }
            return o.Vaerdi == Vaerdi;
        }

        public bool Equals(ObjektId o)
        {
            if ((object)o == null)
            {
                return false;
            }
            return o.Vaerdi == Vaerdi;
        }

        public override int GetHashCode()
        {
            return Vaerdi.GetHashCode();
        }

        public static bool operator ==(ObjektId o1, ObjektId o2)
        {
            // The object casts keep these null checks from re-entering this operator. Two nulls
            // are equal and a null left side is not equal to a non-null right side. Otherwise the
            // typed Equals decides, and it returns false for a null right side.
            if ((object)o1 == null && (object)o2 == null)
            {
                return true;
            }
            if ((object)o1 == null)
            {
                return false;
            }
            return o1.Equals(o2);
        }

        public static bool operator !=(ObjektId o1, ObjektId o2)
        {
            return !(o1 == o2);
        }
    }
}
