/*
 * Orders server journal objects by ascending GepjId. For example, ids 5 and 9 compare as negative,
 * so 5 comes first. Result objects are ordered by their InterventionResultId, through their GepjId
 * override.
 */
using System;
using System.Collections.Generic;
using System.Collections;

namespace PrireRel.CybeTor.Journal.BM.Backend.ServerObjects
{
    /// <summary>
    /// Compares server journal objects by journal id
    /// </summary>
    public class ServerItemComparer : IComparer
    {
        public ServerItemComparer()
        {
        }

        #region IComparer Members

        public int Compare(object x, object y)
        {
            ServerJournalBaseObject so1 = (ServerJournalBaseObject)x;
            ServerJournalBaseObject so2 = (ServerJournalBaseObject)y;
            return so1.GepjId.CompareTo(so2.GepjId);
        }

        #endregion
    }
}
