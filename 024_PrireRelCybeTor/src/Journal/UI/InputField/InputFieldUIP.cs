/*
 * Hosts a journal text input pane for a patient. Arguments given at launch or on environment
 * change select a context item: a diagnosis, intervention, department journal, master intervention
 * or diagnose list. That item picks the text processor that validates and parses the typed text.
 * Each change in the input recomputes validity, which drives the save button, the save menu item
 * and the indicator icons. Saving parses the text into a per-patient ContinuationBusinessManager
 * held in edit mode, may close open diagnoses after asking the user, then commits and clears the
 * field, while any failure cancels the edit. Concept and phrase pickers are launched by function
 * id, and their results are fed back into the input.
 */
using System;
using System.Reflection;
using System.Collections;
using System.IO;

using System.Windows.Forms;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.Journal;

using PrireRel.CybeTor.Properties;
using PrireRel.CybeTor.Journal.UI.InputField.TextProcessors;
using PrireRel.CybeTor.Journal.UI.InputField.Control;
using PrireRel.CybeTor.Journal.BM.Model;
using System.Collections.Generic;

namespace PrireRel.CybeTor.Journal.UI.InputField
{
    public class InputFieldUIP : PatientContextUIPBase, IDynamicSchemaUIP
    {
        /// <summary>
        /// Applied at the end of SetFunctionArguments to the parser input, both picker buttons and
        /// every dynamic menu command, and combined with validity for the save button.
        /// </summary>
        internal bool Enabled = true;

        /// <summary>
        /// Created anew by each Init call and set as the MainControl, so references to its child
        /// controls are only valid after Init.
        /// </summary>
        internal ctrlInputField ctrl;

        /// <summary>
        /// Null until Init runs; SetFunctionArguments uses that null to skip every UI-related
        /// argument.
        /// </summary>
        internal ParserInput _parserInput;
        internal DiagnoseItem _diagnosis;
        internal InterventionItem _intervention;
        /// <summary>
        /// Refreshed only by the state-changed handler, from the current processor's validity
        /// check.
        /// </summary>
        internal bool IsCurrentStateValid;
        internal InterventionItem _masterIntervention = null;
        internal DiagnoseItem _departmentJournal;
        internal ArrayList _diagnoseList;
        internal CommandBase _cmdShowConcepts;
        internal CommandBase _cmdShowPhrases;
        internal bool hideButtons = false;

        /// <summary>
        /// Relative path that GetTextProcessor joins onto the executing assembly's folder.
        /// </summary>
        private static readonly string CONFIG_FILE = Path.Combine("Config", "JournalParserConfig.xml");

        /// <summary>
        /// Cached manager for the patient stored in cbmPatient; Save and ParseInputString read this
        /// field directly after getCBMInstance has refreshed it.
        /// </summary>
        private BM.ContinuationBusinessManager cbm;
        /// <summary>
        /// Patient the cached manager was built for, compared by reference to detect a patient
        /// change.
        /// </summary>
        private object cbmPatient;

        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            // The base class sees the arguments before this class applies them.
            base.NotifyEnvironmentChange( args );

            // Applying the arguments first lets the focus and save requests below act on the
            // updated state.
            SetFunctionArguments( args );

            // The "focus" and "requestSave" arguments are handled after the arguments are applied.
            // A save request therefore sees the new text and enabled state. It calls the save
            // click handler while the save button is enabled, also when it is hidden, so it
            // follows the same validity check as a click.
            if ( args.Contains( "focus" ) )
            {
                _parserInput.SetFocusInInputBox();
            }

            if (args.Contains(CONST_REQUEST_SAVE))
            {
                if (ctrl.buttonSave.Enabled)
                    buttonSave_Click(ctrl.buttonSave, EventArgs.Empty);
            }
        }

        public const string CONST_REQUEST_SAVE = "requestSave";

