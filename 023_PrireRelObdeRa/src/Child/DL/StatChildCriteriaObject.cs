namespace PrireRel.ObdeRa.Child.DL
{
	using System;
	using PrireRel.Data;
	using PrireRel.Framework;

	/// <summary>
	/// Data object that defines the miminum-state for a child<br>
	/// for getting the child-statistics
	/// <br/>
	/// </summary>
	public class StatChildCriteriaObject : StatChildObject
	{
		#region Constants

		/// <summary>
		/// The static XMLTAG constant is set to an XML-tag relevant for
		/// storage of child objects in an SQL database<br>
		/// StatChildCriteriaObject constant for the xmltag used in parsings related to the child statistic criteria object</br>
		/// </summary>
        public const string XMLTAG_ENTITY_CRIT = "statChildCriteria";

		/// <summary>
		/// Accessor-constant for member variables in the internal hastable<br>
		/// BirthDays Interval From</br>
		/// Filter vars in this class use are inclusive, e.g. they are not "<" 
		/// but "<=" in the query, so be careful when removing a day
		/// </summary>
		public const string ITEM_BIRTHDAY_INTERVAL_FROM = "birthDayIntervalFrom";		// Stored as DateTime, and use BirthdayIntervalFrom set and get property

		/// <summary>
		/// Accessor-constant for member variables in the internal hastable<br>
		/// BirthDays Interval To</br>
		/// Filter vars in this class use are inclusive, e.g. they are not "<" 
		/// but "<=" in the query, so be careful when removing a day
		/// </summary>
		public const string ITEM_BIRTHDAY_INTERVAL_TO = "birthDayIntervalTo";			// Stored as DateTime, and use BirthdayIntervalTo set and get property

		/// <summary>
		/// Accessor-constant for member variables in the internal hastable<br>
		/// Activities Interval From</br>
		/// Filter vars in this class use are inclusive, e.g. they are not "<" 
		/// but "<=" in the query, so be careful when removing a day
		/// </summary>
		public const string ITEM_ACTIVITY_INTERVAL_FROM = "activityIntervalFrom";		// Stored as DateTime, and use ActivityIntervalFrom set and get property

		/// <summary>
		/// Accessor-constant for member variables in the internal hastable<br>
		/// Activities Interval To</br>
		/// Filter vars in this class use are inclusive, e.g. they are not "<" 
		/// but "<=" in the query, so be careful when removing a day
		/// </summary>
		public const string ITEM_ACTIVITY_INTERVAL_TO = "activityIntervalTo";			// Stored as DateTime, and use ActivityIntervalTo set and get property

		/// <summary>
		/// Accessor-constant for member variables in the internal hastable<br>
		/// storedProcedure</br>
		/// </summary>
		public const string ITEM_STOREDPROCEDURE = "storedProcedure";		// Stored as string

		/// <summary>
		/// Accessor-constant for member variables in the internal hastable<br>
		/// Archived</br>
		/// </summary>
		public const string ITEM_ARCHIVED = "archived";


		#endregion


		#region Public Properties

		#region Properties from database


		/// <summary>
		/// Birthday Interval From<br>
		/// Gets and sets the filter interval start date on the childs birthdate</br>
		/// </summary>
		/// <value>birthDay Start (DateTime)</value>
		[DatabaseFieldAttribute("birthDayIntervalFrom")]
		public DateTime? BirthDayIntervalFrom
		{
			get 
			{
				// The nullable cast accepts a boxed DateTime or null. Any other stored type
				// throws.
				return (DateTime?) this.Items[ITEM_BIRTHDAY_INTERVAL_FROM];
			}
			set 
			{
				this.Items[ITEM_BIRTHDAY_INTERVAL_FROM] = value;
			}
		}


		/// <summary>
		/// Birthday Interval To<br>
		/// Gets and sets the filter interval end date on the childs birthdate</br>
		/// </summary>
		/// <value>birthDay End (DateTime)</value>
		[DatabaseFieldAttribute("birthDayIntervalTo")]
		public DateTime? BirthDayIntervalTo
		{
			get 
			{
				// Because the bound is inclusive, a To set to the first day of the next month also
				// includes children born on that day.
				return (DateTime?) this.Items[ITEM_BIRTHDAY_INTERVAL_TO];
			}
			set 
			{
				this.Items[ITEM_BIRTHDAY_INTERVAL_TO] = value;
			}
		}


		/// <summary>
		/// Activities Interval From<br>
		/// Gets and sets the filter interval start date on the childs activities</br>
		/// </summary>
		/// <value>Activities Start (DateTime)</value>
		[DatabaseFieldAttribute("activityIntervalFrom")]
		public DateTime? ActivityIntervalFrom
		{
			get 
			{
				// The nullable cast accepts a boxed DateTime or null.
				return (DateTime?) this.Items[ITEM_ACTIVITY_INTERVAL_FROM];
			}
			set 
			{
				this.Items[ITEM_ACTIVITY_INTERVAL_FROM] = value;
			}
		}


		/// <summary>
		/// Activities Interval To<br>
		/// Gets and sets the filter interval end date on the childs activities</br>
		/// </summary>
		/// <value>Activities End (DateTime)</value>
		[DatabaseFieldAttribute("activityIntervalTo")]
		public DateTime? ActivityIntervalTo
		{
			get 
			{
				// This is an inclusive end bound like the birthday bound, so the same extra-day
				// effect applies.
				return (DateTime?) this.Items[ITEM_ACTIVITY_INTERVAL_TO];
			}
			set 
			{
				this.Items[ITEM_ACTIVITY_INTERVAL_TO] = value;
			}
		}

		/// <summary>
		/// Indicates whether an item is archived
		/// </summary>
        [DatabaseFieldAttribute("archived")]
		public bool? Archived 
		{
			get 
			{
				// This is a nullable bool under the same "archived" key and field as the
				// non-nullable ChildObject.Archived, so null can be stored here.
				return (bool?) this.Items[ITEM_ARCHIVED];
			}
			set 
			{
				this.Items[ITEM_ARCHIVED] = value;
			}
		}

		#endregion #region Properties from database


		#region Constructors

		/// <summary>
		/// Constructor<br>
		/// </summary>
		public StatChildCriteriaObject() : base() 
		{
		}

		#endregion
		#endregion
	}
}
