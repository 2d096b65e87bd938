/*
 * Adds an int anatomy id to the string finding, kept in a second branch of the same tree under
 * RINFO_LOCATION then RINFO_ANATOMIID.
 */
using System;
namespace PrireRel.Journal.ArcheTypes
{
	public class LocationStrSimple : StrSimple
	{
        public LocationStrSimple(string KlassId, string _StringValue, int _AnatomiId)
			: base(KlassId, _StringValue)
		{
			AnatomiId = _AnatomiId;
		}

        public LocationStrSimple(JournalInterventionResultObject _jiro)
			: base(_jiro)
		{
		}

		public int AnatomiId
		{
			get
			{
				// Int32.Parse throws when the stored text is not a whole number, including the ""
				// that a valueless leaf reads as.
				return Int32.Parse(getSingleValue(JournalRInfoBuilder.RINFO_LOCATION + "/" + JournalRInfoBuilder.RINFO_ANATOMIID).Value.ToString());
			}
			set { setSingleValue(JournalRInfoBuilder.RINFO_LOCATION + "/" + JournalRInfoBuilder.RINFO_ANATOMIID, value.ToString()); }
		}
	}
}
