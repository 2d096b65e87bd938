/*
 * Collects static helpers that child schema screens use to read data outside a business object,
 * plus two small view classes. LaunchStandardActivity assembles arguments for function F9100 from
 * the child, the general configuration and the current user, then asks the given process to launch
 * it. The three Resolve methods build receiver lists of NemSMSComboWrapper entries, which
 * PopulateNemSMSComboWrapperComboBox binds to a combo box through the wrapper's Display, Key and
 * Sort properties. JournalSchemaListItem pairs a journal schema title with the documented date
 * found through its item manager.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using ChildDL = PrireRel.ObdeRa.Child.DL;
using DistrictDL = PrireRel.ObdeRa.District.DL;
using LADL = PrireRel.ObdeRa.LocalArea.DL;
using PersonDL = PrireRel.ObdeRa.Person.DL;
using System.Reflection;
using PrireRel.ObdeRa.Framework;
using ChildBM = PrireRel.ObdeRa.Child.BM;
using ParentDL = PrireRel.ObdeRa.Parent.DL;
using RelationDL = PrireRel.ObdeRa.Relation.DL;
using Statics = PrireRel.Framework.Statics;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.Data;
using log4net;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.UI
{
    /// <summary>
    /// Class with different helper functions - The goal is only to have BL objects in the P layer, and therefor I need a place to store my helper functions for retreiving data that is not strictly in a business object.
    /// </summary>
    public class ChildUIHelper
    {
        public const string CONST_MSG_SCHEMA_SAVED = "Skemaet blev gemt";
        public const string CONST_MSG_SCHEMA_IS_NOT_SAVED = "Skemaet er IKKE gemt";
        public const string CONST_MSG_SCHEMA_IS_INCOMPLETE = "Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.";

        public const string COMBO_WILDCARD = "Alle";
        public const string COMBO_NONE = "<INGEN>";

        /// <summary>
        /// Names of keys in pushed FunctionArguments; ChildSchemaUIP adds the first three as
        /// literal strings with the same text.
        /// </summary>
        public const string CONST_PUSH_ARGUMENT_HEALTH_CHART_DATA_SAVED = "HealthChartDataSaved";
        public const string CONST_PUSH_ARGUMENT_DIET_DATA_SAVED = "DietDataSaved";
        public const string CONST_PUSH_ARGUMENT_CHILD_DETAILS_DATA_SAVED = "ChildDetailsDataSaved";
        public const string CONST_PUSH_ARGUMENT_BIRTH_INFORMATION_SAVED = "BirthInformationSaved";
        public const string CONST_PUSH_ARGUMENT_GROWTH_CHART_HAS_CHANGES = "GrowthChartHasChanges";
        public const string CONST_PUSH_ARGUMENT_GROWTH_CHART_REQUEST_SAVE = "GrowthChartRequestSave";
        public const string CONST_PUSH_ARGUMENT_GROWTH_CHART_PERFORM_SAVE = "GrowthChartPerformSave";

        /// <summary>
        /// Fetched once when the class is first used and shared by every call; a factory object of
        /// another type makes that first use throw TypeInitializationException.
        /// </summary>
        private static DistrictDL.DistrictDataManager ddm = (DistrictDL.DistrictDataManager)DataManagerFactory.districtDataManager;
        private static PersonDL.PersonDataManager pdm = (PersonDL.PersonDataManager)DataManagerFactory.personDataManager;
        private static LADL.LocalAreaDataManager locdm = (LADL.LocalAreaDataManager)DataManagerFactory.localAreaDataManager;

        // In regular schemas the startup of the standard schema is basically a constant, so I have written this standard function
        public static void LaunchStandardActivity(BaseUIP uip, ChildDL.ChildObject child)
        {
            // The arguments carry entityObject, person and at most one of district or localarea.
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F9100");

            args.FuncArgs["entityObject"] = child;
            GeneralConfig config = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

            // A configured chair id takes precedence: the local area branch runs only when
            // DefaultChairId is empty and DefaultLocalAreaId is set, and with neither set no
            // location is added.
            if (config.DefaultChairId.HasValue)
            {
                DistrictDL.DistrictObject district = (DistrictDL.DistrictObject)ddm.GetObjectByID(config.DefaultChairId.Value.ToString());
                args.FuncArgs["district"] = district;
            }
            else if (config.DefaultLocalAreaId.HasValue)
            {
                LADL.LocalAreaObject localarea = (LADL.LocalAreaObject)locdm.GetObjectByID(config.DefaultClinicId.Value.ToString());
                args.FuncArgs["localarea"] = localarea;
            }
            // Looks up the person whose id is the user id held in Statics.TMCUser.
            PersonDL.PersonObject person = (PersonDL.PersonObject)pdm.GetObjectByID(Statics.TMCUser.UserId.ToString());
            args.FuncArgs["person"] = person;

            // The given process raises the request with itself as sender; this helper launches
            // nothing directly.
            uip.OnFunctionLaunchRequest(uip, args);
        }

        public static void PrepareNewJournalSchemaDietDataObject(ChildBM.DietSchema.JournalSchemaDietDataObject data)
        {
            // Sets each of the seven answers of the diet data object to the tristate value for
            // choices.undetermined; other fields are left untouched.
            data.DifficultiesWithBreastfeeding = UIHelper.ChoiceToTristate(choices.undetermined);
            data.ExperienceWithBreastFeeding = UIHelper.ChoiceToTristate(choices.undetermined);
            data.Iron = UIHelper.ChoiceToTristate(choices.undetermined);
            data.MMEDuringHospitilzation = UIHelper.ChoiceToTristate(choices.undetermined);
            data.MotherWantsToBreastFeed = UIHelper.ChoiceToTristate(choices.undetermined);
            data.PutToBreastWithingTwoHours = UIHelper.ChoiceToTristate(choices.undetermined);
            data.Vitamins = UIHelper.ChoiceToTristate(choices.undetermined);
        }

        public static void PopulateNemSMSComboWrapperComboBox(List<NemSMSComboWrapper> notificationCandidates, ComboBox cb)
        {
            // The null/null wrapper yields an entry with display "-", key "-1" and empty sort,
            // passed to Populate as its extra item; the member names given are
            // NemSMSComboWrapper's properties.
            NemSMSComboWrapper wildcard = new NemSMSComboWrapper(null, null); // Denne her smider en entry i combo boksen med null-værdier for child og parent            
            PrireRel.Framework.Populator.Populate(cb, notificationCandidates, "Display", "Key", true, "Sort", wildcard);
        }

        /// <summary>
        /// Adds the child first when it has NemSMS, then each related ParentObject that has NemSMS,
        /// in relation order. For a child without NemSMS and two parents of whom one has it, the
        /// list holds one parent entry; an empty list is returned when nobody qualifies.
        /// </summary>
        public static List<NemSMSComboWrapper> ResolveNemSMSReceivers(ChildDL.ChildObject child)
        {
            List<NemSMSComboWrapper> result = new List<NemSMSComboWrapper>();
            if(child.HasNemSMS)
            {
                NemSMSComboWrapper wrapper = new NemSMSComboWrapper(child, null);
                result.Add(wrapper);
            }
            ArrayList parents = RelationDL.RelationHelper.Relations(child.ChildId);
            
            foreach (object parentObject in parents)
            {
                // Relations can hold other object kinds; only ParentObject entries are considered.
                if(parentObject is ParentDL.ParentObject)
                {
                    ParentDL.ParentObject parent = (ParentDL.ParentObject)parentObject;
                    if (parent.HasNemSMS)
                    {
                        NemSMSComboWrapper wrapper = new NemSMSComboWrapper(child, parent);
                        result.Add(wrapper);
                    }
                }                
            }

            return result;
        }

        /// <summary>
        /// Same walk as ResolveNemSMSReceivers, but a person qualifies with either NemSMS or
        /// Digital Post, so this list holds every entry the other two methods would give, each
        /// person once.
        /// </summary>
        public static List<NemSMSComboWrapper> ResolveNemSMSOrDigitalPostReceivers(ChildDL.ChildObject child)
        {
            List<NemSMSComboWrapper> result = new List<NemSMSComboWrapper>();
            if (child.HasNemSMS || child.HasDigitalPost)
            {
                NemSMSComboWrapper wrapper = new NemSMSComboWrapper(child, null);
                result.Add(wrapper);
            }
            ArrayList parents = RelationDL.RelationHelper.Relations(child.ChildId);

            foreach (object parentObject in parents)
            {
                if (parentObject is ParentDL.ParentObject)
                {
                    ParentDL.ParentObject parent = (ParentDL.ParentObject)parentObject;
                    if (parent.HasNemSMS || parent.HasDigitalPost)
                    {
                        NemSMSComboWrapper wrapper = new NemSMSComboWrapper(child, parent);
                        result.Add(wrapper);
                    }
                }
            }

            return result;
        }

        /// <summary>
        /// Same walk again, keeping only people with Digital Post.
        /// </summary>
        public static List<NemSMSComboWrapper> ResolveDigitalPostReceivers(ChildDL.ChildObject child)
        {
            List<NemSMSComboWrapper> result = new List<NemSMSComboWrapper>();
            if (child.HasDigitalPost)
            {
                NemSMSComboWrapper wrapper = new NemSMSComboWrapper(child, null);
                result.Add(wrapper);
            }
            ArrayList parents = RelationDL.RelationHelper.Relations(child.ChildId);

            foreach (object parentObject in parents)
            {
                if (parentObject is ParentDL.ParentObject)
                {
                    ParentDL.ParentObject parent = (ParentDL.ParentObject)parentObject;
                    if (parent.HasDigitalPost)
                    {
                        NemSMSComboWrapper wrapper = new NemSMSComboWrapper(child, parent);
                        result.Add(wrapper);
                    }
                }
            }

            return result;
        }
    }

    /// <summary>
    /// Simple class to be used when gathering information about a child and the NemSMS receivers attached to it. The child is wanted to, since we need to know about both child and relations when seeing if this is a "Tovårselæge parent" or not
    /// </summary>
    public class NemSMSComboWrapper
    {
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Set once in a constructor and exposed read-only; Populate reads them by the property
        /// names Display, Key and Sort.
        /// </summary>
        private string display;
        private string key;
        private string sort;

        /// <summary>
        /// Three cases: both null gives the placeholder ("-", key "-1"); only a child gives the
        /// child's name and CPR with empty sort; a parent gives the parent's name as display and
        /// sort and its CPR as key, after which the display may gain a relation type and an
        /// asterisk. A non-null relation needs a non-null child, since child.ChildId is read below.
        /// </summary>
        public NemSMSComboWrapper(ChildDL.ChildObject child, ParentDL.ParentObject relation)
        {
            if (relation == null && child == null)
            {
                this.display = "-";
                this.key = "-1";
                this.sort = "";
            }
            else if(relation == null)
            {
                this.display = child.PersonFullName;
                this.key = child.PersonCpr;
                this.sort = "";
            }
            else
            {
                this.display = relation.PersonFullName;
                this.sort = relation.PersonFullName;
                this.key = relation.PersonCpr;

                // Throw an '*' if parents has different addresses, and append relation type
                PrireRel.ObdeRa.Parent.DL.ParentObject parentItem = relation;                
                PrireRel.ObdeRa.Parent.DL.ParentChildRelationObject parentRelationObject = null;

                // Finds this parent's relation record for the given child; if several match, the
                // last one wins, and with none the display stays the bare name.
                foreach(PrireRel.ObdeRa.Parent.DL.ParentChildRelationObject parentrelObject in parentItem.Children)
                {
                    if (parentrelObject.ChildId == child.ChildId)
                        parentRelationObject = parentrelObject;
                }

                if(parentRelationObject != null)
                {
                    // Append relations type
                    string relationType = DataManagerFactory.keywordManager.GetKeyword("relationType").GetItemText(parentRelationObject.ParentType.ToString());
                    if (!string.IsNullOrEmpty(relationType))
                    {
                        this.display += string.Format(" ({0})", relationType);
                    }

                    // Throw an '*' if parents has different addresses
                    PrireRel.ObdeRa.Parent.DL.ParentObject parentEntity = (PrireRel.ObdeRa.Parent.DL.ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(parentRelationObject.ParentId.ToString());
                    string childAddress = "";
                    string parentAddress = "";
                    // Null addresses count as empty. When the parent is not found, both stay empty
                    // and compare equal, so no asterisk is added and only a warning is logged.
                    if (parentEntity != null)
                    {
                        if (child.primaryAddress != null)
                            childAddress = child.primaryAddress;
                        if (parentEntity.Address != null)
                            parentAddress = parentEntity.Address;
                    }
                    else
                    {
                        log.WarnFormat("Parent with id {0} not found.", parentRelationObject.ParentId);
                    }
                    // The comparison ignores case under the current culture, so addresses
                    // differing only in letter case count as equal; any other difference,
                    // including one side being empty, appends "*".
                    if (!childAddress.Equals(parentAddress, StringComparison.CurrentCultureIgnoreCase))
                    {
                        this.display += "*";
                    }
                }
            }
        }

        /// <summary>
        /// Parent-only form: name and CPR with empty sort, with no relation type or address marker.
        /// </summary>
        public NemSMSComboWrapper(ParentDL.ParentObject parentObject)
        {
            this.display = parentObject.PersonFullName;
            this.key = parentObject.PersonCpr;
            this.sort = "";
        }

        public string Display
        {
            get { return this.display; }
        }

        public string Key
        {
            get { return this.key; }
        }

        public string Sort
        {
            get { return this.sort; }
        }
    }

    /// <summary>
    /// Class that are 'generic' in the representation of items in the ListView, that exists in the journal schemas.
    /// </summary>
    public class JournalSchemaListItem
    {
        private string _Titel;
        private string _FunctionID;
        private PrireRel.ObdeRa.Journal.BM.GenericOneItemManager _BM;
        private string _childCpr;

        public System.Windows.Forms.Control ctrl { get; set; }
        public Guid TaskID { get; set; }

        public string FunctionID
        {
            get { return _FunctionID; }
        }
        public string Titel
        {
            get { return _Titel; }
        }

        /// <summary>
        /// Recomputed through the item manager on every read; nothing is cached.
        /// </summary>
        public DateTime? Documented
        {
            get
            {
                return ResolveDocumentedFromHeaderInfo(_childCpr, _BM);
            }
        }

        public virtual string TitelAndDocumentedDate
        {
            get
            {
                // Reads Documented twice, so the manager is queried twice. With a date, a tab and
                // the date as dd-MM-yyyy follow the title, for example day 5 of month 3 gives the
                // title, a tab, then 05-03 and the four-digit year; without one the title stands
                // alone.
                return _Titel + (this.Documented != null ? "\t" + this.Documented.Value.ToString("dd-MM-yyyy") : string.Empty); 
            }
        }

        public PrireRel.ObdeRa.Journal.BM.GenericOneItemManager BM
        {
            get
            {
                return _BM;
            }
        }

        /// <summary>
        /// Stores the arguments as given; the manager is first queried when Documented is read.
        /// </summary>
        public JournalSchemaListItem(string Titel, string FunctionID, string childCpr, PrireRel.ObdeRa.Journal.BM.GenericOneItemManager bm)
        {
            _childCpr = childCpr;
            _Titel = Titel;
            _FunctionID = FunctionID;
            _BM = bm;
        }

        /// <summary>
        /// Uses only the first active course and the last header returned for it. With two courses
        /// whose first has three headers, headers[2].DocumentedDate is returned; no courses or no
        /// headers give null. Both arrays must be non-null.
        /// </summary>
        protected DateTime? ResolveDocumentedFromHeaderInfo(string childCpr, PrireRel.ObdeRa.Journal.BM.GenericOneItemManager bm)
        {
            PrireRel.Journal.JournalSchemaCourseObject[] courses = bm.getActiveCourses();
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = bm.getHeaders(courses[0]);
                if (headers.Length > 0)
                    return headers[headers.Length - 1].DocumentedDate;
            }
            return null;
        }
    }
}
