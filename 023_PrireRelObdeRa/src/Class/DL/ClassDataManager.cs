/*
 * Fits class records into the generic DataManager by overriding its factory hooks. Two hooks
 * return new ClassObject and ClassCriteriaObject instances. The other four return update, remove,
 * find and create commands, each built from one of the named XML command constants. The hooks are
 * protected overrides, so only DataManager code and its subclasses can call them.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;


namespace PrireRel.ObdeRa.Class.DL
{
    public class ClassDataManager : DataManager
    {
        #region XML Command Constants
        public const string XML_COMMAND_UPDATE = "SaveClass";
        public const string XML_COMMAND_CREATE = "CreateClass";
        public const string XML_COMMAND_REMOVE = "RemoveClass";
        public const string XML_COMMAND_FIND = "FindClasses";
        #endregion
        #region Constructors
        public ClassDataManager() {}
        #endregion

        #region Base class abstract method implementation
        protected override DataObject GetNewDataObject()
        {
            return new ClassObject();
        }

        /// <summary>
        /// Returns the criteria variant, whose entity tag is "classCriteria" rather than the plain
        /// ClassObject tag.
        /// </summary>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new ClassCriteriaObject();	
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

        #endregion
    }
}
