/*
 * Declares the window that hosts one IUIProcess, which it receives through WrapUIP. Wrappers form
 * a tree through ParentWrapper, AddChildWrapper and RemoveChildWrapper, and SetActiveChildWrapper
 * picks the active child. The wrapper raises activate, deactivate, closing and closed events, and
 * QueryClose, AllowClosing and IsClosing cover closing.
 */
using System;
using System.Windows.Forms;

using PrireRel.CybeTor.Framework.ContextWrappers;

namespace PrireRel.CybeTor.Framework
{
    public interface IUIPContextWrapper : IDisposable
    {
        event EventHandler WrapperActivate;
        event EventHandler WrapperDeactivate;
        event EventHandler WrapperClosing;
        event EventHandler WrapperClosed;

        enumUIPContext WrappingContext { get; }
        enumWindowModal ModalLevel { get; set; }
        IUIPContextWrapper ActiveChildWrapper { get; }
        void SetActiveChildWrapper(IUIPContextWrapper wrapper, bool bringToTop, bool activate);
        IUIPContextWrapper ParentWrapper { get; set; }
        ICommand MenuItemEscapeKey { get; set; }
        ICommand MenuItemEnterKey { get; set; }
        Cursor WrapperCursor { get; set; }

        void WrapUIP(IUIProcess uip);
        bool QueryClose();
        void Hide();
        void Show();
        void Activate();
        new void Close();
        void AddChildWrapper(IUIPContextWrapper wrapper);
        void RemoveChildWrapper(IUIPContextWrapper wrapper);
        bool AllowClosing { get; set; }
        bool IsRootLevelWrapper { get; }
        bool IsClosing { get; }
        bool IsSuccessorLaunched { get; }
        /// <summary>
        /// Returns the concrete window class, unlike the parent and child members, which are typed
        /// by this interface.
        /// </summary>
        ContextWrapperWindowBase WrapperWindow { get; }
        IUIProcess WrappedUIP { get; }
        Delegates.DisplayMessageEventHandlerDelegate _delDisplayMessageHandler { get; }
        void RecalcWindowTitle(FunctionArguments startFunctionArguments);
    }
}