        /// <summary>
        ///     Default constructor
        /// </summary>
        public InputFieldUIP()
        {
            FunctionID = "M70";
            FunctionName = "Input";

            // Register the enviroment as supporting patient context
            setWrappingContext( enumUIPContext.Patient );
        }

        /// <summary>
        ///     Function launch API - standard for all CareTaking UIPs
        /// </summary>
        public override void startFunction()
        {
            base.startFunction();
            Init();
        }

        /// <summary>
        ///     Function launch API - standard for all CareTaking UIPs, used for parameter passing
        ///     <para>Accepted Arguments are:</para>    
        ///         <para>patientObject: An Instance of patientObject to create a input journal journal.</para>  
        /// </summary>
        /// <param name="args"></param>
        public override void startFunction( FunctionArguments args )
        {
            // Init must run before SetFunctionArguments, otherwise _parserInput is null and only
            // the context items would be taken from args.
            base.startFunction( args );
            Init();
            SetFunctionArguments( args );
        }

        /// <summary>
        /// Context items are always copied from args, while display arguments apply only once Init
        /// has created the parser input. Arguments absent from args leave the current values
        /// unchanged. The processor is rebuilt at the end, so a newly passed diagnosis or
        /// intervention changes how the text is validated.
        /// </summary>
        private void SetFunctionArguments( FunctionArguments args )
        {
            if ( args.Contains( "patientObject" ) )
            {
                // Changing the patient here makes the next getCBMInstance call build a new
                // manager.
                PatientObject = (PrireRel.Interfaces.IPatient) args[ "patientObject" ];
            }

            if ( args.Contains( "diagnosis" ) )
            {
                _diagnosis = (DiagnoseItem) args[ "diagnosis" ];
            }

            if ( args.Contains( "intervention" ) )
            {
                _intervention = (InterventionItem) args[ "intervention" ];
            }

            if (args.Contains("departmentJournal"))
            {
                _departmentJournal = (DiagnoseItem)args["departmentJournal"];
            }

            if (args.Contains("masterIntervention"))
            {
                _masterIntervention = (InterventionItem)args["masterIntervention"];
            }

            if (args.Contains("diagnoseList"))
            {
                _diagnoseList = (ArrayList)args["diagnoseList"];
            }

            if ( _parserInput != null )
            {
                if ( args.Contains( "enabled" ) )
                {
                    Enabled = (bool) args[ "enabled" ];
                }

                if ( args.Contains( "hidebuttons" ) )
                {
                    hideButtons = (bool)args["hidebuttons"];

                    // Only the save button's visibility follows the flag; other buttons in the
                    // panel are left as they are.
                    foreach (System.Windows.Forms.Control ctrl in this.ctrl.panelButtons.Controls)
                    {
                        if (ctrl.GetType().Equals(typeof(PrireRel.Controls.Button)))
                        {
                            // The match is on the save button itself, so its caption does not
                            // affect whether it is hidden or shown.
                            if (ctrl == this.ctrl.buttonSave)
                            {
                                ctrl.Visible = !hideButtons;
                            }
                        }
                    }

                    // Hiding blanks the save caption, which also drops its keyboard accelerator,
                    // while the two picker captions are the same in both branches.
                    if (hideButtons)
                    {
                        this.ctrl.buttonSave.Text = "";
                        this.ctrl.buttonShowConcepts.Text = "&Begreber";
                        this.ctrl.buttonShowPhrases.Text = "&Fraser";
                    }
                    else
                    {
                        this.ctrl.buttonSave.Text = "&Gem";
                        this.ctrl.buttonShowConcepts.Text = "&Begreber";
                        this.ctrl.buttonShowPhrases.Text = "&Fraser";
                    }
                }

                if ( args.Contains( "inputText" ) )
                {
                    string txt = (string) args[ "inputText" ];
                    // A blank or whitespace inputText is treated as a query: the current text is
                    // written back into args for the caller to read.
                    if ( txt.Trim() .Length > 0)
                    {
                        if (!args.Contains("appendInputText"))
                        {
                            _parserInput.InputText = txt;
                        }
                        else
                        {
                            // Appends on a new line, adding a line break only when needed: "abc"
                            // plus "def" gives "abc\ndef", and "abc\n" plus "def" gives the same.
                            _parserInput.InputText += _parserInput.InputText.EndsWith("\n") ? txt : "\n" + txt;
                        }
                    }
                    else{
                        args["inputText"] = _parserInput.InputText;
                    }
                }

                if (args.Contains("assignCompletionStatus"))
                {
                    bool bln = (bool)args["assignCompletionStatus"];
                    this.ctrl.CheckBoxAssignCompletionStatus.Checked = bln;
                }
                else
                {
                    // When the key is absent, the current checkbox state is written into args, so
                    // the caller can read it back.
                    args["assignCompletionStatus"] = this.ctrl.CheckBoxAssignCompletionStatus.Checked;
                }

                if ( args.Contains( "maxLength" ) )
                {
                    _parserInput.MaxLength = (int) args[ "maxLength" ];
                }
            }

            if ( _parserInput != null )
            {
                // Rebuilt because context items may have changed above; the config file is checked
                // again and a missing file throws.
                _processor = GetTextProcessor();
                _parserInput.TextProcessor = _processor;
                _parserInput.Enabled = Enabled;
                ctrl.buttonShowConcepts.Enabled = Enabled;
                ctrl.buttonShowPhrases.Enabled = Enabled;
                // Save needs both the enabled flag and text the new processor accepts.
                ctrl.buttonSave.Enabled = Enabled && IsInputValid();
                foreach ( Framework.ICommand cmd in DynamicMenu )
                {
                    cmd.Enabled = Enabled;
                }
            }
        }

