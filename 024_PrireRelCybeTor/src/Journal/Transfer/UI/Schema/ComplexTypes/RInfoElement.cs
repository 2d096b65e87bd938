/*
 * Represents an rInfoElement node as nine typed properties over named children in the inherited
 * node store: three ObjektId identifiers, two KlassId values, two StringType values and two
 * IntType values. Each getter casts what GetNode returns for its constant name, and each setter
 * passes the value to SetNode. The class therefore adds no state or checks of its own.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    internal class RInfoElement : AbstractComplexType
    {
        private const string TAG = "rInfoElement";

        private const string NODE_GEPJ_INFO_ID = "gepjInfoId";

        private const string NODE_MENING = "mening";

        private const string NODE_INTERVENTIONSRESULTAT_ID = "interventionsresultatId";

        private const string NODE_VAERDI = "vaerdi";

        private const string NODE_NULL_TYPE = "nullType";

        private const string NODE_ER_CONTAINER = "erContainer";

        private const string NODE_RESULTAT_INFO_ID = "resultatInfoId";

        private const string NODE_ER_STOR_VAERDI = "erStorVaerdi";

        private const string NODE_STOR_VAERDI = "storVaerdi";

        public override string Tag => TAG;

        public ObjektId GEpjInfoID
        {
            get { return (ObjektId)GetNode(NODE_GEPJ_INFO_ID); }
            set { SetNode(NODE_GEPJ_INFO_ID, value); }
        }

        public KlassId Mening
        {
            get { return (KlassId)GetNode(NODE_MENING); }
            set { SetNode(NODE_MENING, value); }
        }

        public ObjektId InterventionsresultatID
        {
            get { return (ObjektId)GetNode(NODE_INTERVENTIONSRESULTAT_ID); }
            set { SetNode(NODE_INTERVENTIONSRESULTAT_ID, value); }
        }

        /// <summary>
        /// Vaerdi and StorVaerdi are separate StringType children, and nothing here ties
        /// ErStorVaerdi to which of the two is filled, so callers must keep them consistent.
        /// </summary>
        public StringType Vaerdi
        {
            get { return (StringType)GetNode(NODE_VAERDI); }
            set { SetNode(NODE_VAERDI, value); }
        }

        public KlassId NullType
        {
            get { return (KlassId)GetNode(NODE_NULL_TYPE); }
            set { SetNode(NODE_NULL_TYPE, value); }
        }

        /// <summary>
        /// ErContainer and ErStorVaerdi are IntType, not BoolType, so they carry whatever integer
        /// the caller sets.
        /// </summary>
        public IntType ErContainer
        {
            get { return (IntType)GetNode(NODE_ER_CONTAINER); }
            set { SetNode(NODE_ER_CONTAINER, value); }
        }

        /// <summary>
        /// ResultatInfoID is a third ObjektId alongside GEpjInfoID and InterventionsresultatID;
        /// each one is read and written under its own constant name.
        /// </summary>
        public ObjektId ResultatInfoID
        {
            get { return (ObjektId)GetNode(NODE_RESULTAT_INFO_ID); }
            set { SetNode(NODE_RESULTAT_INFO_ID, value); }
        }

        public IntType ErStorVaerdi
        {
            get { return (IntType)GetNode(NODE_ER_STOR_VAERDI); }
            set { SetNode(NODE_ER_STOR_VAERDI, value); }
        }

        public StringType StorVaerdi
        {
            get { return (StringType)GetNode(NODE_STOR_VAERDI); }
            set { SetNode(NODE_STOR_VAERDI, value); }
        }

        public RInfoElement()
        {
        }
    }
}
