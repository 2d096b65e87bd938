/*
 * Shows and saves an orthodontic visitation schema for one patient and intervention inside the
 * patient journal. startFunction checks the arguments, builds the control, wires menu and control
 * events, then launches child functions M51, M51_A and M70 into panels of the control. Saving
 * copies the control's values into a new TMTDF result item, adds it to the intervention and
 * commits through the continuation manager in an Edit/Commit session that is cancelled on failure.
 * IsDirty and the enabled state of the Save and Approve menus are updated together on load,
 * change, save, approve and environment change. Diagnose status changes invalidate the department
 * journal filter that the diagnose list uses.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using System.Linq;

using PrireRel.Interfaces;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.OrtoVisitation;
using PrireRel.CybeTor.Journal.UI.Orto.OrtoVisitation;

using log4net;
using PrireRel.Data;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Dentist.DL;
using PrireRel.General;
using DentistObject = PrireRel.General.DentistObject;
using PrireRel.Framework;
using PrireRel.CybeTor.Printing;

namespace PrireRel.CybeTor.Journal.UI.Orto.OrtoVisitation
{
	public class OrtoVisitationSchemaUIP : PatientJournalContextUIPBase
	{
		private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		// ----------------------------------------------
		// User Interface
		// ----------------------------------------------
		private ctrlOrtoVisitationSchema _ctrl;

		// ----------------------------------------------
		// Business Object Model
		// ----------------------------------------------
		private IPatient _iPatient = null;
		/// <summary>
		/// Required start argument: saved schema results are added to its Results, and its first
		/// diagnose's parent becomes the parent of rebooking diagnoses.
		/// </summary>
		private InterventionItem _intervention = null;
		/// <summary>
		/// The result currently shown; null when the schema is new, and replaced after each save
		/// and on environment change.
		/// </summary>
		private ResultItem _resultItem = null;
		private ContinuationBusinessManager _CBM;

		/// <summary>
		/// SKS code used both to create new schema result items and to match schema results already
		/// on the intervention.
		/// </summary>
		const string RESULT_TYPE = "TMTDF";

		//result Object
		private OrtoVisitationSchemaDataObject objOrtoVisitationData; //BusinessObject

		//patient is locked to the opening date
		private DateTime? Documented = null;

		/// <summary>
		/// Argument keys shared by the child function launches below.
		/// </summary>
		const string CONST_FILTER_CLASS_ARGS_KEY = "filterClass";
		const string CONST_DEPARTMENT_JOURNAL = "departmentJournal";

		/// <summary>
		/// Resolved in InitContinuation; InitDiagnoseList builds the filter from it, and it is
		/// passed on to M51 and M70.
		/// </summary>
		private DiagnoseItem _departmentJournal;
		/// <summary>
		/// Created in InitDiagnoseList only when DepartmentJournal is non-null; invalidated on
		/// every diagnose status change.
		/// </summary>
		private FilterJournalItemsByDeptJournal _jifDeptJournalFilter;


		public OrtoVisitationSchemaUIP() : base()
		{
			FunctionID = "M10310";
			FunctionName = "Ortovisitations skema";

			this.setWrappingContext(enumUIPContext.PatientJournal);

			_ctrl = null;
			_iPatient = null; ;
			_intervention = null;
			_resultItem = null;
		}

		/// <summary>
		/// This function can only start with arguments, so the parameterless overload always
		/// refuses.
		/// </summary>
		public override void startFunction()
		{
			throw new UnableToStartUIPException("M10310 requires arguments");
		}

		public DiagnoseItem DepartmentJournal
		{
			get { return _departmentJournal; }
			set { _departmentJournal = value; }
		}

		/// <summary>
		/// Requires both the base PatientObject and a patientObject argument; the direct cast
		/// throws InvalidCastException if the argument is not an IPatient.
		/// </summary>
		public override void startFunction(FunctionArguments args)
		{
			base.startFunction(args);

			if (PatientObject == null)
				throw new UnableToStartUIPException("M10310 requires a patientObject");

			IPatient iThisPatient = (IPatient)args["patientObject"];

			if (iThisPatient == null)
				throw new NotSupportedException(
					"Ortovisitation schema cannot be invoked without a PatientObject");

			_iPatient = iThisPatient;

			// The `as` cast makes a missing key and an object of the wrong type both end up null,
			// and either one throws.
			_intervention = (args[CONST_INTERVENTION_OBJECT_KEY] as InterventionItem);
			if (_intervention == null)
				throw new NotSupportedException(
					"Ortovisitation schema cannot be invoked without an Intervention");

			// Null here means a new schema; otherwise the existing result is loaded into the
			// control.
			_resultItem = (args[CONST_RESULT_ITEM_KEY] as ResultItem);

			_CBM = BusinessManagers.continuationBusinessManager(iThisPatient);


			//-------
			// The UI
			//-------
			_ctrl = new ctrlOrtoVisitationSchema();
			MainControl = _ctrl;

			SetComboBoxStyle();

			// events
			MenuItemSave.Click += this.SaveOrtoVisitationSchema;
			MenuItemApprove.Click += this.ApproveOrtoVisitationSchema;
			MenuItemClose.Click += this.CloseOrtoVisitationSchema;
			_ctrl.ControlChanged += this.OrtoVisitationSchemaChanged;
			_ctrl.NewOrtoVisitationBooking += this.CreateOrtoVisitationBooking;
			_ctrl.RefreshSchemaFromContinuation += this.RefreshSchemaFromContinuation;

			//populate, if necessary
			if (_resultItem != null)
			{
				// Approve is enabled only for dentists, and only while the loaded result is still
				// unapproved.
				PopulateObjectFromDatabase(_resultItem as OrtoVisitationSchemaDataObject);

				if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
					MenuItemApprove.Enabled = !(_resultItem.Status.isApproved);
				else
					MenuItemApprove.Enabled =false;
			}
			else
			{
				MenuItemApprove.Enabled = false;
			}
			
			// Save stays disabled until the control raises ControlChanged.
			MenuItemSave.Enabled = false;

			// Order matters: InitContinuation resolves DepartmentJournal, which InitDiagnoseList
			// turns into the filter and InitParserDiagnoseUIP passes to M70; the filter does not
			// exist yet when InitContinuation builds its arguments.
			InitContinuation();
			InitDiagnoseList();
			InitParserDiagnoseUIP();

			// Cleared after all population so that the screen always opens with no pending
			// changes.
			IsDirty = false;
			
			// The print request prints immediately; Print does nothing while CurrentResultItem is
			// null.
			if(args.Contains("print"))
			{
				this.Print(false);
			}
			MenuItemPrint.Click += MenuItemPrint_Click;

			_ctrl.buttonSendNemSMS.Click += new EventHandler(this.ButtonSendNemSMS_Click);
			_ctrl.buttonSendNemSMS.Enabled = NemSMS.UI.NemSMSUIHelper.EnableNemSMSButtonForPatient(PatientObject);

			// check for view only setting:
			bool viewOnly;
			// View-only applies only when the argument is present, is a bool and is true; any
			// other value leaves the screen editable.
			if (args.Contains("viewOnly") && (args["viewOnly"] is bool) && ( (viewOnly = (bool)args["viewOnly"] )== true ))
			{
				_ctrl.SetAsViewOnly();
			}
		}

		void MenuItemPrint_Click(object sender, EventArgs e)
		{
			Print(false);
		}

		/// <summary>
		/// Refills the control from the loaded data object before printing, so the printout shows
		/// that object's values and not edits in the control that have not been saved.
		/// </summary>
		private void Print(bool preview)
		{
			if (CurrentResultItem == null)
			{
				return;
			}
			FillGUI(objOrtoVisitationData);

			ControlPrinter p = PrintHelper.GetControlPrinterForNonDynamicSchema(FunctionName, this, CurrentResultItem, this.PatientObject);
			p.AddControl(this._ctrl.Label5);
			p.AddControl(this._ctrl.TextBoxDentitionD);
			p.AddControl(this._ctrl.Label6);
			p.AddControl(this._ctrl.TextBoxDentitionM);
			p.AddControl(this._ctrl.Label7);
			p.AddControl(this._ctrl.ComboBoxAgenesi);
			p.AddControl(this._ctrl.Label8);
			p.AddControl(this._ctrl.TextBoxDentitionAfvigelser);
			p.AddControl(this._ctrl.Label10);
			p.AddControl(this._ctrl.ComboBoxEctopi);
			p.AddControl(this._ctrl.Label11);
			p.AddControl(this._ctrl.TextBoxInv);
			p.AddControl(this._ctrl.Label31);
			p.AddControl(this._ctrl.TextBoxAplasi);
			// Takes the list view hosted by the M51_A child in panelViewDiagnose; indexing [0]
			// throws if no control of that name exists.
			p.AddControl(_ctrl.panelViewDiagnose.Controls.Find("listViewTasks", true)[0]);
			p.AddControl(_ctrl.GroupBox2);
			p.AddControl(_ctrl.GroupBox3);
			p.AddControl(_ctrl.GroupBox4);

			// There's nested scrollable control levels in the risk evaluation panel
			// Temporarily remove the control with the most options and print the others.
			this._ctrl.GroupBox6.Controls.Remove(this._ctrl.CheckedListBoxRisikovurdering);
			p.AddControl(_ctrl.GroupBox6);
			// Temporarily resize the control to fit.
			int riskEvalHeightBeforeResize = _ctrl.CheckedListBoxRisikovurdering.Height;
			// Height fits every item plus one spare row and a margin: 12 items of height 15 give
			// (12 + 1) * 15 + 10 = 205 pixels.
			_ctrl.CheckedListBoxRisikovurdering.Height = (this._ctrl.CheckedListBoxRisikovurdering.Items.Count + 1) * this._ctrl.CheckedListBoxRisikovurdering.GetItemHeight(0) + 10;
			p.AddControl(this._ctrl.CheckedListBoxRisikovurdering);

			p.AddControl(this._ctrl.GroupBox7);

			if (preview)
			{
				p.PrintPreviewLandscape();
			}
			else
			{
				p.PrintLandscape();
			}
			// Restores the original height and puts the list back into GroupBox6, where it is
			// added at the end of the group's control collection.
			_ctrl.CheckedListBoxRisikovurdering.Height = riskEvalHeightBeforeResize;
			_ctrl.GroupBox6.Controls.Add(this._ctrl.CheckedListBoxRisikovurdering);
		}

		public override Size MinimumSize {
			get { return PrireRel.CybeTor.Framework.Statics.DefaultMinimumSize; }
		}

		/// <summary>
		/// DropDown style lets the user type free text as well as pick from the list.
		/// </summary>
		private void SetComboBoxStyle()
		{
			_ctrl.ComboBoxEctopi.DropDownStyle = ComboBoxStyle.DropDown;
			_ctrl.ComboBoxOkklVertV.DropDownStyle = ComboBoxStyle.DropDown;
			_ctrl.ComboBoxOkklVertH.DropDownStyle = ComboBoxStyle.DropDown;
			_ctrl.ComboBoxOkklSag3V.DropDownStyle = ComboBoxStyle.DropDown;
			_ctrl.ComboBoxOkklSag6V.DropDownStyle = ComboBoxStyle.DropDown;
			_ctrl.ComboBoxOkklSag3H.DropDownStyle = ComboBoxStyle.DropDown;
			_ctrl.ComboBoxOkklSag6H.DropDownStyle = ComboBoxStyle.DropDown;
			_ctrl.ComboBoxLip.DropDownStyle = ComboBoxStyle.DropDown;
			_ctrl.ComboBoxVerticalInsicivRelation.DropDownStyle = ComboBoxStyle.DropDown;
			_ctrl.ComboBoxLeading.DropDownStyle = ComboBoxStyle.DropDown;
			_ctrl.ComboBoxTMJ.DropDownStyle = ComboBoxStyle.DropDown;
			_ctrl.ComboBoxTongueFunction.DropDownStyle = ComboBoxStyle.DropDown;
		}

		/// <summary>
		/// Launches M51 into panelKontinuation with the patient, plus the filter and the department
		/// journal when they are set.
		/// </summary>
		private void InitContinuation()
		{
			// Determine the diagnoses journal type
			DepartmentJournal = JournalHelper.ResolveCurrentOrtoJournal(CBM);

			// Construct function arguments
			FunctionArguments fa = new FunctionArguments();
			fa.Add("patientObject", this._iPatient);
			if (this._jifDeptJournalFilter != null)
			{
				fa.Add(CONST_FILTER_CLASS_ARGS_KEY, this._jifDeptJournalFilter);
			}
			if ( DepartmentJournal != null )
			{
				fa.Add(CONST_DEPARTMENT_JOURNAL, DepartmentJournal);
			}

			LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("M51", fa);
			args.ViewPort = this._ctrl.panelKontinuation;
			OnFunctionLaunchRequest(this, args);
		}

		/// <summary>
		/// Before switching to the new result, offers to save pending changes; answering No drops
		/// them.
		/// </summary>
		public override void NotifyEnvironmentChange(FunctionArguments args)
		{
			if (IsDirty)
			{
				if (MessageBox.Show("Skal ændringerne gemmes?", " ", MessageBoxButtons.YesNo) == DialogResult.Yes)
					SaveOrtoVisitationSchema(this, new EventArgs());
			}

			base.NotifyEnvironmentChange(args);
		
			//reset from the former result
			_resultItem = args["newResultItem"] as ResultItem;
			// The new result replaces the current one, and Save and Approve are reset as they are
			// on start.
			PopulateObjectFromDatabase(_resultItem as OrtoVisitationSchemaDataObject);
			CurrentResultItem = _resultItem;
			MenuItemSave.Enabled = false;
			IsDirty = false;

			// reset the approve status
			if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
				MenuItemApprove.Enabled = !(_resultItem.Status.isApproved);
			else
				MenuItemApprove.Enabled = false;


		}

		/// <summary>
		/// Saves only when there are changes in the schema itself, after the base has saved its
		/// own.
		/// </summary>
		public override void SaveChanges()
		{
			base.SaveChanges();
			if (IsDirty)
				this.SaveOrtoVisitationSchema(this, new EventArgs());
		}

		/// <summary>
		/// Keeps the object so that Print can refill the control from it later.
		/// </summary>
		public void PopulateObjectFromDatabase(OrtoVisitationSchemaDataObject dataObj)
		{
			objOrtoVisitationData = dataObj;
			objOrtoVisitationData.setFromResult();

			FillGUI(objOrtoVisitationData);
		}

		private void FillGUI(OrtoVisitationSchemaDataObject objOVSDO)
		{
			_ctrl.FillGUI(objOVSDO);
		}

		/// <summary>
		/// Only copies control values into the object and prepares it; the caller's Commit stores
		/// it.
		/// </summary>
		private void CollectAndSave(OrtoVisitationSchemaDataObject objOrtoVisitation)
		{
			objOrtoVisitation = _ctrl.FillDataObject(objOrtoVisitation);
			objOrtoVisitation.prepareForSave();
		}

		private void SaveOrtoVisitationSchema(Object sender, EventArgs e)
		{
			// Je TMTAB01 tilbage til evaluering
			_CBM.Edit();

			// On any failure the open edit session is cancelled before `throw;` rethrows with the
			// original stack trace; the wait cursor is restored in every case.
			try
			{
				Cursor.Current = Cursors.WaitCursor;

				OrtoVisitationSchemaDataObject objOVSresult = null;
                foreach (ResultItem iRes in _intervention.Results)
                {
                    if (iRes.SKSCode == RESULT_TYPE)
                    {
                        if (objOVSresult == null || iRes.statusHistory[iRes.statusHistory.Count - 1].Documented.Date > objOVSresult.statusHistory[objOVSresult.statusHistory.Count - 1].Documented.Date)
                            objOVSresult = (OrtoVisitationSchemaDataObject)iRes;
                    }
                }

                if (objOVSresult == null)
                {
                    objOVSresult = new OrtoVisitationSchemaDataObject();
                    objOVSresult.RiskEvaluation = new ArrayList();
                }

				// Every save creates a new result item, so earlier schema results stay on the
				// intervention.
				OrtoVisitationSchemaDataObject iNewObject = (OrtoVisitationSchemaDataObject)CBM.createResultItem(RESULT_TYPE);
				CollectAndSave(iNewObject);
                
				_intervention.Results.Add(iNewObject);
				// The status code is set before Commit so that it is stored with the new item.
				iNewObject.Status.SKScode = "TMTAB01";

				_CBM.Commit();

				// The new item becomes the current result, so a later Approve acts on it.
				CurrentResultItem = iNewObject;
				_resultItem = iNewObject;

				if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
					MenuItemApprove.Enabled = !(iNewObject.Status.isApproved);
				else
					MenuItemApprove.Enabled = false;
				
				MenuItemSave.Enabled = false;
				IsDirty = false;
				IsDirty = false;

				Documented = iNewObject.Status.Documented.Date;
			}
			catch (Exception)
			{
				// Cancel the edit session
				if (_CBM.InEditMode)
					_CBM.Cancel();

				// ..and propagate the exception
				throw;
			}
			finally
			{
				Cursor.Current = Cursors.Arrow;
			}
		}

		/// <summary>
		/// Approves the current result in its own edit session; for anyone who is not a dentist,
		/// the menu is simply disabled.
		/// </summary>
		private void ApproveOrtoVisitationSchema(object sender, EventArgs e)
		{
			if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
			{
				_CBM.Edit();
				_resultItem.Status.Approve(LoggedUserProfile.UserId);
				_CBM.Commit();
				MenuItemApprove.Enabled = false;
				OnApproveSatusChanged(sender, e);
			}
			else
			{
				if (MenuItemApprove.Enabled)
					MenuItemApprove.Enabled = false;
			}
		}

		/// <summary>
		/// QueryClose may save or let the user cancel; the completion callback fires before Close,
		/// and only when a caller asked for one.
		/// </summary>
		private void CloseOrtoVisitationSchema(object sender, EventArgs e)
		{
			if(this.QueryClose())
			{
				if (this.IsCallbackRequired)
				{
					FunctionCompleteEventArgs completeEventArgs = new FunctionCompleteEventArgs();
					completeEventArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;
					base.OnFunctionCompletion(this, completeEventArgs);
				}
				Close();
			}
		}

		public override void Close()
		{
			base.Close();
		}

		/// <summary>
		/// Only the first change does any work; later changes find IsDirty already set.
		/// </summary>
		private void OrtoVisitationSchemaChanged(Object sender, EventArgs e)
		{
			// Indicate that changes has been done, also if not done to the DataObject-instance.
			if (!IsDirty)
			{
				IsDirty = true;

				// Enable the save button
				MenuItemSave.Enabled = true;

				// Disable the approve button
				if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
					MenuItemApprove.Enabled = false;
			}
		}

		//create new booking
		private void CreateOrtoVisitationBooking(Object sender, EventArgs e)
		{
			// Launches booking function M212 with bookingReturnDelegate as its completion
			// callback.
			FunctionArguments fa = new FunctionArguments();
			fa.Add("patientObject", this._iPatient);
			
			LaunchFunctionEventAgrs args =
				new LaunchFunctionEventAgrs("M212", true, new UIPCallBackDelegate(bookingReturnDelegate), fa);
			base.OnFunctionLaunchRequest(this, args);
		}

		/// <summary>
		/// Yes saves, and an exception from the save propagates out; No clears IsDirty so later
		/// checks do not ask again; Cancel keeps the screen open.
		/// </summary>
		public override bool QueryClose()
		{
			if (IsDirty)
			{
				switch (DisplayUserMessage(Properties.Resources.patientDataUIPqueryClose, MessageBoxButtons.YesNoCancel))
				{
					case DialogResult.Yes:
						SaveOrtoVisitationSchema(this, null);
						break;
					case DialogResult.No:
						IsDirty = false;
						break;
					case DialogResult.Cancel:
						return false;
				}
			}

			return (true);
		}

		/// <summary>
		/// After a successful booking, looks up the dentist, the booking type, the first chair and
		/// that chair's clinic, and throws if any lookup returns null. It then writes a summary
		/// line into TextBoxNewVisitation: initials/clinic short name, start date as dd-MM-yyyy,
		/// booking type description and status text. Last, it records a TMTAR05 diagnose with
		/// status TMTABA01 in its own edit session.
		/// </summary>
		private void bookingReturnDelegate(FunctionCompleteEventArgs returnValues)
		{
			if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
			{
				//get the booking
				BookingObject LaunchedBookingObject =
					(BookingObject)returnValues.ReturnValues["bookingObject"];
				if (LaunchedBookingObject == null)
					throw new ArgumentNullException("BookingObject");

				//get booking type
				BookingTypeObject objBookingTypeObject;
				DataManagerFactory.KeywordDataManager.GetKeyword("Booking");
				Keyword objBookingStatusKey = DataManagerFactory.KeywordDataManager.BookingStatus;

				DentistObject objDentistObject = null;
				DentistDataManager objDDM = DataManagerFactory.DentistDataManager;

				objDentistObject =
					(DentistObject)(objDDM.GetObjectByID(
					LaunchedBookingObject.PrimaryDentistId.ToString()));
				if (objDentistObject == null) throw new ArgumentNullException("DentistObject");

				objBookingTypeObject =
					(BookingTypeObject)(DataManagerFactory.BookingTypeDataManager.
					GetObjectByID(LaunchedBookingObject.BookingTypeId.ToString()));
				if (objBookingTypeObject == null) throw new ArgumentNullException("BookingTypeObject");

				ChairObject objChairObject;
				ClinicObject objClinicObject;

				if (LaunchedBookingObject.ChairIds == null || LaunchedBookingObject.ChairIds.Count == 0)
					throw new ArgumentException(
						"Contrary to expectations - the booking is not linked to any chairs",
						"ChairObject");

				// Only the first linked chair is used to find the clinic.
				int chairId = LaunchedBookingObject.ChairIds[0];

				objChairObject =
					(ChairObject)(DataManagerFactory.ChairDataManager.GetObjectByID(
					chairId.ToString()));
				if (objChairObject == null)
					throw new ArgumentNullException("ChairObject");
				// Fetch clinic object
				objClinicObject =
					(ClinicObject)(DataManagerFactory.ClinicDataManager.GetObjectByID(
					objChairObject.ClinicId.ToString()));
				if (objClinicObject == null)
					throw new ArgumentNullException("ClinicObject");

				_ctrl.TextBoxNewVisitation.Text =
					objDentistObject.Initials + "/" +
					objClinicObject.ShortName + ", " +
					LaunchedBookingObject.StartTime.ToString("dd-MM-yyyy") + ", " +
					objBookingTypeObject.Description + ", " +
					objBookingStatusKey.GetItemText(LaunchedBookingObject.Status.ToString());

				CBM.Edit();
				try
				{
					DiagnoseItem diag = CBM.createDiagnoseItem("TMTAR05", new LocationReference(313));
					diag.Status.SKScode = "TMTABA01";
					diag.Status.Note = "Visitation igen";

					// Requires the intervention to hold at least one diagnose.
					diag.ParentDiagnose = _intervention.Diagnoses[0].ParentDiagnose;

					CBM.Commit();
				}
				catch (Exception)
				{
					// Cancel the edit session
					if (CBM.InEditMode)
						CBM.Cancel();

					// ..and propagate the exception
					throw;
				}
			}
		}



		/// <summary>
		/// Calculates toothlist
		/// </summary>
		/// <param name="alDiagnoseItems"></param>
		/// <returns>toothlist as string</returns>
		private static string CalcToothListUsingDiagnoseItem(ArrayList alDiagnoseItems)
		{
			// Skips diagnoses with status TMTABA02 and lists each AnatomyId once, in first-seen
			// order: locations A, B on one diagnose and B, C on another give "A, B, C". Returns
			// null when nothing qualifies.
			Hashtable hashParts = new Hashtable();
			string strResultTooth = null;
			foreach (DiagnoseItem iDiagnoseItem in alDiagnoseItems)
			{
				if (iDiagnoseItem.Status.SKScode != "TMTABA02")
				{
					foreach (PrireRel.Journal.JournalLocationObject l in
						iDiagnoseItem.Location.Locations)
					{
						if (!hashParts.ContainsKey(l.AnatomyId))
						{
							strResultTooth = strResultTooth + l + ", ";
							hashParts.Add(l.AnatomyId, l);
						}
					}
				}
			}
			if (strResultTooth != null && strResultTooth.Length > 0)
			{
				// Drops the trailing ", " left by the last appended location.
				strResultTooth = strResultTooth.Substring(0, strResultTooth.Length - 2);
			}
			return strResultTooth;
		}

		private static string CalcDateString(ArrayList alDiagnoseItems)
		{
			string strDateString = null;
			// Start value that any later documented date replaces; despite its name, the loop
			// keeps the most recent date, and on a tie the first one found.
			DateTime dateOldest = new DateTime(1970, 1, 1);
			foreach (DiagnoseItem iDiagnoseItem in alDiagnoseItems)
			{
				if (iDiagnoseItem.Status.SKScode != "TMTABA02")
				{
					if (iDiagnoseItem.Status.Documented.Date.CompareTo(dateOldest) > 0)
					{
						dateOldest = iDiagnoseItem.Status.Documented.Date;
						strDateString = iDiagnoseItem.Term;
					}
				}
			}

			// Returns "" when no non-TMTABA02 diagnose replaced the start value or its term was
			// null; otherwise returns "dd-MM-yyyy: term".
			if (dateOldest.Year != 1970 && strDateString != null)
				return dateOldest.ToString("dd-MM-yyyy") + ": " + strDateString;
			return "";
		}

		/// <summary>
		/// Rebuilds four read-only fields from the continuation's diagnoses, each by its own SKS
		/// code match. Trauma, erosion and agenesis show tooth lists; oral hygiene shows the latest
		/// date and term. The list is cleared before each group so that groups never mix.
		/// </summary>
		private void RefreshSchemaFromContinuation(object sender, EventArgs e)
		{
			ArrayList alDiagnoses = new ArrayList();

			//trauma
			alDiagnoses.Clear();
			foreach (DiagnoseItem iDiag in this.CBM.Diagnoses)
			{
				//tand luksation, til stede, traumatisk
				if (iDiag.SKSCode.StartsWith("DT148")
					&& iDiag.Status.SKScode == "TMTABA01")
				{
					alDiagnoses.Add(iDiag);
				}
			}
			_ctrl.TextBoxTrauma.Text = CalcToothListUsingDiagnoseItem(alDiagnoses);
            
			//erosion
			alDiagnoses.Clear();
			foreach (DiagnoseItem iDiag in this.CBM.Diagnoses)
			{
				//erosion, component of diag
				if (iDiag.SKSCode == "DK032" || iDiag.SKSCode == "DK032A" || iDiag.SKSCode == "DK032B")
				{
					alDiagnoses.Add(iDiag);
				}
			}
			this._ctrl.TextBoxErosions.Text = CalcToothListUsingDiagnoseItem(alDiagnoses);

			//mundhygiejne
			alDiagnoses.Clear();
			foreach (DiagnoseItem iDiag in this.CBM.Diagnoses)
			{
				//oral hygiejne,dialog uden finding
				if (iDiag.SKSCode == "VV00006A" || iDiag.SKSCode == "VV00006B" || iDiag.SKSCode == "VV00006C")
					//  VV00006A   Aftal gennemgang af opdateret instruktionsrapport på baggrund af smertefri slimhinder og tænder, men gingivitis.
					//    VV00006B   Aftal gennemgang af opdateret instruktionsrapport på baggrund af smertefri slimhinder og tænder, men plakniveauet er højt.
					//       VV00006C   Aftal gennemgang af opdateret instruktionsrapport på baggrund af smertefri slimhinder, tænder, mundhygiejne.

				{
					alDiagnoses.Add(iDiag);
				}
			}
			this._ctrl.TextBoxMundHygiejne.Text = CalcDateString(alDiagnoses);

			//agenesi
			alDiagnoses.Clear();
			foreach (DiagnoseItem iDiag in this.CBM.Diagnoses)
			{
				//agenesi, diag
				if (iDiag.SKSCode == "DK007C")
				{
					alDiagnoses.Add(iDiag);
				}
			}
			this._ctrl.TextBoxAplasi.Text = CalcToothListUsingDiagnoseItem(alDiagnoses);
		}

		/// <summary>
		/// Launches a child function into the given panel with no completion callback and returns
		/// the Guid that the launch arguments hold after the request.
		/// </summary>
		private Guid loadChildUIP(ScrollableControl viewPort, string funcId,
		  FunctionArguments args)
		{
			LaunchFunctionEventAgrs launchFuncArgs;
			launchFuncArgs = new LaunchFunctionEventAgrs(funcId, false, null, args);
			launchFuncArgs.ViewPort = viewPort;
			base.OnFunctionLaunchRequest(this, launchFuncArgs);
			return launchFuncArgs.LaunchedGuid;
		}

		/// <summary>
		/// The M70 child starts enabled, with the department journal, the patient and a maximum
		/// length of 7000.
		/// </summary>
		private void InitParserDiagnoseUIP()
		{
			FunctionArguments fa = new FunctionArguments();
			fa.Add(CONST_DEPARTMENT_JOURNAL, DepartmentJournal);
			fa.Add("patientObject", this._iPatient);
			fa.Add("enabled", true);
			fa.Add("maxLength", 7000);

			loadChildUIP(this._ctrl.panelParserDiagnose, "M70", fa);
		}

		/// <summary>
		/// Subscribes to status changes on current and later-added diagnoses, so that each change
		/// invalidates the department filter.
		/// </summary>
		private void InitDiagnoseList()
		{
			foreach (DiagnoseItem iDiagnose in this._CBM.Diagnoses)
			{
				iDiagnose.StatusChanged += diagnosis_StatusChanged;
			}
			this._CBM.Diagnoses.ItemAdded += Diagnoses_ItemAddedNew;


			// Without a department journal, NotFoundFilter makes the M51_A list show no items at
			// all.
			if (DepartmentJournal != null)
			{
				this._jifDeptJournalFilter = new FilterJournalItemsByDeptJournal(DepartmentJournal);
			}

			FunctionArguments fa = new FunctionArguments();
			fa.Add("patientObject", this._iPatient);
			fa.Add("LV.ConfigName", "OrtoVisMainDiagnoses");
			IJournalItemFilter filter = new JournalItemFilterAND();
			if (this._jifDeptJournalFilter != null)
			{
				// IQS et mm
				filter.Add(this._jifDeptJournalFilter);
			}
			else
			{
				// Don't show anything
				filter.Add(new NotFoundFilter());
			}
			fa[CONST_FILTER_CLASS_ARGS_KEY] = filter;

			loadChildUIP(this._ctrl.panelViewDiagnose, "M51_A", fa);
		}

		private void diagnosis_StatusChanged(object sender, System.EventArgs e)
		{
			// Invalidate filter
			if (this._jifDeptJournalFilter != null)
			{
				this._jifDeptJournalFilter.Invalidate();
			}
		}

		/// <summary>
		/// Diagnoses added after start are subscribed as well, so their status changes also
		/// invalidate the filter.
		/// </summary>
		private void Diagnoses_ItemAddedNew(InterventionItem sender, DiagnoseItem diagnose)
		{
			diagnose.StatusChanged += diagnosis_StatusChanged;
		}

		/// <summary>
		/// Filter that excludes every journal item.
		/// </summary>
		class NotFoundFilter : BaseJournalItemFilter
		{
			public override bool IsIncluded(JournalBaseItem jbm)
			{
				return false;
			}
		}

		/// <summary>
		/// Removes the handlers that InitDiagnoseList attached from the manager's current diagnoses
		/// and its ItemAdded event before the base disposes.
		/// </summary>
		public override void Dispose()
		{
			foreach (DiagnoseItem iDiagnose in this._CBM.Diagnoses)
			{
				iDiagnose.StatusChanged -= diagnosis_StatusChanged;
			}
			this._CBM.Diagnoses.ItemAdded -= Diagnoses_ItemAddedNew;
			base.Dispose();
		}

        /// <summary>
        /// Launches M1110 for the current patient with no completion callback.
        /// </summary>
        private void ButtonSendNemSMS_Click(object sender, System.EventArgs e)
        {
            LaunchFunctionEventAgrs launchFuncArgs = new LaunchFunctionEventAgrs("M1110", false, null, null);
            launchFuncArgs.FuncArgs["patientObject"] = this.PatientObject;

            base.OnFunctionLaunchRequest(this, launchFuncArgs);
        }
    }
}
