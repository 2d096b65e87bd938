/*
 * Holds two command classes with the same shape. Each keeps the command string it was constructed
 * with and produces its XML by handing the data object and that string to AbstractCommand's Build.
 */
using PrireRel.Data;
using System.Xml;

namespace PrireRel.Journal.XMLCommands
{
  /// <summary>
  /// XMLCommand implementing the command:
  /// ADD_NOTE_TO_JOURNAL
  /// </summary>
  public class AddNoteToJournalCommand : AbstractCommand
  {
    private string _Command;
    public AddNoteToJournalCommand(string Command)
    {
      _Command = Command;
    }

    public XmlDocument BuildXML(DataObject DataObj)
    {
      return this.Build(DataObj, this._Command);
    }
  }

    public class GetPatientsChanged : AbstractCommand
    {
        private string _Command;
        public GetPatientsChanged(string Command)
        {
            _Command = Command;
        }

        public XmlDocument BuildXML(DataObject DataObj)
        {
            return this.Build(DataObj, this._Command);
        }
    }

}