        public override void OnUIPActivated()
        {
            base.OnUIPActivated();
            // Puts the keyboard focus back into the text input each time the pane is activated.
            _parserInput.Focus();
        }

        protected void Init()
        {
            // Builds a fresh control tree and menu wiring; handlers are attached to the new
            // controls only.
            ctrl = new ctrlInputField();
            base.MainControl = ctrl;

            EventHandler saveHandler = new EventHandler( buttonSave_Click );
            // The button and the menu item share one handler, so both go through the same validity
            // check.
            ctrl.buttonSave.Click += saveHandler;

            // Add Menu Items
            MenuItemSave.Text = "&Gem";
            MenuItemSave.Click += saveHandler;

            // Set initial states
            MenuItemSave.Enabled = false;
            // All actions start disabled until SetFunctionArguments or a state change enables
            // them.
            ctrl.buttonSave.Enabled = false;
            ctrl.buttonShowConcepts.Enabled = false;
            ctrl.buttonShowPhrases.Enabled = false;
            ctrl.buttonShowConcepts.Click += new EventHandler( buttonShowConcepts_Click );
            ctrl.buttonShowPhrases.Click += new EventHandler( _parserInput_ShowPhrasesClicked );

            // Setup Command dispatchers
            _cmdShowConcepts = new CommandBase( "&Begreber" );
            _cmdShowConcepts.Click += new EventHandler( buttonShowConcepts_Click );
            AddDynamicMenuItem( _cmdShowConcepts );

            _cmdShowPhrases = new CommandBase( "&Fraser" );
            _cmdShowPhrases.Click += new EventHandler( _parserInput_ShowPhrasesClicked );
            AddDynamicMenuItem( _cmdShowPhrases );

            // The processor must exist before the parser input, because CreateInstance receives
            // it.
            _processor = GetTextProcessor();

            _parserInput = ParserInput.CreateInstance( _processor );
            // Validity changes in the text input come back through this event and update the save
            // controls.
            _parserInput.StateChanged += new ParserInput.StateChangedEventHandler( _parserInput_StateChanged );
            _parserInput.ShowConceptsClicked += new EventHandler( buttonShowConcepts_Click );
            _parserInput.ShowPhrasesClicked += new EventHandler( _parserInput_ShowPhrasesClicked );

            // The parser input becomes visible only once it is added to the input panel.
            ctrl.PanelInput.Controls.Add( _parserInput );

            _parserInput.Enabled = Enabled;
            // An empty input is never valid, so the indicator starts hidden.
            GreenIconVisible = false; // no input - no flag
        }

