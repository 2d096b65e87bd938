/*
 * Keeps the command string passed to the constructor and builds the XML for a data object by
 * calling the inherited Build with it.
 */
using PrireRel.Data;
using System.Xml;

namespace PrireRel.Journal.XMLCommands
{
  /// <summary>
  /// XMLCommand implementing the command:
  /// INVALIDATE_GEPJ_ID
  /// </summary>
  public class InvalidateGepjIdCommand : AbstractCommand
  {
    private string _Command;
    public InvalidateGepjIdCommand(string Command)
    {
      _Command = Command;
    }

    public XmlDocument BuildXML(DataObject DataObj)
    {
      return this.Build(DataObj, this._Command);
    }
  }

}
