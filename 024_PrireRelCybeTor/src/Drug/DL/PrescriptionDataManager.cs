/*
 * Gives the DataManager base prescription objects and the four standard commands, and adds three
 * calls for links between prescriptions and ordinations. AddOrdinationId and RemoveOrdinationId
 * pack both ids into a Hashtable, build an XML request through AbstractCommand under their own
 * command name and send it with TMCRequest.DoRequest, ignoring the return value.
 * FindPrescriptionsOrdinations sends only the prescription id and returns the records in the
 * reply.
 */
using System.Collections;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using PrireRel.Data.ServerInterface;
using System.Xml;

namespace PrireRel.CybeTor.Drug.DL
{
  using static PrireRel.Data.Statics;
  public class PrescriptionDataManager : DataManager
	{
    public const string XML_COMMAND_UPDATE = "SavePrescription";
    public const string XML_COMMAND_CREATE = "CreatePrescription";
    public const string XML_COMMAND_REMOVE = "RemovePrescription";
    public const string XML_COMMAND_FIND = "FindPrescriptions";
    public const string XML_COMMAND_ADD_ORDINATION_ID = "AddOrdinationId";
    public const string XML_COMMAND_REMOVE_ORDINATION_ID = "RemoveOrdinationId";
    public const string XML_COMMAND_FIND_PRESCRIPTIONS_ORDINATIONS = "FindPrescriptionsOrdinations";

    protected override DataObject GetNewDataObject()
    {
      return new PrescriptionObject(); 
    }

    protected override DataObject GetNewCriteriaDataObject()
    {
      return new PrescriptionObject(); 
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

    public void AddOrdinationId(int prescriptionId, int ordinationId)
    {
      Hashtable ht = new Hashtable();
      // Uses Hashtable.Add rather than the indexer, so the two key constants must differ or Add
      // throws ArgumentException.
      ht.Add(PrescriptionObject.ITEM_ID, prescriptionId);
      ht.Add(OrdinationObject.ITEM_ID, ordinationId);
      AbstractCommand command = new AbstractCommand();
      XmlDocument request = command.Build(ht, 
        PrescriptionDataManager.XML_COMMAND_ADD_ORDINATION_ID);
      TMCRequest.DoRequest(request);
    }

    /// <summary>
    /// Builds the same request as AddOrdinationId; only the command name differs.
    /// </summary>
    public void  RemoveOrdinationId(int prescriptionId, int ordinationId)
    {
      Hashtable ht = new Hashtable();
      ht.Add(PrescriptionObject.ITEM_ID, prescriptionId);
      ht.Add(OrdinationObject.ITEM_ID, ordinationId);
      AbstractCommand command = new AbstractCommand();
      XmlDocument request = command.Build(ht,
        PrescriptionDataManager.XML_COMMAND_REMOVE_ORDINATION_ID);
      TMCRequest.DoRequest(request);
    }

    public ArrayList FindPrescriptionsOrdinations(int prescriptionId)
    {
      AbstractCommand command = new AbstractCommand();
      // Here the id travels as text through the key/value overload of Build, so 15 becomes "15".
      XmlDocument request = command.Build(PrescriptionObject.ITEM_ID, prescriptionId.ToString(), 
        PrescriptionDataManager.XML_COMMAND_FIND_PRESCRIPTIONS_ORDINATIONS);
      IServerRequestContext requestContext = new RequestContext(new OrdinationObject(), true);
      // new ArrayList copies the reply's DataObjects, so changes to the returned list do not touch
      // the reply's own collection.
      ArrayList list = new ArrayList(TMCRequest.DoRequest(request, requestContext).DataObjects);
      return list;
    }
	}
}
