/*
 * Builds an editable epicrisis letter in a rich text box from the DiagnoseItem list and the
 * patient passed in the function arguments, then stores it as RTF in the WebDAV document store and
 * can also send it on. startFunction(args) reads both arguments, creates the control and its menu
 * commands, and calls GenerateContent last. GenerateContent writes a header and the patient data.
 * It adds one numbered block per approved diagnosis through BodyContent and its section helpers,
 * then bolds the section titles. The department name comes from walking the first diagnosis up its
 * ParentDiagnose chain. Save and Send share SaveAndSend, and the Phrases command runs function M71
 * and pastes the phrase it returns at the caret.
 */
using System;
using System.Collections;
using System.Data;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.General;
using PrireRel.Framework;
using PrireRel.Interfaces;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.DocumentStore.UI;
using PrireRel.CybeTor.Journal.UI;
using Statics = PrireRel.CybeTor.Framework.Statics;
using Clipboard = System.Windows.Forms.Clipboard;

namespace PrireRel.CybeTor.Journal.UI.Epicrise
{
    /// <summary>
    /// Summary description for EpicriseUIP.
    /// </summary>
    public class EpicriseUIP : ToolContextUIPBase
    {
        /// <summary>
        /// Created in startFunction. It is null before that call, so OnUIPActivated and the menu
        /// handlers depend on startFunction having run.
        /// </summary>
        private ctrlEpicriseUI ctrl;
        IPatient patient;
        /// <summary>
        /// Replaced by the list passed as "diagnoses". GenerateContent reads element 0, so the list
        /// must hold at least one item.
        /// </summary>
        private ArrayList diagnoses = new ArrayList();
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Passed to the WebDav uploader in SaveAndSend.
        /// </summary>
        private readonly ServerLogManager ServerLogManager = DataManagerFactory.ServerLogDataManager;

        /// <summary>
        /// Two-digit day and month and a four-digit year, separated by hyphens. Used for every date
        /// in the body except the treatment-period line, which uses the short date format of the
        /// current culture.
        /// </summary>
        private const string CONST_DATEFORMAT = "dd-MM-yyyy";

        #region MenuItems
        /// <summary>
        /// All of these are created and wired in startFunction(args).
        /// </summary>
        CommandBase MenuItemSave;
        CommandBase MenuItemPrint;
        CommandBase MenuItemClose;
        CommandBase MenuItemSend;
        CommandBase MenuItemPhrases;
        #endregion


        /// <summary>
        /// Sets only the function id and name. Everything else is set up in startFunction(args).
        /// </summary>
        public EpicriseUIP()
        {
            FunctionID = "M573";
            FunctionName = "Epikrise";
        }

        public override void startFunction()
        {
           // This function needs its diagnoses and patient, so only the overload that takes
           // arguments can start it.
           throw new System.NotSupportedException("M573:Epicrise can not be invoked without initial arguments.");
        }

