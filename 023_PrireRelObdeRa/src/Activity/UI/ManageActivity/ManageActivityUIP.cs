using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

using CrystalDecisions.CrystalReports.Engine;

using Microsoft.CSharp.RuntimeBinder;

using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Delegates;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Person.DL;
using InstitutionObject = PrireRel.ObdeRa.Institution.DL.InstitutionObject;

namespace PrireRel.ObdeRa.Activity.UI.ManageActivity
{
	public class ManageActivityUIP : BaseUIP
	{
		#region private enum

		private enum enumFocusSetTo
		{
			Distrikt = 0,
			Type = 1,
			None = 2
		}

		/// <summary>
		/// Records which of the "district", "person" and "localarea" arguments were supplied.
		/// setSelectedAndFocusEnum sets it, and startFunction reads it to decide which combo boxes
		/// to preselect and in what order.
		/// </summary>
		private enum enumSelected
		{
			Distrikt = 0,
			LocalArea = 1,
			Person = 2,
			DistrictLocalArea = 3,
			DistrictPerson = 4,
			LocalAreaPerson = 5,
			All = 6,
			None = 7
		}
		#endregion

		#region variables

		//per local area sørger for at combobox distrikter og specialister opdateres
		private bool comboBoxLocalAreaSelectedIndexChangedFirst = true;

		//combobox viser hvilken som helst felt
		private const string CONST_COMBOBOX_DISTRICT_WILDCARD = "";

		//fremmed nøgle til tabel/dataset, dvs. viser distrikt-navn
		private const string CONST_COMBOBOX_DISTRICT_DISPLAY = "Name";

		/// <summary>
		/// Set to true only by lockPatientControls. While it is true for an existing activity, the
		/// header shows the family category stored on the activity, and Save does not overwrite
		/// that category with the child's current one.
		/// </summary>
		private bool headerLocked = false; // unlocked by default

		//activitet der arbejdes med, sat ved updatering - aktiviteten skal opdateres ved gemning.
		private ActivityObject _activityObject = null;

		/// <summary>
		/// Created in startFunction and assigned to MainControl. Every handler and helper reads and
		/// writes this control, so none of them can run before startFunction.
		/// </summary>
		private ctrlManageActivity _ctrlMA;

		#region entityobjects

		/// <summary>
		/// Local area taken from args["localarea"] by setSelectedAndFocusEnum and startFunction. It
		/// is used to preselect comboBoxLocalArea.
		/// </summary>
		private LocalAreaObject la = null;

		/// <summary>
		/// Entity candidates for the activity. startFunction sets one of them from
		/// args["entityObject"], while the CPR and search callbacks can later set child or
		/// parentObject. ResolveCurrentEntityId picks the one whose header section is selected.
		/// </summary>
		private ChildObject child = null;
		private ClassObject oclass = null;
		private ParentObject parentObject = null;
		private GroupObject group = null;
		private InstitutionObject institution = null;

		#endregion

		//settings here

		private ActivityConfig ac;
		/// <summary>
		/// General settings. Its DefaultChairId is read by startFunction and by
		/// comboBoxLocalArea_SelectedIndexChanged, so it must be loaded before either of them
		/// selects a district.
		/// </summary>
		private GeneralConfig config;

		//unpopulated mode
		private enumMode mode = enumMode.None;

		/// <summary>
		/// Starts as None, and stays None when no arguments are passed.
		/// </summary>
		private enumSelected selected = enumSelected.None;

		/// <summary>
		/// Gates two things: whether comboBoxLocalArea_SelectedIndexChanged picks a default
		/// district after rebuilding the list, and whether
		/// comboBoxActivityType_SelectedIndexChanged applies the type's default district.
		/// </summary>
		private bool allowSetDistrict = true;

		/// <summary>
		/// Set when the arguments carry both a start and an end time.
		/// comboBoxActivityType_SelectedIndexChanged then leaves the given end time alone instead
		/// of deriving it from the type's default duration.
		/// </summary>
		private bool lockDuration = false;
		#endregion

		#region constructor
		/// <summary>
		/// Sets the function identity and the display name that the framework uses for this screen.
		/// </summary>
		public ManageActivityUIP()
		{
			this.FunctionID = "F9100";
			this.FunctionName = "Aktivitet";
		}

		#endregion

		/// <summary>
		/// Starting without arguments takes the null-args path: no preselection, mode All, and
		/// times rounded up from now.
		/// </summary>
		public override void startFunction()
		{
			startFunction(null);
		}

		/// <summary>
		/// Order matters here. Configs and lists are loaded first, then selections are applied from
		/// args, then the mode and header are set by populateControl, and event handlers are
		/// attached last so that the programmatic filling does not trigger them.
		/// </summary>
		public override void startFunction(FunctionArguments args)
		{
			// Loaded first because SetDefaultOptions reads its default booking status and type
			// later in this method.
			ac = (ActivityConfig)ConfigFactory.configuration(ActivityConfig.ConfigID);

			#region populate control
			_ctrlMA = new ctrlManageActivity();

			//tilføj the all wildcard til localarea
			_ctrlMA.comboBoxLocalArea.Bind(DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true)), CONST_COMBOBOX_DISTRICT_DISPLAY, CONST_COMBOBOX_DISTRICT_WILDCARD);

			// Must be loaded before any explicit call to comboBoxLocalArea_SelectedIndexChanged
			// below, because that handler reads DefaultChairId.
			config = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

			// Must run before PopulateActivityTypes and before the entity dispatch further down.
			// When editing, both depend on args["entityObject"], which this call may add from the
			// activity itself.
			ResolveEntityObjectToSupportLegacyCodeBelow(args);

			PopulateActivityTypes(args);

			DataManagerFactory.keywordManager.Populate("bookingStatus", _ctrlMA.comboBoxStatus, null);

			_ctrlMA.buttonFindFirstTimeSlot.Click += new EventHandler(buttonFindFirstTimeSlot_Click);
			_ctrlMA.buttonFindMoreTimeSlots.Click += new EventHandler(buttonFindMoreTimeSlots_Click);

			MainControl = _ctrlMA;

			DataManagerFactory.keywordManager.Populate("preferredTime", _ctrlMA.comboBoxHourMask, null);
			DataManagerFactory.keywordManager.Populate("preferredEqualWeeks", _ctrlMA.comboBoxWeekMask, null);
			// The mask and count combo boxes start on their first entry, because calcWeekMask,
			// calcHourMask and the "more slots" search parse their selection. The search duration
			// defaults to 15 minutes.
			_ctrlMA.comboBoxWeekMask.SelectedIndex = 0;
			_ctrlMA.comboBoxHourMask.SelectedIndex = 0;
			_ctrlMA.comboBoxCount.SelectedIndex = 0;
			_ctrlMA.textBoxFindDuration.Text = "15";

			// Attached after the local area list is bound, so any SelectedIndexChanged raised
			// while binding never reaches this handler.
			this._ctrlMA.comboBoxLocalArea.SelectedIndexChanged += new EventHandler(comboBoxLocalArea_SelectedIndexChanged);

			//dermed ikke sagt at argumentlisten ikke er tom men har ikke nogen entry ala key eller id
			if (args != null)
			{
				setSelectedAndFocusEnum(args);

				if (selected == enumSelected.LocalArea | selected == enumSelected.LocalAreaPerson)
				{
					la = (LocalAreaObject)args["localarea"];


					// The handler is called explicitly after the selection, so that the district
					// and specialist lists are rebuilt for this local area.
					_ctrlMA.comboBoxLocalArea.SelectedItem = la;

					comboBoxLocalArea_SelectedIndexChanged(null, null);
				}
				else
				{
					// A district argument is applied only when the district is active. The
					// district lists must contain it before it can be selected, so the lists are
					// filled first by selecting its local area or by running the local area
					// handler.
					if (selected == enumSelected.Distrikt || selected == enumSelected.DistrictPerson || selected == enumSelected.DistrictLocalArea || selected == enumSelected.All)
					{
						DistrictObject dob = (DistrictObject)args["district"];
						if (dob.IsActive)
						{
							if (selected == enumSelected.DistrictLocalArea || selected == enumSelected.All)
							{

								// The local area is looked up by the district's ClinicId. Because
								// the local area handler is attached, selecting that area rebuilds
								// the district list, so the district can be selected afterwards.
								la = (LocalAreaObject)DataManagerFactory.localAreaDataManager.GetObjectByID(dob.ClinicId.ToString());

								_ctrlMA.comboBoxLocalArea.SelectedItem = la;
							}
							else
							{
								comboBoxLocalArea_SelectedIndexChanged(null, null);
							}

							_ctrlMA.comboBoxDistrict.SelectedItem = dob;
						}
						else
						{
							log.Debug("Ignoring inactive district in args. (id:" + dob.Id + ", name:" + dob.Name + ", localareaid:" + dob.LocalAreaId + ")");
						}
					}

				}

				// The local area chosen so far is remembered because the handlers called below may
				// change it. For example, the activity type handler may reset it to index 0. It is
				// restored further down.
				LocalAreaObject ooo = (LocalAreaObject)_ctrlMA.comboBoxLocalArea.SelectedItem;

				if (selected == enumSelected.Person || selected == enumSelected.DistrictPerson || selected == enumSelected.All || selected == enumSelected.LocalAreaPerson)
				{
					//har vi allerede et distrikt, skal det gives til personen - gør ikke noget hvis person er null - man kan ikke vælge nogle med null i distrikt
					DistrictObject dob = (DistrictObject)_ctrlMA.comboBoxDistrict.SelectedItem;

					comboBoxLocalArea_SelectedIndexChanged(null, null);

					PersonObject peo = (PersonObject)args["person"];

					// The passed person is selected only if the rebuilt specialist list contains
					// its id. Otherwise the current user is selected instead.
					if (_ctrlMA.comboBoxSpecialist.Items.Count > 0)
					{
						if (this._ctrlMA.comboBoxSpecialist.ContainsValue(peo.Id.ToString()))
						{
							_ctrlMA.comboBoxSpecialist.SelectedItem = peo;
						}
						else
						{
							//select user id
							_ctrlMA.comboBoxSpecialist.SelectedItem = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId.ToString());
						}
					}

					//skal undgå at det bruger vilkårligt distrikt og tillige at det ikke overskriver input til dette
					if (selected == enumSelected.All || selected == enumSelected.DistrictPerson)
					{
						_ctrlMA.comboBoxDistrict.SelectedItem = dob;
					}

				}
				else
				{
					// Without a person argument, the activity type handler applies the selected
					// type's defaults. Then the current user is preferred as specialist, falling
					// back to the first entry, and the district captured here is put back.
					DistrictObject dob = (DistrictObject)_ctrlMA.comboBoxDistrict.SelectedItem;

					comboBoxActivityType_SelectedIndexChanged(null, null);

					PersonObject peo = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId.ToString());

