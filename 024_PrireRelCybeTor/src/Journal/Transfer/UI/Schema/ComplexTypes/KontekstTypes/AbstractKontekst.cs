/*
 * Base class for the Kontekst element types: next to an ObjektId ID in "id" it keeps two Personale
 * and Tidspunkt pairs, BesluttetAf with Besluttet and DokumenteretAf with Dokumenteret, plus an
 * EjerArt KlassId. As in the GEpj base, every property only casts GetNode's result or passes the
 * value to SetNode. It overrides no Tag, so each concrete subclass supplies its own.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.KontekstTypes
{
    /// <summary>
    /// It declares no constructors, so subclasses start from the implicit parameterless one and set
    /// ID and the rest through the setters.
    /// </summary>
    abstract class AbstractKontekst : AbstractComplexType
    {
        #region Constants

        private const string NODE_ID = "id";
        private const string NODE_BESLUTTET_AF = "besluttetAf";
        private const string NODE_DOKUMENTERET = "dokumenteret";
        private const string NODE_BESLUTTET = "besluttet";
        private const string NODE_DOKUMENTERET_AF = "dokumenteretAf";
        private const string NODE_EJER_ART = "ejerArt";

        #endregion

        #region Properties

        /// <summary>
        /// This ID duplicates the one in AbstractGEpjType under the same "id" node name, but the
        /// two bases are unrelated classes, so no common type exposes ID for both.
        /// </summary>
        public ObjektId ID
        {
            get
            {
                return (ObjektId)GetNode(NODE_ID);
            }
            set
            {
                SetNode(NODE_ID, value);
            }
        }

        public Personale BesluttetAf
        {
            get
            {
                return (Personale)GetNode(NODE_BESLUTTET_AF);
            }
            set
            {
                SetNode(NODE_BESLUTTET_AF, value);
            }
        }

        public Tidspunkt Dokumenteret
        {
            get
            {
                return (Tidspunkt)GetNode(NODE_DOKUMENTERET);
            }
            set
            {
                SetNode(NODE_DOKUMENTERET, value);
            }
        }

        public Tidspunkt Besluttet
        {
            get
            {
                return (Tidspunkt)GetNode(NODE_BESLUTTET);
            }
            set
            {
                SetNode(NODE_BESLUTTET, value);
            }
        }

        public Personale DokumenteretAf
        {
            get
            {
                return (Personale)GetNode(NODE_DOKUMENTERET_AF);
            }
            set
            {
                SetNode(NODE_DOKUMENTERET_AF, value);
            }
        }

        public Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId EjerArt
        {
            get
            {
                return (Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId)GetNode(NODE_EJER_ART);
            }
            set
            {
                SetNode(NODE_EJER_ART, value);
            }
        }

        #endregion
    }
}
