using System;
using System.Collections;
using System.Windows.Forms;

using PrireRel.Framework;

using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Printing;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.Journal.ArcheTypes;
using PrireRel.Journal;

using PrireRel.Interfaces;
namespace PrireRel.CybeTor.Journal.UI.TraumaSchemaOld
{
	/// <summary>
	/// Implements the Trama Schema UIP UserInterafce handler 
	/// </summary>
	public class TraumaSchemaOldUIP: PatientJournalContextUIPBase
	{
		internal const string MSG_ONCLOSE = "patientDataUIP.queryClose";
		private const string RESULT_TYPE ="TMTDBA";
		private ctrlTraumaSchemaOld ctrl = null;
		
		private InterventionItem InterventionI = null;
		private ResultItem ResultI = null;

		//logger
		private static log4net.ILog log =
			log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		private ContinuationBusinessManager ContinuationBM = null;

		//Collection to hold all days for Undersøgelse, used for '<' button in UI
		//For each intervention we have we are actually saving 2 separate Traum interventions, one for Undersøgelse and one for Consultation
		//The ctrlTraumaSchema thus handles both. 
		private ArrayList TraumaSchemaDateTime = new ArrayList();
		private ArrayList TraumaSchemaControlCollection = new ArrayList();

		public TraumaSchemaOldUIP()
		{
			//For context sensitive Help
			FunctionID = "M4010";
			FunctionName = "Traume skema";
			this.setWrappingContext(enumUIPContext.PatientJournal);
		}

		/// <summary>
		/// Hides the berverited start procedure for TamaSchema not yet supported
		/// </summary>
		public override void startFunction()
		{
			// Starting without arguments is refused; a patient and an intervention are needed.
			throw new UnableToStartUIPException("M4010 requires arguments");
		}


		/// <summary>
		/// This method must be called in order to initiate the Function. 
		/// CONST_INTERVENTION_OBJECT_KEY ="interventionObject" This InterventionObject will be where all Results are inserted to
		/// Also since Trama is a Journal Depenendt UI an PatientObject is required
		/// </summary>
		/// <param name="args"> </param>
		public override void startFunction(FunctionArguments args)
		{
			base.startFunction(args);
			if (PatientObject == null)
				throw new UnableToStartUIPException("M4010 requires a patientObject");

			// The base start is called a second time here, after the patient check.
			base.startFunction(args); //Must Always Call Base
			
			//args can hold new Result objects, an InterventionObject
			//and for the print function "print"
			IPatient PO = (IPatient)args["patientObject"];
			if (PO == null)
				throw  new System.NotSupportedException("Trama schema cannot be invoked without a PatientObject");

			// Every result read and saved on this screen is added to this intervention.
			InterventionI = args[CONST_INTERVENTION_OBJECT_KEY] as InterventionItem;
			if (InterventionI == null)
				throw  new System.NotSupportedException("Trama module cannot be invoked without an Intervention");

			ContinuationBM = BusinessManagers.continuationBusinessManager(PO);

			ctrl = new ctrlTraumaSchemaOld();

			MainControl = ctrl;


			//Connect MenuItem events
			MenuItemSave.Click += new System.EventHandler(MenuItemSave_Click);
			MenuItemApprove.Click += new System.EventHandler(MenuItemApprove_Click);
			MenuItemClose.Click += new System.EventHandler(MenuItemClose_Click);
			MenuItemDelete.Enabled = false;
			MenuItemCreate.Enabled = false;

			MenuItemPrint.Enabled = false;

			//If Interevtion already has a ResultItem, we load that into the Ctrl and disable the
			//Save buttons
			if (InterventionI.Results != null)
			{
				// An examination item goes through populate() and becomes ResultI, so with several
				// the last one in Results is shown; follow-up items each get their own panel.
				foreach (ResultItem ri in InterventionI.Results)
				{
					//Get Undersøgelse Result
					if (typeof(TraumaSchemaDataObject).IsAssignableFrom(ri.GetType()))
					{
						TraumaSchemaDataObject tsdo =(TraumaSchemaDataObject) ri;
						populate(tsdo);
						ResultI=tsdo;

						//Add all Dates of each Consultation, to calculate the next Saved consultation date
						TraumaSchemaDateTime.Add(ri.Status.Documented.Date);
					
					}else

					//Get all Consultation Results
					if (typeof(TraumaSchemaControlDataObject).IsAssignableFrom(ri.GetType()))
					{
						TraumaSchemaControlDataObject ctc = (TraumaSchemaControlDataObject) ri;
						populateControl(ctc);
						TraumaSchemaControlCollection.Add(ctc);
					}

				}
			}

			// Approve is only offered to a dentist for an examination that is not yet approved.
			if (ResultI != null)
			{
				if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
					MenuItemApprove.Enabled = !ResultI.Status.isApproved;
				else
					MenuItemApprove.Enabled = false;
			}
			else
			{
				MenuItemApprove.Enabled = false;
			}

			// Loading the saved items does not count as a change, so Save starts disabled.
			this.IsDirty =false;
			MenuItemSave.Enabled=false;

			//Also Connect The content Changed EventHandler
			ctrl.guiWatcherTraumaSchema.ContentChanged += new System.EventHandler(this.guiWatcherTraumaSchema_ContentChanged);

			//for our Dynamic Panel
			ctrl.ControlChanged += new System.EventHandler(ctrl_ControlChanged);

			// With a "print" argument the record is printed at once after loading, without a
			// preview.
			if (args.Contains("print"))
				Print(false);

			MenuItemPrint.Click += new EventHandler(MenuItemPrint_Click);
		}

