/*
 * Binds the group entity to the generic DataManager. The overrides give the base class a fresh
 * GroupObject for records, a GroupCriteriaObject for search criteria, and one named XML command
 * for each operation. Create, find, save and remove for groups then run through the shared base
 * logic.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using PrireRel.ObdeRa.Data;





namespace PrireRel.ObdeRa.Group.DL
{
    /// <summary>
    /// Has the same fields as GroupObject and differs only in the entity tag it reports,
    /// "groupCriteria" rather than "group".
    /// </summary>
    public class GroupCriteriaObject : GroupObject
    {


        public static string XMLTAG_ENTITY_CRIT = "groupCriteria";
        
        public override string EntityTag()
        {
            return XMLTAG_ENTITY_CRIT;
        }

        public GroupCriteriaObject()
            : base()
        {
        }

  }


    public class GroupDataManager : DataManager
    {
        /// <summary>
        /// Command names used by the factory methods below; each of those methods builds a new
        /// command object on every call.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SaveGroup";
        public const string XML_COMMAND_CREATE = "CreateGroup";
        public const string XML_COMMAND_REMOVE = "RemoveGroup";
        public const string XML_COMMAND_FIND = "FindGroups";

      
        public GroupDataManager() : base() { }
     
        protected override DataObject GetNewDataObject()
        {
            return new GroupObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            return new GroupCriteriaObject();
        }

        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(XML_COMMAND_UPDATE);
        }

        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(XML_COMMAND_REMOVE);
        }

        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(XML_COMMAND_FIND);
        }

        protected override CreateCommand GetCreateCommand()
        {
            return new CreateCommand(XML_COMMAND_CREATE);
        }
    }
}
