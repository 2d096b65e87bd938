using System;

namespace PrireRel.Data
{
    /// <summary>
    /// Objects that came into or changed in a data list (UPDATE), or left it (REMOVE).
    /// </summary>
    public class DataListChangedEventArgs : EventArgs
    {
        public DataListChangedEventArgs(DataListChangedTypes ChangeType, DataObject[] Items)
        {
            this.ChangeType = ChangeType;
            this.Items = Items;
        }

        public DataListChangedTypes ChangeType { get; private set; }

        public DataObject[] Items { get; private set; }
    }
}
