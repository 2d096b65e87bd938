/*
 * Wraps one LongType count as a node under the child name sekunder. The Generate overloads accept
 * int or long and widen int to long. The nullable forms return null when no value is given.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using System.Diagnostics;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    [DebuggerDisplay("Tidsinterval ( {Sekunder.Value} )")]
    internal class Tidsinterval : AbstractComplexType
    {
        private const string TAG = "tidsinterval";

        private const string NODE_SEKUNDER = "sekunder";

        public override string Tag => TAG;

        public LongType Sekunder
        {
            get { return (LongType)GetNode(NODE_SEKUNDER); }
            set { SetNode(NODE_SEKUNDER, value); }
        }

        public Tidsinterval()
        {
        }

        public Tidsinterval(LongType sekunder)
        {
            Sekunder = sekunder;
        }

        /// <summary>
        /// Non-nullable inputs always produce an instance, even for zero or negative values.
        /// </summary>
        public static Tidsinterval Generate(long sekunder)
        {
            return new Tidsinterval(LongType.Generate(sekunder));
        }

        public static Tidsinterval Generate(long? sekunder)
        {
            if (!sekunder.HasValue)
            {
                return null;
            }
            return new Tidsinterval(LongType.Generate(sekunder.Value));
        }

        /// <summary>
        /// The int is widened before LongType.Generate, so Generate(3600) passes 3600L just as
        /// Generate(3600L) does.
        /// </summary>
        public static Tidsinterval Generate(int sekunder)
        {
            return new Tidsinterval(LongType.Generate((long)sekunder));
        }

        public static Tidsinterval Generate(int? sekunder)
        {
            if (!sekunder.HasValue)
            {
                return null;
            }
            return new Tidsinterval(LongType.Generate((long)sekunder.Value));
        }
    }
}
