/*
 * Serves arrays of data objects per value of one key field, keeping each fetched array in a cache
 * with its fetch time and filtering it in memory on every call. A missing or expired entry is
 * refilled through Find, which builds a criteria object from a single-field filter and sends a
 * find command through the shared request object. Create, Remove and Update send the matching
 * subclass-supplied XML commands the same way, then evict the cache entries for the affected
 * objects' key values. DataOutOfSyncEvent is raised for each such eviction and for each expired
 * entry GetData meets. Cache changes happen under lock(this), and events are raised after the lock
 * is released.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Xml;

using PrireRel.Data.XMLCommands;
using PrireRel.Data.Filters;
using PrireRel.Data.ServerInterface;
using PrireRel.Data.Interfaces;

using log4net;

namespace PrireRel.Data
{
    public abstract class DataManagerSimple : DataManagerBase
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// One cache entry: the array last fetched for a key and the local time it was fetched,
        /// which GetData compares against the timeout.
        /// </summary>
        private class CacheObject
        {
            public DataObject[] Elements;
            public DateTime Synched;
            public CacheObject() { }
        }

        public delegate void DataOutOfSyncEventEventHandler(string key);

        /// <summary>
        /// Handlers receive the key value; any exception they throw is logged and swallowed, so the
        /// data call still completes.
        /// </summary>
        public event DataOutOfSyncEventEventHandler DataOutOfSyncEvent;

        /// <summary>
        /// Name of the field whose value is the cache key; GetData refuses to work when it is
        /// empty, and ClearSimpleCache reads this field from each object.
        /// </summary>
        protected abstract string GetSimpleKey();

        protected abstract CreateCommand GetCreateCommand();
        protected abstract FindCommand GetFindCommand();
        protected abstract RemoveCommand GetRemoveCommand();
        protected abstract UpdateCommand GetUpdateCommand();

        protected abstract DataObject GetNewCriteriaDataObject();

        protected abstract DataObject GetNewDataObject();

        /// <summary>
        /// Keyed by the key value as a string; GetData and ClearSimpleCache touch it only inside
        /// lock(this).
        /// </summary>
        Dictionary<String, CacheObject> Cache = new Dictionary<string, CacheObject>();

        public DataManagerSimple()
        {}

        protected string GetEntityTag()
        {
            return GetNewDataObject().EntityTag();
        }
        
        public DataObject[] GetData(String Key)
        {
            return GetData(Key, new DataFilterList());
        }
        
        public virtual DataObject[] GetData(String Key, DataFilter DF)
        {
            DataFilterList DFL = new DataFilterList();
            DFL.Add(DF);
            return GetData(Key, DFL);
        }
        
        /// <summary>
        /// A null or empty key returns an empty array without touching the cache; a null or empty
        /// filter list returns the cached array itself, so callers share it with the cache.
        /// </summary>
        public virtual DataObject[] GetData(String Key, DataFilterList DFL)
        {
            if (this.GetSimpleKey() == "")
            {
                System.Windows.Forms.MessageBox.Show("SimpleDataManger.GetData() : This will not work, no key item name provided");
                return new DataObject[0];
            }

            if (Key == null)
                return new DataObject[0];

            if (Key == "")
                return new DataObject[0];

            // Set when an entry exists but is too old, so the entry is refreshed in place instead
            // of added again and the out-of-sync event fires afterwards.
            bool ExpiredCache = false;

            DataObject[] SourceData = null;
            lock (this)
            {
                if (Cache.ContainsKey(Key))
                {
                    DateTime Now = System.DateTime.Now;
                    CacheObject CO = Cache[Key];
                    TimeSpan Diff = Now.Subtract(CO.Synched);

                    // With a 30000 ms timeout, an entry fetched 45 s ago gives 45000 > 30000 and
                    // is refetched; with the timeout of 0 that missing configuration yields, any
                    // entry older than zero milliseconds is refetched.
                    if (Diff.TotalMilliseconds > (GetTimeOutValue()))
                        ExpiredCache = true;
                    else
                    {
                        SourceData = CO.Elements;
                        log.DebugFormat("Cache was used for GetData({0},filters). Cache is valid for another {1} seconds", Key, Diff.TotalSeconds);
                    }
                }

                if (SourceData == null)
                {
                    // The criteria object gets only the key field set, so the server is asked for
                    // every record with that key value.
                    DataFilter DF = new SingleFieldFilter(GetSimpleKey(), Key);
                    DataObject Criteria = this.GetNewCriteriaDataObject();
                    DF.SetCriteriaValues(ref Criteria);

                    SourceData = Find(Criteria);

                    // A fresh key gets a new entry; an expired one reuses its entry, because
                    // Dictionary.Add on an existing key would throw.
                    CacheObject CO = null;
                    if (!ExpiredCache)
                    {
                        CO = new CacheObject();
                        this.Cache.Add(Key, CO);
                    }
                    else
                    {
                        CO = Cache[Key];
                    }

                    CO.Synched = DateTime.Now;
                    CO.Elements = SourceData;

                    log.Debug(GetType().FullName + ".GetData() : Getting data for : " + Key);
                }
            }

            #region Fire off event (if any) on stale cache
            // Only a stale entry raises the event; a first fetch for a key does not.
            if (ExpiredCache)
            {
                try
                {
                    if (this.DataOutOfSyncEvent != null)
                        DataOutOfSyncEvent(Key);
                }
                catch (Exception exc)
                {
                    log.Error("Event handler failed at bottom of GetData, but was ignored for purposes of program execution. ", exc);
                }
            }
            #endregion

            // An empty result returns a new empty array rather than the cached one.
            if(SourceData.Length == 0)
                return new DataObject[0];

            if (DFL == null)
            {
                log.DebugFormat("No filters set, so returning the full set of {0} items", SourceData.Length);
                return SourceData;
            }

            if (DFL.Count == 0)
            {
                log.DebugFormat("No filters passed, so returning the full set of {0} items", SourceData.Length);
                return SourceData;           
            }

            // An object is kept only if every filter includes it; with filters A and B, an object
            // passing A but failing B is dropped. The inner loop still runs the remaining filters
            // after one rejects.
            List<DataObject> FilteredList = new List<DataObject>();

            foreach (DataObject DO in SourceData)
            {
                bool skip = false;

                foreach (DataFilter df in DFL)
                {
                    if (!df.IsIncluded(DO)) { skip = true; }
                }

                if (!skip) { FilteredList.Add(DO); }
            }

            log.DebugFormat("Filters ran, leaving {0} items out of {1}", FilteredList.Count, SourceData.Length);
            return FilteredList.ToArray();
        }
        
        protected void ClearSimpleCache(List<DataObject> AL) { ClearSimpleCache(AL.ToArray()); }
        /// <summary>
        /// Collects the distinct key values of the given objects, removes each from the cache under
        /// the lock, and raises the out-of-sync event only for keys that were actually present.
        /// </summary>
        protected void ClearSimpleCache(DataObject[] AL)
        {
            if (AL.Length == 0)
                return;
            try
            {
                List<string> ClearedKeys = new List<string>();

                foreach (DataObject DO in AL)
                {
                    // Concatenating with an empty string turns a null key value into an empty
                    // string instead of throwing.
                    string s = DO.Items[GetSimpleKey()] + "";
                    if (!ClearedKeys.Contains(s))
                        ClearedKeys.Add(s);
                }

                foreach (var Key in ClearedKeys)
                {
                    bool Removed;
                    lock (this)
                    {
                        Removed = Cache.Remove(Key);
                    }
                    if (Removed)
                    {
                        if (DataOutOfSyncEvent != null)
                        {
                            try
                            {
                                DataOutOfSyncEvent(Key);
                            }
                            catch (Exception exc)
                            {
                                log.Error("Event threw exception, but the exception was ignored to allow datalayer to continue. ", exc);
                            }
                        }
                    }
                }
            }
            catch (Exception exc)
            {
                log.Fatal("Fatal exception occured during replacement of cache contents. There is no good way to continue now. ", exc);
                log.Fatal("Exception: ", exc);
            }
        }

        protected void ClearSimpleCache(DataObject DataObj)
        {
            if (DataObj == null)
                return;

            ClearSimpleCache(new List<DataObject>() { DataObj });
        }

        /// <summary>
        /// Selects every element named by the entity tag anywhere in the document and parses each
        /// into a fresh object; a null document gives an empty list, never null.
        /// </summary>
        protected List<DataObject> ParseResult(XmlDocument XML)
        {
            List<DataObject> ret = new List<DataObject>();
            if (XML == null)
                return ret;

            XmlNodeList NL = XML.SelectNodes("//" + GetEntityTag());
            ArrayList Aret = new ArrayList();

            foreach (XmlNode Item in NL)
            {
                DataObject DataObj = this.GetNewDataObject();
                XmlServerResponseParser.ParseValues(DataObj, Item);
                ret.Add(DataObj);
            }

            return ret;
        }

        /// <summary>
        /// Wraps the object in a one-element batch and returns the first object from the response,
        /// or null when the response holds none.
        /// </summary>
        public virtual DataObject Create(DataObject DataObj)
        {
            List<DataObject> DOs = new List<DataObject>();
            DOs.Add(DataObj);
            DataObject[] res = Create(DOs);

            if (res == null)
                return null;
            if (res.Length == 0)
                return null;

            return res[0];
        }

        public DataObject[] Create(List<DataObject> AL)
        {
            return Create(AL.ToArray());
        }

        /// <summary>
        /// Passes false as the binary flag regardless of UseBinaryProtocol. The cache is evicted
        /// for the input objects' key values only after the request returns, and the objects in the
        /// response are returned, not the inputs.
        /// </summary>
        public virtual DataObject[] Create(DataObject[] AL)
        {
            XmlDocument XML = GetCreateCommand().BuildXML(AL);

            RequestContext context = new RequestContext(GetNewDataObject(), false);
            IServerResponseParser response = null;
            response = Statics.TMCRequest.DoRequest(XML, context);
            DataObject[] NewValuesForObject = response.DataObjects;

            ClearSimpleCache(AL);

            return NewValuesForObject;

        }

        /// <summary>
        /// Any non-null response counts as success: the object's key is evicted and the same object
        /// returned. A null response returns null and leaves the cache alone.
        /// </summary>
        public virtual DataObject Remove(ref DataObject DataObj)
        {
            XmlDocument XML = GetRemoveCommand().BuildXML(DataObj);
            XmlDocument XMLDoc = Statics.TMCRequest.DoRequest(XML);

            if (XMLDoc != null)
            {
                ClearSimpleCache(DataObj);
                return DataObj;
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// ParseResult never returns null, so any non-null response evicts the key and returns the
        /// passed object; a null response returns null.
        /// </summary>
        public virtual DataObject Update(ref DataObject DataObj)

        {
            XmlDocument XML = GetUpdateCommand().BuildXML(DataObj);
            XmlDocument ResponseXML = Statics.TMCRequest.DoRequest(XML);

            if (ResponseXML != null)
            {
                if (ParseResult(ResponseXML) != null)
                {
                    ClearSimpleCache(DataObj);
                    return DataObj;
                }
            }

            DataObject DO = this.GetNewDataObject();
            DO.UniqueKey = DataObj.UniqueKey;

            return null;
        }

        /// <summary>
        /// Always goes to the server, bypassing the cache; GetData calls this to fill it.
        /// </summary>
        public virtual DataObject[] Find(DataObject Criteria)
        {
            XmlDocument XML = GetFindCommand().BuildXML(Criteria);

            RequestContext context = new RequestContext(GetNewDataObject(), UseBinaryProtocol);
            IServerResponseParser parser = Statics.TMCRequest.DoRequest(XML, context);
            return parser.DataObjects;
        }

        /// <summary>
        /// Finds every element with the object's entity tag and parses each into a new instance of
        /// the same runtime type, since each instance is created from the previous one. A debug
        /// line is written at indexes 1001, 2002 and so on.
        /// </summary>
        protected DataObject[] ParseResultToObjects(XmlDocument XML, DataObject DataObj)
        {
            List<DataObject> DOs = new List<DataObject>();
            if (XML == null)
                return DOs.ToArray();

            XmlNodeList XNL = XML.GetElementsByTagName(DataObj.EntityTag());
            if (XNL.Count == 0)
                return DOs.ToArray();

            long TotalElapsed = 0;
            for (int i = 0; i <= XNL.Count - 1; i++)
            {
                DateTime StartTime = DateTime.Now;
                DataObj = DataObj.GetNewInstance();
                XmlServerResponseParser.ParseValues(DataObj, XNL.Item(i));
                TotalElapsed = (long)DateTime.Now.Subtract(StartTime).TotalMilliseconds;
                if ((i % 1001 == 0 && i != 0))
                {
                    log.Debug("Elapsed time (" + DataObj.GetType().Name + "): " + TotalElapsed + " ms. for " + i + " items. Avg: " + TotalElapsed / (long)i);
                }

                DOs.Add(DataObj);
            }

            return DOs.ToArray();

        }
        /// <summary>
        /// Merges the criteria of all the list's filters into one criteria object, queries the
        /// server directly, and records only the number of matches on the list.
        /// </summary>
        public void RefreshDataList(DataList DataList)
        {
            DataList.FilterData();
            DataObject Criteria = this.GetNewCriteriaDataObject();

            foreach (DataFilter Filter in DataList.Filters)
                Filter.SetCriteriaValues(ref Criteria);

            object Result = this.Find(Criteria);

            DataList.RemainingRecords = ((DataObject[])Result).Length;
        }

        /// <summary>
        /// Builds a throwaway object carrying only the key field, so ClearSimpleCache can read the
        /// key value from it as it does from real objects.
        /// </summary>
        public void ClearCache(object Key)
        {
            DataObject DO = GetNewDataObject();
            
            DO.SetItem(GetSimpleKey(), Key.ToString());

            ClearSimpleCache(DO);
        }

        /// <summary>
        /// Removes duplicates first, so the out-of-sync event fires at most once per distinct key.
        /// </summary>
        public void ClearCache(List<string> Keys)
        {
            if (Keys.Count == 0)
                return;

            //Guard against big list vs. small when doing Contains check.
            ArrayList AL = new ArrayList();
            foreach (object Item in Keys)
            {
                if (!AL.Contains(Item))
                {
                    AL.Add(Item.ToString());
                }
            }

            foreach (string s in AL)
            {
                this.ClearCache(s);
            }
        }

        /// <summary>
        /// Copies the keys into a new list first, because each ClearCache(string) call removes from
        /// the dictionary, and removing while enumerating its Keys would throw.
        /// </summary>
        public override void ClearCache()
        {
            ClearCache(new List<string>(Cache.Keys));
        }

        /// <summary>
        /// Counts cached keys, not the data objects stored under them.
        /// </summary>
        public override int Count
        {
            get
            {
                return Cache.Count;
            }
        }
    }
}
