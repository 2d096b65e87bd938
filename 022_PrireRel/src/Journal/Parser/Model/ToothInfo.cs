using System;
using System.Collections;
using System.Text;

namespace PrireRel.Journal.Parser.Model
{
	/**
	 * A single tooth of a location: its id ("3", "05"), the quadrant operator ('+' or '-') written
	 * before (left) or after (right) the id, and the tooth sides (1-5), each optionally followed by
	 * a location modifier, e.g. "1M".
	 */
	public class ToothInfo
	{
		// Characters a location modifier may start with.
		public static readonly char[] LOC_MOD_STARTCHARS = { 'M', 'D', 'B', 'L', 'P', 'C' };
		// Characters a two-character location modifier may start with.
		public static readonly char[] LOC_MOD_MULTISTARTCHARS = { 'M', 'D' };
		// Characters a two-character location modifier may end with.
		public static readonly char[] LOC_MOD_ENDCHARS = { 'B', 'L' };

		// Modifiers allowed on side 1 (occlusal/incisal).
		public static readonly string[] SIDE1MODIFIERS = { "M", "D", "B", "L" };
		// Modifiers allowed on sides 2 and 4 (mesial, distal).
		public static readonly string[] SIDE24MODIFIERS = { "B", "L", "C" };
		// Modifiers allowed on sides 3 and 5 (buccal, lingual).
		public static readonly string[] SIDE35MODIFIERS = { "M", "D", "C" };
		// Modifiers naming a root, written before the tooth id.
		public static readonly string[] ROOTMODIFIERS = { "M", "D", "B", "L", "P", "MB", "DB", "ML", "DL" };

		private bool allowSpecialSide;

		private String toothId;

		private String modifier = "";

		private bool isLeftModifier = false;

		private ArrayList sideList;

		public ToothInfo(bool allowSpecialSide)
		{
			this.allowSpecialSide = allowSpecialSide;
		}

		public String ToothId
		{
			get
			{
				return toothId;
			}
			set
			{
				toothId = value;
			}
		}

		public String Modifier
		{
			get
			{
				return modifier;
			}
		}

		/**
		 * The tooth as written in a location: the operator before the id for a left modifier
		 * ("+3"), after it for a right modifier ("3+").
		 */
		public String Tooth
		{
			get
			{
				return isLeftModifier ? modifier + toothId : toothId + modifier;
			}
		}

		public ArrayList SideList
		{
			get
			{
				return sideList;
			}
		}

		public void setLeftModifier(String locOp)
		{
			modifier = locOp;
			isLeftModifier = true;
		}

		public void setRightModifier(String locOp)
		{
			modifier = locOp;
			isLeftModifier = false;
		}

		/**
		 * Splits the concatenated side text into sides: every digit starts a side and the
		 * letters after it are its modifier, so "1M2" gives "1M" and "2". A modifier must be one
		 * that the side allows, and only where special sides are allowed.
		 */
		public void setSideList(String sides)
		{
			sideList = new ArrayList();
			StringBuilder side = null;
			foreach (char c in sides)
			{
				if (Char.IsDigit(c))
				{
					if (side != null)
					{
						addSide(side.ToString());
					}
					side = new StringBuilder();
				}
				if (side != null)
				{
					side.Append(c);
				}
			}
			if (side != null)
			{
				addSide(side.ToString());
			}
		}

		private void addSide(String side)
		{
			if (side.Length > 1)
			{
				String mod = side.Substring(1).ToUpper();
				if (!allowSpecialSide || Array.IndexOf(getSideModifiers(side[0]), mod) < 0)
				{
					throw new antlr.SemanticException("Ulovlig fladeangivelse: " + side);
				}
			}
			sideList.Add(side);
		}

		private static string[] getSideModifiers(char side)
		{
			switch (side)
			{
				case '1':
					return SIDE1MODIFIERS;
				case '2':
				case '4':
					return SIDE24MODIFIERS;
				case '3':
				case '5':
					return SIDE35MODIFIERS;
				default:
					return new string[0];
			}
		}

		public override bool Equals(object obj)
		{
			ToothInfo other = obj as ToothInfo;
			if (other == null)
			{
				return false;
			}
			if (!Tooth.Equals(other.Tooth))
			{
				return false;
			}
			int count = sideList == null ? 0 : sideList.Count;
			int otherCount = other.SideList == null ? 0 : other.SideList.Count;
			if (count != otherCount)
			{
				return false;
			}
			for (int i = 0; i < count; i++)
			{
				if (!sideList[i].Equals(other.SideList[i]))
				{
					return false;
				}
			}
			return true;
		}

		public override int GetHashCode()
		{
			return Tooth.GetHashCode();
		}

		public override String ToString()
		{
			StringBuilder buf = new StringBuilder(Tooth);
			if (sideList != null && sideList.Count > 0)
			{
				buf.Append(".");
				foreach (String side in sideList)
				{
					buf.Append(side);
				}
			}
			return buf.ToString();
		}
	}
}
