/*
 * Exposes a tilstandSpec node as ten typed properties over named children in the inherited node
 * store, eight of them KlassId and two ObjektId. Getters cast whatever GetNode returns under each
 * constant name, and setters pass values to SetNode. The class holds no fields and performs no
 * validation, and the key strings, not the constant or property names, decide which child is used.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes
{
    internal class TilstandSpec : AbstractComplexType
    {
        private const string TAG = "tilstandSpec";

        private const string NODE_TILSTAND_SPEC_ID = "tilstandSpecId";

        private const string NODE_BENAEVNELSE = "benaevnelse";

        private const string NODE_LOKALISATION = "lokalisation";

        private const string NODE_MORFOLOGI = "morfologi";

        private const string NODE_UDLOESENDE_AGENS = "udloesendeAgens";

        /// <summary>
        /// The stored key is "patologiskProces" with a single s, which matches the property name
        /// rather than the constant name.
        /// </summary>
        private const string NODE_PATOLOGISK_PROCESS = "patologiskProces";

        private const string NODE_SVAERHEDSGRAD = "svaerhedsgrad";

        private const string NODE_AKTUALITET = "aktualitet";

        private const string NODE_SYGDOMSUDVIKLING = "sygdomsudvikling";

        private const string NODE_STADIUM = "stadium";

        public override string Tag => TAG;

        public ObjektId TilstandSpecID
        {
            get { return (ObjektId)GetNode(NODE_TILSTAND_SPEC_ID); }
            set { SetNode(NODE_TILSTAND_SPEC_ID, value); }
        }

        public KlassId Benaevnelse
        {
            get { return (KlassId)GetNode(NODE_BENAEVNELSE); }
            set { SetNode(NODE_BENAEVNELSE, value); }
        }

        /// <summary>
        /// As in AktivitetSpec, Lokalisation is an ObjektId, not a KlassId like the neighbouring
        /// children.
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

        public KlassId UdloesendeAgens
        {
            get { return (KlassId)GetNode(NODE_UDLOESENDE_AGENS); }
            set { SetNode(NODE_UDLOESENDE_AGENS, value); }
        }

        public KlassId PatologiskProces
        {
            get { return (KlassId)GetNode(NODE_PATOLOGISK_PROCESS); }
            set { SetNode(NODE_PATOLOGISK_PROCESS, value); }
        }

        public KlassId Svaerhedsgrad
        {
            get { return (KlassId)GetNode(NODE_SVAERHEDSGRAD); }
            set { SetNode(NODE_SVAERHEDSGRAD, value); }
        }

        public KlassId Aktualitet
        {
            get { return (KlassId)GetNode(NODE_AKTUALITET); }
            set { SetNode(NODE_AKTUALITET, value); }
        }

        public KlassId Sygdomsudvikling
        {
            get { return (KlassId)GetNode(NODE_SYGDOMSUDVIKLING); }
            set { SetNode(NODE_SYGDOMSUDVIKLING, value); }
        }

        /// <summary>
        /// This Stadium is a plain KlassId under the key "stadium", not the Stadium complex type,
        /// even though that type's tag is also "stadium"; assigning a Stadium instance here does
        /// not compile.
        /// </summary>
        public KlassId Stadium
        {
            get { return (KlassId)GetNode(NODE_STADIUM); }
            set { SetNode(NODE_STADIUM, value); }
        }

        public TilstandSpec()
        {
        }
    }
}
