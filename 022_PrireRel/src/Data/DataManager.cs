/*
 * Keeps a client-side cache of one entity type's data objects and exchanges XML requests with a
 * server through Statics.TMCRequest to create, find, update and remove them. Subclasses supply the
 * command builders and fresh object instances. Server results are merged into DC, keyed by
 * UniqueKey with a per-entry stamp, by CacheCreate, and deletions are applied by CacheRemove, both
 * under lockIdent and both raising CacheDataChanged. Find also records answered criteria in
 * CritCache under critLockIdent, so a later criteria that one of them supersedes skips the server
 * until the timeout elapses. Data lists, lookup by id and filling WinForms list controls are built
 * on top of Find.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;
using System.Xml;
using System.Xml.XPath;
using log4net;
using NullableTypes;
using PrireRel.Data.ServerInterface;
using PrireRel.Data.XMLCommands;
using PrireRel.Framework;
using PrireRel.Framework.Exceptions;
using PrireRel.Data.Filters;
using PrireRel.Data.Interfaces;

namespace PrireRel.Data
{
    /// <summary>
    /// Abstract class that defines a datamanager. A data manager is responsible for handling 
    /// data objects, including create/remove/update and find (retreive)
    /// </summary>
    public abstract class DataManager : DataManagerBase
    {
        /// <summary>
        /// One logger shared by every manager, named after DataManager rather than the subclass;
        /// the lock and filter messages add GetType().Name where the concrete manager matters.
        /// </summary>
        private static ILog log =
            LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        #region abstract methods
        /// <summary>
        /// Subclasses supply one command builder per server operation; every request method calls
        /// the matching getter again before building its XML.
        /// </summary>
        protected abstract CreateCommand GetCreateCommand();
        protected abstract FindCommand GetFindCommand();
        protected abstract RemoveCommand GetRemoveCommand();
        protected abstract UpdateCommand GetUpdateCommand();
        /// <summary>
        /// GetNewCriteriaDataObject gives the empty criteria that Find uses when none is passed and
        /// that filters fill in; GetNewDataObject gives the prototype used for entity tags, key
        /// tags, request contexts and parsing.
        /// </summary>
        protected abstract DataObject GetNewCriteriaDataObject();
        protected abstract DataObject GetNewDataObject();

        /// <summary>
        /// Both wrappers expose the protected factory, internal for the populate helpers in this
        /// assembly and public for outside callers; each call yields whatever new object the
        /// subclass returns.
        /// </summary>
        internal DataObject GetNewDataObjectInternal()
        {
            return GetNewDataObject();
        }

        public DataObject GetNewDataObjectPublic()
        {
            return GetNewDataObject();
        }
        #endregion

        /// <summary>
        /// Object cache keyed by UniqueKey; each CacheHeader pairs the cached object with the
        /// server stamp (LastChecked) it was last validated against, where 0 means no valid stamp.
        /// It is written only inside CacheCreate and CacheRemove, under lockIdent.
        /// </summary>
        protected Dictionary<string, CacheHeader> DC = new Dictionary<string, CacheHeader>();
        protected DataServer DS = new DataServer();
        
        /// <summary>
        /// Time of the last Find whose criteria were cached; starting at 1970 makes the first
        /// IsTimedOut check see a very long gap.
        /// </summary>
        private DateTime lastFindTime = new DateTime(1970, 01, 01);
        /// <summary>
        /// Criteria already answered by complete server fetches, held as ICriteriaComparison
        /// entries; guarded by critLockIdent and cleared on timeout, by ClearCriteriaCache and by
        /// ClearCache.
        /// </summary>
        protected ArrayList CritCache = new ArrayList();
        
        /// <summary>
        /// Two separate locks: critLockIdent guards CritCache and lockIdent guards DC. Both are
        /// public, so code outside the manager can hold them too.
        /// </summary>
        public ReaderWriterLock critLockIdent = new ReaderWriterLock();
        public ReaderWriterLock lockIdent = new ReaderWriterLock();
        /// <summary>
        /// When true, Find sends the plain XML request and parses the response itself through
        /// ParseResult; that path is the only one that honours a partialResultSet element.
        /// </summary>
        public bool useOldSchool = false;

        public DataManager()
        { }
        #region public methods
        /// <summary>
        /// Builds a throwaway object on each call just to read its XML element name.
        /// </summary>
        protected string GetEntityTag()
        {
            return GetNewDataObject().EntityTag();
        }

        /// <summary>
        /// Forgets only which queries were answered; cached objects in DC stay, so the next Find
        /// for any criteria goes back to the server.
        /// </summary>
        public void ClearCriteriaCache()
        {
            getCritMutex("Clear criteria cache", true);
            try
            {
                CritCache.Clear();
            }
            finally
            {
                releaseCritMutex("Clear criteria cache", true);
            }
        }

        /// <summary>
        /// Wraps the single object in an array and defers to the array overload.
        /// </summary>
        public void ResetCacheTimeStamp(DataObject DataObj)
        {
            ArrayList a = new ArrayList();
            a.Add(DataObj);
            ResetCacheTimeStamp((DataObject[])a.ToArray(typeof(DataObject)));
        }

        /// <summary>
        /// Setting LastChecked to 0 makes the next CacheCreate for this key replace its items
        /// whatever stamp the server sends, since a 0 stamp always replaces and any non-zero stamp
        /// differs from 0. Keys not present in DC are skipped without error.
        /// </summary>
        public void ResetCacheTimeStamp(DataObject[] DataObjects)
        {
            foreach (DataObject DataObj in DataObjects)
            {
                if (DC.ContainsKey(DataObj.UniqueKey))
                {
                    CacheHeader ch = DC[DataObj.UniqueKey];
                    ch.LastChecked = 0;
                }
            }
        }

        /// <summary>
        /// Number of cached objects, including entries whose stamps were reset by ClearCache.
        /// </summary>
        public override int Count
        {
            get { return DC.Count; }
        }

        /// <summary>
        /// Takes critLockIdent only when this thread lacks a sufficient lock: a write request
        /// upgrades a held reader lock or acquires the writer lock, and a read request is satisfied
        /// by either lock already held. Each wait is bounded at 60000 ms, and the check after it
        /// throws a plain Exception naming s and the manager. Because of [Optional], a call without
        /// forWriting asks for reading.
        /// </summary>
        private void getCritMutex(string s, [Optional]bool forWriting)
        {
            if (forWriting)
            {
                if (!critLockIdent.IsWriterLockHeld)
                {
                    if (critLockIdent.IsReaderLockHeld)
                    {
                        critLockIdent.UpgradeToWriterLock(60000);
                    }
                    else
                    {
                        critLockIdent.AcquireWriterLock(60000);
                    }
                    if (!critLockIdent.IsWriterLockHeld)
                    {
                        throw new Exception("Unable to aquire criteria write-lock for " + s + " on manager " + GetType().Name);
                    }
                }
            }
            else
            {
                if (!(critLockIdent.IsReaderLockHeld || critLockIdent.IsWriterLockHeld))
                {
                    critLockIdent.AcquireReaderLock(60000);
                    if (!critLockIdent.IsReaderLockHeld)
                    {
                        throw new Exception("Unable to aquire criteria read-lock for " + s + " on manager " + GetType().Name);
                    }
                }
            }
        }

        /// <summary>
        /// Releases whatever this thread holds on critLockIdent, the writer lock first and then any
        /// reader lock still held; s and forWriting are not read, so both kinds of call behave the
        /// same.
        /// </summary>
        private void releaseCritMutex(string s, [Optional]bool forWriting)
        {
            if (critLockIdent.IsWriterLockHeld)
            {
                critLockIdent.ReleaseWriterLock();
            }
            if (critLockIdent.IsReaderLockHeld)
            {
                critLockIdent.ReleaseReaderLock();
            }
        }

        /// <summary>
        /// Same acquisition scheme as getCritMutex, applied to lockIdent, which guards DC.
        /// </summary>
        private void getMutex(string s, [Optional]bool forWriting)
        {
            if (forWriting)
            {
                if (!lockIdent.IsWriterLockHeld)
                {
                    if (lockIdent.IsReaderLockHeld)
                    {
                        lockIdent.UpgradeToWriterLock(60000);
                    }
                    else
                    {
                        lockIdent.AcquireWriterLock(60000);
                    }
                    if (!lockIdent.IsWriterLockHeld)
                    {
                        throw new Exception("Unable to aquire write-lock for " + s + " on manager " + GetType().Name);
                    }
                }
            }
            else
            {
                if (!(lockIdent.IsReaderLockHeld || lockIdent.IsWriterLockHeld))
                {
                    lockIdent.AcquireReaderLock(60000);
                    if (!lockIdent.IsReaderLockHeld)
                    {
                        throw new Exception("Unable to aquire read-lock for " + s + " on manager " + GetType().Name);
                    }
                }
            }
        }

        /// <summary>
        /// Releases one kind of lock only: the writer lock if held, otherwise the reader lock.
        /// </summary>
        private void releaseMutex(string s, [Optional]bool forWriting)
        {
            if (lockIdent.IsWriterLockHeld)
            {
                lockIdent.ReleaseWriterLock();
            }
            else if (lockIdent.IsReaderLockHeld)
            {
                lockIdent.ReleaseReaderLock();
            }
        }

        /// <summary>
        /// Handles a raw XML response for the old-style Find path: it applies removedIds, reads the
        /// comma-separated validSince stamps, builds one object per entity element and hands
        /// objects and stamps to CacheCreate, which pairs them by position. Returns the parsed
        /// objects, or null for a null document or when no entity element is found.
        /// </summary>
        protected DataObject[] ParseResult(XmlDocument XML)
        {
            if (XML != null)
            {
                string[] removedIds;
                string removedIdsStr;
                // removedIds holds a comma-separated key list; for example "4,9" removes keys "4"
                // and "9" from DC before any new data is merged.
                XmlNode removedIdsNode = XML.SelectSingleNode("//removedIds");
                if (removedIdsNode != null)
                {
                    removedIdsStr = removedIdsNode.InnerText;
                    if (!removedIdsStr.Equals(""))
                    {
                        removedIds = removedIdsStr.Split(",".ToCharArray());
                        CacheRemove(removedIds);
                    }
                }

                string[] validSinceArray = null;
                XmlNode validSince = null;
                // Stamps are matched to entity elements by order, so the third element found gets
                // the third stamp.
                validSince = XML.SelectSingleNode("//validSince");

                if (validSince != null)
                {
                    string validSinceStr = validSince.InnerText;
                    validSinceArray = validSinceStr.Split(",".ToCharArray());
                }

                DataObject data;
                // The node variable is reused to walk entity elements: it starts at the first
                // element named by the entity tag anywhere in the document and then steps through
                // that element's following siblings with the same name, passing over siblings with
                // other names.
                removedIdsNode = XML.SelectSingleNode("//" + GetEntityTag());

                List<DataObject> dataList = new List<DataObject>();

                while (removedIdsNode != null)
                {
                    data = GetNewDataObject();

                    XmlServerResponseParser.ParseValues(data, removedIdsNode);
                    dataList.Add(data);

                    removedIdsNode = removedIdsNode.NextSibling;
                    while ((removedIdsNode != null) && (removedIdsNode.Name != GetEntityTag()))
                    {
                        removedIdsNode = removedIdsNode.NextSibling;
                    }
                }
                // Without a validSince node, stamps of "0" are built so every parsed object is
                // stored or replaced unconditionally; the loop runs from 0 to Count inclusive, so
                // 3 objects produce 4 zeros and CacheCreate reads the first 3.
                if (validSince == null)
                {
                    List<string> zeros = new List<string>();
                    for (int x = 0; x <= dataList.Count; x++)
                    {
                        zeros.Add("0");
                    }

                    validSinceArray = zeros.ToArray();
                }


                // No parsed objects gives null rather than an empty array, and CacheCreate is not
                // called.
                if (dataList.Count > 0)
                {
                    CacheCreate(validSinceArray, dataList.ToArray());
                    return dataList.ToArray();
                }
                else
                {
                    return null;
                }

            }
            else return null;
        }

        #region Create/Remove/Update
        /// <summary>
        /// Creates a datatype on the server
        /// </summary>
        /// <param name="dt">Datatype to create</param>
        /// <returns>The created datatype on succes, otherwise null</returns>
        public virtual DataObject Create(DataObject DataObj)
        {
            // Returns the first object the server sends back, or null when it returns none.
            List<DataObject> dataObjectList = new List<DataObject>();
            dataObjectList.Add(DataObj);
            DataObject[] retval = Create(dataObjectList);
            if (retval == null)
            {
                return null;
            }
            else if (retval.Length == 0)
            {
                return null;
            }
            else return retval[0];
        }

        /// <summary>
        /// Creates a datatype on the server
        /// </summary>
        /// <param name="AL">Arraylist with datatypes to create</param>
        /// <returns>Datatype[] with the created datatypes</returns>
        public virtual DataObject[] Create(List<DataObject> AL)
        {
            // Converts the list to an array for the array overload.
            return Create(AL.ToArray());
        }

        /// <summary>
        /// Creates a datatype on the server
        /// </summary>
        /// <param name="DT">Datatype to create</param>
        /// <returns>The created datatype on succes, otherwise null</returns>
        public virtual DataObject[] Create(DataObject[] AL)
        {
            // Sends one create request for all objects, then caches the objects the server returns
            // rather than the ones passed in, and raises DataObjectCreated once per returned
            // object after caching. The returned array is the parser's, not the argument.
            XmlDocument requestXML = GetCreateCommand().BuildXML(AL);
            RequestContext ctx = new RequestContext(GetNewDataObject(), UseBinaryProtocol);
            IServerResponseParser parser = null;
            parser = Statics.TMCRequest.DoRequest(requestXML, ctx);

            string[] validSince;
            // CachedIds supplies one stamp per returned object; when it is absent each object gets
            // "0", which forces it into the cache.
            if (parser.CachedIds != null)
            {
                validSince = parser.CachedIds;
            }
            else
            {
                validSince = new string[parser.DataObjects.Length];
                for (int i = 0; i < parser.DataObjects.Length; i++)
                {
                    validSince[i] = "0";
                }
            }

            if (parser.DataObjects.Length > 0)
            {
                // A stamp list whose length differs from the object list aborts before anything is
                // cached, since CacheCreate pairs stamps and objects by index.
                if (parser.DataObjects.Length != validSince.Length)
                {
                    log.Fatal("Uneven number of entries in object list and cache info list : " + parser.DataObjects.Length + "  -  " + parser.CachedIds.Length);
                    throw new ArgumentException("Uneven number of entries in object list and cache info from server. Aborting fetch");
                }
                DataObject[] data = parser.DataObjects;
                CacheCreate(validSince, data);
                foreach (DataObject item in data)
                {
                    OnDataObjectCreated(new DataObjectCreatedEventArgs(item));
                }
            }

            return parser.DataObjects;
        }

        /// <summary>
        /// Removes a datatype on the server
        /// </summary>
        /// <param name="dt">Datatype to remove</param>
        /// <returns>The removed datatype on succes, otherwise null</returns>
        public virtual DataObject Remove(DataObject DataObj)
        {
            // The key is dropped from DC after the request returns, whatever the response holds,
            // and the object's own REMOVE change event fires before the manager's
            // DataObjectRemoved. If DoRequest throws, neither the cache nor the events are
            // touched.
            XmlDocument requestXML = GetRemoveCommand().BuildXML(DataObj);
            IServerRequestContext ctx = new RequestContext(GetNewDataObject(), UseBinaryProtocol);
            IServerResponseParser parser = null;
            parser = Statics.TMCRequest.DoRequest(requestXML, ctx);

            string[] keys = { DataObj.UniqueKey };
            CacheRemove(keys);

            DataObj.OnDataObjectChanged(new DataObjectChangedEventArgs(DataObjectChangedTypes.REMOVE));
            OnDataObjectRemoved(new DataObjectRemovedEventArgs(DataObj));

            return DataObj;
        }

        /// <summary>
        /// Updates a datatype on the server
        /// </summary>
        /// <param name="dt">Datatype to update</param>
        /// <returns>The updated datatype on succes, otherwise null</returns>
        public virtual DataObject Update(DataObject DataObj)
        {
            // When a parser comes back, the server's copies are cached, then the passed object's
            // UPDATE change and DataObjectUpdated, carrying the object and its OriginalDataObject,
            // are raised, and the passed object itself is returned.
            XmlDocument requestXML = GetUpdateCommand().BuildXML(DataObj);
            IServerRequestContext ctx = new RequestContext(GetNewDataObject(), UseBinaryProtocol);
            IServerResponseParser parser = null;
            parser = Statics.TMCRequest.DoRequest(requestXML, ctx);

            if (parser != null)
            {
                string[] validSince;
                if (parser.CachedIds != null)
                {
                    validSince = parser.CachedIds;
                }
                else
                {
                    validSince = new string[parser.DataObjects.Length];
                    for (int i = 0; i < parser.DataObjects.Length; i++) validSince[i] = "0";
                }

                if (parser.DataObjects.Length > 0)
                {
                    if (parser.DataObjects.Length != validSince.Length)
                    {
                        log.Fatal("Uneven number of entries in object list and cache info list : " + parser.DataObjects.Length + "  -  " + parser.CachedIds.Length);
                        throw new ArgumentException("Uneven number of entries in object list and cache info from server. Aborting fetch");
                    }

                    // Returned objects whose keys are already cached have their items copied into
                    // the cached instance, so references held elsewhere see the updated values.
                    CacheCreate(validSince, parser.DataObjects);
                }
                DataObj.OnDataObjectChanged(new DataObjectChangedEventArgs(DataObjectChangedTypes.UPDATE));
                OnDataObjectUpdated(new DataObjectUpdatedEventArgs(DataObj, DataObj.OriginalDataObject));
                return DataObj;
            }
            else
            {
                // With no parser, a criteria object carrying only the UniqueKey is sent through
                // Find so the cached copy is re-read, and null is returned; Find may skip the
                // request if a cached criteria supersedes this one.
                DataObject newDataObj = GetNewDataObject();
                newDataObj.UniqueKey = DataObj.UniqueKey;
                Find(newDataObj, null);
                return null;
            }
        }
        #endregion

        /// <summary>
        /// Loads objects matching Criteria into DC and returns how many objects a partial result
        /// reported missing, or 0. It clears CritCache once the timeout has elapsed, skips the
        /// server when a cached criteria supersedes the new one, and otherwise sends the find with
        /// ExistingCacheHeaders so the server can compare stamps. The objects themselves are not
        /// returned; callers read them from DC.
        /// </summary>
        protected virtual int Find(DataObject Criteria, CacheHeader[] ExistingCacheHeaders)
        {
            if (IsTimedOut())
            {
                getCritMutex("Find - Step 1", true);
                try
                {
                    CritCache.Clear();
                }
                finally
                {
                    releaseCritMutex("Find - Step 1", true);
                }
            }

            // A null Criteria is replaced by the subclass's empty criteria object, and that object
            // is what gets cached afterwards.
            if (Criteria == null)
            {
                Criteria = GetNewCriteriaDataObject();
            }
            // A read lock is enough here, so several finds may scan CritCache at once; if any
            // entry's Superseeds returns true for the new criteria, the data is taken as already
            // in DC and 0 is returned without a request.
            getCritMutex("Find - Step 2");
            try
            {
                foreach (ICriteriaComparison item in CritCache)
                {
                    if (item.Superseeds(Criteria))
                    {
                        return 0;
                    }
                }
            }
            finally
            {
                releaseCritMutex("Find - Step 2");
            }

            XmlDocument requestXML = GetFindCommand().BuildXML(Criteria, ExistingCacheHeaders);
            bool fullResultSet = true;
            int numberOfMissing = 0;
            // Default path: the response parser yields objects, stamps and removed keys, all
            // applied by CacheCreate; this path never marks a result as partial, so its criteria
            // are always cached.
            if (!useOldSchool)
            {
                IServerRequestContext ctx = new RequestContext(GetNewDataObject(), UseBinaryProtocol);
                IServerResponseParser parser = null;
                parser = Statics.TMCRequest.DoRequest(requestXML, ctx);
                CacheCreate(parser);
            }
            else
            {
                XmlDocument responseXML = Statics.TMCRequest.DoRequest(requestXML);
                ParseResult(responseXML);

                // A partialResultSet element carries the number of missing objects; when its text
                // converts to an integer the result counts as partial and its criteria are not
                // cached, while text that fails to convert leaves the result treated as full with
                // 0 missing.
                XmlNode partialResultSetNode = responseXML.SelectSingleNode("//partialResultSet");


                // If the results are paged or artificially amputeded in any way, 
                // we don't want to update the query cache..
                if (partialResultSetNode != null)
                {
                    try
                    {
                        numberOfMissing = Convert.ToInt32(partialResultSetNode.InnerText);
                        fullResultSet = false;
                    }
                    catch { }
                }
            }

            // only cache full resultsets
            if (fullResultSet)
            {
                // The timeout window restarts only when a full result is cached.
                lastFindTime = DateTime.Now;

                bool bAddedAsComparison = false;

                //Saving the criteria in CritCache
                for (int i = 0; i <= ((Criteria.GetType().GetInterfaces().Length) - 1); i++)
                {
                    if (Criteria.GetType().GetInterfaces()[i] == typeof(ICriteriaComparison))
                    {
                        getCritMutex("Find - updating criteria cache", true);
                        try
                        {
                            CritCache.Add(Criteria);
                            bAddedAsComparison = true;
                        }
                        finally
                        {
                            releaseCritMutex("Find - updating criteria cache", true);
                        }
                    }
                }

                if (!bAddedAsComparison)
                {
                    getCritMutex("Find - updating criteria cache (2)", true);
                    try
                    {
                        CritCache.Add(new GenericCriteriaComparison(Criteria));
                    }
                    finally
                    {
                        releaseCritMutex("Find - updating criteria cache (2)", true);
                    }
                }
            }
            // 0 unless the old-style path read a partialResultSet count.
            return numberOfMissing;
        }


        /// <summary>
        /// This functions searches and filters on the server
        /// </summary>
        /// <param name="df">Filtered on serverside</param>
        /// <param name="criteria">criteria in additon to whats in the DataFilter</param>
        /// <returns></returns>
        public DataObject[] FindWithServerFiltering(DataFilter df, DataObject criteria)
        {
            // A null filter becomes an empty filter list.
            DataFilterList dfl = new DataFilterList();
            if (df != null)
            {
                dfl.Add(df);
            }
            return this.FindWithServerFiltering(dfl, criteria);
        }

        /// <summary>
        /// With no criteria items the whole filtered list is served through GetDataList and the
        /// cached Find path. Otherwise the filters' values are merged into criteria and a direct
        /// request is sent, which neither reads nor writes CritCache; objects already current in DC
        /// are expected here, so the CacheCreate warning is suppressed. The returned array is the
        /// parser's, so keys already cached come back as new instances rather than the cached ones.
        /// </summary>
        public DataObject[] FindWithServerFiltering(DataFilterList dfl, DataObject criteria)
        {
            // If no criteria is present, we want to return the entire result set
            if (criteria.Items.Count == 0)
            {
                return GetDataList(dfl).ToArray();
            }
            if (dfl != null)
            {
                FillCriteriaFromFilters(criteria, dfl);
            }
            XmlDocument requestXML = GetFindCommand().BuildXML(criteria, null);
            IServerRequestContext ctx = new RequestContext(GetNewDataObject(), UseBinaryProtocol);

            IServerResponseParser parser = Statics.TMCRequest.DoRequest(requestXML, ctx);
            CacheCreate(parser, true);

            return parser.DataObjects;
        }


        /// <summary>
        /// This functions searches and filters on the server
        /// </summary>
        /// <param name="criteria">Criteria for the serversearch</param>
        /// <returns>DataObject[array] with found data objects</returns>
        public DataObject[] FindWithServerFiltering(DataObject criteria)
        {
            // If no criteria is present, we want to return the entire result set
            if (criteria.Items.Count == 0)
            {
                // Empty criteria falls back to the unfiltered list. Unlike the filter-list
                // overload, this one logs the warning about objects that were already current in
                // DC.
                return GetDataList().ToArray();
            }
            XmlDocument requestXML = GetFindCommand().BuildXML(criteria, null);
            IServerRequestContext ctx = new RequestContext(GetNewDataObject(), UseBinaryProtocol);
            IServerResponseParser parser = Statics.TMCRequest.DoRequest(requestXML, ctx);

            CacheCreate(parser);

            return parser.DataObjects;
        }

        /// <summary>
        /// Keeps filter warnings on.
        /// </summary>
        private void CacheCreate(IServerResponseParser parser)
        {
            CacheCreate(parser, false);
        }

        /// <summary>
        /// Turns a response parser into cache changes: stamps come from CachedIds or default to
        /// "0", object and stamp counts must match, objects are merged, then RemovedIds are
        /// dropped. Merging runs before removal, so a key present in both lists ends up removed.
        /// </summary>
        private void CacheCreate(IServerResponseParser parser, bool ignoreFilterWarnings)
        {
            string[] lastChangedTimestamps;
            if (parser.CachedIds != null)
            {
                lastChangedTimestamps = parser.CachedIds;
            }
            else
            {
                lastChangedTimestamps = new string[parser.DataObjects.Length];
                for (int i = 0; i < parser.DataObjects.Length; i++) lastChangedTimestamps[i] = "0";
            }
            if (parser.DataObjects.Length > 0)
            {
                if (parser.DataObjects.Length != lastChangedTimestamps.Length)
                {
                    log.Fatal("Uneven number of entries in object list and cache info list : " + parser.DataObjects.Length + "  -  " + parser.CachedIds.Length);
                    throw new ArgumentException("Uneven number of entries in object list and cache info from server. Aborting fetch");
                }
                CacheCreate(lastChangedTimestamps, parser.DataObjects, ignoreFilterWarnings);
            }
            if (parser.RemovedIds != null)
            {
                if (parser.RemovedIds.Length > 0)
                {
                    string[] removedIds = parser.RemovedIds;
                    CacheRemove(removedIds);
                }
            }
        }

        /// <summary>
        /// Same steps as the default Find path, except that it always requests the binary protocol,
        /// logs the request XML before rethrowing a request failure, reads CachedIds with no zero
        /// defaults, and never updates CritCache or lastFindTime.
        /// </summary>
        protected virtual void FindNEWNOTUSEDANYMORE(DataObject Criteria, CacheHeader[] ExistingCacheHeaders)
        {
            TimeSpan t = DateTime.Now.Subtract(lastFindTime);
            if (Math.Floor(t.TotalMilliseconds) >= GetTimeOutValue())
            {
                getCritMutex("Find - Step 1", true);
                try
                {
                    CritCache.Clear();
                }
                finally
                {
                    releaseCritMutex("Find - Step 1", true);
                }
            }

            if (Criteria == null)
            {
                Criteria = GetNewCriteriaDataObject();
            }
            getCritMutex("Find - Step 2");
            try
            {
                foreach (ICriteriaComparison item in CritCache)
                {
                    if (item.Superseeds(Criteria))
                    {
                        return;
                    }
                }
            }
            finally
            {
                releaseCritMutex("Find - Step 2");
            }
            XmlDocument requestXML = GetFindCommand().BuildXML(Criteria, ExistingCacheHeaders);
            
            RequestContext ctx = new RequestContext(GetNewDataObject(), true);
            IServerResponseParser parser = null;
            try
            {
                parser = Statics.TMCRequest.DoRequest(requestXML, ctx);
            }
            catch (Exception e)
            {
                log.Error("DoRequest Error : " + requestXML.InnerXml, e);
                throw;
            }
            string[] validSince = parser.CachedIds;

            if (parser.DataObjects.Length > 0)
            {
                if (parser.CachedIds.Length != parser.DataObjects.Length)
                {
                    log.Debug("#######");
                }
                CacheCreate(validSince, parser.DataObjects);
            }
            if (parser.RemovedIds != null)
            {
                if (parser.RemovedIds.Length > 0)
                {
                    string[] removedIds = parser.RemovedIds;
                    CacheRemove(removedIds);
                }
            }


        }

        /// <summary>
        /// Parses every element named by the entity tag, at any depth in the document, into fresh
        /// instances from DataObj.GetNewInstance without touching any cache. Returns null for a
        /// null document or no matches, never an empty list.
        /// </summary>
        public static ArrayList ParseResultToObjects(XmlDocument XML, DataObject DataObj)
        {
            ArrayList al = new ArrayList();
            if (XML == null)
                return null;

            XmlNodeList nl = XML.GetElementsByTagName(DataObj.EntityTag());

            if (nl.Count == 0)
                return null;

            for (int i = 0; i <= nl.Count - 1; i++)
            {
                DataObj = DataObj.GetNewInstance();
                XmlServerResponseParser.ParseValues(DataObj, nl.Item(i));
                al.Add(DataObj);
            }
            return al;
        }

        /// <summary>
        /// T needs a public parameterless constructor because Activator.CreateInstance builds the
        /// prototype, and GetNewInstance must return a T for the casts to hold; null and no-match
        /// cases behave as in the non-generic overload.
        /// </summary>
        public static List<T> ParseResultToObjects<T>(XmlDocument XML) where T:DataObject
        {
            List<T> al = new List<T>();
            if (XML == null)
                return null;

            T dataObj = (T)Activator.CreateInstance(typeof(T));

            XmlNodeList nl = XML.GetElementsByTagName(dataObj.EntityTag());

            if (nl.Count == 0)
                return null;

            for (int i = 0; i <= nl.Count - 1; i++)
            {
                T dataObj2 = (T)dataObj.GetNewInstance();
                XmlServerResponseParser.ParseValues(dataObj2, nl.Item(i));
                al.Add(dataObj2);
            }
            return al;
        }

        /// <summary>
        /// Refreshes the cache behind a datalist based on the filters of the datalist
        /// </summary>
        /// <param name="DataList">Datalist to refresh</param>
        public void RefreshDataList(DataList DataList)
        {
            // Filters the list first, then turns its filters into criteria and runs Find with the
            // cache headers of every key the list holds, so the server can compare their stamps.
            // Only FilterData, Filters and Keys of the list are used here.
            DataList.FilterData();
            DataObject Criteria = GetNewCriteriaDataObject();
            if (DataList.Filters != null)
            {
                FillCriteriaFromFilters(Criteria, DataList.Filters);
            }
            this.Find(Criteria, this.GetCacheHeaders(DataList));
        }

        // Locates all the filters in FilterList, and populates the criteria object with the values.
        // The caller is responsible for ensuring that the criteria object has the correct subset of criterias.
        private void FillCriteriaFromFilters(DataObject Criteria, DataFilterList dfl)
        {
            if (dfl != null)
            {
                foreach (DataFilter df in dfl)
                {
                    // A filter that adds no item is logged as a warning but its effect is kept; a
                    // filter that only overwrites an item already present also leaves the count
                    // unchanged, so it is reported the same way.
                    int originalCriteriaItemsCount = Criteria.Items.Count;
                    df.SetCriteriaValues(ref Criteria);
                    if (Criteria.Items.Count == originalCriteriaItemsCount)
                    {
                        log.Warn("Bad filter detected, " + df.GetType().Name + " did not implement SetCriteriaValues properly, make sure it matches IsIncluded.");
                    }
                }
            }
        }

        /// <summary>
        /// Gets a DataList from this manager
        /// </summary>
        /// <returns></returns>
        public DataList GetDataList()
        {
            // An empty filter list stands for all objects.
            return GetDataList(new DataFilterList());
        }

        /// <summary>
        /// Gets a DataList from this manager
        /// </summary>
        /// <param name="Filter"></param>
        /// <returns></returns>
        public virtual DataList GetDataList(DataFilter Filter)
        {
            // Wraps the single filter in a list for the list overload.
            DataFilterList dfl = new DataFilterList();
            dfl.Add(Filter);
            return GetDataList(dfl);
        }

        /// <summary>
        /// Gets a DataList from this manager
        /// </summary>
        /// <param name="Filters"></param>
        /// <returns></returns>
        public DataList GetDataList(DataFilterList Filters)
        {
            // The new list is loaded through RefreshDataList before it is returned, so every call
            // reaches Find, which may still be answered from CritCache.
            DataList retVal = new DataList(this, Filters);
            RefreshDataList(retVal);
            return retVal;
        }

        /// <summary>
        /// Every key the list holds must be in DC, since the dictionary indexer throws
        /// KeyNotFoundException otherwise; headers come back in the list's key order.
        /// </summary>
        protected CacheHeader[] GetCacheHeaders(DataList DL)
        {
            List<CacheHeader> retval = new List<CacheHeader>();
            CacheHeader ch;
            foreach (string key in DL.Keys)
            {
                ch = DC[key];
                retval.Add(ch);
            }

            return retval.ToArray();
        }

        public event EventHandler<CacheDataChangedEventArgs> CacheDataChanged;
        protected virtual void OnCacheDataChangedEvent(CacheDataChangedEventArgs e)
        {
            // Raised after each CacheCreate and after any CacheRemove that removed something,
            // always outside lockIdent.
            if (CacheDataChanged != null) CacheDataChanged(this, e);
        }

        private void CacheCreate(string[] LC, DataObject[] DataObjs)
        {
            // Keeps filter warnings on.
            CacheCreate(LC, DataObjs, false);
        }

        /// <summary>
        /// Merges objects into DC under the write lock, pairing DataObjs[i] with stamp LC[i]. A new
        /// key stores the incoming object itself; for an existing key the cached instance is kept
        /// and only its items are replaced. Every stored or replaced object is stamped and
        /// collected for one UPDATE CacheDataChanged event, raised after the lock is released even
        /// when nothing changed.
        /// </summary>
        private void CacheCreate(string[] LC, DataObject[] DataObjs, bool ignoreFilterWarnings)
        {
            bool bWarnIfObjectFound = true;
            int countAlreadyInCache = 0;
            if (DataObjs == null)
                return;
            if (DataObjs.Length == 0)
                return;

            List<DataObject> changedDataObjects = new List<DataObject>();
            int i = 0;
            getMutex("CacheCreate", true);
            try
            {
            foreach (DataObject DataObj in DataObjs)
            {
                // Int64.Parse throws on a blank or non-numeric stamp; objects earlier in this
                // batch stay merged, the finally block releases the lock and no event is raised.
                long validSince = Int64.Parse(LC[i]);
                // If the object is already present
                if (DC.ContainsKey(DataObj.UniqueKey))
                {
                    CacheHeader ch = DC[DataObj.UniqueKey];
                    // For a cached header with LastChecked 1200: an incoming stamp of 0 replaces
                    // the items and sets LastChecked to 0, 1300 replaces them and sets 1300, and
                    // 1200 leaves the object alone and counts it as already current.
                    if (validSince == 0)
                    {
                        ch.DataObject.ReplaceItems(DataObj.Items);
                        ch.DataObject.Stamp();
                        ch.LastChecked = validSince;
                        changedDataObjects.Add(ch.DataObject);
                    }
                    else
                    {
                        if (!ch.LastChecked.Equals(validSince))
                        {
                            ch.DataObject.ReplaceItems(DataObj.Items);
                            ch.DataObject.Stamp();
                            ch.LastChecked = validSince;
                            changedDataObjects.Add(ch.DataObject);
                        }
                        else
                        {
                            bWarnIfObjectFound = false;
                            countAlreadyInCache++;
                        }
                    }
                }
                else
                {
                    // The incoming object itself becomes the cached instance, so later merges for
                    // this key update it in place.
                    DC.Add(DataObj.UniqueKey, new CacheHeader(validSince, DataObj));
                    DataObj.Stamp();
                    changedDataObjects.Add(DataObj);
                }
                i++;
            }
            }
            finally
            {
                releaseMutex("CacheCreate", true);
            }

            // Any object arriving with an unchanged stamp means the request fetched data the cache
            // already had, which is logged unless the caller suppressed the warning.
            if (!bWarnIfObjectFound)
            {
                if (!ignoreFilterWarnings)
                {
                    log.Warn("Bad filter detected! The server returned " + DataObjs.Length.ToString() + " object(s), " + countAlreadyInCache + " were already up to date in the cache. (" + GetType().Name + ")");
                }
            }
            OnCacheDataChangedEvent(new CacheDataChangedEventArgs(CacheDataChangedEventArgs.ChangeTypes.UPDATE, changedDataObjects));
        }

        /// <summary>
        /// Drops each listed key found in DC under the write lock; unknown keys and headers without
        /// an object are skipped. A REMOVE CacheDataChanged event carrying the removed objects
        /// follows only when at least one was removed.
        /// </summary>
        public void CacheRemove(string[] Keys)
        {
            List<DataObject> changedDataObjects = new List<DataObject>();
            getMutex("CacheRemove", true);
            try
            {
            foreach (string key in Keys)
            {
                if (DC.ContainsKey(key))
                {
                    CacheHeader CH = DC[key];
                    DataObject DataObj = CH.DataObject;
                    if (DataObj != null)
                    {
                        changedDataObjects.Add(DataObj);
                        // Removes by the cached object's own UniqueKey rather than the key used
                        // for the lookup.
                        DC.Remove(DataObj.UniqueKey);
                    }
                }
            }
            }
            finally
            {
                releaseMutex("CacheRemove", true);
            }
            if (changedDataObjects.Count > 0)
            {
                OnCacheDataChangedEvent(new CacheDataChangedEventArgs(CacheDataChangedEventArgs.ChangeTypes.REMOVE, changedDataObjects));
            }
        }

        /// <summary>
        /// Example: with a timeout of 30000 and a last cached find 29999.6 ms ago, the floor is
        /// 29999, so this returns false; at 30000.2 ms it returns true. A timeout of 0 or less
        /// always counts as timed out.
        /// </summary>
        protected bool IsTimedOut()
        {
            TimeSpan t = DateTime.Now.Subtract(lastFindTime);
            return (Math.Floor(t.TotalMilliseconds) >= GetTimeOutValue());
        }

        /// <summary>
        /// Looks up one object by a single key-tag value; null, empty and composite-key types throw
        /// DefaultException. When the subclass enables it and a positive timeout has elapsed, the
        /// criteria cache is cleared and the whole list is fetched first, refreshing all cached
        /// objects in one request.
        /// </summary>
        public virtual DataObject GetObjectByID(string ID)
        {
            if (ID == null)
            {
                throw new DefaultException("GetObjectByID used with null.");
            }
            if (ID.Length == 0)
            {
                throw new DefaultException("GetObjectByID used with empty string.");
            }
            if (GetNewDataObject().KeyTags.Length > 1)
            {
                throw new DefaultException("You can not fetch object with more than one id with this function.");
            }
            if (EnableFetchAllOnCacheTimeoutForGetObjectByID() && GetTimeOutValue() > 0 && IsTimedOut())
            {
                getCritMutex("GetObjectByID", true);
                try
                {
                    CritCache.Clear();
                }
                finally
                {
                    releaseCritMutex("GetObjectByID", true);
                }
                GetDataList();

            }
            // The filter pairs KeyTags[0] with ID, for example key tag "id" with value "42", and
            // the first object of the filtered list is returned.
            return GetDataList(new SingleFieldFilter(GetNewDataObject().KeyTags[0], ID)).First;
        }
        /// <summary>
        /// ID must hold one value per key tag in KeyTags order; each pair becomes a
        /// SingleFieldFilter, all are applied together and the first matching object is returned.
        /// </summary>
        public virtual DataObject GetObjectByIDS(string[] ID)
        {
            if (GetNewDataObject().KeyTags.Length != ID.Length)
            {
                throw new DefaultException("ids and tag length does not match!");
            }
            DataFilterList filters = new DataFilterList();
            int i = 0;
            foreach (string id in GetNewDataObject().KeyTags)
            {
                filters.Add(new SingleFieldFilter(id, ID[i]));
                i++;
            }
            DataList dl = GetDataList(filters);
            return dl.First;
        }
        /// <summary>
        /// Reports empty when every cached header has stamp 0 and no criteria are cached, so right
        /// after ClearCache it returns true even though DC still holds objects.
        /// </summary>
        public bool IsCacheEmpty
        {
            get
            {
                foreach (CacheHeader cacheHeader in DC.Values)
                {
                    if (!cacheHeader.LastChecked.Equals(0)) return false;
                }
                if (CritCache.Count > 0)
                {
                    return false;
                }
                return true;
            }
        }

        /// <summary>
        /// Invalidates rather than empties: criteria are dropped and every header's stamp is reset
        /// to 0, but the objects stay in DC, so existing references and Count are unchanged and the
        /// next fetch replaces their items.
        /// </summary>
        public override void ClearCache()
        {
            ClearCriteriaCache();
            if (DC.Count == 0)
            {
                return;
            }
            ArrayList al = new ArrayList();
            foreach (CacheHeader ch in DC.Values)
            {
                al.Add(ch.DataObject);
            }
            ResetCacheTimeStamp((DataObject[])al.ToArray(typeof(DataObject)));
        }

        /// <summary>
        /// Unlike ClearCache this also discards the cached objects, by replacing DC with a new
        /// dictionary outside lockIdent.
        /// </summary>
        public void UnitTestClearCache()
        {
            ClearCache();
            DC = new Dictionary<string, CacheHeader>();
        }
        #endregion

        #region singleStatementOperations
        /// <summary>
        /// Allows you to do a arbitrary query against this datamanager.
        /// 
        /// The entity of the command must be the type understood by this datamanager!
        /// 
        /// Results are placed in the datacache.
        /// </summary>
        /// <param name="command"></param>
        /// <returns></returns>
        protected T[] DoRequest<T>(string command) where T : DataObject
        {
            // Builds the request XML with AbstractCommand and defers to the XML overload.
            return DoRequest<T>(new AbstractCommand().Build(command));
        }
        /// <summary>
        /// Allows you to do a arbitrary XML query against this datamanager.
        /// 
        /// The entity of the request must be the type understood by this datamanager!
        /// 
        /// Results are placed in the datacache.
        /// </summary>
        /// <param name="requestText"></param>
        /// <returns></returns>
        protected T[] DoRequest<T>(XmlDocument requestText) where T: DataObject
        {
            // The response goes through CacheCreate with filter warnings on, then each returned
            // object is cast to T; an object of another type throws InvalidCastException after the
            // whole response has been cached.
            IServerResponseParser parser = Statics.TMCRequest.DoRequest(requestText, new RequestContext(GetNewDataObject(), UseBinaryProtocol));
            CacheCreate(parser);

            List<T> ret = new List<T>();
            foreach (DataObject dataObj in parser.DataObjects)
            {
                T ourRet = (T)dataObj;
                ret.Add(ourRet);
            }
            return ret.ToArray();
        }
        #endregion

        #region Populate Functions
        /// <summary>
        /// Populates a ListControlBox (combobox/listbox) with the given data objects, 
        /// using UniqueKey as value.
        /// </summary>
        /// <param name="listControl">ListControlBox to populate</param>
        /// <param name="dataObjects">Data objects to show</param>
        /// <param name="displayProperty">Name of property for text</param>
        public void Populate(ListControl listControl, IEnumerable dataObjects, string displayProperty)
        {
            // These shorthands sort by the display property; those without wildCardDisplayText add
            // no extra entry.
            Populate(listControl, dataObjects, displayProperty, true, displayProperty, null, null);
        }

        public void Populate(ListControl listControl, IEnumerable dataObjects, string displayProperty, string wildCardDisplayText)
        {
            Populate(listControl, dataObjects, displayProperty, true, displayProperty, wildCardDisplayText, null);
        }

        public void Populate(ListControl listControl, IEnumerable dataObjects, string displayProperty, bool sort, string sortProperty)
        {
            Populate(listControl, dataObjects, displayProperty, sort, sortProperty, null, null);
        }

        public void Populate(ListControl listControl, IEnumerable dataObjects, string displayProperty, bool sort, string sortProperty, string wildCardDisplayText)
        {
            Populate(listControl, dataObjects, displayProperty, sort, sortProperty, wildCardDisplayText, null);
        }

        /// <summary>
        /// Copies the objects into an ArrayList, with null treated as empty, and hands them to
        /// Populator with UniqueKey as the value member. With wildCardDisplayText, an extra object
        /// is made whose displayProperty is set by reflection to that text and whose UniqueKey is
        /// "-1", and it is passed to Populator as a special value; the property must accept a
        /// string or SetValue throws.
        /// </summary>
        public void Populate(ListControl listControl, IEnumerable dataObjects, string displayProperty, bool sort, string sortProperty, string wildCardDisplayText, IComparer alternativeComparer)
        {
            ArrayList al = new ArrayList();
            if (dataObjects != null)
            {
                foreach (object d in dataObjects)
                {
                    al.Add(d);
                }
            }
            if (wildCardDisplayText == null)
            {
                Populator.Populate(listControl, al, displayProperty, "UniqueKey", sort, sortProperty);
            }
            else
            {
                DataObject specialValue = GetNewDataObjectInternal();
                Type dataObjectType = specialValue.GetType();

                PropertyInfo[] props = dataObjectType.GetProperties();
                foreach (PropertyInfo info in props)
                {
                    if (info.Name == displayProperty)
                    {
                        info.SetValue(specialValue, wildCardDisplayText, null);
                    }
                }
                specialValue.UniqueKey = "-1";

                Populator.Populate(listControl, al, displayProperty, "UniqueKey", sort, sortProperty, specialValue);
            }

        }

        /// <summary>
        /// Each shorthand converts the id and forwards with sorting by the display property; a null
        /// NullableInt32 or int? skips the presence check and populates normally.
        /// </summary>
        public void PopulateEnsurePresence(ListControl listControl, IEnumerable dataObjects, NullableInt32 objectId, string displayProperty)
        {
            PopulateEnsurePresence(listControl, dataObjects, objectId, displayProperty, true, displayProperty, null, null);
        }

        public void PopulateEnsurePresence(ListControl listControl, IEnumerable dataObjects, int? objectId, string displayProperty)
        {
            PopulateEnsurePresence(listControl, dataObjects, objectId, displayProperty, true, displayProperty, null, null);
        }

        public void PopulateEnsurePresence(ListControl listControl, IEnumerable dataObjects, int objectId, string displayProperty)
        {
            PopulateEnsurePresence(listControl, dataObjects, objectId, displayProperty, true, displayProperty, null, null);
        }

        public void PopulateEnsurePresence(ListControl listControl, IEnumerable dataObjects, NullableInt32 objectId, string displayProperty, string wildCardDisplayText)
        {
            PopulateEnsurePresence(listControl, dataObjects, objectId, displayProperty, true, displayProperty, wildCardDisplayText, null);
        }

        public void PopulateEnsurePresence(ListControl listControl, IEnumerable dataObjects, int? objectId, string displayProperty, string wildCardDisplayText)
        {
            PopulateEnsurePresence(listControl, dataObjects, objectId, displayProperty, true, displayProperty, wildCardDisplayText, null);
        }

        public void PopulateEnsurePresence(ListControl listControl, IEnumerable dataObjects, int objectId, string displayProperty, string wildCardDisplayText)
        {
            PopulateEnsurePresence(listControl, dataObjects, objectId, displayProperty, true, displayProperty, wildCardDisplayText, null);
        }

        public void PopulateEnsurePresence(ListControl listControl, IEnumerable dataObjects, NullableInt32 objectId, string displayProperty, bool sort, string sortProperty, string wildCardDisplayText, IComparer alternativeComparer)
        {
            if (objectId.IsNull)
            {
                Populate(listControl, dataObjects, displayProperty, sort, sortProperty, wildCardDisplayText, alternativeComparer);
            }
            else
            {
                PopulateEnsurePresenceInternal(listControl, dataObjects, objectId.Value.ToString(), displayProperty, sort, sortProperty, wildCardDisplayText, alternativeComparer);
            }
        }

        public void PopulateEnsurePresence(ListControl listControl, IEnumerable dataObjects, int? objectId, string displayProperty, bool sort, string sortProperty, string wildCardDisplayText, IComparer alternativeComparer)
        {
            if (!objectId.HasValue)
            {
                Populate(listControl, dataObjects, displayProperty, sort, sortProperty, wildCardDisplayText, alternativeComparer);
            }
            else
            {
                PopulateEnsurePresenceInternal(listControl, dataObjects, objectId.Value.ToString(), displayProperty, sort, sortProperty, wildCardDisplayText, alternativeComparer);
            }
        }

        public void PopulateEnsurePresence(ListControl listControl, IEnumerable dataObjects, int objectId, string displayProperty, bool sort, string sortProperty, string wildCardDisplayText, IComparer alternativeComparer)
        {
            PopulateEnsurePresenceInternal(listControl, dataObjects, objectId.ToString(), displayProperty, sort, sortProperty, wildCardDisplayText, alternativeComparer);
        }

        /// <summary>
        /// Ensures the control also lists the object whose UniqueKey equals objectId, fetching it
        /// through GetObjectByID when dataObjects lacks it. Ids come from int.ToString, so 42
        /// matches only a UniqueKey of "42". If the fetch yields null, a warning naming the control
        /// is logged and the other objects are still shown. Every item in dataObjects must be a
        /// DataObject for the foreach cast.
        /// </summary>
        internal void PopulateEnsurePresenceInternal(ListControl listControl, IEnumerable dataObjects, string objectId, string displayProperty, bool sort, string sortProperty, string wildCardDisplayText, IComparer alternativeComparer)
        {
            bool containsSpecificObject = false;
            List<DataObject> inArrayList = new List<DataObject>();
            foreach (DataObject dataObj in dataObjects)
            {
                inArrayList.Add(dataObj);
            }

            if (objectId != null)
            {
                foreach (DataObject dataObj in inArrayList)
                {
                    if (dataObj.UniqueKey.Equals(objectId))
                    {
                        containsSpecificObject = true;
                        break;
                    }
                }

                if (!containsSpecificObject)
                {
                    // fetch single object from cache or server and add to list
                    DataObject d = GetObjectByID(objectId);
                    if (d != null)
                    {
                        inArrayList.Add(d);
                    }
                    else
                    {
                        log.Warn(String.Format("The control ({0}) was not populated with an additional object (id={1}) because the object was not found.", listControl.Name, objectId));
                    }
                }
            }
            Populate(listControl, inArrayList, displayProperty, sort, sortProperty, wildCardDisplayText, alternativeComparer);
        }
        #endregion

        #region events
        public event EventHandler<DataObjectCreatedEventArgs> DataObjectCreated;
        public event EventHandler<DataObjectRemovedEventArgs> DataObjectRemoved;
        public event EventHandler<DataObjectUpdatedEventArgs> DataObjectUpdated;
        protected virtual void OnDataObjectCreated(DataObjectCreatedEventArgs e)
        {
            // Raised once per object the server returned from Create, after it is cached.
            if (DataObjectCreated != null) DataObjectCreated(this, e);
        }
        protected virtual void OnDataObjectRemoved(DataObjectRemovedEventArgs e)
        {
            // Raised after the key has left DC and after the object's own change event.
            if (DataObjectRemoved != null) DataObjectRemoved(this, e);
        }
        protected virtual void OnDataObjectUpdated(DataObjectUpdatedEventArgs e)
        {
            // Raised only when Update received a parser, after the returned copies are cached.
            if (DataObjectUpdated != null) DataObjectUpdated(this, e);
        }

        /// <summary>
        /// This function will look at the specified filters and see if the filters can be mapped to cache-entries in some way.
        /// It will be the case if the filters applied will only potentially only match one single cache entry.
        /// </summary>
        /// <param name="filters">The filterlist that should be applied to this DataManager</param>
        /// <returns>null if the client caching should not be used, else added as hints for the cache to some keys.</returns>
        internal String[] DetermineUniqueKeys(DataFilterList filters)
        {
            // Builds criteria from the filters and returns cache keys only when they pin down the
            // key tag alone: exactly one criteria item, a single key tag holding a non-null value,
            // a non-null UniqueKey, and no attribute on that tag other than multicompare. The
            // result is the UniqueKey followed by any multicompare values; any failed check gives
            // null.
            DataObject DataCriteria = GetNewCriteriaDataObject();
            FillCriteriaFromFilters(DataCriteria, filters);

            // Preconditions: Only one criteria filter can be applied, and it must be to the "deciding" field. This is typically the UniqueKey, but not always
            // Also, the field must not be decorated with PropertyAttributes other than multicompare
            if (DataCriteria.Items.Count != 1) { return null; }
            if (DataCriteria.KeyTags == null) { return null; }
            if (DataCriteria.KeyTags.Length != 1) { return null; }
            if (!DataCriteria.Items.ContainsKey(DataCriteria.KeyTags[0])) { return null; }
            if (DataCriteria.Items[DataCriteria.KeyTags[0]] == null) { return null; }
            if (DataCriteria.UniqueKey == null) { return null; }
            if (PropertyAttributesPresentAndContainsAnythingButMultivalue(DataCriteria))
                return null;

            List<string> retval = new List<string>();
            retval.Add(DataCriteria.UniqueKey);
            retval.AddRange(ResolveMultivalueKeys(DataCriteria));
            return retval.ToArray();
        }

        /// <summary>
        /// Returns true as soon as the first key tag has any attribute not named multicompare;
        /// attributes are looked up by the lower-cased tag.
        /// </summary>
        private bool PropertyAttributesPresentAndContainsAnythingButMultivalue(DataObject crit)
        {
            if (crit.PropertyAttributes.ContainsKey(crit.KeyTags[0].ToLower())) //First only applies to keyTags[0]
            {
                IPropertyAttribute[] arr = crit.PropertyAttributes[crit.KeyTags[0].ToLower()];
                foreach (IPropertyAttribute att in arr)
                {
                    if (!att.Name.Equals("multicompare"))
                    {
                        return true;
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// Returns the values of a multicompare propertyAttribute on the first key tag,
        /// or an empty array if none is set.
        /// </summary>
        private string[] ResolveMultivalueKeys(DataObject crit)
        {
            if (crit.PropertyAttributes.ContainsKey(crit.KeyTags[0].ToLower())) //First only applies to keyTags[0]
            {
                IPropertyAttribute[] arr = crit.PropertyAttributes[crit.KeyTags[0].ToLower()];
                foreach (IPropertyAttribute att in arr)
                {
                    if (att.Name.Equals("multicompare"))
                    {
                        // Split with a char array treats each '$' as its own separator, so "3$$$5"
                        // yields "3", "", "" and "5".
                        return att.Value.Split("$$$".ToCharArray());
                    }
                }
            }
            return new string[] { };
        }

        /// <summary>
        /// Returns the live dictionary itself, not a copy, so callers in this assembly see changes
        /// as CacheCreate and CacheRemove make them.
        /// </summary>
        internal Dictionary<string, CacheHeader> CacheHeaders
        {
            get { return DC; }
        }

        /// <summary>
        /// Subclasses override this to let GetObjectByID reload the whole list after a timeout; it
        /// is off by default.
        /// </summary>
        protected virtual bool EnableFetchAllOnCacheTimeoutForGetObjectByID()
        {
            return false;
        }
        #endregion
    }
}
