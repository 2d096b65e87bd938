using System;
using System.Collections.Generic;
using PrireRel.General;

namespace PrireRel.ObdeRa.Phrases.UI.ViewPhrases
{
    /// <summary>
    /// Contains the phrase objects to open.
    /// </summary>
    public class OpenEventArgs : EventArgs
    {
        /// <summary>
        /// The collection of <see cref="PhraseObject"/>.
        /// </summary>
        public IEnumerable<PhraseObject> PhraseObjects { get; set; }

        /// <summary>
        /// The OpenEventArgs contstructor.
        /// </summary>
        public OpenEventArgs(IEnumerable<PhraseObject> phraseObjects)
        {
            // The sequence is stored as given, without being copied or enumerated.
            PhraseObjects = phraseObjects;
        }
    }
}
