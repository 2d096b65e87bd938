/*
 * Kontekst element whose Tag is "gepjRettelse", recording two ObjektId values, GEpjRettetFraID and
 * GEpjRettetTilID, on top of the AbstractKontekst properties.
 */
namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.KontekstTypes
{
    /// <summary>
    /// It derives from AbstractKontekst directly rather than from GEpjStatus, so it has no Art,
    /// Aarsag, GEpjID or Afloeser; the Fra and Til nodes are set independently and nothing here
    /// checks that both are present.
    /// </summary>
    class GEpjRettelse : AbstractKontekst
    {
        #region Constants

        private const string TAG = "gepjRettelse";
        private const string NODE_GEPJ_RETTET_FRA_ID = "gepjRettetFraId";
        private const string NODE_GEPJ_RETTET_TIL_ID = "gepjRettetTilId";

        #endregion

        #region Properties

        public override string Tag
        {
            get
            {
                return TAG;
            }
        }

        public ObjektId GEpjRettetFraID
        {
            get
            {
                return (ObjektId)GetNode(NODE_GEPJ_RETTET_FRA_ID);
            }
            set
            {
                SetNode(NODE_GEPJ_RETTET_FRA_ID, value);
            }
        }

        public ObjektId GEpjRettetTilID
        {
            get
            {
                return (ObjektId)GetNode(NODE_GEPJ_RETTET_TIL_ID);
            }
            set
            {
                SetNode(NODE_GEPJ_RETTET_TIL_ID, value);
            }
        }

        #endregion
    }
}
