using System;
using System.Collections;
using System.Xml;
using System.Reflection;
using log4net;
using PrireRel.Framework.Exceptions;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.General.XMLCommands;
using PrireRel.General;
using PrireRel.Data.ServerInterface;
using PrireRel.Identity;

namespace PrireRel.Framework
{
    /// <summary>
    /// Summary description for User.
    /// </summary>
    public class User : IDisposable
    {
        /// <summary>
        /// User holds the sign-in state, token and roles for one person, and logs in and out
        /// through the XML server request.
        /// </summary>
        public delegate void UserLoggedInEventHandler();
        public event UserLoggedInEventHandler UserLoggedIn;

        public User()
        {
            Clear();
        }

        //clears the users information
        private void Clear()
        {
            userName = "";
            name = "";
            password = "";
            authenticated = false;
            token = null;
            userId = -1;
            initials = "";
            roles = new ArrayList();
        }


        //fires the UserLoggedIn event
        private void FireUserLoggedIn()
        {
            if (UserLoggedIn != null)
            {
                UserLoggedIn();
            }
        }

        public void Login(string UserName, string Password)
        {
            //This is required for reports. The static member TMCUser, newer gets set to this instance of User,
            //resuling in reports being denied because of insufficient permissions. We therefore want the static member
            //to alwais reflect our user login.
            Statics.TMCUser = this;

            // An earlier session is logged out on the server before the fields are reset.
            if (authenticated)
                Logout();
            Clear();
            log.Debug("Login begin");

            userName = UserName;
            password = Password;

            // The shared request objects are rebuilt for every login, so all later requests use
            // this session's objects.
            if (Data.Statics.TMCRequest != null)
            {
                Data.Statics.TMCRequest.Dispose();
                Data.Statics.TMCRequest = null;
            }
            Data.Statics.TMCRequest = new XMLRequest();
            Data.Statics.TMCRequestManager = new SystemRequestManager();
            Data.Statics.TMCRequest.ResponseFactory = new ServerResponseFactory();


            // The password is not logged here, only the username and server URL.
            log.Debug("Username=" + UserName);
            log.Debug("Url=" + TMCServerConfig.ServerURL);

            // Build and call login XML
            LoginCommand oLoginCommand = new LoginCommand();
            XmlDocument theDoc = oLoginCommand.BuildXML(UserName, Password);
            XmlDocument server_result = Data.Statics.TMCRequest.DoRequest(theDoc);

            if (server_result != null)
            {  
                string token = XMLHelper.GetXmlElementValue(server_result, "token");
                // Login succeeds only when a non-empty token comes back. A null server reply or no
                // token ends in UserNotFoundException.
                if (token != null && token != "")
                {
                    this.token = token;
                    authenticated = true;  //and overall 
                    roles = CopyXmlRoles(server_result);
                    name = XMLHelper.GetXmlElementValue(server_result, "name");
                    // int.Parse throws if dentistId is missing or not a number, even after the
                    // token has been accepted.
                    userId = int.Parse(XMLHelper.GetXmlElementValue(server_result, "dentistId"));
                    initials = XMLHelper.GetXmlElementValue(server_result, "initials");
                    password = Password;

                    // fire events
                    FireUserLoggedIn();

                    log.Debug("login ok and user found in database");
                    return;
                }
            }

            // no user found!!!
            userName = "";
            password = "";
            // userName has already been cleared here, so the exception message carries an empty
            // name.
            throw new UserNotFoundException(userName);
        }

        public void LoginWithToken(AuthData authData)
        {
            //This is required for reports. The static member TMCUser, newer gets set to this instance of User,
            //resulting in reports being denied because of insufficient permissions. We therefore want the static member
            //to alwais reflect our user login.
            Statics.TMCUser = this;

            // Clear sets authenticated to false, so the Logout check below never runs. Any earlier
            // session is not signed out on the server here.
            Clear();
            log.Debug("LoginWithToken begin");

            //This is required for reports. The static member TMCUser, newer gets set to this instance of User,
            //resulting in reports being denied because of insufficient permissions. We therefore want the static member
            //to alwais reflect our user login.
            Statics.TMCUser = this;

            if (authenticated)
                Logout();


            // The single sign-on access token is only a first value. The server login below
            // replaces it, or ends in UserNotFoundException.
            if (!string.IsNullOrEmpty(authData?.AccessToken))
            {
                token = authData.AccessToken;
                authenticated = true;
            }

            if (Data.Statics.TMCRequest != null)
            {
                Data.Statics.TMCRequest.Dispose();
                Data.Statics.TMCRequest = null;
            }
            Data.Statics.TMCRequest = new XMLRequest();
            Data.Statics.TMCRequestManager = new SystemRequestManager();
            Data.Statics.TMCRequest.ResponseFactory = new ServerResponseFactory();

            log.Debug("Url=" + TMCServerConfig.ServerURL);

            // Build and call login XML
            LoginCommand oLoginCommand = new LoginCommand();
            // UserName and Password have just been cleared to empty strings, so the login XML is
            // built with empty credentials. The server must then identify the user by some other
            // means.
            XmlDocument theDoc = oLoginCommand.BuildXML(UserName, Password);
            XmlDocument server_result = Data.Statics.TMCRequest.DoRequest(theDoc);

            if (server_result != null)
            {
                string strAccessToken = XMLHelper.GetXmlElementValue(server_result, "token");
                if (strAccessToken != null && strAccessToken != "")
                {
                    token = strAccessToken;
                    authenticated = true;  //and overall 
                    roles = CopyXmlRoles(server_result);
                    name = XMLHelper.GetXmlElementValue(server_result, "name");
                    userId = int.Parse(XMLHelper.GetXmlElementValue(server_result, "dentistId"));
                    initials = XMLHelper.GetXmlElementValue(server_result, "initials");
                    // Here the login name comes from the server reply, because token sign-on gives
                    // no username.
                    userName = XMLHelper.GetXmlElementValue(server_result, "loginId");

                    // fire events
                    FireUserLoggedIn();

                    log.Debug("login ok and user found in database");
                    return;
                }
            }


            // no user found!!!
            userName = "";
            password = "";
            token = null;
            authenticated = false;
            throw new UserNotFoundException(userName);
        }