		void MenuItemPrint_Click(object sender, EventArgs e)
		{
			Print(false);
		}
		
		private void Print(bool preview)
		{ 
			// Nothing is printed until an item has been saved or selected.
			if (CurrentResultItem == null)
				return;
			ControlPrinter cp = PrintHelper.GetControlPrinterForNonDynamicSchema(this.FunctionName, this, this.CurrentResultItem, this.PatientObject);
			cp.AddControl(ctrl.GroupBox1);
			cp.AddControl(ctrl.GroupBox2);
			cp.AddControl(ctrl.GroupBox3);
			cp.AddControl(ctrl.GroupBox4);
			cp.AddControl(ctrl.PanelConsultations);
			if (!preview)
				cp.Print();
			else
				cp.PrintPreview();
		}
	
		private void MenuItemSave_Click(object sender, System.EventArgs e)
		{
			try 
			{
				ContinuationBM.Edit();

				if (IsDirty == true)
				{
				// A new examination item is created on every save with changes; earlier items stay
				// in Results, and each adds a date to the list used by calcNextSavedDate.
				TraumaSchemaDataObject tsd = (TraumaSchemaDataObject)ContinuationBM.createResultItem(RESULT_TYPE);		
					
					InterventionI.Results.Add(prepareForSave(tsd));
					tsd.Status.SKScode = "TMTAB01";
					//Add Next Liste Date
					TraumaSchemaDateTime.Add(tsd.Status.Documented.Date);
					//Update current result item to be a Undersøgelse
					CurrentResultItem = tsd;
					ResultI = tsd;

					//Approve is only enabled for a dentist when the result is not yet approved
					if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
						MenuItemApprove.Enabled=!tsd.Status.isApproved;
					else
						MenuItemApprove.Enabled=false;					
				}

				// Only panels added since the last save become new items, so saving twice does not
				// store the same follow-up twice.
				if (ctrl.NewControlsSinceLast.Count != 0)
				{
					//New Controls compare to last Save, so only the controls that where added after
					//last save will show up here
					foreach (ctrlTraumaConsultationOld ctc in ctrl.NewControlsSinceLast)
					{
						TraumaSchemaControlDataObject tscd = (TraumaSchemaControlDataObject)ContinuationBM.createResultItem("TMTDBC");
						InterventionI.Results.Add(prepareControlForSave(tscd, ctc));
						tscd.Status.SKScode = "TMTAB01";
						TraumaSchemaControlCollection.Add(tscd);

						//Since we are re-creating all panels everytime
						//we hide the close button, but cannot remove cause its added code
						//to the collection, we can assume its not needed to have it here again
						ctc.ButtonClose.Visible = false;
					}
					// Cleared after the items are created so NotifyEnvironmentChange does not
					// re-add these panels as unsaved.
					ctrl.NewControlsSinceLast.Clear();
					//We always enable the new button, after closing of a Date
					//The next time we open a date we must disable the button, until that date is closed again
					ctrl.Button1.Enabled = true;
				}

				// Commit comes after all items are added so the examination and its follow-ups are
				// stored together.
				ContinuationBM.Commit();

				IsDirty=false;
				MenuItemSave.Enabled=false;
			} 
			catch
			{
				// On any failure the open edit is cancelled before rethrowing, so no half-saved
				// data is kept.
				if (ContinuationBM.InEditMode)
					this.ContinuationBM.Cancel();
				throw;
			}
		
		}


