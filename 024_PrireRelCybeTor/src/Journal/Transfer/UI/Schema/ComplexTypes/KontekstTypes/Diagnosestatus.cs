/*
 * Status element whose Tag is "diagnosestatus"; it inherits the GEpjStatus and AbstractKontekst
 * properties and adds a Tidspunkt Opstaaet and an IntType Prioritet.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.KontekstTypes
{
    class Diagnosestatus : GEpjStatus
    {
        #region Constants

        private const string TAG = "diagnosestatus";
        private const string NODE_OPSTAAET = "opstaaet";
        private const string NODE_PRIORITET = "prioritet";

        #endregion

        #region Properties

        public override string Tag
        {
            get
            {
                return TAG;
            }
        }

        public Tidspunkt Opstaaet
        {
            get
            {
                return (Tidspunkt)GetNode(NODE_OPSTAAET);
            }
            set
            {
                SetNode(NODE_OPSTAAET, value);
            }
        }

        /// <summary>
        /// The node name "prioritet" holds an IntType here but a KlassId in Interventionsstatus,
        /// which keeps a separate IntType in NumeriskPrioritet.
        /// </summary>
        public IntType Prioritet
        {
            get
            {
                return (IntType)GetNode(NODE_PRIORITET);
            }
            set
            {
                SetNode(NODE_PRIORITET, value);
            }
        }

        #endregion
    }
}
