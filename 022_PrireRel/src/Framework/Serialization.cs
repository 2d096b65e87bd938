/*
 * Holds static helpers that turn objects into XML with XmlSerializer, either as an in-memory
 * string or as a file, plus a settings object that the same serializer can persist. That object
 * stores window positions and, for each named list view, its column order and widths. SetColumns
 * records the current columns of a list view under a name, and GetColumns later puts them back in
 * the saved order on supplied ColumnHeader objects. A second class stops a worker thread and
 * clears the caller's reference to it.
 */
using System;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Serialization;
using System.Collections;
using PrireRel.Configuration;
using System.Collections.Generic;
using System.IO;
using System.Text;


namespace PrireRel.Framework
{
    #region Serialization
    /// <summary>
    /// Instances are meant to be written and read whole through Save and Load, so the state to be
    /// kept is exposed as public read/write properties the serializer can reach.
    /// </summary>
    public class Serialization
    {
        #region Hjælpe metoder incl XMLserialisering af objekter
        public static string UTF8ByteArrayToString(byte[] characters)
        {
            UTF8Encoding encoding = new UTF8Encoding();
            // A byte order mark at the start of the array is not stripped here; it becomes a
            // leading U+FEFF character in the string.
            string constructedString = encoding.GetString(characters);
            return (constructedString);
        }

        public static Byte[] StringToUTF8ByteArray(string pXmlString)
        {
            UTF8Encoding encoding = new UTF8Encoding();
            Byte[] byteArray = encoding.GetBytes(pXmlString);
            return byteArray;
        }

        // Here we deserialize it back into its original form
        public static Object DeserializeObject(string pXmlizedString, Type t)
        {
            XmlSerializer xs = new XmlSerializer(t);
            // The string is turned back into UTF-8 bytes so the serializer can read it as a
            // stream.
            System.IO.MemoryStream memoryStream = new MemoryStream(StringToUTF8ByteArray(pXmlizedString));
            XmlTextWriter xmlTextWriter = new XmlTextWriter(memoryStream, Encoding.UTF8);
            return xs.Deserialize(memoryStream);
        }

        // Here we serialize an object into an xml string
        public static string SerializeObject(Object o)
        {
            string xmlizedString = null;
            MemoryStream memoryStream = new MemoryStream();
            XmlSerializer xs = new XmlSerializer(o.GetType());
            // Encoding.UTF8 makes the writer emit a byte order mark before the XML declaration.
            XmlTextWriter xmlTextWriter = new XmlTextWriter(memoryStream, Encoding.UTF8);

            xs.Serialize(xmlTextWriter, o);
            // The writer's base stream is the same MemoryStream, which now holds the complete
            // serialized bytes.
            memoryStream = (MemoryStream)xmlTextWriter.BaseStream;
            xmlizedString = UTF8ByteArrayToString(memoryStream.ToArray());
            // Drops the first character, the U+FEFF that the byte order mark decodes to, so the
            // returned string begins at the XML declaration.
            return xmlizedString.Remove(0, 1);
        }

        public static T Load<T>(string filename)
        {
            return Load<T>(filename, null);
        }

        /// <summary>
        /// extraTypes lets the serializer handle derived types that appear in fields declared as a
        /// base type; null means none are needed.
        /// </summary>
        public static T Load<T>(string filename, Type[] extraTypes)
        {
            StreamReader stream = null;
            try
            {
                XmlSerializer xmlSerializer;
                if (extraTypes == null)
                    xmlSerializer = new XmlSerializer(typeof(T));
                else
                    xmlSerializer = new XmlSerializer(typeof(T), extraTypes);
                stream = new StreamReader(filename);
                return (T)xmlSerializer.Deserialize(stream);
            }
            finally
            {
                // The reader is closed even when deserialization throws, so the file handle is
                // released.
                if (stream != null)
                    stream.Close();
                stream = null;
            }
        }

        public static void Save(Object o, string filename)
        {
            Save(o, filename, null);
        }

        public static void Save(Object o, string filename, Type[] extraTypes)
        {
            StreamWriter stream = null;
            try
            {
                // The file is created, or truncated if it already exists, before any XML is
                // written.
                stream = new StreamWriter(filename);
                XmlSerializer xmlSerializer = null;
                if (extraTypes == null)
                    xmlSerializer = new XmlSerializer(o.GetType());
                else
                    xmlSerializer = new XmlSerializer(o.GetType(), extraTypes);
                xmlSerializer.Serialize(stream, o);
            }
            finally
            {
                if (stream != null)
                    stream.Close();
                stream = null;
            }
        }

        #endregion

        private WindowPositionDictionary _windowPositions = new WindowPositionDictionary();
        public WindowPositionDictionary WindowPositions
        {
            get { return _windowPositions; }
            set { _windowPositions = value; }
        }