        public override void startFunction(FunctionArguments args)
        {

            // The base start runs first, before the arguments are read and the control is built.
            base.startFunction(args);
            setModalLevel(enumWindowModal.None);

            // The window title joins the upper-cased initials of the logged-in user, looked up by
            // user id, with the current date and time.
            this.FunctionName = "Epikrise " + 
                ((DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(LoggedUserProfile.UserId.ToString())).Initials.ToUpper() + 
                    " " + DateTime.Now.ToShortDateString() + " " + DateTime.Now.ToLongTimeString();

            // Contains checks only that the key is present. The stored value is cast as it is, and
            // a missing key stops the start with ArgumentNullException.
            if (args.Contains("diagnoses"))
                this.diagnoses = (ArrayList)(args["diagnoses"]);
            else
                throw new ArgumentNullException("diagnoses", "M573 expects 'diagnoses' to be passed in. But it was either null or not supplied.");

            if (args.Contains("patientObject"))
                this.patient = (IPatient)(args["patientObject"]);
            else
                throw new ArgumentNullException("patientObject", "M573 expects a patient object to be passed in. But it was either null or not supplied.");
            
            ctrl = new ctrlEpicriseUI();
            MainControl = ctrl;

            // Clears the inherited OK, Apply and Cancel commands, so only the commands added below
            // drive the function.
            MenuItemCancel = null;
            MenuItemApply = null;
            MenuItemOK = null;


            // Phrases is added here, and the other four commands are added together further down.
            // TabIndex 8 to 12 gives the tab order Phrases, Send, Save, Print, Close.
            MenuItemPhrases = new CommandBase("&Fraser");
            AddDynamicMenuItem(MenuItemPhrases);
            MenuItemPhrases.TabIndex = 8;
            MenuItemPhrases.Click += new EventHandler(buttonPhrases_Click);

            MenuItemSend = new CommandBase("&Send");
            MenuItemSend.TabIndex = 9;
            MenuItemSend.Click += new EventHandler(MenuItemSend_Click);

            MenuItemSave = new CommandBase("&Gem");
            MenuItemSave.TabIndex = 10;
            MenuItemSave.Click += new EventHandler(MenuItemSave_Click);

            MenuItemPrint = new CommandBase("&Udskriv");
            MenuItemPrint.TabIndex = 11;
            MenuItemPrint.Click += new EventHandler(MenuItemPrint_Click);

            MenuItemClose = new CommandBase("&Luk");
            MenuItemClose.TabIndex = 12;
            MenuItemClose.Click += new EventHandler(MenuItemClose_Click);



            AddDynamicMenuItem(MenuItemSend);
            AddDynamicMenuItem(MenuItemSave);
            AddDynamicMenuItem(MenuItemPrint);
            AddDynamicMenuItem(MenuItemClose);

            // Must come last, because it writes into ctrl and reads both patient and diagnoses.
            GenerateContent();
        }

        public override void OnUIPActivated()
        {
            base.OnUIPActivated();
            
            // Puts the caret in the letter as soon as the window becomes active.
            this.ctrl.richTextBoxEpicrisisText.Focus();
        }

        /// <summary>
        /// Add new line to message
        /// </summary>
        /// <param name="sb"></param>
        private void AddNewLine(StringBuilder sb)
        {
            // A bare "\n" keeps each offset in the built string equal to the character position in
            // the rich text box. BoldPhrases depends on this when it selects text by offsets taken
            // from the StringBuilder.
            sb.Append("\n");
        }

        /// <summary>
        /// Returns "" when there is no zip code, when no ZipObject matches, or when the lookup
        /// throws. An exception is logged as a warning and not passed on. Otherwise it returns the
        /// City of the first match.
        /// </summary>
        private String GetCityNameForZip(int? zip)
        {
            try
            {
                if (!zip.HasValue)
                    return "";
                // Filters the zip table on its "zipId" field, using the zip value as a string.
                var dataList = DataManagerFactory.ZipDataManager.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("zipId", zip.ToString()));
                if (dataList.Count == 0)
                    return "";
                else
                    return ((ZipObject)dataList.First).City;
            }
            catch (Exception ex)
            {
                log.Warn("error getting name by zip code", ex);
                return "";
            }
        }


