namespace PrireRel.ObdeRa.Framework
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Windows.Forms;
    using PrireRel.Framework;
    using PrireRel.ObdeRa.Controls;
    using log4net;

    /// <summary>
    /// Base class for all User Interface Processes. 
    /// </summary>
    /// <remarks>
    ///  All artefacts, including dialogues, wizards, etc,
    ///  which are viewable by the user, must be derived from
    ///  this class.  This is to allow their child processes
    ///  to be terminated if and when they exit.
    /// </remarks>
    public abstract class BaseUIP : IUIProcess, IDisposable, IModule
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private IUIProcess _launchedBy;

        // The name and ID of the functionality being provided by
        // this UIP
        private String _strFuncName;
        private String _strFuncID;

        // Flag indicating whether further notification is required
        // when termination of this process occurs.
        private Boolean _boolIsCallbackRequired;

        // Flag indicating whether this UIP has been disposed of
        private Boolean _boolIsDisposed;

        // Unique ID of this specific instance of the UIP
        internal Guid _guidTaskID;

        // Properties used when UIP hosts a embeddable used control
        private String _originalTitle;
        private int    _originalWidth;
        private int    _originalHeight;

        //main user control for this UIP
        private UserControl  _ucntMainControl = null;

        // ViewPort, can be a Form or a Panel depending on implementation
        private ScrollableControl _viewPort;
        private frmViewBase       _viewPortForm;

        // Dictionary of child UIPs
        private Dictionary<Guid, IUIProcess>  _hstChildUIPs;

        // Indicator for use of event messaging on the global mainform supplied by the ObjectPush event
        private bool _boolIsInTestEnv;

        private IUIProcess _uipParent;

        // defines the help framework object that each UIP MUST provide
        private ToolTip toolTip = null;
        public  UIPManager uipManager;

        // Properties used by the ViewPortProvider
        private bool _hasChanges;
        private IViewPortProvider _viewPortProvider;

        public abstract void startFunction();
        public abstract void startFunction(FunctionArguments args);

        // For child process event management, objectpush.
        private readonly Queue _qEventRecord = new Queue();


        /// <summary>
        /// The child map is keyed by TaskID, so two children with the same TaskID cannot be held at
        /// once.
        /// </summary>
        public BaseUIP()
        {
            _hstChildUIPs = new Dictionary<Guid, IUIProcess>();
        }

        ////////////////////
        // INTERNAL methods
        ////////////////////

        //
        // internal initialization
        internal virtual void InternalInit()
        {
            // MainControl must be assigned before initialization or this throws
            // NullReferenceException.
            _ucntMainControl.Enabled = true;
        }

        ///////////////////
        // PUBLIC methods
        ///////////////////
        public String ID
        {
            get
            {
                return FunctionID;
            }
            set
            {
                FunctionID = value;
            }
        }

        public int OriginalHeight
        {
            get
            {
                return _originalHeight;
            }
        }

        public int OriginalWidth
        {
            get
            {
                return _originalWidth;
            }
        }

        public String OriginalTitle
        {
            get
            {
                return _originalTitle;
            }
        }

        /// <summary>
        /// Clean-up tasks to perform when this UIP is ready for removal.
        /// </summary>
        public virtual void Close()
        {
            log.Debug("close calling dispose on the uip from baseuip");
            if (!IsDisposed)
            {
                Dispose();
            }
        }

        /// <summary>
        /// Method to dispose of the resources held by this UIP.
        /// </summary>
        /// <remarks>
        ///  From the IUIPProcess interface.
        /// </remarks>
        public virtual void Dispose()
        {
            Dispose(true);
        }

        /// <summary>
        /// Method to dispose of the resources held by this UIP.
        /// </summary>
        /// <remarks>
        ///  From the IUIPProcess interface.
        /// </remarks>
        public virtual void Dispose(Boolean disposing)
        {

            log.Debug("DISPOSING CHILDREN");
            // Dispose child processes first
            foreach (IUIProcess childUIP in ChildList)
            {
                if (!childUIP.IsDisposed)
                    childUIP.Dispose();
            }

            disposeHelp();

            if (MainControl != null)
            { MainControl.Dispose(); }

            _boolIsDisposed = true;
        }
        
        /// <summary>
        /// Method called when receiving a Save Document message
        /// </summary>
        /// <returns>true - successfully saved</returns>
        public virtual bool Save()
        {
            return true;
        }


        /// <summary>
        ///  IsDisposed indicates this UIP has been disposed of.
        /// </summary>
        /// <remarks>
        ///  From the IUIPProcess interface.
        /// </remarks>
        public Boolean IsDisposed
        {
            get
            {
                return _boolIsDisposed;
            }
        }

        /// <summary>
        ///  LaunchedBy is the UIP that launched this UIP.
        /// </summary>
        /// <remarks>
        ///  From the IUIPProcess interface.
        /// </remarks>
        public IUIProcess LaunchedBy
        {
            get
            {
                return _launchedBy;
            }
            set
            {
                _launchedBy = value;
            }
        }


        public Guid TaskID
        {
            get
            {
                return _guidTaskID;
            }
        }

        public String FunctionID
        {
            get
            {
                return _strFuncID;
            }
            set
            {
                _strFuncID = value;
            }
        }

        public String FunctionName
        {
            get
            {
                return _strFuncName;
            }
            set
            {
                _strFuncName = value;
            }
        }

        public Boolean IsCallbackRequired
        {
            get
            {
                return _boolIsCallbackRequired;
            }
            set
            {
                _boolIsCallbackRequired = value;
            }
        }

        /// <summary>
        /// Event handler for event FunctionLaunchRequest
        /// </summary>
        internal event Delegates.UIPLaunchEventHandlerDelegate FunctionLaunchRequest;

        /// <summary>
        /// Event handler for event FunctionCompleted
        /// </summary>
        internal event Delegates.UIPCompleteEventHandlerDelegate FunctionCompleted;

        //UIPHasChanges event
        internal event Delegates.UIPHasChanges UIPHasChanges;

        /// <summary>
        ///  OnFunctionLaunchRequest event.
        /// </summary>
        public virtual void OnFunctionLaunchRequest(IUIProcess sender, LaunchFunctionEventAgrs FuncArgs)
        {
            if (FunctionLaunchRequest != null)
                FunctionLaunchRequest(sender, FuncArgs);
        }
        
        /// <summary>
        ///  OnFunctionCompletion event.
        /// </summary>
        public virtual void OnFunctionCompletion(IUIProcess sender, FunctionCompleteEventArgs args)
        {
            if (FunctionCompleted != null)
                FunctionCompleted(sender, args);
        }

        /// <summary>
        /// Gets and sets the ViewPortProvider
        /// </summary>
        public IViewPortProvider ViewPortProvider
        {
            get { return _viewPortProvider; }
            set { _viewPortProvider = value; }
        }

        /// <summary>
        /// Option 1: The 'Main' control of this UIP. 
        /// </summary>
        /// <remarks>
        ///  Will be hosted by the primary user interface element of
        ///  the subclass. (e.g Form as Dialogue, Mdi Child, Viewport for Documents)
        ///  This secondary control will be prevented from being disposed
        ///  if hosted on a viewport that expects a UIPControl derived object.
        /// </remarks>
        public UserControl MainControl
        {
            get
            {
                return _ucntMainControl;
            }
            set
            {
                _ucntMainControl = value;
                // Setting null throws here, because the size is read from the new value; the
                // original size is captured once, at assignment time.
                _originalHeight = value.Height;
                _originalWidth = value.Width;
            }
        }

        /// <summary>
        /// Option 2: The 'ViewPort' control of this UIP.
        /// </summary>
        /// <remarks>
        ///  Will be hosted by another UIPs ViewPort control that expects a ScrollableControl.
        /// </remarks>
        public ScrollableControl ViewPort
        {
            get { return _viewPort; }
        }

        public frmViewBase ViewPortForm
        {
            get { return _viewPortForm; }
        }

        private void updateTitle()
        {
            // Only a form viewport gets the product name and version; an embedded viewport shows
            // just the title. For example, title Booking with changes gives "Booking * - App v1.0"
            // on a form and "Booking *" on a panel.
            String productName = "";
            if (IsViewPortForm)
                productName = " - " + Application.ProductName + " v" + Application.ProductVersion;
            //we need to update the title..
            String str = "";
            if (_hasChanges)
                str = this.OriginalTitle + " *" + productName;
            else
                str = this.OriginalTitle + productName;

            if (IsViewPortForm)
                this.ViewPortForm.Text = str;
            else
            {
                if (ViewPort != null) { ViewPort.Text = str; }
            }

        }
        //has changes
        public bool HasChanges
        {
            get { return _hasChanges; }
            set
            {
                // The title and UIPHasChanges fire only on a real change, so setting the same
                // value repeatedly raises no events.
                if (value != _hasChanges)
                {
                    _hasChanges = value;
                    updateTitle();
                    if (UIPHasChanges != null)
                        UIPHasChanges(this, value);
                }
            }
        }

        public bool IsViewPortForm
        {
            get
            {
                if (ViewPortForm != null)
                    return true;
                else
                    return false;
            }
        }
        
        public void SetViewPort(frmViewBase viewPort, String originalTitle)
        {
            _originalTitle = originalTitle;
          
            // The two viewport kinds are mutually exclusive; setting one clears the other so
            // updateTitle and IsViewPortForm see a single target.
            _viewPort = null;
            _viewPortForm = viewPort;
            
            updateTitle();
            OnViewPortDockStateChanged();
        }

        public void SetViewPort(ScrollableControl viewPort, String originalTitle)
        {
            _originalTitle = originalTitle;
            
            _viewPort = viewPort;
            _viewPortForm = null;

            updateTitle();
            OnViewPortDockStateChanged();
        }

        public event Delegates.UIPObjectPushEventHandlerDelegate ObjectPush;
        public virtual void OnViewPortDockStateChanged()
        {}

        
        public IUIProcess GetChildProcess(Guid guid)
        {
            // Dictionary indexer: an unknown guid throws KeyNotFoundException rather than
            // returning null.
            return _hstChildUIPs[guid];
        }

        public void AddChildProcess(IUIProcess uip)
        {
            log.Debug("Adding child process: " + uip.TaskID);

            // Add throws ArgumentException if a child with the same TaskID is already registered.
            _hstChildUIPs.Add(uip.TaskID, uip);

            log.Debug("Current child count: " + ChildCount);
        }

        public void RemoveChildProcess(IUIProcess uip)
        {
            RemoveChildProcess(uip.TaskID);
        }
        /// <summary>
        /// Remove uip acording to guid
        /// </summary>
        /// <param name="guid"></param>
        public void RemoveChildProcess(Guid guid)
        {
            log.Debug("Removing child process: " + guid);

            // Removing an unknown guid is silently ignored.
            _hstChildUIPs.Remove(guid);

            log.Debug("Current child count: " + ChildCount);
        }

        public virtual bool IsInTestEnv
        { 
            get 
            {
                return _boolIsInTestEnv;
            }

            set 
            {
                _boolIsInTestEnv = value;
            } 
        }

        public virtual void OnObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
        {
            // In a test environment pushes are queued for inspection instead of raised, so
            // subscribers never see them there.
            if (! IsInTestEnv)
            {
                if (this.ObjectPush != null)
                {
                    this.ObjectPush(sender, objects);
                }
            }
            else
            {
                EnqueueEventRecord(new ObjectPushSysEventRecord(sender, objects));
            }
        }

        public virtual void NotifyEnvironmentChange(FunctionArguments args)
        { }

        // For use of child process event record
        public void EnqueueEventRecord(SysEventRecord rec)
        {
            _qEventRecord.Enqueue(rec);
        }

        public SysEventRecord DequeueEventRecord()
        {
            // Throws InvalidOperationException when the queue is empty; check
            // QueuedEventRecordCount first.
            return (SysEventRecord) _qEventRecord.Dequeue();
        }

        public void ClearEventRecordQueue()
        {
            _qEventRecord.Clear();
        }

        public int QueuedEventRecordCount
        {
            get { return _qEventRecord.Count; }
        }

        
        public virtual IUIProcess[] ChildList
        {
            get
            {
                IUIProcess[] childList = new IUIProcess[_hstChildUIPs.Count];
                    
                _hstChildUIPs.Values.CopyTo(childList, 0);

                return childList;
            }
        }

        public virtual int ChildCount
        {
            get
            {
                return _hstChildUIPs.Count;
            }
        }

        public void setParentUIP(IUIProcess parent)
        {
            _uipParent = parent;
        }

        /// <summary>
        /// Brings UIP with guid g to the front.
        /// </summary>
        /// <param name="g">guid belonging to the UIP in question</param>
        protected void BringUIPtoFront(Guid g)
        {
            //bring the docment interface to frot
            uipManager.FindUIP(g).ViewPortForm.BringToFront();
        }

        internal void InitHelp(HelpManager helpManager)
        {
            // Drops any previous tooltip first, so calling InitHelp again does not leak tooltips
            // or keep stale texts.
            disposeHelp();

            if (MainControl != null)
            {
                //the tooltip can have a 'delay' of 32000 - wich gives us 32seconds delay..
                toolTip = new ToolTip();
                // 32767 is the largest value ToolTip accepts for AutoPopDelay, which keeps long
                // help texts visible for about 32 seconds.
                toolTip.AutoPopDelay = 32767;

                foreach (Control c in UIHelper.GetAllSubControls(MainControl))
                {
                    String txt = helpManager.GetHelpText(this, c);
                    if (!String.IsNullOrWhiteSpace(txt))
                    {
                        // The date picker is a composite control, so the text is also put on its
                        // inner controls; otherwise hovering the inner parts would show nothing.
                        if (typeof(SimpleDateTimePicker).IsAssignableFrom(c.GetType())) //for helptext on datetimepicker usercontrol
                        {
                            toolTip.SetToolTip(c, txt);
                            foreach (Control childControl in c.Controls)
                            {
                                toolTip.SetToolTip(childControl, txt);
                            }
                        }
                        else
                            toolTip.SetToolTip(c, txt);
                    }
                }
            }
        }

        private void disposeHelp()
        {
            if (toolTip != null)
            {
                toolTip.RemoveAll();
                toolTip.Dispose();
                toolTip = null;
            }
        }


        /// <summary>
        ///  Clear the Guid-Wrapper Child list.
        /// </summary>
        public void ClearChildList()
        {
            // Only forgets the children; it does not dispose them, so Dispose will no longer reach
            // them.
            _hstChildUIPs.Clear();
        }
    }
}
