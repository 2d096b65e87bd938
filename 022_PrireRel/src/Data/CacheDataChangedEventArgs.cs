using System;
using System.Collections.Generic;

namespace PrireRel.Data
{
    /// <summary>
    /// Objects a data manager put into or took out of its cache.
    /// </summary>
    public class CacheDataChangedEventArgs : EventArgs
    {
        public enum ChangeTypes
        {
            UPDATE,
            REMOVE
        }

        public CacheDataChangedEventArgs(ChangeTypes ChangeType, List<DataObject> Items)
        {
            this.ChangeType = ChangeType;
            this.Items = Items;
        }

        public ChangeTypes ChangeType { get; private set; }

        public List<DataObject> Items { get; private set; }
    }
}
