using System.Xml;

namespace PrireRel.Data.XMLCommands
{
    /// <summary>
    /// Sends a changed object to the server under the manager's update command.
    /// </summary>
    public class UpdateCommand : AbstractCommand
    {
        private readonly string command;

        public UpdateCommand(string Command)
        {
            command = Command;
        }

        public XmlDocument BuildXML(DataObject DataObj)
        {
            return Build(DataObj, command);
        }
    }
}
