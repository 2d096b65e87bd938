/*
 * Wraps a jaw keyword and maps "OK" and "UK" to full names. JawId looks up the anatomy code for
 * that full name, so any other keyword is looked up as "(ej specificeret)".
 */
using System;

namespace PrireRel.Journal.Parser.Model
{
	/**
	 * Information associated with a single jaw.
	 */
	public class JawInfo
	{
		private String jaw;

		public JawInfo(String jawKeyword)
		{
			jaw = jawKeyword;
		}

		public String JawId
		{
			get
			{
				return Convert.ToString(KeywordManager.getAnatomyCodeForJaw(JawFullName));
			}
		}

		public String JawShortName
		{
			get
			{
				return jaw;
			}
		}

		public String JawFullName
		{
			get
			{
				switch (jaw)
				{
					case "OK":
						return "Overkæbe";

					case "UK":
						return "Underkæbe";

					default:
						return "(ej specificeret)";
				}
			}
		}
	}
}
