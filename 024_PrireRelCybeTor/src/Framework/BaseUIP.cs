using System;
using System.Collections;
using System.Reflection;

using log4net;

using System.Resources;
using System.Windows.Forms;
using System.Drawing;
using PrireRel.CybeTor.UnitTest;

namespace PrireRel.CybeTor.Framework
{
	/// <summary>
	/// Base for all UI processes. It tracks child UIPs by task id, dirty and validation state and
	/// user profiles, and raises events. In test mode, events and messages are recorded in queues
	/// instead of being raised.
	/// </summary>
	public abstract class BaseUIP : IUIProcess
	{
		#region Events

		public event Delegates.DisplayMessageEventHandlerDelegate DisplayMessage;
		public event Delegates.UIPCompleteEventHandlerDelegate FunctionCompleted;
		public event Delegates.UIPObjectPushEventHandlerDelegate ObjectPush;
		public event EventHandler KeyBoardFocusRecieved;
		public event EventHandler KeyBoardFocusLost;
		public event EventHandler DirtyStateChanged;
		public event EventHandler ValidatedChanged;
		public event EventHandler LoggedOnUserChanged;
		public event EventHandler ApproverUserChanged;
		public event Delegates.UIPLaunchEventHandlerDelegate FunctionLaunchRequest;

		#endregion

		// Initial property refernces for Launching UIP
		internal FunctionArguments StartFunctionArguments;

		// Variable to hold TaskID and initialize it with empty guid
		private Guid _guidTaskID = Guid.Empty;

		// Launched by reference
		private IUIProcess _launchedBy;

		// Function Id for differentiation (Module and Function)
		private string _strFuncID;
		// Function name for differentiation (Patients, Time Reservation, etc.)
		private string _strFuncName;
		private bool _boolIsCallbackRequired;
		private bool _boolIsDisposed;
		private bool _boolIsCompleted;
		private bool _boolIsDirty;
		private bool _boolIsValidated;
		private bool _boolIsInTestEnv;
		private bool _boolIsEnabled;

		private ResourceManager _rm = Properties.Resources.ResourceManager;
		private IUIController _uiController;
		private UserControl _ucntMainControl;
		private enumUIPContext _enumWrappingContext;
		private enumWindowModal _enumModalLevel;

		// Contains reference to the child UIP.
		private Hashtable _hstChildUIPs;

		// Variable to Keeping track of menu item responsible for
		// Escape and enter key. This will be used for keyboard
		// short cut for applications.
		private ICommand _cmdEscapeKey;
		private ICommand _cmdEnterKey;

		// Contains reference to the object that wraps the ControlContainer.
		private IUIPContextWrapper _objWrapper;

		// Contains user profile object of the logged user.
		private UserProfile _objLoggedUserProfile;
		private UserProfile _objApproverUserProfile;

		// Contains reference to the parent UIP, if this UIP has been embeded.
		private IUIProcess _uipParent;

		// Is used to queue up dialog result for the unit test environment
		private Queue _qDialogResults;
		// Is used to queue up event record for the unit test environment
		private Queue _qEventRecord;

		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);


		#region Constructors

		/// <summary>
		/// Wrapping context starts as None, so CreateContextWrapper gives no wrapper unless a
		/// subclass sets one.
		/// </summary>
		public BaseUIP()
		{
			_enumWrappingContext = enumUIPContext.None;
			_enumModalLevel = enumWindowModal.Default;

			_cmdEscapeKey = null;
			_cmdEnterKey = null;

			_hstChildUIPs = new Hashtable();

			// Initializing user profile to null. The child class
			// may change the behavior but the default is null.
			_objLoggedUserProfile = null;
			_objApproverUserProfile = null;

			// By default there is no parent UIP.
			_uipParent = null;

			_qDialogResults = new Queue();
			_qEventRecord = new Queue();
		}

		#endregion


		#region IUIProcess Members

		/// <summary>
		/// Children are closed first, then completion is signalled as Canceled, which also clears
		/// StartFunctionArguments.
		/// </summary>
		public virtual void Close()
		{
			log.Debug("Start closing uip : " + this);


			log.DebugFormat("{0} children to close", ChildCount);
			if (ChildCount > 0)
				foreach (IUIProcess child in this.ChildList)
				{
					log.Debug("Closing child : " + child);
					child.Close();
				}

			log.Debug("Done with the children, now finally close : " + this);
			FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
			args.CompletionStatus = enumFunctionCompletionStatus.Canceled;
			this.OnFunctionCompletion(this, args);

            log.Debug("Done closing uip : " + this);
		}

