/*
 * Holds one parsed diagnosis: its id, an optional dental location, a free-text note and the
 * interventions added through addIntervention. ToString renders all of these as one
 * comma-separated summary line.
 */
using System;
using System.Text;
using System.Collections;

namespace PrireRel.Journal.Parser.Model
{
	/**
	 * Diagnosis class
	 */
	public class Diagnosis : GEPJObject, System.ICloneable
	{
		// req: sand, setning - type and unique identifier (e.g. D004313)
		private String id;
		// def:   nil, ja
		// range: Location: lokalisering
		private DentalLocation location;

		// override: sand
		// range:	 Intervention: intervention
		private ArrayList interventionList;

		// def: nil
		// range: note/fritekst
		private String note;

		public Diagnosis()
			: base()
		{
		}

		public Diagnosis(String gepjCode)
			: base(gepjCode)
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
				// Only the first assignment made while id is null sticks; assigning null keeps the
				// field open for a later value.
				if (id == null)
					id = value;
			}
		}

		public DentalLocation Location
		{
			get
			{
				return location;
			}
			set
			{
				if (value != null)
					location = value;
			}
		}

		public ArrayList InterventionList
		{
			get
			{
				return interventionList;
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
				if (note == null)
				{
					String val = value;
					// One pair of enclosing single quotes is stripped, so "'loose filling'" is
					// stored as "loose filling". The first non-null value fixes the note, even
					// when it is empty.
					if (val != null && val.Length > 0 && val[0] == '\'' && val[val.Length - 1] == '\'')
					{
						val = val.Substring(1, val.Length - 2);
					}
					note = val;
				}
			}
		}

		internal void addIntervention(Intervention inter)
		{
			if (interventionList == null)
			{
				interventionList = new ArrayList();
			}
			interventionList.Add(inter);
		}

		public override String ToString()
		{
			String diagnList = "";
			if (interventionList != null && interventionList.Count > 0)
			{
				StringBuilder buf = new StringBuilder();
				foreach (Intervention i in interventionList)
				{
					buf.Append(i.ToString() + ", ");
				}
				// Removes the trailing ", " left after the last intervention.
				buf.Remove(buf.Length - 2, 2);
				diagnList = ", Interventioner: " + buf.ToString();
			}
			String loc = (location == null ? "" : ", lok: " + location.ToString());
			String noteStr = (note != null && (note.Length != 0) ? ", note: " + note : "");
			return id + loc + diagnList + noteStr;
		}

		public object Clone()
		{
			// The copy gets the code, id and note only; the location and interventions are not
			// carried over.
			Diagnosis result = new Diagnosis(this.GEPJCode);
			result.Id = this.Id;
			result.Note = this.note;
			return result;
		}

		private object cloneBySerialization()
		{
			return null;
		}
	}
}
