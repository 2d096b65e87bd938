/*
 * Exposes an aktivitetSpec node as typed properties over child nodes looked up by fixed name
 * strings. Each getter passes its name to GetNode inherited from AbstractNode and casts the
 * result. Each setter hands the value to SetNode under the same name. The object keeps no fields
 * of its own, and all of its state lives in the inherited node store.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    internal class AktivitetSpec : AbstractComplexType
    {
        private const string TAG = "aktivitetSpec";

        private const string NODE_AKTIVITETS_SPEC_ID = "aktivitetsSpecId";

        private const string NODE_BENAEVNELSE = "benaevnelse";

        private const string NODE_LOKALISATION = "lokalisation";

        private const string NODE_MORFOLOGI = "morfologi";

        private const string NODE_OBSERVATIONSEMNE = "observationsemne";

        private const string NODE_PROEVEMATERIALE = "proevemateriale";

        public override string Tag => TAG;

        public ObjektId AktivitetSpecID
        {
            get { return (ObjektId)GetNode(NODE_AKTIVITETS_SPEC_ID); }
            set { SetNode(NODE_AKTIVITETS_SPEC_ID, value); }
        }

        public KlassId Benaevnelse
        {
            get { return (KlassId)GetNode(NODE_BENAEVNELSE); }
            set { SetNode(NODE_BENAEVNELSE, value); }
        }

        /// <summary>
        /// Lokalisation is an ObjektId like the ID, while the other four children are KlassId. A
        /// stored child of another type under one of these names makes the getter's cast throw
        /// InvalidCastException.
        /// </summary>
        public ObjektId Lokalisation
        {
            get { return (ObjektId)GetNode(NODE_LOKALISATION); }
            set { SetNode(NODE_LOKALISATION, value); }
        }

        public KlassId Morfologi
        {
            get { return (KlassId)GetNode(NODE_MORFOLOGI); }
            set { SetNode(NODE_MORFOLOGI, value); }
        }

        public KlassId Observationsemne
        {
            get { return (KlassId)GetNode(NODE_OBSERVATIONSEMNE); }
            set { SetNode(NODE_OBSERVATIONSEMNE, value); }
        }

        public KlassId Proevemateriale
        {
            get { return (KlassId)GetNode(NODE_PROEVEMATERIALE); }
            set { SetNode(NODE_PROEVEMATERIALE, value); }
        }

        public AktivitetSpec()
        {
        }
    }
}