		public string[] GetHelpKeyWords ()
		{
			return null;
		}


		#region IDisposable Members

		public virtual void Dispose()
		{
			Dispose(true);
		}

		/// <summary>
		/// The disposing flag is ignored and _boolIsDisposed is never set here. Children are not
		/// disposed.
		/// </summary>
		public virtual void Dispose(bool disposing)
		{
			// Dispose main control
			if (_ucntMainControl != null)
			{
				_ucntMainControl.Dispose();
				_ucntMainControl = null;
			}

			log.Debug("UIP Disposed: " + this.ToString());
		}

		#endregion

		#region IUIProcess Methods

		/// <summary>
		/// Starts default function.
		/// The child class providing UI Process must override (implement) the startFunction method for
		/// proper implementation of the startFunction functionality.
		/// </summary>
		public virtual void startFunction() {}

		/// <summary>
		/// Starts default function.
		/// The child class providing UI Process must override (implement) the startFunction method for
		/// proper implementation of the startFunction functionality.
		///
		/// The args contain functions parameter
		/// </summary>
		/// <param name="args"></param>
		public virtual void startFunction(FunctionArguments args) {}

		/// <summary>
		/// Performs low level control loading from other assemblies for the
		/// child UIP in the current UIP. Any UIP aggregating other UIP must override
		/// this method for loading child UIPs to UI layer.
		/// </summary>
		public virtual void loadChildUIPs() {}

		public virtual void NotifyEnvironmentChange(FunctionArguments args) {}

		public virtual void OnUIPActivated() {}

		/// <summary>
		/// Refresh is passed on to every child recursively. Subclasses that override must call base
		/// to keep this.
		/// </summary>
		public virtual void OnRefreshView() {
			foreach (IUIProcess uip in _hstChildUIPs.Values)
			{
				uip.OnRefreshView();
			}
		}

		#endregion


		// Method to add child process to dictionary to keep track of
		// all UIP used during application life cycle.
		public void AddChildProcess(IUIProcess uip)
		{
			log.Debug("Adding child process: " + uip.TaskID.ToString());
			// Hashtable.Add throws on a duplicate TaskID. Children left with the default empty
			// guid therefore collide after the first.
			_hstChildUIPs.Add(uip.TaskID, uip);

			// Child messages go to the wrapper's display handler when there is one. Children added
			// before a wrapper exists are not connected later.
			if (ContextWrapper != null && ContextWrapper._delDisplayMessageHandler != null)
			{
				uip.DisplayMessage += ContextWrapper._delDisplayMessageHandler;
			}
			log.Debug("Current child count: " + ChildCount.ToString());
		}

		public void RemoveChildProcess(IUIProcess uip)
		{
			this.RemoveChildProcess(uip.TaskID);
		}

		public void RemoveChildProcess(Guid guid)
		{
			log.Debug("Removing child process: " + guid.ToString());
			// Removing an unknown guid does nothing.
			_hstChildUIPs.Remove(guid);
			log.Debug("Current child count: " + ChildCount.ToString());
		}

		public IUIProcess GetChildProcess(Guid guid)
		{
			// Returns null when no child has that guid.
			return (IUIProcess)_hstChildUIPs[guid];
		}

		public override string ToString ()
		{
			return "{[" + TaskID.ToString() + "] : " + this.ID + " - " + this.FunctionName + "}";
		}

		#endregion

		#region implementation of unit test enviroment

		#region Unit Test Enviroment
		/// <summary>
		/// Added a dialog result to the queue of expected dialog results.
		///
		/// If the dialog result queue is empty and DisplayUserMessage is called,
		/// DialogResult is set to none.
		/// </summary>
		/// <param name="res"></param>
		public void EnqueueDialogResult(DialogResult res)
		{
			// Outside test mode, queuing a result throws so that real dialogs are never
			// overridden.
			if (!IsInTestEnv)
			{
				throw new InvalidOperationException("Dialog Results can not be enqued if the UIP is not in test env.");
			}

			_qDialogResults.Enqueue(res);
		}

		public DialogResult DequeueDialogResult()
		{
			if (!IsInTestEnv)
			{
				throw new InvalidOperationException("Dialog Results can not be dequeued if the UIP is not in test env.");
			}
			// Throws if the queue is empty, even though the summary above says it returns None.
			return (DialogResult)_qDialogResults.Dequeue();
		}

