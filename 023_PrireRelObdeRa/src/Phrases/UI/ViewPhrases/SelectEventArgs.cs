using System;
using System.Collections.Generic;

using PrireRel.General;

namespace PrireRel.ObdeRa.Phrases.UI.ViewPhrases
{
    /// <summary>
    /// Defines context data for a selection event.
    /// </summary>
    public class SelectEventArgs : EventArgs
    {
        /// <summary>
        /// Gets or sets the collection of objects to process.
        /// </summary>
        public IEnumerable<PhraseObject> PhraseObjects { get; set; }

        /// <summary>
        /// Initialized a new instance of the SelectEventArgs class.
        /// </summary>
        /// <param name="phraseObjects">The selected phrases.</param>
        public SelectEventArgs(IEnumerable<PhraseObject> phraseObjects)
        {
            // Stored as given without copying; a lazy sequence is evaluated again on each
            // enumeration.
            PhraseObjects = phraseObjects;
        }
    }
}
