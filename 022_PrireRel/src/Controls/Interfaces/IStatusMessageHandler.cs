/*
 * Receives status, info and debug messages and can keep them in a history that GetHistory returns.
 * It also toggles a network-activity indicator and keeps a list of registered listeners.
 */
namespace PrireRel.Controls.Interfaces
{
    using System.Collections;

    public interface IStatusMessageHandler
    {
        void SetStatusMessage(string Msg, bool KeepInHistory);

        void SetStatusMessage(string Msg);

        void Info(string Msg, bool KeepInHistory);

        void Info(string Msg);

        void Debug(string Msg);

        void ShowNetwork(bool ShowNetworkActivity);

        ArrayList GetHistory();

        void AddListener(IStatusMessageListener Listener);

        void RemoveListener(IStatusMessageListener Listener);
    }
}
