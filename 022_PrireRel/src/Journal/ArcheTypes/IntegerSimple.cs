/*
 * Stores an int finding as text under RINFO_FINDING followed by the result type.
 */
using System;
namespace PrireRel.Journal.ArcheTypes
{
    public class IntegerSimple : ArcheTypeResult
	{
        public IntegerSimple(string KlassId, int _intValue)
			: base(KlassId)
		{
			Jiro.RinfoElements = new System.Collections.Generic.List<JournalRInfoElementObject>();
			IntegerValue = _intValue;
		}

        public IntegerSimple(JournalInterventionResultObject _jiro)
			: base(_jiro)
		{
		}

		public int IntegerValue
		{
			get
			{
				try
				{
					// Only FormatException becomes 0. An overflowing number or a failed path
					// lookup still throws out of the getter.
					return int.Parse(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + Jiro.ResultType).Value);
				}
				catch (FormatException)
				{
					return 0;
				}
			}
			set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType, Convert.ToString(value)); }
		}
	}
}
