using System;

namespace PrireRel.Journal.Parser.Model
{
	/// <summary>
	/// This is an abstract class that encapsulates the object code.
	/// </summary>
	public abstract class GEPJObject
	{
		private String gepjCode = null;

		public GEPJObject() { ; }

		public GEPJObject(String gepjCode)
		{
			this.gepjCode = gepjCode;
		}
		public String GEPJCode
		{
			get
			{
				return gepjCode;
			}
			set
			{
				// The code can be set only once, and null is ignored.
				if (gepjCode == null && value != null)
				{
					gepjCode = value;
				}
			}
		}
	}
}
