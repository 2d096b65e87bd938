/*
 * Declares the service that tracks running UI processes, each an IUIProcess keyed by its task
 * Guid. Through it a caller can ask whether a process runs, whether it is root level or embedded,
 * and close, fetch or activate it. It lists processes by context, function id or patient, and it
 * links a publisher process to a subscriber for object pushes.
 */
using System;

using System.Windows.Forms;
using PrireRel.Framework;

namespace PrireRel.CybeTor.Framework
{

    /// <summary>
    /// Summary description for IUIFactory.
    /// </summary>
    public interface IUIController
    {
        /// <summary>
        /// Obsolete with error set to false, so existing calls still compile but raise a warning.
        /// </summary>
        [Obsolete(message:"Remove addPrimaryDisplaySurface calls, use launchUIP(params) and context menu for assigning parent", error:false)]
        ScrollableControl addPrimaryDisplaySurface(string title);
        [Obsolete(message: "Remove addPrimaryDisplaySurface calls, use launchUIP(params) and context menu for assigning parent", error: false)]
        ScrollableControl addPrimaryDisplaySurface(string title, bool focus);

        bool IsUIPRunning(Guid guid);
        bool IsRootLevelUIP(Guid guid);
        bool IsEmbededUIP(Guid guid);
        void CloseUIP(Guid guid);
        IUIProcess GetUIP(Guid guid);
        IPatientContextUIP GetLastActivePatientRootUIP();
        /// <summary>
        /// UnsubscribeFromObjectPush takes the same publisher, subscriber and push type, but not
        /// the delegate.
        /// </summary>
        void SubscribeToObjectPush(Guid publisherGuid, Guid subscriberGuid, int pushType, Delegates.UIPObjectPushEventHandlerDelegate subscription);
        void UnsubscribeFromObjectPush(Guid publisherGuid, Guid subscriberGuid, int pushType);
        int GetUIPCount(string functionId);
        IUIProcess[] getUIPList(enumUIPContext context);
        IUIProcess[] getUIPList(string functionId);
        IUIProcess[] getUIPList();
        IUIPContextWrapper[] getWrapperWindowList();
        IUIProcess[] getPatientUIPList();
        IUIProcess[] getUIPListForPatient(int id);
        IUIProcess[] getUIPListForPatient(string funcId, int patientId);
        bool activateUIP(Guid taskId);
    }
}
