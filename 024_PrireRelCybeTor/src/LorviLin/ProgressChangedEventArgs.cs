/*
 * Holds a report string and a text string as read-only values; both are set once by the
 * constructor and returned unchanged by their getters.
 */
namespace LorviLin
{
    /// <summary>
    /// Summary description for ProgressChangedEventArgs.
    /// </summary>
    public class ProgressChangedEventArgs
    {
        public string Report
        {
            get
            {
                return report;
            }
        }


        public string Text
        {
            get
            {
                return text;
            }
        }

        /// <summary>
        /// Stores both arguments exactly as given, including null.
        /// </summary>
        public ProgressChangedEventArgs(string report, string text)
        {
            this.report = report;
            this.text = text;
        }

        private string report;
        private string text;
    }

}
