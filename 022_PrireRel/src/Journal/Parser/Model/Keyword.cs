using System;

namespace PrireRel.Journal.Parser.Model
{
	/**
	 * A parser keyword: the text the user types and the code it stands for (GEPJCode).
	 */
	public class Keyword : GEPJObject
	{
		private String text;

		public Keyword(String text, String gepjCode)
			: base(gepjCode)
		{
			this.text = text;
		}

		public String Text
		{
			get
			{
				return text;
			}
		}

		public override String ToString()
		{
			return text;
		}
	}
}
