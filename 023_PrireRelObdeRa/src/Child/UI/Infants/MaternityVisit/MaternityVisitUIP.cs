/*
 * Runs a maternity visit form for one child. startFunction needs a child in its arguments and can
 * take a business manager. It builds the control, keeps it disabled, and loads data on a worker
 * thread. prepareData uses the first active course or creates one. It takes that course's last
 * header and its data object, then hands off to dataReady on the UI thread, which fills and
 * enables the control. Save validates the form, may show the mother popup, stores a new data
 * object for the current course, and then reloads the data synchronously.
 */
using System;
using System.Windows.Forms;
using log4net;
using System.Reflection;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Child.BM.MaternityVisitSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Relation.DL;
using System.Threading;

namespace PrireRel.ObdeRa.Child.UI.Infants.MaternityVisit
{
	public class MaternityVisitUIP : ChildSchemaUIP
	{
		private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Lets the worker thread run dataReady on the UI thread through Invoke.
		/// </summary>
		private delegate void DataReadyFunc();
		
		public MaternityVisitUIP()
		{
			FunctionID = "F3700";
			FunctionName = "Maternity Visitation"; // This is matching languageformatid
		}

		private MaternityVisitControl _ctrl;
		private ChildObject _objChild;

		#region INitial start
		
		public override void startFunction()
		{
			// Passes null, so the check in the overload below throws InvalidOperationException
			// whenever this entry is used.
			this.startFunction(null);
		}

		public override void startFunction(FunctionArguments args)
		{
			// The context arguments are mandatory
			if (args == null || args.Count == 0 || args["child"] == null)
			{
				throw new System.InvalidOperationException("Cannot call establishing visitation schema without a child object");
			}
			this._objChild = (ChildObject)args["child"];
			// An injected manager replaces the one BM would build lazily from the child id.
			if (args.Contains("businessManager") && args["businessManager"] != null)
			{
				this.BM = (MaternityVisitBusinessManager)args["businessManager"];
			}


			_ctrl = new MaternityVisitControl();
			this.MainControl = _ctrl;
			_ctrl.Save += new EventHandler(_ctrl_Save);
			_ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
			
			// Stays disabled until dataReady has filled the control, so the user cannot edit
			// before the data is loaded.
			_ctrl.Enabled = false;
			// The handle must exist before the worker starts so that InvokeRequired is reliable.
			IntPtr handle = _ctrl.Handle;
			// The course, header and data object fields set on this thread are later read by
			// dataReady and Save.
			new Thread(new ThreadStart(prepareData)).Start();
		
		}
		
		private MaternityVisitBusinessManager _BM;
		/// <summary>
		/// Builds the manager on first get from _objChild, so the child must already be set by
		/// startFunction.
		/// </summary>
		private MaternityVisitBusinessManager BM
		{
			get
			{
				if (this._BM == null)
				{
					
					this._BM = new MaternityVisitBusinessManager(this._objChild.ChildId, PrireRel.ObdeRa.Data.DataManagerFactory.journalInterventionResultManager, PrireRel.ObdeRa.Data.DataManagerFactory.journalEntryManager);
				}
				return this._BM;
			}
			set
			{
				this._BM = value;
			}
		}


		private JournalSchemaCourseObject _theCourse;
		private JournalSchemaDataHeaderObject _theHeader;
		private JournalSchemaMaternityVisitDataObject _obj;

		private void prepareData()
		{
			System.ComponentModel.ISynchronizeInvoke ctrl = _ctrl;
			// Going through BM here creates _BM if needed, so the direct _BM uses below and in
			// Save find it set.
			JournalSchemaCourseObject[] courses = this.BM.getActiveCourses();
			if (courses.Length == 0)
			{
				// With no active course, a new in-progress course is created for the current user.
				_theCourse = this._BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Barsel / Tidligt besøgs");
			}
			else
			{
				_theCourse = courses[0];
			}

			JournalSchemaDataHeaderObject[] headers = this._BM.getHeaders(_theCourse);
			if (headers.Length != 0)
			{
				// The last header counts as the current one; with three headers, index 2 is used.
				_theHeader = headers[headers.Length - 1];
			}
			if (_theHeader != null)
			{
				_obj = (JournalSchemaMaternityVisitDataObject)_BM.getDataObject(_theHeader);
				if (_obj != null)
				{
					_obj.Header = _theHeader;
				}
			}


			// From the worker thread, Invoke waits until dataReady has finished on the UI thread.
			// When Save calls this on the UI thread, dataReady runs directly.
			if (ctrl.InvokeRequired)
			{
				ctrl.Invoke(new DataReadyFunc(dataReady), null);
			}
			else
			{
				dataReady();
			}
		}

