/*
 * Extends the time-slot data object with search fields used as query criteria: a count, three
 * integer masks, a scope, a clinic, an owner and a list of chair ids. Each value sits in the
 * inherited Items store under its tag, so a criteria object also carries its base's start time,
 * length, chair and dentist.
 */
using PrireRel.Data;
using System.Collections.Generic;

namespace PrireRel.General
{
	/// <summary>
	/// Provides freetime template criteria
	/// </summary>
	public class TimeSlotCriteria : TimeSlotObject
	{
		/// <summary>
		/// These tags add to the base tags. chairIds uses the same text as BookingObject's tag,
		/// while the base's single chairId is a separate key.
		/// </summary>
		public const string ITEM_COUNT			= "count";
		public const string ITEM_HOURMASK		= "hourMask";
		public const string ITEM_DAYMASK		= "dayMask";
		public const string ITEM_WEEKMASK		= "weekMask";
		public const string ITEM_CHAIRIDS		= "chairIds";
		public const string ITEM_SCOPE			= "scope";
		public const string ITEM_CLINIC			= "clinicId";
		public const string ITEM_OWNER			= "owner";

		public TimeSlotCriteria()
		{
		}

		[DatabaseField(ITEM_CHAIRIDS)]
		public List<int> ChairIds
		{
			get { return ( List<int> )Items[ITEM_CHAIRIDS]; }
			set { Items[ITEM_CHAIRIDS] = value; }
		}

		[DatabaseField(ITEM_COUNT)]
		public int Count
		{
			get { return ( int )Items[ITEM_COUNT]; }
			set { Items[ITEM_COUNT] = value; }
		}

		[DatabaseField(ITEM_HOURMASK)]
		public int HourMask
		{
			get { return ( int )Items[ITEM_HOURMASK]; }
			set { Items[ITEM_HOURMASK] = value; }
		}

		[DatabaseField(ITEM_DAYMASK)]
		public int DayMask
		{
			get { return ( int )Items[ITEM_DAYMASK]; }
			set { Items[ITEM_DAYMASK] = value; }
		}

		[DatabaseField(ITEM_WEEKMASK)]
		public int WeekMask
		{
			get { return ( int )Items[ITEM_WEEKMASK]; }
			set { Items[ITEM_WEEKMASK] = value; }
		}

		[DatabaseField(ITEM_SCOPE)]
		public int Scope
		{
			get { return ( int )Items[ITEM_SCOPE]; }
			set { Items[ITEM_SCOPE] = value; }
		}

		[DatabaseField(ITEM_CLINIC)]
		public int? ClinicId
		{
			// Nullable, so an unset clinic can be stored and read as null; the int fields above
			// unbox and throw on null instead.
			get { return ( int? )Items[ITEM_CLINIC]; }
			set { Items[ITEM_CLINIC] = value; }
		}

		[DatabaseField(ITEM_OWNER)]
		public string Owner
		{
			get { return ( string )Items[ITEM_OWNER]; }
			set { Items[ITEM_OWNER] = value; }
		}
	} // class TimeSlotCriteria
} // namespace PrireRel.General