        protected virtual void buttonSave_Click( object sender, EventArgs e )
        {
            // Validity is checked again at click time, because the handler can also be called
            // directly by a save request.
            if ( IsInputValid() )
            {
                Save();
            }
        }

        internal void buttonShowConcepts_Click( object sender, EventArgs e )
        {
            FunctionArguments m72_Params = new FunctionArguments();

            // The filter names the concept kinds the picker offers. With only an intervention set
            // the filter is "material"; with both a diagnosis and an intervention it stays empty.
            string filter = "";
            if (_diagnosis != null && _intervention != null)
            {
                filter = "";
            }
            else if (_diagnosis != null || _diagnoseList != null || _masterIntervention != null )
            {
                filter = "intervention,material";
            }
            else if (_intervention != null)
            {
                filter = "material";
            }
            else if (_departmentJournal != null)
            {
                filter = "diagnose,intervention,material";
            }
            else
            {
                filter = "diagnose,intervention,material";
            }
            m72_Params["filter"] = filter;

            // Launches the concept picker; OnM72Completion receives its result.
            LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs( "M72", true, new UIPCallBackDelegate( OnM72Completion ), m72_Params );
            
            base.OnFunctionLaunchRequest( this, eventArgs );
        }

        private void OnM72Completion( FunctionCompleteEventArgs returnValues )
        {
            // Any status other than Successful leaves the input unchanged.
            if ( returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful )
            {
                string klasse = (string) returnValues.ReturnValues[ "KlassID" ];

                // A null or empty class id is ignored.
                if ( klasse != null && klasse.Length > 0 )
                {
                    _parserInput.ReturnFromFormFindKlassID( klasse );
                }
            }
        }

        public override void SaveChanges()
        {
            // The framework's save path uses the same Save as the button, but skips the validity
            // check made in buttonSave_Click.
            Save();
        }

        private void _parserInput_StateChanged( bool currentStateIsValid )
        {
            // The passed flag is not used; validity is recomputed through the current processor,
            // so it matches the check used on save.
            IsCurrentStateValid = IsInputValid();
            GreenIconVisible = IsCurrentStateValid;
            // Dirty state comes from the parser input, not from validity.
            IsDirty = _parserInput.IsDirty;
            ctrl.buttonSave.Enabled = IsCurrentStateValid;
            MenuItemSave.Enabled = IsCurrentStateValid;
        }

        private void _parserInput_ShowPhrasesClicked( object sender, EventArgs e )
        {
            // Launches the phrase picker with no arguments; OnM71Return handles the result.
            LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs( "M71", true, new UIPCallBackDelegate( OnM71Return ),null );

            base.OnFunctionLaunchRequest( this, eventArgs );
        }

        private void OnM71Return( FunctionCompleteEventArgs returnValues )
        {
            if ( returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful )
            {
                string phrase = (string) returnValues.ReturnValues[ "phrase" ];
                if ( phrase != null && phrase.Length > 0 )
                {
                    // The chosen phrase goes through the same insertion call as a concept's class
                    // id.
                    _parserInput.ReturnFromFormFindKlassID( phrase );
                }

                // A successful return that carries no assignCompletionStatus value leaves the
                // checkbox cleared, overwriting any earlier choice.
                bool assignCompleteStatus = false;
                if (returnValues.ReturnValues["assignCompletionStatus"] != null)
                {
                    assignCompleteStatus = (bool)returnValues.ReturnValues["assignCompletionStatus"];
                }
                ctrl.CheckBoxAssignCompletionStatus.Checked = assignCompleteStatus;
            }
        }

