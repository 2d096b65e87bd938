/*
 * Edits an existing phrase or creates a new one: startFunction must run first, since InitUIP
 * creates the control, loads child function M70 into its panel and binds the category combo that
 * later steps read. The phrase text and the completion flag are not held here but stored in the
 * child, and read or written by passing a FunctionArguments object through
 * NotifyEnvironmentChange. On apply, the fields of the phrase are filled from the combo and the
 * child, the phrase is handed to the calling function when a callback is required, and the tool
 * closes.
 */
using System;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.CybeTor.Framework;
using PrireRel.General;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Journal.UI.Phrases
{
    public class EditPhraseUIP : ToolContextUIPBase
    {
        /// <summary>
        /// Id returned by loadChildUIP for the hosted M70 function; every text and completion-flag
        /// exchange goes through it, so it is only valid after InitUIP.
        /// </summary>
        private Guid guidM70;

        private ctrlEditPhrase ctrl;
        /// <summary>
        /// Null until a phrase is passed in or OnSaveClick creates one; its null state is what
        /// tells create from edit.
        /// </summary>
        private PhraseObject _objPhrase = null;
        private PhraseCategoryObject _selectedCategory = null;

        public EditPhraseUIP()
        {
            FunctionID = "M71_1";
            FunctionName = "Ændre frase";
            this.setWrappingContext(enumUIPContext.Tool);
        }

        /// <summary>
        /// Starting without arguments always ends in an ArgumentException after the base start,
        /// because the category and phrase come from the arguments.
        /// </summary>
        public override void startFunction()
        {
            base.startFunction();
            throw new ArgumentException("M71_1 requires argumrnts to start");
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            if (args.Contains("phraseObject"))
            {
                this.objPhrase = args["phraseObject"] as PhraseObject;
            }

            this.InitUIP();

            // -1 marks "no category chosen yet"; a phrase being edited wins over a category passed
            // by the caller.
            int selectedCategoryID = (objPhrase != null) ? this.objPhrase.PhraseCategoryId : -1;

            var selectedCategory = args["phraseCategoryObject"] as PhraseCategoryObject;
            // Example: a new phrase started with a category whose id is 3 selects 3; a phrase in
            // category 5 selects 5 whatever category is passed.
            if (selectedCategory != null && selectedCategoryID == -1)
            {
                selectedCategoryID = selectedCategory.PhraseCategoryId;
            }

            // If no id is found, the first category is taken, so a non-empty combo always ends
            // with a selection.
            if (selectedCategoryID > -1)
            {
                this.SelectComboboxItem(selectedCategoryID);
            }
            else if (this.ctrl.cmbCategories.Items.Count > 0)
            {
                this.ctrl.cmbCategories.SelectedIndex = 0;
            }

            // Read directly rather than left to SelectedIndexChanged, so the field matches the
            // combo even when no selection change was raised.
            SelectedCategory = ctrl.cmbCategories.SelectedItem as PhraseCategoryObject;

            if (objPhrase != null)
            {
                // Pushed into the child only after InitUIP has loaded it.
                SetPhraseText(objPhrase.PhraseText);
                AssignCompletionStatus = objPhrase.AssignCompletionStatus;
            }
        }

        /// <summary>
        /// If no item has the id, the selection stays as Bind left it.
        /// </summary>
        private void SelectComboboxItem(int phraseCategoryID)
        {
            foreach (PhraseCategoryObject tmpCategory in this.ctrl.cmbCategories.Items)
            {
                if (tmpCategory.PhraseCategoryId == phraseCategoryID)
                {
                    this.ctrl.cmbCategories.SelectedItem = tmpCategory;
                    break;
                }
            }
        }

        private void InitUIP()
        {
            ctrl = new ctrlEditPhrase();
            this.MainControl = ctrl;

            // Load M70
            this.guidM70 = this.loadChildUIP(ctrl.PanelM70, "M70", "enabled", true, "hidebuttons", true, "maxLength", 7000);

            // Assign menu events
            this.MenuItemApply.Click += new EventHandler(this.OnSaveClick);
            // Only Apply and Cancel are used; the OK item is dropped.
            this.MenuItemOK = null;
            this.MenuItemCancel.Click += new EventHandler(OnCancelClick);

            DataList ctrDataList;
            // Dentists get their list from JournalHelper; other users get the categories whose
            // dentistId equals their own user id.
            if (this.IsCurrentUserDentist())
            {
                ctrDataList = JournalHelper.GetPhraseCategories(this.LoggedUserProfile.UserId);
            }
            else
            {
                var dataFilter = new SingleFieldFilter("dentistId", this.LoggedUserProfile.UserId.ToString());
                ctrDataList = PrireRel.CybeTor.Data.DataManagerFactory.PhraseCategoryDataManager.GetDataList(dataFilter);
            }

            this.ctrl.cmbCategories.Bind(ctrDataList, "PhraseCategoryText");
           
            // Attached after Bind, so binding the list does not go through the handler; later user
            // choices keep SelectedCategory current.
            this.ctrl.cmbCategories.SelectedIndexChanged += new System.EventHandler(this.cmbCategories_SelectedIndexChanged);

            // The child's dynamic menu items are copied onto this tool, except the one named
            // "&Fraser".
            foreach (ICommand menu in ((IPatientContextUIP)UIController.GetUIP(this.guidM70)).DynamicMenu)
            {
                if (menu.Name != "&Fraser")
                {
                    AddDynamicMenuItem(menu);
                }
            }
        }

        private bool IsCurrentUserDentist()
        {
            return this.LoggedUserProfile.IsInRole(PrireRel.CybeTor.Framework.enumUserRoles.Dentist);
        }

        private void OnCancelClick(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Gives a new phrase a SortOrder equal to the number of phrases already in its category;
        /// e.g. a category holding 4 phrases gives 4, placing it after the existing ones if they
        /// run 0 to 3.
        /// </summary>
        private static int GetPhrasesCount(PhraseCategoryObject category)
        {
            var filter = new SingleFieldFilter("phraseCategoryID", category.PhraseCategoryId.ToString());
            return DataManagerFactory.PhraseDataManager.GetDataList(filter).Count;
        }

        private void cmbCategories_SelectedIndexChanged(object sender, EventArgs e)
        {
            SelectedCategory = ctrl.cmbCategories.SelectedItem as PhraseCategoryObject;
        }

        private void OnSaveClick(object sender, EventArgs e)
        {
            if (objPhrase == null)
            {
                this.objPhrase = new PhraseObject();
                // SelectedCategory must be set here; an empty combo leaves it null.
                this.objPhrase.SortOrder = GetPhrasesCount(SelectedCategory);
            }
            this.objPhrase.PhraseCategoryId = SelectedCategory.PhraseCategoryId;
            // Every apply stamps the modification time and user, for new and edited phrases alike.
            this.objPhrase.LastModifiedDate = DateTime.Now;
            this.objPhrase.LastModifiedBy = this.LoggedUserProfile.UserId;
            this.objPhrase.PhraseText = this.GetPhraseText();
            this.objPhrase.AssignCompletionStatus = AssignCompletionStatus;

            // The phrase goes back to the caller in "phraseObject"; the tool closes in both cases.
            if (IsCallbackRequired)
            {
                // The funcion has been started by another UIP.
                // Callback it.
                FunctionArguments args = new FunctionArguments();
                args["phraseObject"] = this.objPhrase;

                FunctionCompleteEventArgs ex = new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful, args);
                OnFunctionCompletion(this, ex);
            }

            this.Close();
        }

        /// <summary>
        /// Loads the child UIP.
        /// </summary>
        /// <param name="viewPort">The ViewPort.</param>
        /// <param name="funcId">The FuncId.</param>
        /// <param name="args">The args.</param>
        private Guid loadChildUIP(ScrollableControl viewPort, string funcId, params object[] args)
        {
            LaunchFunctionEventAgrs lfArgs = new LaunchFunctionEventAgrs(funcId, false, null, null);

            lfArgs.ViewPort = viewPort;
            for (int i = 0; i < args.Length; i = i + 2)
            {
                lfArgs.FuncArgs[(string)args[i]] = args[i + 1];
            }
            OnFunctionLaunchRequest(this, lfArgs);
            return lfArgs.LaunchedGuid;
        }

        public PhraseObject objPhrase
        {
            get { return _objPhrase; }
            set { _objPhrase = value; }
        }

        public PhraseCategoryObject SelectedCategory 
        {
            get {return _selectedCategory;}
            set {_selectedCategory = value;}
        }

        /// <summary>
        /// The child writes its current text into the "inputText" entry of the same arguments
        /// object; anything that is not a string comes back as null.
        /// </summary>
        private string GetPhraseText()
        {
            FunctionArguments args = new FunctionArguments();
            args["enabled"] = true;
            args["hidebuttons"] = true;
            args["inputText"] = "";

            GetChildProcess(this.guidM70).NotifyEnvironmentChange(args);
            
            string inputText = args["inputText"] as string;

            return inputText;
        }

        private void SetPhraseText(string s)
        {
            FunctionArguments args = new FunctionArguments();
            args["enabled"] = true;
            args["hidebuttons"] = true;
            args["inputText"] = s;

            GetChildProcess(this.guidM70).NotifyEnvironmentChange(args);
        }

        private bool AssignCompletionStatus
        {
            get
            {
                FunctionArguments args = new FunctionArguments();
                args["enabled"] = true;
                args["hidebuttons"] = true;

                GetChildProcess(this.guidM70).NotifyEnvironmentChange(args);

                // A missing or null entry counts as false.
                return args["assignCompletionStatus"] != null && (bool)(args["assignCompletionStatus"]);
            }
            set
            {
                FunctionArguments args = new FunctionArguments();
                args["enabled"] = true;
                args["hidebuttons"] = true;
                args["assignCompletionStatus"] = value;

                GetChildProcess(this.guidM70).NotifyEnvironmentChange(args);
            }
        }    
    }
}
