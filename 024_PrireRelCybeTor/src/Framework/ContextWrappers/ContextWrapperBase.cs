/*
 * The constructor gets its window from the subclass's CreateContextWrapperWindow and turns the
 * window's Activated, Deactivate, Closing and Closed events into wrapper events. AddChildWrapper
 * links a child to this parent, and a child reports activation and its final close back to the
 * parent. When this window closes, it first closes the children that are still open. Closing is
 * decided by QueryClose, which walks down the child tree before asking the wrapped UIP. WrapUIP
 * must run before the wrapper has a UIP to report, ask or show messages for.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

using log4net;

namespace PrireRel.CybeTor.Framework.ContextWrappers
{
    /// <summary>
    /// Common part of every context wrapper: it creates the wrapper window, puts a UIP in it,
    /// keeps the tree of parent and child wrappers, and passes the window's activation and closing
    /// on as wrapper events. Closing asks the child wrappers and the wrapped UIP first.
    /// </summary>
    public abstract class ContextWrapperBase : IUIPContextWrapper
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public event EventHandler WrapperActivate;
        public event EventHandler WrapperDeactivate;
        public event EventHandler WrapperClosing;
        public event EventHandler WrapperClosed;

        /// <summary>
        /// Created in the constructor and never replaced, so every member can use it without a null
        /// check.
        /// </summary>
        private ContextWrapperWindowBase _window;
        private IUIProcess _uip;
        private IUIPContextWrapper _parent;
        private IUIPContextWrapper _activeChild;
        /// <summary>
        /// Holds child wrappers of type IUIPContextWrapper. AddChildWrapper keeps out null and
        /// duplicates.
        /// </summary>
        private ArrayList _children;
        private enumWindowModal _modalLevel;
        private ICommand _cmdEscapeKey;
        private ICommand _cmdEnterKey;
        private bool _allowClosing;
        /// <summary>
        /// Set once the window's closing passed QueryClose; nothing shown resets it.
        /// </summary>
        private bool _isClosing;
        /// <summary>
        /// Kept equal to whether _children has any entries: set on add, recomputed on remove.
        /// </summary>
        private bool _isSuccessorLaunched;
        private bool _isDisposed;
        /// <summary>
        /// Stored so Dispose removes the same handler instance that WrapUIP added.
        /// </summary>
        private Delegates.DisplayMessageEventHandlerDelegate _displayMessageHandler;

        protected ContextWrapperBase()
        {
            _children = new ArrayList();
            _modalLevel = enumWindowModal.Default;
            _allowClosing = true;
            _displayMessageHandler = new Delegates.DisplayMessageEventHandlerDelegate(OnDisplayMessage);

            // This abstract call runs inside the base constructor, so the subclass override
            // executes before the subclass's own constructor body and field setup.
            _window = CreateContextWrapperWindow();
            _window.Wrapper = this;
            _window.Activated += new EventHandler(window_Activated);
            _window.Deactivate += new EventHandler(window_Deactivate);
            _window.Closing += new CancelEventHandler(window_Closing);
            _window.Closed += new EventHandler(window_Closed);
        }

        /// <summary>
        /// Creates the window this wrapper shows its UIP in.
        /// </summary>
        protected abstract ContextWrapperWindowBase CreateContextWrapperWindow();

        #region Properties

        public virtual enumUIPContext WrappingContext
        {
            // Reports None until WrapUIP has given the wrapper a UIP.
            get { return _uip == null ? enumUIPContext.None : _uip.WrappingContext; }
        }

        public enumWindowModal ModalLevel
        {
            get { return _modalLevel; }
            set { _modalLevel = value; }
        }

        public IUIPContextWrapper ActiveChildWrapper
        {
            get { return _activeChild; }
        }

        public IUIPContextWrapper ParentWrapper
        {
            get { return _parent; }
            set { _parent = value; }
        }

        public ICommand MenuItemEscapeKey
        {
            get { return _cmdEscapeKey; }
            set { _cmdEscapeKey = value; }
        }

        public ICommand MenuItemEnterKey
        {
            get { return _cmdEnterKey; }
            set { _cmdEnterKey = value; }
        }

        public Cursor WrapperCursor
        {
            get { return _window.Cursor; }
            set { _window.Cursor = value; }
        }

        public bool AllowClosing
        {
            get { return _allowClosing; }
            set { _allowClosing = value; }
        }

        /// <summary>
        /// Wrappers of root level UIPs (main windows) override this to return true.
        /// </summary>
        public virtual bool IsRootLevelWrapper
        {
            get { return false; }
        }

        public bool IsClosing
        {
            get { return _isClosing; }
        }

        /// <summary>
        /// True while a child wrapper (a window launched from this one) is open.
        /// </summary>
        public bool IsSuccessorLaunched
        {
            get { return _isSuccessorLaunched; }
        }

        public ContextWrapperWindowBase WrapperWindow
        {
            get { return _window; }
        }

        public IUIProcess WrappedUIP
        {
            get { return _uip; }
        }

        public Delegates.DisplayMessageEventHandlerDelegate _delDisplayMessageHandler
        {
            get { return _displayMessageHandler; }
        }

        #endregion

        #region Methods

        public void SetActiveChildWrapper(IUIPContextWrapper wrapper, bool bringToTop, bool activate)
        {
            // A null wrapper clears the active child and skips the bring-to-front and activate
            // steps.
            _activeChild = wrapper;
            if (wrapper == null)
                return;
            if (bringToTop)
                wrapper.WrapperWindow.BringToFront();
            if (activate)
                wrapper.Activate();
        }

        /// <summary>
        /// Puts the UIP in this wrapper: the UIP learns its wrapper, the window takes the UIP's
        /// name as title and its keys, and messages of the UIP are shown by this wrapper.
        /// </summary>
        public virtual void WrapUIP(IUIProcess uip)
        {
            _uip = uip;

            // Only a BaseUIP is told its wrapper; other IUIProcess implementations are wrapped
            // without that link.
            BaseUIP baseUip = uip as BaseUIP;
            if (baseUip != null)
                baseUip.setContextWrapper(this);

            _window.Text = uip.FunctionName;
            MenuItemEscapeKey = uip.MenuItemEscapeKey;
            MenuItemEnterKey = uip.MenuItemEnterKey;

            uip.DisplayMessage += _displayMessageHandler;
        }

        /// <summary>
        /// Closing is refused if closing is not allowed, if a child wrapper refuses, or if the
        /// wrapped UIP refuses.
        /// </summary>
        public virtual bool QueryClose()
        {
            if (!_allowClosing)
                return false;

            // Iterates a copy so the child list may change during the calls. The first child that
            // refuses stops the loop, and later children and the UIP are not asked. Each child in
            // turn asks its own children first.
            foreach (IUIPContextWrapper child in new ArrayList(_children))
            {
                if (!child.QueryClose())
                    return false;
            }

            // With no UIP wrapped and all children agreeing, closing is allowed.
            if (_uip != null)
                return _uip.QueryClose();

            return true;
        }

        public void Hide()
        {
            _window.Hide();
        }

        public void Show()
        {
            _window.Show();
        }

        public void Activate()
        {
            // A minimized window is restored first, so the activation can be seen.
            if (_window.WindowState == FormWindowState.Minimized)
                _window.WindowState = FormWindowState.Normal;
            _window.Activate();
        }

        public void Close()
        {
            // Once closing has passed QueryClose, further calls return. This stops repeated Close
            // requests during the teardown in window_Closed.
            if (_isClosing)
                return;
            _window.Close();
        }

        public void AddChildWrapper(IUIPContextWrapper wrapper)
        {
            if (wrapper == null || _children.Contains(wrapper))
                return;
            _children.Add(wrapper);
            // The parent link is what lets the child's activation and close reach this wrapper.
            wrapper.ParentWrapper = this;
            _isSuccessorLaunched = true;
        }

        public void RemoveChildWrapper(IUIPContextWrapper wrapper)
        {
            _children.Remove(wrapper);
            if (_activeChild == wrapper)
                _activeChild = null;
            // Stays true while any other child is still open.
            _isSuccessorLaunched = _children.Count > 0;
        }

        /// <summary>
        /// The title is the function name of the wrapped UIP followed by the logged user, so it
        /// is recalculated when the user changes.
        /// </summary>
        public virtual void RecalcWindowTitle(FunctionArguments startFunctionArguments)
        {
            if (_uip == null)
                return;
            string title = _uip.FunctionName;
            if (_uip.LoggedUserProfile != null)
                title += " - " + _uip.LoggedUserProfile.DisplayName;
            // With FunctionName "Journal" and user display name "Admin" the title becomes "Journal
            // - Admin"; with no profile it is just "Journal".
            _window.Text = title;
        }

        /// <summary>
        /// Returns the requested size, but never smaller than the minimum in either direction.
        /// </summary>
        public static Size GenerateValidSize(Size requested, Size minimum)
        {
            // Each side is clamped on its own: requested 300x200 with minimum 400x150 gives
            // 400x200.
            return new Size(Math.Max(requested.Width, minimum.Width), Math.Max(requested.Height, minimum.Height));
        }

        public void Dispose()
        {
            if (_isDisposed)
                return;
            // Marked first, so a second call does nothing. Children and parent links are left
            // untouched here.
            _isDisposed = true;
            if (_uip != null)
                _uip.DisplayMessage -= _displayMessageHandler;
            if (!_window.IsDisposed)
                _window.Dispose();
        }

        #endregion

        #region Event handling

        private void OnDisplayMessage(DisplayMessageEventArgs args)
        {
            // The raw resource id is shown when there is no BaseUIP, no resource manager, or no
            // matching string.
            string text = args.ResourceId;
            BaseUIP baseUip = _uip as BaseUIP;
            if (baseUip != null && baseUip.ResourceManager != null)
            {
                // Dots are removed before the lookup, so "Msg.Save.Failed" looks up
                // "MsgSaveFailed".
                string resourceText = baseUip.ResourceManager.GetString(args.ResourceId.Replace(".", ""));
                if (resourceText != null)
                    text = resourceText;
            }
            // The user's answer is written back into args, so the UIP that raised the event reads
            // it once the event call returns.
            args.DialogResult = MessageBox.Show(_window, text, _window.Text, args.MessageBoxButtons, args.MessageBoxIcon);
        }

        private void window_Activated(object sender, EventArgs e)
        {
            // Passing false for both flags keeps the parent from bringing this window to the front
            // or calling Activate on it again while it is already being activated.
            if (_parent != null)
                _parent.SetActiveChildWrapper(this, false, false);
            if (WrapperActivate != null)
                WrapperActivate(this, e);
        }

        private void window_Deactivate(object sender, EventArgs e)
        {
            if (WrapperDeactivate != null)
                WrapperDeactivate(this, e);
        }

        private void window_Closing(object sender, CancelEventArgs e)
        {
            if (!QueryClose())
            {
                // A refusal leaves the window open and _isClosing false, so a later Close may try
                // again.
                e.Cancel = true;
                return;
            }
            // Set before WrapperClosing is raised, so Close calls made from its handlers return
            // early.
            _isClosing = true;
            if (WrapperClosing != null)
                WrapperClosing(this, e);
        }

        private void window_Closed(object sender, EventArgs e)
        {
            // A copy is needed because each child's close calls RemoveChildWrapper on this
            // wrapper, which shrinks _children.
            foreach (IUIPContextWrapper child in new ArrayList(_children))
                child.Close();

            if (_parent != null)
                _parent.RemoveChildWrapper(this);

            if (WrapperClosed != null)
                WrapperClosed(this, e);
        }

        #endregion
    }
}
