using System;
using log4net;
using System.Reflection;

namespace PrireRel.CybeTor.Journal.BM.Model
{
    /// <summary>
    /// Base class for shared behaviour of journal item status objects.
    /// </summary>
    public class BaseStatusItem
    {
        /// <summary>
        /// Triggered before a status attribute changes
        /// </summary>
        internal event EventHandler StatusChanging;

        /// <summary>
        /// Triggered after a status attribute has changed
        /// </summary>
        internal event EventHandler StatusChanged;

        /// <summary>
        /// An event triggered when an item / service has approval
        /// </summary>
        public event EventHandler StatusApproved;



        internal int replacesId = -1;

        /// <summary>
        /// A negative value means no context has been assigned yet.
        /// </summary>
        private int contextId = -1;
        private SignOff documented;
        private SignOff decided;
        private JournalBaseItem item;
        private string note;

        private string sksCode;
        private PrireRel.Journal.JournalSymbolObject symbol;
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Triggered when the ContextId has changed for the first time.
        /// </summary>
        internal event EventHandler ContextIdChanged;

        /// <summary>
        /// Creates the status for the given journal item
        /// </summary>
        internal BaseStatusItem(JournalBaseItem item)
        {
            // The item is fixed here. Only copyStatus assigns it again, on the target of a copy.
            this.item = item;
        }

        /// <summary>
        /// The journal item this status item point to
        /// </summary>
        public JournalBaseItem Item
        {
            get { return this.item; }
        }


        /// <summary>
        /// Internal method used to setup documentation object
        /// </summary>
        internal void setDocumented(DateTime documentedDate, int documentedBy)
        {
            // Unlike Document, this overwrites any existing sign-off and raises no events. It is
            // meant for loading and copying.
            SignOff newSigner = new SignOff();
            newSigner.Date = documentedDate;
            newSigner.UserId = documentedBy;
            this.documented = newSigner;
        }

        /// <summary>
        /// Internal method used by constructors to set the decision as they cannot use any other
        /// methods.
        /// </summary>
        internal void setApproved(DateTime approvedDate, int approvedBy)
        {
            // Overwrites any existing decision and does not raise StatusApproved.
            SignOff newSigner = new SignOff();
            newSigner.Date = approvedDate;
            newSigner.UserId = approvedBy;
            this.decided = newSigner;
        }

        public SignOff Decided
        {
            get { return this.decided; }
        }

        public SignOff Documented
        {
            get
            {
                return this.documented;
            }
        }

        /// <summary>
        /// Method called by internals to trigger the ContextIdChanged event
        /// </summary>
        public virtual void OnContextIdChanged()
        {
            if (this.ContextIdChanged != null)
            {
                if (log.IsDebugEnabled)
                    log.Debug("Raising context id changed event for " + this);
                this.ContextIdChanged(this, null);
            }
        }

        /// <summary>
        /// Method called by internals to trigger StatusChanging
        /// </summary>
        public virtual void OnStatusChanging()
        {
            if (this.StatusChanging != null)
            {
                if (log.IsDebugEnabled)
                    log.Debug("Raising status changing event");
                this.StatusChanging(this, null);
            }
        }

        /// <summary>
        /// Method called by internals to trigger the StatusChanged event
        /// </summary>
        public virtual void OnStatusChanged()
        {
            if (this.StatusChanged != null)
            {
                if (log.IsDebugEnabled)
                    log.Debug("Raising status changed event");
                this.StatusChanged(this, null);
            }
        }

        /// <summary>
        /// Method called by internals to trigger the StatusApproved event
        /// </summary>
        public virtual void OnStatusApproved()
        {
            if (this.StatusApproved != null)
            {
                if (log.IsDebugEnabled)
                    log.Debug("Raising status changing event");
                this.StatusApproved(this, null);
            }
        }

        /// <summary>
        /// dentistId of the user who documented this item
        /// </summary>
        public void Document(int documenterId)
        {
            // A documenter can be set only once; a second call throws ArgumentException. The date
            // is local DateTime.Now, and no StatusChanging or StatusChanged event is raised.
            if (this.Documented != null)
            {
                log.Warn("Attempt to change Documentor of status item detected. Status : " + this + " Item : " + this.Item);
                throw new ArgumentException("Dokumenteret Af er allerede sat");
            }
            this.documented = new SignOff();
            this.documented.UserId = documenterId;
            this.documented.Date = DateTime.Now;
        }

        /// <summary>
        /// Approve or decide to use this item
        /// </summary>
        /// <param name="approverId">id of the dentist or other user who approved the data</param>
        public void Approve(int approverId)
        {
            // Approval can be given only once until ClearDecided is called. Building the message
            // reads the earlier approver's Name, which throws SignOff's own ArgumentException if
            // that user id is unknown.
            if (this.Decided != null)
            {
                log.Error("This object was already approved by  " + this.decided.Name + " d. " + this.decided.Date);
                throw new ArgumentException("Dette element er allerede godkendt af " + this.decided.Name + " d. " + this.decided.Date);
            }

            this.decided = new SignOff();
            this.decided.UserId = approverId;
            this.decided.Date = DateTime.Now;

            // Raised after decided is set, so handlers already see isApproved as true.
            this.OnStatusApproved();
        }

