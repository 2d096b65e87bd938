/*
 * Runs an editor for one continuation note and leaves the saving to the host. Init fills the type
 * combo from the usage mode and flags. When an existing item is given, Init loads its text,
 * splitting a header line off Activity items, and for consent items it fetches consent history
 * from the consent API and lists it. Buttons and Ctrl+Space only raise events (PickPhrases, Save,
 * SaveAndSend, Cancel, Print) for the host to handle. The host then reads NoteText, which rejoins
 * header and body, and OriginalContinuationItem. Changing the type selection resets the enabled
 * state of the send button and the BVL box, so a DisableSave call made before a selection change
 * can be partly undone.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using log4net;
using SolteqCare.Api.Client.Api;
using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.Journal;
using PrireRel.NemSMS.BM;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Journal.UI.ContinuationView;
using PrireRel.ObdeRa.Phrases.UI;

namespace PrireRel.ObdeRa.Journal.UI.ManageContinuation
{
    public partial class ManageContinuationControl : UserControl
    {
		private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Pairs an enum value with its display text. Init binds the combo with Description as the
		/// shown text and Type as the value, which is why comboBoxType.SelectedValue can be set to
		/// an enumContinuationType.
		/// </summary>
		private class ContinuationType
        {
			private enumContinuationType _continuationType;
            private string _continuationTypeDescription;

            public ContinuationType(enumContinuationType continuationType, string continuationTypeDescription)
            {
                this._continuationType = continuationType;
                this._continuationTypeDescription = continuationTypeDescription;
            }

            /// <summary>
            /// Takes the display text from the enum's GetDescription extension. Every entry built
            /// by CreateContinuationTypes uses this constructor.
            /// </summary>
            public ContinuationType(enumContinuationType continuationType)
            {
                this._continuationType = continuationType;
                this._continuationTypeDescription = continuationType.GetDescription();
            }

			public enumContinuationType Type
            {
                get { return this._continuationType; }
                set { this._continuationType = value; }
            }

            public string Description
            {
                get { return this._continuationTypeDescription; }
                set { this._continuationTypeDescription = value; }
            }
        }

        /// <summary>
        /// Item being edited, or null for a new note. It drives what Init loads, what OriginalText
        /// returns and what Print passes on.
        /// </summary>
        private ContinuationItem _continuationItem;
        /// <summary>
        /// Read by the type selection handler to decide whether Save &amp; Send is enabled.
        /// </summary>
        private enumContinuationUsageMode usageMode;
        /// <summary>
        /// First line split off an Activity item's text. NoteText puts it back in front of the
        /// edited body.
        /// </summary>
        private string _noteHeaderText;

        /// <summary>
        /// Raised only for the host to act on. The control stores nothing itself; it just forwards
        /// button clicks and the Ctrl+Space shortcut.
        /// </summary>
        public event EventHandler PickPhrases;
        public event EventHandler Cancel;
        public event EventHandler Save;
		public event EventHandler SaveAndSend;
        public event EventHandler<PrintContinuationEventArgs> Print;

        public ManageContinuationControl()
        {
			InitializeComponent();
        }

        private void buttonPhrases_Click(object sender, EventArgs e)
        {
            this.OnPickPhrases(EventArgs.Empty);
        }

        /// <summary>
        /// Copies the delegate to a local before the null check, so an unsubscribe between the
        /// check and the call cannot leave a null to invoke. The other On* methods follow the same
        /// pattern.
        /// </summary>
        public virtual void OnPickPhrases(EventArgs e)
        {
            EventHandler handler = this.PickPhrases;
            if (handler != null)
                handler(this, e);
        }

        /// <summary>
        /// Hands the history box's space to the notes area. With the designer sizes (history 109
        /// high), the notes box grows by 91 (219 to 310), the text box grows by 18 (160 to 178) and
        /// the countdown label moves 18 down. Each call adds these amounts again; Init calls it
        /// once when no history is shown.
        /// </summary>
        public void HideHistory()
        {
            groupBoxHistory.Visible = false;
            groupBoxNotes.Height = groupBoxNotes.Height + (groupBoxHistory.Height - 18);
            textBoxText.Height = textBoxText.Height + 18;
            labelCharacterCountDown.Top = labelCharacterCountDown.Top + 18;
        }

		public void Init(enumContinuationUsageMode usageMode, bool showOnlyConsent  = false, bool showOnlyClassNotes = false, 
                         ContinuationItem originalContinuationItem = null, bool comboDisable = false)
		{
			// Built from the shared API configuration; only the consent branch below uses it.
			var consentApiInstance = new ConsentApi(SolteqCareApiConfiguration.GetConfiguration());
			
			_continuationItem = originalContinuationItem;

			// An Activity item overrides the mode passed in, so the combo then offers only the
			// Activity type.
			if (_continuationItem?.ContinuationType == enumContinuationType.Activity)
			{
				usageMode = enumContinuationUsageMode.Activity;
			}

			// Assigned before the combo is filled, so any selection change raised while filling
			// already reads the final mode.
			this.usageMode = usageMode;

			comboBoxType.Populate(CreateContinuationTypes(showOnlyConsent, showOnlyClassNotes, usageMode, comboDisable), "Description", "Type");
            // Types whose stored text starts with a header line that must be split off for
            // editing.
            enumContinuationType[] contType = { enumContinuationType.Activity};

            if (_continuationItem != null)
            {
                if (contType.Contains(_continuationItem.ContinuationType))
                {
                    // Only the first newline splits. For example, "Visit\r\nBody" gives pos 5,
                    // header "Visit" and box text "Body". Setting NoteHeader also shrinks the text
                    // box limit so the rejoined text still fits.
                    string titleText = _continuationItem.Text;
                    if (titleText.Contains(Environment.NewLine))
                    {
                        int pos = titleText.IndexOf(Environment.NewLine, StringComparison.Ordinal);
                        NoteHeader = titleText.Substring(0, pos);
                        textBoxText.Text = _continuationItem.Text.Substring(pos + Environment.NewLine.Length);
                    }
                    else
                    {
                        textBoxText.Text = titleText;
                    }
                }
                else
                {
                    textBoxText.Text = _continuationItem.Text;
                }
                    // Selecting the item's type fires the selection handler, which sets the send
                    // button and BVL box for that type.
                    comboBoxType.SelectedValue = _continuationItem.ContinuationType;
				// The box is ticked only for the ConsentBVL category; any other category leaves it
				// unticked.
				checkBoxBVL.Checked = _continuationItem.ContinuationCategory == enumContinuationCategory.ConsentBVL;
            }

			listViewContinuationHistory.ListViewFormat = new ContinuationHistoryViewFormat();
            // Hidden by default; only a consent item with a non-empty consent history turns it on.
            groupBoxHistory.Visible = false;

            if (originalContinuationItem != null)
            {
                var journalEntryObject = originalContinuationItem.getInstanceJeo();

                // An item counts as a consent item when its diagnosis class matches the id of
                // either consent category.
                if (journalEntryObject.DiagnosisClassId == ContinuationItem.continuationCategoryToDiagnoseId(enumContinuationCategory.Consent) ||
                    journalEntryObject.DiagnosisClassId == ContinuationItem.continuationCategoryToDiagnoseId(enumContinuationCategory.ConsentBVL))
                {
                    // Fetches the consent history by the entry's intervention id; the rest of the
                    // block uses only its History list.
                    var consentDetails = consentApiInstance.Details(journalEntryObject.InterventionGepjId).History;
                    
                    if (!consentDetails.IsNullOrEmpty())
                    {
                        groupBoxHistory.Visible = true;
                        // Loads the entry's status history once, so each consent state can be
                        // matched to it by timestamp.
                        var jeosHistory = DataManagerFactory.journalEntryManager.GetStatusHistory(new[] { journalEntryObject });
                        var continuationHistories = new List<ContinuationHistoryWrapper>();
                        foreach (var state in consentDetails)
                        {
                            // States without a description are skipped. If every state is skipped,
                            // the box stays visible with an empty list.
                            if (!string.IsNullOrEmpty(state.Description))
                            {
                                // Each status is taken from the history row with exactly the same
                                // time and the given owner kind, one kind per column. No match
                                // yields null, and more than one match makes SingleOrDefault
                                // throw.
                                continuationHistories.Add(new ContinuationHistoryWrapper
                                {
                                    DateOfEntry = state.Time,
                                    DiagnoseStatus = jeosHistory.SingleOrDefault(x => x.StatusDokumenteret.Equals(state.Time) && x.StatusEjerArt == "TMTAO06")?.StatusArt,
                                    InterventionStatus = jeosHistory.SingleOrDefault(x => x.StatusDokumenteret.Equals(state.Time) && x.StatusEjerArt == "TMTAO30")?.StatusArt, 
                                    UserInformation = state.Description
                                });
                            }
                        }

                        listViewContinuationHistory.Populate(continuationHistories);
                    }
                }
            }

            // Covers new notes, non-consent items and empty consent histories alike.
            if (!groupBoxHistory.Visible)
            {
                HideHistory();
            }
		}

        private void textBoxText_KeyPress(object sender, KeyPressEventArgs e)
        {
            // ModifierKeys must equal Control alone, so Ctrl+Shift+Space does not match. Setting
            // Handled keeps the space out of the text.
            if (e.KeyChar == ' ' && (ModifierKeys == Keys.Control))
            {
                e.Handled = true;
                OnPickPhrases(EventArgs.Empty);
            }
        }

        private void textBoxText_TextChanged(object sender, EventArgs e)
        {
            // Shows the characters left. With the designer limit of 3840 and 100 typed, it reads
            // 3740. After a 5-character header on Windows (newline of 2), the limit is 3833 and it
            // reads 3733.
            labelCharacterCountDown.Text = (textBoxText.MaxLength - textBoxText.Text.Length).ToString();
        }

        private void comboBoxType_SelectedIndexChanged(object sender, EventArgs e)
        {
			bool sendButtonVisible = false;
            ContinuationType selectedType = (ContinuationType)comboBoxType.SelectedItem;

            // Save & Send is enabled only in Child mode, with the EnableNemSMS keyword on, and for
            // a non-consent type. In every other case it is disabled.
            if (usageMode == enumContinuationUsageMode.Child && DataManagerFactory.keywordManager.EnableNemSMS && (selectedType.Type != enumContinuationType.GeneralConsent && selectedType.Type != enumContinuationType.IndividualConsent))
            {
				sendButtonVisible = true;
            }
            buttonSaveAndSend.Enabled = sendButtonVisible;

			bool showCheckBoxBVL = false;
			// The BVL box is usable only for the two consent types.
			if (selectedType.Type == enumContinuationType.GeneralConsent || selectedType.Type == enumContinuationType.IndividualConsent)
            {
                showCheckBoxBVL = true;
			}
            checkBoxBVL.Enabled = showCheckBoxBVL;
        }

        /// <summary>
        /// Builds the combo entries in display order. The class-notes flag wins over the consent
        /// flag, and when neither is set the usage mode picks the list. A mode not handled by the
        /// switch yields an empty list.
        /// </summary>
        private static List<ContinuationType> CreateContinuationTypes(bool showOnlyConsent,bool showOnlyClassNotes, enumContinuationUsageMode usageMode, bool comboboxDisabled)
        {
            List<ContinuationType> continuationTypes = new List<ContinuationType>();
            if (showOnlyClassNotes)
            {
                continuationTypes.Add(new ContinuationType(enumContinuationType.ClassNote));
            }else if(showOnlyConsent)
            {
                continuationTypes.Add(new ContinuationType(enumContinuationType.GeneralConsent));
                continuationTypes.Add(new ContinuationType(enumContinuationType.IndividualConsent));
            }
            else
            {
                switch (usageMode)
                {
                    case enumContinuationUsageMode.Unknown:
                        continuationTypes.Add(new ContinuationType(enumContinuationType.AdministrativeNote));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.ChildsBook));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Consultation));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.PhysicalExamination));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Guidance));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.HomeVisit));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Konsultation));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Note));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.MedicalExamination));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.PhoneContact));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.OpenHouse));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.MothersGroup));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.OccupationalNote));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.DietitianNote));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Besoegspakke));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.NetworkMeeting));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.MarteMeo));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.RoutineSupport));

                        break;
                    case enumContinuationUsageMode.Child:
                        continuationTypes.Add(new ContinuationType(enumContinuationType.AdministrativeNote));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.ChildsBook));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Consultation));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.PhysicalExamination));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Guidance));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.HomeVisit));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Konsultation));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Note));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.MedicalExamination));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.PhoneContact));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.OpenHouse));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.MothersGroup));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.NetworkMeeting));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.MarteMeo));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Summary));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Observation));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.ClassNote));
						// In Child mode, OccupationalNote is offered only when comboboxDisabled is
						// true.
						if (comboboxDisabled)
						{
							continuationTypes.Add(new ContinuationType(enumContinuationType.OccupationalNote));
						}	
                        continuationTypes.Add(new ContinuationType(enumContinuationType.DietitianNote));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Besoegspakke));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.GeneralConsent));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.IndividualConsent));
                        break;
                    case enumContinuationUsageMode.Class:
                        continuationTypes.Add(new ContinuationType(enumContinuationType.AdministrativeNote));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Guidance));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Note));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.RoutineSupport));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.ClassNote));
                        break;
                    case enumContinuationUsageMode.Group:
                        continuationTypes.Add(new ContinuationType(enumContinuationType.AdministrativeNote));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Guidance));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Note));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.ParentSolution));
                        break;
                    case enumContinuationUsageMode.Institution:
                        continuationTypes.Add(new ContinuationType(enumContinuationType.AdministrativeNote));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Guidance));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Note));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.RoutineSupport));
                        break;
                    case enumContinuationUsageMode.Parent:
                        continuationTypes.Add(new ContinuationType(enumContinuationType.AdministrativeNote));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Guidance));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.HomeVisit));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Konsultation));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Note));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.PhoneContact));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.MarteMeo));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Summary));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Observation));

                        continuationTypes.Add(new ContinuationType(enumContinuationType.GeneralConsent));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.IndividualConsent));
                        continuationTypes.Add(new ContinuationType(enumContinuationType.ParentSolution));
                        break;

                    // Init forces this mode for Activity items, so the combo holds this single
                    // entry.
                    case enumContinuationUsageMode.Activity:
                        continuationTypes.Add(new ContinuationType(enumContinuationType.Activity));
                        break;
                }
            }
            
            return continuationTypes;
        }

        internal void FocusInput()
        {
            textBoxText.Focus();
        }

        /// <summary>
        /// Hands the chosen phrases to PhraseHelper, which writes them into the note text box.
        /// </summary>
        internal void AddPhrasesToInput(IEnumerable<string> phrases)
        {
            PhraseHelper.PasteIntoTextBox(textBoxText, phrases);
        }

        internal string OriginalText
        {
            // Empty string for a new note, so callers comparing against the edited text need no
            // null check.
            get { return _continuationItem?.Text ?? string.Empty; }
        }

        internal ContinuationItem OriginalContinuationItem
        {
            get { return _continuationItem; }
        }

        /// <summary>
        /// Write-only. Each set subtracts the header length plus the newline length from the
        /// current limit, so the body plus header still fits. For example, 3840 minus 5 minus 2
        /// gives 3833. Setting it again subtracts again from the reduced limit.
        /// </summary>
        public string NoteHeader
        {
            set
            {
                _noteHeaderText = value;
                textBoxText.MaxLength = textBoxText.MaxLength - _noteHeaderText.Length - Environment.NewLine.Length;
            }
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            OnCancel(EventArgs.Empty);
        }

        public virtual void OnCancel(EventArgs e)
        {
            EventHandler handler = Cancel;
            if (handler != null)
                handler(this, e);
        }

        private void buttonSave_Click(object sender, EventArgs e)
        {
            OnSave(EventArgs.Empty);
        }

        public virtual void OnSave(EventArgs e)
        {
            EventHandler handler = Save;
            if (handler != null)
                handler(this, e);
        }

        private void ButtonSaveAndSend_Click(object sender, EventArgs e)
        {
            OnSaveAndSend(EventArgs.Empty);
        }

        public virtual void OnSaveAndSend(EventArgs e)
        {
            EventHandler handler = SaveAndSend;
            if (handler != null)
                handler(this, e);
        }

        private void buttonPrint_Click(object sender, EventArgs e)
        {
            // Passes the original item, which is null when a new note is being written.
            this.OnPrint(new PrintContinuationEventArgs(_continuationItem));
        }

        public virtual void OnPrint(PrintContinuationEventArgs e)
        {
            EventHandler<PrintContinuationEventArgs> handler = this.Print;
            if (handler != null)
                handler(this, e);
        }

        /// <summary>
        /// A later type selection re-enables Save &amp; Send through the selection handler, so call
        /// this after Init has set the type.
        /// </summary>
        public void DisableSave()
        {
            buttonSave.Enabled = false;
            buttonSaveAndSend.Enabled = false;
        }

        /// <summary>
        /// Reverses the split done in Init. AppendLine adds Environment.NewLine, so header "Visit"
        /// and body "Body" give "Visit\r\nBody" on Windows. Without a header, it returns the box
        /// text unchanged.
        /// </summary>
        internal string NoteText
        {
            get
            {
                if (string.IsNullOrEmpty(_noteHeaderText))
                {
                    return textBoxText.Text;
                }
                var sb = new StringBuilder();
                sb.AppendLine(_noteHeaderText);
                sb.Append(textBoxText.Text);
                return sb.ToString();
            }
        }
    }
}