        /// <summary>
        /// Geerate content in the text field
        /// </summary>
        private void GenerateContent()
        {

            // The first diagnosis decides the department for the whole letter. It may be null if
            // no ancestor is a journal item.
            DiagnoseItem di = GetDepartmentJournal((DiagnoseItem)diagnoses[0]);

            StringBuilder content = new StringBuilder();

            // Append start information
            content.Append("Udskriftsdato : ");
            content.Append(DateTime.Now.ToString(CONST_DATEFORMAT));
            AddNewLine(content);
            AddNewLine(content);
            if (di != null)
            {
                string jName;
                // The case-sensitive "> 0" test leaves a term that begins with "journal"
                // unchanged. Example: "Kirurgi journal" has "journal" at index 8, so characters 8
                // to 14 are removed and Trim gives "Kirurgi".
                if (di.Term != null && di.Term.IndexOf("journal") > 0)
                {
                    // Removes everything from the word "journal" to the end of the term.
                    jName = di.Term.Remove(di.Term.ToLower().IndexOf("journal"), di.Term.Length - di.Term.ToLower().IndexOf("journal")).Trim();
                }
                else
                {
                    jName = di.Term;
                }
                content.Append("Afdeling : " + jName);
            }
            else
            {
                content.Append("Afdeling : ");
            }
            AddNewLine(content);
            AddNewLine(content);
            AddNewLine(content);

            content.Append("Til den tandlæge, som fremover varetager behandlingen af:");
            AddNewLine(content);AddNewLine(content);
            content.Append("CPR : " + Formatter.MassageCPRString(patient.PersonCpr));
            AddNewLine(content);
            content.Append("Navn : " + patient.PersonFirstName + " " + patient.PersonLastName);

            AddNewLine(content);
            content.Append("Adresse : " + patient.PersonAddress);
            // ", zip city" is appended only when a zip exists. The city part may be empty if the
            // lookup fails.
            if (patient.PersonZip.HasValue)
            {
                content.Append(", ");
                content.Append(patient.PersonZip);
                content.Append(" ");
                content.Append(GetCityNameForZip(patient.PersonZip));
            }
            AddNewLine(content);
            AddNewLine(content);

            // With a journal, the period runs from the date its status was documented to today.
            // Without one, the start date is left blank for the dentist to fill in.
            if (di != null)
            {
                // When the journal status has no Documented value, the whole treatment-period line
                // is left out.
                if (di.Status.Documented != null)
                {
                    content.Append("Patienten har fra den ");
                    content.Append(di.Status.Documented.Date.ToShortDateString());
                    content.Append(" \t til den ");
                    content.Append(DateTime.Now.ToShortDateString());
                    content.Append("\t været i behandling her på afdelingen.");
                    AddNewLine(content);
                }
            }
            else
            {
                content.Append("Patienten har fra den \t til den ");
                content.Append(DateTime.Now.ToShortDateString());
                content.Append("\t været i behandling her på afdelingen.");
                AddNewLine(content);
            }
            AddNewLine(content);

            // This title must match an entry in BoldPhrases word for word, or it will not be
            // bolded.
            content.Append("Der er stillet følgende diagnoser:");    
            AddNewLine(content);
            AddNewLine(content);

            // Body of the content
            content.Append(BodyContent());
            AddNewLine(content);
            AddNewLine(content);
            content.Append("Med venlig hilsen");
            AddNewLine(content);
            AddNewLine(content);
            AddNewLine(content);

            content.Append("Tandlæge");

            // The text must be in the box before BoldPhrases can select ranges in it.
            this.ctrl.richTextBoxEpicrisisText.Text = content.ToString();

            // Positions are searched in the StringBuilder, which matches the box text character
            // for character because of the bare "\n" line breaks.
            this.BoldPhrases(content);

            // Get ready for edit
            ctrl.richTextBoxEpicrisisText.Select(0, 0);
        }

        /// <summary>
        /// Gen up title part
        /// </summary>
        /// <param name="content"></param>
        private void BoldPhrases(StringBuilder content)
        {
            // These strings are the section titles written by GenerateContent, BehandlingContent
            // and AdviceContent. Wording changed in one place but not the other silently loses the
            // bold.
            string[] phrases = new String[] { "Til den tandlæge, som fremover varetager behandlingen af:"
                                              , "Der er stillet følgende diagnoser:"
                                              , "Behandlingen har omfattet:"
                                              , "Patienten er herfra tilrådet følgende behandling:"};

            int pos = 0;
            // Bold some words
            for (int i = 0; i < phrases.Length; i++)
            {
                pos = 0;
                // Bolds every occurrence, including one inside a diagnosis or treatment term.
                // After each match the search restarts one character further on, and it ends when
                // IndexOf returns -1.
                while (pos > -1)
                {
                    pos = content.ToString().IndexOf(phrases[i],pos);
                    if (pos > -1)
                    {
                        this.ctrl.richTextBoxEpicrisisText.Select(pos, phrases[i].Length);
                        // The new Font takes the current selection font with its style set to Bold
                        // alone.
                        this.ctrl.richTextBoxEpicrisisText.SelectionFont = new Font(this.ctrl.richTextBoxEpicrisisText.SelectionFont, FontStyle.Bold);
                        pos++;
                    }
                }
            }
        }

