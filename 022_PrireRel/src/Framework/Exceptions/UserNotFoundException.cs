/*
 * Exception whose Message is built on each read from fixed text plus the stored user name, so the
 * message passed to the base ApplicationException stays the default.
 */
using System;

namespace PrireRel.Framework.Exceptions
{
	/// <summary>
	/// Summary description for UserNotFoundException.
	/// </summary>
	public class UserNotFoundException : System.ApplicationException
	{
        string userName = null;

		public UserNotFoundException(string UserName)
		{
            this.userName = UserName;
		}

        public override string Message
        {
            get
            {
                return "User not found in database : " + userName;
            }
        }
    }
}