        /// <summary>
        /// Tells us if the object currently has approval or not. 
        /// </summary>
        public bool isApproved
        {
            get
            {
                return this.decided != null;
            }
        }


        /// <summary>
        /// SKSCode associated with this object.
        /// </summary>
        public string SKScode
        {
            get { return this.sksCode; }
            // The events fire even when the value does not change. StatusChanging comes before the
            // update and StatusChanged after it.
            set
            {
                if (log.IsDebugEnabled)
                    log.Debug("Setting SKSCode to " + value);
                this.OnStatusChanging();
                // Dropping the cached symbol makes Term and Abbrivation look up the new code.
                this.symbol = null;
                this.sksCode = value;
                this.OnStatusChanged();
            }
        }

        public override string ToString()
        {
            string ret = this.GetType().Name + " : ContextId " + this.ContextId + "; SKSKode : " + this.sksCode;
            if (this.symbol != null)
                ret += " ; " + this.symbol.Term;
            ret += " Documented : " + this.Documented + " Decided : " + this.Decided + " ; isApproved : " + this.isApproved;
            return ret;
        }



        /// <summary>
        /// Removes the approval without raising any event, which lets Approve succeed again.
        /// </summary>
        internal void ClearDecided()
        {
            this.decided = null;
        }

        public string Note
        {
            get { return this.note; }
            set
            {
                this.OnStatusChanging();
                this.note = value;
                this.OnStatusChanged();
            }
        }


        /// <summary>
        /// Returns the abrievation for the current SKSCode
        /// </summary>
        public string Abbrivation
        {
            // Throws ArgumentNullException when no symbol resolves for the code. A null short name
            // is returned as "".
            get
            {


                this.resolveSymbol();

                if (this.symbol == null)
                {
                    log.Error("Symbol is NULL in Abbrivation. How can this be?  SKSCode : " + this.sksCode);
                    throw new ArgumentNullException("symbol", "Symbol for " + this.sksCode + " er tomt.");
                }

                return this.symbol.Shortname ?? "";

            }
        }

        /// <summary>
        /// Returns the term for the current SKSCode 
        /// </summary>
        public string Term
        {
            get
            {
                this.resolveSymbol();

                if (this.symbol == null)
                {
                    log.Error("Symbol is NULL in Term. How can this be?  SKSCode : " + this.sksCode);
                    throw new ArgumentNullException("symbol", "Symbol for " + this.sksCode + " er tomt.");
                }
                return this.symbol.Term ?? "";
            }
        }

        /// <summary>
        /// retrieves the symbol object associated with the SKSCode.
        /// </summary>
        private void resolveSymbol()
        {
            // A resolved symbol is cached. A failed lookup leaves it null, so the next call tries
            // again.
            if (this.symbol != null)
                return;
            if (PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager != null)
                this.symbol = PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager.Symbols[this.SKScode];
            else
                log.Warn("JournalEntryManager was NULL. unable to resolve symbol");
            if (this.symbol == null)
                log.Warn("Symbol not found for code " + this.SKScode);
        }

        /// <summary>
        /// Id of the diagnose in the current journal entry.
        /// </summary>
        public int ContextId
        {
            get { return this.contextId; }
            set
            {
                int old = this.contextId;
                this.contextId = value;

                // The event fires on every assignment made while the old value is negative, even
                // if the new value is negative too. Once the value is non-negative, later changes
                // raise nothing.
                if (old < 0)
                {
                    this.OnContextIdChanged();
                }
            }
        }

        /// <summary>
        /// Creates a new instance of this subclass.
        /// </summary>
        /// <returns>a new instance of this subclass</returns>
        protected virtual BaseStatusItem newInstance()
        {
            return new BaseStatusItem(this.Item);
        }

        /// <summary>
        /// newInstance creates the same subclass, and copyStatus then fills it.
        /// </summary>
        public BaseStatusItem newCopy()
        {
            BaseStatusItem newCopy = this.newInstance();
            this.copyStatus(newCopy);
            return newCopy;

        }

        public virtual void copyStatus(BaseStatusItem ni)
        {

            // These setters raise StatusChanging and StatusChanged on the copy. A fresh copy still
            // has ContextId -1, so it also raises ContextIdChanged.
            ni.SKScode = this.SKScode;
            ni.ContextId = this.ContextId;
            ni.item = this.item;
            ni.Note = this.Note;
            // Documented must be set before copying, because it is dereferenced here.
            ni.setDocumented(this.Documented.Date, this.Documented.UserId);
            // Approval is copied only when present. An unapproved source leaves the target's
            // decision as it was.
            if (this.isApproved)
            {
                ni.setApproved(this.Decided.Date, this.Decided.UserId);
            }
        }


    }
}
