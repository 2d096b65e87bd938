/*
 * Represents one child record as a DataObject whose values live in the inherited Items collection,
 * treated as a Hashtable keyed by the ITEM_ constants. Each property casts that table's entry on
 * read and stores the value under the same key on write, and the DatabaseField attributes name the
 * matching columns. The child id alone serves as the key: UniqueKey reads and writes that entry as
 * text, and KeyTags lists only its tag.
 */
using PrireRel.Data;
using System.Collections;

namespace PrireRel.ObdeRa.Child.DL
{
    public class StatChildObject : DataObject
    {
        /// <summary>
        /// Each key string equals the DatabaseField column name used below, so a column and its
        /// table entry share one name.
        /// </summary>
        public const string ITEM_CHILD_ID = "childId";
        public const string ITEM_CPR = "cpr";
        public const string ITEM_FIRST_NAME = "firstName";
        public const string ITEM_LAST_NAME = "lastName";
        public const string ITEM_LOCAL_AREA = "localarea";
        public const string ITEM_HEALTHCARE_PERSON = "healthcarePerson";
        public const string ITEM_DISTRICT = "district";
        public const string XMLTAG_ENTITY = "statChild";
        public override string UniqueKey
        {
            get
            {
                // A missing childId entry makes ToString throw NullReferenceException; a stored 42
                // yields "42".
                string keyStr = ((Hashtable)this.Items)[ITEM_CHILD_ID].ToString();
                return keyStr;
            }
            // Parses the string to an int, so a key set here can be read back through the
            // childId getter's int cast.
            set
            {
                ((Hashtable)this.Items)[ITEM_CHILD_ID] = int.Parse(value);
            }
        }
        public override string EntityTag()
        {
            return StatChildObject.XMLTAG_ENTITY;
        }
        [DatabaseField("childId")]
        public int childId
        {
            get
            {
                // Unboxing needs an int in the entry: a missing entry throws
                // NullReferenceException.
                return (int)((Hashtable)this.Items)[ITEM_CHILD_ID];
            }
            set
            {
                ((Hashtable)this.Items)[ITEM_CHILD_ID] = value;
            }
        }
        [DatabaseField("cpr")]
        public string cpr
        {
            get
            {
                // A missing entry reads as null here, because casting null to string succeeds; the
                // name getters behave the same way.
                return (string)((Hashtable)this.Items)[ITEM_CPR];
            }
            set
            {
                ((Hashtable)this.Items)[ITEM_CPR] = value;
            }
        }
        [DatabaseField("firstName")]
        public string firstName
        {
            get
            {
                return (string)((Hashtable)this.Items)[ITEM_FIRST_NAME];
            }
            set
            {
                ((Hashtable)this.Items)[ITEM_FIRST_NAME] = value;
            }
        }
        [DatabaseField("lastName")]
        public string lastName
        {
            get
            {
                return (string)((Hashtable)this.Items)[ITEM_LAST_NAME];
            }
            set
            {
                ((Hashtable)this.Items)[ITEM_LAST_NAME] = value;
            }
        }
        [DatabaseField("district")]
        public int? District
        {
            // Unboxing to int? turns a missing entry into null and accepts a boxed int stored by
            // the setter.
            get { return (int?)((Hashtable)this.Items)[ITEM_DISTRICT]; }
            set { ((Hashtable)this.Items)[ITEM_DISTRICT] = value; }
        }
        [DatabaseField("localarea")]
        public int? LocalArea
        {
            get { return (int?)((Hashtable)this.Items)[ITEM_LOCAL_AREA]; }
            set { ((Hashtable)this.Items)[ITEM_LOCAL_AREA] = value; }
        }
        [DatabaseField("healthcarePerson")]
        public int? HealthcarePerson
        {
            get { return (int?)((Hashtable)this.Items)[ITEM_HEALTHCARE_PERSON]; }
            set
            {
                ((Hashtable)this.Items)[ITEM_HEALTHCARE_PERSON] = value;
            }
        }
        /// <summary>
        /// Names childId as the only key column, matching UniqueKey; a new array is built on each
        /// read.
        /// </summary>
        public override string[] KeyTags
        {
            get
            {
                string[] arr = new string[] { ITEM_CHILD_ID };
                return arr;
            }
        }
    }
}
