/*
 * Launches UIPs, tracks them while they run and tears them down when they finish. LaunchUIP
 * creates a UIP from a function ID, gives it a new task id, hooks its launch, complete and push
 * events, and starts it. It then either docks the main control into a caller's view port or shows
 * it in a context wrapper or plain Form, possibly modally. Completion and window closing both go
 * through RemoveUIP, which clears the root, embedded, subscription and activation-order tables by
 * task id. Object-push subscriptions are kept per publisher and dispatched by push type, and
 * activation order is kept so the latest patient UIP can be found.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;

using log4net;

using PrireRel.Framework;

namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Starts and keeps the running UIPs. A launch request makes the UIP by its function ID
    /// (ModuleManager), starts it with its arguments and either embeds its main control in the
    /// given view port or shows it in the context wrapper its wrapping context asks for. When a
    /// UIP completes, its callback gets the result, its window closes and a requested successor
    /// is launched.
    /// </summary>
    public class UIPManager : IUIController
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// The handlers are kept in fields so DetachUIPEventHandlers removes the same delegate
        /// instances AttachUIPEventHandlers added.
        /// </summary>
        protected Delegates.UIPLaunchEventHandlerDelegate _delLaunchHandler;
        protected Delegates.UIPCompleteEventHandlerDelegate _delCompleteHandler;

        private readonly bool _isTestEnv;
        /// <summary>
        /// Task id to UIP for UIPs shown in their own window; the embedded table holds UIPs docked
        /// into a view port. A UIP is in at most one of them.
        /// </summary>
        private readonly Hashtable _hstRootUIPList = new Hashtable();
        private readonly Hashtable _hstEmbededUIPList = new Hashtable();
        /// <summary>
        /// Task id to callback delegate, filled only when the launch asked for a callback; removed
        /// when the UIP completes.
        /// </summary>
        private readonly Hashtable _hstCallbacks = new Hashtable();
        private readonly Hashtable _hstWrappers = new Hashtable();
        /// <summary>
        /// Publisher task id to an ArrayList of object[] { subscriber Guid, push type int, push
        /// delegate }.
        /// </summary>
        private readonly Hashtable _hstSubscriptions = new Hashtable();
        /// <summary>
        /// Task ids of root UIPs, oldest activation first; MarkActive moves an id to the end, so
        /// the last entry is the most recently activated window.
        /// </summary>
        private readonly List<Guid> _activationOrder = new List<Guid>();
        private UserProfile _loggedOnUserProfile;

        public UIPManager() : this(false)
        {
        }

        /// <param name="isTestEnv">UIPs launched by a manager for the test environment record
        /// their events instead of raising them.</param>
        public UIPManager(bool isTestEnv)
        {
            _isTestEnv = isTestEnv;
            _delLaunchHandler = new Delegates.UIPLaunchEventHandlerDelegate(uip_FunctionLaunchRequest);
            _delCompleteHandler = new Delegates.UIPCompleteEventHandlerDelegate(functionCompleteEventHandler);
        }

        /// <summary>
        /// Loads the UIP modules of the program.
        /// </summary>
        public virtual void initializeApplication()
        {
            UtilityFunctions.InitUIPModules();
        }

        /// <summary>
        /// The profile given to every UIP that is launched. Setting it passes it on to the running
        /// UIPs.
        /// </summary>
        public UserProfile LoggedOnUserProfile
        {
            get { return _loggedOnUserProfile; }
            set
            {
                _loggedOnUserProfile = value;
                // Both root and embedded UIPs get the new profile, including a null one; only
                // BaseUIP instances can take it.
                foreach (IUIProcess uip in ((IUIController)this).getUIPList())
                {
                    BaseUIP baseUip = uip as BaseUIP;
                    if (baseUip != null)
                        baseUip.setLoggedUserProfile(value);
                }
            }
        }

        protected virtual void AttachUIPEventHandlers(BaseUIP uip)
        {
            uip.FunctionLaunchRequest += _delLaunchHandler;
            uip.FunctionCompleted += _delCompleteHandler;
            uip.ObjectPush += new Delegates.UIPObjectPushEventHandlerDelegate(uip_ObjectPush);
        }

        protected virtual void DetachUIPEventHandlers(BaseUIP uip)
        {
            uip.FunctionLaunchRequest -= _delLaunchHandler;
            uip.FunctionCompleted -= _delCompleteHandler;
            uip.ObjectPush -= new Delegates.UIPObjectPushEventHandlerDelegate(uip_ObjectPush);
        }

        private void uip_FunctionLaunchRequest(IUIProcess sender, LaunchFunctionEventAgrs args)
        {
            functionLaunchUIPEventHandler(sender, args);
        }

        /// <summary>
        /// Launches the function the arguments name on behalf of sender (null for none) and
        /// returns the new UIP. Its task id is also written back into args.
        /// </summary>
        public virtual IUIProcess functionLaunchUIPEventHandler(IUIProcess sender, LaunchFunctionEventAgrs args)
        {
            return LaunchUIP(null, sender, args);
        }

        /// <summary>
        /// Launches a function with owner as the window that owns the new wrapper window.
        /// </summary>
        public virtual IUIProcess LaunchUIP(IWin32Window owner, IUIProcess sender, LaunchFunctionEventAgrs args)
        {
            BaseUIP uip = ModuleManager.CreateInstance(args.FunctionID) as BaseUIP;
            if (uip == null)
                throw new UnableToStartUIPException("No UIP has the function id " + args.FunctionID + ".");

            log.Debug("Launching " + args.FunctionID + " (" + uip.FunctionName + ")");

            uip.TaskID = Guid.NewGuid();
            args.setGuid(uip.TaskID);
            // Either the manager or this single launch can switch the UIP to test mode.
            uip.IsInTestEnv = _isTestEnv || args.IsForTesting;
            uip.UIController = this;
            uip.LaunchedBy = sender;
            uip.IsCallbackRequired = args.IsCallBackRequired;
            if (_loggedOnUserProfile != null)
                uip.setLoggedUserProfile(_loggedOnUserProfile);
            // The task id is set above before storing, because the callback table is keyed by it
            // and read back on completion.
            if (args.IsCallBackRequired && args.CallBackDelegate != null)
                _hstCallbacks[uip.TaskID] = args.CallBackDelegate;

            AttachUIPEventHandlers(uip);

            // Parent and child are linked only for an embedded launch with a sender; a UIP shown
            // in its own window keeps only LaunchedBy.
            if (args.ViewPort != null && sender != null)
            {
                uip.setParentUIP(sender);
                sender.AddChildProcess(uip);
            }

            uip.StartFunctionArguments = args.FuncArgs;
            // FuncArgs must not be null, as Count is read; with no arguments the parameterless
            // startFunction is used.
            if (args.FuncArgs.Count == 0)
                uip.startFunction();
            else
                uip.startFunction(args.FuncArgs);

            // Checked after starting, since the UIP builds its main control while it starts;
            // everything below docks or wraps that control.
            if (uip.MainControl == null)
                throw new MainControlIsInvalidException("UIP " + uip.FunctionID + " did not create its main control.");

            uip.loadChildUIPs();
            uip.InternalInit();

            // Embedded path: the control fills the view port and no window, wrapper or activation
            // entry is made, so GetLastActivePatientRootUIP never returns it.
            if (args.ViewPort != null)
            {
                _hstEmbededUIPList[uip.TaskID] = uip;
                uip.MainControl.Dock = DockStyle.Fill;
                args.ViewPort.Controls.Add(uip.MainControl);
                return uip;
            }

            _hstRootUIPList[uip.TaskID] = uip;
            _activationOrder.Add(uip.TaskID);

            // In test mode the UIP is registered as a root UIP but never shown.
            if (_isTestEnv || args.IsForTesting)
                return uip;

            // The wrapper kind comes from the UIP's WrappingContext; when the factory returns null
            // a plain Form holds the main control instead.
            IUIPContextWrapper wrapper = UIPContextWrapperFatory.CreateContextWrapper(uip.WrappingContext);
            Form window;
            if (wrapper != null)
            {
                wrapper.WrapUIP(uip);
                _hstWrappers[uip.TaskID] = wrapper;
                // A root-level wrapper is never made a child of the sender's wrapper.
                if (sender != null && sender.ContextWrapper != null && !wrapper.IsRootLevelWrapper)
                    sender.ContextWrapper.AddChildWrapper(wrapper);
                wrapper.WrapperActivate += delegate { MarkActive(uip.TaskID); };
                wrapper.WrapperClosed += delegate { WrapperClosed(uip); };
                window = wrapper.WrapperWindow;
            }
            else
            {
                window = new Form();
                window.Text = uip.FunctionName;
                window.ClientSize = uip.MainControl.Size;
                uip.MainControl.Dock = DockStyle.Fill;
                window.Controls.Add(uip.MainControl);
                window.Activated += delegate { MarkActive(uip.TaskID); };
                // Closing is cancelled only when the UIP has not completed and QueryClose returns
                // false; a completed UIP always lets its window close.
                window.Closing += delegate (object s, System.ComponentModel.CancelEventArgs e) { e.Cancel = !uip.IsCompleted && !uip.QueryClose(); };
                window.Closed += delegate { WrapperClosed(uip); };
            }

            // An explicit owner wins; otherwise the sender's window owns the new one, unless the
            // new wrapper is root level.
            if (owner == null && sender != null && sender.WrapperWindow != null && (wrapper == null || !wrapper.IsRootLevelWrapper))
                owner = sender.WrapperWindow;

            // A required callback forces a modal dialog, so LaunchUIP returns only after that
            // window closes. Example: IsCallBackRequired false, ModalLevel Owner and an owner
            // present also gives ShowDialog; without an owner it falls through to a modeless
            // Show().
            if (args.IsCallBackRequired || (wrapper != null && wrapper.ModalLevel == enumWindowModal.Owner && owner != null))
            {
                window.StartPosition = FormStartPosition.CenterParent;
                window.ShowDialog(owner);
            }
            else
            {
                if (owner != null)
                    window.Show(owner);
                else
                    window.Show();
            }
            return uip;
        }

        /// <summary>
        /// Handles the completion of a UIP: hands the result to its callback, removes it, closes
        /// its window and launches the successor it asks for.
        /// </summary>
        protected virtual void functionCompleteEventHandler(IUIProcess sender, FunctionCompleteEventArgs args)
        {
            // The callback is taken and removed before anything else, so it is invoked at most
            // once per task id.
            Delegates.UIPCallBackDelegate callback = _hstCallbacks[sender.TaskID] as Delegates.UIPCallBackDelegate;
            _hstCallbacks.Remove(sender.TaskID);

            RemoveUIP(sender);

            IUIPContextWrapper wrapper = _hstWrappers[sender.TaskID] as IUIPContextWrapper;
            _hstWrappers.Remove(sender.TaskID);
            // A wrapper that is already closing (for example when the close itself led to
            // completion) is not closed again; AllowClosing is set so the wrapper lets the close
            // through.
            if (wrapper != null && !wrapper.IsClosing)
            {
                wrapper.AllowClosing = true;
                wrapper.Close();
            }
            else if (wrapper == null && sender.MainControl != null)
            {
                Form form = sender.MainControl.FindForm();
                // An embedded UIP's form belongs to its host, so only a non-embedded UIP's form is
                // closed.
                if (form != null && !(sender is BaseUIP && ((BaseUIP)sender).IsEmbeded))
                    form.Close();
            }

            if (callback != null)
                callback(args);

            // The successor is launched as if by this UIP's launcher, with this UIP's return
            // values as its arguments and no view port, so it always gets its own window.
            if (args.LaunchSuccessor && !string.IsNullOrEmpty(args.SuccessorId))
                functionLaunchUIPEventHandler(sender.LaunchedBy, new LaunchFunctionEventAgrs(args.SuccessorId, args.ReturnValues));
        }

        private void WrapperClosed(IUIProcess uip)
        {
            _hstWrappers.Remove(uip.TaskID);
            // A UIP closed by its window before completing is asked to close; an already completed
            // one is only removed from the tables.
            if (!uip.IsCompleted)
                uip.Close();
            else
                RemoveUIP(uip);
        }

        private void RemoveUIP(IUIProcess uip)
        {
            // RemoveUIP can run twice for one UIP (completion and then window close). Tables are
            // cleared either way, but detaching and unlinking from the parent happen only on the
            // call that still found it.
            bool known = _hstRootUIPList.ContainsKey(uip.TaskID) || _hstEmbededUIPList.ContainsKey(uip.TaskID);
            _hstRootUIPList.Remove(uip.TaskID);
            _hstEmbededUIPList.Remove(uip.TaskID);
            // Removing the publisher drops every subscription to its pushes.
            _hstSubscriptions.Remove(uip.TaskID);
            _activationOrder.Remove(uip.TaskID);
            if (!known)
                return;

            BaseUIP baseUip = uip as BaseUIP;
            if (baseUip != null)
                DetachUIPEventHandlers(baseUip);
            if (baseUip != null && baseUip.ParentUIP != null)
                baseUip.ParentUIP.RemoveChildProcess(uip);
        }

        private void MarkActive(Guid taskId)
        {
            // Example: order [A, B, C] and B activated gives [A, C, B].
            _activationOrder.Remove(taskId);
            _activationOrder.Add(taskId);
            IUIProcess uip = ((IUIController)this).GetUIP(taskId);
            if (uip != null)
                uip.OnUIPActivated();
        }

        private void uip_ObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
        {
            ArrayList subscriptions = _hstSubscriptions[sender.TaskID] as ArrayList;
            if (subscriptions == null)
                return;
            // The list is copied so a handler can subscribe or unsubscribe during dispatch without
            // breaking the ArrayList enumeration.
            foreach (object[] subscription in new ArrayList(subscriptions))
            {
                int pushType = (int)subscription[1];
                // Push type -1 subscribes to every push. Example: subscriptions with types -1 and
                // 2 both fire for a push of type 2; only the -1 one fires for type 3.
                if (pushType == -1 || pushType == objects.PushType)
                    ((Delegates.UIPObjectPushEventHandlerDelegate)subscription[2])(sender, objects);
            }
        }

        #region IUIController Members

        [Obsolete]
        ScrollableControl IUIController.addPrimaryDisplaySurface(string title)
        {
            return null;
        }

        [Obsolete]
        ScrollableControl IUIController.addPrimaryDisplaySurface(string title, bool focus)
        {
            return null;
        }

        bool IUIController.IsUIPRunning(Guid guid)
        {
            // Running means present in either the root or the embedded table.
            return _hstRootUIPList.ContainsKey(guid) || _hstEmbededUIPList.ContainsKey(guid);
        }

        bool IUIController.IsRootLevelUIP(Guid guid)
        {
            return _hstRootUIPList.ContainsKey(guid);
        }

        bool IUIController.IsEmbededUIP(Guid guid)
        {
            return _hstEmbededUIPList.ContainsKey(guid);
        }

        void IUIController.CloseUIP(Guid guid)
        {
            IUIProcess uip = ((IUIController)this).GetUIP(guid);
            if (uip != null)
                uip.Close();
        }

        public IUIProcess GetUIP(Guid guid)
        {
            if (_hstRootUIPList.ContainsKey(guid))
                return (IUIProcess)_hstRootUIPList[guid];
            // Hashtable returns null for a missing key, so an unknown task id gives null.
            return (IUIProcess)_hstEmbededUIPList[guid];
        }

        IPatientContextUIP IUIController.GetLastActivePatientRootUIP()
        {
            // Walks from the most recently activated root UIP back to the oldest and returns the
            // first that is a patient UIP. Example: order [A, B, C] where only A and B are patient
            // UIPs returns B.
            for (int i = _activationOrder.Count - 1; i >= 0; i--)
            {
                IPatientContextUIP uip = _hstRootUIPList[_activationOrder[i]] as IPatientContextUIP;
                if (uip != null)
                    return uip;
            }
            return null;
        }

        void IUIController.SubscribeToObjectPush(Guid publisherGuid, Guid subscriberGuid, int pushType, Delegates.UIPObjectPushEventHandlerDelegate subscription)
        {
            // Only a running publisher can be subscribed to; the same subscription added twice is
            // kept twice and fires twice.
            if (!((IUIController)this).IsUIPRunning(publisherGuid))
                throw new InvalidOperationException("Publisher UIP not found. Unable to complete subscription.");
            ArrayList subscriptions = _hstSubscriptions[publisherGuid] as ArrayList;
            if (subscriptions == null)
            {
                subscriptions = new ArrayList();
                _hstSubscriptions[publisherGuid] = subscriptions;
            }
            subscriptions.Add(new object[] { subscriberGuid, pushType, subscription });
        }

        void IUIController.UnsubscribeFromObjectPush(Guid publisherGuid, Guid subscriberGuid, int pushType)
        {
            ArrayList subscriptions = _hstSubscriptions[publisherGuid] as ArrayList;
            if (subscriptions == null)
                return;
            foreach (object[] subscription in new ArrayList(subscriptions))
            {
                // Matches subscriber and exact push type, so a subscription made with -1 is
                // removed only by unsubscribing with -1.
                if ((Guid)subscription[0] == subscriberGuid && (int)subscription[1] == pushType)
                    subscriptions.Remove(subscription);
            }
        }

        int IUIController.GetUIPCount(string functionId)
        {
            return ((IUIController)this).getUIPList(functionId).Length;
        }

        IUIProcess[] IUIController.getUIPList(enumUIPContext context)
        {
            List<IUIProcess> list = new List<IUIProcess>();
            foreach (IUIProcess uip in ((IUIController)this).getUIPList())
            {
                // WrappingContext is tested as flags: a UIP matches when it shares any bit with
                // context.
                if ((uip.WrappingContext & context) != 0)
                    list.Add(uip);
            }
            return list.ToArray();
        }

        IUIProcess[] IUIController.getUIPList(string functionId)
        {
            List<IUIProcess> list = new List<IUIProcess>();
            foreach (IUIProcess uip in ((IUIController)this).getUIPList())
            {
                if (uip.FunctionID == functionId)
                    list.Add(uip);
            }
            return list.ToArray();
        }

        IUIProcess[] IUIController.getUIPList()
        {
            List<IUIProcess> list = new List<IUIProcess>();
            foreach (IUIProcess uip in _hstRootUIPList.Values)
                list.Add(uip);
            foreach (IUIProcess uip in _hstEmbededUIPList.Values)
                list.Add(uip);
            return list.ToArray();
        }

        IUIPContextWrapper[] IUIController.getWrapperWindowList()
        {
            List<IUIPContextWrapper> list = new List<IUIPContextWrapper>();
            foreach (IUIPContextWrapper wrapper in _hstWrappers.Values)
                list.Add(wrapper);
            return list.ToArray();
        }

        IUIProcess[] IUIController.getPatientUIPList()
        {
            List<IUIProcess> list = new List<IUIProcess>();
            foreach (IUIProcess uip in ((IUIController)this).getUIPList())
            {
                if (uip is IPatientContextUIP)
                    list.Add(uip);
            }
            return list.ToArray();
        }

        IUIProcess[] IUIController.getUIPListForPatient(int id)
        {
            List<IUIProcess> list = new List<IUIProcess>();
            foreach (IUIProcess uip in ((IUIController)this).getPatientUIPList())
            {
                IPatientContextUIP patientUip = (IPatientContextUIP)uip;
                // Patient UIPs without a patient object are skipped.
                if (patientUip.PatientObject != null && patientUip.PatientObject.EntityId == id)
                    list.Add(uip);
            }
            return list.ToArray();
        }

        IUIProcess[] IUIController.getUIPListForPatient(string funcId, int patientId)
        {
            List<IUIProcess> list = new List<IUIProcess>();
            foreach (IUIProcess uip in ((IUIController)this).getUIPListForPatient(patientId))
            {
                if (uip.FunctionID == funcId)
                    list.Add(uip);
            }
            return list.ToArray();
        }

        public bool activateUIP(Guid taskId)
        {
            // A wrapper is activated through itself; otherwise the UIP's form is found, restored
            // from minimized and activated. False means no such UIP or no form to activate.
            IUIPContextWrapper wrapper = _hstWrappers[taskId] as IUIPContextWrapper;
            if (wrapper != null)
            {
                wrapper.Activate();
                return true;
            }
            IUIProcess uip = GetUIP(taskId);
            if (uip == null || uip.MainControl == null)
                return false;
            Form form = uip.MainControl.FindForm();
            if (form == null)
                return false;
            if (form.WindowState == FormWindowState.Minimized)
                form.WindowState = FormWindowState.Normal;
            form.Activate();
            return true;
        }

        #endregion
    }
}
