using System.Collections;
using System.Threading;
using Microsoft.VisualBasic;
using PrireRel.Controls;
using PrireRel.Controls.Interfaces;

namespace PrireRel.General
{
    /// <summary>
    /// Class to handle distribution of written messages to multiple statusbars
    /// </summary>
    public class StatusMessageHandler : IStatusMessageHandler
    {
        /// <summary>
        /// This mutex guards the Listeners list only. The Messages history is changed outside the
        /// lock.
        /// </summary>
        private Mutex lockIdent = new Mutex(false);
        private ArrayList Listeners = new ArrayList();
        private ArrayList Messages = new ArrayList();
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Waits are at most 20 seconds. If a wait times out, the operation is dropped quietly
        /// rather than blocking the UI.
        /// </summary>
        private const int CONST_TIMEOUT = 20000;
        /// <summary>
        /// Caps the history at 19 entries; adding the 20th removes the oldest.
        /// </summary>
        private const int MAX_STATUS_MESSAGES_COUNT = 19; // 2006.07.04 Changed 20 to 19

        /// <summary>
        /// sets a statustext on all listeners
        /// </summary>
        public void SetStatusMessage(string Msg, bool KeepInHistory)
        {
            // If the lock is not acquired in time, the status text is not shown and is not added
            // to history either.
            if (!lockIdent.WaitOne(CONST_TIMEOUT, false))
            {
                return;// Don't send. Don't want to hang 
            }
            // Every listener is cast to StatusBarMain, so a listener of any other
            // IStatusMessageListener type throws here while the mutex is held.
            foreach (StatusBarMain statusBar in Listeners)
            {
                statusBar.SetStatusbarText(Msg);
            }
            lockIdent.ReleaseMutex();
            // An empty message still clears the status bars but is never stored in history.
            if (Msg != "")
            {
                if (KeepInHistory)
                {
                    // Each entry is stamped with the local time, for example "14:05.09 - Saved".
                    Messages.Add(DateAndTime.Now.ToString("HH:mm.ss") + " - " + Msg);
                    if (Messages.Count > MAX_STATUS_MESSAGES_COUNT)
                    {
                        Messages.RemoveAt(0);
                    }
                }
            }
        }

        void IStatusMessageHandler.SetStatusMessage(string Msg, bool KeepInHistory)
        {
            this.SetStatusMessage(Msg, KeepInHistory);
        }

        /// <summary>
        /// sets a statustext on all listeners
        /// </summary>
        public void SetStatusMessage(string Msg)
        {
            SetStatusMessage(Msg, true);
        }

        public void Info(string Msg, bool KeepInHistory)
        {
            this.SetStatusMessage(Msg, KeepInHistory);
        }

        void IStatusMessageHandler.Info(string Msg, bool KeepInHistory)
        {
            Info(Msg, KeepInHistory);
        }

        /// <summary>
        /// sets a statustext on all listeners
        /// </summary>
        public void Info(string Msg)
        {
            Info(Msg, true);
        }

        /// <summary>
        /// This does nothing, so debug messages are discarded.
        /// </summary>
        public void Debug(string Msg)
        {
        }

        void IStatusMessageHandler.Debug(string Msg)
        {
            Debug(Msg);
        }

        /// <summary>
        /// Sets network activity on all listeners
        /// </summary>
        public void ShowNetwork(bool ShowNetworkActivity)
        {
            if (!lockIdent.WaitOne(CONST_TIMEOUT, false))
            {
                return;// Don't do it. Don't want to hang here
            }
            foreach (StatusBarMain statusBar in Listeners)
            {
                statusBar.ShowNetwork(ShowNetworkActivity);
            }
            lockIdent.ReleaseMutex();
        }

        void IStatusMessageHandler.ShowNetwork(bool ShowNetworkActivity)
        {
            ShowNetwork(ShowNetworkActivity);
        }

        public ArrayList GetHistory()
        {
            // This returns the live list rather than a copy, so callers see later changes and can
            // change it themselves.
            return Messages;
        }

        ArrayList IStatusMessageHandler.GetHistory()
        {
            return GetHistory();
        }


        /// <summary>
        /// Adds a listener to receive messages
        /// The listener should be a subclass of StatusBarMain 
        /// This is a quick and dirty solution 
        /// </summary>
        public void AddListener(IStatusMessageListener Listener)
        {
            if (!lockIdent.WaitOne(CONST_TIMEOUT, false))
            {
                return;// Don't add. Don't want to hang here
            }
            if (!Listeners.Contains(Listener))
            {
                log.Debug("Added a statusbar as listener");
                Listeners.Add(Listener);
                Listener.StatusMessageHandler = this;
            }
            else
            {
                log.Debug("Skipped a statusbar as listener");
            }
            lockIdent.ReleaseMutex();
            log.Debug("Listener Count = " + Listeners.Count);
        }

        void IStatusMessageHandler.AddListener(IStatusMessageListener Listener)
        {
            this.AddListener(Listener);
        }

        /// <summary>
        /// Removes a listener from the listener-list
        /// </summary>
        public void RemoveListener(IStatusMessageListener Listener)
        {
            // The lock is only waited on while the mutex handle is not -1, the invalid-handle
            // value.
            if (lockIdent.SafeWaitHandle.DangerousGetHandle().ToInt32() != -1)
            {
                if (!lockIdent.WaitOne(CONST_TIMEOUT, false))
                {
                    return; // Don't remove. Don't want to hang here
                }
                if (Listeners.Contains(Listener)) // 2006.07.04 Changed .Count to .Contains(<object>)
                {
                    Listeners.Remove(Listener);
                    log.Debug("removed a statusbar as listener");
                }
                lockIdent.ReleaseMutex();
            }
            // Listeners.Count is read here after the mutex has been released.
            log.Debug("Listener Count = " + Listeners.Count);
        }

        void IStatusMessageHandler.RemoveListener(IStatusMessageListener Listener)
        {
            this.RemoveListener(Listener);
        }
    }
}
