using System;
using System.Collections;
using System.Text;

namespace PrireRel.Journal.Parser.Model
{
	/**
	 * A parsed journal entry: one JournalLine per input line.
	 */
	public class JournalEntry
	{
		/**
		 * Kinds of journal items; KeywordManager keys its colour and font maps by these names.
		 */
		public enum EntryTypes
		{
			Diagnosis,
			Intervention,
			Medication,
			General
		}

		private ArrayList lineList = new ArrayList();

		private String[] inputLines;

		public JournalEntry()
		{
		}

		public ArrayList LineList
		{
			get
			{
				return lineList;
			}
		}

		public String[] InputLines
		{
			get
			{
				return inputLines;
			}
			set
			{
				inputLines = value;
			}
		}

		internal void addLine(JournalLine line)
		{
			lineList.Add(line);
		}

		public override String ToString()
		{
			StringBuilder buf = new StringBuilder();
			foreach (JournalLine line in lineList)
			{
				buf.Append(line.ToString());
				buf.Append("\r\n");
			}
			return buf.ToString();
		}
	}
}
