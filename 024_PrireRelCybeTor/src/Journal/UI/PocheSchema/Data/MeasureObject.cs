/*
 * Keeps one set of readings for a jaw view, keyed by tooth and between-tooth location names. The
 * measurement type decides which keys exist, and the object type decides their starting values.
 * The constructors fill a Measurements table. SetMeasurement and changes reported by that table
 * both go through OnMeasurementChanged, which stamps LastUpdated unless it is locked and then
 * raises MeasurementChanged. Readers get values back as text, as ints where blank or unparsable
 * reads as 0, as signed pixel offsets, or as an averaged index. MeasurementChanged and the lock
 * flag are left out of serialization, so AddChangeListener exists to reconnect this object to its
 * table.
 */
using System;
using System.Collections;
using System.Linq;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
    [Serializable]
    public class MeasureObject : IPocheDataObject
    {
        /// <summary>
        /// Values in this table may be ints or strings, depending on which constructor or
        /// SetMeasurement overload wrote them, so every reader compares or parses their ToString
        /// text.
        /// </summary>
        private Measurements ht;
        public enum MeasureType
        {
            FourPoint = 1,
            ThreePoint = 2,
            OnePoint = 3,
            BetweenToothPoint = 4
        }
        /// <summary>
        /// Filled only when ObjectType is set to Muco, from the values for the current View; it
        /// stays null for other object types.
        /// </summary>
        private int[] defaultValues;
        private MeasureType _MeasurementType;
        private ViewType _View;
        private PocheObjectTypes _objectType;
        private DateTime _lastUpdated;
        /// <summary>
        /// While true, changes keep the previous LastUpdated. The flag is not serialized, so a
        /// rebuilt object starts unlocked.
        /// </summary>
        [NonSerialized]
        private bool _lastUpdateLock;

        [field: NonSerialized()]
        public event MeasurementChangedEventHandler MeasurementChanged;
        public MeasureObject()
        {
            ht = new Measurements();
            AddChangeListener();
        }
        /// <summary>
        /// Removing the handler before adding it means repeated calls leave exactly one
        /// subscription. The Measurements setter does not subscribe, so a replaced table needs this
        /// call.
        /// </summary>
        public void AddChangeListener()
        {
            if (ht != null)
            {
                ht.MeasurementChanged -= new MeasurementChangedEventHandler(ht_MeasurementChanged);
                ht.MeasurementChanged += new MeasurementChangedEventHandler(ht_MeasurementChanged);
            }
        }

        /// <summary>
        /// Lays out the keys and zeroes them between BeginUpdate and EndUpdate. BetweenToothPoint
        /// gets only the between-teeth names, OnePoint gets one key per tooth, ThreePoint gets
        /// three keys per tooth, and FourPoint gets the three per tooth plus the between-teeth
        /// names.
        /// </summary>
        private MeasureObject(ViewType view, MeasureType type)
            : this()
        {
            View = view;
            MeasurementType = type;
            ht.BeginUpdate();
            if (MeasurementType == MeasureType.BetweenToothPoint)
            {
                foreach (string key in PocheUtils.GetBetweenTeethNames(View))
                {
                    ht[key] = 0;
                }
            }
            else
            {
                foreach (string name in PocheUtils.GetToothNames(View))
                {
                    if (MeasurementType == MeasureType.OnePoint)
                    {
                        ht[name] = 0;
                    }
                    else
                    {
                        // A tooth named T yields the keys "T.1", "T.2" and "T.3".
                        ht[name + ".1"] = 0;
                        ht[name + ".2"] = 0;
                        ht[name + ".3"] = 0;
                    }
                }

                if (MeasurementType == MeasureType.FourPoint)
                {
                    foreach (string key in PocheUtils.GetBetweenTeethNames(View))
                    {
                        ht[key] = 0;
                    }
                }
            }
            ht.EndUpdate();
        }
        /// <summary>
        /// The chained constructor has already set View, which the ObjectType setter below needs so
        /// that it loads Muco defaults for the right view. The same key layout is then walked
        /// again, replacing each int 0 with default text.
        /// </summary>
        public MeasureObject(ViewType view, MeasureType type, PocheObjectTypes o)
            : this(view, type)
        {
            ObjectType = o;
            ht.BeginUpdate();
            if (MeasurementType == MeasureType.BetweenToothPoint)
            {
                foreach (string key in PocheUtils.GetBetweenTeethNames(View))
                {
                    ht[key] = GetDefaultValue(key);
                }
            }
            else
            {
                foreach (string name in PocheUtils.GetToothNames(View))
                {
                    if (MeasurementType == MeasureType.OnePoint)
                    {
                        ht[name] = GetDefaultValue(name);
                    }
                    else
                    {
                        ht[name + ".1"] = GetDefaultValue(name + ".1");
                        ht[name + ".2"] = GetDefaultValue(name + ".2");
                        ht[name + ".3"] = GetDefaultValue(name + ".3");
                    }
                }

                if (MeasurementType == MeasureType.FourPoint)
                {
                    foreach (string key in PocheUtils.GetBetweenTeethNames(View))
                    {
                        ht[key] = GetDefaultValue(key);
                    }
                }
            }
            ht.EndUpdate();
        }

        /// <summary>
        /// For Muco, the location index from PocheUtils.CalcLocationIndex picks an entry of
        /// defaultValues, giving "0" when there are no defaults or the index is out of range. For
        /// example, an index of 2 with defaults {1,1,3} gives "3". Every other object type gets the
        /// empty string.
        /// </summary>
        private string GetDefaultValue(string location)
        {
            if (ObjectType == PocheObjectTypes.Muco)
            {
                if (defaultValues == null)
                {
                    return "0";
                }
                else
                {
                    int[] values = defaultValues;
                    int indx = PocheUtils.CalcLocationIndex(location);
                    if (indx >= 0 && indx < values.Length)
                    {
                        return values[indx].ToString();
                    }
                    else
                    {
                        return "0";
                    }
                }
            }
            else
            {
                return "";
            }
        } 

        public MeasureType MeasurementType
        {
            get { return _MeasurementType; }
            set { _MeasurementType = value; }
        }
        public ViewType View
        {
            get { return _View; }
            set { _View = value; }
        }

        public PocheObjectTypes ObjectType
        {
            get { return _objectType; }
            set
            {
                _objectType = value;
                // Only Muco loads defaults. Switching to another type keeps any defaults already
                // loaded, but GetDefaultValue ignores them for non-Muco types.
                switch (_objectType)
                {
                    case PocheObjectTypes.Muco:
                        defaultValues = DefaultValues.GetDefaultMucoValues(View);
                        break;
                }
            }
        }
        /// <summary>
        /// Assigning a new table does not move the change handler to it. Call AddChangeListener
        /// afterwards.
        /// </summary>
        public Measurements Measurements
        {
            get { return ht; }
            set { ht = value; }
        }

        /// <summary>
        /// Compares by text, so a stored string "5" and the int 5 count as equal, and no event is
        /// raised in that case.
        /// </summary>
        public void SetMeasurement(string key, int value)
        {
            if (Measurements.Contains(key) && Measurements[key].ToString() == value.ToString())
            {
                return;
            }
            Measurements[key] = value;
            OnMeasurementChanged(key, value);
        }
        public void SetMeasurement(string key, string value)
        {
            if (Measurements.Contains(key) && Measurements[key].ToString() == value)
            {
                return;
            }
            Measurements[key] = value;
            OnMeasurementChanged(key, value);
        }

        /// <summary>
        /// All change notifications pass through here, whether they come from SetMeasurement or are
        /// forwarded from the table by ht_MeasurementChanged.
        /// </summary>
        public void OnMeasurementChanged(string key, object value)
        {
            if (!_lastUpdateLock)
            {
                LastUpdated = DateTime.Now;
            }
            if (MeasurementChanged != null)
            {
                MeasurementChangedEventArgs e = new MeasurementChangedEventArgs();
                e.key = key;
                e.value = value;
                MeasurementChanged(this, e);
            }
        }
        /// <summary>
        /// Strings are returned as stored and other values as their ToString text. Any exception is
        /// written to the console and read as the empty string.
        /// </summary>
        public string GetMeasurement(string key)
        {
            try
            {
                if (Measurements[key] is string)
                {
                    return (string)Measurements[key];
                }
                else
                {
                    return Measurements[key].ToString();
                }
            }
            catch (Exception e)
            {
                Console.Write(e);
                return "";
            }
        }
        /// <summary>
        /// Empty text reads as 0, and text that int.Parse rejects is logged and also read as 0. For
        /// example, "abc" gives 0.
        /// </summary>
        int GetMeasurementInt(string key)
        {
            try
            {
                string val = GetMeasurement(key);
                if (val == null || val.Length == 0)
                {
                    val = "0";
                }
                return int.Parse(val);
            }
            catch (Exception e)
            {
                Console.Write(e);
                return 0;
            }
        }

        /// <summary>
        /// Lower-jaw views keep the sign of the mapped pixel value and all other views negate it.
        /// For example, if 3 mm maps to p pixels, an upper-jaw view returns -p.
        /// </summary>
        public int GetPixelValue(string key)
        {
            if (View == ViewType.LowerJaw_FrontView || View == ViewType.LowerJaw_RearView)
            {
                return PocheUtils.MapMM2Pixels(GetMeasurementInt(key));
            }
            else
            {
                return -1 * PocheUtils.MapMM2Pixels(GetMeasurementInt(key));
            }
        }

        /// <summary>
        /// The mean of all readings taken as ints, multiplied by 100. For example, the values 1, 0,
        /// 0, 1 give a total of 2 over 4 entries, so the index is 50. An empty table gives 0/0 in
        /// float arithmetic, which is NaN.
        /// </summary>
        public float CalculateIndex()
        {
            long total = 0;
            foreach (DictionaryEntry de in ht)
            {
                total = total + GetMeasurementInt((string)de.Key);
            }
            return ((float)total / ht.Count) * 100;
        }

        private void ht_MeasurementChanged(object sender, MeasurementChangedEventArgs e)
        {
            OnMeasurementChanged(e.key, e.value);
        }

        /// <summary>
        /// True as soon as any entry's text differs from its default text. For a non-Muco object,
        /// any non-empty value counts as data, including "0".
        /// </summary>
        public bool HasData()
        {
            foreach (DictionaryEntry de in ht)
            {
                string key = (string)de.Key;
                if (GetDefaultValue(key) != GetMeasurement(key))
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// View is copied before ObjectType so that the destination loads Muco defaults for the
        /// copied view. Keys are overwritten or added, and keys found only in the destination are
        /// left in place.
        /// </summary>
        public void CopyTo(object dest)
        {
            MeasureObject o = dest as MeasureObject;
            if (o != null)
            {
                o.View = View;
                o.MeasurementType = MeasurementType;
                o.ObjectType = ObjectType;
                o.LastUpdated = LastUpdated;
                foreach (DictionaryEntry item in Measurements)
                {
                    o.Measurements[item.Key] = item.Value;
                }
            }
        }

        /// <summary>
        /// Made from View and ObjectType, so two objects with the same view and type produce the
        /// same key.
        /// </summary>
        public string GetHashKey()
        {
            return string.Format("{0}:{1}", View.ToString(), ObjectType.ToString());
        }

        public DateTime LastUpdated 
        {
            get
            {
                return _lastUpdated;
            }
            set
            {
                _lastUpdated = value;
            }
        }

        /// <summary>
        /// Pair this with UnlockLastUpdate around changes that should not move LastUpdated.
        /// </summary>
        public void LockLastUpdateDate()
        {
            _lastUpdateLock = true;
        }
        public void UnlockLastUpdate()
        {
            _lastUpdateLock = false;
        }
    }
}
