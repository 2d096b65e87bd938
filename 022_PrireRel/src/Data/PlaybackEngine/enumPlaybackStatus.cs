/*
 * Playback item states; numbering starts at 1, so the default value zero matches none of them.
 */
namespace PrireRel.Data.PlaybackEngine
{
    public enum enumPlaybackStatus
    {
        Pending = 1,
        SkippedByUser = 2,
        SkippedBySystem = 3,
        Failed = 4,
        Success = 5
    }
}
