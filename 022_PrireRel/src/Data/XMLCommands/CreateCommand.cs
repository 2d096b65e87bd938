using System.Xml;

namespace PrireRel.Data.XMLCommands
{
    /// <summary>
    /// Sends one or more new objects to the server under the manager's create command.
    /// </summary>
    public class CreateCommand : AbstractCommand
    {
        private readonly string command;

        public CreateCommand(string Command)
        {
            command = Command;
        }

        public XmlDocument BuildXML(DataObject[] DataObjects)
        {
            return Build(DataObjects, command);
        }
    }
}
