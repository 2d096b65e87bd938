using System;

namespace PrireRel.Journal.Parser.Model
{
	/**
	 * A dose: an amount and a unit keyword; GEPJCode holds the unit's code.
	 */
	public class MedDosage : GEPJObject
	{
		private String amount;

		private String unit;

		public MedDosage()
			: base()
		{
		}

		public String Amount
		{
			get
			{
				return amount;
			}
			set
			{
				amount = value;
			}
		}

		public String Unit
		{
			get
			{
				return unit;
			}
			set
			{
				unit = value;
			}
		}

		public override String ToString()
		{
			return amount + " " + unit;
		}
	}
}