        /// <summary>
        /// Generate body of the conent
        /// </summary>
        /// <returns></returns>
        private string BodyContent()
        {
            // Only diagnoses with an approved status are listed. The number counts listed items
            // only, so with three diagnoses where the second is not approved, the blocks are
            // numbered 1 and 2.
            StringBuilder content = new StringBuilder();

            int index = 1;
            // For each diagnose
            foreach (DiagnoseItem di in diagnoses)
            {
                if (di.Status != null && di.Status.isApproved)
                {
                    // Deagnose
                    content.Append(index); content.Append(".");
                    AddNewLine(content);
                    index++;

                    // Heading line: term, location, status term in brackets, then the status date.
                    content.Append(di.Term);
                    content.Append(" ");
                    content.Append(di.Location.Text);
                    content.Append(" (");
                    content.Append(di.Status.Term);
                    content.Append(")");
                    content.Append(" - ");
                    content.Append(di.Status.Documented.Date.ToString(CONST_DATEFORMAT));
                    AddNewLine(content);
                    AddNewLine(content);

                    // Notes
                    content.Append(DiagnoseNotes(di));

                    // Behandling
                    content.Append(BehandlingContent(di));

                    // Behandling - Notes
                    content.Append(BehandlingNotes(di));

                    // Advice
                    content.Append(AdviceContent(di));
                }
            }

            // One more blank line for over all content
            AddNewLine(content);

            return content.ToString();
        }

        /// <summary>
        /// Lists approved top-level interventions with status code "TMTABB10". Below each line come
        /// tab-indented lines for interventions whose ParentIntervention is that item.
        /// </summary>
        private string BehandlingContent(DiagnoseItem di)
        {
            StringBuilder content = new StringBuilder();

            bool anyFound = false;

            // Title
            content.Append("Behandlingen har omfattet:");
            AddNewLine(content);
            AddNewLine(content);

            // Interventions
            InterventionCollection interventions = di.Interventions;
            // The inner loop scans the same collection to find the children of each outer item.
            foreach (InterventionItem ii in di.Interventions)
            {
                // should be a master one
                if (ii.Status.SKScode == "TMTABB10" 
                    && ii.Status.isApproved 
                    && ii.ParentIntervention == null )
                {
                    // Behandling - Title part
                    content.Append(ii.Term);
                    content.Append(" ");
                    content.Append(ii.Location.Text);
                    content.Append(" (");
                    content.Append(ii.Status.Term);
                    content.Append(")");
                    content.Append(" - ");
                    content.Append(ii.Status.Documented.Date.ToString(CONST_DATEFORMAT));
                    AddNewLine(content);
                    anyFound = true;
                }

                // Find the sub one
                foreach (InterventionItem sub in interventions)
                {
                    // A child line uses the child's Term but the parent's location, status term
                    // and date. The test is on the parent's status, not the child's.
                    if (sub.ParentIntervention == ii
                        && ii.Status.SKScode == "TMTABB10"
                        && ii.Status.isApproved)
                    {
                        // Behandling - Title part
                        content.Append("\t");
                        content.Append(sub.Term);
                        content.Append(" ");
                        content.Append(ii.Location.Text);
                        content.Append(" (");
                        content.Append(ii.Status.Term);
                        content.Append(")");
                        content.Append(" - ");
                        content.Append(ii.Status.Documented.Date.ToString(CONST_DATEFORMAT));
                        AddNewLine(content);
                        anyFound = true;
                    }
                }
            }

            // An empty section still gets its title followed by "-".
            if (! anyFound )
            {
                content.Append("-");
                AddNewLine(content);
            }

            AddNewLine(content);

            return content.ToString();
        }

        /// <summary>
        /// When di.HasNotes is set, it writes the documented date and the note for each entry in
        /// statusHistory that has a non-empty Note. noNotes becomes true once a note is written,
        /// and "-" appears only if it stays false.
        /// </summary>
        private string DiagnoseNotes(DiagnoseItem di)
        {
            StringBuilder content = new StringBuilder();

            bool noNotes = false;

            // Title
            content.Append("Noter:");
            AddNewLine(content);


            if ( di.HasNotes)
            {
                // For each status
                foreach (DiagnoseStatusItem status in di.statusHistory)
                {
                    // There is note
                    if (!String.IsNullOrEmpty(status.Note))
                    {
                        content.Append(status.Documented.Date.ToString(CONST_DATEFORMAT));
                        AddNewLine(content);
                        content.Append(status.Note);
                        AddNewLine(content);
                        noNotes = true;
                    }
                }
            }

            if (!noNotes)
            {
                content.Append("-");
                AddNewLine(content);
            }

            AddNewLine(content);

            return content.ToString();
        }

