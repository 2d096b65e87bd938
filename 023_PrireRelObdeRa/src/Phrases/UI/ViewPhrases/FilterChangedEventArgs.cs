using System;

namespace PrireRel.ObdeRa.Phrases.UI.ViewPhrases
{
    /// <summary>
    /// Defines context data when a filter setting is changed.
    /// </summary>
    public class FilterChangedEventArgs : EventArgs
    {
        /// <summary>
        /// Both flags may be true or both false; the receiver decides what to show in each case.
        /// </summary>
        public bool ShowShared;
        public bool ShowPersonal;

        /// <summary>
        /// Initializes a new instance of the FilterChangedEventArgs class.
        /// </summary>
        /// <param name="showShared">Whether shared phrases are shown.</param>
        /// <param name="showPersonal">Whether personal phrases are shown.</param>
        public FilterChangedEventArgs(bool showShared, bool showPersonal)
        {
            ShowShared = showShared;
            ShowPersonal = showPersonal;
        }
    }
}
