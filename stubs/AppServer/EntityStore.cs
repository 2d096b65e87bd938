// Stand-in for the application server's database: one store per entity tag, kept as one XML file
// per tag in the data folder, so the data survive a restart.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Xml;
using System.Xml.Linq;

namespace AppServer
{
    /// <summary>
    /// The objects of one entity tag. Each stored element carries its change stamp in the attribute
    /// validSince, which is taken off before the element is sent.
    /// </summary>
    public class EntityStore
    {
        public const string STAMP = "validSince";

        private static long lastStamp;
        private readonly string file;

        public string Tag { get; }
        public List<XElement> Records { get; } = new List<XElement>();

        public EntityStore(string tag, string file)
        {
            Tag = tag;
            this.file = file;
            if (File.Exists(file))
            {
                Records.AddRange(XDocument.Load(file).Root.Elements());
            }
        }

        public bool Exists => File.Exists(file);

        /// <summary>
        /// Change stamps are milliseconds since 0001-01-01 and strictly rising, also across restarts.
        /// </summary>
        public static long NextStamp()
        {
            lock (typeof(EntityStore))
            {
                lastStamp = Math.Max(lastStamp + 1, DateTime.UtcNow.Ticks / TimeSpan.TicksPerMillisecond);
                return lastStamp;
            }
        }

        public static long StampOf(XElement record)
        {
            return (long?)record.Attribute(STAMP) ?? 0;
        }

        /// <summary>
        /// A copy of the stored element without the stamp attribute, ready to be sent.
        /// </summary>
        public static XElement Plain(XElement record)
        {
            XElement copy = new XElement(record);
            copy.SetAttributeValue(STAMP, null);
            return copy;
        }

        public static string Value(XElement record, string field)
        {
            return record.Element(field)?.Value;
        }

        public XElement FindByKey(string[] keys, XElement keySource)
        {
            return Records.FirstOrDefault(r => SameKey(keys, r, keySource));
        }

        public static bool SameKey(string[] keys, XElement a, XElement b)
        {
            foreach (string key in keys)
            {
                if (!Matcher.SameValue(Value(a, key) ?? "", Value(b, key) ?? ""))
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Gives every key field that is missing, empty or an int of 0 or less the next free number
        /// (the highest number stored in that field, or highest if that is higher, plus one).
        /// </summary>
        public void AssignKeys(string[] keys, XElement record, long highest = 0)
        {
            foreach (string key in keys)
            {
                string value = Value(record, key);
                if (!string.IsNullOrEmpty(value) && (!long.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, out long number) || number > 0))
                {
                    continue;
                }
                SetField(record, key, (Math.Max(MaxNumber(key), highest) + 1).ToString(CultureInfo.InvariantCulture));
            }
        }

        public long MaxNumber(string field)
        {
            long max = 0;
            foreach (XElement r in Records)
            {
                if (long.TryParse(Value(r, field), NumberStyles.Integer, CultureInfo.InvariantCulture, out long number) && number > max)
                {
                    max = number;
                }
            }
            return max;
        }

        /// <summary>
        /// True when some stored object of this entity carries the field.
        /// </summary>
        public bool HasField(string field)
        {
            return Records.Any(r => r.Element(field) != null);
        }

        public static void SetField(XElement record, string field, string value)
        {
            XElement element = record.Element(field);
            if (element == null)
            {
                record.Add(new XElement(field, value));
            }
            else
            {
                element.RemoveNodes();
                element.Value = value;
            }
        }

        /// <summary>
        /// Adds or replaces a record (same key) and stamps it; the caller saves.
        /// </summary>
        public XElement Put(string[] keys, XElement record)
        {
            XElement stored = new XElement(record.Name.LocalName == Tag ? record.Name : Tag, record.Attributes().Where(a => a.Name != STAMP), record.Nodes());
            XElement old = keys.Length > 0 ? FindByKey(keys, stored) : null;
            if (old != null)
            {
                Records[Records.IndexOf(old)] = stored;
            }
            else
            {
                Records.Add(stored);
            }
            stored.SetAttributeValue(STAMP, NextStamp());
            return stored;
        }

        /// <summary>
        /// Copies the fields of the given element over those of the stored record (fields the
        /// client left out stay as they are) and stamps it.
        /// </summary>
        public static void Merge(XElement stored, XElement changes)
        {
            foreach (XElement field in changes.Elements())
            {
                XElement old = stored.Element(field.Name);
                if (old == null)
                {
                    stored.Add(new XElement(field));
                }
                else
                {
                    old.ReplaceWith(new XElement(field));
                }
            }
            stored.SetAttributeValue(STAMP, NextStamp());
        }

        public void Save()
        {
            Directory.CreateDirectory(Path.GetDirectoryName(file));
            string temp = file + ".tmp";
            new XDocument(new XElement("store", new XAttribute("tag", Tag), Records)).Save(temp);
            if (File.Exists(file))
            {
                File.Delete(file);
            }
            File.Move(temp, file);
        }
    }

    /// <summary>
    /// All stores of one data folder; a store is read from its file the first time it is used.
    /// </summary>
    public class Stores
    {
        private readonly Dictionary<string, EntityStore> stores = new Dictionary<string, EntityStore>();

        public string Folder { get; }

        public Stores(string folder)
        {
            Folder = folder;
            Directory.CreateDirectory(folder);
        }

        public EntityStore this[string tag]
        {
            get
            {
                if (!stores.TryGetValue(tag, out EntityStore store))
                {
                    store = new EntityStore(tag, Path.Combine(Folder, tag + ".xml"));
                    stores[tag] = store;
                }
                return store;
            }
        }

        /// <summary>
        /// Fills every store named in the seed file that has no file yet with the seed objects of its
        /// tag (so a restart keeps the data, and an emptied data folder starts from the seed again). The seed's
        /// comments are not stored: a comment among a keyword's items would reach the clients as an item.
        /// </summary>
        public void Seed(string seedFile)
        {
            if (!File.Exists(seedFile))
            {
                return;
            }
            foreach (IGrouping<string, XElement> group in XDocument.Load(XmlReader.Create(seedFile, new XmlReaderSettings { IgnoreComments = true })).Root.Elements().GroupBy(e => e.Name.LocalName))
            {
                EntityStore store = this[group.Key];
                if (store.Exists)
                {
                    continue;
                }
                foreach (XElement record in group)
                {
                    store.Put(new string[0], record);
                }
                store.Save();
            }
        }
    }
}
