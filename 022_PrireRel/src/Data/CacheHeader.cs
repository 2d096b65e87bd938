namespace PrireRel.Data
{
    /// <summary>
    /// A cached object with the server change stamp it was last received with.
    /// </summary>
    public class CacheHeader
    {
        public CacheHeader(long LastChecked, DataObject DataObject)
        {
            this.LastChecked = LastChecked;
            this.DataObject = DataObject;
        }

        public DataObject DataObject { get; private set; }

        public long LastChecked { get; set; }
    }
}
