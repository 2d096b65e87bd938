/*
 * Supplies the generic DataManager base with the pharmacy parts: a new PharmacyObject serving as
 * both the record and the search criteria, and create, update, remove and find commands named by
 * the constants below. Each override builds a new instance per call, and the class keeps no state.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using PrireRel.Data.ServerInterface;

namespace PrireRel.CybeTor.Drug.DL
{
  public class PharmacyDataManager : DataManager
	{
    public const string XML_COMMAND_UPDATE = "SavePharmacy";
    public const string XML_COMMAND_CREATE = "CreatePharmacy";
    public const string XML_COMMAND_REMOVE = "RemovePharmacy";
    public const string XML_COMMAND_FIND = "FindPharmacies";

    protected override DataObject GetNewDataObject()
    {
      return new PharmacyObject();
    }

    protected override DataObject GetNewCriteriaDataObject()
    {
      return new PharmacyObject();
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
