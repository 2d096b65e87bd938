/*
 * Shows a patient's diagnoses in a list view and lets the user change their status or priority,
 * open details, plans, notes and evaluations, and print. The list is narrowed by an optional
 * journal-item filter with a department-journal filter added to it. startFunction checks its
 * arguments, sets up both filters and calls InitUIP, which builds the control, wires menu and list
 * events, subscribes to the business manager's collections and does the first setupProblemView.
 * Later changes arrive through NotifyEnvironmentChange, filter Update events, per-diagnose
 * StatusChanged events and item-added events, and Dispose detaches these subscriptions.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.Controls;
using PrireRel.CybeTor.Journal.BM.Filters;
using System.Reflection;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.NotesView;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Journal.UI.DiagnosesView
{
	/// <summary>
	/// Needs a patient; each rebuild of the list goes through setupProblemView, and edits go
	/// through the per-patient ContinuationBusinessManager held in cbm.
	/// </summary>
	public class DiagnosesUIP : PatientContextUIPBase
	{
		/// <summary>
		/// Set only by NotifyEnvironmentChange; while null, a new patient note gets a null code
		/// through the ?. operator.
		/// </summary>
		DiagnoseItem departmentJournal = null;
		/// <summary>
		/// Caller-supplied diagnoses to list; when null, setupProblemView lists every diagnose of
		/// cbm. Reused when M18 returns with "invalidated".
		/// </summary>
		ArrayList diagnosesCollection = null;

		private const String CONST_FILTER_CLASS_ARGS_KEY = "filterClass";
		/// <summary>
		/// Optional filter; while the control is visible, its Update event triggers a full rebuild
		/// through _filterClass_Update.
		/// </summary>
		private IJournalItemFilter _filterClass;
		/// <summary>
		/// Added to _filterClass; its DeptJournals set is replaced by setupProblemView whenever
		/// import notes leave at least one journal diagnose.
		/// </summary>
		private FilterJournalItemsByDeptJournal _jifDeptJournalFilter;

		internal DiagnosesControl ctrl;
		ContinuationBusinessManager cbm;

		public DiagnosesUIP()
		{
			FunctionID = "M51_A";	//OverView
			FunctionName = "Tasks";
			setWrappingContext(enumUIPContext.Patient);
		}

		/// <summary>
		/// Starting without arguments is always refused, because the patient and filters come from
		/// the arguments.
		/// </summary>
		public override void startFunction()
		{
			throw new UnableToStartUIPException("parameters required for M51_A");
		}

		/// <summary>
		/// base.startFunction runs before the PatientObject check. SetupDeptJournalFilter must run
		/// before SetupFilterClass, which attaches the Update handler that SetupDeptJournalFilter
		/// detaches. A missing "diagnoses" entry makes InitUIP list all diagnoses.
		/// </summary>
		public override void startFunction(FunctionArguments args)
		{
			base.startFunction (args);
			if (PatientObject == null)
			{
				throw new UnableToStartUIPException("PatientObject required for M51_A");
			}
			SetupDeptJournalFilter(args);

			SetupFilterClass(args);
			InitUIP(args["diagnoses"] as ArrayList);
		}

		/// <summary>
		/// Requires InitUIP to have created ctrl. Filter, department journal and diagnoses are
		/// re-read, then the list is rebuilt with the selected interventions preselected.
		/// </summary>
		public override void NotifyEnvironmentChange(FunctionArguments args)
		{
			base.NotifyEnvironmentChange (args);

			SetupFilterClass(args);
			departmentJournal = args["departmentJournal"] as DiagnoseItem;
			diagnosesCollection = args["diagnoses"] as ArrayList;
			setupProblemView(args["selectedInterventions"] as ArrayList, diagnosesCollection);


			// Same key that LV_SelectedIndexChanged pushes; clearing first makes the given tasks
			// replace the current selection instead of adding to it.
			if (args.Contains("selectedTasks"))
			{
				ctrl.listViewTasks.SelectedItems.Clear();
				ArrayList al = args["selectedTasks"] as ArrayList;
				
				foreach (DiagnoseItem di in al)
				{
					// highlight the selected diagnoses 
					ctrl.listViewTasks.SelectObject(di);
				}

				if (ctrl.listViewTasks.SelectedItems.Count > 0)
					foreach (ListViewItem lvi in ctrl.listViewTasks.SelectedItems)
						lvi.EnsureVisible();

			}
		}

		/// <summary>
		/// Does nothing when the key is absent, so the current filter stays. The old handler is
		/// detached before the reference changes so a filter never keeps a handler into this view
		/// twice; a non-filter value leaves _filterClass null.
		/// </summary>
		private void SetupFilterClass(FunctionArguments args)
		{
			if (args.Contains(CONST_FILTER_CLASS_ARGS_KEY))
			{
				if (_filterClass != null)
					_filterClass.Update -= new EventHandler(_filterClass_Update);

				_filterClass = args[CONST_FILTER_CLASS_ARGS_KEY] as IJournalItemFilter;
				
				if (_filterClass != null)
					_filterClass.Update += new EventHandler(_filterClass_Update);
			}
		}

		/// <summary>
		/// Unlike SetupFilterClass, reads the filter whether or not the key exists. The
		/// department-journal filter is added to it with no journals yet; setupProblemView fills
		/// them later.
		/// </summary>
		private void SetupDeptJournalFilter(FunctionArguments args)
		{
			_filterClass = args[CONST_FILTER_CLASS_ARGS_KEY] as IJournalItemFilter;
			
			if (_filterClass != null)
			{
				_jifDeptJournalFilter = new FilterJournalItemsByDeptJournal((DiagnoseItem)null);
				_jifDeptJournalFilter = new FilterJournalItemsByDeptJournal((DiagnoseCollection)null);

				// Detached here; SetupFilterClass, called right after in startFunction, attaches
				// it again because the same key is present.
				_filterClass.Update -= new EventHandler(_filterClass_Update);

				_filterClass.Add(_jifDeptJournalFilter);
			}
		}

		public override void OnUIPActivated()
		{
			base.OnUIPActivated ();
		}

		public override bool QueryClose()
		{
			return base.QueryClose ();
		}


		/// <summary>
		/// Builds the control once per start. createListView gets true when no diagnoses list was
		/// supplied.
		/// </summary>
		private void InitUIP(ArrayList alDiagnoses)
		{
			ctrl = new DiagnosesControl();
			MainControl = ctrl;

			ctrl.createListView(alDiagnoses == null);

			ctrl.listViewTasks.ListViewFormat = new DiagnosesListViewFormat(cbm);

			ctrl.mnuAddPhases.Click += new EventHandler(mnuAddPhases_Click);
			ctrl.mnuGenerateEpicrise.Click += new EventHandler(mnuGenerateEpicrise_Click);
			ctrl.mnuViewDetails.Click += new EventHandler(mnuViewDetails_Click);
			ctrl.mnuSetStatusOpen.Click += new EventHandler(mnuSetStatusOpen_Click);
			ctrl.mnuSetStatusCancelled.Click += new EventHandler(mnuSetStatusCancelled_Click);
			ctrl.mnuSetStatusClosed.Click += new EventHandler(mnuSetStatusClosed_Click);
			ctrl.mnuSetStatusStopped.Click += new EventHandler(mnuSetStatusStopped_Click);
			ctrl.mnuPrint.Click += new EventHandler(mnuPrint_Click);
			ctrl.mnuEvalution.Click += new EventHandler(mnuEvalution_Click);
			ctrl.menuAddGeneralNote.Click += MenuAddGeneralNote_Click;

			ctrl.mnuPriority1.Click += new EventHandler(mnuPriority1_Click);
			ctrl.mnuPriority2.Click += new EventHandler(mnuPriority2_Click);
			ctrl.mnuPriority3.Click += new EventHandler(mnuPriority3_Click);
			ctrl.mnuPriority4.Click += new EventHandler(mnuPriority4_Click);
			ctrl.mnuPriority5.Click += new EventHandler(mnuPriority5_Click);
			ctrl.mnuPriority6.Click += new EventHandler(mnuPriority6_Click);
			ctrl.mnuPriority7.Click += new EventHandler(mnuPriority7_Click);
			ctrl.mnuPriority8.Click += new EventHandler(mnuPriority8_Click);
			ctrl.mnuPriority9.Click += new EventHandler(mnuPriority9_Click);


			ctrl.listViewTasks.SelectedIndexChanged += new EventHandler(LV_SelectedIndexChanged);
			ctrl.listViewTasks.KeyDown += new KeyEventHandler(listViewTasks_KeyDown);
			ctrl.listViewTasks.DoubleClick += new EventHandler(LV_DoubleClick);
			ctrl.contextMenuProblem.Popup += new EventHandler(contextMenuProblem_Popup);


			// One business manager per patient; the three ItemAdded subscriptions keep rows in
			// step with diagnoses, interventions and materials added later.
			cbm = BusinessManagers.continuationBusinessManager(PatientObject);
			cbm.Diagnoses.ItemAdded += new DiagnoseAdded(Diagnoses_ItemAdded);
			cbm.Interventions.ItemAdded += new InterventionAdded(Interventions_ItemAdded);
			cbm.Materials.ItemAdded += new MaterialAdded(Materials_ItemAdded);

			// dataset
			diagnosesCollection = alDiagnoses;

			// Runs last because it needs ctrl, cbm and diagnosesCollection in place.
			setupProblemView(null, alDiagnoses);
		}

		/// <summary>
		/// Note dialog for this one patient, tagged with the department journal's code when known;
		/// disposed right after the modal dialog closes.
		/// </summary>
		private void MenuAddGeneralNote_Click(object sender, EventArgs e)
		{
			NewPatientNote newPatientNote = new NewPatientNote(new List<int> { PatientObject.EntityId }, departmentJournal?.SKSCode);
			newPatientNote.ShowDialog();
			newPatientNote.Dispose();
		}

		/// <summary>
		/// Passes only the patient object to the launched module.
		/// </summary>
		private void launchUIP(string moduleId)
		{
			FunctionArguments fa = new FunctionArguments();
			
			fa["patientObject"] = PatientObject;
			
			LaunchFunctionEventAgrs launchEvent = new LaunchFunctionEventAgrs(moduleId, fa);
			
			OnFunctionLaunchRequest(this, launchEvent);
		}

		/// <summary>
		/// Two passes: first, import notes on diagnoses decide which journal diagnoses feed the
		/// department-journal filter; second, the chosen diagnoses are filtered, subscribed to and
		/// listed, and rows holding a selected intervention are selected.
		/// </summary>
		private void setupProblemView(ArrayList selectedInterventions, ArrayList alDiagnoses, bool SetFocusToListView)
		{
			log.Debug("WARNING : setupProblemView AGAIN!?... THE FILTERING TRIGGERS WAY TOO MANY OF THESE!!!");

			// Each pass subscribes listed items again, so the old rows are detached first to avoid
			// duplicate StatusChanged handlers.
			foreach (DiagnoseItem diagnose in ctrl.listViewTasks.Objects)
			{
				diagnose.StatusChanged -= new EventHandler(Diagnose_StatusChanged);
			}

			ArrayList alToUse = null;
			alToUse = alDiagnoses == null ? cbm.Diagnoses : alDiagnoses;

			// Holds all diagnoses of cbm in reverse order, whatever alDiagnoses contains; only
			// this collection is scanned for import notes.
			DiagnoseCollection dcOrdered = new DiagnoseCollection(null);
			Dictionary<int, string> DiagnosesWithNotes = new Dictionary<int, string>();
			string extraText = "";
			string extraTextCountyCode = "";

			// Reverse the collection
			foreach (DiagnoseItem di in cbm.Diagnoses)
			{
				dcOrdered.Add(di);
			}
			dcOrdered.Reverse();

			foreach (DiagnoseItem di in dcOrdered)
			{
				// Only diagnoses with this code are scanned, and only status notes containing the
				// import prefix below.
				if (di.SKSCode == "TMTAR02")
				{
					foreach (DiagnoseStatusItem dsi in di.statusHistory)
					{
						if (dsi.Note != null)
						{
							if (dsi.Note.Contains("System note fra journalimport  :"))
							{
								extraText = dsi.Note.Replace("System note fra journalimport  :", "");
								if (extraText.Contains("KommuneId"))
								{
									// The last four characters are taken as the code. Example:
									// remaining text "Journal A KommuneId 1234" gives code "1234"
									// and text "Journal A", or "Generel Journal A" when the parent
									// code is TMTJOUR001.
									extraTextCountyCode = extraText.Substring(extraText.Length - 4, 4).Trim();

									if (di.ParentDiagnose.SKSCode == "TMTJOUR001")
									{
										extraText = "Generel " + extraText.Substring(0, extraText.IndexOf("KommuneId")).TrimEnd();
									}
									else
									{
										extraText = extraText.Substring(0, extraText.IndexOf("KommuneId")).TrimEnd();
									}
								}

								// Entries are keyed by the parent diagnose's GepjId, so a later
								// note for the same parent overwrites an earlier one. A code equal
								// to the patient's HomeCountyCode marks the parent for removal.
								if (extraTextCountyCode != PatientObject.HomeCountyCode.ToString())
								{
									// ContainsValue searches every parent, so when two parents
									// carry the same text only the first one processed keeps it;
									// the second is marked for removal.
									if (DiagnosesWithNotes.ContainsValue(extraText))
									{
										// Log it, if we find a notice in the diagnose text, that indicates a not unique import
										LogIfImportNoteIsDuplicated(DiagnosesWithNotes, di.ParentDiagnose.GepjId);

										// Marker text that
										// AddDiagnosesWithNotesToDiagnoseCollection tests with
										// Contains to drop the parent.
										DiagnosesWithNotes[di.ParentDiagnose.GepjId] = "RemoveFromList";
									}
									else
									{
										// Log it, if we find a notice in the diagnose text, that indicates a not unique import
										LogIfImportNoteIsDuplicated(DiagnosesWithNotes, di.ParentDiagnose.GepjId);

										DiagnosesWithNotes[di.ParentDiagnose.GepjId] = extraText;
									}
								}
								else if (extraTextCountyCode == PatientObject.HomeCountyCode.ToString())
								{
									// Log it, if we find a notice in the diagnose text, that indicates a not unique import
									LogIfImportNoteIsDuplicated(DiagnosesWithNotes, di.ParentDiagnose.GepjId);

									DiagnosesWithNotes[di.ParentDiagnose.GepjId] = "RemoveFromList";
								}
							}
						}
					}
				}
			}

			DiagnoseCollection diagnosesWithNotesAddedToCollection = AddDiagnosesWithNotesToDiagnoseCollection(dcOrdered, DiagnosesWithNotes);

			// An empty result leaves the filter's previous DeptJournals in place.
			if (diagnosesWithNotesAddedToCollection.Count > 0)
			{
				// Detached while DeptJournals is replaced so any Update raised meanwhile does not
				// call back into this method through _filterClass_Update.
				if (_filterClass != null)
					_filterClass.Update -= new EventHandler(_filterClass_Update);

				if (_jifDeptJournalFilter != null)
				{
					_jifDeptJournalFilter.DeptJournals = new DiagnoseCollection(null);
					foreach(DiagnoseItem di in diagnosesWithNotesAddedToCollection)
						_jifDeptJournalFilter.DeptJournals.Add(di);
				}

				if (_filterClass != null)
					_filterClass.Update += new EventHandler(_filterClass_Update);
			}

			// When both alDiagnoses and cbm.Diagnoses are null the list keeps its old rows.
			if (alToUse != null)
			{
				ArrayList diagnoses = new ArrayList();
				foreach (DiagnoseItem di in alToUse)
				{
					// With a filter, a diagnose must be included and its code must not start with
					// "tmtjour" in any case; without a filter every diagnose is listed, journal
					// diagnoses included.
					if (_filterClass != null)
					{
						if (_filterClass.IsIncluded(di))
						{
							if (!di.SKSCode.ToLower().StartsWith("tmtjour"))
							{
								di.StatusChanged += new EventHandler(Diagnose_StatusChanged);
								diagnoses.Add(di);
							}
						}
					}
					else
					{
						di.StatusChanged += new EventHandler(Diagnose_StatusChanged);
						diagnoses.Add(di);
					}
				}

				log.DebugFormat("Listing diagnoses count = {0}", diagnoses.Count);
				// Populate receives the whole filtered set in one call.
				ctrl.listViewTasks.Populate(diagnoses);

				foreach (DiagnoseItem di in diagnoses)
				{
					// selects the health care plan diagnose
					if (ContainsIntervention(di, selectedInterventions))
					{
						ctrl.listViewTasks.SelectObject(di);
					}
				}

				if (ctrl.listViewTasks.SelectedItems.Count > 0)
					foreach (ListViewItem lvi in ctrl.listViewTasks.SelectedItems)
						lvi.EnsureVisible();
			}

			if (SetFocusToListView)
				ctrl.listViewTasks.Focus();
		}

		/// <summary>
		/// Called before each write to the dictionary, so it warns when the parent already has an
		/// entry that is about to be overwritten.
		/// </summary>
		private static void LogIfImportNoteIsDuplicated(Dictionary<int, string> DiagnosesWithNotes, int gepjId)
		{
			string returnValue;
			if (DiagnosesWithNotes.TryGetValue(gepjId, out returnValue))
			{
				log.Warn("The parent diagnose (i.e. journal) with id = " + gepjId + " contains duplicated information import notes. This ususally indicates that a journal import has gone wrong.");
			}
		}

		/// <summary>
		/// Keeps only diagnoses whose code starts with "TMTJOUR" (case-sensitive here). Example:
		/// entries {7: "X", 8: "RemoveFromList"} and journal diagnoses 7, 8, 9 give 7 and 9, since
		/// 9 has no entry.
		/// </summary>
		public static DiagnoseCollection AddDiagnosesWithNotesToDiagnoseCollection(DiagnoseCollection dc, Dictionary<int, string> DiagnosesWithNotes)
		{
			DiagnoseCollection updatedDiagnosesCollection = new DiagnoseCollection(null);

			foreach (DiagnoseItem d in dc)
			{
				if (d.SKSCode.StartsWith("TMTJOUR"))
				{
					if (DiagnosesWithNotes.ContainsKey(d.GepjId))
					{
						if (!DiagnosesWithNotes[d.GepjId].Contains("RemoveFromList"))
							updatedDiagnosesCollection.Add(d);
					}
					else
					{
						updatedDiagnosesCollection.Add(d);
					}
				}
			}

			return updatedDiagnosesCollection;
		}

		/// <summary>
		/// When ctrl has no parent, the branch without focus is taken.
		/// </summary>
		private void setupProblemView(ArrayList selectedInterventions, ArrayList alDiagnoses)
		{
			if (ctrl.Parent != null && ctrl.Parent.Name == "panelM51_A") // Hvis den loades i UIP'ens loft, er til gennem aktiviteten og har lov til at sætte fokus til listviewet
			{
				setupProblemView(selectedInterventions, alDiagnoses, true);
			}
			else // Den loades af M18, og skal ikke have fokus
			{
				setupProblemView(selectedInterventions, alDiagnoses, false);
			}
		}


		/// <summary>
		/// Adds one newly created diagnose without a full rebuild. A diagnose with no status yet is
		/// parked until its first StatusChanged. Unlike setupProblemView, journal diagnoses are
		/// skipped here even without a filter.
		/// </summary>
		private void AddListViewItem(DiagnoseItem di, ArrayList selectedInterventions)
		{

			if (ctrl.listViewTasks.ListViewFormat != null)
			{
				if (di.Status == null)
				{
					di.StatusChanged += new EventHandler(Diagnose_StatusSetFirstTime);
					statusSetFirstTimeHolder.Add(di);
					return;
				}

				// remove if diagnose does not meet filter criteria
				if (_filterClass != null)
				{
					if (!_filterClass.IsIncluded(di))
					{
						return;
					}
				}
				if (di.SKSCode.ToLower().StartsWith("tmtjour")) return;

				di.StatusChanged += new EventHandler(Diagnose_StatusChanged);
				ctrl.listViewTasks.Add(di);

				if (ContainsIntervention(di, selectedInterventions))
					ctrl.listViewTasks.SelectObject(di);
			}
			else
			{
				log.Warn("hax problem 1");
			}
		}

		/// <summary>
		/// Diagnoses waiting for their first status; Dispose walks this list to detach their
		/// handlers.
		/// </summary>
		ArrayList statusSetFirstTimeHolder = new ArrayList();
		/// <summary>
		/// Runs once per parked diagnose: it detaches itself and removes the item before retrying
		/// the add with no preselection.
		/// </summary>
		private void Diagnose_StatusSetFirstTime(object sender, EventArgs e)
		{
			if (ctrl.listViewTasks.ListViewFormat != null)
			{
				DiagnoseItem di = sender as DiagnoseItem;
				di.StatusChanged -= new EventHandler(Diagnose_StatusSetFirstTime);

				statusSetFirstTimeHolder.Remove(di);

				AddListViewItem(di, null);
			}
			else
			{
				log.Warn("hax problem 2");
			}
		}

		/// <summary>
		/// The row is redrawn first, then removed if the new status makes the filter exclude it.
		/// </summary>
		private void Diagnose_StatusChanged(object sender, EventArgs e)
		{
			if (ctrl.listViewTasks.ListViewFormat != null)
			{
				// remove item if removed by filter, otherwise just rebuild
				DiagnoseItem di = sender as DiagnoseItem;
				if (di != null)
				{
					ctrl.listViewTasks.Rebuild(di);

					if (_filterClass !=null && !_filterClass.IsIncluded(di))
					{
						ctrl.listViewTasks.Remove(di);
					}
				}
			}
			else
			{
				log.Warn("hax problem 3");
			}
		}

		/// <summary>
		/// Stops at the first matching intervention; false for a null list or a diagnose without
		/// interventions.
		/// </summary>
		private bool ContainsIntervention(DiagnoseItem di, ArrayList selectedInterventions)
		{
			bool containsIntervention = false;
			foreach (InterventionItem ii in di.Interventions)
			{
				if (selectedInterventions != null && selectedInterventions.Contains(ii))
				{
					containsIntervention = true;
					break;
				}
			}
			return containsIntervention;
		}

		/// <summary>
		/// Launches module M572 once per selected diagnose, each with its own arguments.
		/// </summary>
		private void ShowSelectSchemaToView()
		{
			foreach (ListViewItem thisItem in ctrl.listViewTasks.SelectedItems)
			{
				DiagnoseItem diagnose = thisItem.Tag as DiagnoseItem;
				FunctionArguments fa = new FunctionArguments();
				fa["diagnoseItem"] = diagnose;
				fa["patientObject"] = PatientObject;
				LaunchFunctionEventAgrs lea = new LaunchFunctionEventAgrs("M572", fa);
				OnFunctionLaunchRequest(this, lea);
			}
		}

		/// <summary>
		/// Only Enter is handled. If any selected diagnose is imported nothing happens; otherwise
		/// Alt+Enter opens details, Ctrl+Enter does nothing and plain Enter opens the solution
		/// plan.
		/// </summary>
		private void listViewTasks_KeyDown(object sender, KeyEventArgs e)
		{
			// click on Enter is detected
			if (e.KeyCode == Keys.Return)
			{
				// return if at least one diagnoses was imported
				foreach (ListViewItem thisItem in ctrl.listViewTasks.SelectedItems)
				{
					if (ImportedJournalItemsFilter.IsDiagnoseImported((DiagnoseItem)thisItem.Tag))
						return;
				}

				if (e.Alt)
				{
					ShowDetailsOfSelectedDiagnose();
					return;
				}
				if (e.Control)
				{
					return;
				}
				else
				{
					showSolutionPlan();
				}
			}
		}

		/// <summary>
		/// Pushes the selected diagnoses and all of their interventions, flattened into one list;
		/// the same diagnoses list goes under both "diagnoses" and "selectedTasks".
		/// </summary>
		private void LV_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (ctrl.listViewTasks.ListViewFormat != null)
			{
				ArrayList interventions = new ArrayList();
				ArrayList diagnoses = new ArrayList();
				foreach (ListViewItem thisItem in ctrl.listViewTasks.SelectedItems)
				{
					DiagnoseItem di = thisItem.Tag as DiagnoseItem;
					diagnoses.Add(di);

					foreach (InterventionItem ii in di.Interventions)
					{
						interventions.Add(ii);
					}
				}

				FunctionArguments fa = new FunctionArguments();
				fa["interventions"] = interventions;
				fa["diagnoses"] = diagnoses;
				fa["selectedTasks"] = diagnoses;

				ObjectPushEventArgs ope = new ObjectPushEventArgs(1, fa);
				OnObjectPush(this, ope);
			}
			else
			{
				log.Warn("hax problem 4");
			}
		}

		/// <summary>
		/// Interventions and materials under the selected diagnoses that are not in a terminal
		/// state block the change. With blockers the user picks how to close them. Any other dialog
		/// result cancels the edit and leaves the diagnoses unchanged. On any exception the edit is
		/// cancelled and the exception rethrown.
		/// </summary>
		private void SetStatusForSelectedItems(String status_sks)
		{
			ArrayList selectedDiagnoses = new ArrayList();
			ArrayList blockingItems = new ArrayList();
			foreach (ListViewItem item in ctrl.listViewTasks.SelectedItems)
			{
				DiagnoseItem thisItem = (DiagnoseItem)item.Tag;
				selectedDiagnoses.Add(thisItem);
				blockingItems.AddRange(GetNonTerminalItems(thisItem));
			}

			if (log.IsDebugEnabled)
			{
				log.DebugFormat("We had a total of {0} diagnoses with {1} non-terminal interventions",
					selectedDiagnoses.Count, blockingItems.Count);
			}

			//Edit
			try
			{
				if (!cbm.InEditMode)
					cbm.Edit();

				if (blockingItems.Count > 0)
				{
					DialogResult dr;
					using (StatusQueryForm f = new StatusQueryForm())
					{
						// The No button is hidden, so the dialog can only yield the results
						// handled below or fall to default.
						f.buttonNo.Visible = false;
						dr = f.ShowDialog(ctrl.FindForm());
					}
					// No leaves blockers as they are. OK, Yes and Ignore each give all blockers
					// one status code that IsTerminalState counts as terminal.
					switch (dr)
					{
						case DialogResult.No:
							break;
						case DialogResult.OK:
							foreach (JournalBaseItem blocker in blockingItems)
							{
								if (blocker is InterventionItem)
								{
									(blocker as InterventionItem).Status.SKScode = "TMTABB10";
								}
								if (blocker is MaterialItem)
								{
									(blocker as MaterialItem).Status.SKScode = "TMTABB10";
								}
							}
							break;
						case DialogResult.Yes:
							foreach (JournalBaseItem blocker in blockingItems)
							{
								// Interventions whose code is found by a substring search in this
								// comma-joined list keep their status under Yes; materials are
								// always changed.
								if (blocker is InterventionItem && !"KEBA00,KEBA10,KEBA99,".Contains(blocker.SKSCode))
								{
									(blocker as InterventionItem).Status.SKScode = "TMTABB02";
								}
								if (blocker is MaterialItem)
								{
									(blocker as MaterialItem).Status.SKScode = "TMTABB02";
								}
							}
							break;
						case DialogResult.Ignore:
							foreach (JournalBaseItem blocker in blockingItems)
							{
								if (blocker is InterventionItem)
								{
									(blocker as InterventionItem).Status.SKScode = "TMTABB04";
								}
								if (blocker is MaterialItem)
								{
									(blocker as MaterialItem).Status.SKScode = "TMTABB04";
								}
							}
							break;
						default:
							if (cbm.InEditMode)
								cbm.Cancel();
							return;
					}
				}

				// Diagnose statuses are set only after the blockers, and all changes go into one
				// Commit.
				foreach (DiagnoseItem diagnose in selectedDiagnoses)
				{
					diagnose.Status.SKScode = status_sks;
				}
				cbm.Commit();
			}
			catch
			{
				if (cbm.InEditMode)
					cbm.Cancel();
				throw;
			}
		}

		/// <summary>
		/// Looks one level down: direct child interventions are found by scanning all of
		/// cbm.Interventions for a matching ParentIntervention. Children and materials of an
		/// intervention already in a terminal state are not examined.
		/// </summary>
		private ICollection GetNonTerminalItems(DiagnoseItem di)
		{
			ArrayList blockers = new ArrayList();
			foreach (InterventionItem ii in di.Interventions)
			{
				if (!IsTerminalState(ii))
				{
					blockers.Add(ii);

					foreach (MaterialItem mi in ii.Materials)
					{
						if (!IsTerminalState(mi))
						{
							blockers.Add(mi);
						}
					}

					foreach (InterventionItem child_ii in cbm.Interventions)
					{
						if (child_ii.ParentIntervention == ii)
						{
							if (!IsTerminalState(child_ii))
							{
								blockers.Add(child_ii);

								foreach (MaterialItem mi in child_ii.Materials)
								{
									if (!IsTerminalState(mi))
									{
										blockers.Add(mi);
									}
								}
							}
						}
					}
				}
			}
			return blockers;
		}

		/// <summary>
		/// Terminal means one of five fixed status codes; the MaterialItem overload checks the same
		/// five.
		/// </summary>
		private bool IsTerminalState(InterventionItem ii)
		{
			if (ii.Status.SKScode.Equals("TMTABB02"))
			{
				return true;
			}
			if (ii.Status.SKScode.Equals("TMTABB10"))
			{
				return true;
			}
			if (ii.Status.SKScode.Equals("TMTABB08"))
			{
				return true;
			}
			if (ii.Status.SKScode.Equals("TMTABB05"))
			{
				return true;
			}
			if (ii.Status.SKScode.Equals("TMTABB04"))
			{
				return true;
			}
			return false;
		}

		private bool IsTerminalState(MaterialItem mi)
		{
			if (mi.Status.SKScode.Equals("TMTABB02"))
			{
				return true;
			}
			if (mi.Status.SKScode.Equals("TMTABB10"))
			{
				return true;
			}
			if (mi.Status.SKScode.Equals("TMTABB08"))
			{
				return true;
			}
			if (mi.Status.SKScode.Equals("TMTABB05"))
			{
				return true;
			}
			if (mi.Status.SKScode.Equals("TMTABB04"))
			{
				return true;
			}
			return false;
		}

		/// <summary>
		/// Each status menu passes one fixed diagnose status code to SetStatusForSelectedItems.
		/// </summary>
		private void mnuSetStatusStopped_Click(object sender, EventArgs e)
		{
			SetStatusForSelectedItems("TMTABA05");
		}

		private void mnuSetStatusClosed_Click(object sender, EventArgs e)
		{
			SetStatusForSelectedItems("TMTABA04");
		}

		private void mnuSetStatusCancelled_Click(object sender, EventArgs e)
		{
			SetStatusForSelectedItems("TMTABA02");
		}

		private void mnuSetStatusOpen_Click(object sender, EventArgs e)
		{
			SetStatusForSelectedItems("TMTABA01");
		}

		private void mnuAddPhases_Click(object sender, EventArgs e)
		{
			showSolutionPlan();
		}

		/// <summary>
		/// Launches M573 with all selected diagnoses together; does nothing with an empty
		/// selection.
		/// </summary>
		private void mnuGenerateEpicrise_Click (object sender, EventArgs e)
		{
			if (ctrl.listViewTasks.SelectedItems.Count > 0)
			{
				ArrayList diag = ctrl.listViewTasks.SelectedObjects;
				FunctionArguments fa = new FunctionArguments();
				fa["patientObject"] = PatientObject;
				fa["diagnoses"] = diag;
				LaunchFunctionEventAgrs lfae = new LaunchFunctionEventAgrs("M573", fa);
				OnFunctionLaunchRequest(this, lfae);
			}
		}

		private void mnuViewDetails_Click(object sender, EventArgs e)
		{
			ShowDetailsOfSelectedDiagnose();
			
		}

		/// <summary>
		/// Acts only when 1 to 10 rows are selected; each selected diagnose opens its own M18 with
		/// OnM18Return as callback.
		/// </summary>
		private void ShowDetailsOfSelectedDiagnose()
		{
			if (ctrl.listViewTasks.SelectedItems.Count > 0 && ctrl.listViewTasks.SelectedItems.Count <= 10)
			{
				foreach (ListViewItem thisItem in ctrl.listViewTasks.SelectedItems)
				{
					DiagnoseItem diagnose = thisItem.Tag as DiagnoseItem;
					FunctionArguments fa = new FunctionArguments();
					fa.Add("patientObject", PatientObject);
					fa["diagnoseItem"] = diagnose;
					LaunchFunctionEventAgrs lea = new LaunchFunctionEventAgrs("M18", true, new UIPCallBackDelegate(OnM18Return), fa);
					OnFunctionLaunchRequest(this, lea);
				}
			}
		}

		/// <summary>
		/// A missing "invalidated" value converts to false, so the list is rebuilt only on an
		/// explicit true.
		/// </summary>
		private void OnM18Return(FunctionCompleteEventArgs returnValues)
		{
			if (Convert.ToBoolean(returnValues.ReturnValues["invalidated"]))
			{
				setupProblemView(null, diagnosesCollection);
			}
		}

		/// <summary>
		/// The nine priority menus map directly to priorities 1 to 9.
		/// </summary>
		private void mnuPriority1_Click(object sender, EventArgs e)
		{
			SetPriority(1);
		}

		private void mnuPriority2_Click(object sender, EventArgs e)
		{
			SetPriority(2);
		}

		private void mnuPriority3_Click(object sender, EventArgs e)
		{
			SetPriority(3);
		}

		private void mnuPriority4_Click(object sender, EventArgs e)
		{
			SetPriority(4);
		}

		private void mnuPriority5_Click(object sender, EventArgs e)
		{
			SetPriority(5);
		}

		private void mnuPriority6_Click(object sender, EventArgs e)
		{
			SetPriority(6);
		}

		private void mnuPriority7_Click(object sender, EventArgs e)
		{
			SetPriority(7);
		}

		private void mnuPriority8_Click(object sender, EventArgs e)
		{
			SetPriority(8);
		}

		private void mnuPriority9_Click(object sender, EventArgs e)
		{
			SetPriority(9);
		}


		/// <summary>
		/// Collects the selected diagnoses and all their interventions, each once, and launches
		/// M51_B with them.
		/// </summary>
		private void showSolutionPlan()
		{
			if (!CanEnterPhases())
			{
				return;
			}

			ArrayList selectedItems = new ArrayList();
			ArrayList selectedInterventions = new ArrayList();
			foreach (ListViewItem thisItem in ctrl.listViewTasks.SelectedItems)
			{
				DiagnoseItem diagnoseItem = thisItem.Tag as DiagnoseItem;

				if (!selectedItems.Contains(diagnoseItem))
					selectedItems.Add(diagnoseItem);
			}

			foreach (DiagnoseItem diagnoseItem in selectedItems)
			{
				foreach (InterventionItem diagnoseItemIntervention in diagnoseItem.Interventions)
				{
					if (!selectedInterventions.Contains(diagnoseItemIntervention))
						selectedInterventions.Add(diagnoseItemIntervention);
				}
			}

			FunctionArguments fa = new FunctionArguments();
			fa["patientObject"] = PatientObject;
			fa["diagnoses"] = selectedItems;
			fa["interventions"] = selectedInterventions;

			LaunchFunctionEventAgrs lea = new LaunchFunctionEventAgrs("M51_B", fa);
			OnFunctionLaunchRequest(this, lea);
		}

		/// <summary>
		/// Each diagnose is edited and committed on its own, so a failure partway leaves earlier
		/// priorities saved. The changed rows are redrawn afterwards.
		/// </summary>
		private void SetPriority(int priority)
		{
			foreach (ListViewItem thisItem in ctrl.listViewTasks.SelectedItems)
			{
				DiagnoseItem diagnoseItem = thisItem.Tag as DiagnoseItem;
				cbm.Edit();
				diagnoseItem.Status.Priority = priority;
				cbm.Commit();
			}

			ctrl.listViewTasks.Rebuild(ctrl.listViewTasks.SelectedItems);
		}

		private void Diagnoses_ItemAdded(InterventionItem sender, DiagnoseItem diagnose)
		{
			AddListViewItem(diagnose, null);
		}

		/// <summary>
		/// A new intervention changes the rows of every diagnose it belongs to, so each is redrawn.
		/// </summary>
		private void Interventions_ItemAdded(JournalBaseItem sender, InterventionItem intervention)
		{
			foreach (DiagnoseItem di in intervention.Diagnoses)
			{
				ctrl.listViewTasks.Rebuild(di);
			}
		}

		/// <summary>
		/// Reaches diagnoses through each intervention the material belongs to.
		/// </summary>
		private void Materials_ItemAdded(InterventionItem sender, MaterialItem material)
		{
			foreach (InterventionItem intervention in material.Interventions)
			{
				foreach (DiagnoseItem diagnose in intervention.Diagnoses)
				{
					ctrl.listViewTasks.Rebuild(diagnose);
				}
			}
		}

		/// <summary>
		/// If any selected diagnose is imported, the whole menu is disabled and only the status
		/// menu may be re-enabled. Otherwise items start disabled and are enabled for a non-empty
		/// selection; evaluation needs exactly one row and stays hidden even when enabled.
		/// </summary>
		private void contextMenuProblem_Popup(object sender, EventArgs e)
		{
			foreach (ListViewItem thisItem in ctrl.listViewTasks.SelectedItems)
			{
				DiagnoseItem diagnose = thisItem.Tag as DiagnoseItem;

				// If the diagnose has been imported
				if (ImportedJournalItemsFilter.IsDiagnoseImported(diagnose))
				{
					// Disable the entire context menu, so nothing can be done to the diagnose (except for special cases handled bellow)
					foreach (MenuItem m in ctrl.contextMenuProblem.MenuItems)
					{
						m.Enabled = false;
					}
					EnableStatusChangeForStartedCaveDiagnose(diagnose);
					return;
				}
			}

			ctrl.mnuAddPhases.Enabled = false;
			ctrl.mnuSetStatus.Enabled = false;
			ctrl.mnuViewDetails.Enabled = false;
			ctrl.mnuGenerateEpicrise.Enabled = false;

			ctrl.mnuEvalution.Enabled = false;
			ctrl.mnuEvalution.Visible = false;
			ctrl.menuItem4.Visible = false;

			if (ctrl.listViewTasks.SelectedItems.Count > 0)
			{
				ctrl.mnuAddPhases.Enabled = CanEnterPhases();
				ctrl.mnuSetStatus.Enabled = true;
				ctrl.mnuViewDetails.Enabled = true;
				ctrl.mnuGenerateEpicrise.Enabled = true;

				if (ctrl.listViewTasks.SelectedItems.Count == 1)
				{
					ctrl.mnuEvalution.Enabled = true;
				}
			}
		}

		// Special case - if a cave has been spawned but not started, it cannot be opened without loosing contact with the original diagnose.
		private void EnableStatusChangeForStartedCaveDiagnose(DiagnoseItem diagnose)
		{
			// Only this diagnose code with this status re-enables the status menu; every other
			// item stays disabled.
			if (diagnose.SKSCode == "TMTAR07" && diagnose.Status.SKScode == "TMTABA01")
			{
				ctrl.mnuSetStatus.Enabled = true;
			}
		}

		/// <summary>
		/// Always true, so the phase checks in showSolutionPlan and the popup never block.
		/// </summary>
		private bool CanEnterPhases()
		{
			return true;
		}

		/// <summary>
		/// Only the first selected row's import state is checked before opening the plan.
		/// </summary>
		private void LV_DoubleClick(object sender, System.EventArgs e)
		{
			// return, if the diagnose has been imported
			if (ImportedJournalItemsFilter.IsDiagnoseImported((DiagnoseItem)ctrl.listViewTasks.SelectedItems[0].Tag)) return;
			showSolutionPlan();
		}

		/// <summary>
		/// Prints only when a wrapper window exists.
		/// </summary>
		private void mnuPrint_Click(object sender, System.EventArgs e)
		{
			Form mainFormOwnerWindow = WrapperWindow;
			if (mainFormOwnerWindow != null)
				PrireRel.Framework.PrintTools.PrintForm(mainFormOwnerWindow, PrireRel.CybeTor.Framework.Statics.StyleSheetFileName);	//Enhedsliste - V2
		}

		/// <summary>
		/// Rebuilds only while visible, and with nulls: every diagnose of cbm, no preselection, and
		/// diagnosesCollection ignored.
		/// </summary>
		private void _filterClass_Update(object sender, EventArgs e)
		{
			if (ctrl.Visible)
			{
				setupProblemView(null, null);
			}
		}

		/// <summary>
		/// Uses the first selected diagnose, looks up the user who documented its status and passes
		/// that user's login id to M700.
		/// </summary>
		private void mnuEvalution_Click(object sender, EventArgs e)
		{
			DiagnoseItem d1 = ctrl.listViewTasks.SelectedItems[0].Tag as DiagnoseItem;
			FunctionArguments fa = new FunctionArguments();
			DentistObject diagnoseOwner = (DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(d1.Status.Documented.UserId.ToString());
			fa["studentIdForSearch"] = diagnoseOwner.LoginId;
			LaunchFunctionEventAgrs lfe = new LaunchFunctionEventAgrs("M700", fa);
			OnFunctionLaunchRequest(this, lfe);
		}

		/// <summary>
		/// Detaches what this class attached to objects it doesn't own: per-diagnose handlers,
		/// filter Update, cbm collection events and handlers of diagnoses still waiting for a first
		/// status.
		/// </summary>
		public override void Dispose(bool disposing)
		{
			if (disposing)
			{
				foreach (DiagnoseItem diagnose in ctrl.listViewTasks.Objects)
				{
					diagnose.StatusChanged -= new EventHandler(Diagnose_StatusChanged);
				}
				ctrl.listViewTasks.SelectedIndexChanged -= new EventHandler(LV_SelectedIndexChanged);

				if (_filterClass != null)
				{
					_filterClass.Update -= new EventHandler(_filterClass_Update);
				}

				cbm.Diagnoses.ItemAdded -= new DiagnoseAdded(Diagnoses_ItemAdded);
				cbm.Interventions.ItemAdded -= new InterventionAdded(Interventions_ItemAdded);
				cbm.Materials.ItemAdded -= new MaterialAdded(Materials_ItemAdded);

				foreach (DiagnoseItem diagnoseItem in statusSetFirstTimeHolder)
				{
					diagnoseItem.StatusChanged -= new EventHandler(Diagnose_StatusSetFirstTime);
				}
			}
			base.Dispose(disposing);
		}
		private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
	}
}
