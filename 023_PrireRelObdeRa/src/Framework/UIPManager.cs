/*
 * Launches, tracks and closes UI processes (UIPs) for a Windows Forms client, and routes
 * object-push subscriptions between them. functionLaunchUIPEventHandler creates a UIP by function
 * id and gives it a new task id. It enlists the UIP in the global table and hooks its launch and
 * completion events back to this manager, so nested launches and closes also come through here.
 * Finally it places the UIP's main control in a new form, a main tab, or a caller-supplied
 * container. functionCompleteEventHandler reverses this for UIPs held in the window table: it
 * prompts about unsaved changes, closes the UIP, clears all bookkeeping for its child tree and
 * then fires any stored callback. The close-all methods call that handler for each window in turn
 * and stop at the first refusal.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Text;
using static PrireRel.ObdeRa.Framework.Delegates;
using PrireRel.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.Framework;
using log4net;

namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// Central controller for all UIPs. Every table is keyed by a UIP's task id, which is assigned
    /// here at launch.
    /// </summary>
    public class UIPManager : IUIController
    {
        /// <summary>
        /// One log4net logger shared by all instances, named after this class.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Assigned in the constructor and attached to each launched UIP's FunctionLaunchRequest,
        /// so a UIP that launches another UIP re-enters functionLaunchUIPEventHandler.
        /// </summary>
        private Delegates.UIPLaunchEventHandlerDelegate _delLaunchHandler;
        /// <summary>
        /// Attached to each launched UIP's FunctionCompleted, so a UIP that finishes is closed
        /// through functionCompleteEventHandler.
        /// </summary>
        private Delegates.UIPCompleteEventHandlerDelegate _delCompleteHandler;

        /// <summary>
        /// Handler raised when a new UIP is launched
        /// </summary>
        public EventHandler<UIPAddedEventArgs> UIPAdded;
       
        /// <summary>
        /// Handler raised when a UIP is closed.
        /// </summary>
        public EventHandler UIPRemoved;
        
        /// <summary>
        /// Creates a new instance of the UIPManager class
        /// </summary>
        public UIPManager()
        {
            // Bind the handler delegates once, so the same delegate instances are attached to
            // every UIP.
            _delLaunchHandler = functionLaunchUIPEventHandler;
            _delCompleteHandler = functionCompleteEventHandler;
            _delIUIPObjectPushEventHandler = IUIProcess_ObjectPush;

            // Every table starts empty; the global, window and callback tables are filled by
            // launches.
            _hstCallbacks = new Hashtable();
            _hstWindows = new Hashtable(); 
            _hstGlobalUIPList = new Hashtable();
            _hstSubscriptionList = new Hashtable();
            _hstRootUIPList = new Hashtable();
            _hstEmbededUIPList = new Hashtable();

            // One help manager is built here and handed to every launched UIP's InitHelp.
            this.helpManager = new HelpManager(DataManagerFactory.HelpTextDataManager);
        }
        #region Instance Variables
        /// <summary>
        /// Read by IsUIPRunning, IsRootLevelUIP and IsEmbededUIP, so SubscribeToObjectPush accepts
        /// a publisher only if its task id is in one of these two tables.
        /// </summary>
        internal Hashtable _hstRootUIPList;
        internal Hashtable _hstEmbededUIPList;

        /// <summary>
        /// Task id to UIPCallBackDelegate. An entry is added at launch when a callback is required;
        /// it is invoked and removed when that UIP completes.
        /// </summary>
        private Hashtable _hstCallbacks;
        /// <summary>
        /// Task id to UIP, holding only UIPs shown in their own form or on a MainTabControl tab.
        /// Embedded UIPs live in their launcher's child list instead. Only UIPs in this table can
        /// be closed by functionCompleteEventHandler.
        /// </summary>
        private Hashtable _hstWindows;

        /// <summary>
        /// This list contains a list of all currently running UIPs.
        /// It is a copy of the contents of the _hstWindows and children
        /// it is here to ease querying the system.
        /// </summary>
        internal Hashtable _hstGlobalUIPList;

        /// <summary>
        /// Table containing subscription records.
        /// </summary>
        internal Hashtable _hstSubscriptionList;

        /// <summary>
        /// Attached to a publisher's ObjectPush event when that publisher gets its first
        /// subscriber.
        /// </summary>
        private Delegates.UIPObjectPushEventHandlerDelegate _delIUIPObjectPushEventHandler;

        private HelpManager helpManager;
        #endregion

        #region property _viewPortProvider
        /// <summary>
        /// Must be set before launching into a form, because that path calls getNewViewPortForm and
        /// the close prompt calls FocusViewPort on it.
        /// </summary>
        private IViewPortProvider _viewPortProvider;
        #endregion

        #region Public Events

        /// <summary>
        /// Event raised when the change status of a UIP under management changes (has changes, no changes)
        /// </summary>
        public event System.EventHandler UIPHasChangesChanged;
        #endregion

        #region Public Methods

        /// <summary>
        /// Find a UIP by searching for a matching title.
        /// Returns null if no UIP matches the title
        /// </summary>
        public IUIProcess FindUIP(string title)
        {
            // Searches only the window table, so embedded UIPs never match. If two titles are
            // equal, the hashtable's enumeration order decides which one is returned.
            foreach (IUIProcess uip in this._hstWindows.Values)
            {
                if (uip.OriginalTitle == title)
                {
                    return uip;
                }
            }
            return null;
        }

        /// <summary>
        /// Find one ore more UIPs by functionid
        /// </summary>
        public IUIProcess[] FindUIPsByFunctionId(string functionId)
        {
            List<IUIProcess> uips = new List<IUIProcess>();
            // Uses the global table, so embedded UIPs are included; an empty array is returned
            // when nothing matches.
            foreach (IUIProcess uip in this._hstGlobalUIPList.Values)
            {
                if (uip.FunctionID.Equals(functionId))
                {
                    uips.Add(uip);
                }
            }
            return uips.ToArray();
        }

        /// <summary>
        /// Find a running UIP by its task id.
        /// Returns null if no UIP matches the task id
        /// </summary>
        public IUIProcess FindUIP(Guid taskId)
        {
            // Searches the global table, so both root-level and embedded UIPs are found; GetUIP
            // relies on this.
            foreach (IUIProcess uip in this._hstGlobalUIPList.Values)
            {
                if (uip.TaskID.Equals(taskId))
                {
                    return uip;
                }
            }
            return null;
        }


        /// <summary>
        /// The IViewPortProvider that is used to provide uip viewpoints
        /// </summary>
        public IViewPortProvider ViewPortProvider
        {
            get
            {
                return _viewPortProvider;
            }
            set
            {
                _viewPortProvider = value;
            }
        }




        /// <summary>
        /// This function catches launch requests by other UIPs...
        /// </summary>
        public IUIProcess functionLaunchUIPEventHandler(IUIProcess sender, LaunchFunctionEventAgrs args)
        {
            // The wait cursor stays on while the UIP is built; only the form and MainTabControl
            // branches set it back to the arrow.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;
            BaseUIP uip = null;
            //Create a new instance of the UIP

            uip = (BaseUIP)ModuleManager.CreateInstance(args.FunctionID);

            // The instance comes from ModuleManager.CreateInstance and is cast to BaseUIP, so a
            // type that is not a BaseUIP throws InvalidCastException. These links must be set
            // before startFunction, which may itself launch sub-UIPs through the manager.
            uip.ViewPortProvider = this.ViewPortProvider;
            uip.LaunchedBy = sender;
            uip.uipManager = this;


            // Builds a multi-line launch record (function, timestamp, launcher, arguments,
            // viewport type) that is passed to AddHistoryString.
            StringBuilder sb = new StringBuilder();
            sb.Append("uip : " + uip.FunctionID + " (" + uip.FunctionName + ")");
            sb.Append(Environment.NewLine + "time : " + DateTime.Now.ToString("yyyyMMdd HH:mm:ss.fff"));
            sb.Append(Environment.NewLine + "launched by : ");
            if (sender != null)
            {
                sb.Append(sender.ID + "(" + sender.FunctionName + ")");
            }
            else
                sb.Append("?");

            sb.Append(Environment.NewLine + "argument list :");
            // An empty argument table is recorded as "no arguments." and later selects the
            // parameterless startFunction.
            if (args.FuncArgs.Count == 0)
                sb.Append("no arguments.");
            else
            {
                foreach (string key in args.FuncArgs.Keys)
                {
                    if (args.FuncArgs[key] != null)
                    {
                        object o = args.FuncArgs[key];
                        sb.Append(Environment.NewLine + "key = " + key );
                        // DataObject values are recorded by type and UniqueKey; all other values
                        // by ToString and type.
                        if (typeof(PrireRel.Data.DataObject).IsAssignableFrom(o.GetType()))
                        {
                            PrireRel.Data.DataObject dataObject = (PrireRel.Data.DataObject)o;
                            sb.Append(", value = " + o.GetType().ToString() + "(uniquekey=" + dataObject.UniqueKey + ")");
                        }
                        else
                            sb.Append(", value = " + o.ToString() + " (" + o.GetType().ToString() + ")");
                    }
                    else
                    {
                        // A null argument value is logged as an error and recorded, but the launch
                        // continues.
                        log.Error("Don't pass args will null values in uip launch");
                        sb.Append(Environment.NewLine + "key = " + key + ", value = null");
                    }
                }
            }

            sb.Append(Environment.NewLine + "viewport : ");
            if (args.ViewPort == null)
                sb.Append("none");
            else
                sb.Append(args.ViewPort.GetType().ToString());

            AddHistoryString(sb.ToString());

            //Allocate and set the TaskID
            uip._guidTaskID = Guid.NewGuid();
            // The new task id is copied into the args so the launching code can read it back after
            // this call.
            args._guidTaskID = uip._guidTaskID;

            //Add the current instance to the global uip list
            addGlobalUIP(uip);

            //If the  uip needs to provide a callback pass that call back on 
            //to the uip.
            if (args.IsCallBackRequired)
            {
                uip.IsCallbackRequired = true;
                // Hashtable.Add would throw on a duplicate key, but the key is a freshly generated
                // Guid.
                _hstCallbacks.Add(uip.TaskID, args.CallBackDelegate);
            }


            // Call startFunction(..) in the UIP with argument handling.
            uip.FunctionLaunchRequest += this._delLaunchHandler;
            // With both handlers attached before startFunction, launches and completions raised
            // during start-up are already routed here.
            uip.FunctionCompleted += this._delCompleteHandler;

            // The start process may launch sub controls.
            if (args.FuncArgs.Count == 0)
                uip.startFunction();
            else
                uip.startFunction(args.FuncArgs);



            // startFunction must have set MainControl; without it the remaining set-up cannot run,
            // so the launch fails with an exception.
            if (uip.MainControl == null)
            {
                throw new Exception("Unable to retrieve main control from the UIP.");
            }

            //Run the uip specific initialisation code
            uip.InternalInit();

            //Setup default help text (F1)
            uip.InitHelp(helpManager);

            // Fill docking lets the main control follow the size of whatever form, tab or
            // container receives it.
            uip.MainControl.Dock = DockStyle.Fill;

            // Forwards the UIP's change-state notifications to UIPHasChangesChanged. The handler
            // is removed again in RemoveUIPAndChildrenFromUIPHasChangesEvent.
            uip.UIPHasChanges += new UIPHasChanges(uip_UIPHasChanges);
            //Spawn the user interface either in its own window or in a view window on the display surface

            if (args.ViewPort == null)
            {
                // With no viewport and no title, the UIP's FunctionName becomes the window title.
                if (args.title == null)
                {
                    log.DebugFormat("Launching UIP {0} in a form viewport. No title was specified in args. Using FunctionName \"{1}\" as title.", uip.FunctionID, uip.FunctionName);
                    args.title = uip.FunctionName;
                }
                // Create the form using the UIPViewIndex, do not add any buttons.
                frmViewBase viewForm = this.ViewPortProvider.getNewViewPortForm(args.title);
                // Tag links the form back to its UIP.
                viewForm.Tag = uip;
               
                //Set the text on the view form.
                uip.SetViewPort(viewForm, args.title);

              
                //Add the uip to the window pool and send an event that the a new
                //UIP was added.
                _hstWindows.Add(uip.TaskID, uip);
                OnUIPAdded(new UIPAddedEventArgs(uip));

                //Display the form
                viewForm.SuspendLayout();

                // The form is sized from the main control plus a margin, and that size also
                // becomes the minimum. For example, a 600x400 control gives a 620x432 form that
                // cannot be shrunk below 620x432.
                viewForm.Width = uip.MainControl.Width + 20;
                viewForm.Height = uip.MainControl.Height + 32;
                viewForm.MinimumSize = new System.Drawing.Size(viewForm.Width, viewForm.Height);

                viewForm.Controls.Add(uip.MainControl);
                
                viewForm.ResumeLayout();
                
                showContainerContent();
                System.Windows.Forms.Cursor.Current = Cursors.Arrow;

                // A callback-requiring launch is shown modally, so ShowDialog blocks and this
                // method returns only after the form closes. Other launches are shown modelessly
                // and return at once.
                if (args.IsCallBackRequired)
                {
                    viewForm.StartPosition = FormStartPosition.CenterParent;
                    // With no launching UIP the dialog has no owner; otherwise the form containing
                    // the launcher's main control is the owner.
                    if (sender == null)
                        viewForm.ShowDialog();
                    else
                        viewForm.ShowDialog(sender.MainControl.FindForm());
                }
                else
                {
                    viewForm.StartPosition = FormStartPosition.CenterScreen;
                    viewForm.Show();
                }
            }
            else //Use IUiView to show control
            {
                
                if (args.title == null)
                {
                    // With a viewport but no title, the viewport's Text becomes the title.
                    args.title = args.ViewPort.Text;
                }


                //Custom TabPage is required to provide support for closed event
                
                if (args.ViewPort.GetType().Equals(typeof(ObdeRaTabPage)))
                {
                    // Exact type comparison: a subclass of ObdeRaTabPage takes the generic
                    // ScrollableControl branch below.
                    ObdeRaTabPage tp = (ObdeRaTabPage)args.ViewPort;

                    //if it is on the MainTabControl on a Viewpoint form we handle it differently
                    if (tp.Parent.GetType().Equals(typeof(MainTabControl)))
                    {
                        // A tab hosted directly on a MainTabControl is treated as a root-level
                        // UIP. It is registered in the window table, so it can be found by title,
                        // closed and counted.
                        tp.Tag = uip;

                        // we add the UIP to its MainControl
                        tp.addUserControl(uip.MainControl);

                        uip.SetViewPort(args.ViewPort, args.title);


                        //Add the uip to the window pool and send an event that the a new
                        //UIP was added.
                        _hstWindows.Add(uip.TaskID, uip);
                        OnUIPAdded(new UIPAddedEventArgs(uip));

                        // The change-state event is raised right away so listeners pick up the new
                        // tab.
                        if (this.UIPHasChangesChanged != null)
                            UIPHasChangesChanged(uip, null);

                        showContainerContent();
                        System.Windows.Forms.Cursor.Current = Cursors.Arrow;

                    }
                    else // otherwise we normal embed the UIP's mainControl in the viewpoint tab
                    {
                        // A tab elsewhere is embedded. It is not added to the window table, so
                        // functionCompleteEventHandler returns false for it; it is tracked only
                        // through the launcher's child list.
                        tp.Tag = uip;

                        tp.addUserControl(uip.MainControl);
                        uip.SetViewPort(args.ViewPort, args.title);

                        // Registering with the launcher puts this UIP in the child tree that the
                        // recursive clean-up walks when the launcher closes. Without a sender only
                        // a warning is logged.
                        if (sender != null)
                            sender.AddChildProcess(uip);
                        else
                            log.WarnFormat("UIP {0} embedded without a sender, the children wont be disposed v1!",uip.FunctionID);
                    }
                }
                else
                {
                    // Any other ScrollableControl receives the main control directly. Here the UIP
                    // is also given its parent via setParentUIP, which the tab branch above does
                    // not do.
                    ScrollableControl sc = args.ViewPort;
                    sc.Tag = uip;
                    sc.Controls.Add(uip.MainControl);
                   
                    if (sender != null)
                    {
                        sender.AddChildProcess(uip);
                        uip.setParentUIP(sender);
                    }
                    else
                        log.WarnFormat("UIP {0} embedded without a sender, the children wont be disposed v2!", uip.FunctionID);
                }

            }

            // For a modal launch this is reached only after the dialog has been closed.
            return uip;
        }


        /// <summary>
        /// Add a uip to the global uip list. Used internally for bookkeeping.
        /// </summary>
        internal void addGlobalUIP(IUIProcess uip)
        {
            log.Debug("Enlist the UIP in Global UIP List.");
            // Hashtable.Add throws ArgumentException for a duplicate task id, so each UIP can be
            // enlisted only once.
            _hstGlobalUIPList.Add(uip.TaskID, uip);
            log.Debug("Current Global UIP count: " + _hstGlobalUIPList.Count.ToString());
        }

        //dump the contents of the main container at level 1.
        private void showContainerContent()
        {

            log.Debug("UIP CONTAINER CONTAINS:");
            // Debug output only: lists the window-table UIPs with no launcher and the function
            // names of their direct children.
            foreach (BaseUIP uip in _hstWindows.Values)
            {
                if (uip.LaunchedBy == null)
                {
                    log.Debug("title : " + uip.OriginalTitle);
                    foreach (BaseUIP child in uip.ChildList)
                    {
                        log.Debug(" - " + child.FunctionName);
                    }

                }
            }
        }

        /// <summary>
        /// Function is called when a uip has completed.
        /// the uip will close down if it returns true.
        /// </summary>
        public bool functionCompleteEventHandler(IUIProcess sender, FunctionCompleteEventArgs returnValues)
        {
            //if the uip is the welcomepage then it cannot be closed.
            if (sender.GetType().Equals(typeof(WelcomeUIP)))
            {
                // A WelcomeUIP is never closed, so completion and every close-all pass leave it in
                // place.
                return false;
            }

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;
            
            //Check if the system contains uip. If so close it and raise the uip removed event.
            //If not, return false
            log.Debug("functionCompleteEventHandler : " + sender.ID);
            // Only UIPs in the window table are closed; embedded UIPs get false here.
            if (_hstWindows.Contains(sender.TaskID))
            {
                IUIProcess uip = (IUIProcess)_hstWindows[sender.TaskID];


                if (HasUIPChanges(uip))
                {

                    // Each answer either breaks or returns, so the user is prompted once per close
                    // attempt. The UIP's form or tab is focused first so the user can see which
                    // window the question is about.
                    while (HasUIPChanges(uip))
                    {
                        if (uip.IsViewPortForm)
                            ViewPortProvider.FocusViewPort(uip.ViewPortForm);
                        else
                            ViewPortProvider.FocusViewPort(uip.ViewPort);
                        System.Windows.Forms.Cursor.Current = Cursors.Arrow;
                        log.Debug("changes in uip, prompting user for save.");
                        DialogResult result = MessageBox.Show("Der er ændringer der ikke er gemt, vil du gemme først?", "Luk " + uip.OriginalTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question);
                        if (result == DialogResult.Yes)
                        {
                            log.Debug("user said yes, trying to save.");
                            // A failed Save cancels the close and returns false. That in turn
                            // stops ShutDown or a close-all pass at this UIP.
                            if (!uip.Save())
                            {
                                log.Debug("the save failed, we stop the process..");
                                return false;
                            }
                            break;
                        }
                        else
                        {
                            if (result == DialogResult.No)
                            {
                                log.Debug("user said no, trying to close.");
                                // "No" clears the change flag, so the UIP closes and later
                                // HasUIPChanges calls report false.
                                uip.HasChanges = false;
                                break;
                            }
                            else
                            {
                                log.Debug("user aborted the close.");
                                // Cancel (or any other result) keeps the UIP open and returns
                                // false.
                                return false;
                            }
                        }
                    }

                }
                else
                {
                    log.Debug("no changes detected in uip, just continue closing without prompting.");
                }

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;

                // The UIP is closed before the bookkeeping is removed. Among the clean-up calls,
                // ClearChildListFromUIP must run last because the other two walk ChildList to
                // reach the children.
                uip.Close();

                //De-allocate the uip from the window pool.
                _hstWindows.Remove(sender.TaskID);

                this.UIPRemoved(uip, null);
                RemoveUIPAndChildrenFromUIPHasChangesEvent(uip);
                RemoveUIPAndChildrenFromGlobalUIPList(uip);
                ClearChildListFromUIP(uip);
                this.showContainerContent();

                // The class is running the start function, then we should call the delegate
                if (_hstCallbacks.Contains(sender.TaskID))
                {
                    // The callback runs after the UIP and its children have left the global table,
                    // so FindUIP(Guid) no longer finds them inside the callback. The entry is
                    // removed so it fires only once.
                    UIPCallBackDelegate call = (UIPCallBackDelegate)_hstCallbacks[sender.TaskID];
                    if (call != null)
                    {
                        call(returnValues);
                    }
                    _hstCallbacks.Remove(sender.TaskID);
                }

                return true;
            }
            else
                return false;
        }

        /// <summary>
        /// Reports the change flag of the UIP stored in the window table; for any UIP not in that
        /// table, including embedded ones, it returns false.
        /// </summary>
        public bool HasUIPChanges(IUIProcess uip)
        {
            if (!this._hstWindows.Contains(uip.TaskID))
            {
                return false;
            }
            else
            {
                return ((IUIProcess)this._hstWindows[uip.TaskID]).HasChanges;
            }
        }

        /// <summary>
        /// Forwards the change notification with the UIP as sender and null event args; the boolean
        /// is only logged.
        /// </summary>
        private void uip_UIPHasChanges(IUIProcess sender, bool hasChanges)
        {
            log.Debug("uipmanager catched uip has changes change to - " + hasChanges.ToString());
            // Raised only when UIPHasChangesChanged has a subscriber.
            if (this.UIPHasChangesChanged != null)
                this.UIPHasChangesChanged(sender, null);
        }

        /// <summary>
        /// Does nothing when there are no changes. After Save it checks HasChanges rather than
        /// Save's return value to choose the status message.
        /// </summary>
        public void requestSave(IUIProcess uip)
        {
            if (!uip.HasChanges)
                return;

            Framework.Statics.TMCStatusMessageHandler.Info("Gemmer " + uip.OriginalTitle, true);

            uip.Save();
            if (uip.HasChanges)
            {
                Framework.Statics.TMCStatusMessageHandler.Info(uip.OriginalTitle + " er ikke gemt.", true);
            }
            else
            {
                Framework.Statics.TMCStatusMessageHandler.Info(uip.OriginalTitle + " er gemt.", true);
            }

        }

        /// <summary>
        /// Gets the number of displayable uips contained in the manager.
        /// </summary>
        public int UIPCount
        {
            get 
            {
                // One less than the window table's size. For example, 4 windows give 3, and an
                // empty table gives -1.
                return (this._hstWindows.Count -1);
            }
        }


        /// <summary>
        /// Tell all UIP's to shutDown
        /// </summary>
        public bool ShutDown()
        {
            log.Debug("uip manager is shutting down!");
            Framework.Statics.TMCStatusMessageHandler.Info("Klienten lukkes ned. Lukker alle vinduer...", true);
            // Enumerates a copy because each successful close removes an entry from the window
            // table, and changing a Hashtable during enumeration throws.
            foreach (IUIProcess uip in new ArrayList(this._hstWindows.Values))
            {
                //if the uip is the welcomepage then it cannot be closed.
                if (!uip.GetType().Equals(typeof(WelcomeUIP)))
                {

                    FunctionCompleteEventArgs completeEventArgs = new FunctionCompleteEventArgs();
                    completeEventArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
                    // Each UIP is completed as Canceled. The first refusal (Cancel or failed save)
                    // stops the shutdown, leaving earlier UIPs closed and later ones open.
                    bool result = functionCompleteEventHandler(uip, completeEventArgs);
                    if (!result)
                    {
                        Framework.Statics.TMCStatusMessageHandler.Info("", false);
                        return false;
                    }
                }
            }
            // Calling Info with an empty text and false clears the status message on both the
            // success and the refusal path.
            Framework.Statics.TMCStatusMessageHandler.Info("", false);
            return true;
        }


        /// <summary>
        /// CLose All UIPs
        /// </summary>
        public bool CloseAllUIPs()
        {
            Framework.Statics.TMCStatusMessageHandler.Info("Lukker alle vinduer...", true);
            log.Debug("uip manager is trying to close all windows...!");
            foreach (IUIProcess uip in new ArrayList(this._hstWindows.Values))
            {
                if (!IsUIPIgnoredWhenClosingAll(uip))
                {
                    FunctionCompleteEventArgs completeEventArgs = new FunctionCompleteEventArgs();
                    completeEventArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;

                    // Like ShutDown, but IsUIPIgnoredWhenClosingAll also spares a DebugUIP.
                    // DoEvents afterwards lets pending window messages from the closes be
                    // processed.
                    if (!functionCompleteEventHandler(uip, completeEventArgs))
                    {
                        Framework.Statics.TMCStatusMessageHandler.Info("", false);
                        return false;
                    }
                }
            }
            Framework.Statics.TMCStatusMessageHandler.Info("", false);
            System.Windows.Forms.Application.DoEvents();
            return true;
        }

        /// <summary>
        /// Exact type matches only: subclasses of WelcomeUIP or DebugUIP are not spared.
        /// </summary>
        bool IsUIPIgnoredWhenClosingAll(IUIProcess uipToCheck)
        {
            if (uipToCheck.GetType().Equals(typeof(WelcomeUIP)))
                return true;
            if (uipToCheck.GetType().Equals(typeof(DebugUIP)))
                return true;
            return false;
        }

        /// <summary>
        /// Close all UIPs except the one supplied as an argument on this call
        /// </summary>
        public bool CloseAllUIPsExceptOne(IUIProcess uipToKeep)
        {
            // A null keeper means nothing is spared, so the call becomes a plain CloseAllUIPs.
            if (uipToKeep == null)
            {
                return CloseAllUIPs();
            }
            Framework.Statics.TMCStatusMessageHandler.Info("Lukker alle andre vinduer...", true);
            log.Debug("uip manager is trying to close all uip's except a single one : " + uipToKeep.FunctionName);
            foreach (IUIProcess uip in new ArrayList(this._hstWindows.Values))
            {
                //if window should not closed: just skip it and move on.
                if (IsUIPIgnoredWhenClosingAll(uip))
                {
                    continue;
                }

                // The keeper is matched by task id, not by reference.
                if (uip.TaskID.Equals(uipToKeep.TaskID))
                    continue;

                FunctionCompleteEventArgs completeEventArgs = new FunctionCompleteEventArgs();
                completeEventArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;

                if (!functionCompleteEventHandler(uip, completeEventArgs))
                {
                    Framework.Statics.TMCStatusMessageHandler.Info("", false);
                    return false;
                }
            }
            Framework.Statics.TMCStatusMessageHandler.Info("", false);
            System.Windows.Forms.Application.DoEvents();
            return true;
        }

        #endregion

        private void IUIProcess_ObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
        {
            // Pushes from a publisher with no subscription entry are dropped.
            if (_hstSubscriptionList.ContainsKey(sender.TaskID))
            {
                ((ObjectPushSubscriberList)_hstSubscriptionList[sender.TaskID]).PropagateObjectPushEvent(sender, objects);
            }
        }
        #region IUIController Members

        void IUIController.SubscribeToObjectPush(Guid publisherGuid, Guid subscriberGuid, int pushType, UIPObjectPushEventHandlerDelegate subscription)
        {
            log.Debug("Attempting to add subscriber [" + subscriberGuid.ToString() + "] to publisher [" +publisherGuid.ToString()+ "] for events of type " + (pushType == -1 ? "Any" : pushType.ToString()));
            // The publisher must be in the root or embedded table, otherwise
            // InvalidOperationException is thrown.
            if (((IUIController)this).IsUIPRunning(publisherGuid))
            {
                // The manager's ObjectPush handler is attached only when a publisher gets its
                // first subscriber list, so each publisher is hooked once.
                if (!_hstSubscriptionList.ContainsKey(publisherGuid))
                {
                    _hstSubscriptionList.Add(publisherGuid, new ObjectPushSubscriberList());
                    ((IUIController)this).GetUIP(publisherGuid).ObjectPush += _delIUIPObjectPushEventHandler;
                }

                ObjectPushSubscriberList subscriberList = (ObjectPushSubscriberList)_hstSubscriptionList[publisherGuid];
                // Each subscriber gets one entry per publisher; each call adds one more
                // subscription with its push type, where -1 is logged as "Any".
                if (!subscriberList.ContainsKey(subscriberGuid))
                {
                    subscriberList.Add(new ObjectPushSubscriber(subscriberGuid));
                }
                subscriberList[subscriberGuid].Subscriptions.Add(new ObjectPushSubscription(pushType, subscription));
            }
            else
                throw new InvalidOperationException("Publisher UIP not found. Unable to complete subscription.");
        }

        void IUIController.UnsubscribeFromObjectPush(Guid publisherGuid, Guid subscriberGuid, int pushType)
        {
            // Unsubscribing always throws NotSupportedException, so subscriptions persist in the
            // subscription table.
            throw new NotSupportedException("Unsubscribing from object push is not supported.");
        }

        [Obsolete]
        ScrollableControl IUIController.addPrimaryDisplaySurface(string title, bool focus)
        {
            // Both obsolete overloads return null without creating a surface.
            return null;
        }

        [Obsolete]
        ScrollableControl IUIController.addPrimaryDisplaySurface(string title)
        {
            return null;
        }

        bool IUIController.IsUIPRunning(Guid guid)
        {
            // True when the guid is in either the root or the embedded table; the window and
            // global tables are not consulted.
            return this._hstRootUIPList.ContainsKey(guid) || this._hstEmbededUIPList.ContainsKey(guid);
        }

        bool IUIController.IsRootLevelUIP(Guid guid)
        {
            return _hstRootUIPList.ContainsKey(guid);
        }

        bool IUIController.IsEmbededUIP(Guid guid)
        {
            return this._hstEmbededUIPList.ContainsKey(guid);
        }

        public IUIProcess GetUIP(Guid guid)
        {
            // Delegates to FindUIP(Guid), so the search runs over the global table and returns
            // null when nothing matches.
            return this.FindUIP(guid);
        }

        int IUIController.GetUIPCount(string functionId)
        {
            int i = 0;
            foreach (Object o in this._hstGlobalUIPList.Values)
            {
                // Plain string equality against the id, counted across root-level and embedded
                // UIPs.
                if (((IUIProcess) o).FunctionID == functionId)
                {
                    i++;
                }
            }
            return i;
        }

        IUIProcess[] IUIController.getUIPList(string functionId)
        {
            ArrayList list = new ArrayList();
            foreach (IUIProcess uip in this._hstGlobalUIPList.Values)
            {
                if (uip.FunctionID == functionId)
                {
                    list.Add(uip);
                }
            }
            return (IUIProcess[])list.ToArray(typeof(IUIProcess));
        }

        IUIProcess[] IUIController.getUIPList()
        {
            // Returns a snapshot array of all global entries, so later launches or closes do not
            // change it.
            IUIProcess[] uipList = new IUIProcess[this._hstGlobalUIPList.Values.Count];
            this._hstGlobalUIPList.Values.CopyTo(uipList, 0);
            return uipList;
        }

        void IUIController.CloseUIP(Guid guid)
        {
            // Closing by id always throws NotSupportedException; closing goes through
            // functionCompleteEventHandler instead.
            throw new NotSupportedException("Closing a UIP by its id is not supported.");
        }

        #endregion

        protected virtual void OnUIPAdded(UIPAddedEventArgs e)
        {
            // Copies the delegate to a local before the null check, so a handler removed between
            // the check and the call cannot cause a null invocation.
            EventHandler<UIPAddedEventArgs> handler = UIPAdded;
            if (handler != null) handler(this, e);
        }

        private void RemoveUIPAndChildrenFromUIPHasChangesEvent(IUIProcess uip)
        {
            
                // Depth-first over the child tree, unhooking children before the parent. The cast
                // means every UIP in the tree must be a BaseUIP.
                foreach (IUIProcess childUIP in uip.ChildList)
                {
                    RemoveUIPAndChildrenFromUIPHasChangesEvent(childUIP);
                }
                ((BaseUIP)uip).UIPHasChanges -= this.uip_UIPHasChanges;
        }

        private void RemoveUIPAndChildrenFromGlobalUIPList(IUIProcess uip)
        {
           
                // Removes the whole child tree from the global table; Hashtable.Remove ignores
                // keys that are already gone.
                foreach (IUIProcess childUIP in uip.ChildList)
                {
                    RemoveUIPAndChildrenFromGlobalUIPList(childUIP);
                }
                _hstGlobalUIPList.Remove(uip.TaskID);
            
        }

        private void ClearChildListFromUIP(IUIProcess uip)
        {
            
                // Clears the deepest child lists first, so each level is still walked before its
                // own list is emptied.
                foreach (IUIProcess childUIP in uip.ChildList)
                {
                    ClearChildListFromUIP(childUIP);
                }
                uip.ClearChildList();
            
        }

        protected virtual void AddHistoryString(string history)
        {
            // Launch records go to ErrorHandler's history. The method is virtual so subclasses can
            // redirect them.
            ErrorHandler.AddHistoryString(history);
        }
    }

    /// <summary>
    /// Welcome function
    /// </summary>
    public class WelcomeUIP : BaseUIP
    {
        /// <summary>
        /// A WelcomeUIP is never closed by the manager: the completion handler refuses it and every
        /// close-all pass skips it.
        /// </summary>
        private ctrlWelcome ctrl;

        public WelcomeUIP()
        {
            // Fixed function id and name, set in the constructor rather than taken from launch
            // arguments.
            FunctionID = "F8050";
            FunctionName = "Welcome page";
        }

        public override void startFunction(FunctionArguments args)
        {
            // The arguments are ignored. The welcome control is created disabled and becomes the
            // MainControl that the launch requires.
            ctrl = new ctrlWelcome();
            ctrl.Enabled = false;
            MainControl = ctrl;
        }

        public override void startFunction()
        {
            // The parameterless start passes null, which the overload above never reads.
            startFunction(null);
        }
    }


}
