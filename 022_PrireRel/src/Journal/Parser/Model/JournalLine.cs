/*
 * Holds what one parsed journal line carries, in three slots. ToString reports the diagnosis if
 * set, else the intervention, else the note. The note can be set only once.
 */
using System;

namespace PrireRel.Journal.Parser.Model
{
	/**
	 * One parsed journal line: a diagnosis (with its interventions), an intervention or a note.
	 */
	public class JournalLine
	{
		private Diagnosis diagnosis;

		private Intervention intervention;

		private String note;

		public JournalLine()
		{
		}

		public Diagnosis Diagnosis
		{
			get
			{
				return diagnosis;
			}
			set
			{
				diagnosis = value;
			}
		}

		public Intervention Intervention
		{
			get
			{
				return intervention;
			}
			set
			{
				intervention = value;
			}
		}

		public String Note
		{
			get
			{
				return note;
			}
			set
			{
				// Only the first non-null assignment sticks; later ones are ignored.
				if (note == null)
				{
					String val = value;
					// Strips the quotes that NOTE token text keeps, so 'kontrol' becomes kontrol.
					if (val != null && val.Length > 0 && val[0] == '\'' && val[val.Length - 1] == '\'')
					{
						val = val.Substring(1, val.Length - 2);
					}
					note = val;
				}
			}
		}

		public override String ToString()
		{
			if (diagnosis != null)
			{
				return "Diagnose: " + diagnosis.ToString();
			}
			if (intervention != null)
			{
				return "Intervention: " + intervention.ToString();
			}
			return "Note: " + note;
		}
	}
}
