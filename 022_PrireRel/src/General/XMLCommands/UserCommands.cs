using System.Xml;

using PrireRel.Data;

namespace PrireRel.General.XMLCommands
{
	/// <summary>
	/// XMLCommand for use with TMCServer
	/// 
	/// Wraps an XML Command to login a user.
	/// 
	/// One responsability: implement XMLCommand.BuildXML() 
	/// </summary>
	public class LoginCommand : AbstractCommand
	{
		public const string CMD_LOGIN = "Login";

		/// <summary>
		/// Build an XMLDocument with necessary body-content, to login a user
		/// </summary>
		/// <returns>An XMLDocument representing the user to login</returns>
		public XmlDocument BuildXML( string UserId, string Password )
		{
			XmlDocument	lxmlRequest = PrireRel.Data.Statics.TMCRequestManager.GetXMLRequestTemplate();
			XmlNode lxmlNode = null;

			// XPath lookup throws NullReferenceException on the next line if the template has no
			// command element.
			lxmlNode = lxmlRequest.SelectSingleNode( "//command" );

			lxmlNode.InnerText = CMD_LOGIN;

			return lxmlRequest;
		}
	}

    /// <summary>
    /// XMLCommand for use with TMCServer
    /// 
    /// Wraps an XML Command to logout a user.
    /// 
    /// One responsability: implement XMLCommand.BuildXML() 
    /// </summary>
    public class LogoutCommand : AbstractCommand
    {
        public const string CMD_LOGOUT = "Logout";

        /// <summary>
        /// Build an XMLDocument with necessary body-content, to logout a user
        /// </summary>
        /// <returns>An XMLDocument representing the user to logout</returns>
        public XmlDocument BuildXML(string token)
        {
            XmlElement lxmlElement = null;
            XmlNodeList lxmlNodeList = null;
            XmlDocument lxmlRequest = PrireRel.Data.Statics.TMCRequestManager.GetXMLRequestTemplate();

            // Get command element
            lxmlNodeList = lxmlRequest.GetElementsByTagName( "command" );

            // add command
            lxmlNodeList.Item(0).InnerText = CMD_LOGOUT;

            // Get body element
            lxmlNodeList = lxmlRequest.GetElementsByTagName("body");

            // Add the token when present
            if (token != null)
            {
                lxmlElement = lxmlRequest.CreateElement("token");
                lxmlElement.InnerText = token;
            }

            if (lxmlElement != null)
            {
                lxmlNodeList.Item(0).AppendChild(lxmlElement);
            }

            return lxmlRequest;
        }
    }
}