		private void MenuItemApprove_Click(object sender, System.EventArgs e)
		{
			try 
			{
				if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
				{
					ContinuationBM.Edit();
					ResultI.Status.Approve(LoggedUserProfile.UserId);
				}
				// Commit is called even for a non-dentist, when no Edit was started.
				ContinuationBM.Commit();
				//Notify about the approve event 
				OnApproveSatusChanged(sender, e);
				MenuItemApprove.Enabled = false;

			}
			catch
			{
				if (ContinuationBM.InEditMode)
					this.ContinuationBM.Cancel();
				throw;
			}
		}

		private void MenuItemClose_Click(object sender, System.EventArgs e)
		{
			if (QueryClose())
				Close();
		}

		private void guiWatcherTraumaSchema_ContentChanged(object sender, System.EventArgs e)
		{
			this.IsDirty =true;
			MenuItemSave.Enabled=true;

			//If we have an ResultItem Allready we just toggle
			//the Approve enabled presence, it will be disabled if we save it.
			if (this.ResultI != null)
				if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
					MenuItemApprove.Enabled=!this.ResultI.Status.isApproved;
				else
					MenuItemApprove.Enabled=false;
		}

		public override bool QueryClose() 
		{
			if(IsDirty == true)
			{
				switch ( DisplayUserMessage( MSG_ONCLOSE, MessageBoxButtons.YesNoCancel ) )
				{
					case DialogResult.Yes:
						// Save runs with null EventArgs; if it throws, the exception leaves
						// QueryClose and the form stays open.
						MenuItemSave_Click(this, null );
						break;

					case DialogResult.No:
						// Answering No discards the changes by clearing the flag so the close goes
						// on.
						IsDirty = false;
						break;

					case DialogResult.Cancel:
						return false;
				}
			}
			return true;
		}

		private void ctrl_ControlChanged(object sender, System.EventArgs e)
		{
			MenuItemSave.Enabled=true;
			
			//If we have an ResultItem Allready we just toggle
			//the Approve enabled presence, it will be disabled if we save it.
			if (this.ResultI != null)
				if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
					MenuItemApprove.Enabled=!this.ResultI.Status.isApproved;
				else
					MenuItemApprove.Enabled=false;
				
				else
				{
					MenuItemApprove.Enabled=false;
				}
		}

		/// <summary>
		/// Call back for notification of the current PasientContext about to change, or changed
		/// </summary>
		/// <param name="args"></param>
		public override void NotifyEnvironmentChange(FunctionArguments args)
		{
			//Disconnect while the controls are updated
			ctrl.guiWatcherTraumaSchema.ContentChanged -= new EventHandler(guiWatcherTraumaSchema_ContentChanged);
			
			//get new PO
			base.NotifyEnvironmentChange(args);
			
			//get new RI
			this.ResultI = args["newResultItem"] as ResultItem;
			if (this.ResultI is TraumaSchemaDataObject)
				populate((TraumaSchemaDataObject)this.ResultI);
			this.CurrentResultItem = ResultI;

			if (this.ResultI != null)
			{
				if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
					MenuItemApprove.Enabled=!this.ResultI.Status.isApproved;
				else
					MenuItemApprove.Enabled=false;
			}
			else
			{
				MenuItemApprove.Enabled=false;
			}

			//Remove all panel items
			if (TraumaSchemaControlCollection != null)
			{
				// All panels are rebuilt for the selected examination, so the button is re-enabled
				// first and may be disabled again below.
				ctrl.clearControls();
				ctrl.Button1.Enabled = true;
				//Find the date based off the current control date
				DateTime tscdDate = ResultI != null ? calcNextSavedDate(ResultI.Status.Documented.Date) : System.DateTime.Now.AddYears(1);

				foreach (TraumaSchemaControlDataObject ctc in TraumaSchemaControlCollection)
				{
					if (tscdDate.CompareTo(ctc.Status.Documented.Date) >= 0)
						populateControl(ctc);
				}
			}

			//Update the controls to Undersøgelse, if user has clicked somewhere instead of save, so the new controls are ready for the next date
			//When we click we loose the ExistingControlAdded from the save
			if (ctrl.NewControlsSinceLast.Count != 0)
			{
				ctrl.Button1.Enabled = true;
				DateTime tscdDate = ResultI != null ? calcNextSavedDate(ResultI.Status.Documented.Date) : System.DateTime.Now.AddYears(1);
				foreach (ctrlTraumaConsultationOld ctrl2 in ctrl.NewControlsSinceLast)
				{
					// Unsaved consultations keep their date only as label text, so the date is
					// parsed back from it; a label that does not parse throws here.
					if (tscdDate.CompareTo(DateTime.Parse(ctrl2.LabelDate.Text)) >= 0)
						ctrl.PanelConsultations.Controls.Add(ctrl2);
				}
			}

			// The new button stays disabled while unsaved consultation panels exist, overriding
			// the value calcNextSavedDate may have set.
			if (ctrl.NewControlsSinceLast.Count == 0)
			{
				ctrl.Button1.Enabled = true;
			}
			else
			{
				ctrl.Button1.Enabled = false;
			}

			MenuItemSave.Enabled=false;

			//Connect it again
			ctrl.guiWatcherTraumaSchema.ContentChanged += new EventHandler(guiWatcherTraumaSchema_ContentChanged);

			
		}

