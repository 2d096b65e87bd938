/*
 * Extends the patient context with one journal result being worked on. startFunction runs the
 * patient setup first, then takes the intervention (SchemaContainer) and the result item from the
 * arguments. The result item's status feeds the approval, author and date information and the page
 * title, and replacing it raises CurrentResultItemChanged. Close and Approve commands are added,
 * with Approve hidden at start.
 */
using System;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Framework
{
    public abstract class PatientJournalContextUIPBase : PatientContextUIPBase, IPatientJournalContextUIP
    {
        #region MemberVars
        /// <summary>
        /// These texts are joined into PageTitle for the approved and dirty states; the not-dirty
        /// text is empty.
        /// </summary>
        private string _strApprovedText;
        private string _strNotApprovedText;
        private string _strDirtyText;
        private string _strNotDirtyText;
        private PrireRel.CybeTor.Journal.BM.Model.ResultItem __objResultItem;
        #endregion

        #region Static Definitions
        /// <summary>
        /// Argument keys read by startFunction, available to subclasses when they build arguments.
        /// </summary>
        protected const string CONST_INTERVENTION_OBJECT_KEY = "interventionItem";
        protected const string CONST_SCHEMA_SKSCODE_KEY = "schemaSKSCode";
        protected const string CONST_RESULT_ITEM_KEY = "resultItem";
        #endregion

        #region Events
        public event EventHandler ApproveSatusChanged;
        public event System.EventHandler CurrentResultItemChanged;
        #endregion

        #region Constructors
        public PatientJournalContextUIPBase()
        {
            this._strApprovedText = "Godkendt";
            this._strNotApprovedText = "Ikke godkendt";
            this._strDirtyText = "(rettet)";
            this._strNotDirtyText = "";
            this.MenuItemClose = new CommandBase("&Luk");
            this.MenuItemApprove = new CommandBase("God&kend");
            //Hide the admin item, until needed
            this.MenuItemApprove.Visible = false;

            //Make sure any changes to these manus are reflected in the frmMainFramework.RemoveAccelleratorKeysFromMenu!
            if (this.MenuItemSave.Text.IndexOf('&') < 0)
            {
                // Adds an accelerator only when the inherited Save text has none, so an existing
                // one is kept.
                this.MenuItemSave.Text = "&Gem";
            }

            this.setWrappingContext(enumUIPContext.PatientJournal);
        }
        #endregion

        #region Unmanaged functions
        /// <summary>
        /// The cast selects the argument overload, which then runs with no arguments. That leaves
        /// the patient commands disabled unless PatientObject was set beforehand.
        /// </summary>
        public override void startFunction()
        {
            //In the base stuff, we do not have a base function with the patient journal context
            startFunction((FunctionArguments)null);
        }///End: startFunction(..)

        /// <param name="args">FunctionArguments object containing functions</param>
        public override void startFunction(FunctionArguments args)
        {
            //When getting here, the call-stack is like this:
            // BlankContextUIPBase.startFunction()
            // BlankContextUIPBase.startFunction(args)
            //This calls our versions of the functions:
            // PatientContextUIPBase.startFunction()
            // PatientContextUIPBase.startFunction(args)
            //Which in turn calls the base class with the same names
            // whcich calls our versions of the functions:
            // PatientJournalContextUIPBase.startFunction()
            // PatientJournalContextUIPBase.startFunction(args)
            //Which in turn call the base classes with the same names.
            base.startFunction(args);

            // Both keys are optional; a missing key leaves the matching property unchanged.
            if (args != null)
            {
                if (args.Contains(CONST_INTERVENTION_OBJECT_KEY))
                {
                    this.SchemaContainer = (PrireRel.CybeTor.Journal.BM.Model.InterventionItem)args[CONST_INTERVENTION_OBJECT_KEY];
                }

                if (args.Contains(CONST_RESULT_ITEM_KEY))
                {
                    // Setting this through the property raises CurrentResultItemChanged.
                    this.CurrentResultItem = (PrireRel.CybeTor.Journal.BM.Model.ResultItem)args[CONST_RESULT_ITEM_KEY];
                }
            }

        }///End: startFunction(..)
        #endregion

        #region Properties
        public ICommand MenuItemClose { get; private set; }

        public ICommand MenuItemApprove { get; private set; }


        /// <summary>
        /// Returns false when there is no current result item.
        /// </summary>
        public virtual bool IsApproved
        {
            get
            {
                return CurrentResultItem?.Status.isApproved ?? false;
            }
        }///End: IsApproved

        /// <summary>
        /// The InterventioneItem/Schema that holds the CurrentResultItem.
        /// </summary>
        public PrireRel.CybeTor.Journal.BM.Model.InterventionItem SchemaContainer { get; private set; }

        public PrireRel.CybeTor.Journal.BM.Model.ResultItem CurrentResultItem
        {
            get { return __objResultItem; }
            set
            {
                // The event is raised on every assignment, including the same item or null.
                __objResultItem = value;
                OnCurrentResultItemChanged(this, new System.EventArgs());
            }
        }

        public string SchemaSKSCode
        {
            get
            {
                // Returns an empty string when no result item is set.
                return CurrentResultItem?.SKSCode ?? "";
            }
        }
        #endregion
        #region IPageInfoProvider Members

        /// <summary>
        /// Example: with FunctionName "Skema", an approved and dirty result gives "Skema - Godkendt
        /// (rettet)". A result that is not approved and clean gives "Skema - Ikke godkendt " with a
        /// trailing space, since the not-dirty text is empty.
        /// </summary>
        public string PageTitle
        {
            get
            {
                string title = this.FunctionName + " - ";

                if (this.IsApproved)
                {
                    title += _strApprovedText;
                }
                else
                {
                    title += _strNotApprovedText;
                }

                if (this.IsDirty)
                {
                    title = title + " " + _strDirtyText;
                }
                else
                {
                    title = title + " " + _strNotDirtyText;
                }
                return title;
            }
        }

        public virtual String InfoComments
        {
            // Returns null when no result item is set, and InfoBehandler below behaves the same
            // way.
            get { return CurrentResultItem?.Status.Note; }
        }

        public virtual String InfoBehandler
        {
            get { return CurrentResultItem?.Status.Documented.Initials; }
        }

        public virtual String InfoApprovedBy
        {
            // Empty when the result is not approved or there is no result item; otherwise it holds
            // the deciding user's initials.
            get { return (IsApproved ? CurrentResultItem?.Status.Decided.Initials : null) ?? ""; }
        }
        /// <summary>
        /// Falls back to the current time when there is no result item, and InfoApprovedDate does
        /// the same.
        /// </summary>
        public virtual DateTime InfoCorrectedDate
        {
            get { return CurrentResultItem?.Status.Documented.Date ?? DateTime.Now; }
        }
        public virtual DateTime InfoApprovedDate
        {
            get { return CurrentResultItem?.Status.Decided.Date ?? DateTime.Now; }
        }

        /// <summary>
        /// Lets subclasses raise ApproveSatusChanged; with no subscribers, nothing happens.
        /// </summary>
        protected void OnApproveSatusChanged(object sender, EventArgs args)
        {
            if (ApproveSatusChanged != null)
                ApproveSatusChanged(sender, args);
        }

        protected void OnCurrentResultItemChanged(object sender, System.EventArgs args)
        {
            if (CurrentResultItemChanged != null)
                CurrentResultItemChanged(sender, args);
        }

        /// <summary>
        /// Plain flags with no logic here, false by default.
        /// </summary>
        public bool HideJournalVersionInfo { get; set; }

        public bool HideApprovedInfoFooter { get; set; }
        #endregion        
    }
}
