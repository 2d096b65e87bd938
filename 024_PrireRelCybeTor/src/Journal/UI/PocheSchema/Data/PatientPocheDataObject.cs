/*
 * Holds one chart data set for a patient: per-tooth state, papil and diastema marks between teeth,
 * bridges, per-view measure objects, hole markers and the date the set was taken. New sets come
 * from the static CreateInstance, which first fills every collection with default objects and
 * then, when given an earlier set, copies that set's values onto them by key. Child objects report
 * edits through events. AddDirtyStateListeners routes those events to OnDirtyStateChange, which
 * sets IsDirty and raises DirtyStateChanged; tooth edits also raise ToothPropertyChanged with the
 * changed tooth. Other members read the collections to answer queries, such as which option types
 * hold data.
 */
using System;
using System.Collections;
using System.Runtime.Serialization;
using System.Drawing;
using log4net;
using NullableTypes;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Options;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
    /// <summary>
    /// The standard runtime formatter skips the fields and events marked NonSerialized, so after
    /// deserialization IsDirty is false, Parent is null and no handlers are attached until
    /// OnDeserialization runs.
    /// </summary>
    [Serializable]
    public class PatientPocheDataObject : IPocheDataObject, IDeserializationCallback, IDisposable
    {
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// CreateInstance sets this to the current time, and CopyTo never copies it. GetOptionsHash
        /// passes it on to each option, or null when it IsNull.
        /// </summary>
        private NullableTypes.NullableDateTime _Date;

        // Hashtable of tooth objects: key = "Tooth location" e.g "18", value = ToothObject
        private Hashtable _toothObjects;

        // Hashtable of papil objects: key = "Tooth location" e.g "18", value = PapilObject
        private Hashtable _papilObjects;

        // Hashtable of diastema objects: key = "Tooth location" e.g "18", value = DiastemaObject
        private Hashtable _diastemaObjects;

        // Hashtable of bridge objects: key = "Tooth location" e.g "18", value = BridgeObject
        private Hashtable _bridgeObjects;

        // Arraylist of measure objects
        private ArrayList _measureObjects;

        // Arraylist of HoleObjectCollection
        private ArrayList _holes;
  

        // does not have to be serialized
        [NonSerialized] public bool IsDirty;

        // does not have to be serialized
        [NonSerialized] public PocheDataObject Parent;


        /// <summary>
        /// Constructor
        /// </summary>
        protected PatientPocheDataObject()
        {
            // The constructor is protected, so outside code gets instances through CreateInstance.
            // These numbers are only starting capacities; the tables grow as CreateInstance adds
            // one entry per tooth name or per between-teeth name.
            _diastemaObjects = new Hashtable(32);
            _papilObjects = new Hashtable(32);
            _toothObjects = new Hashtable(32);
            _bridgeObjects = new Hashtable(32);
            _measureObjects = new ArrayList(12);
            _holes = new ArrayList(4);
            // A new object starts clean. Only a change event from a child object wired by
            // AddDirtyStateListeners sets IsDirty.
            IsDirty = false;
        }

        public NullableDateTime Date
        {
            get => _Date;
            set => _Date = value;
        }

        // Hashtable of tooth objects: key = "Tooth location" e.g "18", value = ToothObject
        public Hashtable ToothObjects
        {
            get => _toothObjects;
            // Assigning a new table here attaches no change listeners to the objects in it; only
            // AddDirtyStateListeners subscribes to child events.
            set => _toothObjects = value;
        }

        // Hashtable of papil objects: key = "Tooth location" e.g "18", value = PapilObject
        public Hashtable PapilObjects
        {
            get => _papilObjects;
            set => _papilObjects = value;
        }

        // Hashtable of diastema objects: key = "Tooth location" e.g "18", value = DiastemaObject
        public Hashtable DiastemaObjects
        {
            get => _diastemaObjects;
            set => _diastemaObjects = value;
        }

        // Hashtable of bridge objects: key = "Tooth location" e.g "18", value = BridgeObject
        public Hashtable BridgeObjects
        {
            get => _bridgeObjects;
            set => _bridgeObjects = value;
        }

        // Arraylist of measure objects
        public ArrayList MeasureObjects
        {
            get => _measureObjects;
            set => _measureObjects = value;
        }

        // Arraylist of HoleObjectCollection
        public ArrayList Holes
        {
            get => _holes;
            set => _holes = value;
        }


        /// <summary>
        /// Copies child values onto the destination's existing child objects, matched by key,
        /// instead of replacing its collections, so the destination keeps its own objects and any
        /// handlers already attached to them. Date, IsDirty and Parent of the destination are left
        /// as they are.
        /// </summary>
        public void CopyTo(object dest)
        {
            var c = dest as PatientPocheDataObject;

            CopyValues(_diastemaObjects, c._diastemaObjects);
            CopyValues(_papilObjects, c._papilObjects);
            CopyValues(_toothObjects, c._toothObjects);
            CopyValues(_bridgeObjects, c._bridgeObjects);
            CopyValues(_measureObjects, c._measureObjects);
            CopyValues(_holes, c._holes);
        }


        public string GetHashKey()
        {
            // Any call throws, so a whole data set cannot be matched by key the way the list
            // overload of CopyValues matches list entries.
            throw new NotSupportedException();
        }

        /// <summary>
        /// Builds a set that holds one default object per position, so the keyed copy in the public
        /// overload always finds a destination for each source entry.
        /// </summary>
        private static PatientPocheDataObject CreateInstance()
        {
            var pdo = new PatientPocheDataObject();
            // The new set is dated now. A later copy from a reference set keeps this date.
            pdo.Date = DateTime.Now;

            #region 1) ToothObjects & BridgeObjects
            // 1) Create tooth and bridge values for each tooth
            foreach (var toothName in PocheUtils.GetToothNames())
            {
                // The tooth and bridge tables use the same keys, the names from
                // PocheUtils.GetToothNames, so each tooth name gets one tooth object and one
                // bridge object.
                var co = new ToothObject(toothName);
                var co1 = new BridgeObject(toothName);
                pdo._toothObjects[toothName] = co;
                pdo._bridgeObjects[toothName] = co1; // Create Bridge
            }
          
            #endregion 1

            #region 2) PapilObjects & DiastemaObjects
            // 2) Create Papil values for each tooth
            foreach (var pname in PocheUtils.GetBetweenTeethNames())
            {
                // The papil and diastema tables are keyed by the between-teeth names rather than
                // by tooth names.
                var po = new PapilObject(pname, false);
                pdo._papilObjects[pname] = po; // Create 

                var d = new DiastemaObject(pname, false);
                pdo._diastemaObjects[pname] = d;

            }
            #endregion

            #region 3) MeasureObjects

            // Each ViewType value gets eight measure objects: Margo and Muco as four-point, Poche,
            // Fastetab, Blodning, Plak and Pus as three-point, and Losning as one-point. With N
            // views the measure list holds 8N entries and the hole list N entries.
            foreach (ViewType v in Enum.GetValues(typeof(ViewType)))
            {
               pdo._measureObjects.Add(new MeasureObject(v, MeasureObject.MeasureType.FourPoint, PocheObjectTypes.Margo));
               pdo._measureObjects.Add(new MeasureObject(v, MeasureObject.MeasureType.FourPoint, PocheObjectTypes.Muco));
               pdo._measureObjects.Add(new MeasureObject(v, MeasureObject.MeasureType.ThreePoint, PocheObjectTypes.Poche));
               pdo._measureObjects.Add(new MeasureObject(v, MeasureObject.MeasureType.ThreePoint, PocheObjectTypes.Fastetab));
               pdo._measureObjects.Add(new MeasureObject(v, MeasureObject.MeasureType.ThreePoint, PocheObjectTypes.Blodning));
               pdo._measureObjects.Add(new MeasureObject(v, MeasureObject.MeasureType.ThreePoint, PocheObjectTypes.Plak));
               pdo._measureObjects.Add(new MeasureObject(v, MeasureObject.MeasureType.ThreePoint, PocheObjectTypes.Pus));
            pdo._measureObjects.Add(new MeasureObject(v, MeasureObject.MeasureType.OnePoint, PocheObjectTypes.Losning));

                // Each key from GetHolePositions is a hole name and its value an array of points.
                // Every point becomes its own hole under that name, so a name with three points
                // yields three holes in this view's collection.
                var hoc = new HoleObjectCollection(v);
                foreach (DictionaryEntry de in DefaultValues.GetHolePositions(v))
                {
                    var holeName = (string)de.Key;
                    var positions = (Point[]) de.Value;
                    foreach (Point position in positions)
                    {
                        hoc.AddHole(holeName, position);
                    }
                } // of holes

                pdo._holes.Add(hoc);
            }
            #endregion poche

            return pdo;
        }


        /// <summary>
        /// Returns a PatientPocheDataObject with default values
        /// </summary>
        public static PatientPocheDataObject CreateInstance(PatientPocheDataObject refObj)
        {
            // Starts from the full set of defaults and, when refObj is given, overlays its values.
            // Passing null yields a blank set.
            PatientPocheDataObject pdo = CreateInstance();

            // The copy and the zeroing below run before listeners are attached at the end, so
            // neither sets IsDirty nor raises DirtyStateChanged.
            if (refObj != null)
            {
                refObj.CopyTo(pdo);

                foreach (MeasureObject m in pdo.MeasureObjects)
                {
                    // After the copy, each valid Poche location reading is reset to 0, so the new
                    // set keeps the reference set's other values but not its Poche readings.
                    if (m.ObjectType == PocheObjectTypes.Poche) //do only for Poche objects
                    {
                        // The keys are copied into a new ArrayList first, so the loop does not
                        // enumerate the collection it writes to.
                        foreach (string location in new ArrayList(m.Measurements.Keys))
                        {
                            if (PocheUtils.IsValidPocheLocation(location))
                            {
                                m.Measurements[location] = 0;
                            }
                        }
                    }
                }


                // PrintDataSet returns at once unless debug logging is on, so this call and the
                // one below produce nothing otherwise.
                refObj.PrintDataSet();

                if (log.IsDebugEnabled)
                {
                    log.Debug(" ");
                    log.Debug("PDO ->");
                    pdo.PrintDataSet();
                }
            }

            // Add change listeners
            pdo.AddDirtyStateListeners();

            return pdo;
        }


        /// <summary>
        /// Copies each source entry onto the destination object stored under the same key. The
        /// destination table should hold every source key, as the defaults from CreateInstance do;
        /// a missing key hands null to the child's CopyTo, which ToothObject.CopyTo ignores.
        /// </summary>
        private static void CopyValues(Hashtable htSrc, Hashtable htDest)
        {
            foreach (DictionaryEntry de in htSrc)
            {
                var poSrc = (IPocheDataObject) de.Value;
                var poDest = (IPocheDataObject) htDest[de.Key];
                poSrc.CopyTo(poDest);
            }
        }


        /// <summary>
        /// List entries share no index, so each source item is matched by a linear search for a
        /// destination item with an equal GetHashKey. Source items with no match are skipped, and
        /// the work grows with the product of the two list lengths.
        /// </summary>
        private static void CopyValues(ArrayList alSrc, ArrayList alDest)
        {
            foreach (IPocheDataObject poSrc in alSrc)
            {
                IPocheDataObject poDest = null;
                var key = poSrc.GetHashKey();
                foreach (IPocheDataObject p in alDest)
                {
                    if (p.GetHashKey().Equals(key))
                    {
                        poDest = p;
                        break;
                    }
                }

                if (poDest != null)
                {
                    poSrc.CopyTo(poDest);
                }
            }
        }


        /// <summary>
        /// Returns the first measure object with the given type and view, or null. In a set built
        /// by CreateInstance, types that are never added as measure objects, such as Papil, always
        /// give null.
        /// </summary>
        public MeasureObject GetMeasureObject(PocheObjectTypes type, ViewType view)
        {
            foreach (MeasureObject mo in _measureObjects)
            {
                if (mo.ObjectType == type && mo.View == view)
                {
                    return mo;
                }
            }

            return null;
        }


        /// <summary>
        /// Calls AddChangeListener on the measure objects only; tooth, papil, diastema, bridge and
        /// hole objects are not touched, and the dirty-state wiring is not repeated.
        /// </summary>
        public void RefreshBindings()
        {
            foreach (MeasureObject mo in _measureObjects)
            {
                mo.AddChangeListener();
            }
        }

        /// <summary>
        /// Debug aid: logs only the Poche measure object of ViewType.UpperJaw_FrontView, one line
        /// per reading, between begin and end lines that show its key.
        /// </summary>
        public void PrintDataSet()
        {
            if (log.IsDebugEnabled == false)
                return;

            foreach (MeasureObject m in _measureObjects)
            {
                if (m.ObjectType == PocheObjectTypes.Poche && m.View == ViewType.UpperJaw_FrontView)
                {
                    log.DebugFormat("Begin print dataset {0}", m.GetHashKey());
                    foreach (DictionaryEntry de in m.Measurements)
                    {
                        log.DebugFormat("{0} | ", de.Value);
                    }

                    log.DebugFormat("End of record {0}", m.GetHashKey());
                }
            }
        }

        /// <summary>
        /// Returns the options that have data in this data set
        /// </summary>
        public Hashtable GetOptionsHash()
        {
            //this should be fast
            //use a hashtable to keep track of the options for this object, map the datasets
            var types = new Hashtable();
            // The types table works as a set. Measure types count when HasData is true; Papil and
            // Diastema count when any entry is marked; Bridge counts when either side of any
            // bridge is marked; Hole counts when any hole is filled or marked. A type found many
            // times is stored once.
            foreach (MeasureObject mo in _measureObjects)
            {
                if (mo.HasData())
                {
                    types[mo.ObjectType] = true;
                }
            }

            foreach (PapilObject po in _papilObjects.Values)
            {
                if (po.IsMarked)
                {
                    types[PocheObjectTypes.Papil] = true;
                    break;
                }
            }

            foreach (DiastemaObject dObj in _diastemaObjects.Values)
            {
                if (dObj.IsMarked)
                {
                    types[PocheObjectTypes.Diastema] = true;
                    break;
                }
            }

            foreach (BridgeObject bObj in _bridgeObjects.Values)
            {
                if (bObj.IsLeftMarked || bObj.IsRightMarked)
                {
                    types[PocheObjectTypes.Bridge] = true;
                }
            }

            foreach (HoleObjectCollection h in _holes)
            {
                foreach (HoleObject ho in h.Holes)
                {
                    if (ho.IsFilledCircle || ho.IsMarked)
                    {
                        types[PocheObjectTypes.Hole] = true;
                    }
                }
            }

            // Each found type becomes one PocheOption, visible in both diagram and table and
            // carrying this set's date, keyed by its option. Example: a set with Poche readings
            // and one marked papil gives two entries.
            var returnHash = new Hashtable();
            foreach (DictionaryEntry de in types)
            {
                var PO = new PocheOption((PocheObjectTypes) de.Key);

                if (PO != null)
                {
                    PO.IsVisibleInDiagram = true;
                    PO.IsVisibleInTable = true;

                    PO.date = Date.IsNull ? (DateTime?) null : Date.Value;
                    returnHash[PO.option] = PO;
                }
            }

            return returnHash;
        }

        /// <summary>
        /// Raised when data has been changed
        /// </summary>
        [field: NonSerialized] public event EventHandler DirtyStateChanged = null;


        /// <summary>
        /// Raised with the changed ToothObject as sender and null arguments, in addition to
        /// DirtyStateChanged, so listeners can react to one tooth.
        /// </summary>
        [field: NonSerialized] public event EventHandler ToothPropertyChanged = null;

        /// <summary>
        /// Every child subscription ends in OnDirtyStateChange, and tooth objects also reach
        /// Teeth_ValuesChanged. Nothing is unsubscribed first, so each call adds a further handler;
        /// CreateInstance and OnDeserialization each call it once per object.
        /// </summary>
        protected void AddDirtyStateListeners()
        {
            if (_measureObjects != null && _measureObjects.Count > 0)
            {
                foreach (MeasureObject mo in _measureObjects)
                {
                    mo.MeasurementChanged += mo_MeasurementChanged;
                }
            }

            if (_papilObjects != null && _papilObjects.Count > 0)
            {
                foreach (DictionaryEntry de in _papilObjects)
                {
                    ((PapilObject) de.Value).ValuesChanged += po_ValuesChanged;
                }
            }

            if (_diastemaObjects != null && _diastemaObjects.Count > 0)
            {
                foreach (DictionaryEntry de in _diastemaObjects)
                {
                    ((DiastemaObject) de.Value).ValuesChanged += po_ValuesChanged;
                }
            }


            if (_bridgeObjects != null && _bridgeObjects.Count > 0)
            {
                foreach (DictionaryEntry de in _bridgeObjects)
                {
                    ((BridgeObject) de.Value).ValuesChanged += po_ValuesChanged;
                }
            }

            if (_toothObjects != null && _toothObjects.Count > 0)
            {
                foreach (DictionaryEntry de in _toothObjects)
                {
                    var to = (ToothObject) de.Value;
                    to.ValuesChanged += po_ValuesChanged;
                    to.ValuesChanged += Teeth_ValuesChanged;
                }
            }

            if (_holes != null && _holes.Count > 0)
            {
                foreach (HoleObjectCollection h in _holes)
                {
                    h.ValuesChanged += po_ValuesChanged;
                }
            }
        }

        private void Teeth_ValuesChanged(object sender, EventArgs e)
        {
            // The cast expects a ToothObject as sender; AddDirtyStateListeners attaches this
            // handler only to tooth objects.
            OnToothPropertyChanged((ToothObject) sender);
        }

        private void OnToothPropertyChanged(ToothObject toothObject)
        {
            if (ToothPropertyChanged != null)
                ToothPropertyChanged(toothObject, null);
        }

        private void mo_MeasurementChanged(object sender, MeasurementChangedEventArgs e)
        {
            OnDirtyStateChange();
        }

        /// <summary>
        /// Forwards to every measure object. PocheDataManager calls this on a set each time the set
        /// is assigned as its active set.
        /// </summary>
        public void UnlockLastUpdate()
        {
            foreach (MeasureObject mo in _measureObjects)
            {
                mo.UnlockLastUpdate();
            }
        }

        private void OnDirtyStateChange()
        {
            // Nothing in this class sets the flag back to false; PocheDataManager clears it when
            // the set becomes active.
            IsDirty = true; //reset on save
            if (DirtyStateChanged != null)
            {
                DirtyStateChanged(this, null);
            }
        }

        private void po_ValuesChanged(object sender, EventArgs e)
        {
            OnDirtyStateChange();
        }


        #region IDeserializationCallback Members

        /// <summary>
        /// Serialized sets carry no event handlers, so without this step a deserialized set would
        /// never report edits.
        /// </summary>
        void IDeserializationCallback.OnDeserialization(object sender)
        {
            AddDirtyStateListeners();
        }

        #endregion

        /// <summary>
        /// Empties the six collections and drops Parent; the child objects are not disposed and
        /// their subscriptions are left as they are. An exception is logged and not rethrown, and
        /// any clear after the failing one is skipped.
        /// </summary>
        public void Dispose()
        {
            try
            {
                _bridgeObjects.Clear();
                _diastemaObjects.Clear();
                _holes.Clear();
                _measureObjects.Clear();
                _papilObjects.Clear();
                _toothObjects.Clear();
                Parent = null;
            }
            catch (Exception e)
            {
                log.Error("error in dispose", e);
            }
        }

        /// <summary>
        /// Must use HasDataofType!!!!
        /// </summary>
        [Obsolete("Use HasDataofType", true)]
        public bool HasPocheData()
        {
            // The Obsolete attribute has its error flag set, so any call fails to compile. The
            // body does what HasDataofType(PocheObjectTypes.Poche) does.
            try
            {
                MeasureObject o = null;
                foreach (ViewType v in Enum.GetValues(typeof(ViewType)))
                {
                    o = GetMeasureObject(PocheObjectTypes.Poche, v);
                    if (o != null && o.HasData())
                    {
                        return true;
                    } // of single view
                }
            }
            catch (Exception e)
            {
                log.Error("error", e);
            }

            return false;
        }

        /// <summary>
        /// Check to see if the Poche Dataset object has data of an option type
        /// </summary>
        public bool HasDataofType(PocheObjectTypes type)
        {
            // Returns true at the first view whose measure object of this type has data. Only
            // measure objects are checked, so in a set built by CreateInstance, Papil, Diastema,
            // Bridge and Hole give false here even when GetOptionsHash lists them. An exception is
            // logged and reported as false.
            try
            {
                MeasureObject o = null;
                foreach (ViewType v in Enum.GetValues(typeof(ViewType)))
                {
                    o = GetMeasureObject(type, v);
                    if (o != null && o.HasData())
                    {
                        return true;
                    } // of single view
                }
            }
            catch (Exception e)
            {
                log.Error("error", e);
            }

            return false;
        }
    }
}