        /// <summary>
        /// The getter reads only the first indicator, while the setter keeps both in step: image 0
        /// when shown, -1 for no image.
        /// </summary>
        internal bool GreenIconVisible
        {
            get {return ctrl.lblIndicator1.ImageIndex == 0;}
            set
            {
                ctrl.lblIndicator1.ImageIndex = value ? 0 : -1;
                ctrl.lblIndicator2.ImageIndex = value ? 0 : -1;
            }
        }

        protected virtual BM.ContinuationBusinessManager getCBMInstance()
        {
            // The CBM is created lazily and then reused. A later change of
            // PatientObject replaces it.
            if (cbm == null || cbmPatient != (object)PatientObject)
            {
                // The check runs only when a manager must be built; a cached one is returned
                // without it.
                if (PatientObject == null)
                    throw new ArgumentException("patientObject required for M70");

                this.cbm = BusinessManagers.continuationBusinessManager(PatientObject);
                this.cbmPatient = PatientObject;
            }

            return cbm;
        }

        /// <summary>
        /// Throws without a patient. Edit is called only when the manager is not yet in edit mode,
        /// so repeated calls during one save are harmless.
        /// </summary>
        protected virtual void editCBM()
        {
            if ( PatientObject == null )
                throw new ArgumentException( "patientObject required for M70" );

            log.Debug( String.Format("Attempting to put CBM of [{0}] in edit mode...", PatientObject.PersonCpr));

            if ( ! (getCBMInstance()).InEditMode )
            {
                (getCBMInstance()).Edit();
                log.Debug( String.Format( "CBM of [{0}] is changed in to edit mode...", PatientObject.PersonCpr ) );
            }
            else
            {
                log.Debug( String.Format( "CBM of [{0}] is already in edit mode...", PatientObject.PersonCpr ) );
            }
        }

        /// <summary>
        /// Commits only from edit mode; otherwise it logs and returns, so nothing is written.
        /// </summary>
        protected virtual void commitCBM()
        {
            if ( PatientObject == null )
                throw new ArgumentException( "patientObject required for M70" );

            log.Debug( String.Format("Attempting to commit CBM of [{0}]...", PatientObject.PersonCpr));

            

            if ( (getCBMInstance()).InEditMode )
            {
                (getCBMInstance()).Commit();

                log.Debug( String.Format( "Commited the CBM of [{0}]...", PatientObject.PersonCpr ) );
            }
            else
            {
                log.Debug( String.Format( "Unable to Commit CBM of [{0}]..., it's not in edit mode.", PatientObject.PersonCpr ) );
            }
        }

