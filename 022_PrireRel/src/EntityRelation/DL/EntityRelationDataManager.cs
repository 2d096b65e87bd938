/*
 * Ties the entity-relation types into the generic DataManager. Each factory override hands the
 * base class either a new EntityRelationObject or a new criteria object, or a command built from
 * one of four fixed XML command names.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using PrireRel.Data.Filters;

namespace PrireRel.EntityRelation.DL {
    /// <summary>
    /// The criteria object has the same fields as an entity relation, but its XML tag is different,
    /// so search criteria stay apart from real entities.
    /// </summary>
    public class EntityRelationCriteriaObject : EntityRelationObject {

        public static string XMLTAG_ENTITY_CRIT = "entityRelationCriteria";

        public override string EntityTag() {
            return XMLTAG_ENTITY_CRIT;
        }
    }

    public class EntityRelationDataManager : DataManager {

        public EntityRelationDataManager() {
        }

        public const string XML_COMMAND_UPDATE = "SaveEntityRelation";
        public const string XML_COMMAND_CREATE = "CreateEntityRelation";
        public const string XML_COMMAND_REMOVE = "RemoveEntityRelation";
        public const string XML_COMMAND_FIND = "FindEntityRelations";

        /// <summary>
        /// Each factory call returns a fresh instance, so no object or command is shared between
        /// operations.
        /// </summary>
        protected override DataObject GetNewDataObject() {
            return new EntityRelationObject();
        }

        protected override DataObject GetNewCriteriaDataObject() {
            return new EntityRelationCriteriaObject();
        }

        /// <summary>
        /// Each command object wraps one of the constant names above, so renaming a constant
        /// changes the command sent.
        /// </summary>
        protected override UpdateCommand GetUpdateCommand() {
            return new UpdateCommand(XML_COMMAND_UPDATE);
        }

        protected override RemoveCommand GetRemoveCommand() {
            return new RemoveCommand(XML_COMMAND_REMOVE);
        }

        protected override FindCommand GetFindCommand() {
            return new FindCommand(XML_COMMAND_FIND);
        }

        protected override CreateCommand GetCreateCommand() {
            return new CreateCommand(XML_COMMAND_CREATE);
        }
    }
}
