/*
 * Logs intercepted XML commands as playback items that can be listed, replayed through an
 * XMLRequest and given a status. It raises events on additions and status changes, and init and
 * destroy bracket its use.
 */
namespace PrireRel.Data.PlaybackEngine
{
    using System.Xml;

    using PrireRel.Data.Interfaces;

    public interface IPlaybackLogManager
    {

        void interceptCommand(XmlDocument command, IServerResponseParser result);
        PlaybackLogItem[] getPlaybackLogItems();

        void setItemStatus(PlaybackLogItem item, enumPlaybackStatus status);
        void playbackCommand(PlaybackLogItem item, XMLRequest serverLink);
        void init();
        void destroy();

        bool logExists();

        event ItemAddedDelegate ItemAdded;
        event ItemStatusChangedDelegate ItemStatusChanged;

    }
}
