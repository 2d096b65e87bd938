/*
 * Holds process-wide state in static members: the current user, the current decider, the shared
 * resource pool, a running flag and the error dialog type. TMCUser and TMCApprover are aliases for
 * CurrentUser and CurrentDecider, and both getters create an empty User on first read. The user
 * setter moves the UserLoggedIn subscription from the old instance to the new one, so a login on
 * the current User is raised again as the static UserLoggedIn event. The decider setter raises
 * CurrentDeciderChanged only when the user id changes.
 */
using System;
using System.Reflection;
using log4net;

using PrireRel.Configuration;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.ServerInterface;
using PrireRel.General;
using PrireRel.Framework;
using PrireRel.Framework.Exceptions;
using PrireRel.Framework.dk.aldetix.www;

namespace PrireRel.Framework
{
	/// <summary>
	/// Summary description for Statics.
	/// </summary>
	public struct Statics
	{
        private static User currentUser;
        private static User currentDecider;

        public delegate void UserLoggedInEventHandler(User User);
        public static event UserLoggedInEventHandler UserLoggedIn;

        public delegate void CurrentDeciderChangedEventHandler(User User);
        public static event CurrentDeciderChangedEventHandler CurrentDeciderChanged;

        /// <summary>
        /// Instance method on the struct that only sets the static running flag.
        /// </summary>
        public void Init()
        {
            TMCIsRunning = true;
        }
		#region StaticMembers
		
		/// <summary>
		/// Starts as a plain AbstractResourcePool, and every dialog in MessageHandler reads its
		/// text through the instance stored here.
		/// </summary>
		public static AbstractResourcePool TMCResourcePool = new AbstractResourcePool();

        public static bool TMCIsRunning = false;

        /// <summary>
        /// The error dialog the ErrorHandler shows, set by the program at start: a Form with a
        /// constructor taking the ErrorWrapper.
        /// </summary>
        public static Type FormErrorType;


        #endregion

        #region Properties
        public static User TMCUser
        {
            get { return CurrentUser; }
            set { CurrentUser = value; }
        }

        public static User CurrentUser
        {
            get
            {
                if (currentUser == null)
                {
                    // Goes through the setter instead of the field so the new User gets its
                    // UserLoggedIn handler attached.
                    TMCUser = new User();
                }
                return currentUser;
            }
            set
            {
                if (currentUser != null)
                {
                    // Detaching first keeps a single subscription per instance, even when the same
                    // User is assigned again.
                    currentUser.UserLoggedIn -= new User.UserLoggedInEventHandler(user_UserLoggedIn);
                }
                currentUser = value;
                currentUser.UserLoggedIn += new User.UserLoggedInEventHandler(user_UserLoggedIn);
            }
        }

        private static void user_UserLoggedIn()
        {
            if (UserLoggedIn != null)
            {
                // Passes the user stored at the moment of the event, read through the lazy getter.
                UserLoggedIn(TMCUser);
            }
        }

        public static User CurrentDecider
        {
            get
            {
                if (currentDecider == null)
                {
                    currentDecider = new User();
                }
                return currentDecider;
            }
            set
            {
                //If the user we're trying to set the CurrentDecider to is the same as the current, we don't
                //want to perfom a full re-render of the form.
                if (currentDecider != null && value != null && value.UserId.Equals(currentDecider.UserId))
                {
                    currentDecider = value;
                }
                else 
                {
                    currentDecider = value;            
                    if (CurrentDeciderChanged != null)
                    {
                        // Raised for any change of id, including assigning null; replacing decider
                        // id 5 with another id 5 raises nothing, while id 8 does.
                        CurrentDeciderChanged(value);
                    }
                }
            }
        }

        public static User TMCApprover
        {
            get { return CurrentDecider; }
            set { CurrentDecider = value; }
        }

        #endregion

        //the Logger for this static class
        private static readonly ILog log =
            LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
