using System.Collections.Generic;
using PrireRel.Data;
using PrireRel.General;

namespace PrireRel.ObdeRa.Activity.DL
{
    /// <summary>
    /// An activity of the child-health client: a booking of a child, parent, group, class or
    /// institution, with the fields the activity windows read on top of the booking's.
    /// The activity's type, status, specialist and entity (id, CPR, name) are the booking's
    /// type, status, primary dentist and patient under the names the activity windows use.
    /// </summary>
    public class ActivityObject : BookingObject
    {
        public const string ITEM_ENTITY_ADDRESS = "entityAddress";
        public const string ITEM_ENTITY_PHONE = "entityPhone";
        public const string ITEM_PRIMARY_DISTRICT_ID = "primaryDistrictId";
        public const string ITEM_CHILD_FAMILY_CATEGORY = "childFamilyCategory";
        public const string ITEM_ENTITY_ADDRESS_PROTECTION = "entityAddressProtection";
        public const string ITEM_IS_OUTLOOK = "isOutlook";
        public const string ITEM_NOTIFY_HEALTHCARE_PERSON = "notifyHealthcarePerson";

        /// <summary>
        /// Activity type ids of the consultations that merged letters announce, next to the other
        /// fixed ids 600000000 (vaccination), 600000001 (home visit), 600000006-8 (referrals) and
        /// 600000009 (group activity). The code gives no value for these two: they take the first
        /// free ids after those.
        /// </summary>
        public enum BookingType
        {
            CHILD_LIFE_INDICATOR_TYPE_NUMBER = 600000002,
            CHILD_LIFE_INDICATOR_TYPE_NUMBER_CONSULTATION_BEHOV = 600000003
        }

        public ActivityObject() : base()
        {
        }

        public int TypeId
        {
            get { return BookingTypeId; }
            set { BookingTypeId = value; }
        }

        public int StatusId
        {
            get { return Status; }
            set { Status = value; }
        }

        public int PrimarySpecialistId
        {
            get { return PrimaryDentistId; }
            set { PrimaryDentistId = value; }
        }

        public int? EntityId
        {
            get { return PatientId; }
            set { PatientId = value; }
        }

        /// <summary>
        /// The entity (child or parent) the activity is booked for, under the name the activity
        /// windows and the Outlook sync write.
        /// </summary>
        public int? ChildId
        {
            get { return PatientId; }
            set { PatientId = value; }
        }

        /// <summary>
        /// The activity's description, the booking's text.
        /// </summary>
        public string Text
        {
            get { return BookingText; }
            set { BookingText = value; }
        }

        /// <summary>
        /// The districts the activity takes place in, the booking's chairs.
        /// </summary>
        public List<int> DistrictIds
        {
            get { return ChairIds; }
            set { ChairIds = value; }
        }

        public string EntityCpr
        {
            get { return PatientCpr; }
            set { PatientCpr = value; }
        }

        public string EntityName
        {
            get { return PatientName; }
            set { PatientName = value; }
        }

        [DatabaseField(ITEM_ENTITY_ADDRESS)]
        public string EntityAddress
        {
            get { return (string)Items[ITEM_ENTITY_ADDRESS]; }
            set { Items[ITEM_ENTITY_ADDRESS] = value; }
        }

        [DatabaseField(ITEM_ENTITY_PHONE)]
        public string EntityPhone
        {
            get { return (string)Items[ITEM_ENTITY_PHONE]; }
            set { Items[ITEM_ENTITY_PHONE] = value; }
        }

        [DatabaseField(ITEM_PRIMARY_DISTRICT_ID)]
        public int PrimaryDistrictId
        {
            get { return (int)Items[ITEM_PRIMARY_DISTRICT_ID]; }
            set { Items[ITEM_PRIMARY_DISTRICT_ID] = value; }
        }

        [DatabaseField(ITEM_CHILD_FAMILY_CATEGORY)]
        public int? ChildFamilyCategory
        {
            get { return (int?)Items[ITEM_CHILD_FAMILY_CATEGORY]; }
            set { Items[ITEM_CHILD_FAMILY_CATEGORY] = value; }
        }

        [DatabaseField(ITEM_ENTITY_ADDRESS_PROTECTION)]
        public bool EntityAddressProtection
        {
            get { return (bool)Items[ITEM_ENTITY_ADDRESS_PROTECTION]; }
            set { Items[ITEM_ENTITY_ADDRESS_PROTECTION] = value; }
        }

        /// <summary>
        /// Marks an activity made from an Outlook appointment; activities made in the client
        /// have no such item and read as false.
        /// </summary>
        [DatabaseField(ITEM_IS_OUTLOOK)]
        public bool IsOutLook
        {
            get { return GetItemBoolean(ITEM_IS_OUTLOOK); }
            set { Items[ITEM_IS_OUTLOOK] = value; }
        }

        /// <summary>
        /// Whether the health visitor is told of the activity; an activity saved without the item
        /// reads as false.
        /// </summary>
        [DatabaseField(ITEM_NOTIFY_HEALTHCARE_PERSON)]
        public bool NotifyHealthcarePerson
        {
            get { return GetItemBoolean(ITEM_NOTIFY_HEALTHCARE_PERSON); }
            set { Items[ITEM_NOTIFY_HEALTHCARE_PERSON] = value; }
        }
    }
}