		//NextDateAfterThis -ResultI of the Undersoegelse (Documnented date)
		private DateTime calcNextSavedDate(DateTime NextDateAfterThis)
		{
			//Sort ascending, so the next entry in the list is the next saved date
			TraumaSchemaDateTime.Sort();
			// The list is sorted in place first, so index n + 1 is the next later date. A date not
			// in the list, or the last date, gives now plus one year so every consultation is
			// shown.
			for (int n = 0; n < TraumaSchemaDateTime.Count; n++)
			{
				//Find the next consulation that is after NextDateAfterThis, also return Now() at the end of the list
				if (NextDateAfterThis.CompareTo(TraumaSchemaDateTime[n]) == 0)
				{
					if (n + 1 != TraumaSchemaDateTime.Count)
					{
						// Side effect: when a later examination exists the new-consultation button
						// is disabled, because follow-ups may only be added to the newest
						// examination.
						ctrl.Button1.Enabled = false;
						return (DateTime)TraumaSchemaDateTime[n + 1];
					}
					else
						return System.DateTime.Now.AddYears(1);
				}
			}
			//we default to the far future date 
			return System.DateTime.Now.AddYears(1);
		}

		private TraumaSchemaControlDataObject prepareControlForSave(TraumaSchemaControlDataObject tscd, ctrlTraumaConsultationOld CTC)
		{
			//For ToothName we need to calculate the AnatomiId, cause the control only holds a simple Tooth Name string
			//Example i11 -> 11
			int anatomiId;
			// Rows 0..12 are read; a row with an empty or null tooth name in column 0 is skipped,
			// so only named teeth are saved.
			for (int k = 0; k <= 12; k++)
			{
				if (CTC.Grid1.GetCell(k, 0).Value != "" && CTC.Grid1.GetCell(k, 0).Value != null)
				{ 
					// The grid holds only a tooth name, so the anatomy id is derived from it, e.g.
					// "i11" gives 11.
					anatomiId = JournalHelper.CalcAnatomiIdFromToothName(CTC.Grid1.GetCell(k, 0).Value);
					tscd.Roentgen.Add(new LocationStrSimple("TMTDBC001", CTC.Grid1.GetCell(k, 1).Value, anatomiId));
					tscd.Oemhed_ved_tryk.Add(new LocationStrSimple("TMTDBC002", CTC.Grid1.GetCell(k, 2).Value, anatomiId));
					tscd.Oemhed_ved_percussion.Add(new LocationStrSimple("TMTDBC003", CTC.Grid1.GetCell(k, 3).Value, anatomiId));
					tscd.Vitalitet.Add(new LocationStrSimple("TMTDBC004", CTC.Grid1.GetCell(k, 4).Value, anatomiId));
					tscd.Farve.Add(new LocationStrSimple("TMTDBC005", CTC.Grid1.GetCell(k, 5).Value, anatomiId));
					tscd.Loesning.Add(new LocationStrSimple("TMTDBC006", CTC.Grid1.GetCell(k, 6).Value, anatomiId));
					tscd.Resorption.Add(new LocationStrSimple("TMTDBC007", CTC.Grid1.GetCell(k, 7).Value, anatomiId));
					tscd.Aendret_roddannelse.Add(new LocationStrSimple("TMTDBC008", CTC.Grid1.GetCell(k, 8).Value, anatomiId));
				}
			}
			//Since we are entering the data manually, we need to add the SKS explictly
			tscd.addTraumaControlSKSCodes();
			return tscd;
		}

