/*
 * Keeps the command name given at construction and builds the XML for a data object by passing it,
 * with that name, to the inherited Build.
 */
using PrireRel.Data;
using System.Xml;

namespace PrireRel.Journal.XMLCommands
{
	/// <summary>
	/// XMLCommand implementing the command:
	/// ADD_JOURNAL_NOTE_TO_DIAG
	/// </summary>
	public class AddJournalNoteToDiagCommand : AbstractCommand
	{
		private string _Command;
		public AddJournalNoteToDiagCommand(string Command)
		{
			_Command = Command;
		}
		
		public XmlDocument BuildXML(DataObject DataObj)
		{
			return this.Build(DataObj, this._Command);
		}
	}
}
