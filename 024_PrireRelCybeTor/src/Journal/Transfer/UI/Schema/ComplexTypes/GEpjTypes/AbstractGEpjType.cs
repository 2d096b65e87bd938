/*
 * Base class for the GEpj element types that adds an ObjektId ID, kept in the child node "id"
 * through the inherited GetNode and SetNode, and lets subclasses set it at construction.
 */
using System.Diagnostics;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes
{
    [DebuggerDisplay("GEpjType ( ID = {ID.Vaerdi.Value} )")]
    abstract class AbstractGEpjType : AbstractComplexType
    {
        #region Constants

        private const string NODE_ID = "id";

        #endregion

        #region Properties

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

        #endregion

        #region Constructors

        protected AbstractGEpjType()
        {
        }

        /// <summary>
        /// Runs the parameterless constructor first, then assigns through the ID setter, so id goes
        /// into the same "id" node a later assignment would use.
        /// </summary>
        protected AbstractGEpjType(ObjektId id)
            : this()
        {
            ID = id;
        }

        #endregion
    }
}
