using PrireRel.Data;
using System.Xml;
using System.Collections;

namespace PrireRel.General
{
	/// <summary>
	/// Holds the command access list entries, keyed by command id.
	/// </summary>
	public class CommandACL : AbstractDataContainer
	{
		#region Tags
		public const string XMLTAG_ROLES = "roles";
		#endregion
		#region Data fields
		private Hashtable _Items = new Hashtable();
		#endregion
		#region C'tors
		public CommandACL()
		{
		}
		/// <summary>
		/// Builds the table from every aclEntry element in the document; each entry is stored under
		/// its commandId.
		/// </summary>
		public CommandACL(XmlDocument Doc)
			: base(Doc)
		{
			// if valid XmlDocument
			// get role and commandids from xml document
			XmlNodeList nodeList = null;
			XmlNode node = null;
			int i = 0;

			CommandACLEntry entry = null;

			if (Doc != null)
			{
				// get a list of all references in the document
				nodeList = Doc.GetElementsByTagName("aclEntry");

                // fill hashtable with a vector of CommandACLEntry objects

                for (i = 0; i <= (nodeList.Count - 1); i++)
				{
					entry = new CommandACLEntry();

					// Fill object with info found in node
					foreach (XmlNode n in nodeList.Item(i).ChildNodes)
					{
						node = n;
						if (node.Name == "commandId")
						{
							// If a node holds several commandId children, the last one wins.
							entry.CommandId = node.InnerText;
						}
						if (node.Name == "role")
						{
							entry.Roles.Add(node.InnerText);
						}
					}

					// A duplicate commandId replaces the earlier entry; an entry without a
					// commandId has a null key and Hashtable throws on it.
					SetItem(entry.CommandId, entry);
				}
			}
		}
		public CommandACL(XmlNode Node)
			: base(Node)
		{
		}
		#endregion

		#region Abstract methods
		protected override XmlDocument GetXmlTemplate()
		{
			return null;
		}
		protected override string GetRootElementName()
		{
			return "commandACL";
		}
		#endregion

		public CommandACLEntry GetItem(object itemId)
		{
			// Returns null for an unknown command id; the cast throws if a non-entry value was
			// stored in Items.
			return (CommandACLEntry)_Items[itemId];
		}

		public void SetItem(string itemId, CommandACLEntry Value)
		{
			_Items[itemId] = Value;
		}

		public Hashtable Items
		{
			get { return _Items; }
			// Replacing the table through Items discards every entry loaded from the document.
			set { _Items = value; }
		}
	}
}
