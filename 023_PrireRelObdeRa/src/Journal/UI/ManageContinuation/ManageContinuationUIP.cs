/*
 * Runs the continuation-note dialog as a function: startFunction reads a FunctionArguments bag
 * into fields, initialises ManageContinuationControl and subscribes to its events. Save then takes
 * one of two paths. With no original item it builds a new ContinuationItem for each target
 * (consent entities, activities, entityIds or the single cbm) from the control's type, BVL flag
 * and text. With an original item it edits and updates that item. Saving and sending raise
 * OnFunctionCompletion, while sending, phrase picking and printing hand work to other functions
 * through OnFunctionLaunchRequest or PrintHelper.
 */
using log4net;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Delegates;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Print;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Journal.UI.ManageContinuation
{
	public class ManageContinuationUIP : BaseUIP
	{
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		private ManageContinuationControl ctrl;
		private enumContinuationUsageMode usageMode;
		private bool showOnlyConsent;
        private int entityId;
        private IEnumerable<int> entityIds;
	    private IEnumerable<ChildObject> children;
        private IEnumerable<PrireRel.ObdeRa.Parent.DL.ParentObject> parents;
        private IEnumerable<EntityRelationObject> entityRelations;

        private ContinuationBusinessManager cbm;

        private IEntity entityObject;

        /// <summary>
        /// Each tuple pairs an activity, whose EntityId chooses the business manager, with the
        /// header text shown on the control while that activity's note is built.
        /// </summary>
        private List<Tuple<ActivityObject, string>> activitiesToSaveWithNote;
	    /// <summary>
	    /// When set, Save edits this item in place instead of creating new ones, and the 24-hour
	    /// check applies to its Date.
	    /// </summary>
	    private ContinuationItem originalContinuationItem;

		public ManageContinuationUIP()
		{
			// FunctionName is the base title: the note header or the first line of an activity
			// note is appended to it in startFunction, and customTitle replaces it.
			FunctionID = "F6005";
			FunctionName = "Kontinuationsnotat";
		}

		public override void startFunction()
		{
			// The null arguments are rejected by the check at the top of the other overload, which
			// throws ArgumentException.
			startFunction(null);
		}

		public override void startFunction(FunctionArguments args)
		{
			ctrl = new ManageContinuationControl();
			this.MainControl = ctrl;

			usageMode = enumContinuationUsageMode.Unknown;
			showOnlyConsent = false;
			bool showOnlyClassNotes = false;
		    originalContinuationItem = null;
		    bool comboDisable = false;

		    // && binds tighter than ||, so this throws when args is null or when all four target
		    // keys are missing.
		    if (args == null
		        || !args.Contains("originalContinuationItem") &&
		        !args.Contains("entityId") &&
		        !args.Contains("entityIds") &&
		        !args.Contains("activitiesToSaveWithNote"))
		    {
		        throw new System.ArgumentException("F6005 requires either arg : originalContinuationItem, entityId or entityIds");
		    }
		    // Only one target is taken, in this priority: original item, entityIds, entityId,
		    // activitiesToSaveWithNote. With both entityIds and entityId given, entityId is
		    // ignored and stays 0.
		    if (args.Contains("originalContinuationItem"))
		    {
		        originalContinuationItem = (ContinuationItem) args["originalContinuationItem"];
		        if (originalContinuationItem != null &&
		            new enumContinuationType[] {enumContinuationType.Activity}.Contains(originalContinuationItem.ContinuationType))
		        {
		            var txt = originalContinuationItem.Text;
		            // The title gets only the first line of an activity note. On Windows, for a
		            // text "Visit\r\nDetails", IndexOf gives 5, Substring yields "Visit", and the
		            // title becomes FunctionName + " (Visit)". A single-line text leaves the title
		            // unchanged.
		            if (txt.Contains(Environment.NewLine))
		            {
		                int count = txt.IndexOf(Environment.NewLine, StringComparison.Ordinal);
		                var firstLine = txt.Substring(0, count);
		                this.FunctionName = FunctionName + " (" + firstLine + ")";
		            }
		        }
		    }
		    else
		    {
		        if (args.Contains("entityIds"))
		        {
		            this.entityIds = (IEnumerable<int>) args["entityIds"];
		        }
		        else
		        {
		            if (args.Contains("entityId"))
		            {
		                this.entityId = (int) args["entityId"];
		            }
		            else
		            {
		                if (args.Contains("activitiesToSaveWithNote"))
		                {
		                    this.activitiesToSaveWithNote = (List<Tuple<ActivityObject, string>>) args["activitiesToSaveWithNote"];
		                }
		            }
		        }
		    }

			if (args != null && args.Contains("cbm"))
				cbm = (ContinuationBusinessManager)args["cbm"];

            if (args != null && args.Contains("entityObject"))
                entityObject = (IEntity)args["entityObject"];

			if (args != null)
			{
				// usageMode must be read before showOnlyConsent, because the branch below picks
				// which entity collection to load from it.
				if (args.Contains("usageMode"))
					usageMode = (enumContinuationUsageMode)args["usageMode"];
				if (args.Contains("showOnlyConsent"))
				{
					showOnlyConsent = (bool)args["showOnlyConsent"];
					// The children, parents or entityRelations collections are loaded only when
					// showOnlyConsent is true, and only the one matching usageMode. Save iterates
					// exactly that collection in the same case.
					if (showOnlyConsent)
					{
						if (usageMode == enumContinuationUsageMode.Child)
						{
							if (args.Contains("children"))
								this.children = (IEnumerable<ChildObject>)args["children"];
						}
						else if (usageMode == enumContinuationUsageMode.Parent)
						{
							if (args.Contains("parents"))
								this.parents = (IEnumerable<PrireRel.ObdeRa.Parent.DL.ParentObject>)args["parents"];
						}
						else if (usageMode == enumContinuationUsageMode.Unknown && args.Contains("entityRelations"))
							this.entityRelations = (IEnumerable<EntityRelationObject>)args["entityRelations"];
					}
				}
				if (args.Contains("showOnlyClassNotes"))
				{
					showOnlyClassNotes = (bool)args["showOnlyClassNotes"];
                }

                if (args.Contains("comboDisable"))
                {
                    comboDisable = (bool)args["comboDisable"];
                }

				// noteHeader both extends the title and sets the control's header. customTitle
				// below then replaces the whole title, and customTitleNoteHeader overrides the
				// header set here.
				if (args.Contains("noteHeader"))
				{
					this.FunctionName = FunctionName + " (" + args["noteHeader"] + ")";
					ctrl.NoteHeader = (string)args["noteHeader"];
				}
                if (args.Contains("customTitle"))
                    this.FunctionName = (string)args["customTitle"];

                if (args.Contains("customTitleNoteHeader"))
                {
                    ctrl.NoteHeader = (string)args["customTitleNoteHeader"];
                }
			}

            // Init receives the values gathered above, so every argument that changes titles,
            // header or modes has to be read before this call.
            ctrl.Init(usageMode, showOnlyConsent, showOnlyClassNotes, originalContinuationItem, comboDisable);

			if (args != null)
			{
				// These flags are applied after Init and act on the control it prepared.
				if (args.Contains("comboBoxTypeDisableBecauseOf24HourRule") && ((bool)args["comboBoxTypeDisableBecauseOf24HourRule"]))
					ctrl.comboBoxType.Enabled = false;

				if (args.Contains("disableSave") && ((bool)args["disableSave"]))
					ctrl.DisableSave();
			}

			// Handlers are attached last, once the control is initialised and all fields are in
			// place for Save.
			ctrl.PickPhrases += this.Ctrl_PickPhrases;
			ctrl.Cancel += this.Ctrl_Cancel;
			ctrl.Print += this.Ctrl_Print;
			ctrl.Save += this.Ctrl_Save;
			ctrl.SaveAndSend += this.Ctrl_SaveAndSend;
		}

		private void Ctrl_SaveAndSend(object sender, EventArgs e)
		{
			this.Save(true);
		}

		private void Ctrl_Save(object sender, EventArgs e)
		{
			this.Save(false);
		}

		/// <summary>
		/// send is true only from the SaveAndSend button. New notes are sent only on the consent
		/// paths and on the single-cbm path. Edits are sent only in Child or Parent mode.
		/// </summary>
		private void Save(bool send)
		{
		    // Edits of an item whose Date is outside the journal-edit window disable saving and
		    // stop here, before anything is written.
		    if (originalContinuationItem != null && (!UIHelper.AllowJournalEdit(originalContinuationItem.Date)))
		    {
		        ctrl.DisableSave();
		        System.Windows.Forms.MessageBox.Show("De 24 timer er overskredet.");
		        return;
		    }

            if (originalContinuationItem == null)
            {
                // Consent mode writes one separate item per listed entity, each through its own
                // business manager built from that entity's id. Each item shares the control's
                // type, category and text.
                if (showOnlyConsent)
                {
                    if (usageMode == enumContinuationUsageMode.Child)
                    {
                        foreach (var childObject in this.children)
                        {
                            // A fresh ContinuationItem is made per child, so each add gets its own
                            // object rather than one shared instance.
                            ContinuationBusinessManager bm = new ContinuationBusinessManager(childObject.ChildId);

                            ContinuationItem continuationItem = new ContinuationItem();
                            continuationItem.ContinuationType = (enumContinuationType)ctrl.comboBoxType.SelectedValue;
                            continuationItem.ContinuationCategory = ContinuationHelper.ContinuationTypeToContinuationCategory(continuationItem.ContinuationType, ctrl.checkBoxBVL.Checked);
                            continuationItem.Text = ctrl.NoteText;

                            bm.add(continuationItem);

                            if (send)
                            {
                                // Sending happens right after each add, so one message launch is
                                // requested per child.
                                this.HandleSendChild(continuationItem, childObject);
                            }
                        }
                    }
                    else if (usageMode == enumContinuationUsageMode.Parent)
                    {
                        foreach (var parentObject in this.parents)
                        {
                            ContinuationBusinessManager bm = new ContinuationBusinessManager(parentObject.Id);

                            ContinuationItem continuationItem = new ContinuationItem();
                            continuationItem.ContinuationType = (enumContinuationType)ctrl.comboBoxType.SelectedValue;
                            continuationItem.ContinuationCategory = ContinuationHelper.ContinuationTypeToContinuationCategory(continuationItem.ContinuationType, ctrl.checkBoxBVL.Checked);
                            continuationItem.Text = ctrl.NoteText;

                            bm.add(continuationItem);

                            if (send)
                            {
                                this.HandleSendParent(continuationItem, parentObject);
                            }
                        }
                    }
                    else if (usageMode == enumContinuationUsageMode.Unknown)
                    {
                        // In relation mode the target is the slave side of each relation. For
                        // sending, the slave is loaded by id from the child or parent data manager
                        // according to SlaveType. A lookup returning null, or any other slave
                        // type, saves the note without sending it.
                        foreach (var entityRelation in this.entityRelations)
                        {
                            ContinuationBusinessManager bm = new ContinuationBusinessManager(entityRelation.SlaveId);

                            ContinuationItem continuationItem = new ContinuationItem();
                            continuationItem.ContinuationType = (enumContinuationType)ctrl.comboBoxType.SelectedValue;
                            continuationItem.ContinuationCategory = ContinuationHelper.ContinuationTypeToContinuationCategory(continuationItem.ContinuationType, ctrl.checkBoxBVL.Checked);
                            continuationItem.Text = ctrl.NoteText;

                            bm.add(continuationItem);

                            if (send)
                            {
                                if (entityRelation.SlaveType == EntityType.Child)
                                {
                                    var entityObjectChild =
                                        (ChildObject) DataManagerFactory.childDataManager.GetObjectByID(entityRelation.SlaveId.ToString());
                                    if (entityObjectChild != null)
                                    {
                                        this.HandleSendChild(continuationItem, entityObjectChild);
                                    }
                                }
                                else if (entityRelation.SlaveType == EntityType.Parent)
                                {
                                    var entityObjectParent =
                                        (PrireRel.ObdeRa.Parent.DL.ParentObject) DataManagerFactory.parentDataManager.GetObjectByID(entityRelation.SlaveId.ToString());
                                    if (entityObjectParent != null)
                                    {
                                        this.HandleSendParent(continuationItem, entityObjectParent);
                                    }
                                }
                            }
                        }
                    }
                }
                else
                {
                    // The activity and entityIds loops below only add items. They never launch a
                    // send, whatever send is.
                    if (usageMode == enumContinuationUsageMode.Activity)
                    {
                        // Without an activity list the note goes to each of entityIds when given,
                        // otherwise to entityId.
                        if (this.activitiesToSaveWithNote == null)
                        {
                            foreach (int id in this.entityIds ?? new[] { entityId })
                            {
                                ContinuationItem continuationItem = new ContinuationItem();
                                continuationItem.ContinuationType = (enumContinuationType) ctrl.comboBoxType.SelectedValue;
                                continuationItem.ContinuationCategory = ContinuationHelper.ContinuationTypeToContinuationCategory(continuationItem.ContinuationType, ctrl.checkBoxBVL.Checked);
                                continuationItem.Text = ctrl.NoteText;
                                ContinuationBusinessManager bm = new ContinuationBusinessManager(id);
                                bm.add(continuationItem);
                            }
                        }
                        else
                        {
                            foreach (var activityWithNote in this.activitiesToSaveWithNote)
                            {
                                // EntityId is nullable, and .Value throws
                                // InvalidOperationException when an activity has no entity id.
                                ContinuationBusinessManager bm = new ContinuationBusinessManager(activityWithNote.Item1.EntityId.Value);

                                ContinuationItem continuationItem = new ContinuationItem();
                                continuationItem.ContinuationType = (enumContinuationType) ctrl.comboBoxType.SelectedValue;
                                continuationItem.ContinuationCategory = ContinuationHelper.ContinuationTypeToContinuationCategory(continuationItem.ContinuationType, ctrl.checkBoxBVL.Checked);
                                // The header is set on the control before NoteText is read for
                                // this activity. After the loop the control keeps the last
                                // activity's header.
                                ctrl.NoteHeader = activityWithNote.Item2;

                                continuationItem.Text = ctrl.NoteText;
                                bm.add(continuationItem);
                            }
                        }
                    }
                    else
                    {
                        // Without entityIds the note goes through cbm, which is set only from the
                        // "cbm" argument. This is the only new-note path outside consent mode that
                        // can send.
                        if (entityIds == null)
                        {
                            ContinuationItem continuationItem = new ContinuationItem();
                            continuationItem.ContinuationType = (enumContinuationType) ctrl.comboBoxType.SelectedValue;
                            continuationItem.ContinuationCategory = ContinuationHelper.ContinuationTypeToContinuationCategory(continuationItem.ContinuationType, ctrl.checkBoxBVL.Checked);
                            continuationItem.Text = ctrl.NoteText;
                            cbm.add(continuationItem);
                            if (send)
                            {
                                HandleSend(continuationItem);
                            }
                        }
                        else
                        {
                            foreach (int id in this.entityIds)
                            {
                                ContinuationBusinessManager bm = new ContinuationBusinessManager(id);

                                ContinuationItem continuationItem = new ContinuationItem();
                                continuationItem.ContinuationType = (enumContinuationType) ctrl.comboBoxType.SelectedValue;
                                continuationItem.ContinuationCategory = ContinuationHelper.ContinuationTypeToContinuationCategory(continuationItem.ContinuationType, ctrl.checkBoxBVL.Checked);
                                continuationItem.Text = ctrl.NoteText;

                                bm.add(continuationItem);
                            }
                        }
                    }
                }

                // Completion is reported once, after all adds and send requests in the new-note
                // path.
                FunctionCompleteEventArgs functionCompleteEventArgs = new FunctionCompleteEventArgs();

                functionCompleteEventArgs.CompletionStatus =
                    enumFunctionCompletionStatus.Successful;
                OnFunctionCompletion(this, functionCompleteEventArgs);
            }
            else
            {
                var continuationItem = this.originalContinuationItem;
                if (continuationItem == null)
                {
                    throw new Exception("Mangler ContinuationItem i ændret kontinuationsnotat.");
                }
                // When ContinuationHelper.AllowSave returns false the method returns without
                // updating or completing, leaving the dialog open.
                if (ContinuationHelper.AllowSave(continuationItem, false) == false)
                {
                    return;
                }

                // Dietitian and occupational notes keep their stored type. Every other type takes
                // the combo box value. The category is recomputed in both cases from the resulting
                // type and the BVL checkbox.
                if (continuationItem.ContinuationType != enumContinuationType.DietitianNote &&
                    continuationItem.ContinuationType != enumContinuationType.OccupationalNote)
                {
                    continuationItem.ContinuationType = (enumContinuationType)ctrl.comboBoxType.SelectedValue;

                }

                continuationItem.ContinuationCategory = ContinuationHelper.ContinuationTypeToContinuationCategory(continuationItem.ContinuationType, ctrl.checkBoxBVL.Checked);
                continuationItem.Text = ctrl.NoteText;

                log.Debug("ctrl_EditItem: saving cont type = " + continuationItem.ContinuationType);

                // The limit is 4096 - 256 = 3840 characters. A 4000-character text fails: the
                // item's Text is put back to ctrl.OriginalText and the message shows 3840 and
                // 4000. The method then returns without calling update, while the type and
                // category already set on the shared item stay.
                int maxLength = 4096 - 256;
                if (continuationItem.Text.Length > maxLength)
                {
                    int realLength = continuationItem.Text.Length;
                    continuationItem.Text = ctrl.OriginalText;
                    System.Windows.Forms.MessageBox.Show(
                        "Længden på journal-notatet må ikke overstige " + maxLength +
                        " tegn. Det ønskede notat har aktuelt en længde på " + realLength + " tegn.",
                        "Beskrivelse");
                    return;
                }


                // The edited object is the same reference as originalContinuationItem, so the
                // field reflects the saved values afterwards.
                cbm.update(continuationItem);

                if (send)
                {
                    if (usageMode == enumContinuationUsageMode.Child || usageMode == enumContinuationUsageMode.Parent)
                    {
                        HandleSend(continuationItem);
                    }
                }

                FunctionCompleteEventArgs functionCompleteEventArgs = new FunctionCompleteEventArgs();
                functionCompleteEventArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;
                OnFunctionCompletion(this, functionCompleteEventArgs);

            }

		}


		/// <summary>
		/// Sends through the entity passed in as "entityObject", not through a loaded one. In any
		/// mode other than Child or Parent it does nothing.
		/// </summary>
		private void HandleSend(ContinuationItem continuationItem)
		{
			if (usageMode == enumContinuationUsageMode.Child || usageMode == enumContinuationUsageMode.Parent)
			{

				// The message function receives the type text as subject and the note text as
				// body. The entity goes under a key that depends on the mode.
				LaunchFunctionEventAgrs launchFunctionEventAgrs = new LaunchFunctionEventAgrs("M1110");

				launchFunctionEventAgrs.FuncArgs.Add("messageSubject", continuationItem.ContinuationTypeAsString);
				launchFunctionEventAgrs.FuncArgs.Add("messageBody", continuationItem.Text);

				switch (usageMode)
				{
					case enumContinuationUsageMode.Child:
						launchFunctionEventAgrs.FuncArgs.Add("ChildObject", entityObject);
						break;
					case enumContinuationUsageMode.Parent:
						launchFunctionEventAgrs.FuncArgs.Add("ParentObject", entityObject);
						break;
				}
				OnFunctionLaunchRequest(this, launchFunctionEventAgrs);
			}
		}

        /// <summary>
        /// Used where the target child is known per item, such as the consent loops. The child
        /// passed in replaces the entityObject field used by HandleSend.
        /// </summary>
        private void HandleSendChild(ContinuationItem continuationItem, ChildObject childObject)
        {
            LaunchFunctionEventAgrs launchFunctionEventAgrs = new LaunchFunctionEventAgrs("M1110");
            
            launchFunctionEventAgrs.FuncArgs.Add("messageSubject", continuationItem.ContinuationTypeAsString);
            launchFunctionEventAgrs.FuncArgs.Add("messageBody", continuationItem.Text);
            
            launchFunctionEventAgrs.FuncArgs.Add("ChildObject", childObject);
            
            OnFunctionLaunchRequest(this, launchFunctionEventAgrs);
        }

        /// <summary>
        /// Parent counterpart of HandleSendChild: the same subject and body, with the given parent
        /// under the "ParentObject" key.
        /// </summary>
        private void HandleSendParent(ContinuationItem continuationItem, PrireRel.ObdeRa.Parent.DL.ParentObject parentObject)
        {
            LaunchFunctionEventAgrs launchFunctionEventAgrs = new LaunchFunctionEventAgrs("M1110");
            
            launchFunctionEventAgrs.FuncArgs.Add("messageSubject", continuationItem.ContinuationTypeAsString);
            launchFunctionEventAgrs.FuncArgs.Add("messageBody", continuationItem.Text);

            launchFunctionEventAgrs.FuncArgs.Add("ParentObject", parentObject);
            
            OnFunctionLaunchRequest(this, launchFunctionEventAgrs);
        }


		private void Ctrl_Print(object sender, PrintContinuationEventArgs e)
		{
			// Prints the item carried by the event, which the control supplies, not a field of
			// this class.
			PrintHelper.PrintContinuation(e.ContinuationItem);
		}

		/// <summary>
		/// Completes with Canceled and saves nothing, whatever was typed.
		/// </summary>
		private void Ctrl_Cancel(object sender, EventArgs e)
		{
			var result = new FunctionCompleteEventArgs();
			result.CompletionStatus = enumFunctionCompletionStatus.Canceled;
			OnFunctionCompletion(this, result);
		}

		private void Ctrl_PickPhrases(object sender, EventArgs e)
		{
			LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F9200");
			// The callback runs when the phrase function completes, so phrases arrive
			// asynchronously into the open dialog.
			args.CallBackDelegate = new UIPCallBackDelegate(this.PickPhrasesCallBack);
			OnFunctionLaunchRequest(this, args);
		}

		private void PickPhrasesCallBack(FunctionCompleteEventArgs returnValues)
		{
			// Any status other than Successful is ignored. On success the "phrases" return value
			// must be an IEnumerable<string>, or the cast throws.
			if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
			{
				this.ctrl.AddPhrasesToInput((IEnumerable<string>)returnValues.ReturnValues["phrases"]);
				this.ctrl.FocusInput();
			}
		}
	}
}
