/*
 * Handler signature raised with the playback log item that was just added.
 */
namespace PrireRel.Data.PlaybackEngine
{
    public delegate void ItemAddedDelegate(PlaybackLogItem pli);
}
