/*
 * Builds a semicolon-separated data source for a Word mail merge, then opens Word on it. Each
 * merge overload writes one header row of column names and then one row per parent or child into
 * obdera.dat in the temp folder. It then closes the file and starts winword with the given
 * template. Rows are built by chains of write* methods, and each appends a fixed number of fields
 * through writeField, which appends the value plus SEPERATOR; each row then has its trailing
 * separator removed. Header writers and value writers must run in the same order with the same
 * field counts so every value lands under its column, and a null object is written as that many
 * empty fields.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;
using log4net;
using NullableTypes;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Print.MailMerge;
using PrireRel.ObdeRa.Util.Print.MailMerge;
using System.Reflection;
using PrireRel.ObdeRa.Relation.DL;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Group.DL;
using InstitutionObject = PrireRel.ObdeRa.Institution.DL.InstitutionObject;

namespace PrireRel.ObdeRa.Print.MailMerge
{
    /// <summary>
    /// Row output depends only on the arguments, maxActivityCount and the static separators, so one
    /// instance can write several files in turn.
    /// </summary>
    public class MailMergeManager
    {
        #region PrivateFields

        private readonly string CONST_SEPERATOR_VALUE = ";";
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private ClassObject co;
        private InstitutionObject io;
        /// <summary>
        /// Filled only by setClassAndInstitution, which stores the type text of the child's
        /// institution.
        /// </summary>
        private string institutionTypeText = "";
        /// <summary>
        /// Number of group activity slots per row; each slot is two columns (start time and notes),
        /// so 20 gives 40 columns. GetMergeFileHeader writes 20 slots as a literal, so that header
        /// and this value have to agree.
        /// </summary>
        private int maxActivityCount = 20;
        private List<ChildObject> children = new List<ChildObject>();
        #endregion

        #region PublicFields

        /// <summary>
        /// Shared by every instance: writeField appends it after each value and also replaces it
        /// inside values, so changing it changes the separator of every file written afterwards.
        /// </summary>
        public static string SEPERATOR = ";";
        /// <summary>
        /// Stands in for a separator found inside a value, so a value like 'a;b' becomes 'a,b' and
        /// does not split into two columns.
        /// </summary>
        public static string REPLACESEPERATOR = ",";

        #endregion

        #region Constructors

        public MailMergeManager()
        {
            
        }

        public MailMergeManager(string seperator)
        {
            CONST_SEPERATOR_VALUE = seperator;
        }

        /// <summary>
        /// Writes the parent data file and opens Word on it. The row layout is built inline here:
        /// eight person fields, the group name, three group healthcare persons, the activity slots
        /// and the current user, in the same order as the header built just above. On any exception
        /// the error is logged, the file is closed and the exception rethrown, so Word is not
        /// started and the rows written so far stay in the file.
        /// </summary>
        public void merge(IEnumerable<ParentObject> parentList, string wordTemplate, bool suppressWarnings)
        {
           
            MailMergeDataProvider dataProvider = new MailMergeDataProvider();
            // GetWriter overwrites any earlier file at the same path.
            StreamWriter sr = GetWriter();
            
            StringBuilder sb = new StringBuilder();
            this.writeRelationHeader("person", sb);
            this.writeGroupHeader(sb);
            this.writeHealthCarePersonsHeader("gruppe", sb);
            // Passing maxActivityCount keeps the number of activity column names equal to the
            // slots writeGroupActivities fills per row.
            this.writeGroupActivitiesHeader(sb, this.maxActivityCount);
            this.writeCurrentUserHeader(sb);
            // Drops the separator after the last column name; the header always has fields, so the
            // builder is never empty here.
            sb.Remove(sb.Length - 1, 1);
            sr.WriteLine(sb.ToString());

            ZipManager zipDataManager = (ZipManager)DataManagerFactory.zipDataManager;
            EntityRelationDataManager entityRelationDataManager = (EntityRelationDataManager)DataManagerFactory.entityRelationDataManager;
            GroupDataManager groupDataManager = (GroupDataManager)DataManagerFactory.groupDataManager;


            try
            {
                foreach (var p in parentList)
                {
                    // Zip and city stay empty when the parent has no zip or the zip is not found,
                    // which keeps both columns in place.
                    string zip = "";
                    string city = "";

                    if (p.Zip.HasValue)
                    {
                        zip = p.Zip.Value.ToString();

                        // Zip objects are looked up by the zip code as text.
                        var zipObj = (ZipObject)zipDataManager.GetObjectByID(zip);
                        if (zipObj != null)
                        {
                            city = zipObj.City;
                        }
                    }

                    // Takes the first entity relation whose master id resolves to a group; grp
                    // stays null when none does, and writeGroup then writes an empty name.
                    GroupObject grp = null;
                    foreach (var er in entityRelationDataManager.GetDataList(new SingleFieldFilter("slaveId", p.EntityId)).ToList<EntityRelationObject>())
                    {
                        grp = (GroupObject) groupDataManager.GetObjectByID(er.MasterId.ToString());
                        if (grp != null) { break; }
                    }

                    ActivityObject[] grpActivities = dataProvider.getFutureGroupActivities(grp, this.maxActivityCount);
                    PersonObject[] grpHCP = dataProvider.getGroupHealthcarePersons(grp);

                    // A fresh builder per row; the eight person fields below mirror
                    // writeRelationHeader("person") column for column.
                    sb = new StringBuilder();
                    this.writeField(p.FirstName, sb);
                    this.writeField(p.LastName, sb);
                    this.writeField(p.Address, sb);
                    this.writeField(zip, sb);
                    this.writeField(city, sb);
                    this.writeField(p.MobilePhone, sb);
                    this.writeField(p.Email, sb);
                    // Appending an empty string turns the category into text for writeField.
                    this.writeField(p.Category + "", sb);
                    this.writeGroup(grp, sb);
                    this.writeHealthCarePersons(grpHCP, sb);
                    this.writeGroupActivities(grpActivities, sb);
                    this.writeCurrentUser(dataProvider.getCurrentUser(), sb);
                    // Removes the separator left by the last writeField of the row.
                    sb.Remove(sb.Length - 1, 1);

                    sr.WriteLine(sb.ToString());
                }
            }
            catch (Exception ex)
            {
                // Closes the file before rethrowing so the partial file is released; Word is not
                // started on this path.
                log.Error(ex);

                sr.Flush();
                sr.Close();

                throw;
            }

            sr.Flush();
            sr.Close();

            // Word is started only after the file is flushed and closed, so the data source is
            // complete when the template's merge runs.
            StartWinword(wordTemplate);
        }

        /// <summary>
        /// Child rows come from GetMergeData and the header from GetMergeChildFileHeader, so both
        /// follow the layout in GetMergeFileHeader. A child with status 8 stops the whole run with
        /// an ArgumentException unless suppressWarnings is true. The file is then closed holding
        /// the rows written before that child, and Word is not started. Unlike the parent overload,
        /// the exception is not logged here.
        /// </summary>
        public void merge(IEnumerable<ChildObject> childlist, string wordTemplate, bool suppressWarnings)
        {
            IMailMergeDataProvider dataProvider = new MailMergeDataProvider();
            StreamWriter sr = GetWriter();

            sr.WriteLine(this.GetMergeChildFileHeader());

            try
            {
                foreach (var c in childlist)
                {
                    sr.WriteLine(this.GetMergeData(suppressWarnings, dataProvider, c));
                }
                
            }
            catch (Exception)
            {

                sr.Flush();
                sr.Close();
                
                throw;
            }

            sr.Flush();
            sr.Close();


            StartWinword(wordTemplate);
        }

        /// <summary>
        /// Word's /t switch opens a new document based on the template and /m runs the macro named
        /// Merge. Quoting the template path keeps a path with spaces as one argument. The process
        /// is started and not waited for.
        /// </summary>
        private static void StartWinword(string wordTemplate)
        {
            System.Diagnostics.Process prc = new Process();
            ProcessStartInfo psf = new ProcessStartInfo();
            psf.FileName = "winword.exe";
            psf.Arguments = "/t \"" + wordTemplate + "\" /mMerge";
            prc.StartInfo = psf;
            prc.Start();
        }

        /// <summary>
        /// File.CreateText creates or overwrites the file, so every merge replaces the previous
        /// data file at this fixed name in the user's temp folder.
        /// </summary>
        private static StreamWriter GetWriter()
        {
            return File.CreateText(Path.GetTempPath() + "/obdera.dat");
        }

        #endregion

        #region InternalMethods

        /// <summary>
        /// Header for rows from the ParentObject overload of GetMergeData: six person columns, then
        /// the shared tail.
        /// </summary>
        internal string GetMergeParentFileHeader()
        {
            StringBuilder sb = new StringBuilder();

            this.writeParentHeader(sb);

            return this.GetMergeFileHeader(sb);
        }

        /// <summary>
        /// Header for child rows: eleven child columns, then the shared tail.
        /// </summary>
        internal string GetMergeChildFileHeader()
        {
            StringBuilder sb = new StringBuilder();

            this.writeChildHeader(sb);

            return this.GetMergeFileHeader(sb);
        }

        /// <summary>
        /// Appends the columns shared by parent and child rows to sb and returns the text without
        /// its trailing separator. The order here must match the write calls in both GetMergeData
        /// overloads one for one; moving a header call without its value call shifts every later
        /// column.
        /// </summary>
        internal string GetMergeFileHeader(StringBuilder sb)
        {
           
            this.writeDistrictHeader(sb);
            this.writeLocalAreaHeader(sb);
            this.writeRelationHeader("far", sb);
            this.writeRelationHeader("mor", sb);
            this.writeRelationHeader("vaerge", sb);
            this.writeRelationHeader("beskikket_vaerge", sb);
            this.writeHealthCarePersonsHeader("gruppe", sb);
            this.writeGroupActivitiesHeader(sb, 20);
            this.writeGroupHeader(sb);
            this.writeClassHeader(sb);
            this.writeHealthCarePersonsHeader("klasse", sb);
            this.writeNextConsultationHeader(sb);
            this.writeNextConsultationBehovHeader(sb);
            this.writeMovedFromCountyHeader(sb);
            this.writeInstitutionHeader(sb);
            this.writeHealthCarePersonsHeader("institution", sb);
            this.writeCurrentUserHeader(sb);
            
            string retVal = sb.ToString();

            return retVal.Remove(retVal.Length - 1);
        }

        /// <summary>
        /// Builds one parent row in the shared layout. Class, consultations, relations and the old
        /// county address are fixed to null here, so their writers emit the right number of empty
        /// fields and later columns stay aligned with GetMergeParentFileHeader; the four relations
        /// alone give 32 empty columns.
        /// </summary>
        internal string GetMergeData(bool suppressWarnings, IMailMergeDataProvider provider, ParentObject p)
        {
           
            ClinicObject localArea = provider.getLocalArea(p);
            ChairObject district = provider.getDistrict(p);
            ClassObject scl = null;
            InstitutionObject instObj = provider.getInstitution(p.Id);
            GroupObject gr = provider.getGroup(p.Id);
            ActivityObject[] grpActivities = provider.getFutureGroupActivities(gr, this.maxActivityCount);
            ActivityObject nextConsult = null;
            ActivityObject nextConsultBehov = null;
            PersonObject[] grpHCP = provider.getGroupHealthcarePersons(gr);
            PersonObject[] scHCP = null;
            PersonObject[] instHCP = provider.getInstitutionHealthcarePersons(instObj);
            ParentObject father = null;
            ParentObject mother = null;
            ParentObject guardian = null;
            ParentObject courtOrderedGuardian = null;
            PersonObject user = provider.getCurrentUser();
            ClinicObject movedFromCounty = null;

            StringBuilder sb = new StringBuilder();

            this.writeParent(p, sb, provider);
            this.writeDistrict(district, sb);
            this.writeLocalArea(localArea, sb, provider);
            this.writeRelation(father, sb, provider);
            this.writeRelation(mother, sb, provider);
            this.writeRelation(guardian, sb, provider);
            this.writeRelation(courtOrderedGuardian, sb, provider);
            this.writeHealthCarePersons(grpHCP, sb);
            this.writeGroupActivities(grpActivities, sb);
            this.writeGroup(gr, sb);
            this.writeClass(scl, sb);
            this.writeHealthCarePersons(scHCP, sb);
            this.writeNextConsultation(nextConsult, sb);
            this.writeNextConsultationBehov(nextConsultBehov, sb);
            this.writeMovedFromCounty(movedFromCounty, sb, provider);
            this.writeInstitution(instObj, sb, provider);
            this.writeHealthCarePersons(instHCP, sb);
            this.writeCurrentUser(user, sb);

            

            string retVal = sb.ToString();
            // Strips the separator after the last column.
            return retVal.Remove(retVal.Length - 1);
        }

        /// <summary>
        /// Builds one child row. The eligibility check runs before any provider call, so a rejected
        /// child triggers no lookups; with suppressWarnings the child is written like any other.
        /// All values are fetched first and then written in the order of GetMergeChildFileHeader.
        /// </summary>
        internal string GetMergeData(bool suppressWarnings, IMailMergeDataProvider provider, ChildObject c)
        {
            if (!this.childEliglbleForMailMerge(c) && !suppressWarnings)
            {
                throw new ArgumentException("Udtræk indeholder børn med status 'Mors'.");
            }

            ClinicObject localArea = provider.getLocalArea(c);
            ChairObject district = provider.getDistrict(c);
            ClassObject scl = provider.getSchoolClass(c);
            InstitutionObject instObj = provider.getInstitution(c.ChildId);
            GroupObject gr = provider.getGroup(c.ChildId);
            ActivityObject[] grpActivities = provider.getFutureGroupActivities(gr, this.maxActivityCount);
            ActivityObject nextConsult = provider.getNextConsultation(c);
            ActivityObject nextConsultBehov = provider.getNextConsultationBehov(c);
            PersonObject[] grpHCP = provider.getGroupHealthcarePersons(gr);
            PersonObject[] scHCP = provider.getClassHealthcarePersons(scl);
            PersonObject[] instHCP = provider.getInstitutionHealthcarePersons(instObj);
            ParentObject father = provider.getFather(c);
            ParentObject mother = provider.getMother(c);
            ParentObject guardian = provider.getGuardian(c);
            ParentObject courtOrderedGuardian = provider.getCourtOrderedGuardian(c);
            PersonObject user = provider.getCurrentUser();
            ClinicObject movedFromCounty = provider.getMovedFromCountyAddress(c);

            StringBuilder sb = new StringBuilder();

            this.writeChild(c, sb, provider);
            this.writeDistrict(district, sb);
            this.writeLocalArea(localArea, sb, provider);
            this.writeRelation(father, sb, provider);
            this.writeRelation(mother, sb, provider);
            this.writeRelation(guardian, sb, provider);
            this.writeRelation(courtOrderedGuardian, sb, provider);
            this.writeHealthCarePersons(grpHCP, sb);
            this.writeGroupActivities(grpActivities, sb);
            this.writeGroup(gr, sb);
            this.writeClass(scl, sb);
            this.writeHealthCarePersons(scHCP, sb);
            this.writeNextConsultation(nextConsult, sb);
            this.writeNextConsultationBehov(nextConsultBehov, sb);
            this.writeMovedFromCounty(movedFromCounty, sb, provider);
            this.writeInstitution(instObj, sb, provider);
            this.writeHealthCarePersons(instHCP, sb);
            this.writeCurrentUser(user, sb);

            string retVal = sb.ToString();
            return retVal.Remove(retVal.Length - 1);
        }

        /// <summary>
        /// One column: the district name, or empty when no district was found.
        /// </summary>
        internal void writeDistrict(ChairObject district, StringBuilder sb)
        {
            if (district != null)
            {
                this.writeField(district.Name, sb);
            }
            else
            {
                this.writeField("", sb);
            }
        }

        /// <summary>
        /// Status 8 is the only status that makes a child ineligible.
        /// </summary>
        private bool childEliglbleForMailMerge(ChildObject c)
        {
            return c.Status != 8;
        }

        /// <summary>
        /// One column holding the user's name, empty when there is no user.
        /// </summary>
        internal void writeCurrentUser(DentistObject user, StringBuilder sb)
        {
            if (user != null)
            {
                this.writeField(user.Name, sb);
            }
            else
            {
                this.writeField("", sb);
            }
        }

        /// <summary>
        /// Three columns: street, zip and the city looked up from that zip; a null county gives
        /// three empty columns.
        /// </summary>
        internal void writeMovedFromCounty(ClinicObject county, StringBuilder sb, IMailMergeDataProvider provider)
        {
            if (county != null)
            {
                this.writeField(county.StreetAddress, sb);
                this.writeNullableField(county.Zip, sb);
                this.writeField(provider.getZipCity(county.Zip), sb);
            }
            else
            {
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
            }
        }

        /// <summary>
        /// Always exactly three columns, matching writeHealthCarePersonsHeader. The first three
        /// entries are used and any further ones are dropped; missing or null entries become empty.
        /// For example, two persons A and B give 'A;B;;', and five persons give only the first
        /// three names.
        /// </summary>
        internal void writeHealthCarePersons(PersonObject[] persons, StringBuilder sb)
        {
            if (persons != null)
            {
                for (int i = 0; i < 3; ++i)
                {
                    if (persons.Length > i)
                    {
                        if (persons[i] != null)
                        {
                            this.writeField(persons[i].Name, sb);
                        }
                        else
                        {
                            this.writeField("", sb);
                        }
                    }
                    else
                    {
                        this.writeField("", sb);
                    }
                }
            }
            else
            {
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
            }
        }

        /// <summary>
        /// Three columns: start and end as day/month-year followed by the literal 'kl' and the
        /// 24-hour time, then the notes. The quoted slash stays a slash whatever the current
        /// culture's date separator is.
        /// </summary>
        internal void writeNextConsultation(ActivityObject activity, StringBuilder sb)
        {
            if (activity != null)
            {
                this.writeField(activity.StartTime.ToString("dd'/'MM-yyyy 'kl' HH:mm"), sb);
                this.writeField(activity.EndTime.ToString("dd'/'MM-yyyy 'kl' HH:mm"), sb);
                this.writeField(activity.Notes, sb);
            }
            else
            {
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
            }
        }

        /// <summary>
        /// Reuses writeNextConsultation, so its three columns have the format and order that
        /// writeNextConsultationBehovHeader expects.
        /// </summary>
        internal void writeNextConsultationBehov(ActivityObject activity, StringBuilder sb)
        {
            this.writeNextConsultation(activity, sb);
        }
        
        /// <summary>
        /// Always writes 2 × maxActivityCount columns, a start time and notes per slot. Activities
        /// beyond maxActivityCount are dropped, and missing or null slots are empty. With the
        /// default of 20 and three activities, 6 columns hold data and 34 are empty.
        /// </summary>
        internal void writeGroupActivities(ActivityObject[] activities, StringBuilder sb)
        {
            // Null and an empty array both take the all-empty branch.
            if (activities == null || activities.Count() == 0)
            {
                for (int i = 0; i < maxActivityCount; ++i)
                {
                    this.writeField("", sb);
                    this.writeField("", sb);
                }
            }
            else
            {
                for (int i = 0; i < maxActivityCount; ++i)
                {
                    if (activities.Length > i)
                    {
                        if (activities[i] != null)
                        {
                            this.writeField(activities[i].StartTime.ToString("dd'/'MM-yyyy 'kl' HH:mm"), sb);
                            this.writeField(activities[i].Notes, sb);
                        }
                        else
                        {
                            this.writeField("", sb);
                            this.writeField("", sb);
                        }
                    }
                    else
                    {
                        this.writeField("", sb);
                        this.writeField("", sb);
                    }
                }
            }
        }

        /// <summary>
        /// Three columns; the institution type is a code turned into text through the keyword list
        /// named institutionType.
        /// </summary>
        internal void writeInstitution(InstitutionObject inst, StringBuilder sb, IMailMergeDataProvider provider)
        {
            if (inst != null)
            {
                this.writeField(inst.Name, sb);
                this.writeField(provider.getKeywordText("institutionType", inst.InstitutionType), sb);
                this.writeField(inst.Contact, sb);
            }
            else
            {
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
            }
        }

        internal void writeGroup(GroupObject group, StringBuilder sb)
        {
            
            if (group != null)
            {
                this.writeField(group.Name, sb);
            }
            else
            {
                this.writeField("", sb);
            }
        }

        /// <summary>
        /// Four columns: school, class level as text, branch and teacher, or four empty ones.
        /// </summary>
        internal void writeClass(ClassObject classObj, StringBuilder sb)
        {
            
            if (classObj != null)
            {
                this.writeField(classObj.School, sb);
                this.writeField(classObj.ClassLevel + "", sb);
                this.writeField(classObj.ClassBranch, sb);
                this.writeField(classObj.Teacher, sb);
            }
            else
            {
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
            }
        }

        /// <summary>
        /// Eight columns in the order of writeRelationHeader; the city comes from the zip through
        /// the provider.
        /// </summary>
        internal void writeRelation(ParentObject relation, StringBuilder sb, IMailMergeDataProvider provider)
        {
            if (relation != null)
            {
                this.writeField(relation.FirstName, sb);
                this.writeField(relation.LastName, sb);
                this.writeField(relation.Address, sb);
                this.writeNullableField(relation.Zip, sb);
                this.writeField(provider.getZipCity(relation.Zip), sb);
                this.writeField(relation.MobilePhone, sb);
                this.writeField(relation.Email, sb);
                this.writeField(relation.Category + "", sb);
            }
            else
            {
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
                this.writeField("", sb);
            }
        }

        /// <summary>
        /// Empty for a null NullableInt32, otherwise the value's text.
        /// </summary>
        internal void writeNullableFieldOld(NullableInt32 value, StringBuilder sb)
        {
            if (value.IsNull)
            {
                this.writeField("", sb);
            }
            else
            {
                this.writeField(value.ToString(), sb);
            }
        }

        /// <summary>
        /// Empty for a missing value, otherwise the number as text, so 42 becomes '42'.
        /// </summary>
        internal void writeNullableField(int? value, StringBuilder sb)
        {
            if (!value.HasValue)
                this.writeField("", sb);
            else
                this.writeField(value.ToString(), sb);
        }

        /// <summary>
        /// Every column value and name goes through here. Null becomes empty, and line breaks
        /// become spaces so a value cannot start a new record. A separator inside the value is
        /// replaced with REPLACESEPERATOR, and surrounding whitespace is trimmed before the value
        /// and SEPERATOR are appended. For example, " a;b" + NewLine + "c " becomes 'a,b c;'.
        /// </summary>
        internal void writeField(string value, StringBuilder sb)
        {
            if (value == null)
                value = "";

            if (value.Contains(Environment.NewLine))
                value = value.Replace(Environment.NewLine, " ");

            if (value.Contains(";"))
                value = value.Replace(SEPERATOR, MailMergeManager.REPLACESEPERATOR);

            value = value.Trim();

            sb.Append(value);
            sb.Append(SEPERATOR);
        }

        /// <summary>
        /// Eleven columns in the order of writeChildHeader; the birthday uses day/month-year with a
        /// literal slash.
        /// </summary>
        internal void writeChild(ChildObject c, StringBuilder sb, IMailMergeDataProvider provider)
        {
            if (c == null)
            {
                throw new ArgumentException("Child was null");
            }
            this.writeField(c.Cpr, sb);
            this.writeField(c.BirthDay.ToString("dd'/'MM-yyyy"), sb);
            this.writeField(c.FirstName, sb);
            this.writeField(c.LastName, sb);
            this.writeField(c.calledName, sb);
            this.writeField(c.primaryAddress, sb);
            this.writeNullableField(c.primaryZipCode, sb);
            this.writeField(provider.getZipCity(c.primaryZipCode), sb);
            this.writeField(c.PrimaryPhone, sb);
            this.writeField(c.PrimaryEmail, sb);
            this.writeField(c.Status + "", sb);
        }

        /// <summary>
        /// Six columns matching writeParentHeader: cpr, first and last name, address, zip and city.
        /// </summary>
        internal void writeParent(ParentObject p, StringBuilder sb, IMailMergeDataProvider provider)
        {
            this.writeField(p.Cpr, sb);
            this.writeField(p.FirstName, sb);
            this.writeField(p.LastName, sb);
            this.writeField(p.Address, sb);
            this.writeNullableField(p.Zip, sb);
            this.writeField(provider.getZipCity(p.Zip), sb);
        }

        /// <summary>
        /// Looks up relations where the child is the slave and the master is an institution, and
        /// stores the type text of each institution found, so with several matches the last one
        /// wins. The field keeps its value when no institution or no institutionType keyword is
        /// found.
        /// </summary>
        private void setClassAndInstitution(ChildObject c)
        {
            DataFilterList dfl = new DataFilterList();
            dfl.Add(new SingleFieldFilter("slaveId", c.ChildId));
            dfl.Add(new SingleFieldFilter("masterType", EntityType.Institution));
            foreach (EntityRelationObject o in DataManagerFactory.entityRelationDataManager.GetDataList(dfl).ToArrayList())
            {
                InstitutionObject inst = (InstitutionObject)DataManagerFactory.institutionDataManager.
                    GetObjectByID(o.MasterId.ToString());
                if (inst != null)
                {
                    Keyword kw = DataManagerFactory.keywordManager.GetKeyword("institutionType");
                    if (kw != null)
                    {
                        this.institutionTypeText = kw.GetItemText(inst.InstitutionType + "");
                    }
                }
            }
        }

        /// <summary>
        /// Two columns: the local area's zip and its city, or two empty ones.
        /// </summary>
        internal void writeLocalArea(ClinicObject obj, StringBuilder sb, IMailMergeDataProvider provider)
        {
            if (obj != null)
            {
                this.writeNullableField(obj.Zip, sb);
                this.writeField(provider.getZipCity(obj.Zip), sb);
            }
            else
            {
                this.writeField("", sb);
                this.writeField("", sb);
            }
        }

        internal void writeCurrentUserHeader(StringBuilder sb)
        {
            this.writeField("bruger_navn", sb);
        }
        internal void writeInstitutionHeader(StringBuilder sb)
        {
            this.writeField("institutions_navn", sb);
            this.writeField("institutions_type", sb);
            this.writeField("institution_kontakt_person", sb);
        }
        /// <summary>
        /// Three names matching writeMovedFromCounty.
        /// </summary>
        internal void writeMovedFromCountyHeader(StringBuilder sb)
        {
            this.writeField("barn_adresse_gammel", sb);
            this.writeField("barn_postnr_gammel", sb);
            this.writeField("barn_bynavn_gammel", sb);
        }
        internal void writeNextConsultationHeader(StringBuilder sb)
        {
            this.writeField("samtale_aktivitet_datotid", sb);
            this.writeField("samtale_aktivitet_slut_datotid", sb);
            this.writeField("samtale_aktivitet_notat", sb);
        }

        /// <summary>
        /// Three names matching the columns writeNextConsultationBehov writes.
        /// </summary>
        internal void writeNextConsultationBehovHeader(StringBuilder sb)
        {
            this.writeField("samtale_behov_aktivitet_datotid", sb);
            this.writeField("samtale_behov_aktivitet_slut_datotid", sb);
            this.writeField("samtale_behov_aktivitet_notat", sb);
        }
        internal void writeClassHeader(StringBuilder sb)
        {
            this.writeField("klasse_skole", sb);
            this.writeField("klasse_trin", sb);
            this.writeField("klasse_retning", sb);
            this.writeField("klasselaerer", sb);
        }
        /// <summary>
        /// Eight column names with the given prefix, in the order writeRelation writes values. The
        /// prefixes far, mor, vaerge and beskikket_vaerge in GetMergeFileHeader, and person in the
        /// parent merge, keep the names unique.
        /// </summary>
        internal void writeRelationHeader(string s, StringBuilder sb)
        {
            this.writeField(s + "_fornavn", sb);
            this.writeField(s + "_efternavn", sb);
            this.writeField(s + "_adresse", sb);
            this.writeField(s + "_postnr", sb);
            this.writeField(s + "_bynavn", sb);
            this.writeField(s + "_mobil", sb);
            this.writeField(s + "_email", sb);
            this.writeField(s + "_status", sb);
        }

        /// <summary>
        /// Eleven names in the order writeChild writes values.
        /// </summary>
        internal void writeChildHeader(StringBuilder sb)
        {
            this.writeField("barn_cpr", sb);
            this.writeField("barn_fdato", sb);
            this.writeField("barn_fornavn", sb);
            this.writeField("barn_efternavn", sb);
            this.writeField("barn_kaldenavn", sb);
            this.writeField("barn_adresse", sb);
            this.writeField("barn_postnr", sb);
            this.writeField("barn_bynavn", sb);
            this.writeField("barn_telefon", sb);
            this.writeField("barn_email", sb);
            this.writeField("barn_status", sb);
        }

        /// <summary>
        /// Six names matching writeParent.
        /// </summary>
        internal void writeParentHeader(StringBuilder sb)
        {
            this.writeField("person_cpr", sb);
            this.writeField("person_fornavn", sb);
            this.writeField("person_efternavn", sb);
            this.writeField("person_adresse", sb);
            this.writeField("person_postnr", sb);
            this.writeField("person_bynavn", sb);
        }

        internal void writeLocalAreaHeader(StringBuilder sb)
        {
            this.writeField("barn_lokalomr_postnr", sb);
            this.writeField("barn_lokalomr_by", sb);
            
        }

        /// <summary>
        /// Three names per prefix; it is called with gruppe, klasse and institution, so the three
        /// blocks get distinct names.
        /// </summary>
        internal void writeHealthCarePersonsHeader(string s, StringBuilder sb)
        {
            this.writeField(s + "_fagperson1_navn", sb);
            this.writeField(s + "_fagperson2_navn", sb);
            this.writeField(s + "_fagperson3_navn", sb);
        }

        /// <summary>
        /// Names run from 1 to numberOfActivities, two per slot, for example
        /// gruppe_aktivitet1_datotid and gruppe_aktivitet1_notat.
        /// </summary>
        internal void writeGroupActivitiesHeader(StringBuilder sb, int numberOfActivities)
        {
            for (int i = 1; i <= numberOfActivities; ++i)
            {
                this.writeField("gruppe_aktivitet" + i + "_datotid", sb);
                this.writeField("gruppe_aktivitet" + i + "_notat", sb);
                
            }
        }

        internal void writeDistrictHeader(StringBuilder sb)
        {
            this.writeField("barn_distriktnavn", sb);
        }
        /// <summary>
        /// One name matching the single column writeGroup writes.
        /// </summary>
        internal void writeGroupHeader(StringBuilder sb)
        {
            this.writeField("gruppe_navn", sb);
        }

        #endregion

        #region PrivateMethods

        #endregion
    }
}
