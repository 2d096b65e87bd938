/*
 * Holds one command id and the role names allowed to run it. CommandACL builds each entry from an
 * aclEntry node's commandId and role children and stores it keyed by CommandId.
 */
using PrireRel.Data;
using System.Xml;
using System.Collections;

namespace PrireRel.General
{
	/// <summary>
	/// Holds a commandid and all roles that are granted rights to call this command.
	/// <command id="doAddPatient">
	///   <role id="systemAuthority" />
	///   <role id="userAuthority" />
	/// </command>
	/// </summary>
	public class CommandACLEntry : AbstractDataContainer
	{
		#region Data fields
		public const string XMLTAG_COMMAND_ACL_ENTRY = "aclEntry";
		public const string XMLTAG_ROLE = "role";
		public const string XMLTAG_COMMAND_ID = "commandId";

		private string _CommandId;
		private ArrayList _Roles = new ArrayList();
        public string CommandId
        {
            get { return _CommandId; }
            set { _CommandId = value; }
        }
        public ArrayList Roles
        {
            get { return _Roles; }
            set { _Roles = value; }
        }
        #endregion
        #region C'tors
        
        public CommandACLEntry() 
		{ 
		}
		/// <summary>
		/// These constructors only hand the document or node to the base container. CommandId stays
		/// null and Roles stays empty unless set afterwards.
		/// </summary>
		public CommandACLEntry(XmlDocument Doc) : base(Doc) { }
		public CommandACLEntry(XmlNode Node) : base(Node) { }
		#endregion

		#region Abstract methods
		protected override XmlDocument GetXmlTemplate()
		{
			return null;
		}
		protected override string GetRootElementName()
		{
			return XMLTAG_COMMAND_ACL_ENTRY;
		}
		#endregion
	}

	/// <summary>
	/// Adds nothing to CommandACLEntry.
	/// </summary>
	public class CommandACLEntryCriteria : CommandACLEntry
	{
		public CommandACLEntryCriteria()
		{
		}
	}
}
