/*
 * Element type whose Tag is "forloeb", adding one ObjektId, PatientID, in the child node
 * "patientId" beside the inherited ID.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes
{
    class Forloeb : AbstractGEpjType
    {
        #region Constants

        /// <summary>
        /// Unlike the other element types in these files, these names are public, so other code can
        /// refer to Forloeb.TAG and Forloeb.NODE_PATIENT_ID directly.
        /// </summary>
        public const string TAG = "forloeb";
        public const string NODE_PATIENT_ID = "patientId";

        #endregion

        #region Properties

        public override string Tag
        {
            get
            {
                return TAG;
            }
        }

        public ObjektId PatientID
        {
            get
            {
                return (ObjektId)GetNode(NODE_PATIENT_ID);
            }
            set
            {
                SetNode(NODE_PATIENT_ID, value);
            }
        }

        #endregion
    }
}
