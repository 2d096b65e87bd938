using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Base interface for all current and furure web schema context UIP
    /// Designed in this way to support core browser-level logic
    /// </summary>
    public interface IWebSchemaContextUIP : IPatientJournalContextUIP
    {
        /// <summary>
        /// Prints the current browser content.
        /// </summary>
        void Print();
        /// <summary>
        /// Returns the content shown in the browser.
        /// </summary>
        string ReturnBrowserContent();
    }
}