        /// <summary>
        /// Picks the same approved top-level "TMTABB10" interventions as BehandlingContent. For
        /// each one with HasNotes, it writes the status date and note, then the date and note of
        /// each of its children that has notes.
        /// </summary>
        private string BehandlingNotes(DiagnoseItem di)
        {
            StringBuilder content = new StringBuilder();

            bool noNotes = false;
            // Title
            content.Append("Noter:");
            AddNewLine(content);

            InterventionCollection interventions = di.Interventions;

            // Interventions
            foreach (InterventionItem ii in di.Interventions)
            {
                // should be a master one
                if (ii.Status.SKScode == "TMTABB10" 
                    && ii.Status.isApproved 
                    && ii.ParentIntervention == null )
                {
                    if(ii.HasNotes)
                    {
                        // Behandling - Title part
                        content.Append(ii.Status.Documented.Date.ToString(CONST_DATEFORMAT));
                        AddNewLine(content);
                        content.Append(ii.Status.Note);
                        AddNewLine(content);
                        noNotes = true;
                    }
                }

                // Find the sub one
                foreach (InterventionItem item in interventions)
                {
                    // Unlike the child test in BehandlingContent, this one requires the parent to
                    // be top-level, and it uses the child's own date and note.
                    if (item.ParentIntervention == ii 
                        && ii.ParentIntervention == null
                        && ii.Status.SKScode == "TMTABB10"
                        && ii.Status.isApproved
                        && item.HasNotes)
                    {
                        // Behandling - Title part
                        content.Append(item.Status.Documented.Date.ToString(CONST_DATEFORMAT));
                        AddNewLine(content);
                        content.Append(item.Status.Note);
                        AddNewLine(content);
                        noNotes = true;
                    }
                }
            }

            if (!noNotes)
            {
                content.Append("-");
                AddNewLine(content);
            }

            AddNewLine(content);

            return content.ToString();
        }

        /// <summary>
        /// Lists interventions with status code "TMTABB03" or "TMTAB01", with no approval or
        /// top-level check. Each is followed by tab-indented lines for its children.
        /// </summary>
        private string AdviceContent(DiagnoseItem di)
        {
            StringBuilder content = new StringBuilder();

            bool anyFound = false;

            // Title
            content.Append("Patienten er herfra tilrådet følgende behandling:");
            AddNewLine(content);
            AddNewLine(content);
            

            // Advices
            InterventionCollection interventions = di.Interventions;
            foreach (InterventionItem ii in di.Interventions)
            {
                if (ii.Status.SKScode == "TMTABB03" ||
                    ii.Status.SKScode == "TMTAB01" )
                {
                    // Behandling - Title part
                    content.Append(ii.Term);
                    content.Append(" ");
                    content.Append(ii.Location.Text);
                    content.Append(" (");
                    content.Append(ii.Status.Term);
                    content.Append(")");
                    content.Append(" - ");
                    content.Append(ii.Status.Documented.Date.ToString(CONST_DATEFORMAT));
                    AddNewLine(content);
                    anyFound = true;
                }

                // Find the sub one
                foreach (InterventionItem sub in interventions)
                {
                    // Child lines use the child's Term with the parent's location, status term and
                    // date.
                    if (sub.ParentIntervention == ii)
                    {
                        if (ii.Status.SKScode == "TMTABB03" ||
                            ii.Status.SKScode == "TMTAB01")
                        {
                            // Behandling - Title part
                            content.Append("\t");
                            content.Append(sub.Term);
                            content.Append(" ");
                            content.Append(ii.Location.Text);
                            content.Append(" (");
                            content.Append(ii.Status.Term);
                            content.Append(")");
                            content.Append(" - ");
                            content.Append(ii.Status.Documented.Date.ToString(CONST_DATEFORMAT));
                            AddNewLine(content);
                            anyFound = true;
                        }
                    }
                }
            }

            if (! anyFound)
            {
                content.Append("-");
                AddNewLine(content);
            }

            AddNewLine(content);

            return content.ToString();
        }

        /// <summary>
        /// Get the departmentJournal
        /// </summary>
        /// <param name="di"></param>
        /// <returns></returns>
        private static DiagnoseItem GetDepartmentJournal(DiagnoseItem di)
        {
            if (di == null)
            {
                return null;
            }
            else if (di.SKSCode.ToUpper().StartsWith("TMTJOUR"))
            {
                return di;
            }
            else
            {
                return GetDepartmentJournal(di.ParentDiagnose);
            }
        }