        /// <summary>
        /// Used by Save's failure path to drop pending changes; outside edit mode it only logs.
        /// </summary>
        protected virtual void cancelCBM()
        {
            if ( PatientObject == null )
                throw new ArgumentException( "patientObject required for M70" );

            log.Debug( String.Format("Canceling the changes in CBM of [{0}]...", PatientObject.PersonCpr));

            if ( (getCBMInstance()).InEditMode )
            {
                (getCBMInstance()).Cancel();
                log.Debug( String.Format( "Changes in CBM of [{0}] are canceled.", PatientObject.PersonCpr ) );
            }
            else
            {
                log.Debug( String.Format( "Unable to Cancel changes in CBM of [{0}], its not in edit mode.", PatientObject.PersonCpr ) );
            }
        }
        /// <summary>
        /// Collects diagnoses carrying the open status code in two passes. First come those linked
        /// directly to the new interventions that are not whole-patient. Then come all diagnoses of
        /// the patient with that status on any tooth that a matching intervention touches. The list
        /// holds each diagnosis once.
        /// </summary>
        private static List<DiagnoseItem> ResolveOpenDiagnoses(DiagnoseCollection allDiagnoses, List<InterventionItem> interventions)
        {
            List<DiagnoseItem> diagnoses = new List<DiagnoseItem>();
            // Tooth numbers reached by the intervention codes listed below; this is filled in the
            // first pass and used in the second.
            List<int> tooth = new List<int>();

            foreach (InterventionItem objII in interventions)
            {
                // Interventions on a single whole-patient location take no part in either pass.
                if (!interventionLocationIsWholePatient(objII))
                {                    
                    foreach (DiagnoseItem objDI in objII.Diagnoses)
                    {
                        if (objDI.Status.SKScode == "TMTABA01" && !diagnoses.Contains(objDI))
                        {
                            diagnoses.Add(objDI); // make sure not to add it more than once.
                        }
                    }

                    int i = 0;
                    // The test is a substring search in this comma-separated string, so a code
                    // matches if it appears anywhere inside it.
                    if ("KEBA00,KEBA10,KEBA99,".Contains(objII.SKSCode))
                    {
                        foreach (JournalLocationObject jlo in objII.Location.Locations)
                        {
                            // Each location's anatomy id is reduced to one tooth number before it
                            // is stored, and duplicates are skipped.
                            i = JournalHelper.LastWholeTooth(jlo.AnatomyId);

                            if (!tooth.Contains(i))
                            {
                                tooth.Add(i);
                            }
                        }
                    }
                }
            }

            foreach (DiagnoseItem objDI in allDiagnoses)
            {
                // Diagnoses without a status are skipped here.
                if (objDI.Status != null && objDI.Status.SKScode == "TMTABA01")
                {
                    foreach (JournalLocationObject jlo in objDI.Location.Locations)
                    {
                        int fdInt = JournalHelper.LastWholeTooth(jlo.AnatomyId);
                        // One matching location is enough, and the Contains check stops a
                        // diagnosis with several matching locations from being added again.
                        if (tooth.Contains(fdInt) && !diagnoses.Contains(objDI))
                        {
                            diagnoses.Add(objDI);
                        }
                    }
                }
            }

            return diagnoses;
        }
        /// <summary>
        /// Determines whether the locations of this intervention is on the patient overall
        ///  (not on specific tooths necesarily). The overall patient, determines if the 
        ///  intervention can close a patient level diagnosis.
        /// </summary>
        /// <param name="objII"></param>
        /// <returns></returns>
        private static bool interventionLocationIsWholePatient(InterventionItem objII)
        {
            // True only for exactly one location with this anatomy id; several locations, or no
            // location, give false.
            if (objII.Location.Locations.Length == 1
            && objII.Location.Locations[0].AnatomyId == 313 /* hardcoded for whole tooth. */)
            {
                return true;
            }
            return false;
        }
        /// <summary>
        /// Updates the states of the provided diagnoses, and any intervention related to them. This is
        ///  to be done when we assume, that the intervention handles the diagnosis and is the last intervention.
        /// </summary>
        /// <param name="openDiagnoses">List of openDiagnoses, that is about to be closed.</param>
        private static void CloseDiagnosesAndRelatedInterventions(List<DiagnoseItem> openDiagnoses)
        {
            // Changes status codes in place on the given objects; nothing is committed here, so
            // the change is stored only if the caller commits afterwards.
            foreach (DiagnoseItem dg in openDiagnoses)
            {
                dg.Status.SKScode = "TMTABA05";
                foreach (InterventionItem objII in dg.Interventions)
                {
                    // Statuses with no matching case keep their code, as do the two cases below
                    // that break without a change.
                    switch (objII.Status.SKScode)
                    {
                        case "TMTABB06": // HVILENDE
                            objII.Status.SKScode = "TMTABB08";
                            break;
                        case "TMTABB07": // IGANGVÆRENDE
                            objII.Status.SKScode = "TMTABB02";
                            break;
                        case "TMTAB01": // NY
                            //// In this case it doesn't really make sense to do something, since the intervention is new and no work is done
                            break;
                        case "TMTABB09": // SLETTET
                            //// In this case it doesn't make sense to do anything, since the process is deleted any way.
                            break;
                    }
                }                
            }
        }