		public void ClearDialogResultQueue()
		{
			_qDialogResults.Clear();
		}

		public int QueuedDialogResultCount
		{
			get { return _qDialogResults.Count; }
		}

		public void EnqueueEventRecord(SysEventRecord rec)
		{
			_qEventRecord.Enqueue(rec);
		}

		public SysEventRecord DequeueEventRecord()
		{
			return (SysEventRecord)_qEventRecord.Dequeue();
		}

		public void ClearEventRecordQueue()
		{
			_qEventRecord.Clear();
		}

		public int QueuedEventRecordCount
		{
			get { return _qEventRecord.Count; }
		}
		#endregion

		#endregion


		#region IBaseUIP Members

		public virtual void SaveChanges() {}

		public virtual void DropChanges() {}

		#endregion


		#region Initialization Methods

		///<summary>
		/// Method to initialize itself. It enables the control at the end.
		/// It does not initialize child controls.
		///
		/// Child class usually overides this method if there is need for any
		/// initialization after security check and before user interaction.
		///</summary>
		public virtual void InternalInit()
		{
			// Throws if MainControl has not been set before initialization.
			this._ucntMainControl.Enabled = true;
		}

		#endregion


		#region Event Handling Methods

		/// <summary>
		/// This method is raised on the Main UIP of the chain (i.e. the
		/// UIP running in a wrapper). Hence when this method is called on the
		/// embeded child UIP, the event has to bubble up and it is finally raised
		/// on the main UIP of the chain.
		/// </summary>
		/// <param name="sender">The subject firing the event.</param>
		/// <param name="FuncArgs">Event argument containing detail about type of operation and UIP data objects to use and modify.</param>
		public virtual void OnFunctionLaunchRequest(IUIProcess sender, LaunchFunctionEventAgrs FuncArgs)
		{
			// In test mode, the request is recorded instead of raised, so no real function is
			// launched.
			if (!IsInTestEnv)
			{
				if (FunctionLaunchRequest != null)
				{
					FunctionLaunchRequest(sender, FuncArgs);
				}
			}
			else
			{
				EnqueueEventRecord(new FunctionLaunchSysEventRecord(sender, FuncArgs));
			}
		}

		/// <summary>
		/// This method is called and raised on every UIP when ever the function
		/// for which the UIP has been launch is completed.
		/// </summary>
		/// <param name="sender">The subject firing the event.</param>
		/// <param name="status">The completion status of the function (i.e. if it completed/canceled or whatever the specialized UIP might fire).</param>
		public virtual void OnFunctionCompletion(IUIProcess sender, FunctionCompleteEventArgs args)
		{
			// Before handing the event to the consumer, supply it with the
			// function args. It is passed on to the consumer by the signaler.
			args.StartFunctionArguments = StartFunctionArguments;
			// The start arguments go only to the first completion. Later completions get null.
			StartFunctionArguments = null;

			// The completed flag is set in both modes, even when nobody listens.
			_boolIsCompleted = true;
			if (!IsInTestEnv)
			{
				if (FunctionCompleted != null)
				{
					FunctionCompleted(sender, args);
				}
			}
			else
			{
				EnqueueEventRecord(new FunctionCompleteSysEventRecord(sender, args));
			}
		}

		public virtual void OnObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
		{
			if (!IsInTestEnv)
			{
				if (ObjectPush != null)
				{
					ObjectPush(sender, objects);
				}
			}
			else
			{
				EnqueueEventRecord(new ObjectPushSysEventRecord(sender, objects));
			}
		}

		protected virtual void OnKeyBoardFocusRecieved ( IUIProcess sender, EventArgs args)
		{
			if (KeyBoardFocusRecieved != null)
				KeyBoardFocusRecieved(sender, args);
		}

		protected virtual void OnKeyBoardFocusLost ( IUIProcess sender, EventArgs args)
		{
			if (KeyBoardFocusLost != null)
				KeyBoardFocusLost(sender, args);
		}

		protected virtual void OnDirtyStateChanged(IUIProcess sender, EventArgs args)
		{
			if (DirtyStateChanged != null)
				DirtyStateChanged(sender, args);
		}

		protected virtual void OnValidatedChanged(IUIProcess sender, EventArgs args)
		{
			if (ValidatedChanged != null)
				ValidatedChanged(sender, args);
		}