		private void dataReady()
		{
			_ctrl.initializeGUI();
            if (_obj != null)
            {
                _ctrl.fillGUI(_obj);
            }

			// After a load, false is passed; ContentChanged passes true once the user edits.
			_ctrl.ConfigureSchemaSaveOption(_obj, false);
			_ctrl.Enabled = true;
			// Cleared after filling, because loading the data is not a user change.
			this.HasChanges = false;
		}
		
		
		#endregion

		#region Save


		public override bool Save()
		{
			base.Save();
            if (_ctrl.IsValid())
            {
                ParentObject mother = ShouldShowParentWelfareMotherPopup();
                // The popup comes before the save, and its result does not stop the save.
                if (mother != null)
                    ParentWelfareMotherPopup(mother, _ctrl.simpleDateTimePickerctrlMaternityVisitationdate.Value);

                // Each save stores a new data object for the current course. The prepareData call
                // that follows reloads _theHeader and _obj from the saved data.
                JournalSchemaMaternityVisitDataObject obj = (JournalSchemaMaternityVisitDataObject) this._BM.newDataObject();
                obj.Course = _theCourse;
                obj.hasChanges = true;
                obj = _ctrl.fillDataObj(obj);
                this._BM.save(obj);

                prepareData();
                if (_ctrl.IsReferred())
                {
                    InitiateNewActivity();
                }
                
                TMCStatusMessageHandler.Info("Barsel / tidligt besøgsskemaet blev gemt", true);
                OnObjectPush(this, new ObjectPushEventArgs((int)UITask.ObjectStatus.DataSaved, new FunctionArguments()));
            }
            else
            {
                TMCStatusMessageHandler.Info("Barsel / tidligt besøgsskemaet er IKKE gemt", true);
                MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
                return false;
            }
            return true;

		}

        ParentObject ShouldShowParentWelfareMotherPopup()
        {
            if (this._ctrl.checkBoxctrlMaternityVisitationMotherPresent.Checked)
                return PrireRel.ObdeRa.Relation.DL.RelationHelper.Mother(_objChild.ChildId);

            return null;
        }

        private bool ParentWelfareMotherPopup(ParentObject mother, DateTime visitDate)
        {
            FormMaternityVisitParentWellfareMotherPopup popup = new FormMaternityVisitParentWellfareMotherPopup();
            popup.SetChildObject(mother, _objChild, visitDate);

            // Check for OK or Canceled
            DialogResult result = popup.ShowDialog(this._ctrl);
            if (result == DialogResult.OK)
            {
                // Only an OK result pushes the mother-data-saved notification.
                PushObjectParentWelfareMotherDataSaved(_objChild, mother);
                return true;
            }
            else
            {
                return false;
            }
        }
		#endregion
		#region Event handlers

		private void _ctrl_Save(object sender, EventArgs e)
		{
			this.Save();
		}


		private void InitiateNewActivity()
		{
			ChildUIHelper.LaunchStandardActivity(this, _objChild);
		}

		private void _ctrl_ContentChanged(object sender, EventArgs e)
		{
			// Marks the save option as changed against the loaded data object.
			_ctrl.ConfigureSchemaSaveOption(_obj, true);
		}

		#endregion


		#region Public methods

		/// <summary>
		/// Adds nothing to the base handling.
		/// </summary>
		public override void NotifyEnvironmentChange(FunctionArguments args)
		{
			base.NotifyEnvironmentChange(args);
		}

		#endregion
	}
}
