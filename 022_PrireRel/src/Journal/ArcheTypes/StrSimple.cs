/*
 * Stores a free-text finding under RINFO_FINDING followed by the result type.
 */
namespace PrireRel.Journal.ArcheTypes
{
	public class StrSimple : ArcheTypeResult
	{
        public StrSimple(string KlassId, string _StringValue)
			: base(KlassId)
		{
			Jiro.RinfoElements = new System.Collections.Generic.List<JournalRInfoElementObject>();
			StringValue = _StringValue;
		}

        public StrSimple(JournalInterventionResultObject _jiro)
			: base(_jiro)
		{
		}

		public string StringValue
		{
			get
			{
                // Looks the leaf up twice. Because getSingleValue replaces a null Value with "", a
                // leaf written with null reads back as an empty string.
                if (getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + Jiro.ResultType).Value != null)
                    return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + Jiro.ResultType).Value.ToString();
                else
                    return "";
			}
			// Stored exactly as given, with no conversion.
			set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType, (value)); }
		}
	}
}
