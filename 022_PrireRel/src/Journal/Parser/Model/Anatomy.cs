/*
 * Holds the text fields that describe one anatomy entry. Each field can be set only once: a
 * property keeps the first non-null value assigned to it and silently ignores every later
 * assignment, including null, so a reader always sees the first value that was stored.
 */
using System;

namespace PrireRel.Journal.Parser.Model
{
	/// <summary>
	/// Anatomy description whose values can each be set only once.
	/// </summary>
	public class Anatomy
	{
		private String id = null;
		private String majorText = null;
		private String minorText = null;
		private String focus = null;
		private String laterality = null;

		public Anatomy()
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
				// Assigning null leaves the field open, so a later non-null value can still be
				// stored.
				if(id == null && value != null)
				{
					id = value;
				}
			}
		}

		public String MajorText
		{
			get
			{
				return majorText;
			}
			set
			{
				if(majorText == null && value != null)
				{
					majorText = value;
				}
			}
		}
		public String MinorText
		{
			get
			{
				return minorText;
			}
			set
			{
				if(minorText == null && value != null)
				{
					minorText = value;
				}
			}
		}
		public String Focus
		{
			get
			{
				return focus;
			}
			set
			{
				if(focus == null && value != null)
				{
					focus = value;
				}
			}
		}
		public String Laterality
		{
			get
			{
				return laterality;
			}
			set
			{
				if(laterality == null && value != null)
				{
					laterality = value;
				}
			}
		}
	}
}