					if (_ctrlMA.comboBoxSpecialist.Items.Count > 0)
					{
						if (_ctrlMA.comboBoxSpecialist.ContainsValue(peo.Id.ToString()))
						{
							//select user id

							_ctrlMA.comboBoxSpecialist.SelectedItem = peo;
						}
						else
						{
							_ctrlMA.comboBoxSpecialist.SelectedIndex = 0;
						}
					}

					_ctrlMA.comboBoxDistrict.SelectedItem = dob;
				}

				//we reset back to selection to ensure that the user sees the selected local area as wanted
				if (ooo != null)
				{
					//we don't want to call this...
					_ctrlMA.comboBoxLocalArea.SelectedIndexChanged -= new EventHandler(comboBoxLocalArea_SelectedIndexChanged);
					// Done with the handler detached, so restoring the local area does not rebuild
					// the lists again and discard the district and specialist chosen above.
					_ctrlMA.comboBoxLocalArea.SelectedItem = ooo;

					_ctrlMA.comboBoxLocalArea.SelectedIndexChanged += new EventHandler(comboBoxLocalArea_SelectedIndexChanged);
				}

				allowSetDistrict = true;

				DateTime dt;
				DateTime et;
				// Times come from the arguments when given. A start time alone gets an end time
				// MinimumActivityDuration minutes later, and a start time together with an end
				// time also sets lockDuration.
				if (args["startTime"] != null)
				{

					dt = (DateTime)args["startTime"];
					if (args["endTime"] != null)
					{
						lockDuration = true;
						et = (DateTime)args["endTime"];
						//oh a proctools with a starttime and an endtime is given
						//so we should use that..
					}
					else
					{
						et = dt.AddMinutes(ActivityConfig.MinimumActivityDuration);
					}
				}
				else
				{
					if (args["endTime"] != null)
					{
						//some weird case not handled
						throw new NotSupportedException("don't pass endtime without starttime");
					}

					// Rounds now up to the next multiple of MinimumActivityDuration minutes. With
					// a value of 15, 10:07 gives a start of 10:15 and an end of 10:30. An exact
					// 10:00 also moves on to 10:15, because 15 - 0 % 15 is 15.
					dt = DateTime.Now;
					dt = dt.AddMinutes(ActivityConfig.MinimumActivityDuration - dt.Minute % ActivityConfig.MinimumActivityDuration);
					et = dt.AddMinutes(ActivityConfig.MinimumActivityDuration);
				}

				_ctrlMA.dateTimePickerActivityDate.Value = dt;
				_ctrlMA.maskedTextBoxStartTime.Text = dt.ToString("HH:mm");
				_ctrlMA.maskedTextBoxEndTime.Text = et.ToString("HH:mm");
				#region Populate child object in opened by aktiviteter screen
				// Editing an existing activity. The district and specialist lists are rebuilt from
				// active records through PopulateEnsurePresence, which is given the activity's
				// stored district and specialist ids.
				if (args["activityObject"] != null)
				{
					//update activity
					_activityObject = (ActivityObject)args["activityObject"];

					DataList districts = DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true));
					DataManagerFactory.districtDataManager.PopulateEnsurePresence(_ctrlMA.comboBoxDistrict, districts, _activityObject.PrimaryDistrictId, CONST_COMBOBOX_DISTRICT_DISPLAY, CONST_COMBOBOX_DISTRICT_WILDCARD);

					DataList localAreaList = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true));
					DataManagerFactory.personDataManager.PopulateEnsurePresence(_ctrlMA.comboBoxSpecialist, localAreaList, _activityObject.PrimarySpecialistId, CONST_COMBOBOX_DISTRICT_DISPLAY, CONST_COMBOBOX_DISTRICT_WILDCARD);
					

					// The local area is set to the one that owns the activity's district, with the
					// handler detached so that the lists just built are kept. If the district is
					// not found, the local area falls back to index 0, again without rebuilding.
					if (DataManagerFactory.districtDataManager.GetObjectByID(Convert.ToString(_activityObject.PrimaryDistrictId)) is DistrictObject districtObject)
					{
						object clinicObject = DataManagerFactory.localAreaDataManager.GetObjectByID(Convert.ToString(districtObject.ClinicId));
						this._ctrlMA.comboBoxLocalArea.SelectedIndexChanged -= new EventHandler(comboBoxLocalArea_SelectedIndexChanged);
						_ctrlMA.comboBoxLocalArea.SelectedItem = clinicObject;
						this._ctrlMA.comboBoxLocalArea.SelectedIndexChanged += new EventHandler(comboBoxLocalArea_SelectedIndexChanged);
					}
					else
					{
						this._ctrlMA.comboBoxLocalArea.SelectedIndexChanged -= new EventHandler(comboBoxLocalArea_SelectedIndexChanged);
						_ctrlMA.comboBoxLocalArea.SelectedIndex = 0;
						this._ctrlMA.comboBoxLocalArea.SelectedIndexChanged += new EventHandler(comboBoxLocalArea_SelectedIndexChanged);
					}
				}
				#endregion

				// The entity type is matched with GetType().Equals, so only exact types count. An
				// object of any other type leaves mode at None and leads to the ArgumentException
				// below.
				if (args["entityObject"] == null)
				{
					mode = enumMode.All;
				}
				else
				{
					// The header is locked as soon as any entity is passed, before its type is
					// checked.
					lockPatientControls();
					PrireRel.Data.DataObject patient = (PrireRel.Data.DataObject)args["entityObject"];
					if (patient.GetType().Equals(typeof(ChildObject)))
					{
						child = (ChildObject)patient;
						mode = enumMode.Child;
					}
					else if (patient.GetType().Equals(typeof(GroupObject)))
					{
						group = (GroupObject)patient;
						mode = enumMode.Group;
					}
					else if (patient.GetType().Equals(typeof(InstitutionObject)))
					{
						institution = (InstitutionObject)patient;
						mode = enumMode.Institution;
					}
					else if (patient.GetType().Equals(typeof(ClassObject)))
					{
						oclass = (ClassObject)patient;
						mode = enumMode.Class;
					}
					else if (patient.GetType().Equals(typeof(ParentObject)))
					{
						parentObject = (ParentObject)patient;
						mode = enumMode.Parent;
					}
				}

				if (mode == enumMode.None)
				{
					throw new ArgumentException("Unknown entity type for entity id " + _activityObject.ChildId);
				}
			}
			else
			{
				// Indicate population options has to be not restricted to selected focus
				mode = enumMode.All;

				// reset start date and time
				DateTime dt = DateTime.Now;
				//round up
				dt = dt.AddMinutes(ActivityConfig.MinimumActivityDuration - dt.Minute % ActivityConfig.MinimumActivityDuration);
				DateTime et = dt.AddMinutes(ActivityConfig.MinimumActivityDuration);
				this._ctrlMA.dateTimePickerActivityDate.Value = dt;
				this._ctrlMA.maskedTextBoxStartTime.Text = dt.ToString("HH:mm");
				this._ctrlMA.maskedTextBoxEndTime.Text = et.ToString("HH:mm");
			}

			// populateControl depends on mode and the entity fields, so it runs only after both
			// are settled.
			populateControl();

			_ctrlMA.SetMode(mode);
			// Attached after populateControl, so that filling the header does not trigger the find
			// and CPR handlers.
			_ctrlMA.FindChild += new EventHandler(_ctrlMA_FindChild);

			this._ctrlMA.FindParent += new EventHandler(_ctrlMA_FindParent);

			this._ctrlMA.ChildCprChanged += _ctrlMA_ChildCprChanged;
			this._ctrlMA.ParentCprChanged += _ctrlMA_ParentCprChanged;

			//only set default if there are no selected stuff
			if (config.DefaultChairId != null && _ctrlMA.comboBoxDistrict.SelectedItem == null && _ctrlMA.comboBoxLocalArea.SelectedItem == null)
			{
				DistrictObject dobj = (DistrictObject)DataManagerFactory.districtDataManager.GetObjectByID(config.DefaultChairId.Value.ToString());

				if (dobj.IsActive)
				{
					//autoselect LocalArea and District
					//indicate that we do not want to update ... to prevent overwriting..

					this._ctrlMA.comboBoxLocalArea.SelectedIndexChanged -= new EventHandler(comboBoxLocalArea_SelectedIndexChanged);

					// With the handler detached, the local area is selected by the district's
					// ClinicId. The district list is then filled by hand with the active districts
					// of that clinic, so that the default chair can be selected in it.
					_ctrlMA.comboBoxLocalArea.SelectedValue = dobj.ClinicId.ToString();

					DataFilterList ll = new DataFilterList();

					ll.Add(new SingleFieldFilter("clinicId", dobj.ClinicId.ToString()));
					ll.Add(new SingleFieldFilter("isActive", true));

					DataManagerFactory.districtDataManager.GetDataList(ll).Populate(_ctrlMA.comboBoxDistrict, CONST_COMBOBOX_DISTRICT_DISPLAY, CONST_COMBOBOX_DISTRICT_WILDCARD);

					_ctrlMA.comboBoxDistrict.SelectedValue = dobj.ChairId.ToString();

					this._ctrlMA.comboBoxLocalArea.SelectedIndexChanged += new EventHandler(comboBoxLocalArea_SelectedIndexChanged);
				}
			}

			_ctrlMA.Save += new EventHandler(buttonSave_Click);

			_ctrlMA.Cancel += new EventHandler(buttonCancel_Click);
			_ctrlMA.SaveAndSend += new EventHandler(_ctrlMA_SaveAndSend);

			_ctrlMA.ShowNotificationHistory += _ctrlMA_ShowNotificationHistory;

			// Attached last, so no content change raised during start-up reaches the handler that
			// marks the screen as changed.
			_ctrlMA.guiWatcher1.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);

			// Save starts enabled only for a new activity whose input is valid. When editing, it
			// stays disabled until guiWatcher1_ContentChanged checks the input again.
			_ctrlMA.SetSaveEnabled(ValidateInput(_ctrlMA, true) && !this.update);

			#endregion
		}

		/// <summary>
		/// Looks up parents by the typed CPR with surrounding spaces and all dashes removed, so
		/// "12-34" is searched as "1234". The first match becomes parentObject. With no match, both
		/// the field and the parent header are cleared.
		/// </summary>
		private void _ctrlMA_ParentCprChanged(object sender, TextChangedEventArgs e)
		{
			DataList dl = DataManagerFactory.parentDataManager.GetDataList(new SingleFieldFilter("cpr", e.Text.Trim().Replace("-", "")));

			if (!dl.IsEmpty)
			{
				parentObject = dl.First as ParentObject;

				populateParentInformation(parentObject);
			}
			else
			{
				parentObject = null;
				populateParentInformation(null);
			}
		}

		/// <summary>
		/// The activity type handler is attached in SetDefaultOptions, so it is detached here
		/// before the base class destroys the control.
		/// </summary>
		public override void Dispose()
		{
			this._ctrlMA.comboBoxActivityType.SelectedIndexChanged -= new EventHandler(comboBoxActivityType_SelectedIndexChanged);
			// Finally call the base implementation which destroys the control and the uip
			base.Dispose();
		}

		/// <summary>
		/// Handles the find parent button, launching a new instance of the function to obtain the result from there
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void _ctrlMA_FindParent(object sender, EventArgs e)
		{

			// Launches function F2300. Its result comes back through findParentReturnDelegate.
			LaunchFunctionEventAgrs leea = new LaunchFunctionEventAgrs("F2300", new UIPCallBackDelegate(findParentReturnDelegate), null);
			OnFunctionLaunchRequest(this, leea);
		}

		/// <summary>
		/// Handles the find child button, launching new instance of the function to obtain child result from there
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void _ctrlMA_FindChild(object sender, EventArgs e)
		{
			// Launches function F1500. Its result comes back through findChildReturnDelegate.
			LaunchFunctionEventAgrs leea = new LaunchFunctionEventAgrs("F1500", new UIPCallBackDelegate(findChildReturnDelegate), null);
			OnFunctionLaunchRequest(this, leea);
		}

		//update?
		private bool update
		{
			// True once an activity is being edited: either it came in through
			// args["activityObject"], or a first Save has created it.
			get
			{
				if (_activityObject != null)
				{
					return true;
				}
				return false;
			}
		}

		/// <summary>
		/// Fills the child header or, for a null child, clears it. The family category comes from
		/// the stored activity while the header is locked in edit mode, and from the child
		/// otherwise. It is shown as its "familieKategori" keyword text, or as empty when it has no
		/// value.
		/// </summary>
		private void populateChildInformation(ChildObject child)
		{
			if (child != null)
			{
				string family = "";

				int? cat;
				cat = null;

				if (headerLocked && update)
				{
					cat = _activityObject.ChildFamilyCategory;
				}
				else
				{
					cat = child.FamilyCategory;
				}

				if (cat.HasValue)
				{
					family = DataManagerFactory.keywordManager["familieKategori"].GetItemText(cat.Value.ToString());
				}
				else
				{
					family = "";
				}

				_ctrlMA.PopulateChildInformation(PrireRel.Framework.Formatter.MassageCPRString(child.Cpr), child.FirstName + " " + child.LastName, child.primaryAddress, child.PrimaryPhone, family);

				return;
			}

			//reset
			_ctrlMA.ClearChildInformation();
		}

		private void populateParentInformation(ParentObject parentObject)
		{
			if (parentObject != null)
			{
				_ctrlMA.PopulateParentInformation(PrireRel.Framework.Formatter.MassageCPRString(parentObject.Cpr),
					parentObject.FirstName + " " + parentObject.LastName);

				return;
			}

			//reset
			_ctrlMA.ClearParentInformation();
		}

		private void populateInstitutionInformation(InstitutionObject institutionObject)
		{
			if (institutionObject != null)
			{
				this._ctrlMA.PopulateInstitutionInformation(institutionObject.Name, institutionObject.InstitutionCode);

				return;
			}

			//reset
			_ctrlMA.ClearInstitutionInformation();
		}

		private void populateGroupInformation(GroupObject groupObject)
		{
			if (groupObject != null)
			{
				this._ctrlMA.PopulateGroupInformation(groupObject.Name, groupObject.Identifier);

				return;
			}

			//reset
			_ctrlMA.ClearGroupInformation();
		}

		private void populateClassInformation(ClassObject classObject)
		{
			if (classObject != null)
			{
				this._ctrlMA.PopulateClassInformation(classObject.ClassIdentifier, classObject.School, classObject.ClassBranch, classObject.ClassLevel.ToString());

				return;
			}

			//reset
			_ctrlMA.ClearClassInformation();
		}

		#region financial

		/// <summary>
		/// Compares the full search start, including its time, with today at midnight. Any time on
		/// today's date therefore counts as not before.
		/// </summary>
		private bool searchTimeIsBefore()
		{
			if ((this._ctrlMA.dateTimePickerFindTimeOffsetStartDate.Value.CompareTo(DateTime.Today) < 0))
			{
				return true;
			}
			return false;
		}

		/// <summary>
		/// Returns false when the duration is not a positive whole number. It also returns false
		/// when the search start lies before today and the user does not answer Yes to continuing.
		/// </summary>
		private bool ValidateSearch()
		{
			// A duration that is not a whole number of minutes above 0 is rejected before
			// FindTimeSlots parses it.
			if (!int.TryParse(_ctrlMA.textBoxFindDuration.Text, out int duration) || duration <= 0)
			{
				MessageBox.Show("Varighed på søgningen skal være større end 0 minutter!", "Søgning", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
				return false;
			}

			if ((searchTimeIsBefore() && (MessageBox.Show("Det valgte starttidspunkt er før nu." + Environment.NewLine + Environment.NewLine + "Vil du udføre søgningen alligevel? ", "Søgning efter tid", MessageBoxButtons.YesNo) != DialogResult.Yes)))
			{
				return false;
			}

			return true;
		}

		/// <summary>
		/// Adds one bit for each ticked weekday, with Sunday as 1 and Saturday as 64. Monday and
		/// Wednesday give 2 + 8 = 10, and no ticked days give 0.
		/// </summary>
		private int calcDayMask()
		{
			int dayMask = 0;
			if (_ctrlMA.checkBoxSunday.Checked)
			{
				dayMask += 1;
			}

			if (_ctrlMA.checkBoxMonday.Checked)
			{
				dayMask += 2;
			}

			if (_ctrlMA.checkBoxTuesday.Checked)
			{
				dayMask += 4;
			}

			if (_ctrlMA.checkBoxWednesday.Checked)
			{
				dayMask += 8;
			}

			if (_ctrlMA.checkBoxThursday.Checked)
			{
				dayMask += 16;
			}

			if (_ctrlMA.checkBoxFriday.Checked)
			{
				dayMask += 32;
			}

			if (_ctrlMA.checkBoxSaturday.Checked)
			{
				dayMask += 64;
			}

			return dayMask;
		}

		/// <summary>
		/// Parses the selected keyword value as the week mask. A selection must exist, which
		/// startFunction ensures by selecting index 0.
		/// </summary>
		private int calcWeekMask()
		{
			return int.Parse(_ctrlMA.comboBoxWeekMask.SelectedValue.ToString());
		}

		private int calcHourMask()
		{
			return int.Parse(_ctrlMA.comboBoxHourMask.SelectedValue.ToString());
		}

		#endregion

		/// <summary>
		/// True only when args carries an entityObject whose exact type is ParentObject. Null args
		/// give false.
		/// </summary>
		private bool IsParentInArgs(FunctionArguments args)
		{

			if (args != null && args["entityObject"] != null && args["entityObject"].GetType().Equals(typeof(ParentObject))) return true;

			return false;
		}

		/// <summary>
		/// Does nothing for an activity that has not been saved yet. Otherwise it launches F9120
		/// with the activity as its "activityObject" argument.
		/// </summary>
		private void _ctrlMA_ShowNotificationHistory(object sender, EventArgs e)
		{

			if (_activityObject == null) return;

			FunctionArguments fargs = new FunctionArguments();
			fargs.Add("activityObject", _activityObject);
			LaunchFunctionEventAgrs leea = new LaunchFunctionEventAgrs("F9120");
			leea.FuncArgs = fargs;
			OnFunctionLaunchRequest(this, leea);

		}

		/// <summary>
		/// PrintActivity is called whatever Save returns. It returns by itself when no activity
		/// exists.
		/// </summary>
		private void _ctrlMA_SaveAndSend(object sender, EventArgs e)
		{
			Save();
			PrintActivity();
		}

		/// <summary>
		/// Ensure that entity object is sent either way
		/// </summary>
		/// <param name="args"></param>
		private void ResolveEntityObjectToSupportLegacyCodeBelow(FunctionArguments args)
		{
			// When editing an activity and no entityObject is passed, this looks the entity up
			// from the activity's EntityType and EntityId and stores it in args["entityObject"].
			// It changes nothing for null args, an existing entityObject, no activityObject, no
			// EntityId, or a lookup that finds nothing.
			if (args == null) return;
			if (args.Contains("entityObject"))
				return;

			if (!args.Contains("activityObject"))
				return;

			ActivityObject ao = (ActivityObject)args["activityObject"];

			if (!ao.EntityId.HasValue)
				return;

			PrireRel.Data.DataObject entityObject = null;

			if (ao.EntityType.Value == EntityType.Child)
			{
				entityObject = DataManagerFactory.childDataManager.GetObjectByID(ao.EntityId.Value.ToString());
			}
			else if (ao.EntityType.Value == EntityType.Group)
			{
				entityObject = (GroupObject)DataManagerFactory.groupDataManager.GetObjectByID(ao.EntityId.Value.ToString());
			}
			else if (ao.EntityType.Value == EntityType.Institution)
			{
				entityObject = (InstitutionObject)DataManagerFactory.institutionDataManager.GetObjectByID(ao.EntityId.Value.ToString());
			}
			else if (ao.EntityType.Value == EntityType.Class)
			{
				entityObject = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(ao.EntityId.Value.ToString());
			}
			else if (ao.EntityType.Value == EntityType.Parent)
			{
				entityObject = (ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(ao.EntityId.Value.ToString());
			}

			if (entityObject == null)
				return;

			args["entityObject"] = entityObject;
		}

		/// <summary>
		/// Fills the activity types with non-archived types. Parent entities exclude
		/// bookingCategory 1 and all others exclude bookingCategory 2. When editing, the activity's
		/// BookingTypeId is passed on through PopulateEnsurePresence.
		/// </summary>
		private void PopulateActivityTypes(FunctionArguments args)
		{
			ActivityObject ao = null;

			if (args != null && args["activityObject"] != null)
			{
				ao = (ActivityObject)args["activityObject"];
			}

			if (IsParentInArgs(args))
			{
				DataFilterList filters = new DataFilterList();
				filters.Add(new SingleFieldFilter("isArchived", false));
				filters.Add(new SingleFieldNotFilter("bookingCategory", 1));

				if (ao == null)
				{
					DataManagerFactory.activityTypeDataManager.GetDataList(filters).Populate(_ctrlMA.comboBoxActivityType, "Description", CONST_COMBOBOX_DISTRICT_WILDCARD);
				}
				else
				{
					DataManagerFactory.activityTypeDataManager.GetDataList(filters).PopulateEnsurePresence(_ctrlMA.comboBoxActivityType, ao.BookingTypeId, "Description", CONST_COMBOBOX_DISTRICT_WILDCARD);
				}
			}
			else
			{
				DataFilterList filters = new DataFilterList();
				filters.Add(new SingleFieldFilter("isArchived", false));
				filters.Add(new SingleFieldNotFilter("bookingCategory", 2));

				if (ao == null)
				{
					DataManagerFactory.activityTypeDataManager.GetDataList(filters).Populate(_ctrlMA.comboBoxActivityType, "Description", CONST_COMBOBOX_DISTRICT_WILDCARD);
				}
				else
				{
					DataManagerFactory.activityTypeDataManager.GetDataList(filters).PopulateEnsurePresence(_ctrlMA.comboBoxActivityType, ao.BookingTypeId, "Description", CONST_COMBOBOX_DISTRICT_WILDCARD);
				}
			}

		}

		/// <summary>
		/// Maps which of "district", "person" and "localarea" are present onto enumSelected. A
		/// local area whose ClinicId is -1 counts as absent. So a district, a person and a valid
		/// local area give All, while a district plus a -1 local area gives Distrikt.
		/// </summary>
		private void setSelectedAndFocusEnum(FunctionArguments args)
		{
			bool laOk = true;
			if (args["localarea"] != null)
			{
				la = (LocalAreaObject)args["localarea"];
				if (la.ClinicId == -1) laOk = false;
			}

			if (args != null)
			{
				if (args["district"] != null)
				{
					if (args["person"] != null)
					{
						if ((args["localarea"] != null) & laOk)
						{
							selected = enumSelected.All;
						}
						else
						{
							selected = enumSelected.DistrictPerson;
						}
					}
					else
					{
						if ((args["localarea"] != null) & laOk)
						{
							selected = enumSelected.DistrictLocalArea;
						}
						else
						{
							selected = enumSelected.Distrikt;
						}
					}
				}
				else
				{
					if (args["person"] != null)
					{
						if ((args["localarea"] != null) & laOk)
						{
							selected = enumSelected.LocalAreaPerson;
						}
						else
						{
							selected = enumSelected.Person;
						}
					}
					else
					{
						if ((args["localarea"] != null) & laOk)
						{
							selected = enumSelected.LocalArea;
						}
						else
						{
							selected = enumSelected.None;
						}
					}
				}

			} //end args
		}

		private void buttonSave_Click(object sender, System.EventArgs e)
		{
			Save();
		}

		private void buttonSaveAndPrint_Click(object sender, System.EventArgs e)
		{
			Save();
			PrintActivity();
		}

		//changing specific entity
		private void _ctrlMA_ChildCprChanged(object sender, TextChangedEventArgs e)
		{
			// Same lookup as for parents: spaces trimmed and dashes removed, the first match is
			// used, and no match clears the child and its header.
			DataList dl = DataManagerFactory.childDataManager.GetDataList(new SingleFieldFilter("cpr", e.Text.Trim().Replace("-", "")));

			if (!dl.IsEmpty)
			{
				child = dl.First as ChildObject;

				populateChildInformation(child);
			}
			else
			{
				child = null;
				populateChildInformation(null);
			}
		}

		/// <summary>
		/// Reports Canceled to the framework without saving anything.
		/// </summary>
		private void buttonCancel_Click(object sender, System.EventArgs e)
		{
			FunctionCompleteEventArgs fcea = new FunctionCompleteEventArgs();
			fcea.CompletionStatus = enumFunctionCompletionStatus.Canceled;

			OnFunctionCompletion(this, fcea);
		}

		/// <summary>
		/// Uses only the first returned child. HasChanges is set by hand because a picked entity
		/// does not pass through guiWatcher1. An unsuccessful completion leaves the current child
		/// untouched.
		/// </summary>
		private void findChildReturnDelegate(FunctionCompleteEventArgs fcea)
		{
			if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
			{
				object[] childObjects = (object[])fcea.ReturnValues["childObjects"];

				//a grouper politik er at de fejl der er hvis man vælger mere end en så tager man bare den første
				child = (ChildObject)childObjects[0];

				if (child != null)
				{
					populateChildInformation(child);
					HasChanges = true;
					return;
				}
				else
				{
					child = null;
				}
			}
		}

		/// <summary>
		/// Same as findChildReturnDelegate, but for the "parentObjects" result.
		/// </summary>
		private void findParentReturnDelegate(FunctionCompleteEventArgs fcea)
		{
			if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
			{
				object[] parentObjects = (object[])fcea.ReturnValues["parentObjects"];

				//a grouper politik er at de fejl der er hvis man vælger mere end en så tager man bare den første
				parentObject = (ParentObject)parentObjects[0];

				if (parentObject != null)
				{
					populateParentInformation(parentObject);
					HasChanges = true;
					return;
				}
				else
				{
					parentObject = null;
				}
			}
		}

		private void buttonFindChild_Click(object sender, EventArgs e)
		{
			LaunchFunctionEventAgrs leea = new LaunchFunctionEventAgrs("F1500", new UIPCallBackDelegate(findChildReturnDelegate), null);
			OnFunctionLaunchRequest(this, leea);
		}

		/// <summary>
		/// Every content change marks the screen as changed and checks the input again silently, so
		/// the Save button tracks validity.
		/// </summary>
		private void guiWatcher1_ContentChanged(object sender, EventArgs e)
		{
			this.HasChanges = true;
			_ctrlMA.SetSaveEnabled(ValidateInput(_ctrlMA, true));
		}

		/// <summary>
		/// saves the activity
		/// </summary>
		/// <returns></returns>
		public override bool Save()
		{
			// Steps: validate with messages, check that the end is not before the start (equal
			// times pass), persist, show warnings, then report completion. Any false return keeps
			// the screen open.
			if (!ValidateInput(_ctrlMA, false)) return false;

			DateTime start_date = resolveDateTime(_ctrlMA.dateTimePickerActivityDate, _ctrlMA.maskedTextBoxStartTime);
			DateTime end_date = resolveDateTime(_ctrlMA.dateTimePickerActivityDate, _ctrlMA.maskedTextBoxEndTime);
			if (end_date < start_date)
			{
				MessageBox.Show("Starttidspunktet skal være før sluttidspunktet!", "Starttidspunktet", MessageBoxButtons.OK, MessageBoxIcon.Warning);
				return false;
			}

			base.Save();

			#region update or create
			//update description, and redundant identity field
			if (update)
			{
				// The entity id is taken again from the header, and the family category is
				// refreshed only for an unlocked child header. Update returns the object that is
				// kept from then on.
				PopulateObject(_activityObject, _ctrlMA, ResolveCurrentEntityId());

				if (!headerLocked && mode == enumMode.Child && child != null)
				{
					_activityObject.ChildFamilyCategory = child.FamilyCategory;
				}

				_activityObject = (ActivityObject)DataManagerFactory.activityDataManager.Update(_activityObject);
			}
			else
			{
				// After Create, _activityObject holds the created activity. A later Save on the
				// same screen therefore goes through the update branch instead of creating a
				// second activity.
				_activityObject = new ActivityObject();
				PopulateObject(_activityObject, _ctrlMA, ResolveCurrentEntityId());

				if (child != null)
				{
					_activityObject.ChildFamilyCategory = child.FamilyCategory;
				}

				_activityObject = (ActivityObject)DataManagerFactory.activityDataManager.Create(_activityObject);
			}
			#endregion

			bool returnSetting = true;

			//acceptér aktiviteten selvom der har været warnings...
			if (_activityObject != null)
			{
				HasChanges = false;
				PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Aktiviteten er gemt", true);

				#region warnings
				//hvis der er gemme warnings, der kommer et hop
				if (ac.ShowWarningOnSave && hasWarnings())
				{
					frmWarnings fw = new frmWarnings();
					fw.textBoxWarning.Text = _activityObject.Warnings.ToString();

					DialogResult dr = fw.ShowDialog(this._ctrlMA.Parent);

					if (dr == DialogResult.Cancel)
					{
						log.Debug("user wants to go back and edit the activity");
						returnSetting = false;
					}

					//find new time, same as above but with destroying uip, added time to the minute..
					if (fw.DialogResult == DialogResult.Retry)
					{
						log.Debug("FindNewTimeSlot was clicked");
						// Rebuilds the entered start time on the picked date from the "HH:mm"
						// text, for example "09:30" becomes that date at 9:30, as the starting
						// point of the search.
						DateTime sDateTime = this._ctrlMA.dateTimePickerActivityDate.Value;
						DateTime t = new DateTime(sDateTime.Year, sDateTime.Month, sDateTime.Day, 0, 0, 0);
						string[] strTime = this._ctrlMA.maskedTextBoxStartTime.Text.Split(':');
						t = t.AddHours(int.Parse(strTime[0]));
						t = t.AddMinutes(int.Parse(strTime[1]));

						DateTime tt = new DateTime(sDateTime.Year, sDateTime.Month, sDateTime.Day, t.Hour, t.Minute, t.Second);
						FindTimeSlots(1, tt);
						returnSetting = false;
					}

					if (fw.DialogResult == DialogResult.OK)
					{
						log.Debug("user accepted the warnings, and just wants to close the uip, we do nothing!");
					}
				}
				#endregion
			}
			else
			{
				returnSetting = false;
				log.Debug("something went wrong when saving");
			}

			if (returnSetting)
			{
				log.Debug("user accepted, closing uip");
				// The saved activity is handed back under "activityObject" to whatever launched
				// this function.
				FunctionCompleteEventArgs fcea = new FunctionCompleteEventArgs();
				fcea.CompletionStatus = enumFunctionCompletionStatus.Successful;
				fcea.ReturnValues["activityObject"] = _activityObject;

				OnFunctionCompletion(this, fcea);

				return true;
			}
			else
			{
				log.Debug("user cancelled because of warnings, skipping close of uip");
				return false;
			}
		}

		/// <summary>
		/// Checks in a fixed order: child, parent, class, group, institution. Each needs both its
		/// header section selected and its object loaded. PopulateObject stores the result in
		/// ChildId, and with no match it stores null.
		/// </summary>
		private int? ResolveCurrentEntityId()
		{
			if (_ctrlMA.IsChildSelected() && child != null) return child.EntityId;
			if (_ctrlMA.IsParentSelected() && parentObject != null) return parentObject.Id;
			if (_ctrlMA.IsClassSelected() && oclass != null) return oclass.ClassId;
			if (_ctrlMA.IsGroupSelected() && group != null) return group.GroupId;
			if (_ctrlMA.IsInstitutionSelected() && institution != null) return institution.InstitutionId;

			return null;
		}

		public void PrintActivity()
		{
			if (_activityObject == null)
				return;

			ActivityHelper.CreateAndShowNotifications(this, _activityObject);
		}

		/// <summary>
		/// A null or empty Warnings string counts as no warnings.
		/// </summary>
		private bool hasWarnings()
		{

			if (_activityObject.Warnings != null && _activityObject.Warnings != "")
			{
				return true;
			}

			return false;
		}

		private void buttonFindFirstTimeSlot_Click(object sender, System.EventArgs e)
		{
			if (ValidateSearch())
			{
				// The first-slot search asks for one slot, while the other search button asks for
				// the count in comboBoxCount. Both use the masks and the search start date from
				// the control.
				FindTimeSlots(1, this._ctrlMA.dateTimePickerFindTimeOffsetStartDate.Value, calcHourMask(), calcDayMask(), calcWeekMask());
			}
		}

		private void buttonFindMoreTimeSlots_Click(object sender, System.EventArgs e)
		{
			if (ValidateSearch())
			{
				FindTimeSlots(int.Parse(_ctrlMA.comboBoxCount.Text), this._ctrlMA.dateTimePickerFindTimeOffsetStartDate.Value, calcHourMask(), calcDayMask(), calcWeekMask());
			}
		}

		private void DebugPrintTimeSlots(TimeSlotObject[] al)
		{
			log.Debug("This is a list of the timeslots returned:");

			if (al.Length == 0)
			{
				log.Debug("nothing to list, the amout of timeslots was zero.");
				return;
			}

			foreach (TimeSlotObject TSO in al)
			{
				log.Debug("Time=" + TSO.StartTime.ToString() + " Chair=" + TSO.ChairId);
			}

			log.Debug("End of list.");
		}

		/// <summary>
		/// Used by the Retry path in Save. Zero for the hour, day and week masks is passed straight
		/// to the data manager.
		/// </summary>
		private void FindTimeSlots(int Count, DateTime StartTime)
		{
			FindTimeSlots(Count, StartTime, 0, 0, 0);
		}

		private void FindTimeSlots(int Count, DateTime StartTime, int HourMask, int DayMask, int WeekMask)
		{
			// The duration comes from the search box. The button paths check it in ValidateSearch
			// first.
			int int_Duration = int.Parse(_ctrlMA.textBoxFindDuration.Text);

			#region debug
			log.Debug("Search params:");
			log.Debug("Count=" + Count.ToString());
			log.Debug("HourMask=" + HourMask.ToString());
			log.Debug("DayMask=" + DayMask.ToString());
			log.Debug("WeekMask=" + WeekMask.ToString());
			log.Debug("Duration=" + int_Duration.ToString());
			#endregion


			TimeSlotObject[] tsl;
			// With no district selected, the chair ids of every district returned without a filter
			// are searched. Otherwise only the selected district's value is searched. The
			// specialist's selected value is parsed in both cases, so a specialist must be
			// selected.
			if (_ctrlMA.comboBoxDistrict.SelectedValue == null)
			{
				//alle distrikter
				DataList districts = DataManagerFactory.districtDataManager.GetDataList();
				List<int> ids = new List<int>();

				foreach (DistrictObject dob in districts)
				{
					ids.Add(dob.ChairId);
				}

				tsl = ((ActivityDataManager)DataManagerFactory.activityDataManager).FindTimeSlots(Count, StartTime, int_Duration, HourMask, DayMask, WeekMask, ids, int.Parse(_ctrlMA.comboBoxSpecialist.SelectedValue.ToString()));
			}
			else
			{
				tsl = ((ActivityDataManager)DataManagerFactory.activityDataManager).FindTimeSlots(Count, StartTime, int_Duration, HourMask, DayMask, WeekMask, int.Parse(_ctrlMA.comboBoxDistrict.SelectedValue.ToString()), int.Parse(_ctrlMA.comboBoxSpecialist.SelectedValue.ToString()));
			}

			if (tsl.Length == 0)
			{
				// The message names the specialist and the district when their text is not empty,
				// and says "på nogen distrikter" when no district is chosen.
				string text = "Der findes ingen ledige tider";

				if (_ctrlMA.comboBoxSpecialist.Text != "")
				{
					text += " for " + _ctrlMA.comboBoxSpecialist.Text;
				}

				if (_ctrlMA.comboBoxDistrict.Text != "")
				{
					text += " på " + _ctrlMA.comboBoxDistrict.Text;
				}
				else
				{
					text += " på nogen distrikter";
				}

				text += ".";

				MessageBox.Show(text, "Find ledige tider", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
				return;
			}

			frmGenericList fgl = new frmGenericList(new string[] { "Dag", "Tid", "Varighed", "Behandler", "Stol" });
			fgl.Text = "Vælg tid";
			fgl.Width = 400;

			log.Debug("****SORTED AND CLIPPED TIMESLOT COLLECTION*******");
			DebugPrintTimeSlots(tsl);

			foreach (TimeSlotObject TSO in tsl)
			{
				PersonObject po = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(TSO.DentistId.ToString());
				DistrictObject dob = (DistrictObject)DataManagerFactory.districtDataManager.GetObjectByID(TSO.ChairId.ToString());

				// One row per slot, with the weekday abbreviation, the start date and time, the
				// length, the specialist's name and the district's name. The slot itself goes in
				// Tag so the chosen row can be mapped back.
				ListViewItem lvi = new ListViewItem(new string[] { TSO.StartTime.ToString("ddd"), TSO.StartTime.ToString("dd/MM-yyyy HH:mm"), TSO.CELength.ToString(), po.Name, dob.Name.ToString() });
				lvi.Tag = TSO;

				fgl.listViewMain.Items.Add(lvi);
			}

			//time opdateres kun med selected item
			TimeSlotObject selectedTimeSlot = null;

			// A single slot is applied directly. With several, the user picks one, and cancelling,
			// or OK with nothing selected, leaves the form unchanged.
			if (tsl.Length > 1)
			{
				if (fgl.ShowDialog(this._ctrlMA) == DialogResult.OK)
				{
					if (fgl.listViewMain.SelectedItems.Count > 0)
					{
						selectedTimeSlot = (TimeSlotObject)fgl.listViewMain.SelectedItems[0].Tag;
					}
					else
					{
						return;
					}
				}
				else
				{
					return;
				}

			}
			else
			{
				selectedTimeSlot = tsl[0];
			}

			log.Debug("TODO: clear the warning, where is it?");
			UpdateActivityWithTimeSlot(selectedTimeSlot);
		}

		/// <summary>
		/// Copies the slot into the form: its date, its start, its end from CEEndTime, and its
		/// district by ChairId. A failing specialist lookup or selection is swallowed, so the
		/// current specialist stays.
		/// </summary>
		private void UpdateActivityWithTimeSlot(TimeSlotObject TSO)
		{
			log.Debug("great, updating gui");

			this._ctrlMA.dateTimePickerActivityDate.Value = TSO.StartTime;
			this._ctrlMA.maskedTextBoxStartTime.Text = TSO.StartTime.ToString("HH:mm");
			this._ctrlMA.maskedTextBoxEndTime.Text = TSO.CEEndTime.ToString("HH:mm");



			this._ctrlMA.comboBoxDistrict.SelectedValue = TSO.ChairId.ToString();

			try
			{

				this._ctrlMA.comboBoxSpecialist.SelectedItem = DataManagerFactory.personDataManager.GetObjectByID(TSO.DentistId.ToString());
			}
			catch { }
		}

		/// <summary>
		/// Index 0 of the local area list is treated as the wildcard. It loads every active
		/// district and person. Any other entry loads the active districts with that clinicId and
		/// the area's ActivePersons.
		/// </summary>
		private void comboBoxLocalArea_SelectedIndexChanged(object sender, EventArgs e)
		{
			IEnumerable<DistrictObject> districts;
			IEnumerable<PersonObject> persons;

			if (this._ctrlMA.comboBoxLocalArea.SelectedIndex == 0)
			{
				districts = DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToList<DistrictObject>();
				persons = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToList<PersonObject>();
			}
			else
			{
				DataFilterList ll = new DataFilterList();

				ll.Add(new SingleFieldFilter("clinicId", this._ctrlMA.comboBoxLocalArea.SelectedValue.ToString()));
				ll.Add(new SingleFieldFilter("isActive", true));

				districts = DataManagerFactory.districtDataManager.GetDataList(ll).ToList<DistrictObject>();

				persons = ((LocalAreaObject)_ctrlMA.comboBoxLocalArea.SelectedItem).ActivePersons(DataManagerFactory.personDataManager);
			}

			if (districts != null)
			{
				DataManagerFactory.districtDataManager.Populate(this._ctrlMA.comboBoxDistrict, districts, CONST_COMBOBOX_DISTRICT_DISPLAY, CONST_COMBOBOX_DISTRICT_WILDCARD);

				// After rebuilding, the configured default chair is selected if it is in the list.
				// Otherwise index 1, the first entry after the district list's index 0, is
				// selected when it exists.
				if (this._ctrlMA.comboBoxDistrict.Items.Count > 0 && allowSetDistrict)
				{
					if (config.DefaultChairId != null)
					{
						if (this._ctrlMA.comboBoxDistrict.ContainsValue(config.DefaultChairId.Value.ToString()))
						{
							this._ctrlMA.comboBoxDistrict.SelectedValue = config.DefaultChairId.Value.ToString();
						}
						else
						{
							if (this._ctrlMA.comboBoxDistrict.Items.Count > 1)
							{
								this._ctrlMA.comboBoxDistrict.SelectedIndex = 1;
							}
						}
					}
					else
					{
						if (this._ctrlMA.comboBoxDistrict.Items.Count > 1)
						{
							this._ctrlMA.comboBoxDistrict.SelectedIndex = 1;
						}
					}

				}
			}

			// Only the first run in edit mode passes the activity's stored specialist through
			// PopulateEnsurePresence. Every later run does a plain Populate, because the flag is
			// cleared at the end.
			if (comboBoxLocalAreaSelectedIndexChangedFirst && update)
			{
				DataManagerFactory.personDataManager.PopulateEnsurePresence(this._ctrlMA.comboBoxSpecialist, persons, _activityObject.PrimarySpecialistId, CONST_COMBOBOX_DISTRICT_DISPLAY, CONST_COMBOBOX_DISTRICT_WILDCARD);
			}
			else
			{
				DataManagerFactory.personDataManager.Populate(this._ctrlMA.comboBoxSpecialist, persons, CONST_COMBOBOX_DISTRICT_DISPLAY, CONST_COMBOBOX_DISTRICT_WILDCARD);
			}

			// The current user is preferred as specialist. Otherwise index 1 is selected when
			// there are at least two entries, else index 0.
			if (this._ctrlMA.comboBoxSpecialist.Items.Count > 0)
			{
				if (_ctrlMA.comboBoxSpecialist.ContainsValue(PrireRel.Framework.Statics.TMCUser.UserId.ToString()))
				{
					this._ctrlMA.comboBoxSpecialist.SelectedValue = PrireRel.Framework.Statics.TMCUser.UserId.ToString();
				}
				else
				{
					if (this._ctrlMA.comboBoxSpecialist.Items.Count > 1)
					{
						this._ctrlMA.comboBoxSpecialist.SelectedIndex = 1;
					}
					else
					{
						this._ctrlMA.comboBoxSpecialist.SelectedIndex = 0;
					}
				}
			}

			comboBoxLocalAreaSelectedIndexChangedFirst = false;
		}

		private void lockPatientControls()
		{
			// Locks the entity header for the rest of the screen's life, because nothing in this
			// class sets headerLocked back to false.
			_ctrlMA.DisableHeader();
			headerLocked = true;
		}

		/// <summary>
		/// The header is locked unless the mode is All with no entity loaded. In mode All every
		/// header section is filled or cleared, and in every other mode only its own section is.
		/// </summary>
		private void populateControl()
		{
			if (mode != enumMode.All)
			{
				lockPatientControls();
			}
			else
			{
				//um, should not happen..
				if (child != null || parentObject != null || group != null || institution != null || oclass != null)
				{
					lockPatientControls();
				}
			}

			switch (mode)
			{
				case enumMode.All:
					populateChildInformation(child);
					populateParentInformation(parentObject);
					populateClassInformation(oclass);
					populateGroupInformation(group);
					populateInstitutionInformation(institution);
					break;
				case enumMode.Child:
					populateChildInformation(child);
					break;
				case enumMode.Group:
					populateGroupInformation(group);
					break;
				case enumMode.Class:
					populateClassInformation(oclass);
					break;
				case enumMode.Institution:
					populateInstitutionInformation(institution);
					break;
				case enumMode.Parent:
					populateParentInformation(parentObject);
					break;
			}

			// Edit mode copies the stored activity into every field. New activities get their
			// defaults from SetDefaultOptions instead.
			if (update)
			{
				//juhu, nu skal der sættes en masse værdier ind i controls
				//hvis update
				_ctrlMA.comboBoxSpecialist.SelectedValue = _activityObject.PrimarySpecialistId.ToString();
				_ctrlMA.comboBoxDistrict.SelectedValue = _activityObject.PrimaryDistrictId.ToString();
				_ctrlMA.comboBoxActivityType.SelectedValue = _activityObject.TypeId.ToString();
				_ctrlMA.dateTimePickerActivityDate.Value = _activityObject.StartTime;
				_ctrlMA.maskedTextBoxStartTime.Text = _activityObject.StartTime.ToString("HH:mm");
				_ctrlMA.maskedTextBoxEndTime.Text = _activityObject.EndTime.ToString("HH:mm");
				_ctrlMA.textBoxDescription.Text = _activityObject.Text;
				_ctrlMA.textBoxNote.Text = _activityObject.Notes;
				_ctrlMA.textBoxWarnings.Text = _activityObject.Warnings;

				//financial
				_ctrlMA.textBoxDLFrom.Text = _activityObject.TravelStarted;
				_ctrlMA.textBoxDLTo.Text = _activityObject.TravelEnded;
				_ctrlMA.textBoxDLVia.Text = _activityObject.TravelVia;
				_ctrlMA.textBoxDistance.Text = "";
				// The distance shown is the end counter minus the start counter. If either counter
				// does not parse, the field stays empty.
				if (_activityObject.tripCounterStart != null)
				{

					try
					{
						int start = int.Parse(_activityObject.tripCounterStart.ToString());
						int length = int.Parse(_activityObject.tripCounterEnd.ToString()) - start;

						_ctrlMA.textBoxDistance.Text = length.ToString();

					}
					catch { }

				}

				_ctrlMA.textBoxParticipantCount.Text = _activityObject.NrOfParticipants + "";

				_ctrlMA.comboBoxStatus.SelectedValue = _activityObject.StatusId.ToString();
				PersonObject createdBy = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(_activityObject.DocumentedBy.ToString());
				_ctrlMA.labelCreatedByUserId.Text = createdBy != null ? createdBy.Name : "ukendt";

				// Notification media bits: 4 for digital post and 8 for SMS, the same bits that
				// PopulateObject writes.
				if (_activityObject.NotificationMedia != null)
				{
					int leads = _activityObject.NotificationMedia.Value;
					_ctrlMA.checkBoxDigitalPost.Checked = Convert.ToBoolean(leads & 4);
					_ctrlMA.checkBoxSMS.Checked = Convert.ToBoolean(leads & 8);
				}
				_ctrlMA.checkBoxNotifyHealthcarePerson.Checked = _activityObject.NotifyHealthcarePerson;

				_ctrlMA.textBoxLatestInformed.Text = ResolveLastNotifictionText(_activityObject);
				_ctrlMA.labelLatestInformed.Text = ResolveLastNotifictionText(_activityObject);
			}
			else
			{
				SetDefaultOptions();
			}

			// A freshly loaded existing activity counts as unchanged, and Save stays disabled
			// until content changes.
			if (this.update) this.HasChanges = false;

			_ctrlMA.SetSaveEnabled(!update);
		}

		/// <summary>
		/// Only for new activities. The notification boxes copy the child's or parent's flags, and
		/// the activity type handler is attached here. Setting the default type afterwards can
		/// therefore apply that type's defaults. Failures to select the default status or type are
		/// swallowed.
		/// </summary>
		private void SetDefaultOptions()
		{
			switch (mode)
			{
				case enumMode.Child:
					SetNotificationCheckboxes(child.HasNemSMS, child.HasDigitalPost);
					break;
				case enumMode.Parent:
					SetNotificationCheckboxes(parentObject.HasNemSMS, parentObject.HasDigitalPost);
					break;
			}

			//change time and district and specialist if new activity...
			this._ctrlMA.comboBoxActivityType.SelectedIndexChanged += new EventHandler(comboBoxActivityType_SelectedIndexChanged);
			if (ac.UseDefaultBookingStatus)
			{
				try
				{
					_ctrlMA.comboBoxStatus.SelectedValue = ac.DefaultBookingStatus.ToString();
				}
				catch
				{
				}
			}

			if (ac.UseDefaultBookingType)
			{
				try
				{
					_ctrlMA.comboBoxActivityType.SelectedValue = ac.DefaultBookingType.ToString();
				}
				catch
				{
				}
			}

			//set default end time hereby.. if missing
			if (_ctrlMA.maskedTextBoxStartTime.Text == _ctrlMA.maskedTextBoxEndTime.Text)
			{
				comboBoxActivityType_SelectedIndexChanged(null, null);
			}
		}

		private void SetNotificationCheckboxes(bool nemSms, bool digitalPost)
		{
			_ctrlMA.checkBoxDigitalPost.Checked = digitalPost;
			_ctrlMA.checkBoxSMS.Checked = nemSms;
		}

		/// <summary>
		/// Takes the latest CompletedDateTime among this booking's notifications that match its
		/// current status and have status 1. If none exist, it returns "". If some exist but none
		/// has completed, it returns DateTime.MinValue formatted as text.
		/// </summary>
		private string ResolveLastNotifictionText(ActivityObject activityObject)
		{
			DateTime latestDateTime = DateTime.MinValue;

			DataFilterList filters = new DataFilterList();
			filters.Add(new SingleFieldFilter("bookingId", activityObject.BookingId));
			filters.Add(new SingleFieldFilter("bookingStatus", activityObject.Status));
			filters.Add(new SingleFieldFilter("status", 1));

			DataList bookingnotifications = DataManagerFactory.BookingNotificationDataManager.GetDataList(filters);

			if (bookingnotifications.Count > 0)
			{
				foreach (BookingNotificationObject bno in bookingnotifications)
				{
					if (bno.CompletedDateTime != null)
					{
						if (bno.CompletedDateTime.Value.CompareTo(latestDateTime) > 0)
						{
							latestDateTime = bno.CompletedDateTime.Value;
						}
					}
				}

				return latestDateTime.ToString("dd-MM-yyyy HH:mm");
			}

			return "";
		}

		/// <summary>
		/// The picker's date at midnight plus the hours and minutes of the "HH:mm" text, so "09:30"
		/// adds 9 hours and 30 minutes. An empty text gives midnight.
		/// </summary>
		private static DateTime resolveDateTime(PrireRel.ObdeRa.Controls.DateTimePicker dateTimePicker, PrireRel.ObdeRa.Controls.MaskedTextBox maskedTextBox)
		{
			DateTime dt = dateTimePicker.Value.Date;

			if (!maskedTextBox.Text.Equals(""))
			{


				string[] s = maskedTextBox.Text.Split(':');
				dt = dt.AddHours(int.Parse(s[0]));
				dt = dt.AddMinutes(int.Parse(s[1]));
			}

			return dt;
		}


		/// <summary>
		/// Copies the controls into the activity. The entity id goes into ChildId, the one selected
		/// district becomes a one-element DistrictIds list, and MeetingTime is set equal to
		/// StartTime. The combo box values are parsed, so validation must have passed first.
		/// </summary>
		private static void PopulateObject(ActivityObject activityObject, ctrlManageActivity controlManageActivity, int? entityId)
		{
			activityObject.ChildId = entityId;
			activityObject.PrimarySpecialistId = int.Parse(controlManageActivity.comboBoxSpecialist.SelectedValue.ToString());
			List<int> districtIds = new List<int>();
			districtIds.Add(int.Parse(controlManageActivity.comboBoxDistrict.SelectedValue.ToString()));

			activityObject.DistrictIds = districtIds;

			activityObject.TypeId = int.Parse(controlManageActivity.comboBoxActivityType.SelectedValue.ToString());
			activityObject.StartTime = resolveDateTime(controlManageActivity.dateTimePickerActivityDate, controlManageActivity.maskedTextBoxStartTime);
			activityObject.EndTime = resolveDateTime(controlManageActivity.dateTimePickerActivityDate, controlManageActivity.maskedTextBoxEndTime);

			activityObject.MeetingTime = activityObject.StartTime;

			activityObject.Text = controlManageActivity.textBoxDescription.Text;

			activityObject.Notes = controlManageActivity.textBoxNote.Text;

			activityObject.StatusId = int.Parse(controlManageActivity.comboBoxStatus.SelectedValue.ToString());

			activityObject.TravelStarted = controlManageActivity.textBoxDLFrom.Text;
			activityObject.TravelEnded = controlManageActivity.textBoxDLTo.Text;
			activityObject.TravelVia = controlManageActivity.textBoxDLVia.Text;

			// The distance is stored as counter start 0 and counter end equal to the distance.
			// "12" gives 0 and 12, which populateControl shows again as 12 - 0 = 12. Text that
			// does not parse leaves both counters at 0.
			activityObject.tripCounterStart = 0;
			activityObject.tripCounterEnd = 0;

			if (controlManageActivity.textBoxDistance.Text != "")
			{
				try
				{
					int tripDistance = int.Parse(controlManageActivity.textBoxDistance.Text);

					activityObject.tripCounterStart = 0;
					activityObject.tripCounterEnd = tripDistance;
				}
				catch
				{ }

			}

			// A participant count that does not parse, or that is zero, is stored as 1.
			try
			{
				activityObject.NrOfParticipants = int.Parse(controlManageActivity.textBoxParticipantCount.Text);
			}
			catch
			{
				activityObject.NrOfParticipants = 1;
			}

			if (activityObject.NrOfParticipants == 0) activityObject.NrOfParticipants = 1;

			int Leads = 0;

			if (controlManageActivity.checkBoxDigitalPost.Checked) Leads += 4;
			if (controlManageActivity.checkBoxSMS.Checked) Leads += 8;

			activityObject.NotificationMedia = Leads;

			activityObject.NotifyHealthcarePerson = controlManageActivity.checkBoxNotifyHealthcarePerson.Checked;
		}

		/// <summary>
		/// Returns without changes while no activity type is chosen (index 0). Otherwise it applies
		/// the type's defaults: the search start date moved on by DefaultBookingOffset days, the
		/// search duration, the end time, the specialist and the district.
		/// </summary>
		private void comboBoxActivityType_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			//kan ikke sætte distrikt med wildcard, hvad sker på add tid?
			if (_ctrlMA.comboBoxActivityType.SelectedIndex == 0 && allowSetDistrict) return;

			ActivityTypeObject ato = (ActivityTypeObject)_ctrlMA.comboBoxActivityType.SelectedItem;

			//get customized date and time from activitytype and populate starttime and locked = location

			//from..
			DateTime activityDateTime = DateTime.Now;

			//defaultbookingoffset
			if (ato.DefaultBookingOffset != null)
			{
				activityDateTime = activityDateTime.AddDays(ato.DefaultBookingOffset.Value);
			}

			this._ctrlMA.dateTimePickerFindTimeOffsetStartDate.Value = activityDateTime;

			if (ato.DefaultDuration != null)
			{
				int duration = ato.DefaultDuration.Value;

				this._ctrlMA.textBoxFindDuration.Text = duration.ToString();

				// The end time is the start time plus the default duration, capped at 23:59 when
				// it would pass midnight. A start of 23:30 with 45 minutes reaches 00:15 on the
				// next day, so "23:59" is written.
				if (!lockDuration)
				{
					// Update endtime
					DateTime sDateTime = this._ctrlMA.dateTimePickerActivityDate.Value;
					DateTime t = new DateTime(sDateTime.Year, sDateTime.Month, sDateTime.Day, 0, 0, 0);

					if (!this._ctrlMA.maskedTextBoxStartTime.Text.Equals(""))
					{
						string[] strTime = this._ctrlMA.maskedTextBoxStartTime.Text.Split(':');
						t = t.AddHours(int.Parse(strTime[0]));
						t = t.AddMinutes(int.Parse(strTime[1]));

						DateTime pt = new DateTime(sDateTime.Year, sDateTime.Month, sDateTime.Day, t.Hour, t.Minute, t.Second);
						pt = pt.AddMinutes(duration);

						// The clock has to end no later than 23:59 due to partial designs not supporting crossing midnight
						if (pt.Date != this._ctrlMA.dateTimePickerActivityDate.Value.Date)
						{
							this._ctrlMA.maskedTextBoxEndTime.Text = pt.ToString("23:59");
						}
						else
						{
							this._ctrlMA.maskedTextBoxEndTime.Text = pt.ToString("HH:mm");
						}
					}
				}
			}
			bool chairFound = false;
			bool specialistFound = false;

			// When the default specialist or chair is missing from the current lists, the local
			// area is reset to the wildcard index 0. That reloads every active district and person
			// before the defaults are selected below.
			if (ato.DefaultDentistId != null)
			{
				foreach (Object ob in _ctrlMA.comboBoxSpecialist.Items)
				{
					if (((PersonObject)ob).DentistId.ToString().Equals(ato.DefaultDentistId.Value.ToString()))
					{
						specialistFound = true;
					}
				}

				if (!specialistFound)
				{
					_ctrlMA.comboBoxLocalArea.SelectedIndex = 0;
				}
			}

			if (ato.DefaultChairId != null)
			{
				foreach (Object ob in _ctrlMA.comboBoxDistrict.Items)
				{
					if (((DistrictObject)ob).ChairId.ToString().Equals(ato.DefaultChairId.Value.ToString()))
					{
						chairFound = true;
					}
				}

				if (!chairFound && _ctrlMA.comboBoxLocalArea.SelectedIndex != 0)
				{
					_ctrlMA.comboBoxLocalArea.SelectedIndex = 0;
				}
			}

			if (ato.DefaultDentistId != null)
			{
				//override with the default settings..
				try
				{
					this._ctrlMA.comboBoxSpecialist.SelectedValue = ato.DefaultDentistId.Value.ToString();
				}
				catch (Exception)
				{
					log.Warn("error setting default specialist...");
				}
			}

			if (ato.DefaultChairId != null && allowSetDistrict)
			{
				//override with the default settings..
				try
				{
					this._ctrlMA.comboBoxDistrict.SelectedValue = ato.DefaultChairId.Value.ToString();
				}
				catch (Exception)
				{
					log.Warn("error setting default district...");
				}
			}
		}

		/// <summary>
		/// Accepts exactly two colon-separated integer parts, with hours 0 to 23 and minutes 0 to
		/// 59. "9:05" passes, while "24:00", "12:30:00" and "" fail.
		/// </summary>
		public static bool ValidateMaskedTimeTextBox(PrireRel.ObdeRa.Controls.MaskedTextBox mtb)
		{
			if (mtb.Text.Length == 0)
			{
				return false;
			}

			string[] mtb_text = mtb.Text.Split(':');

			if (mtb_text.Length != 2)
			{
				return false;
			}

			int firstPart;
			if (!int.TryParse(mtb_text[0], out firstPart))
			{
				return false;
			}

			int secondPart;
			if (!int.TryParse(mtb_text[1], out secondPart))
			{
				return false;
			}

			if (firstPart > 23 || firstPart < 0)
			{
				return false;
			}

			if (secondPart > 59 || secondPart < 0)
			{
				return false;
			}

			return true;
		}

		/// <summary>
		/// Returns false at the first failing check, in this order: the guiValidator1 check, start
		/// time, end time, activity type at index 0, district null or at index 0, and specialist
		/// null or "-1". Silent mode skips the message boxes, which is how the Save button's state
		/// is computed.
		/// </summary>
		public static bool ValidateInput(ctrlManageActivity ctrl, bool silent)
		{
			if (!ctrl.guiValidator1.IsValid(true))
			{
				return false;
			}

			if (!ValidateMaskedTimeTextBox(ctrl.maskedTextBoxStartTime))
			{
				if (!silent)
				{
					MessageBox.Show("Der skal skrives en start tid (HH:MM).");
				}

				return false;
			}

			if (!ValidateMaskedTimeTextBox(ctrl.maskedTextBoxEndTime))
			{
				if (!silent)
				{
					MessageBox.Show("Der skal skrives en slut tid (HH:MM).");
				}

				return false;
			}

			if (ctrl.comboBoxActivityType.SelectedIndex == 0)
			{
				if (!silent)
				{
					MessageBox.Show("Der skal vælges en aktivitets type.");
				}

				return false;
			}

			if (ctrl.comboBoxActivityType.SelectedIndex == 0)
			{
				if (!silent)
				{
					MessageBox.Show("Der skal vælges en aktivitets type.");
				}

				return false;
			}

			if ((ctrl.comboBoxDistrict.SelectedValue == null) || (ctrl.comboBoxDistrict.SelectedIndex == 0))
			{
				if (!silent)
				{
					MessageBox.Show("Der skal vælges et distrikt.");
				}

				return false;
			}


			if ((ctrl.comboBoxSpecialist.SelectedValue == null) || (ctrl.comboBoxSpecialist.SelectedValue.ToString() == "-1"))
			{
				if (!silent)
				{
					MessageBox.Show("Der skal vælges en fagperson.");
				}

				return false;
			}

			//it all went ok ,so return true
			return true;
		}

		/// <summary>
		/// A static logger named after the declaring type, shared by every instance.
		/// </summary>
		private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
	}
}
