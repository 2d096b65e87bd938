/*
 * Holds a tidsperiode as two Tidspunkt children, fra and til, stored by name in the inherited node
 * store.
 */
namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    internal class Tidsperiode : AbstractComplexType
    {
        private const string TAG = "tidsperiode";

        private const string NODE_FRA = "fra";

        private const string NODE_TIL = "til";

        public override string Tag => TAG;

        public Tidspunkt Fra
        {
            get { return (Tidspunkt)GetNode(NODE_FRA); }
            set { SetNode(NODE_FRA, value); }
        }

        public Tidspunkt Til
        {
            get { return (Tidspunkt)GetNode(NODE_TIL); }
            set { SetNode(NODE_TIL, value); }
        }

        public Tidsperiode()
        {
        }

        public Tidsperiode(Tidspunkt fra, Tidspunkt til)
        {
            Fra = fra;
            Til = til;
        }

        /// <summary>
        /// This constructor sets Til and passes null for Fra explicitly, so how a period with no
        /// Fra is stored depends on how SetNode handles null.
        /// </summary>
        public Tidsperiode(Tidspunkt til)
        {
            Fra = null;
            Til = til;
        }
    }
}