		protected virtual void OnLoggedOnUserChanged(IUIProcess sender, EventArgs args)
		{
			if (LoggedOnUserChanged != null)
				LoggedOnUserChanged(sender, args);

			// The window title depends on the logged user, so it is recalculated after a change.
			if (_objWrapper != null)
			{
				_objWrapper.RecalcWindowTitle(StartFunctionArguments);
			}
		}

		protected virtual void OnApproverUserChanged(IUIProcess sender, EventArgs args)
		{
			if (ApproverUserChanged != null)
				ApproverUserChanged(sender, args);

			if (_objWrapper != null)
			{
				_objWrapper.RecalcWindowTitle(StartFunctionArguments);
			}
		}

		#endregion


		#region Read-Only, Get/Set Methods

		public virtual ResourceManager ResourceManager
		{
			get { return _rm; }
			set { _rm = value; }
		}

		public virtual bool IsDisposed { get {return _boolIsDisposed;}}

		public virtual bool IsCompleted { get { return _boolIsCompleted; } }

		public virtual bool IsInTestEnv {
			get { return _boolIsInTestEnv; }
			set { _boolIsInTestEnv = value; }
		}

		public virtual IUIProcess LaunchedBy { get { return _launchedBy; } set { _launchedBy = value; } }

		/// <summary>
		/// Returns the contect wrapper of the ControlContainer.
		/// </summary>
		public virtual IUIPContextWrapper ContextWrapper
		{
			get
			{
				// Embedded UIPs use the wrapper of the top of the chain by walking up the parents.
				if (this.IsEmbeded)
				{
					return this.ParentUIP.ContextWrapper;
				}
				else
				{
					return this._objWrapper;
				}
			}
		}

		/// <summary>
		/// Returns a reference to the wrapper window the ControlContainer
		/// control is placed within. If the control is is not placed in a wrapper
		/// window this property will return null
		/// </summary>
		public virtual Form WrapperWindow
		{
			get
			{
				if (this.ContextWrapper == null)
				{
					// With no wrapper, this throws if MainControl is null, and returns null if the
					// control is not on a form.
					return this.MainControl.FindForm();
				}
				else
				{
					return this.ContextWrapper.WrapperWindow;
				}
			}
		}

		/// <summary>
		/// Returns unique ID (typically Guid) of the process instance. Please note that
		/// this is different from FunctionID that uniquely identifies the function in
		/// a module.
		/// </summary>
		public virtual Guid TaskID
		{
			get { return _guidTaskID; }
			set { _guidTaskID = value; }
		}

		/// <summary>
		/// An alias for FunctionID, so overriding FunctionID also changes ID.
		/// </summary>
		public string ID { get { return FunctionID; } set { FunctionID = value; } }

		public virtual string FunctionID
		{
			get {return _strFuncID;}
			set {_strFuncID = value;}
		}

		public virtual string FunctionName
		{
			get { return _strFuncName; }
			set { _strFuncName = value; }
		}

		public virtual bool IsCallbackRequired
		{
			get {return _boolIsCallbackRequired;}
			set {_boolIsCallbackRequired = value;}
		}

		public virtual UserProfile LoggedUserProfile {get {return _objLoggedUserProfile;}}
		public virtual UserProfile ApproverUserProfile { get { return _objApproverUserProfile; } }

		public virtual ICommand MenuItemEscapeKey
		{
			get { return _cmdEscapeKey; }
			set { _cmdEscapeKey = value; }
		}

		public virtual ICommand MenuItemEnterKey
		{
			get { return _cmdEnterKey; }
			set { _cmdEnterKey = value; }
		}

		public virtual Size MinimumSize {
			get
			{
				if (MainControl != null)
				{
					return MainControl.Size;
				}
				return Size.Empty;
			}
		}
		public virtual Size MaximumSize { get { return Size.Empty;}
		}

		public virtual IUIController UIController {
			get { return _uiController; }
			set { _uiController = value; }
		}

		/// <summary>
		/// Returns the main Control instance for hosting UI process.
		/// </summary>
		public virtual UserControl MainControl {
			get { return _ucntMainControl; }
			// Handlers are added each time a control is set and never removed from the old one.
			// Setting the same control twice sends focus events twice.
			set
			{
				_ucntMainControl = value;

				if (_ucntMainControl != null)
				{
					_ucntMainControl.Enter += new System.EventHandler(this.Control_Focus_Enter);
					_ucntMainControl.Leave += new System.EventHandler(this.Control_Focus_Leave);
				}
			}
		}