        /// <summary>
        ///     Save the journal notes and procedures for patient  (eg, IKKE UDFØRT, Foto, NY ((status change(forces to "Fast fissureforsegling udført"!!!)
        /// </summary>
        protected virtual void Save()
        {
            try
            {
                // An empty or whitespace text returns before any manager is created or put into
                // edit mode.
                if (_parserInput.InputText.Trim().Length == 0)
                {
                    return; // no input...
                }

                // Refreshes the cbm field for the current patient; a missing patient throws here
                // into the outer catch, before edit mode is entered.
                getCBMInstance();

                try // Last parsing step before commit.
                {
                    // Puts the manager into edit mode and parses the text into it; the returned
                    // model supplies the interventions used below.
                    InputFieldEx.ParsedObjectModel om = ParseInputString();

                    // then, calculate the problems that the interventions create...                
                    List<DiagnoseItem> openDiagnoses = ResolveOpenDiagnoses(cbm.Diagnoses, om.Interventions);

                    // Closing is offered only when the user ticked the completion checkbox.
                    if (this.ctrl.CheckBoxAssignCompletionStatus.Checked && openDiagnoses.Count > 0)
                    {
                        // Walks backwards so RemoveAt does not shift entries still to be visited.
                        // Example: with [A, B, C], where A and C have the journal-note prefix, i=2
                        // removes C, i=1 keeps B and i=0 removes A, leaving [B].
                        for (int i = openDiagnoses.Count - 1; i >= 0; i--)
                        {
                            // Remove any of the standard journalnotes or mangelfuld diagnoses. 
                            if (openDiagnoses[i].SKSCode.StartsWith("TMTJOUR"))
                            {
                                openDiagnoses.RemoveAt(i);
                            }
                        }
                        if (openDiagnoses.Count > 0)
                        {
                            // Prompt the user, if he wants the diagnoses to be closed.
                            DialogResult dr = DisplayUserMessage(Resources.InputFieldUIPQueryCloseOpenDiagnoses, MessageBoxButtons.YesNo);                            
                            // Answering No still commits the parsed entries, leaving the diagnoses
                            // open.
                            if (dr == DialogResult.Yes)
                            {
                                // close diagnoses and related interventions.
                                CloseDiagnosesAndRelatedInterventions(openDiagnoses);
                            }
                        }
                    }

                    // at last everything was ok... commit to update m_cbm...                    
                    commitCBM();

                    // now, clear it for new input...
                    clearInputField();
                    // Cleared only after a successful commit, so a failed save leaves the pane
                    // dirty.
                    IsDirty = false;
                }
                catch (Exception ex)
                {
                    // If by chance something weird happens in the save
                    // routines.. log AND rethrow it so that main form catches it, writes it to log and notifies user.
                    log.Fatal("Unable to parse journal entries", ex);
                    Console.Write("error on parsing journal entries....{0}", ex);
                    // Pending changes are dropped before rethrowing, so a failed parse leaves no
                    // half-written edits in the manager.
                    cancelCBM();
                    Console.WriteLine("CBM cancelled.");
                    // The rethrow reaches the outer catch below, so Save itself does not throw
                    // from this path.
                    throw;
                }
            }
            catch (Exception ex)
            {
                // Reports every failure, including a missing patient or config file, to the user
                // in a message box.
                MessageBox.Show("Saved failed: " + ex.ToString());
                Console.WriteLine(ex);
                log.Error("M70", ex);
            }
        }

