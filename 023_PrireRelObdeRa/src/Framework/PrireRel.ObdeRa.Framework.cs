using System.Windows.Forms;
using System;
using PrireRel.Data;
using PrireRel.Controls;
using PrireRel.ObdeRa.Controls;
using MetaView = PrireRel.ObdeRa.Administration;
using PrireRel.ObdeRa.Administration.UI.Generic;
using PrireRel.Framework;

namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// Shell-side registry of running UI processes, keyed by TaskID.
    /// </summary>
    public interface IUIController
    {
        /// <summary>
        /// This method has been made obsolete with the implementation of (GUIWatcher) class in the Controls assembly.
        /// This method is depricated and will keep the system from working as its supposed to, in the future releases
        /// it will stop compiling! Developers needs to implement their modules with out it, instead add your module
        /// to the (GUIWatcher) methods.
        /// </summary>
        [Obsolete]
        ScrollableControl addPrimaryDisplaySurface(string title);

        /// <summary>
        /// Same as (addPrimaryDisplaySurface(string title)) but allow properties on the returned ScrollableControl object
        /// to be altered before the viewport is displayed, this is useful if you i.e. want do disable AutoScroll before
        /// the contents of the returned ScrollableControl object is populated with controls and then calling the method
        /// frmMainForm.focusViewport();.
        /// </summary>
        /// <param name="title"></param>
        /// <param name="focus"></param>
        /// <returns></returns>
        [Obsolete]
        ScrollableControl addPrimaryDisplaySurface(string title, bool focus);

        /// <summary>
        /// Check if there is an a active UIP with the given TaskID
        /// </summary>
        /// <param name="guid"></param>
        /// <returns></returns>
        bool IsUIPRunning(Guid guid);
        
        /// <summary>
        /// Check whether an UIP holds a parent UIP of null - i.e. are not an embeded UIP?
        /// </summary>
        /// <param name="guid">The unique TaskID of the UIP to check</param>
        /// <returns>True if the UIP has a parent reference = null</returns>
        bool IsRootLevelUIP(Guid guid);

        /// <summary>
        /// Get the UIP based on the given GUID, null if not UIP exists.
        /// </summary>
        /// <param name="guid"></param>
        /// <returns></returns>
        IUIProcess GetUIP(Guid guid);

        /// <summary>
        /// Check whether an UIP is embeded in another UIP
        /// </summary>
        /// <param name="guid">The unique TaskID of the UIP to check</param>
        /// <returns>True if the UIP is an embeded UIP (has a parent (!=NULL))</returns>
        bool IsEmbededUIP(Guid guid);

        /// <summary>
        /// Close an UIP with the specified TaskID
        /// </summary>
        /// <param name="guid"></param>
        void CloseUIP(Guid guid);

        /// <summary>
        /// Subscribe to an publisher for both (argument push) and confirmation/save notifications.
        /// This should be used with extreme precaution, as deadly bugs can occour if not used wisely.
        /// We STRONGLY recomend that you use the IUIProcess prModuleConstructCompleted method to
        /// subscribe to push notifications and to implement the (static method NotifyFromObjectPush)
        /// to catch falling push notifications from an external instance.
        /// </summary>
        /// <param name="publisherGuid">The unique guid of the UIP that publishes an object push</param>
        /// <param name="subscriberGuid">The unique guid of the UIP that should subscribe to the push</param>
        /// <param name="pushType">The push type, this can be custom push types depending on the UIP_Handle</param>
        /// <param name="subscription">The Event Delegate</param>
        void SubscribeToObjectPush(Guid publisherGuid, Guid subscriberGuid, int pushType, Delegates.UIPObjectPushEventHandlerDelegate subscription);

        /// <summary>
        /// Remove a subscription on an push tasks
        /// </summary>
        /// <param name="publisherGuid"></param>
        /// <param name="subscriberGuid"></param>
        /// <param name="pushType"></param>
        void UnsubscribeFromObjectPush(Guid publisherGuid, Guid subscriberGuid, int pushType);

        /// <summary>
        /// Get count of UIPs with a given FunctionID
        /// </summary>
        /// <returns></returns>
        int GetUIPCount(string functionId);
        
        /// <summary>
        /// Returns the processes registered under a function identifier; the overload without
        /// arguments returns all of them.
        /// </summary>
        IUIProcess[] getUIPList(string functionId);
        IUIProcess[] getUIPList();
    }

    /// <summary>
    /// Supplies viewports either as forms (frmViewBase) or as embeddable ScrollableControl
    /// surfaces.
    /// </summary>
    public interface IViewPortProvider
    {
        /// <summary>
        /// Overloads match the two viewport kinds a process can hold, see IsViewPortForm.
        /// </summary>
        void FocusViewPort(frmViewBase ViewPort);
        void FocusViewPort(ScrollableControl ViewPort);

        frmViewBase getNewViewPortForm(string title);
        frmViewBase getNewViewPortForm(string title, bool focus);
        /// <summary>
        /// When returnNullIfExist is true, callers must handle a null result instead of a new
        /// viewport.
        /// </summary>
        frmViewBase getNewViewPortForm(string title, bool focus, bool returnNullIfExist);

        ScrollableControl getNewViewPort(string title);
        ScrollableControl getNewViewPort(string title, bool focus);
        /// <summary>
        /// Same null rule as the form overload: a true returnNullIfExist may yield null.
        /// </summary>
        ScrollableControl getNewViewPort(string title, bool focus, bool returnNullIfExist);
    }

    /// <summary>
    /// Modules that neads the IsCallbackRequired or CallbackHandle functions to work
    /// will be required to implement the IUIProcess interface
    /// </summary>
    public interface IUIProcess : IDisposable, IModule
    {
        /// <summary>
        /// Null for a root-level process; IUIController.IsRootLevelUIP and IsEmbededUIP depend on
        /// this reference.
        /// </summary>
        IUIProcess LaunchedBy { get; set; }
        /// <summary>
        /// Unique key the controller uses for lookup, close and push subscriptions; it must stay
        /// fixed for the process lifetime.
        /// </summary>
        Guid TaskID { get; }
        /// <summary>
        /// Several processes can share one FunctionID, as GetUIPCount and getUIPList count and list
        /// by it.
        /// </summary>
        string FunctionID { get; }
        string FunctionName { get; }
        /// <summary>
        /// Settable so a launcher can require a callback before startFunction runs.
        /// </summary>
        bool IsCallbackRequired { get; set; }
        /// <summary>
        /// Check before calling Save or Close on a process held by reference.
        /// </summary>
        bool IsDisposed { get; }

        void Close();

        /// <summary>
        /// Returns false when saving did not happen, so callers should not close on false.
        /// </summary>
        bool Save();
        UserControl MainControl { get; set; }

        /// <summary>
        /// Entry point; the overload taking FunctionArguments carries launch data from the caller.
        /// </summary>
        void startFunction();

        void startFunction(FunctionArguments args);

        #region ViewPort methods and properties
        //The original width when you open up the window
        int OriginalWidth { get; }
        //The original height when you open up the window
        int OriginalHeight { get; }
        //The original title when you open up the window
        string OriginalTitle { get; }
        //Check whether the module has changes and prompt the user (dialog) when closing
        bool HasChanges { get; set; }
        /// <summary>
        /// This is the current view port
        /// </summary>
        ScrollableControl ViewPort { get; }
        /// <summary>
        /// Set only when IsViewPortForm is true; otherwise ViewPort holds the surface.
        /// </summary>
        frmViewBase ViewPortForm { get; }

        /// <summary>
        /// The supplied title becomes OriginalTitle.
        /// </summary>
        void SetViewPort(ScrollableControl viewPort, string originalTitle);
        void SetViewPort(frmViewBase viewPort, string originalTitle);

        /// <summary>
        /// A flag that indicate whether the ViewPort attribute contains a form (oneWindowMode) or
        /// or a ScrollableControl object (shellMode) if ment to be used as a child of an another module.
        /// </summary>
        bool IsViewPortForm { get; }

        /// <summary>
        /// Called by the shell after the viewport is docked or undocked so the process can
        /// re-layout.
        /// </summary>
        void OnViewPortDockStateChanged();
        #endregion

        #region Delegates
        /// <summary>
        /// Raised to push objects to subscribers registered through
        /// IUIController.SubscribeToObjectPush.
        /// </summary>
        event Delegates.UIPObjectPushEventHandlerDelegate ObjectPush;
        #endregion

        #region Reset environment
        /// <summary>
        /// Notify the UI Process (non-serializable)
        /// Argument can for instance be:
        ///     Education, Gathering etc. - depends on the UI Process to implement
        /// </summary>
        void NotifyEnvironmentChange(FunctionArguments args);
        #endregion

        #region Embeded UIPs
        /// <summary>
        /// Get an array of associated child UIPs - i.e. other UIPs EMBEDED in this process
        /// </summary>
        IUIProcess[] ChildList { get; }

        /// <summary>
        /// Associate an UIP with this instance of an UIP - used for UIP_Handle embeded modules, so that the parent
        /// module can interact directly with the embeded module.
        /// </summary>
        /// <param name="uip"></param>
        void AddChildProcess(IUIProcess uip);

        /// <summary>
        /// Remove a child from the list of associated child processes
        /// </summary>
        /// <param name="uip"></param>
        void RemoveChildProcess(IUIProcess uip);

        /// <summary>
        /// Remove a child based on its unique TaskID
        /// </summary>
        /// <param name="guid">The unique TaskID of the process</param>
        void RemoveChildProcess(Guid guid);

        /// <summary>
        /// Get count of associated child UIPs
        /// </summary>
        int ChildCount { get; }

        /// <summary>
        /// Clear the list of (child) UIPs
        /// </summary>
        void ClearChildList();
        #endregion
    }
}
