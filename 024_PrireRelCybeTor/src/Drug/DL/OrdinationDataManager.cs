/*
 * Connects ordinations to the generic DataManager base. Each override hands the base a new
 * OrdinationObject, which serves as both the record and the search criteria, or a command object
 * built from one of the four command names declared here. The class keeps no state, so every call
 * builds a new instance.
 */
using PrireRel.Data;
using PrireRel.Data.ServerInterface;
using PrireRel.Data.XMLCommands;

namespace PrireRel.CybeTor.Drug.DL
{
  using static PrireRel.Data.Statics;
  public class OrdinationDataManager : DataManager
  {
    public const string XML_COMMAND_UPDATE = "SaveOrdination";
    public const string XML_COMMAND_CREATE = "CreateOrdination";
    public const string XML_COMMAND_REMOVE = "RemoveOrdination";
    public const string XML_COMMAND_FIND = "FindOrdinations";

    protected override DataObject GetNewDataObject()
    {
      return new OrdinationObject(); 
    }

    protected override DataObject GetNewCriteriaDataObject()
    {
      return new OrdinationObject(); 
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
