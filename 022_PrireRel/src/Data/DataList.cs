/*
 * Keeps a live, filtered view of one data manager's cache. The constructor subscribes to the
 * manager's CacheDataChanged through a weak reference, and each cache change is applied object by
 * object: an updated object that passes every filter is put in by its UniqueKey, and any other
 * object the list holds is taken out. FilterData instead rebuilds the whole view from the cache.
 * Both paths change dataObjects and byKey together under the lock on dataObjects, then raise
 * DataListChanged outside the lock, REMOVE first and UPDATE second, and only for non-empty
 * batches. DataList<T> wraps a list to enumerate it as one object type.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using NullableTypes;
using PrireRel.Data.Filters;

namespace PrireRel.Data
{
    /// <summary>
    /// The objects of a data manager's cache that pass the list's filters. The list follows the
    /// cache: objects the manager caches or drops come and go, and DataListChanged tells which.
    /// </summary>
    public class DataList : IEnumerable<DataObject>
    {
        private readonly DataManager manager;
        /// <summary>
        /// The objects in list order; this list is also the lock object for every read and change
        /// of both collections.
        /// </summary>
        private readonly List<DataObject> dataObjects = new List<DataObject>();
        /// <summary>
        /// Index by UniqueKey over the same objects as dataObjects; Put and Take keep the two in
        /// step, so each key appears at most once.
        /// </summary>
        private readonly Dictionary<string, DataObject> byKey = new Dictionary<string, DataObject>();

        public event EventHandler<DataListChangedEventArgs> DataListChanged;

        public DataList(DataManager Manager, DataFilterList Filters)
        {
            manager = Manager;
            this.Filters = Filters;
            // The list follows cache changes from here on, but it starts empty until FilterData or
            // a matching cache change fills it.
            Follow(Manager, new WeakReference<DataList>(this));
        }

        /// <summary>
        /// Lists are made on every lookup, so the manager holds them only weakly; a collected
        /// list unsubscribes at the next cache change.
        /// </summary>
        private static void Follow(DataManager Manager, WeakReference<DataList> List)
        {
            // The handler is declared before it is assigned so the lambda can remove itself. It
            // captures only the weak reference and the manager, never the list, so the manager's
            // event does not keep the list alive.
            EventHandler<CacheDataChangedEventArgs> handler = null;
            handler = (sender, e) =>
            {
                DataList list;
                if (List.TryGetTarget(out list))
                {
                    list.manager_CacheDataChanged(sender, e);
                }
                else
                {
                    Manager.CacheDataChanged -= handler;
                }
            };
            Manager.CacheDataChanged += handler;
        }

        public DataFilterList Filters { get; set; }

        /// <summary>
        /// The manager that fills this list.
        /// </summary>
        public DataManager DM
        {
            get { return manager; }
        }

        /// <summary>
        /// How many matching objects the server held back.
        /// </summary>
        public int RemainingRecords { get; set; }

        /// <summary>
        /// Fetches what the filters ask for from the server through the manager.
        /// </summary>
        public void Refresh()
        {
            manager.RefreshDataList(this);
        }

        /// <summary>
        /// Rebuilds the list from the manager's cache with the current filters.
        /// </summary>
        public void FilterData()
        {
            Dictionary<string, CacheHeader> cache = manager.CacheHeaders;
            // A null key array means the filters name no key set, so every cached object is a
            // candidate; otherwise only the named keys are looked up, each once, and keys that are
            // not in the cache are skipped.
            string[] keys = manager.DetermineUniqueKeys(Filters);
            IEnumerable<CacheHeader> candidates = keys == null
                ? cache.Values.ToList()
                : keys.Distinct().Where(cache.ContainsKey).Select(key => cache[key]).ToList();

            // Example: the list holds A and B and the filters now include B and C; removed gets A,
            // added gets C, and B stays in the list without being reported.
            List<DataObject> included = candidates.Select(ch => ch.DataObject).Where(IsIncluded).ToList();
            List<DataObject> added = new List<DataObject>();
            List<DataObject> removed = new List<DataObject>();
            lock (dataObjects)
            {
                HashSet<DataObject> kept = new HashSet<DataObject>(included);
                removed.AddRange(dataObjects.Where(dataObj => !kept.Contains(dataObj)));
                added.AddRange(included.Where(dataObj => !dataObjects.Contains(dataObj)));
                // Both collections are cleared and refilled in the order of included, so the list
                // follows the candidate order rather than its previous order.
                dataObjects.Clear();
                byKey.Clear();
                foreach (DataObject dataObj in included)
                {
                    Put(dataObj);
                }
            }
            // Raised after the lock is released, so handlers see the finished list; REMOVE comes
            // before UPDATE, as in manager_CacheDataChanged.
            OnDataListChanged(DataListChangedTypes.REMOVE, removed);
            OnDataListChanged(DataListChangedTypes.UPDATE, added);
        }

        private bool IsIncluded(DataObject DataObj)
        {
            // With no filter list, or an empty one, every object is included.
            if (Filters != null)
            {
                foreach (DataFilter filter in Filters)
                {
                    if (!filter.IsIncluded(DataObj))
                    {
                        return false;
                    }
                }
            }
            return true;
        }

        private void Put(DataObject DataObj)
        {
            DataObject old;
            // An object with a known key replaces the old one at the same index, so a refreshed
            // object keeps its place; e.g. [A1, B] with A2 put gives [A2, B].
            if (byKey.TryGetValue(DataObj.UniqueKey, out old))
            {
                dataObjects[dataObjects.IndexOf(old)] = DataObj;
            }
            else
            {
                dataObjects.Add(DataObj);
            }
            byKey[DataObj.UniqueKey] = DataObj;
        }

        private bool Take(string Key)
        {
            DataObject old;
            // Returns whether the key was held, so callers report only objects that actually left
            // the list.
            if (!byKey.TryGetValue(Key, out old))
            {
                return false;
            }
            byKey.Remove(Key);
            dataObjects.Remove(old);
            return true;
        }

        private void manager_CacheDataChanged(object sender, CacheDataChangedEventArgs e)
        {
            List<DataObject> updated = new List<DataObject>();
            List<DataObject> removed = new List<DataObject>();
            lock (dataObjects)
            {
                foreach (DataObject dataObj in e.Items)
                {
                    // An UPDATE of an object that no longer passes the filters falls through to
                    // Take, so it leaves the list; a REMOVE is taken out the same way. Objects
                    // that are neither included nor held are ignored and not reported.
                    if (e.ChangeType == CacheDataChangedEventArgs.ChangeTypes.UPDATE && IsIncluded(dataObj))
                    {
                        Put(dataObj);
                        updated.Add(dataObj);
                    }
                    else if (Take(dataObj.UniqueKey))
                    {
                        removed.Add(dataObj);
                    }
                }
            }
            OnDataListChanged(DataListChangedTypes.REMOVE, removed);
            OnDataListChanged(DataListChangedTypes.UPDATE, updated);
        }

        private void OnDataListChanged(DataListChangedTypes ChangeType, List<DataObject> Items)
        {
            // Empty batches raise nothing, and handlers get an array copy rather than the working
            // list.
            if (Items.Count > 0 && DataListChanged != null)
            {
                DataListChanged(this, new DataListChangedEventArgs(ChangeType, Items.ToArray()));
            }
        }

        public int Count
        {
            get { lock (dataObjects) return dataObjects.Count; }
        }

        public bool IsEmpty
        {
            get { return Count == 0; }
        }

        /// <summary>
        /// The first object, or null when the list is empty.
        /// </summary>
        public DataObject First
        {
            get { lock (dataObjects) return dataObjects.Count == 0 ? null : dataObjects[0]; }
        }

        public DataObject this[int index]
        {
            get { lock (dataObjects) return dataObjects[index]; }
        }

        public DataObject this[string Key]
        {
            get { return GetDataObjectByKey(Key); }
        }

        public IEnumerable<string> Keys
        {
            // A copy of the keys, so callers can iterate it while the list changes.
            get { lock (dataObjects) return byKey.Keys.ToArray(); }
        }

        public DataObject GetDataObjectByKey(string Key)
        {
            DataObject dataObj;
            lock (dataObjects)
            {
                return byKey.TryGetValue(Key, out dataObj) ? dataObj : null;
            }
        }

        public bool ContainsDataObjectWithKey(string Key)
        {
            lock (dataObjects) return byKey.ContainsKey(Key);
        }

        public DataObject[] ToArray()
        {
            lock (dataObjects) return dataObjects.ToArray();
        }

        public T[] ToArray<T>() where T : DataObject
        {
            // Cast throws InvalidCastException when any object in the list is not a T.
            return ToArray().Cast<T>().ToArray();
        }

        public ArrayList ToArrayList()
        {
            return new ArrayList(ToArray());
        }

        public List<T> ToList<T>() where T : DataObject
        {
            return ToArray().Cast<T>().ToList();
        }

        public IEnumerator<DataObject> GetEnumerator()
        {
            // Enumerates a snapshot taken under the lock, so changes during a foreach neither show
            // up in it nor break it.
            return ((IEnumerable<DataObject>)ToArray()).GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }

        public void Populate(ListControl listControl, string displayProperty)
        {
            manager.Populate(listControl, this, displayProperty);
        }

        public void Populate(ListControl listControl, string displayProperty, string wildCardDisplayText)
        {
            manager.Populate(listControl, this, displayProperty, wildCardDisplayText);
        }

        /// <summary>
        /// These overloads only forward to the manager with this list; they differ in how the
        /// object id is typed (int, int? or NullableInt32) and whether a wildcard entry text is
        /// passed.
        /// </summary>
        public void PopulateEnsurePresence(ListControl listControl, int objectId, string displayProperty)
        {
            manager.PopulateEnsurePresence(listControl, this, objectId, displayProperty);
        }

        public void PopulateEnsurePresence(ListControl listControl, int? objectId, string displayProperty)
        {
            manager.PopulateEnsurePresence(listControl, this, objectId, displayProperty);
        }

        public void PopulateEnsurePresence(ListControl listControl, NullableInt32 objectId, string displayProperty)
        {
            manager.PopulateEnsurePresence(listControl, this, objectId, displayProperty);
        }

        public void PopulateEnsurePresence(ListControl listControl, int objectId, string displayProperty, string wildCardDisplayText)
        {
            manager.PopulateEnsurePresence(listControl, this, objectId, displayProperty, wildCardDisplayText);
        }

        public void PopulateEnsurePresence(ListControl listControl, int? objectId, string displayProperty, string wildCardDisplayText)
        {
            manager.PopulateEnsurePresence(listControl, this, objectId, displayProperty, wildCardDisplayText);
        }

        public void PopulateEnsurePresence(ListControl listControl, NullableInt32 objectId, string displayProperty, string wildCardDisplayText)
        {
            manager.PopulateEnsurePresence(listControl, this, objectId, displayProperty, wildCardDisplayText);
        }
    }

    /// <summary>
    /// A data list seen as objects of one type.
    /// </summary>
    public class DataList<T> : IEnumerable<T> where T : DataObject
    {
        private readonly DataList list;

        public DataList(DataList List)
        {
            list = List;
        }

        /// <summary>
        /// Lets a DataList be used where a DataList&lt;T&gt; is expected; the wrapper holds the
        /// same list, so it follows its changes.
        /// </summary>
        public static implicit operator DataList<T>(DataList List)
        {
            return new DataList<T>(List);
        }

        public IEnumerator<T> GetEnumerator()
        {
            // Each enumeration reads a fresh snapshot of the wrapped list; an object that is not a
            // T throws InvalidCastException when it is reached.
            return list.Cast<T>().GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
