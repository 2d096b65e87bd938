using System;
using PrireRel.General;
using log4net;
using System.Reflection;
using PrireRel.CybeTor.Data;
using PrireRel.Journal;

namespace PrireRel.CybeTor.Journal.BM.Model
{
    /// <summary>
    /// Records who signed or approved an item and when. The dentist for UserId is looked up lazily
    /// and cached.
    /// </summary>
    public class SignOff
    {

        private int userId;
        private DateTime date;
        private DentistObject dentist;

        /// <summary>
        /// Timestamp for when the item got signed or approved.
        /// </summary>
        public DateTime Date
        {
            get { return this.date; }
            set { this.date = value; }
        }

        /// <summary>
        /// User id of the user who signed the item.
        /// </summary>
        public int UserId
        {
            get { return this.userId; }
            set
            {
                this.userId = value;
                // Drops the cached dentist so that Name, Initials and JobTitle look up the new
                // user.
                this.dentist = null;
            }
        }

        /// <summary>
        /// Private helper method that will retrieve
        /// the dentist associated with the 
        /// UserId
        /// </summary>
        private void resolveDentist()
        {
            // The user id is looked up as a string. An unknown id throws ArgumentException, and
            // each later read tries the lookup again.
            if (this.dentist == null)
            {
                DentistObject dentist = (DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(this.userId.ToString());
                if (dentist == null)
                {
                    Exception ex = new ArgumentException("Bruger er ikke kendt " + this.userId);
                    log.Error("UserId does not resolve to a known dentist. : " + this.UserId, ex);
                    throw ex;
                }
                this.dentist = dentist;
            }
        }

        /// <summary>
        /// Name of the dentist
        /// </summary>
        public string Name
        {
            get
            {
                this.resolveDentist();
                return this.dentist.Name;
            }
        }


        /// <summary>
        /// User initials
        /// </summary>
        public string Initials
        {
            get
            {
                this.resolveDentist();
                return this.dentist.Initials;
            }
        }

        /// <summary>
        /// Job-type of the dentist in textual
        /// </summary>
        public string JobTitle
        {
            get
            {
                this.resolveDentist();
                return this.dentist.JobTitle;
            }
        }


        public override string ToString()
        {
            string ret = this.GetType().Name + " : Date " + this.Date.ToString("dd-MM-yyyy hh:mm:ss") + " ; By : " + this.UserId;
            // ToString throws for an unknown user id. That includes the status ToString, which
            // concatenates Documented and Decided.
            this.resolveDentist();
            if (this.dentist != null)
                ret += " (Dentist: " + this.dentist + " )";
            return ret;
        }

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);


    }
}
