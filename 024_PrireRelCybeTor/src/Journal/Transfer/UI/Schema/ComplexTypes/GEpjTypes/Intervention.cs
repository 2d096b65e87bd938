/*
 * Element type whose Tag is "intervention", with the largest property set in these files: Art and
 * RepType as ObjektId, a RepAntal count and RepPeriode interval, a Betingelse string, a run of
 * Faktisk properties, a batch KlassId and a MedicinblandingID. Every property is a thin wrapper
 * that casts GetNode's result for its node name or hands the new value to SetNode, and the class
 * declares no fields of its own. The constructors either set no property or fill only ID through
 * the AbstractGEpjType constructor.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes
{
    class Intervention : AbstractGEpjType
    {
        #region Constants

        /// <summary>
        /// Each NODE_ constant is the child node name for the property with the same stem; TAG is
        /// not a node name but the value the Tag override returns.
        /// </summary>
        private const string TAG = "intervention";
        private const string NODE_ART = "art";
        private const string NODE_REP_TYPE = "repType";
        private const string NODE_REP_ANTAL = "repAntal";
        private const string NODE_REP_PERIODE = "repPeriode";
        private const string NODE_BETINGELSE = "betingelse";
        private const string NODE_FAKTISK_MEDICIN = "faktiskMedicin";
        private const string NODE_FAKTISK_DOSIS_MAENGDE_VAERDI = "faktiskDosisMaengdeVaerdi";
        private const string NODE_FAKTISK_DOSIS_MAENGDE_ENHED = "faktiskDosisMaengdeEnhed";
        private const string NODE_FAKTISK_DOSIS_HASTIGHED_VAERDI = "faktiskDosisHastighedVaerdi";
        private const string NODE_FAKTISK_DOSIS_HASTIGHED_ENHED = "faktiskDosisHastighedEnhed";
        private const string NODE_FAKTISK_ADMINISTRATIONS_MAADE = "faktiskAdministrationsMaade";
        private const string NODE_FAKTISK_ADMINISTRATIONS_VEJ = "faktiskAdministrationsVej";
        private const string NODE_FAKTISK_SELV_ADMINISTRATION = "faktiskSelvAdministration";
        private const string NODE_BATCH_NUMMER_BIOLOGISK_PRODUKT = "batchNummerBiologiskProdukt";
        private const string NODE_MEDICINBLANDING_ID = "medicinblandingID";

        #endregion

        #region Properties

        public override string Tag
        {
            get
            {
                return TAG;
            }
        }

        /// <summary>
        /// Art here is an ObjektId, whereas Interventionsnotat's Art is a KlassId, although both
        /// use the node name "art".
        /// </summary>
        public ObjektId Art
        {
            get
            {
                return (ObjektId)GetNode(NODE_ART);
            }
            set
            {
                SetNode(NODE_ART, value);
            }
        }

        public ObjektId RepType
        {
            get
            {
                return (ObjektId)GetNode(NODE_REP_TYPE);
            }
            set
            {
                SetNode(NODE_REP_TYPE, value);
            }
        }

        /// <summary>
        /// This setter does no range check of its own; it hands the NonNegativeIntegerType value
        /// straight to SetNode.
        /// </summary>
        public NonNegativeIntegerType RepAntal
        {
            get
            {
                return (NonNegativeIntegerType)GetNode(NODE_REP_ANTAL);
            }
            set
            {
                SetNode(NODE_REP_ANTAL, value);
            }
        }

        /// <summary>
        /// RepPeriode uses Tidsinterval, the same type Interventionsstatus uses for
        /// ForventetVarighed.
        /// </summary>
        public Tidsinterval RepPeriode
        {
            get
            {
                return (Tidsinterval)GetNode(NODE_REP_PERIODE);
            }
            set
            {
                SetNode(NODE_REP_PERIODE, value);
            }
        }

        public StringType Betingelse
        {
            get
            {
                return (StringType)GetNode(NODE_BETINGELSE);
            }
            set
            {
                SetNode(NODE_BETINGELSE, value);
            }
        }

        public KlassId FaktiskMedicin
        {
            get
            {
                return (KlassId)GetNode(NODE_FAKTISK_MEDICIN);
            }
            set
            {
                SetNode(NODE_FAKTISK_MEDICIN, value);
            }
        }

        /// <summary>
        /// The dose properties come in pairs, a FloatType Vaerdi with a KlassId Enhed, once for
        /// Maengde and once for Hastighed, each half in its own node, so the two halves are set
        /// separately.
        /// </summary>
        public FloatType FaktiskDosisMaengdeVaerdi
        {
            get
            {
                return (FloatType)GetNode(NODE_FAKTISK_DOSIS_MAENGDE_VAERDI);
            }
            set
            {
                SetNode(NODE_FAKTISK_DOSIS_MAENGDE_VAERDI, value);
            }
        }

        public KlassId FaktiskDosisMaengdeEnhed
        {
            get
            {
                return (KlassId)GetNode(NODE_FAKTISK_DOSIS_MAENGDE_ENHED);
            }
            set
            {
                SetNode(NODE_FAKTISK_DOSIS_MAENGDE_ENHED, value);
            }
        }

        public FloatType FaktiskDosisHastighedVaerdi
        {
            get
            {
                return (FloatType)GetNode(NODE_FAKTISK_DOSIS_HASTIGHED_VAERDI);
            }
            set
            {
                SetNode(NODE_FAKTISK_DOSIS_HASTIGHED_VAERDI, value);
            }
        }

        public KlassId FaktiskDosisHastighedEnhed
        {
            get
            {
                return (KlassId)GetNode(NODE_FAKTISK_DOSIS_HASTIGHED_ENHED);
            }
            set
            {
                SetNode(NODE_FAKTISK_DOSIS_HASTIGHED_ENHED, value);
            }
        }

        public KlassId FaktiskAdministrationsMaade
        {
            get
            {
                return (KlassId)GetNode(NODE_FAKTISK_ADMINISTRATIONS_MAADE);
            }
            set
            {
                SetNode(NODE_FAKTISK_ADMINISTRATIONS_MAADE, value);
            }
        }

        public KlassId FaktiskAdministrationsVej
        {
            get
            {
                return (KlassId)GetNode(NODE_FAKTISK_ADMINISTRATIONS_VEJ);
            }
            set
            {
                SetNode(NODE_FAKTISK_ADMINISTRATIONS_VEJ, value);
            }
        }

        /// <summary>
        /// FaktiskSelvAdministration is an IntType, and this class places no limit on which
        /// integers it accepts.
        /// </summary>
        public IntType FaktiskSelvAdministration
        {
            get
            {
                return (IntType)GetNode(NODE_FAKTISK_SELV_ADMINISTRATION);
            }
            set
            {
                SetNode(NODE_FAKTISK_SELV_ADMINISTRATION, value);
            }
        }

        /// <summary>
        /// BatchNummerBiologiskProdukt is typed as KlassId, the same type used for FaktiskMedicin
        /// and the unit properties.
        /// </summary>
        public KlassId BatchNummerBiologiskProdukt
        {
            get
            {
                return (KlassId)GetNode(NODE_BATCH_NUMMER_BIOLOGISK_PRODUKT);
            }
            set
            {
                SetNode(NODE_BATCH_NUMMER_BIOLOGISK_PRODUKT, value);
            }
        }

        /// <summary>
        /// MedicinblandingID maps to "medicinblandingID" with a capital ID, unlike the "Id"
        /// spelling of the other ID node names in these files.
        /// </summary>
        public ObjektId MedicinblandingID
        {
            get
            {
                return (ObjektId)GetNode(NODE_MEDICINBLANDING_ID);
            }
            set
            {
                SetNode(NODE_MEDICINBLANDING_ID, value);
            }
        }

        #endregion

        #region Constructors

        /// <summary>
        /// Sets no property itself; callers fill ID and the rest afterwards through the setters.
        /// </summary>
        public Intervention()
        {
        }

        /// <summary>
        /// Passes id to the protected AbstractGEpjType constructor, which stores it in the "id"
        /// node; no other property is set.
        /// </summary>
        public Intervention(ObjektId id)
            : base (id)
        {
        }

        #endregion
    }
}
