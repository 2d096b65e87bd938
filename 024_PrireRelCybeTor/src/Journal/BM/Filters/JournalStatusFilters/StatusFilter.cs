/*
 * Includes an item only while enabled, and only when the SKS code of the first entry in its status
 * history is one of the given status codes. The subclasses shown only supply their code lists.
 */
using log4net;
using System;
using System.Reflection;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters
{
    public class StatusFilter : BaseJournalItemFilter
    {
        /// <summary> Ctor </summary>
        public StatusFilter(string[] statuses)
        {
            _enabled = true;
            _statuses = statuses;
        }

        private bool _enabled;

        public bool Enabled
        {
            get { return _enabled; }
            set
            {
                if (value != _enabled)
                {
                    _enabled = value;
                    OnUpdate();
                }
            }
        }

        private readonly string[] _statuses;

        public override bool IsIncluded(Model.JournalBaseItem jbm)
        {
            if (Enabled == false)
                return false;
            // Expects at least one status history entry, because it indexes the first one without
            // a check.
            if (Array.IndexOf(_statuses, jbm.statusHistory[0].SKScode) > -1)
                return true;
            return false;
        }

        /// <summary>
        /// The log
        /// </summary>
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
