/*
 * Wraps one DateTimeType as a tidspunkt node whose child carries the same name as the node's own
 * tag. The Generate overloads build it from text or DateTime values. They return null for null or
 * empty text and for a nullable DateTime without a value.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using System;
using System.Diagnostics;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    [DebuggerDisplay("Tidspunkt ( {DatoTid.Value} )")]
    internal class Tidspunkt : AbstractComplexType
    {
        private const string TAG = "tidspunkt";

        private const string NODE_TIDSPUNKT = "tidspunkt";

        public override string Tag => TAG;

        public DateTimeType DatoTid
        {
            get { return (DateTimeType)GetNode(NODE_TIDSPUNKT); }
            set { SetNode(NODE_TIDSPUNKT, value); }
        }

        public Tidspunkt()
        {
        }

        public Tidspunkt(DateTimeType datoTid)
        {
            DatoTid = datoTid;
        }

        public Tidspunkt(XmlElement root)
        {
        }

        /// <summary>
        /// Only null or zero-length text is rejected; any other string, including whitespace, is
        /// handed to the DateTimeType constructor as is.
        /// </summary>
        public static Tidspunkt Generate(string datoTid)
        {
            if (datoTid == null || datoTid.Length <= 0)
            {
                return null;
            }
            return new Tidspunkt(new DateTimeType(datoTid));
        }

        public static Tidspunkt Generate(DateTime datoTid)
        {
            return new Tidspunkt(new DateTimeType(datoTid));
        }

        public static Tidspunkt Generate(DateTime? datoTid)
        {
            if (datoTid.HasValue)
            {
                return new Tidspunkt(new DateTimeType(datoTid.Value));
            }
            return null;
        }
    }
}
