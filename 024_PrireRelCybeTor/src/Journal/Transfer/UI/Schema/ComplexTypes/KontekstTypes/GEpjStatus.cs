/*
 * Abstract base for the status element types that adds two KlassId values, Art and Aarsag, and two
 * ObjektId values, GEpjID and Afloeser, to AbstractKontekst. It overrides no Tag; Diagnosestatus,
 * Interventionsstatus and Resultatstatus each supply one.
 */
namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.KontekstTypes
{
    abstract class GEpjStatus : AbstractKontekst
    {
        #region Constants

        private const string NODE_ART = "art";
        private const string NODE_AARSAG = "aarsag";
        /// <summary>
        /// This node name uses an underscore, "gepj_id", unlike the camel-case names elsewhere, so
        /// the stored name does not follow the pattern of the property name.
        /// </summary>
        private const string NODE_GEPJ_ID = "gepj_id";
        private const string NODE_AFLOESER = "afloeser";

        #endregion

        #region Properties

        /// <summary>
        /// KlassId is written with a qualified name because this file has no using directives.
        /// </summary>
        public Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId Art 
        {
            get
            {
                return (Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId)GetNode(NODE_ART);
            }
            set
            {
                SetNode(NODE_ART, value);
            }
        }

        public Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId Aarsag
        {
            get
            {
                return (Transfer.UI.Schema.ComplexTypes.VaerdiTypes.KlassId)GetNode(NODE_AARSAG);
            }
            set
            {
                SetNode(NODE_AARSAG, value);
            }
        }

        public ObjektId GEpjID
        {
            get
            {
                return (ObjektId)GetNode(NODE_GEPJ_ID);
            }
            set
            {
                SetNode(NODE_GEPJ_ID, value);
            }
        }

        public ObjektId Afloeser
        {
            get
            {
                return (ObjektId)GetNode(NODE_AFLOESER);
            }
            set
            {
                SetNode(NODE_AFLOESER, value);
            }
        }

        #endregion
    }
}
