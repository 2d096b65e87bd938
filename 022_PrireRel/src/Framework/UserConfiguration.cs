/*
 * Holds a user's settings for list view column order and widths, splitter distances, per-list
 * column order and sort, window positions and a journal flag, and stores them as one serialized
 * string per user through UserConfigurationManager. Load fetches and deserializes that string and
 * copies the result into this instance by reflection over its public properties. If nothing usable
 * is found, it resets to defaults instead. Load then registers the instance in the static provider
 * slots, so callers read and write settings through the provider interfaces. Each kind of setting
 * lives in a private lookup keyed by configuration name, and an array property whose setter
 * rebuilds that lookup exposes it to serialization. Save serializes the whole instance back for
 * the current user.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using System.Xml.Serialization;
using log4net;
using PrireRel.Configuration;
using PrireRel.General;

namespace PrireRel.Framework
{
    /// <summary>
    /// Root of the stored settings; only public read-write properties and public fields are copied
    /// by Load and Reset, so a new setting has to be exposed that way to be carried over.
    /// </summary>
    [XmlRootAttribute(Namespace = "PrireRel.Framework", IsNullable = false)]
    public class UserConfiguration : IListViewConfigProvider, ISplitContainerConfigProvider, IGLacialListviewConfigProvider, IWindowPositionConfig
    {
        #region Variables

        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Saved layout of one list view: a name plus one element per column with its display
        /// position, header text and width. Columns are matched by header text, so texts are
        /// expected to be unique within one list view.
        /// </summary>
        public class ListViewConfiguration
        {
            private string name;
            private ColumnHeaderConfigElement[] columnHeaderConfigElements;

            public ListViewConfiguration()
            {
            }

            /// <summary>
            /// One saved column; Pos is the zero-based slot the column takes in the array
            /// GetColumns returns, and it must be below the owning configuration's column count.
            /// </summary>
            public class ColumnHeaderConfigElement
            {
                #region Variables

                int pos;
                string text;
                int width;

                #endregion

                public ColumnHeaderConfigElement()
                {

                }

                public ColumnHeaderConfigElement(int pos, string text, int width)
                {
                    Pos = pos;
                    Text = text;
                    Width = width;
                }

                #region Properties

                public int Pos
                {
                    get { return pos; }
                    set { pos = value; }
                }

                public string Text
                {
                    get { return text; }
                    set { text = value; }
                }

                public int Width
                {
                    get { return width; }
                    set { width = value; }
                }

                #endregion
                
            }

            /// <summary>
            /// Snapshots the given columns in array order, so Pos is just the array index: columns
            /// [Name, Date] become (0, Name, width) and (1, Date, width).
            /// </summary>
            public ListViewConfiguration(string ConfigName, ColumnHeader[] Columns)
            {
                Name = ConfigName;
                List<ColumnHeaderConfigElement> cc = new List<ColumnHeaderConfigElement>();
                int pos = 0;
                foreach (ColumnHeader column in Columns)
                {
                    ColumnHeaderConfigElement chce = new ColumnHeaderConfigElement(pos, column.Text, column.Width);
                    cc.Add(chce);
                    pos++;
                }

                ColumnHeaderConfigElements = cc.ToArray();
            }
            #region Properties

            public string Name
            {
                get { return name; }
                set { name = value; }
            }

            /// <summary>
            /// Reads the element array directly, so it fails when the array was never assigned, as
            /// after the parameterless constructor.
            /// </summary>
            public int ColumnCount
            {
                get
                {
                    return ColumnHeaderConfigElements.Length;
                }
            }

            /// <summary>
            /// Linear scan comparing header text with string.Equals, so the match is exact and
            /// case-sensitive.
            /// </summary>
            public bool HasColumn(string name)
            {
                foreach (ColumnHeaderConfigElement colelm in ColumnHeaderConfigElements)
                {
                    if (colelm.Text.Equals(name))
                    {
                        return true;
                    }
                }

                return false;
            }

            /// <summary>
            /// Same scan as HasColumn, but it returns the first matching element, or null when no
            /// text matches.
            /// </summary>
            public ColumnHeaderConfigElement GetColumnHeaderConfigElement(string name)
            {
                foreach (ColumnHeaderConfigElement colelm in ColumnHeaderConfigElements)
                {
                    if (colelm.Text.Equals(name))
                    {
                        return colelm;
                    }
                }

                return null;
            }

            public ColumnHeaderConfigElement[] ColumnHeaderConfigElements
            {
                get { return columnHeaderConfigElements; }
                set { columnHeaderConfigElements = value; }
            }
            #endregion
            
        }


        /// <summary>
        /// List view configurations keyed by their Name; it stays null until SetColumns or the
        /// ListViewConfigurations setter creates it, which is why every reader checks for null.
        /// </summary>
        private Hashtable ListViewConfigurationsHash;
        /// <summary>
        /// Default false, which Reset restores.
        /// </summary>
        private bool journalCollateScorRegistrations = false;
        /// <summary>
        /// Starts non-null so a new or reset instance has a usable dictionary; PopulateFromObject
        /// copies the reference from the source instance, not its contents.
        /// </summary>
        private WindowPositionDictionary _windowPositions = new WindowPositionDictionary();

        #endregion

        #region Constructors
        
        public UserConfiguration()
        {
        }

        #endregion

        #region IO

        /// <summary>
        /// Saves the configuration into the database for the user
        /// </summary>
        /// <returns></returns>
        public bool Save()
        {
            UserConfigurationManager confManager = new UserConfigurationManager();
            int userId = -1;
            try
            {
                // Reading the current user sits inside the try, so a failure there is logged with
                // userId still -1 and reported as false instead of thrown.
                userId = Statics.TMCUser.UserId;
                string serializedConfiguration = Serialization.SerializeObject(this);
                confManager.SetUserConfiguration(userId, serializedConfiguration);
                return true;
            }
            catch (Exception ex)
            {
                log.Error("Failed to save configuration for user with id = " + userId, ex);
                return false;
            }

        }

        /// <summary>
        /// Loads the configuration from the database
        /// </summary>
        public void Load()
        {
            object deserializedUserConfiguation = null;
            UserConfigurationManager confManager = new UserConfigurationManager();
            int userId = -1;
            string serializedConfiguration = "";
            try
            {
                // Any failure here, whether reading the user, fetching or deserializing, is only
                // logged; deserializedUserConfiguation then stays null and the instance falls back
                // to defaults below.
                userId = Statics.TMCUser.UserId;
                serializedConfiguration = confManager.GetUserConfiguration(userId);
                // An empty or missing stored string is treated like a failure, and defaults are
                // used.
                if (!String.IsNullOrEmpty(serializedConfiguration))
                {
                    deserializedUserConfiguation = Serialization.DeserializeObject(serializedConfiguration, GetType());
                }
            }
            catch (Exception ex)
            {
                log.Error("Failed to load configuration for user with id = " + userId, ex);
                // Dont throw, just reset :)
            }

            // Both branches overwrite every public property and field of this instance, so
            // settings made before Load are discarded either way.
            if (deserializedUserConfiguation == null)
            {
                Reset();
            }
            else
            {
                PopulateFromObject(deserializedUserConfiguation);
            }

            // Register this instance as providers of config
            PrireRel.Configuration.Statics.TMCListViewConfigProvider = this;
            // Registration runs on both paths, so after Load the static slots point at this
            // instance even when it holds only defaults; the explicitly implemented interface
            // members are reached through such references.
            PrireRel.Configuration.Statics.TMCSplitContainerConfigProvider = this;
            PrireRel.Configuration.Statics.TMCSimpleConfigProvider = this;
            PrireRel.Configuration.Statics.TMCWindowPositionConfig = this;

        }

        #endregion

        #region Reset and Populate

        /// <summary>
        /// Resets the UserConfiguation. Essentially creates a new instance and fetches all public properties from that instance, and sets those properties to this current instance.
        /// This will effectively set all variables in this class to defaults, as specified in the variable declarations, and in the constructor, if any.
        /// </summary>
        public void Reset()
        {
            // Creat an instance of this class, so all variable declarations are initialized and set to defaults.
            object newInstance = Activator.CreateInstance(GetType());

            // Now populate this from the new instance, all properties defined for the class, will have default values now! :)
            PopulateFromObject(newInstance);
        }

        /// <summary>
        /// Shallow copy by reflection: each public property's getter on source feeds the same
        /// property's setter here, then each public field is copied. The private lookups are
        /// therefore rebuilt by the array property setters, while reference values such as
        /// WindowPositions end up shared with source. Source must be an instance of this type,
        /// because the PropertyInfo objects come from GetType().
        /// </summary>
        private void PopulateFromObject(object source)
        {
            // Public properties
            foreach (PropertyInfo pi in GetType().GetProperties())
            {
                // Every public property of this class has both accessors; a get-only public
                // property would make SetValue throw here.
                pi.SetValue(this, pi.GetValue(source, null), null);
            }
            // Public vafriables
            foreach (FieldInfo fi in GetType().GetFields())
            {
                // The class declares no public instance fields, so this loop only takes effect if
                // one is added.
                fi.SetValue(this, fi.GetValue(source));
            }
        }

        #endregion

        #region Data stuff

        public bool JournalCollateScorRegistrations
        {
            get { return journalCollateScorRegistrations; }
            set { journalCollateScorRegistrations = value; }
        }

        public WindowPositionDictionary WindowPositions
        {
            get { return _windowPositions; }
            set { _windowPositions = value; }
        }

        /// <summary>
        /// Serialization view of ListViewConfigurationsHash: the getter builds a fresh array on
        /// each call, in no particular order and empty when the hash is null, so changing the array
        /// does not change the stored set, although the element objects are shared.
        /// </summary>
        public ListViewConfiguration[] ListViewConfigurations
        {
            get
            {
                List<ListViewConfiguration> listviewconfigurations = new List<ListViewConfiguration>();
                if (ListViewConfigurationsHash != null)
                {
                    foreach (ListViewConfiguration ldc in ListViewConfigurationsHash.Values)
                    {
                       listviewconfigurations.Add(ldc);
                    }
                }
                return listviewconfigurations.ToArray();
            }
            set
            {
                // The setter always replaces the hash, so assigning null clears every list view
                // configuration.
                ListViewConfigurationsHash = new Hashtable();
                if (value == null)
                {
                    // Do nothing further
                    return;
                }
                foreach (ListViewConfiguration ldc in value)
                {
                    // Indexer assignment rather than Add, so two entries with the same Name do not
                    // throw and the later one wins.
                    ListViewConfigurationsHash[ldc.Name] = ldc;
                }

            }
        }

        #endregion

        #region ListView Config

        /// <summary>
        /// Rebuilds the saved column order for ConfigName from the columns the caller offers,
        /// applying saved widths in place on those ColumnHeader objects, and returns null when
        /// nothing is stored under that name. The result has one slot per saved column: offered
        /// columns missing from the saved set are dropped, and saved columns not offered leave null
        /// slots. Example: saved [Name w100 at 0, Date w80 at 1] and offered [Date, Size, Name]
        /// give [Name(100), Date(80)], with Size left out.
        /// </summary>
        public ColumnHeader[] GetColumns(string ConfigName, ColumnHeader[] PossibleColumns)
        {
            if (ListViewConfigurationsHash != null)
            {
                if (ListViewConfigurationsHash.Contains(ConfigName))
                {
                    // WARNING: We assume that Text is unique (this should be enforced on the client!)
                    ListViewConfiguration lconfig = (ListViewConfiguration)ListViewConfigurationsHash[ConfigName];

                    // We know about this listview
                    ColumnHeader[] OrderedColumns = new ColumnHeader[lconfig.ColumnHeaderConfigElements.Length];

                    // Find columns which exists in both lists and set them
                    foreach (ColumnHeader column in PossibleColumns)
                    {
                        if (lconfig.HasColumn(column.Text))
                        {
                            ListViewConfiguration.ColumnHeaderConfigElement canbe = lconfig.GetColumnHeaderConfigElement(column.Text);
                            column.Width = canbe.Width;
                            // Pos indexes an array sized from the same configuration, so it stays
                            // in range as long as the saved positions run 0..count-1, as the
                            // ListViewConfiguration constructor produces them.
                            OrderedColumns[canbe.Pos] = column;
                        }
                    }
                    return OrderedColumns;
                }
            }
            return null;
        }

        /// <summary>
        /// Replaces any layout stored under ConfigName with a snapshot of Columns in their current
        /// order and widths, creating the hash on first use; nothing reaches the database until
        /// Save is called.
        /// </summary>
        public void SetColumns(string ConfigName, ColumnHeader[] Columns)
        {

            ListViewConfiguration listview = new ListViewConfiguration(ConfigName, Columns);
            if (ListViewConfigurationsHash == null)
            {
                ListViewConfigurationsHash = new System.Collections.Hashtable();
            }
            ListViewConfigurationsHash[listview.Name] = listview;

        }

        #endregion

        #region SplitContainer

        #region Classes

        /// <summary>
        /// Saved splitter distance for one named split container; ConfigName repeats the dictionary
        /// key so the array form can rebuild the lookup.
        /// </summary>
        public class SplitterPanelConfiguration
        {
            public string ConfigName { get; set; }
            public int SplitValue { get; set; }

            public SplitterPanelConfiguration()
            {

            }
        }

        #endregion

        #region Methods

        /// <summary>
        /// Returns 0 both for a null or empty name and for a name with nothing stored, so a caller
        /// cannot tell an unsaved splitter from a saved distance of 0.
        /// </summary>
        int ISplitContainerConfigProvider.GetSplitValue(string configName)
        {
            var returnValue = 0;

            if (!string.IsNullOrEmpty(configName))
            {
                if (splitterPanelConfigs.ContainsKey(configName))
                {
                    returnValue = splitterPanelConfigs[configName].SplitValue;
                }
            }

            return returnValue;
        }

        /// <summary>
        /// Null or empty names are ignored; otherwise the distance updates the existing entry in
        /// place or adds a new one.
        /// </summary>
        void ISplitContainerConfigProvider.SetSplitValue(string configName, int distance)
        {
            if (!string.IsNullOrEmpty(configName))
            {
                if (splitterPanelConfigs.ContainsKey(configName))
                {
                    splitterPanelConfigs[configName].SplitValue = distance;
                }
                else
                {
                    splitterPanelConfigs.Add(configName, new SplitterPanelConfiguration() { ConfigName = configName, SplitValue = distance });
                }
            }
        }

        /// <summary>
        /// Lookup behind the ISplitContainerConfigProvider members, initialized here so it is
        /// non-null on a new instance.
        /// </summary>
        private Dictionary<string, SplitterPanelConfiguration> splitterPanelConfigs = new Dictionary<string, SplitterPanelConfiguration>();

        #endregion

        #region Properties

        /// <summary>
        /// The setter replaces the whole lookup using Dictionary.Add, so the array must not be
        /// null, and two entries with the same ConfigName throw ArgumentException, unlike the
        /// Hashtable-based ListViewConfigurations setter.
        /// </summary>
        public SplitterPanelConfiguration[] SplitterPanelConfigurations
        {
            get
            {
                return splitterPanelConfigs.Values.ToArray();
            }
            set
            {
                splitterPanelConfigs = new Dictionary<string, SplitterPanelConfiguration>();

                foreach (var spc in value)
                {
                    splitterPanelConfigs.Add(spc.ConfigName, spc);
                }
            }
        }

        #endregion
        
        #endregion

        #region GlacialListView

        #region Classes

        /// <summary>
        /// Saved state for one named list: ColumnOrder holds column names in display order, while
        /// SortColumn and SortAscending hold the sort. An entry created only by SetSortColumn has a
        /// null ColumnOrder, and one created only by SetColumnOrder has a null SortColumn.
        /// </summary>
        public class GlacialListViewConfig
        {
            public string ConfigName { get; set; }
            public string[] ColumnOrder { get; set; }
            public string SortColumn { get; set; }
            public bool SortAscending { get; set; }

            public GlacialListViewConfig()
            {

            }
        }

        #endregion

        #region Methods

        /// <summary>
        /// There is no null-or-empty check here, so a null configName makes ContainsKey throw
        /// ArgumentNullException. An existing entry's ColumnOrder array is returned as stored and
        /// may be null; only a missing entry yields an empty list.
        /// </summary>
        IEnumerable<string> IGLacialListviewConfigProvider.GetColumnOrder(string configName)
        {
            if (GLVConfigs.ContainsKey(configName))
            {
                return GLVConfigs[configName].ColumnOrder;
            }

            return new List<string>();
        }

        void IGLacialListviewConfigProvider.SetColumnOrder(string configName, IEnumerable<string> value)
        {
            if (!string.IsNullOrEmpty(configName))
            {
                if (GLVConfigs.ContainsKey(configName))
                {
                    // ToArray snapshots value, so later changes to the caller's sequence do not
                    // alter the stored order; value must not be null.
                    GLVConfigs[configName].ColumnOrder = value.ToArray();
                }
                else
                {
                    GLVConfigs.Add(configName, new GlacialListViewConfig() { ConfigName = configName, ColumnOrder = value.ToArray() });
                }
            }
        }

        

        /// <summary>
        /// Mirrors SetColumnOrder: it ignores null or empty names, and either updates the sort
        /// fields of an existing entry or creates one with only the sort fields set.
        /// </summary>
        void IGLacialListviewConfigProvider.SetSortColumn(string configName, string columnName, bool sortAscending)
        {
            if (!string.IsNullOrEmpty(configName))
            {
                if (GLVConfigs.ContainsKey(configName))
                {
                    GLVConfigs[configName].SortColumn = columnName;
                    GLVConfigs[configName].SortAscending = sortAscending;
                }
                else
                {
                    GLVConfigs.Add(configName, new GlacialListViewConfig() { ConfigName = configName, SortAscending = sortAscending, SortColumn = columnName });
                }
            }
        }

        /// <summary>
        /// A null or empty stored SortColumn counts as no sort: the method returns the empty string
        /// with sortAscending false, the same as for an unknown name.
        /// </summary>
        string IGLacialListviewConfigProvider.GetSortColumn(string configName, out bool sortAscending)
        {
            if (GLVConfigs.ContainsKey(configName))
            {
                var glvc = GLVConfigs[configName];
                if (!string.IsNullOrEmpty(glvc.SortColumn))
                {
                    sortAscending = GLVConfigs[configName].SortAscending;
                    return glvc.SortColumn;
                }
            }

            sortAscending = false;
            return "";
        }

        /// <summary>
        /// Lookup behind the IGLacialListviewConfigProvider members, exposed for serialization
        /// through GlacialListViewConfigurations.
        /// </summary>
        private Dictionary<string, GlacialListViewConfig> GLVConfigs = new Dictionary<string, GlacialListViewConfig>();

        #endregion

        #region Properties

        /// <summary>
        /// Same contract as SplitterPanelConfigurations: the getter returns a fresh array, and the
        /// setter rebuilds the lookup with Add, so null input or a duplicate ConfigName throws.
        /// </summary>
        public GlacialListViewConfig[] GlacialListViewConfigurations
        {
            get
            {
                return GLVConfigs.Values.ToArray();
            }
            set
            {
                GLVConfigs = new Dictionary<string, GlacialListViewConfig>();

                foreach (GlacialListViewConfig glc in value)
                {
                    GLVConfigs.Add(glc.ConfigName, glc);
                }
            }
        }

        #endregion

        #endregion
    }
}
