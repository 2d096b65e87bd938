using System;
using System.Collections.Generic;

using PrireRel.General;

namespace PrireRel.ObdeRa.Phrases.UI.ViewPhrases
{
    /// <summary>
    /// Defines context data for deleting one or more phrases.
    /// </summary>
    public class DeleteEventArgs : EventArgs
    {
        /// <summary>
        /// Gets or sets the collection of objects to process.
        /// </summary>
        public IEnumerable<PhraseObject> PhraseObjects { get; set; }

        /// <summary>
        /// Initialized a new instance of the DeleteEventArgs class.
        /// </summary>
        /// <param name="phraseObjects">The phrases to delete.</param>
        public DeleteEventArgs(IEnumerable<PhraseObject> phraseObjects)
        {
            // The sequence is kept as given, not copied, so later changes to the source collection
            // show through.
            PhraseObjects = phraseObjects;
        }
    }
}
