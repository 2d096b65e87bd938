/*
 * Represents one DKAL subscription as typed properties over the base Items store, each tagged with
 * the database field of its ITEM_ key. Every value, dates included, is cast straight from Items
 * with no nullable helpers, so any unset value-type item throws when read. Three profile-data
 * strings each pair with their own int status code, for end user, authority and group. The record
 * key is subscriptionId only, exposed as text through UniqueKey.
 */
using System;
using NullableTypes;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;
using PrireRel.General;


namespace PrireRel.NemSMS.DL
{
    /// <summary>
    /// DataObject representing a DKAL subscription
    /// </summary>
    public class DKALSubscriptionDataObject : DataObject
    {


        public const string XMLTAG_ENTITY = "dKALSubscription";
        public const string ITEM_SUBSCRIPTION_ID = "subscriptionId";
        public const string ITEM_CPR = "cpr";
        public const string ITEM_REGISTER_ID = "registerId";
        public const string ITEM_GROUP_SUBSCRIPTION_ID = "groupSubscriptionId";
        public const string ITEM_CREATED_BY = "createdBy";
        public const string ITEM_ENDUSER_PROFILEDATA = "enduserProfileData";
        public const string ITEM_AUTHORITY_SUBSCRIPTION = "authoritySubscription";
        public const string ITEM_GROUPSUBSCRIPTION = "groupSubscription";
        public const string ITEM_CREATED_DATE = "createdDate";
        public const string ITEM_PROCESSED_DATE = "processedDate";
        public const string ITEM_ENDUSER_STATUSCODE = "enduserStatusCode";
        public const string ITEM_AUTHORITY_STATUSCODE = "authorityStatusCode";
        public const string ITEM_GROUP_STATUSCODE = "groupStatusCode";

       [DataObject.DatabaseFieldAttribute("subscriptionId")]
		public int SubscriptionId
        {
			// This is a direct unbox, so a null subscriptionId throws on read.
			get { return (int)Items[ITEM_SUBSCRIPTION_ID]; }
			set { Items[ITEM_SUBSCRIPTION_ID] = value; }
		}

		[DataObject.DatabaseFieldAttribute("cpr")]
		public string Cpr
		{
			get { return (string)Items[ITEM_CPR]; }
			set { Items[ITEM_CPR] = value; }
		}

		[DataObject.DatabaseFieldAttribute("registerId")]
		public int RegisterId
		{
			get { return (int)Items[ITEM_REGISTER_ID]; }
			set { Items[ITEM_REGISTER_ID] = value; }
		}

		[DataObject.DatabaseFieldAttribute("groupSubscriptionId")]
		public int GroupSubscriptionId
		{
			// The group subscription id is a plain int, so a subscription without one must still
			// hold a number here or the read throws.
			get { return (int)Items[ITEM_GROUP_SUBSCRIPTION_ID]; }
			set { Items[ITEM_GROUP_SUBSCRIPTION_ID] = value; }
		}

		[DataObject.DatabaseFieldAttribute("createdBy")]
		public int CreatedBy
		{
			get { return (int)Items[ITEM_CREATED_BY]; }
			set { Items[ITEM_CREATED_BY] = value; }
		}

		[DataObject.DatabaseFieldAttribute("createdDate")]
		public DateTime CreatedDate
		{
			// The date is cast straight to DateTime, unlike the NullableDateTime dates on the
			// message objects, so a null created date throws when read.
			get { return (DateTime)Items[ITEM_CREATED_DATE]; }
			set { Items[ITEM_CREATED_DATE] = value; }
		}

		[DataObject.DatabaseFieldAttribute("enduserProfileData")]
		public string EnduserProfileData
		{
			get { return (string)Items[ITEM_ENDUSER_PROFILEDATA]; }
			set { Items[ITEM_ENDUSER_PROFILEDATA] = value; }
		}

		[DataObject.DatabaseFieldAttribute("authoritySubscription")]
		public string AuthoritySubscription
		{
			get { return (string)Items[ITEM_AUTHORITY_SUBSCRIPTION]; }
			set { Items[ITEM_AUTHORITY_SUBSCRIPTION] = value; }
		}

		[DataObject.DatabaseFieldAttribute("groupSubscription")]
		public string GroupSubscription
		{
			get { return (string)Items[ITEM_GROUPSUBSCRIPTION]; }
			set { Items[ITEM_GROUPSUBSCRIPTION] = value; }
		}

		[DataObject.DatabaseFieldAttribute("processedDate")]
		public DateTime ProcessedDate
		{
			// Same direct DateTime cast as CreatedDate, so reading this before a processed date is
			// stored throws.
			get { return (DateTime)Items[ITEM_PROCESSED_DATE]; }
			set { Items[ITEM_PROCESSED_DATE] = value; }
		}

		[DataObject.DatabaseFieldAttribute("enduserStatusCode")]
		public int EndUserStatusCode
		{
			// This is one of three separate status codes, one each for end user, authority and
			// group, matching the three profile-data strings above. Each is a plain int and throws
			// on read if null.
			get { return (int)Items[ITEM_ENDUSER_STATUSCODE]; }
			set { Items[ITEM_ENDUSER_STATUSCODE] = value; }
		}

		[DataObject.DatabaseFieldAttribute("authorityStatusCode")]
		public int AuthorityStatusCode
		{
			get { return (int)Items[ITEM_AUTHORITY_STATUSCODE]; }
			set { Items[ITEM_AUTHORITY_STATUSCODE] = value; }
		}

		[DataObject.DatabaseFieldAttribute("groupStatusCode")]
		public int GroupStatusCode
		{
			get { return (int)Items[ITEM_GROUP_STATUSCODE]; }
			set { Items[ITEM_GROUP_STATUSCODE] = value; }
		}


		public override string[] KeyTags
		{
			// subscriptionId is the only key item.
			get {return new string[]{ITEM_SUBSCRIPTION_ID};}
		}

		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		public override string UniqueKey
		{
			get { return this.SubscriptionId.ToString(); }
			// int.Parse throws on null or non-numeric text. "15" sets SubscriptionId to 15.
			set { this.SubscriptionId = int.Parse(value); }
		}

    }
}
