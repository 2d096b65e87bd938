/*
 * Sends access-control-list requests to the server. Each method builds its XML with a dedicated
 * command class and returns the server's reply from TMCRequest.DoRequest.
 * FindCommandACLEntriesAsArrayList turns the find reply into CommandACLEntry objects.
 */
using System.Collections;
using System.Xml;
using PrireRel.Data;
using static PrireRel.Data.Statics;

namespace PrireRel.General
{
	public class SystemRequestManager : AbstractRequestManager
	{
		public SystemRequestManager(){}

		public XmlDocument GetCommandACL()
		{
			XmlDocument doc = new XMLCommands.GetCommandACLCommand().BuildXML();
			return TMCRequest.DoRequest(doc);
		}

		public XmlDocument CreateCommandACLEntry(CommandACLEntry oCommandACLEntry)
		{
			XmlDocument doc = null;
			doc = new XMLCommands.CreateCommandACLEntryCommand().BuildXML(oCommandACLEntry);
			return TMCRequest.DoRequest(doc);
		}

		public XmlDocument SaveCommandACLEntry(CommandACLEntry oCommandACLEntry)
		{
			XmlDocument doc = null;
			doc = new XMLCommands.SaveCommandACLEntryCommand().BuildXML(oCommandACLEntry);
			return TMCRequest.DoRequest(doc);
		}

		public XmlDocument RemoveCommandACLEntry(string CommandId)
		{
			XmlDocument doc = null;
			doc = new XMLCommands.RemoveCommandACLEntryCommand().BuildXML(CommandId);
			return TMCRequest.DoRequest(doc);
		}

		public XmlDocument FindCommandACLEntries(CommandACLEntryCriteria oCommandACLEntryCriteria)
		{
			XmlDocument doc = new XMLCommands.FindCommandACLEntriesCommand().BuildXML(oCommandACLEntryCriteria);
			return TMCRequest.DoRequest(doc);
		}

		/// <summary>
		/// Parses each aclEntry element in the reply. Its commandId child becomes CommandId, and
		/// each role child under roles is added to Roles. A null reply gives an empty list, and any
		/// other child elements are ignored.
		/// </summary>
		public ArrayList FindCommandACLEntriesAsArrayList(CommandACLEntryCriteria  oCommandACLEntryCrieria)
		{

			XmlDocument doc = this.FindCommandACLEntries(oCommandACLEntryCrieria);
			XmlNodeList nl = null;
			XmlNodeList rl = null;
			XmlNode np = null;

			int i = 0;
			int x = 0;

			CommandACLEntry oCommandACLEntry = null;
			ArrayList retValue = new ArrayList();

			string role = null;

			if(doc != null)
			{
				nl = doc.GetElementsByTagName("aclEntry");
				// i <= Count-1 is the same as i < Count, so with no aclEntry elements the loop
				// never runs.
				for(i = 0; (i <= nl.Count-1); i++)
				{
					oCommandACLEntry = new CommandACLEntry();
					foreach(XmlNode iNode in nl.Item(i).ChildNodes)
					{
						np = iNode;
						// If commandId appears more than once in an entry, the last one wins.
						if(np.Name == "commandId")
							oCommandACLEntry.CommandId = np.InnerText;

						if(np.Name == "roles")
						{
							rl = np.ChildNodes;
							for(x = 0; (x <= rl.Count-1); x++)
							{
								if(rl.Item(x).Name == "role")
								{
									role = rl.Item(x).InnerText;
									oCommandACLEntry.Roles.Add(role);
								}
							}
						}
					}
					retValue.Add(oCommandACLEntry);
				}
			}
			return retValue;
		}
	}
}