        /// <summary>
        /// Keyed by configuration name, so each name holds at most one configuration.
        /// </summary>
        Hashtable ListViewConfigurationsHash;
        /// <summary>
        /// Exposes the table as an array because XmlSerializer cannot handle a Hashtable directly.
        /// The getter returns an empty array when nothing is stored, and Hashtable gives no fixed
        /// order.
        /// </summary>
        public ListViewConfiguration[] ListViewConfigurations
        {
            get
            {
                List<ListViewConfiguration> a = new List<ListViewConfiguration>();

                if (ListViewConfigurationsHash != null)
                {
                    foreach (ListViewConfiguration c in ListViewConfigurationsHash.Values)
                    {
                        a.Add(c);
                    }
                }
                return a.ToArray();

            }
            set
            {
                ListViewConfigurationsHash = new Hashtable();
                if (value == null) { return; }
                foreach (ListViewConfiguration c in value)
                {
                    // If two entries share a Name, the later one replaces the earlier.
                    ListViewConfigurationsHash[c.Name] = c;
                }
            }
        }

        
        /// <summary>
        /// Returns null when no configuration has that name. Matched columns have their Width
        /// overwritten in place.
        /// </summary>
        public ColumnHeader[] GetColumns( string ConfigName, ColumnHeader[] PossibleColumns)
        {
            if (ListViewConfigurationsHash != null)
            {
                if (ListViewConfigurationsHash.Contains(ConfigName))
                {
                    ListViewConfiguration a = (ListViewConfiguration)ListViewConfigurationsHash[ConfigName];
                    // The result has one slot per saved column. A saved column with no matching
                    // header in PossibleColumns leaves its slot null.
                    ColumnHeader[] rE = new ColumnHeader[a.ColumnHeaderConfigElements.Length];
                    foreach (ColumnHeader col in PossibleColumns)
                    {
                        if (a.HasColumn(col.Text))
                        {
                            ListViewConfiguration.ColumnHeaderConfigElement cc = a.GetColumnHeaderConfigElement(col.Text);
                            col.Width = cc.Width;
                            // Saved position decides the slot. For example, saved A at 0 and B at
                            // 1, with PossibleColumns [B, C, A], gives [A, B]; C is left out
                            // because it was not saved.
                            rE[cc.Pos] = col;
                        }
                    }
                    return rE;
                }
            }
            return null;
        }



        public void SetColumns(string ConfigName, ColumnHeader[] Columns)
        {
            // Captures the columns in the order given, so array index becomes the saved position.
            ListViewConfiguration s = new ListViewConfiguration(ConfigName, Columns);
            if (ListViewConfigurationsHash == null)
            {
                ListViewConfigurationsHash = new Hashtable();
            }
            // Replaces any earlier configuration stored under the same name.
            ListViewConfigurationsHash[s.Name] = s;
        }


        public class ListViewConfiguration
        {
            string name;
            /// <summary>
            /// A parameterless constructor is required by XmlSerializer.
            /// </summary>
            public ListViewConfiguration()
            {

            }
            public ListViewConfiguration(string ConfigName, ColumnHeader[] Columns)
            {
                Name = ConfigName;
                List< ColumnHeaderConfigElement> al = new List<ColumnHeaderConfigElement>();
                // Positions run from 0 to Columns.Length - 1, which matches the indexes GetColumns
                // writes into.
                int pos = 0;
                foreach (ColumnHeader col in Columns)
                {
                    ColumnHeaderConfigElement c = new ColumnHeaderConfigElement(pos, col.Text, col.Width);
                    al.Add(c);
                    pos++;
                }
                ColumnHeaderConfigElements = al.ToArray();
            }

            public string Name
            {
                get { return name; }
                set { name = value; }
            }

            public int ColumnCount
            {
                get { return ColumnHeaderConfigElements.Length; }
            }

            public bool HasColumn(string name)
            {
                foreach (ColumnHeaderConfigElement c in ColumnHeaderConfigElements)
                {
                    // Matching is by header text, exact and case-sensitive. Two columns with the
                    // same text can't be told apart, and the first one wins.
                    if (c.Text.Equals(name))
                    {
                        return true;
                    }
                }
                return false;
            }

            public ColumnHeaderConfigElement GetColumnHeaderConfigElement(string name)
            {
                foreach (ColumnHeaderConfigElement c in ColumnHeaderConfigElements)
                {
                    if (c.Text.Equals(name))
                    {
                        return c;
                    }
                }
                // Callers check HasColumn first, so null is not expected there.
                return null;
            }

            ColumnHeaderConfigElement[] columnHeaderConfigElements;
            public ColumnHeaderConfigElement[] ColumnHeaderConfigElements
            {
                get { return columnHeaderConfigElements; }
                set { columnHeaderConfigElements = value; }
            }
            /// <summary>
            /// Records one column's saved slot, header text and width.
            /// </summary>
            public class ColumnHeaderConfigElement
            {
                public ColumnHeaderConfigElement()
                {

                }
                public ColumnHeaderConfigElement(int pos, string text, int width)
                {
                    Pos = pos;
                    Text = text;
                    Width = width;
                }


                int pos;
                public int Pos
                {
                    get { return pos; }
                    set { pos = value; }
                }
                string text;
                public string Text
                {
                    get { return text; }
                    set { text = value; }
                }
                int width;
                public int Width
                {
                    get { return width; }
                    set { width = value; }
                }
            }
        }
    }
    #endregion

    #region Threading
    public class Threading
    {
        /// <summary>
        /// Passed by ref so the caller's own variable is set to null.
        /// </summary>
        public static void TerminateThread(ref System.Threading.Thread aThread)
        {
            if (aThread != null)
            {
                if (aThread.IsAlive == true)
                {
                    try
                    {
                        aThread.Abort();
                        // Waits up to 20000 ms for the thread to end after the abort request. It
                        // does not wait indefinitely.
                        aThread.Join(20000);
                    }
                    catch (Exception)
                    {
                    }
                }
                // The reference is cleared whether or not the thread was still alive and whether
                // or not Abort or Join threw.
                aThread = null;
            }
        }
    }

    #endregion
}
