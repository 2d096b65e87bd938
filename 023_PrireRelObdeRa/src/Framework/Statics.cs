using PrireRel.Controls.Interfaces;
using PrireRel.General;

namespace PrireRel.ObdeRa.Framework {
    /// <summary>
    /// Contains all static object instances needed by the entire application
    /// Pretty much just the status feedback system, but could easily be expanded
    /// </summary>
    public class Statics {
        /// <summary>
        /// Instance of IStatusMessageHandler object for the entire app to use . Implementation is PrireRel.General.StatusMessageHandler.
        /// </summary>
        public static IStatusMessageHandler TMCStatusMessageHandler = new StatusMessageHandler();
    }
}
