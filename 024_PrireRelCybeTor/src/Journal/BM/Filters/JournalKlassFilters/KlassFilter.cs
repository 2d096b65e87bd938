/*
 * Includes an item only while enabled, and only when its SKS code is one of the given class codes,
 * matched as exact strings.
 */
using System;

namespace PrireRel.CybeTor.Journal.BM.Filters.JournalKlassFilters
{
    /// <summary>
    /// Includes items of the given classes
    /// </summary>
    public class KlassFilter : BaseJournalItemFilter
    {
        /// <summary> Ctor </summary>
        public KlassFilter(string[] klasses)
        {
            _enabled = true;
            _klasses = klasses;
        }

        private bool _enabled;

        public bool Enabled
        {
            get { return _enabled; }
            set
            {
                // Setting the same value does nothing, so OnUpdate runs only on a real change.
                if (value != _enabled)
                {
                    _enabled = value;
                    OnUpdate();
                }
            }
        }

        private readonly string[] _klasses;

        public override bool IsIncluded(Model.JournalBaseItem jbm)
        {
            // A disabled filter excludes every item, the opposite of KlassFilterNOT.
            if (Enabled == false)
                return false;
            if (Array.IndexOf(_klasses, jbm.SKSCode) > -1)
                return true;
            return false;
        }
    }
}