		private void populateControl(TraumaSchemaControlDataObject tscd)
		{
			// Detached while the panel is built, so filling in saved values does not mark the
			// screen as changed.
			ctrl.ControlChanged -= new EventHandler(ctrl_ControlChanged);

			tscd.setFromResult();
			ctrlTraumaConsultationOld ctrlTrama = ctrl.addControl(tscd);

			foreach (LocationStrSimple item in tscd.gridConsultation)
			{
				//find the proper row position
				int AnatomiPosition = tscd.anatomiIds.IndexOf(item.AnatomiId);
				//So now for the collection index, we find the proper column
				int klassIdPosition = Array.IndexOf(tscd.klassIds, item.Result.ResultType);
				// Records whose tooth or result type is not in the lists are skipped instead of
				// writing to row or column -1.
				if (klassIdPosition != -1 && AnatomiPosition != -1)
					ctrlTrama.Grid1.GetCell(AnatomiPosition, klassIdPosition + 1).Value = item.StringValue;
			}
			
			ctrlTrama.ButtonClose.Enabled = false;
			ctrlTrama.ButtonClose.Visible = false;
			if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist) && !tscd.Status.isApproved)
			{
				// Only unapproved follow-ups get an approve button, and only for a dentist; TSCDO
				// is the item CTC_controlApprove approves.
				ctrlTrama.buttonApprove.Visible = true;
				ctrlTrama.controlApprove += new EventHandler(CTC_controlApprove);
				ctrlTrama.TSCDO = tscd;
			}
			ctrl.ControlChanged += new EventHandler(ctrl_ControlChanged);
		}

		//This prepare method is only valid for the Undersøgelse TraumaSchema
		private TraumaSchemaDataObject prepareForSave(TraumaSchemaDataObject tsd)
		{
			DateTime date = ctrl.DateTimePickerDate.Value;
			DateTime time = ctrl.DateTimePickerTime.Value;
			tsd.TimeOfAccident = new DateTime(date.Year, date.Month, date.Day, time.Hour, time.Minute, time.Second);

			tsd.Where = ctrl.TextBoxSted.Text;
			tsd.How = ctrl.TextBoxHvordan.Text;
			if (ctrl.RadioButtonSkadenSketMindre.Checked == true)
				tsd.TreatmentStartedWithinOneHour = true;
			else
				tsd.TreatmentStartedWithinOneHour = false;
			tsd.TissueDamage = ctrl.TextBoxBloeddelsskade.Text;
			tsd.JawFracture = ctrl.TextBoxKaebeFractur.Text;
			tsd.OkRight = ctrl.TextBoxOkklusionHoejre.Text;
			tsd.OkLeft = ctrl.TextBoxOkklusionVenstre.Text;
			tsd.OkFront = ctrl.TextBoxOkklusionFront.Text;
			tsd.OkFrontOverbite = ctrl.TextBoxOverbid.Text;
			tsd.SpaceRel = ctrl.TextBoxPladsforhold.Text;
			try
			{
				// Fields are joined with '$' as the separator, so any '$' typed by the user is
				// stripped first; otherwise populate() would split the value into the wrong text
				// boxes.
				tsd.InsuranceCompanyAddressPhone = ctrl.TextBoxForsikingNavn.Text.Replace("$", "") + "$" + ctrl.TextBoxForsikringAdresse.Text.Replace("$", "")
											   + "$" + ctrl.TextBoxForsikringTlf.Text.Replace("$", "");
			}
			catch
			{
				//This is used for backward compabillity
			}
			tsd.AccidentNumber = ctrl.TextBoxSkadeNr.Text;
			tsd.PoliceNumber = ctrl.TextBoxPoliceNr.Text;
			if (ctrl.CheckBoxAnmeldt.Checked == true)
				tsd.ReportedDate = ctrl.DateTimePickerAnmeldt.Value;
			else
				tsd.ReportedDate = new DateTime(1971);
			if (ctrl.CheckBoxBekraeftet.Checked == true)
				tsd.ConfirmedDate = ctrl.DateTimePickerBekraeftet.Value;
			else
				tsd.ConfirmedDate = new DateTime(1971);
			tsd.Compensation = ctrl.TextBoxErstatning.Text;
			if (ctrl.CheckBoxKopiTilHjemmet.Checked == true)
				tsd.CopyToHome = true;
			else
				tsd.CopyToHome = false;
			tsd.Hospital = ctrl.TextBoxHospital.Text;
			tsd.Penicillin = ctrl.TextBoxPenicillin.Text;
			tsd.Tetanus = ctrl.TextBoxTetanus.Text;
			tsd.DentalDiagnose = ctrl.TextBoxDentaleDiagnoser.Text;
			tsd.Notes = ctrl.TextBoxNoter.Text;
		

			int AnatomiId; 
			for (int i = 0; i <= 12; i++)
			{ 
				if (ctrl.GridUndersoegelse.GetCell(i, 0).Value != "" && ctrl.GridUndersoegelse.GetCell(i, 0).Value != null)
				{ 
					AnatomiId = JournalHelper.CalcAnatomiIdFromToothName(ctrl.GridUndersoegelse.GetCell(i, 0).Value); 
					tsd.Aplasi.Add(new LocationStrSimple("TMTDBAC008", ctrl.GridUndersoegelse.GetCell(i, 1).Value, AnatomiId)); 
					tsd.Exarticulation.Add(new LocationStrSimple("TMTDBAC009", ctrl.GridUndersoegelse.GetCell(i, 2).Value, AnatomiId)); 
					tsd.Roddannelse.Add(new LocationStrSimple("TMTDBAC010", ctrl.GridUndersoegelse.GetCell(i, 3).Value, AnatomiId)); 
					tsd.MM_intrusion.Add(new LocationStrSimple("TMTDBAC011", ctrl.GridUndersoegelse.GetCell(i, 4).Value, AnatomiId)); 
					tsd.MM_extrusion.Add(new LocationStrSimple("TMTDBAC012", ctrl.GridUndersoegelse.GetCell(i, 5).Value, AnatomiId)); 
					tsd.MM_facial.Add(new LocationStrSimple("TMTDBAC013", ctrl.GridUndersoegelse.GetCell(i, 6).Value, AnatomiId)); 
					tsd.MM_oral_dislokation.Add(new LocationStrSimple("TMTDBAC014", ctrl.GridUndersoegelse.GetCell(i, 7).Value, AnatomiId)); 
					tsd.Kronefractur.Add(new LocationStrSimple("TMTDBAC015", ctrl.GridUndersoegelse.GetCell(i, 8).Value, AnatomiId)); 
					tsd.Krone_rodfractur.Add(new LocationStrSimple("TMTDBAC016", ctrl.GridUndersoegelse.GetCell(i, 9).Value, AnatomiId)); 
					tsd.Rodfractur.Add(new LocationStrSimple("TMTDBAC017", ctrl.GridUndersoegelse.GetCell(i, 10).Value, AnatomiId)); 
					tsd.Lsning.Add(new LocationStrSimple("TMTDBAC018", ctrl.GridUndersoegelse.GetCell(i, 11).Value, AnatomiId)); 
					tsd.Vitalitet.Add(new LocationStrSimple("TMTDBAC019", ctrl.GridUndersoegelse.GetCell(i, 12).Value, AnatomiId)); 
					tsd.Farve.Add(new LocationStrSimple("TMTDBAC020", ctrl.GridUndersoegelse.GetCell(i, 13).Value, AnatomiId)); 
					tsd.Mhed_ved_tryk.Add(new LocationStrSimple("TMTDBAC021", ctrl.GridUndersoegelse.GetCell(i, 14).Value, AnatomiId)); 
					tsd.Mhed_ved_percussion.Add(new LocationStrSimple("TMTDBAC022", ctrl.GridUndersoegelse.GetCell(i, 15).Value, AnatomiId)); 

					tsd.Extraktion.Add(new LocationStrSimple("TMTDBAB005", ctrl.GridTreatment.GetCell(i, 1).Value, AnatomiId));
					tsd.Reimplantation.Add(new LocationStrSimple("TMTDBAB006", ctrl.GridTreatment.GetCell(i, 2).Value, AnatomiId));
					tsd.Transplantation.Add(new LocationStrSimple("TMTDBAB007", ctrl.GridTreatment.GetCell(i, 3).Value, AnatomiId));
					tsd.Reponering.Add(new LocationStrSimple("TMTDBAB008", ctrl.GridTreatment.GetCell(i, 4).Value, AnatomiId));
					tsd.Fixation.Add(new LocationStrSimple("TMTDBAB009", ctrl.GridTreatment.GetCell(i, 5).Value, AnatomiId));
					tsd.Aflastning.Add(new LocationStrSimple("TMTDBAB010", ctrl.GridTreatment.GetCell(i, 6).Value, AnatomiId));
					tsd.Pulpabehandling.Add(new LocationStrSimple("TMTDBAB011", ctrl.GridTreatment.GetCell(i, 7).Value, AnatomiId));
					tsd.Beskyttelseskappe.Add(new LocationStrSimple("TMTDBAB012", ctrl.GridTreatment.GetCell(i, 8).Value, AnatomiId));
					tsd.Nuvafil.Add(new LocationStrSimple("TMTDBAB013", ctrl.GridTreatment.GetCell(i, 9).Value, AnatomiId));
					tsd.Beslibning.Add(new LocationStrSimple("TMTDBAB014", ctrl.GridTreatment.GetCell(i, 10).Value, AnatomiId));
					tsd.Medikam_behandling.Add(new LocationStrSimple("TMTDBAB015", ctrl.GridTreatment.GetCell(i, 11).Value, AnatomiId));
				}
			}
			//Since we are entering the data manually, we need to add the SKS explictly
			tsd.addTraumaSKSCodes();
			return tsd;
		}

		//populates the Traumaschema Undersegelse
		private void populate(TraumaSchemaDataObject tsd)
		{
			// Detached while fields are filled from the saved item, so loading does not set
			// IsDirty; reattached at the end.
			ctrl.guiWatcherTraumaSchema.ContentChanged -= new System.EventHandler(this.guiWatcherTraumaSchema_ContentChanged);

			// Grids are reset before rows are added, so teeth from a previously shown item do not
			// remain.
			ctrl.initGrids();
			tsd.setFromResult();
			ctrl.DateTimePickerDate.Value = tsd.TimeOfAccident;
			ctrl.DateTimePickerTime.Value = tsd.TimeOfAccident;
			ctrl.TextBoxSted.Text = tsd.Where;
			ctrl.TextBoxHvordan.Text = tsd.How;
			if (tsd.TreatmentStartedWithinOneHour == true)
			{
				ctrl.RadioButtonSkadenSketMindre.Checked = true;
				ctrl.RadioButtonSkadenSketMere.Checked = false;
			}
			else
			{
				ctrl.RadioButtonSkadenSketMere.Checked = true;
				ctrl.RadioButtonSkadenSketMindre.Checked = false;
			}
			ctrl.TextBoxBloeddelsskade.Text = tsd.TissueDamage;
			ctrl.TextBoxKaebeFractur.Text = tsd.JawFracture;
			ctrl.TextBoxOkklusionHoejre.Text = tsd.OkRight;
			ctrl.TextBoxOkklusionVenstre.Text = tsd.OkLeft;
			ctrl.TextBoxOkklusionFront.Text = tsd.OkFront;
			ctrl.TextBoxOverbid.Text = tsd.OkFrontOverbite;
			ctrl.TextBoxPladsforhold.Text = tsd.SpaceRel;
			try
			{
				// Values saved before this format have fewer than three '$' parts; the
				// IndexOutOfRange is swallowed, so the boxes filled before the failure keep their
				// values and the rest stay as they were.
				string[] data = tsd.InsuranceCompanyAddressPhone.Split('$');
				ctrl.TextBoxForsikingNavn.Text = data[0];
				ctrl.TextBoxForsikringAdresse.Text = data[1];
				ctrl.TextBoxForsikringTlf.Text = data[2];
			}
			catch
			{
				//used for backward support

			}
			ctrl.TextBoxSkadeNr.Text = tsd.AccidentNumber;
			ctrl.TextBoxPoliceNr.Text = tsd.PoliceNumber;
			// Year 1971 is the sentinel written by prepareForSave, year 1 is an unset DateTime;
			// both mean the box was not checked.
			if (tsd.ReportedDate.Year.Equals(1971))
			{
				ctrl.CheckBoxAnmeldt.Checked = false;
			}
			else if (tsd.ReportedDate.Year.Equals(1))
			{
				ctrl.CheckBoxAnmeldt.Checked = false;
			}
			else
			{
				ctrl.CheckBoxAnmeldt.Checked = true;
				ctrl.DateTimePickerAnmeldt.Value = tsd.ReportedDate;
			}
			if (tsd.ConfirmedDate.Year.Equals(1971))
			{
				ctrl.CheckBoxBekraeftet.Checked = false;
			}
			else if (tsd.ConfirmedDate.Year.Equals(1))
			{
				ctrl.CheckBoxBekraeftet.Checked = false;
			}
			else
			{
				ctrl.CheckBoxBekraeftet.Checked = true;
				ctrl.DateTimePickerBekraeftet.Value = tsd.ConfirmedDate;
			}
			ctrl.TextBoxErstatning.Text = tsd.Compensation;
			if (tsd.CopyToHome == true)
				ctrl.CheckBoxKopiTilHjemmet.Checked = true;
			else
				ctrl.CheckBoxKopiTilHjemmet.Checked = false;
			ctrl.TextBoxHospital.Text = tsd.Hospital;
			ctrl.TextBoxPenicillin.Text = tsd.Penicillin;
			ctrl.TextBoxTetanus.Text = tsd.Tetanus;
			ctrl.TextBoxDentaleDiagnoser.Text = tsd.DentalDiagnose;
			ctrl.TextBoxNoter.Text = tsd.Notes;

			//Add all saved teeth of this ResultItem in the GUI
			foreach (int AnatomiPosition in tsd.anatomiIds)
			{
				ctrl.AddTooth(JournalHelper.CalcToothNameFromAnatomiId(AnatomiPosition));
			}

			int klassIdPosition;
			//Populate the UnderSøgelse grid
			foreach (LocationStrSimple item in tsd.gridUndersoegelseRecords)
			{
				int AnatomiPosition = tsd.anatomiIds.IndexOf(item.AnatomiId);
				// The +1 skips the tooth-name column; this method has no -1 check, so an unknown
				// type lands in column 0.
				klassIdPosition = Array.IndexOf(tsd.gridUndersoegelseKlassIds, item.Result.ResultType) + 1;
				ctrl.GridUndersoegelse.GetCell(AnatomiPosition, klassIdPosition).Value = item.StringValue;
			}

			//And populate the Handling grid
			foreach (LocationStrSimple item in tsd.gridTreatmentRecords)
			{
				int AnatomiPosition = tsd.anatomiIds.IndexOf(item.AnatomiId);
				klassIdPosition = Array.IndexOf(tsd.gridTreatmentKlassIds, item.Result.ResultType) + 1;
				ctrl.GridTreatment.GetCell(AnatomiPosition, klassIdPosition).Value = item.StringValue;
			}
			ctrl.guiWatcherTraumaSchema.ContentChanged += new System.EventHandler(this.guiWatcherTraumaSchema_ContentChanged);

		}


		void CTC_controlApprove(object sender, EventArgs e)
		{
			try
			{
				if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
				{
					ContinuationBM.Edit();
					ctrlTraumaConsultationOld ctc = (ctrlTraumaConsultationOld)sender;
					// Approves only this follow-up item, not the examination.
					ctc.TSCDO.Status.Approve(LoggedUserProfile.UserId);
					ContinuationBM.Commit();
					ctc.buttonApprove.Visible = false;
					ctc.LabelDecidedBy.Text = PrireRel.Framework.Statics.TMCUser.Name;

				}
				else
				{
					// The approve button is only shown to dentists, so reaching this means the
					// screen state is inconsistent.
					throw new Exception("Godkend knappen skulle ikke være synlig!");
				}
			}
			catch
			{
				if (ContinuationBM.InEditMode)
					ContinuationBM.Cancel();
				throw;
			}
		}
	}
}
