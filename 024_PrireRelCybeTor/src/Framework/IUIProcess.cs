/*
 * Declares a UI process, identified by TaskID and FunctionID, that shows a MainControl inside an
 * IUIPContextWrapper. It is started by startFunction, with or without FunctionArguments, and can
 * own child processes. It carries dirty, validated and enabled flags, with change events for the
 * first two. It offers QueryClose, SaveChanges and DropChanges, and raises events for completion,
 * display messages, object pushes, keyboard focus and logged-on user changes.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

using log4net;

using PrireRel.Framework;

namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Summary description for UIProcess.
    /// </summary>
    public interface IUIProcess : IDisposable, IModule
    {
        IUIProcess LaunchedBy { get; set; }
        IUIPContextWrapper ContextWrapper { get; }
        Form WrapperWindow { get; }

        Guid TaskID { get; }
        string FunctionID { get; }
        string FunctionName { get; }
        bool IsCallbackRequired { get; set; }
        bool IsDisposed { get; }
        bool IsCompleted { get; }
        bool IsDirty { get; set; }
        bool IsValidated { get; set; }
        bool IsEnabled { get; set; }
        UserProfile LoggedUserProfile { get; }
        UserProfile ApproverUserProfile { get; }
        ICommand MenuItemEscapeKey { get; set; }
        ICommand MenuItemEnterKey { get; set; }
        Size MinimumSize { get; }
        Size MaximumSize { get; }


        void Close();
        string[] GetHelpKeyWords();
        UserControl MainControl { get; }
        void startFunction();
        void startFunction(FunctionArguments args);
        void loadChildUIPs();
        bool QueryClose();
        void SaveChanges();
        void DropChanges();
        enumUIPContext WrappingContext { get; }
        enumWindowModal ModalLevel { get; }
        IUIProcess[] ChildList { get; }
        int ChildCount { get; }
        void AddChildProcess(IUIProcess uip);
        void RemoveChildProcess(IUIProcess uip);
        /// <summary>
        /// A child can be removed by its object or by its Guid; GetChildProcess looks one up by
        /// Guid.
        /// </summary>
        void RemoveChildProcess(System.Guid guid);
        void NotifyEnvironmentChange(FunctionArguments args);
        void OnUIPActivated();
        void OnRefreshView();
        IUIProcess GetChildProcess(Guid guid);
        event Delegates.DisplayMessageEventHandlerDelegate DisplayMessage;
        event Delegates.UIPCompleteEventHandlerDelegate FunctionCompleted;
        event Delegates.UIPObjectPushEventHandlerDelegate ObjectPush;
        event EventHandler KeyBoardFocusRecieved;
        event EventHandler KeyBoardFocusLost;
        event EventHandler DirtyStateChanged;
        event EventHandler ValidatedChanged;
        event EventHandler LoggedOnUserChanged;
    }
}
