/*
 * Stores a boolean finding as "1" or "0" under RINFO_FINDING followed by the result type. One
 * constructor creates a new result, and the other reads an existing one.
 */
namespace PrireRel.Journal.ArcheTypes
{
	public class BinarySimple : ArcheTypeResult
	{
        public BinarySimple(string KlassId, bool _BinaryValue)
			: base(KlassId)
		{
			Jiro.RinfoElements = new System.Collections.Generic.List<JournalRInfoElementObject>();
			BinaryValue = _BinaryValue;
		}

        public BinarySimple(JournalInterventionResultObject _jiro)
			: base(_jiro)
		{ }

		public bool BinaryValue
		{
			get
			{
				// Any stored integer other than 0 reads as true, so "-1" also gives true. Text
				// that Convert.ToInt32 can't parse throws out of the getter.
				JournalRInfoElementObject JREO = getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType);
				int value = System.Convert.ToInt32(JREO.Value);
				if (value == 0) { return false; }
				else { return true; }
			}
			set
			{
				if (value == false)
				{
					setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType, "0");
				}
				else
				{
					setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType, "1");
				}
			}
		}
	}
}
