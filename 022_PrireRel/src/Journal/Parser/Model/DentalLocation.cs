/*
 * Models where a dental finding or treatment applies: an anatomy id, optional soft-part text,
 * compound anatomy ids, and lists of single teeth, tooth ranges and jaws filled through the
 * internal add methods. The three lists stay null until their first add call, and several checks
 * below treat null and empty differently. addRange and validateSoftPart reject illegal
 * combinations by throwing antlr SemanticException. Equals compares anatomy id, soft part, teeth
 * and ranges, while ToString builds a compact text form that shows teeth first, otherwise ranges,
 * otherwise jaws.
 */
using System;
using System.Text;
using System.Collections;
using System.Collections.Generic;

namespace PrireRel.Journal.Parser.Model
{
	/**
	 * Specifies a dental localisation - eg.
	 * D321231 ... or
	 * D321231:38 or
	 * D321231:17-28
	 */
	public class DentalLocation : GEPJObject
	{

		// default: req
		// Base association with anatomy
		private int anatomyId;

		// range: bløddele
		private String softPart;

		// Compund or multiple anatomy identifiers (internal use for intervention classes)
		private Int32[] anatomyIds;

		/// <summary>
		/// Each entry is a "start:end" string built by addRange, not a pair of ToothInfo objects.
		/// </summary>
		private ArrayList toothRangeList;

		private ArrayList toothList;

		private System.Collections.Generic.List<JawInfo> jawList;

		public DentalLocation()
			: base()
		{
		}

		public DentalLocation(int anatomyId)
			: base(anatomyId.ToString())
		{
			this.anatomyId = anatomyId;
		}

		public String SoftPart
		{
			set
			{
				if (value != null)
					softPart = value;
			}
			get
			{
				return softPart;
			}
		}

		// Internal use to encapsulate the associated anatomy id.
		public int AnatomyId
		{
			get
			{
				return anatomyId;
			}
			set
			{
				// Zero or negative values are ignored, so 0 keeps meaning no anatomy id, which
				// ToString tests for.
				if (value > 0)
					anatomyId = value;
			}
		}

		public Int32[] AnatomyIds
		{
			get
			{
				return anatomyIds;
			}
			set
			{
				if (value != null)
				{
					anatomyIds = value;
				}
			}
		}

		internal void addJaw(JawInfo jaw)
		{
			if (jawList == null)
			{
				jawList = new System.Collections.Generic.List<JawInfo>();
			}
			jawList.Add(jaw);
		}

		internal ArrayList ToothList
		{
			get
			{
				return toothList;
			}
		}

		internal System.Collections.Generic.List<JawInfo> JawList
		{
			get
			{
				return jawList;
			}
		}

		internal ArrayList ToothRangeList
		{
			get
			{
				return toothRangeList;
			}
		}

		internal void addTooth(ToothInfo tooth)
		{
			if (toothList == null)
			{
				toothList = new ArrayList();
			}
			toothList.Add(tooth);
		}

		internal void addRange(ToothInfo start, ToothInfo end)
		{
			// Both ends must carry equal Modifier values or the range is rejected; the error text
			// says tooth lists may only involve the same jaw.
			if (start.Modifier.Equals(end.Modifier))
			{
				// Check for juvenile teeth
				bool cond1 = start.Tooth.IndexOf('0') > -1;
				bool cond2 = end.Tooth.IndexOf('0') > -1;
				// A tooth code containing '0' counts as juvenile here; the range throws when
				// exactly one end is juvenile, and passes when both or neither are.
				if ((cond1 && !cond2) || (!cond1 && cond2))
				{
					throw new antlr.SemanticException("Tandlister må ikke blande tænder med mælketænder.");
				}
				if (toothRangeList == null)
				{
					toothRangeList = new ArrayList();
				}
				// The ends are stored joined by a colon, so start "17" and end "28" become
				// "17:28".
				toothRangeList.Add(start.Tooth + ":" + end.Tooth);
			}
			else
			{
				throw new antlr.SemanticException("Tandlister må kun involvere samme kæbe.");
			}
		}