        protected virtual void clearInputField()
        {
            // The checkbox is reset too, so the next entry starts without the completion choice.
            _parserInput.InputText = "";
            this.ctrl.CheckBoxAssignCompletionStatus.Checked = false;
        }
        #region Private methods and members

        /// <summary>
        /// Replaced by Init and by every SetFunctionArguments call; IsInputValid and
        /// ParseInputString use whichever processor is current.
        /// </summary>
        private ITextProcessor _processor;
        
        /// <summary>
        /// Picks the processor by the first context item set, in this order: diagnosis,
        /// intervention, department journal, master intervention, diagnose list, and otherwise the
        /// generic one. A missing config file is logged and throws ApplicationException before any
        /// processor is built.
        /// </summary>
        internal ITextProcessor GetTextProcessor()
        {
            // The config path is resolved next to the executing assembly, not the working
            // directory.
            string filename = Path.Combine( Path.GetDirectoryName( Assembly.GetExecutingAssembly().Location ), CONFIG_FILE );

            if (!File.Exists( filename ))
            {
                log.ErrorFormat( "Parser config file {0} is missing.", filename );
                throw new ApplicationException( string.Format( "Parser config file {0} is missing.", filename ) );
            }

            if ( _diagnosis != null )
            {
                return new DiagnosisTextProcessor( filename, _diagnosis );
            }

            if ( _intervention != null )
            {
                return new InterventionTextProcessor( filename, _intervention );
            }

            if (_departmentJournal != null)
            {
                return new DepartmentJournalTextProcessor(filename, _departmentJournal);
            }

            if ( _masterIntervention != null )
            {
                return new StepByStepTextProcessor( filename, _masterIntervention );
            }

            if ( _diagnoseList != null )
            {
                return new MultiDiagnoseTextProcessor( filename, _diagnoseList );
            }

            return new GenericTextProcessor( filename );
        }

        internal bool IsInputValid()
        {
            // Needs Init to have run, since both the processor and the parser input are created
            // there.
            return _processor.IsValidInput( _parserInput.InputText );
        }
        #endregion

        #region IDynamicSchemaUIP Members

        protected internal virtual InputFieldEx.ParsedObjectModel ParseInputString()
        {
            // use the function have the CBM is in edit mode
            editCBM();

            // The processor writes into the manager in edit mode and keeps the diagnoses,
            // interventions and materials it found for the model below.
            _processor.Parse(cbm, _parserInput.InputText, this.ctrl.CheckBoxAssignCompletionStatus.Checked);
            return new InputFieldEx.ParsedObjectModel( _processor.Diagnoses, _processor.Interventions, _processor.Materials );
        }

        /// <summary>
        ///     Determines whether the dynamic page is valid and can continue
        /// </summary>
        /// <returns></returns>
        public bool DynamicIsValid()
        {
            // Always reports valid, whatever the text holds.
            return true;
        }

        /// <summary>
        ///     Loads the data for the dynamically registered UIP.
        /// </summary>
        /// <param name="ii"></param>
        /// <param name="ri"></param>
        /// <param name="state"></param>
        public void DynamicDataLoad( InterventionItem ii, ResultItem ri, string state )
        {
            // Loading stored text is not treated as a user edit, so both dirty flags are cleared
            // afterwards.
            _parserInput.InputText = state;
            _parserInput.IsDirty = false;
            IsDirty = false;
        }

        /// <summary>
        ///     Saves the state of the dynamically provided UIP.
        /// </summary>
        /// <param name="ii"></param>
        /// <returns>Textstring, containing input information to be saved in interventionmodel and dbt_sessions_i_r.</returns>
        public string DynamicDataSave( InterventionItem ii )
        {
            // Read before Save, because a successful save clears the field; the caller gets the
            // text as it was.
            string input = _parserInput.InputText;

            // Only a pane with unsaved changes is saved; otherwise the text is returned unchanged.
            if (IsDirty)
            {
                Save();
            }

            return input;
        }

        #endregion

        /// <summary>The log.</summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
