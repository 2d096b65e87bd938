using System;

namespace PrireRel.Journal.Parser.Model
{
	/**
	 * A medication or material keyword; GEPJCode holds its code.
	 */
	public class MedMaterial : GEPJObject
	{
		private String id;

		public MedMaterial()
			: base()
		{
		}

		public String Id
		{
			get
			{
				return id;
			}
			set
			{
				if (value != null)
					id = value;
			}
		}

		public override String ToString()
		{
			return id;
		}
	}
}
