/*
 * Adds an int anatomy id to the binary finding. The id lives in its own branch, RINFO_LOCATION
 * then RINFO_ANATOMIID, of the same element tree.
 */
using System;
namespace PrireRel.Journal.ArcheTypes
{
	public class LocationBinarySimple : BinarySimple
	{
        public LocationBinarySimple(string KlassId, bool _BinaryValue, int _AnatomiId)
			: base(KlassId, _BinaryValue)
		{
			// Runs after the base constructor has reset the list and written the finding, so the
			// tree ends with two top-level containers.
			AnatomiId = _AnatomiId;
		}

        public LocationBinarySimple(JournalInterventionResultObject _jiro)
			: base(_jiro)
		{
		}

		public int AnatomiId
		{
			get
			{
				return Int32.Parse(getSingleValue(JournalRInfoBuilder.RINFO_LOCATION + "/" + JournalRInfoBuilder.RINFO_ANATOMIID).Value.ToString());
			}
			set { setSingleValue(JournalRInfoBuilder.RINFO_LOCATION + "/" + JournalRInfoBuilder.RINFO_ANATOMIID, value.ToString()); }
		}
	}
}