		/**
		 * Validates legal combination of soft-part and tooth.
		 * E.g. 5 caries tsv tf eller 5 caries 36 bfs are illegal afterwards.
		 */
		public void validateSoftPart()
		{
			// The check runs only when a soft part is set; any listed tooth with sides makes the
			// combination illegal, while whole teeth, ranges and jaws pass.
			if (softPart != null)
			{
				if (toothList != null && toothList.Count > 0)
				{
					foreach (ToothInfo tooth in toothList)
					{
						if (tooth.SideList != null && tooth.SideList.Count > 0)
						{
							throw new antlr.SemanticException("Bløddele kan kun anvendes på hele tænder eller områder.");
						}
					}
				}
			}
		}

		public override bool Equals(object obj)
		{
			if (obj is DentalLocation)
			{
				DentalLocation dl = (DentalLocation)obj;
				bool result = true;
				result = result && anatomyId == dl.AnatomyId;

				// Soft parts are compared case-insensitively and only when both objects have one;
				// if either is null, the soft part does not affect the result.
				if (softPart != null)
				{
					if (dl.SoftPart != null)
					{
						result = result && softPart.ToLower().Equals(dl.SoftPart.ToLower());
					}
				}

				// Check for tooth list
				result = result && ((toothList == null && dl.toothList == null) || (toothList != null && dl.toothList != null));

				// By this point the tooth lists must be both null or both non-null; jawList and
				// anatomyIds take no part in equality.
				result = result && checkToothRangeListsForEquality(toothRangeList, dl.ToothRangeList);

				// Compare tooth lists
				if (result)
				{
					if (toothList != null && dl.ToothList != null)
					{
						if (toothList.Count == dl.ToothList.Count)
						{
							ToothInfo ti1, ti2;
							// Teeth are compared pairwise in list order, so the same teeth in a
							// different order make the locations unequal.
							for (int i = 0; i < toothList.Count; i++)
							{
								ti1 = toothList[i] as ToothInfo;
								ti2 = dl.ToothList[i] as ToothInfo;
								if (!ti1.Equals(ti2))
								{
									result = false;
									break;
								}
							}
						}
						else
						{
							result = false;
						}
					}
				}

				return result;
			}

			// Objects of any other type fall back to the base comparison.
			return base.Equals(obj);
		}

		/// <summary>
		/// Range order is ignored: ["11:13", "17:28"] equals ["17:28", "11:13"]. Two null lists are
		/// equal, but null against non-null is not.
		/// </summary>
		private bool checkToothRangeListsForEquality(ArrayList list1, ArrayList list2)
		{
			// Checks that both lists hold the same number of ranges and that each range of list1
			// occurs in list2.
			bool result = ((list1 == null && list2 == null) || ((list1 != null) && (list2 != null)))
				&& (list1 == null || list1.Count == list2.Count);

			if (result && list1 != null)
			{
				for (int i = 0; i < list1.Count && result; i++)
				{
					if (!list2.Contains((String)list1[i]))
					{
						result = false;
					}
				}
			}
			return result;
		}

		public override String ToString()
		{
			StringBuilder buf = new StringBuilder();
			if (this.SoftPart != null)
			{
				buf.Append(this.SoftPart);
			}
			if (anatomyId > 0)
			{
				buf.Append(anatomyId.ToString());
			}
			if (anatomyIds != null)
			{
				buf.Append("[");
				for (int i = 0; i < anatomyIds.Length; i++)
				{
					buf.Append(anatomyIds[i]);
					if (i < anatomyIds.Length - 1)
					{
						buf.Append(",");
					}
				}
				buf.Append("]");
			}
			if (toothList != null && toothList.Count > 0)
			{
				buf.Append("{");
				foreach (ToothInfo t in toothList)
				{
					buf.Append("(" + t.ToString() + ")");
				}
				buf.Append("}");
			}
			else if (toothRangeList != null)
			{
				// Ranges are appended with no separator, so anatomy id 321231 with range "17:28"
				// renders as "32123117:28".
				foreach (String tr in toothRangeList)
				{
					buf.Append(tr);
				}
			}
			else if (jawList != null && jawList.Count > 0)
			{
				buf.Append("{");
				foreach (JawInfo j in jawList)
				{
					buf.Append("(" + j.JawShortName + ")");
				}
				buf.Append("}");
			}
			else if (anatomyId == 0 && anatomyIds == null)
			{
				// "HP" is written only when no teeth, ranges or jaws were written and neither form
				// of anatomy id is set.
				buf.Append("HP");
			}
			return buf.ToString();
		}

		public override int GetHashCode()
		{
			return base.GetHashCode();
		}
	}
}