        public void Logout()
        {
            Statics.TMCUser = this;

            //trying to sign out the logged on user.
            try
            {
                // The server logout is sent only for an authenticated user. Any failure is
                // swallowed so that no error dialog appears.
                if (this.authenticated)
                {
                    log.Debug("Login off the currently logged on user...");

                    LogoutCommand oLogoutCommand = new LogoutCommand();
                    XmlDocument theXmlDocument = oLogoutCommand.BuildXML(Statics.TMCUser.Token);

                    // Only the request object is replaced here. The request manager from the login
                    // stays as it is.
                    Data.Statics.TMCRequest = new XMLRequest();
                    Data.Statics.TMCRequest.ResponseFactory = new ServerResponseFactory();

                    log.Debug("Calling server with the Log out command.");
                    Data.Statics.TMCRequest.DoRequest(theXmlDocument);
                }
            }
            catch { }

            // userName, userId and roles are kept after logout. Only name, token and the
            // authenticated flag are reset.
            name = "";
            token = null;
            authenticated = false;

            //Do nothing if you fail!
            //If the logout alert dialog popups instead of - ex: access denied for xls-doctor application.
            //Then it confuses and maybe scares the user. We dont know what that is the intentations for the user.
            //Therefore dont do anything instead.
        }

        /// <summary>
        /// Collects the text of every "role" child of every "roles" element. Empty roles and other
        /// child names are skipped, and duplicates are kept.
        /// </summary>
        private static ArrayList CopyXmlRoles(XmlDocument XmlDoc)
        {
            ArrayList aroles = new ArrayList();
            XmlNodeList childnodes = XmlDoc.GetElementsByTagName("roles");
            int i = 0;
            string sRole = null;

            for (i = 0; i <= childnodes.Count - 1; i++)
            {
                sRole = "";
                foreach (XmlNode childnode in childnodes.Item(i).ChildNodes)
                {
                    sRole = "";
                    if ((childnode.Name == "role"))
                        sRole = childnode.InnerText;
                    if (sRole != "")
                        aroles.Add(sRole);
                }
            }
            return aroles;
        }

        //the Logger for this object
        private static readonly ILog log =
            LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        //---> The following region declares the members and properties of the class User
        #region Members

        private string name;
        private string password;
        private string token;
        private int userId;
        private string userName;
        private string initials;
        private bool authenticated;
        private ArrayList roles = new ArrayList();

        #endregion

        #region Properties

        public int UserId
        {
            get { return userId; }
            set { userId = value; }
        }

        public ArrayList Roles
        {
            get { return roles; }
            set { roles = value; }
        }


        public string UserName
        {
            get { return userName; }
            set { userName = value; }
        }

        /// <summary>
        /// The password is kept in memory as plain text after a successful login.
        /// </summary>
        public string Password  // read-only
        {
            get { return password; }
        }

        public bool Authenticated
        {
            get { return authenticated; }
        }

        public string Name
        {
            get { return name; }
            set { name = value; }
        }

        public string Token
        {
            get { return token; }
            set { token = value; }
        }

        /// <summary>
        /// Reads the Temp environment variable, and returns null if it is not set.
        /// </summary>
        public string TempFolder
        {
            get { return System.Environment.GetEnvironmentVariable("Temp"); }
        }

        public bool IsAdmin
        {
            get
            {
                return Roles.Contains("LORVAFENAdmin");
            }
        }

        #endregion

        #region Methods
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// True when the user has neither LORVAFENAdmin nor LORVAFENDentist. An empty role list gives true.
        /// </summary>
        public bool IsNotDentistAndNotAdmin()
        {
            if (Roles.Contains("LORVAFENAdmin"))
            {
                return false;
            }

            if(Roles.Contains("LORVAFENDentist"))
            {
                return false;
            }

            return true;
        }

        public bool IsAccountant
        {
            get
            {
                // Admins count as accountants too.
                return Roles.Contains("LORVAFENAccounting") | Roles.Contains("LORVAFENAdmin");
            }
        }

        public bool IsNonAdminDentist
        {
            get
            {
                return !Roles.Contains("LORVAFENAdmin") && Roles.Contains("LORVAFENDentist");
            }
        }

        public string Initials
        {
            get { return initials; }
            set { initials = value; }
        }

        #endregion
    }
}
