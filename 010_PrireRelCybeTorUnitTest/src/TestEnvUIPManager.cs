/*
 * Test-only UI process manager. It marks the application as running, loads module assemblies
 * matching PrireRel.CybeTor*.dll, and subscribes its launch and completion handlers to each UIP it
 * attaches. TestEnv_LogIn turns the already authenticated Statics.TMCUser into the logged-on
 * profile. TestEnv_LaunchUIP feeds launch arguments straight into the base launch handler and
 * returns the UIP registered under the resulting guid.
 */
using System;
using System.Collections;
using System.Xml;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.UnitTest
{
    public class TestEnvUIPManager : UIPManager
    {
        public TestEnvUIPManager() : base(true)
        {
        }

        public override void initializeApplication()
        {
            PrireRel.Framework.Statics.TMCIsRunning = true;

            ModuleManager.Load("PrireRel.CybeTor*.dll");
        }

        /// <summary>
        /// Must stay symmetric with DetachUIPEventHandlers: each handler added here is removed
        /// there.
        /// </summary>
        protected override void AttachUIPEventHandlers(BaseUIP uip)
        {
            uip.FunctionLaunchRequest += _delLaunchHandler;
            uip.FunctionCompleted += _delCompleteHandler;
        }

        protected override void DetachUIPEventHandlers(BaseUIP uip)
        {
            uip.FunctionLaunchRequest -= _delLaunchHandler;
            uip.FunctionCompleted -= _delCompleteHandler;
        }

        // builds a UserProfile from PrireRel.Framework.Statics.TMCUser and sets it as
        // LoggedOnUserProfile on the UIPManager
        public bool TestEnv_LogIn()
        {
            bool loginSuccessful = false;
            UserProfile profile = null;

            // Returns true or throws. An unauthenticated user and any failure while building the
            // profile both end in an ApplicationException; in the second case it wraps the
            // original exception.
            if (PrireRel.Framework.Statics.TMCUser.Authenticated)
            {
                try
                {
                    profile = new UserProfile(PrireRel.Framework.Statics.TMCUser.UserId,
                        PrireRel.Framework.Statics.TMCUser.UserName, "M40", DateTime.Now);

                    foreach (string role in PrireRel.Framework.Statics.TMCUser.Roles)
                    {
                        // Role names are compared in lower case, so TMTAdmin and tmtadmin both add
                        // Admin. Roles other than the five listed add nothing.
                        switch (role.ToLower())
                        {
                            case "tmtaccounting":
                                profile.addUserRole(enumUserRoles.Accounting);
                                break;
                            case "tmtadmin":
                                profile.addUserRole(enumUserRoles.Admin);
                                break;
                            case "tmtdentist":
                                profile.addUserRole(enumUserRoles.Dentist);
                                break;
                            case "tmtstudent":
                                profile.addUserRole(enumUserRoles.Student);
                                break;
                            case "tmtassistant":
                                profile.addUserRole(enumUserRoles.Assistant);
                                break;
                        }
                    }

                    LoggedOnUserProfile = profile;
                    loginSuccessful = true;
                }
                catch (Exception ex)
                {
                    throw new ApplicationException("Unable to create UserProfile from global values.", ex);
                }
            }
            else
            {
                throw new ApplicationException("PrireRel.Login must be performed before coming to this point.");
            }

            return loginSuccessful;
        }

        /// <summary>
        /// The // prefix makes the XPath match the first element with that name anywhere in the
        /// document; returns null when there is none.
        /// </summary>
        private static string GetXmlElementValue(XmlDocument Doc, string elementName)
        {
            XmlNode node = null;

            node = Doc.SelectSingleNode("//" + elementName);

            if (node != null)
            {
                return node.InnerText;
            }

            return null;
        }


        /// <summary>
        /// Collects the text of every role child under all roles elements, in document order. Other
        /// child nodes, and role elements with empty text, are skipped.
        /// </summary>
        private static ArrayList CopyXmlRoles(XmlDocument XmlDoc)
        {
            ArrayList rolesList = new ArrayList();

            XmlNodeList roles = XmlDoc.GetElementsByTagName("roles");

            int i;
            string roleName = null;

            for (i = 0; i < roles.Count; i++)
            {
                roleName = "";

                foreach (XmlNode node in roles[i].ChildNodes)
                {
                    roleName = "";
                    if (node.Name == "role")
                    {
                        roleName = node.InnerText;
                    }

                    if (roleName != "")
                    {
                        rolesList.Add(roleName);
                    }
                }
            }

            return rolesList;
        }


        /// <summary>
        /// IsForTesting is set before the args reach the base launch handler, which is called
        /// directly with a null sender. The UIP is then fetched by the LaunchedGuid read from args
        /// after the handler has run.
        /// </summary>
        public IUIProcess TestEnv_LaunchUIP(LaunchFunctionEventAgrs args)
        {
            args.IsForTesting = true;
            functionLaunchUIPEventHandler(null, args);
            return ((IUIController)this).GetUIP(args.LaunchedGuid);
        }
    }
}
