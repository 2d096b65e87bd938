/*
 * Excludes an item only while enabled and only when its SKS code is one of the given class codes.
 * The params constructor takes the codes as separate arguments.
 */
using System;

namespace PrireRel.CybeTor.Journal.BM.Filters.JournalKlassFilters
{
    /// <summary>
    /// Excludes items of the given classes
    /// </summary>
    public class KlassFilterNOT : BaseJournalItemFilter
    {
        /// <summary> Ctor </summary>
        public KlassFilterNOT(params string[] klasses)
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
                // Only a real change triggers OnUpdate.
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
            // A disabled filter lets every item through, and an empty class list excludes nothing.
            if (Enabled == false)
                return true;
            if (Array.IndexOf(_klasses, jbm.SKSCode) > -1)
                return false;
            return true;
        }
    }
}
