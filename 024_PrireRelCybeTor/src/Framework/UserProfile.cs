using System;
using System.Collections.Generic;

using PrireRel.Framework;
using UserConfiguration = PrireRel.CybeTor.Config.UserConfiguration;

namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// The logged in user as the UIPs see it: id, login name, display name, roles and the user's
    /// configuration. Roles are flags, so a role that contains another (Admin holds Dentist,
    /// Student and Assistant) also answers for that one.
    /// </summary>
    public class UserProfile
    {
        private readonly int _userId;
        private readonly string _userName;
        private readonly string _loginFunctionId;
        private readonly DateTime _loginTime;
        private enumUserRoles _roles;
        private string _displayName;
        private UserConfiguration _userConfig;

        public UserProfile(int userId, string userName, string loginFunctionId, DateTime loginTime)
        {
            _userId = userId;
            _userName = userName;
            _loginFunctionId = loginFunctionId;
            _loginTime = loginTime;
            _roles = enumUserRoles.None;
        }

        public int UserId { get { return _userId; } }

        public string UserName { get { return _userName; } }

        /// <summary>
        /// The function the user logged in through.
        /// </summary>
        public string LoginFunctionID { get { return _loginFunctionId; } }

        public DateTime LoginTime { get { return _loginTime; } }

        /// <summary>
        /// The user's full name; the login name when no name is set.
        /// </summary>
        public string DisplayName
        {
            get { return string.IsNullOrEmpty(_displayName) ? _userName : _displayName; }
            set { _displayName = value; }
        }

        public UserConfiguration UserConfig
        {
            get { return _userConfig; }
            set { _userConfig = value; }
        }

        public enumUserRoles Roles { get { return _roles; } }

        public void addUserRole(enumUserRoles role)
        {
            _roles |= role;
        }

        public bool IsInRole(enumUserRoles role)
        {
            return (_roles & role) == role;
        }

        /// <summary>
        /// The names of the roles the user holds, comma separated.
        /// </summary>
        public string RolleNames
        {
            get
            {
                List<string> names = new List<string>();
                foreach (enumUserRoles role in new enumUserRoles[] { enumUserRoles.Accounting, enumUserRoles.Admin, enumUserRoles.Dentist, enumUserRoles.Student, enumUserRoles.Assistant })
                {
                    if (IsInRole(role))
                        names.Add(role.ToString());
                }
                return string.Join(", ", names.ToArray());
            }
        }
    }
}
