using System.Xml;

namespace PrireRel.Data.XMLCommands
{
    /// <summary>
    /// Sends the object to remove to the server under the manager's remove command.
    /// </summary>
    public class RemoveCommand : AbstractCommand
    {
        private readonly string command;

        public RemoveCommand(string Command)
        {
            command = Command;
        }

        public XmlDocument BuildXML(DataObject DataObj)
        {
            return Build(DataObj, command);
        }
    }
}
