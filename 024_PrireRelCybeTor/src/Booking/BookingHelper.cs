/*
 * Reads per-module auto-refresh intervals and exposes the default booking type and status
 * settings. GetAutoRefreshDuration looks up the "AutoRefresh" keyword through
 * DataManagerFactory.KeywordDataManager and finds the item whose text names the module. It parses
 * that item's value as whole minutes. Every missing or unusable input is logged and turns into
 * null, which callers treat as auto-refresh being off. The four properties at the end read
 * straight through to Statics and keep no state of their own.
 */
using System.Reflection;
using log4net;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Booking
{
    public static class BookingHelper
    {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private const string AUTOREFRESH_KEYWORD = "AutoRefresh";
        private const int MINIMUM_DURATION = 1; // Minutes

        /// <summary>
        /// Gets the autorefresh duration for a specific module,
        /// based on the "AutoRefresh" keyword and the given moduleId.
        /// Returns null if the autorefresh duration is not specified
        /// for the specified module.
        /// </summary>
        /// <param name="moduleId">The ID of the module.</param>
        /// <returns>The autorefresh duration for the module. Returns null if not specified.</returns>
        public static int? GetAutoRefreshDuration(string moduleId)
        {
            // Callers must pass a non-null id, because Trim is called on it directly; a blank or
            // whitespace-only id is caught by the length check below.
            moduleId = moduleId.Trim();
            log.DebugFormat("Checking autorefresh duration for moduleId {0}.", moduleId);

            if (moduleId.Length == 0)
            {
                log.Error("Autorefresh disabled. Unable to check for autorefresh, moduleId is empty.");
                return null;
            }

            // The keyword manager is read from the static factory on every call, so a missing
            // manager disables auto-refresh rather than throwing.
            if (DataManagerFactory.KeywordDataManager == null)
            {
                log.Error("Autorefresh disabled. Unable to check for autorefresh, keywordmanager is null.");
                return null;
            }

            // Get keyword
            var keyword = DataManagerFactory.KeywordDataManager.GetKeyword(AUTOREFRESH_KEYWORD);

            if (keyword == null)
            {
                log.DebugFormat("Autorefresh disabled. {0} keyword not present.", AUTOREFRESH_KEYWORD);
                return null;
            }

            // Find designated item
            KeywordItem currentItem = null;
            foreach (var item in keyword.Items)
            {
                // The match ignores case and any whitespace around the item text, and moduleId is
                // already trimmed, so item " Booking " matches moduleId "booking". The first match
                // wins and any later duplicates are ignored.
                if (item.Text.Trim().ToLower() != moduleId.ToLower())
                {
                    continue;
                }
                currentItem = item;
                break;
            }

            // No designated item
            if (currentItem == null)
            {
                log.DebugFormat("Autorefresh disabled. Module {0} is not specified in keyword {1}.", moduleId, AUTOREFRESH_KEYWORD);
                return null;
            }

            // A value is still required after trimming, so a whitespace-only value is treated as
            // empty.
            var value = currentItem.Value.Trim();

            // A value is not set
            if (value == null || value.Equals(""))
            {
                log.WarnFormat("Autorefresh disabled. Module {0} specified in keyword {1}, but the value is empty.", moduleId, AUTOREFRESH_KEYWORD);
                return null;
            }

            // Check if value is not not a number
            int duration;
            // Only whole numbers parse: "5" gives 5, while "5.5" or "abc" fail and disable
            // auto-refresh.
            if (!int.TryParse(value, out duration))
            {
                log.WarnFormat("Autorefresh disabled. Module {0} specified in keyword {1}, but the value is not a number.", moduleId, AUTOREFRESH_KEYWORD);
                return null;
            }

            // Check for negative values
            if (duration <= 0)
            {
                // Zero and negative values such as "0" or "-3" disable auto-refresh rather than
                // being clamped.
                log.WarnFormat("Autorefresh disabled. Module {0} specified in keyword {1}, but the value is 0 or lower.", moduleId, AUTOREFRESH_KEYWORD);
                return null;
            }

            if (duration < MINIMUM_DURATION)
            {
                duration = MINIMUM_DURATION;
                log.WarnFormat("Autorefresh enabled. Module {0} specified in keyword {1}, but the value is lower than the minimum. The minimum value {3} minute(s) will be used instead.", 
                    moduleId, AUTOREFRESH_KEYWORD, MINIMUM_DURATION);
            }

            log.DebugFormat("Autorefresh enabled. Autorefresh duration for moduleId {0} is {1} minute(s).", moduleId, duration);
            // The result is in minutes, for example 5 for a value of "5".
            return duration;
        }

        /// <summary>
        /// These properties pass the Statics settings through unchanged, so each read reflects the
        /// current Statics value.
        /// </summary>
        public static bool UseDefaultBookingType => Statics.UseDefaultBookingType;

        public static bool UseDefaultBookingStatus => Statics.UseDefaultBookingStatus;

        public static int DefaultBookingType => Statics.DefaultBookingType;

        public static int DefaultBookingStatus => Statics.DefaultBookingStatus;
    }
}
