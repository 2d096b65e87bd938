using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

using log4net;

using PrireRel.CybeTor.Patient.BM;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.Framework;
using UserConfiguration = PrireRel.CybeTor.Config.UserConfiguration;

namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// The one way the client's windows reach the UIPs: it launches functions by ID, finds the
    /// running UIPs by task id and keeps the logged in user's profile, built from the logged in
    /// user (PrireRel.Framework.Statics.TMCUser) and the user's configuration.
    /// </summary>
    public class Linker
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private readonly UserConfiguration _userConfiguration;
        private readonly UIPManager _uipManager;
        private string _applicationTitle;
        private Icon _applicationIcon;

        public Linker(UserConfiguration userConfiguration)
        {
            _userConfiguration = userConfiguration;
            _uipManager = new UIPManager();
        }

        public UIPManager UIPManager
        {
            get { return _uipManager; }
        }

        public string ApplicationTitle
        {
            get { return _applicationTitle; }
        }

        public Icon ApplicationIcon
        {
            get { return _applicationIcon; }
        }

        /// <summary>
        /// Marks the client as running and gives the UIPs the profile of the logged in user.
        /// </summary>
        public void initializeApplication(string title, Icon icon)
        {
            _applicationTitle = title;
            _applicationIcon = icon;
            Statics.IsRunning = true;
            PrireRel.Framework.Statics.TMCIsRunning = true;
            DisplayLoginFunction();
        }

        /// <summary>
        /// Builds the profile of the user now logged in and hands it to the UIP manager, which
        /// passes it to the running UIPs. Called again after a new login.
        /// </summary>
        public void DisplayLoginFunction()
        {
            User user = PrireRel.Framework.Statics.TMCUser;
            if (user == null || !user.Authenticated)
            {
                log.Warn("No user is logged in; the UIPs get no user profile.");
                return;
            }

            UserProfile profile = new UserProfile(user.UserId, user.UserName, "M40", DateTime.Now);
            profile.DisplayName = user.Name;
            profile.UserConfig = _userConfiguration;
            foreach (object role in user.Roles)
            {
                switch (role.ToString().ToLower())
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
            _uipManager.LoggedOnUserProfile = profile;
        }

        /// <summary>
        /// Launches the function and returns the task id of the new UIP.
        /// </summary>
        public Guid LaunchUIP(LaunchFunctionEventAgrs args)
        {
            return LaunchUIP(null, args);
        }

        /// <summary>
        /// Launches the function with owner as the owner of its window.
        /// </summary>
        public Guid LaunchUIP(IWin32Window owner, LaunchFunctionEventAgrs args)
        {
            IUIProcess uip = _uipManager.LaunchUIP(owner, null, args);
            return uip.TaskID;
        }

        /// <summary>
        /// The running UIP with this task id, or null.
        /// </summary>
        public BaseUIP getUIP(Guid taskId)
        {
            return _uipManager.GetUIP(taskId) as BaseUIP;
        }

        /// <summary>
        /// Task id of the first running UIP of the function, or Guid.Empty.
        /// </summary>
        public Guid getFirstUIPGuid(string functionId)
        {
            IUIProcess[] uips = ((IUIController)_uipManager).getUIPList(functionId);
            if (uips.Length == 0)
                return Guid.Empty;
            return uips[0].TaskID;
        }

        public bool activateUIP(Guid taskId)
        {
            return _uipManager.activateUIP(taskId);
        }

        /// <summary>
        /// Tells the running UIP that its surroundings changed (for example a new patient).
        /// </summary>
        public void NotifyEnvironmentChange(Guid taskId, FunctionArguments args)
        {
            IUIProcess uip = _uipManager.GetUIP(taskId);
            if (uip != null)
                uip.NotifyEnvironmentChange(args);
        }

        public PatientObject GetPatient(int patientId)
        {
            return PatientHelper.GetPatient(patientId);
        }
    }
}