        /// <summary>
        /// Save a copy
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void MenuItemSave_Click(object sender, EventArgs e)
        {
            // Stores the letter without sending it. The function then completes as Successful or
            // Failed.
            SaveAndSend(false);
        }

        /// <summary>
        /// Print the content
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void MenuItemPrint_Click(object sender, EventArgs e)
        {
            // Prints the whole wrapper window with the application style sheet. Nothing happens
            // when there is no wrapper window.
            Form wrapper = WrapperWindow;
            if (wrapper != null)
            {
                PrintTools.PrintForm(wrapper , Statics.StyleSheetFileName);
            }
        }

        private void MenuItemClose_Click(object sender, EventArgs e)
        {
            // Closes with status Canceled and nothing is stored.
            this.OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled));
        }

        public override Size MaximumSize
        {
            get
            {
                // A very large maximum, so the window size is in practice not limited.
                return new Size(9999, 9999);
            }
        }

        /// <summary>
        /// Save first then send
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void MenuItemSend_Click(object sender, EventArgs e)
        {
            SaveAndSend(true);
        }

        /// <summary>
        /// Reads the WebDAV settings from the "GlobalSettings" keyword and uploads the box's RTF,
        /// so the formatting is kept, as "Epikrise.rtf" under the patient's EntityId. The keyword
        /// lookup runs before the try block, so the catch below does not cover it.
        /// </summary>
        private void SaveAndSend(bool send)
        {
            FunctionArguments fe = new FunctionArguments();

            DocumentStoreManager dsMgr = DataManagerFactory.DocumentStoreDataManager;
            Keyword WebDav_Keyword = DataManagerFactory.KeywordDataManager.GetKeyword("GlobalSettings");

            try
            {
                WebDav wd = new WebDav(
                                        dsMgr,
                                        WebDav_Keyword.GetItemValue("WebDavURL"),
                                        WebDav_Keyword.GetItemValue("WebDavProtectedURL"),
                                        WebDav_Keyword.GetItemValue("Domain"),
                                        ServerLogManager,
                                        true);

                // When diagnoses is null, nothing is uploaded and no completion is reported.
                if (diagnoses != null)
                {
                    UploadResult ret = wd.UploadStringToWebDavServer(ctrl.richTextBoxEpicrisisText.Rtf, "Epikrise.rtf", this.patient.EntityId.ToString(), "Epikrise", "rtf", false);

                    // On success it sends only if asked, then completes as Successful. On a failed
                    // upload, ret.Msg is shown and the function completes as Failed.
                    if (ret.Success)
                    {
                        if (send)
                        {
                            // Sends the one uploaded document for this patient.
                            DocumentStoreHelper.SendWebDavDocumentsToNemSMS(new[] { ret.Document }, this, this.patient, 2);
                        }
                        OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful, fe));
                    }
                    else
                    {
                        MessageBox.Show("Filen kunne ikke gemmes. Følgende fejl blev fundet: " + ret.Msg);
                        OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Failed, fe));
                    }

                }
            }
            catch (Exception ex)
            {
                // Any exception from creating the uploader through sending is shown to the user
                // and ends the function as Failed.
                MessageBox.Show("Filen kunne ikke gemmes. Følgende fejl blev fundet: " + ex.Message);
                OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Failed, fe));
            }
        }

        /// <summary>
        /// Get some phrases from M71
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void buttonPhrases_Click(object sender, EventArgs e)
        {
            // Runs function M71 through the launch-request event. OnM71Return receives the result
            // when M71 completes.
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("M71", true, new UIPCallBackDelegate(OnM71Return), null);

            //fire the event (calls eventHandler which started the function if the subscribers
            //'passed the buck' so to speak.)
            this.OnFunctionLaunchRequest(this, args);
        }

        /// <summary>
        /// Phrases is close
        /// </summary>
        /// <param name="fce"></param>
        private void OnM71Return(FunctionCompleteEventArgs fce)
        {
            // A phrase is inserted only when M71 completed as Successful and returned a non-empty
            // "phrase".
            if (fce.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                string txt = ((string)fce.ReturnValues["phrase"]);
                if (!string.IsNullOrEmpty(txt))
                {
                    // Goes through the clipboard so Paste puts the phrase at the caret or over the
                    // selection. Whatever the clipboard held before is overwritten.
                    Clipboard.SetText(txt);
                    ctrl.richTextBoxEpicrisisText.Paste();
                }
            }
        }
    }
}
