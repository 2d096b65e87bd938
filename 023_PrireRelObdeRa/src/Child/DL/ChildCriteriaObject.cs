/*
 * Describes a set of search criteria for child records, used as a filter object. It stores every
 * value in the inherited Items collection under the ITEM_ key constants. Each typed property is a
 * cast over one of those entries. The DatabaseField attribute on each property carries the same
 * key text as its ITEM_ constant. EntityTag reports "childCriteria" as the entity's XML tag.
 */
using System;

namespace PrireRel.ObdeRa.Child.DL
{
    public class ChildCriteriaObject : ChildObject
    {
        public const string XMLTAG_ENTITY_CRIT = "childCriteria";

        public const string ITEM_ADDRESS = "address";
        public const string ITEM_INSTITUTION_ID = "institutionId";
        public const string ITEM_CLASS_IDS = "classIds";
        public const string ITEM_NOGROUP = "noGroup";
        public const string ITEM_MULTI_STATUS = "multiStatus";
        public const string ITEM_MULTI_PERSON = "multiPerson";
        /// <summary>
        /// The public names speak of activities, but the stored keys and database fields are the
        /// "hasBookings..." strings.
        /// </summary>
        public const string ITEM_HAS_ACTIVITIES_AFTER_DATE = "hasBookingsAfterDate";
        public const string ITEM_HAS_ACTIVITIES_AFTER_DATE_WITH_TYPE = "hasBookingsAfterDateWithType";
        public const string ITEM_HAS_ACTIVITIES_AFTER_DATE_WITH_STATUS = "hasBookingsAfterDateWithStatus";

        public override string EntityTag() { return XMLTAG_ENTITY_CRIT; }

        public ChildCriteriaObject()
            : base()
        {

        }

        [DatabaseField("address")]
        public string Address
        {
            // The cast works for null, and for a string or null stored under this key.
            get { return (string)Items[ITEM_ADDRESS]; }
            set { Items[ITEM_ADDRESS] = value; }
        }

        [DatabaseField("hasBookingsAfterDate")]
        public Nullable<DateTime> HasActivitiesAfterDate
        {
            // Unboxing into Nullable<DateTime> needs the stored object to be a boxed DateTime or
            // null. Any other boxed type throws InvalidCastException when read.
            get { return (Nullable<DateTime>)Items[ITEM_HAS_ACTIVITIES_AFTER_DATE]; }
            set { Items[ITEM_HAS_ACTIVITIES_AFTER_DATE] = value; }
        }

        [DatabaseField("hasBookingsAfterDateWithType")]
        public Nullable<int> HasActivitiesAfterDateWithType
        {
            // A stored null reads back as null. A boxed int reads back as its value. A boxed long
            // or short is a different type, so unboxing it throws.
            get { return (Nullable<int>)Items[ITEM_HAS_ACTIVITIES_AFTER_DATE_WITH_TYPE]; }
            set { Items[ITEM_HAS_ACTIVITIES_AFTER_DATE_WITH_TYPE] = value; }
        }


        [DatabaseField("hasBookingsAfterDateWithStatus")]
        public Nullable<int> HasActivitiesAfterDateWithStatus
        {
            get { return (Nullable<int>)Items[ITEM_HAS_ACTIVITIES_AFTER_DATE_WITH_STATUS]; }
            set { Items[ITEM_HAS_ACTIVITIES_AFTER_DATE_WITH_STATUS] = value; }
        }

        [DatabaseField("multiStatus")]
        public Nullable<int> MultiStatus
        {
            get { return (Nullable<int>)Items[ITEM_MULTI_STATUS]; }
            set { Items[ITEM_MULTI_STATUS] = value; }
        }

        [DatabaseField("multiPerson")]
        public Nullable<int> MultiPerson
        {
            get { return (Nullable<int>)Items[ITEM_MULTI_PERSON]; }
            set { Items[ITEM_MULTI_PERSON] = value; }
        }
    }
}