		public virtual enumUIPContext WrappingContext
		{
			get { return _enumWrappingContext; }
		}

		public virtual enumWindowModal ModalLevel { get { return _enumModalLevel; } }

		public virtual bool IsDirty
		{
			get { return _boolIsDirty; }
			// The event is raised only on a real change. Setting the same value is silent.
			set
			{
				if (value != _boolIsDirty)
				{
					_boolIsDirty = value;
					OnDirtyStateChanged(this, new EventArgs());
				}
			}
		}

		public virtual bool IsValidated
		{
			get { return _boolIsValidated; }
			set
			{
				if (value != _boolIsValidated)
				{
					_boolIsValidated = value;
					OnValidatedChanged(this, new EventArgs());
				}
			}
		}

		public virtual bool IsEnabled
		{
			get { return _boolIsEnabled; }
			set {
				// This applies even when the value has not changed, and, unlike IsDirty, it raises
				// no event.
				_boolIsEnabled = value;
				if (MainControl != null)
				{
					MainControl.Enabled = _boolIsEnabled;
				}
			}
		}
		public virtual bool IsEmbeded
		{
			get { return (ParentUIP != null); }
		}

		// QueryClosing -> return false if dirty.
		public virtual bool QueryClose()
		{
			// Closing is refused while there are unsaved changes. Callers decide whether to save
			// or drop them.
			return !IsDirty;
		}

		public virtual IUIProcess[] ChildList
		{
			get {
				IUIProcess[] childList = new IUIProcess[this._hstChildUIPs.Count];
				this._hstChildUIPs.Values.CopyTo(childList, 0);
				return childList;
			}
		}

		public virtual int ChildCount { get { return _hstChildUIPs.Count; } }

		/// <summary>
		/// Returns the parent UIP, if this UIP is embeded, else returns null.
		/// </summary>
		public virtual IUIProcess ParentUIP { get { return _uipParent; } }

		#endregion

		#region Service Methods

		public DialogResult DisplayUserMessage(string id)
		{
			return DisplayUserMessage(id, MessageBoxButtons.OK);
		}

		public DialogResult DisplayUserMessage(string id, MessageBoxButtons buttons)
		{
			return DisplayUserMessage(id, buttons, MessageBoxIcon.None);
		}

		public DialogResult DisplayUserMessage(string id, MessageBoxButtons buttons, MessageBoxIcon icon)
		{
			if (!IsInTestEnv)
			{
				DisplayMessageEventArgs args = new DisplayMessageEventArgs(id, buttons, icon);
				if (DisplayMessage != null)
				{
					DisplayMessage(args);
				}
				// Without a listener, the default DialogResult of the args is returned.
				return args.DialogResult;
			}
			else
			{
				// In test mode, the result must have been queued beforehand. The message is
				// recorded after the dequeue, so an empty queue throws before anything is
				// recorded.
				DialogResult res = DequeueDialogResult();
				EnqueueEventRecord(new DisplayMessageSysEventRecord(id, buttons, icon));
				return res;
			}
		}


		public void setWrappingContext(enumUIPContext context)
		{
			_enumWrappingContext = context;
		}

		protected internal void setModalLevel(enumWindowModal modal)
		{
			_enumModalLevel = modal;
		}

		public void setLoggedUserProfile(UserProfile up)
		{
			_objLoggedUserProfile = up;
			OnLoggedOnUserChanged(this, new EventArgs());
		}

		public void setApproverUserProfile(UserProfile up)
		{
			_objApproverUserProfile = up;
			OnApproverUserChanged(this, new EventArgs());
		}

		public void setParentUIP(IUIProcess parent)
		{
			_uipParent = parent;
		}

		public void setContextWrapper(IUIPContextWrapper wrapper)
		{
			_objWrapper = wrapper;
		}
		#endregion

		private void Control_Focus_Enter ( object sender, System.EventArgs e )
		{
			// Handlers receive a null EventArgs.
			OnKeyBoardFocusRecieved(this, null);
		}

		private void Control_Focus_Leave ( object sender, System.EventArgs e )
		{
			OnKeyBoardFocusLost(this, null);
		}
        

		#region Obsolete Methods, for backward compititability

		public void SetLoggedInUserProfile(UserProfile up)
		{
			this.setLoggedUserProfile(up);
		}

		#endregion
	}
}
