/*
 * Handler signature raised with a playback log item whose status changed.
 */
namespace PrireRel.Data.PlaybackEngine
{
    public delegate void ItemStatusChangedDelegate(PlaybackLogItem pli);
}
