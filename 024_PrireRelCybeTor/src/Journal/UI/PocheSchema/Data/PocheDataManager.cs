/*
 * Keeps the chart data sets of one patient. Saved sets come from ResultItemDataManager (PocheData,
 * Find, Create), and sets not yet committed sit in unsavedData. Each assignment to ActiveDataSet
 * raises ActiveDataSetChanging, unlocks the set, raises ActiveDataSetChanged and DataBind, clears
 * IsDirty and forwards the set's DirtyStateChanged to this manager's own event. CommitChanges
 * saves only the active set and, on success, forgets every unsaved set.
 */
using System;
using System.Collections;
using log4net;
using log4net.Config;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
    // A simple class that manages backend stuff til changes are comitted
    public class PocheDataManager : IDisposable
    {
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        public event OptionsChangedEventHandler OptionsChanged;
        public event EventHandler ActiveDataSetChanged;
        public event EventHandler ActiveDataSetChanging;
        public event EventHandler DataBind;
        public event EventHandler DirtyStateChanged;

        private ResultItemDataManager ridm;

        public ResultItemDataManager RIDM
        {
            get => ridm;
            set => ridm = value;
        }
        

        //STATE CONTROL OBJECTS
        private ArrayList unsavedData; //contains old blank objects that has not been committed -- ONLY (Mostly still blank 
        /// <summary>
        /// Replaced on each OnOptionsChange and otherwise only stored; nothing in this class reads
        /// its contents.
        /// </summary>
        private Hashtable _activeDisplaySettings;
        /// <summary>
        /// Assigned only through the ActiveDataSet setter. The getter fills it lazily through
        /// SelectLatest while it is null.
        /// </summary>
        private PatientPocheDataObject _activeDataSet;
        
        public PocheDataManager(IPatient po, InterventionItem ii)
        {
            ridm = new ResultItemDataManager(po,ii);
            unsavedData = new ArrayList();
            // ridm and unsavedData have to exist before this call, which reads RIDM.PocheData
            // through LastSavedDataSet and appends to unsavedData.
            InsertNewDataSet();
        }

        /// <summary>
        /// The new set copies the last saved set's values except its Poche readings, which
        /// CreateInstance zeroes. With no saved sets this gives the same result as
        /// InsertBlankDataSet.
        /// </summary>
        public void InsertNewDataSet()
        {
            var newSet = PatientPocheDataObject.CreateInstance(LastSavedDataSet);
            unsavedData.Add(newSet);
            ActiveDataSet = newSet;
        }

        public void InsertBlankDataSet()
        {
            var newSet = PatientPocheDataObject.CreateInstance(null);
            unsavedData.Add(newSet);
            ActiveDataSet = newSet;
        }
        
        public void SetIntervention(InterventionItem ii)
        {
            ridm._intervention = ii;
        }

        public Hashtable ActiveDisplaySettings
        {
            get => _activeDisplaySettings;
            set => _activeDisplaySettings = value;
        }

        #region Data Bindings/Change
        /// <summary>
        /// The settings are stored before OptionsChanged is raised, so handlers that read
        /// ActiveDisplaySettings see the new value; DataBind follows.
        /// </summary>
        public void OnOptionsChange(OptionsChangedEventArgs ea)
        {
            ActiveDisplaySettings = ea.NewDisplaySettings;

            OptionsChanged?.Invoke(this, ea);
            OnDataBind();
        }

        private void OnDataBind()
        {
            DataBind?.Invoke(this, new EventArgs());
        }
        /// <summary>
        /// Called when the user or software selects a different resulitem
        /// via this class or directly from the model (bad practice)
        /// </summary>
        private void OnActiveDataSetChanged()
        {
            if (ActiveDataSetChanged!=null) ActiveDataSetChanged.Invoke(this, new EventArgs());
            OnDataBind();
            // The newly active set starts clean, and its later changes reach this manager's
            // DirtyStateChanged.
            ActiveDataSet.IsDirty = false;
            ActiveDataSet.DirtyStateChanged += ActiveDataSet_DirtyStateChanged;
        }
        
        /// <summary>
        /// Wraps the active set in a PocheDataObject and saves it with RIDM.Create. On success all
        /// unsaved sets are dropped, inactive ones too, so IsNewDataSet turns false. If Create
        /// returns null the failure is only logged and unsavedData is kept. Exceptions are logged
        /// and rethrown.
        /// </summary>
        public void CommitChanges()
        {
            // Locking this instance makes commits through the same manager run one at a time.
            lock (this)
            {
                try
                {
                    var ds = ActiveDataSet;
                    PocheDataObject obj = new PocheDataObject { PatientPocheData = ds };
                    if (RIDM.Create(obj) == null)
                    {
                        log.Error("PocheDataManager failed to commit changes.");
                    }
                    else
                    {
                        unsavedData.Clear();
                    }
                }
                catch (Exception e)
                {
                    log.Error("Poche Commit fails", e);
                    throw;
                }
            }
        } 
        #endregion


        /// <summary>
        /// No date means the active set. Otherwise returns the saved set that RIDM.Find gives for
        /// that date, or null; unsaved sets are never found by date.
        /// </summary>
        public PatientPocheDataObject GetDataSet(DateTime? date)
        {
            if (!date.HasValue)
                return ActiveDataSet;

            PocheDataObject pObj = RIDM.Find(date.Value);
            if (pObj != null)
                return pObj.PatientPocheData;
            return null;
        }

        // The PatientPocheDataObject being edited. This object is only commitable
        // (to a ResultItem) via CommitChanges
        public PatientPocheDataObject ActiveDataSet
        {
            get
            {
                // Reading while nothing is active calls SelectLatest, which assigns through the
                // setter and so raises the change events from inside this getter. With no unsaved
                // and no saved sets it stays null.
                if (_activeDataSet == null)
                    SelectLatest();
                return _activeDataSet;
            }
            set
            {
                // ActiveDataSetChanging fires first and ActiveDataSetChanged last, around the
                // unlock and the assignment.
                OnActiveDataSetChanging();
                //unlock edit flags
                if (value != null) value.UnlockLastUpdate();

                // CanChangeActiveDataSet returns true in every case, so the assignment always
                // happens; the call only logs both sets at debug level.
                if (CanChangeActiveDataSet(_activeDataSet, value))
                    _activeDataSet = value;

                OnActiveDataSetChanged();
            }
        }

        private void OnActiveDataSetChanging()
        {
            if (ActiveDataSetChanging!=null) ActiveDataSetChanging.Invoke(this, new EventArgs());
        }

        private bool CanChangeActiveDataSet(PatientPocheDataObject oldSet, PatientPocheDataObject newSet)
        {
            log.Debug("old data");
            oldSet?.PrintDataSet();

            log.Debug("new data");
            newSet?.PrintDataSet();
            return true;
        }

        /// <summary>
        /// Prefers the most recently inserted unsaved set, otherwise the last entry of
        /// RIDM.PocheData in its current order. With neither, nothing is assigned and no events
        /// fire.
        /// </summary>
        public void SelectLatest()
        {
            if (unsavedData.Count > 0)
                ActiveDataSet = (PatientPocheDataObject) unsavedData[unsavedData.Count - 1];
            else if (RIDM.PocheData.Count > 0)
                ActiveDataSet = ((PocheDataObject) RIDM.PocheData[RIDM.PocheData.Count - 1]).PatientPocheData;
        }

        /// <summary>
        /// A null item falls back to SelectLatest. An item RIDM cannot find leaves the active set
        /// unchanged and raises no events.
        /// </summary>
        public void SelectResultItem(ResultItem ri)
        {
            if (ri == null)
            {
                SelectLatest();
                return;
            }
            PocheDataObject pObj = (PocheDataObject) RIDM.Find(ri);
            if (pObj == null) return;

            ActiveDataSet = pObj.PatientPocheData;
        }

        //Used when new data is created. LastSavedDataSet can be used to prepopulate the new set of data (e.g. bleedingopts)
        public PatientPocheDataObject LastSavedDataSet
        {
            get
            {
                // Takes the last element of RIDM.PocheData as the list is currently ordered; the
                // DataOfType search methods below sort that list in place, which can change this
                // result.
                if (RIDM.PocheData.Count > 0)
                    return ((PocheDataObject) RIDM.PocheData[RIDM.PocheData.Count - 1]).PatientPocheData;
                return null;
            }
        }
        
        
        /// <summary>
        /// True while the active set was added by InsertNewDataSet or InsertBlankDataSet and no
        /// successful commit has cleared unsavedData since. Reading ActiveDataSet may first run
        /// SelectLatest.
        /// </summary>
        public bool IsNewDataSet()
        {
            return unsavedData.Contains(ActiveDataSet);
            
        }

        public bool HasOldRecords()
        {
            return RIDM.PocheData.Count > 0;
        }

        private void ActiveDataSet_DirtyStateChanged(object sender, EventArgs e)
        {
            OnDirtyStateChange();
        }

        private void OnDirtyStateChange()
        {
            DirtyStateChanged?.Invoke(this, null);
        }

        /// <summary>
        /// Disposes the active set, empties the unsaved list and disposes RIDM. An exception is
        /// logged and not rethrown, and the steps after the failing one are skipped.
        /// </summary>
        public void Dispose()
        {
            try
            {
                _activeDataSet.Dispose();
                unsavedData.Clear();
                ridm.Dispose();
            }
            catch (Exception e)
            {
                log.Error("error in dispose", e);
            }
        }


        /// <summary>
        /// The Obsolete error flag makes this and the next method fail to compile when called.
        /// </summary>
        [Obsolete("Use GetLastDataSetWithDataOfType", true)]
        public PatientPocheDataObject GetLastDataSetWithPocheData()
        {
            if (RIDM.PocheData == null || RIDM.PocheData.Count == 0) return null;

            RIDM.PocheData.Sort();

            for (int i = RIDM.PocheData.Count - 1; i >= 0; i--)
            {
                PocheDataObject pdo = (PocheDataObject) RIDM.PocheData[i];
                if (pdo.PatientPocheData.HasPocheData()) return pdo.PatientPocheData;
            }

            return null;
        }

        [Obsolete("Use GetFirstDataSetWithDataOfType", true)]
        public PatientPocheDataObject GetFirstDataSetWithPocheData()
        {
            if (RIDM.PocheData == null || RIDM.PocheData.Count == 0) return null;

            RIDM.PocheData.Sort();

            for (int i = 0; i < RIDM.PocheData.Count; i++)
            {
                PocheDataObject pdo = (PocheDataObject)RIDM.PocheData[i];
                if (pdo.PatientPocheData.HasPocheData()) return pdo.PatientPocheData;
            }

            return null;
        }

        /// <summary>
        /// Sorts RIDM.PocheData in place with its default comparison and then scans from the front
        /// for the first saved set whose measure objects hold data of type t, or null. The sort
        /// also changes what LastSavedDataSet and SelectLatest pick.
        /// </summary>
        public PatientPocheDataObject GetFirstDataSetWithDataOfType(PocheObjectTypes t)
        {
            if (RIDM.PocheData == null || RIDM.PocheData.Count == 0) return null;

            RIDM.PocheData.Sort();

            for (int i = 0; i < RIDM.PocheData.Count; i++)
            {
                PocheDataObject pdo = (PocheDataObject)RIDM.PocheData[i];
                if (pdo.PatientPocheData.HasDataofType(t)) return pdo.PatientPocheData;
            }

            return null;
        }


        /// <summary>
        /// Same sort as above, but the scan runs from the end, so it returns the last matching
        /// saved set in sorted order.
        /// </summary>
        public PatientPocheDataObject GetLastDataSetWithDataOfType(PocheObjectTypes t)
        {
            if (RIDM.PocheData == null || RIDM.PocheData.Count == 0) return null;

            RIDM.PocheData.Sort();

            for (int i = RIDM.PocheData.Count - 1; i >= 0; i--)
            {
                PocheDataObject pdo = (PocheDataObject)RIDM.PocheData[i];
                if (pdo.PatientPocheData.HasDataofType(t)) return pdo.PatientPocheData;
            }

            return null;
        }
    }
}
