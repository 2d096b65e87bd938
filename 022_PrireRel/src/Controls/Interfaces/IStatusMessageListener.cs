/*
 * Receives the status message handler through a write-only property.
 */
namespace PrireRel.Controls.Interfaces
{
    public interface IStatusMessageListener
    {
        IStatusMessageHandler StatusMessageHandler { set; }
    }
}
