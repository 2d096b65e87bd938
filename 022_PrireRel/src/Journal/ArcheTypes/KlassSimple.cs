/*
 * Stores a string value unchanged under RINFO_FINDING followed by the result type, and returns it
 * as text when read.
 */
namespace PrireRel.Journal.ArcheTypes
{
	public class KlassSimple : ArcheTypeResult
	{
        public KlassSimple(string KlassId, string _KlassIdValue)
			: base(KlassId)
		{
			Jiro.RinfoElements = new System.Collections.Generic.List<JournalRInfoElementObject>();
			KlassIdValue = _KlassIdValue;
		}

        public KlassSimple(JournalInterventionResultObject _jiro)
			: base(_jiro)
		{
		}

		public string KlassIdValue
		{
			get
			{
				JournalRInfoElementObject JREO = getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType);
				// A leaf that exists but has no value reads as "", because getSingleValue fills
				// that in.
				return JREO.Value.ToString();
			}
			set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType, value); }
		}
	}
}
