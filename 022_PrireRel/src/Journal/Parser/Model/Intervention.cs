/*
 * Holds one parsed intervention: an id, an optional dental location, a list of MedSpec entries and
 * a note, plus an internal processed flag. ToString joins these into one summary line, and Clone
 * produces a partial copy.
 */
using System;
using System.Text;
using System.Collections;

namespace PrireRel.Journal.Parser.Model
{
	/**
	 * Represents an intervention associated with DentalLocation.
	 */
	public class Intervention : GEPJObject, System.ICloneable
	{
		// req: setning
		// id
		private String id;

		// def:   null, ja
		// range: DentalLocation: location
		private DentalLocation location;

		// default: null, ja
		// range:   ArrayList<MedSpec>: medicine spec
		private ArrayList medSpec;

		// def:		nil
		// length:	1-255 tegn
		// note/fritekst		
		private String note;

		// used internally for client purposes.
		private bool isProcessed = false;

		public Intervention()
			: base()
		{

		}

		public Intervention(string gepjCode)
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
				// Unlike Diagnosis.Id, any non-null value replaces the current one, so the last
				// assignment wins.
				if (value != null)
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

		public ArrayList MedSpec
		{
			get
			{
				return medSpec;
			}
			set
			{
				// Null is accepted here and clears the list, unlike the other setters in this
				// class.
				medSpec = value;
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
				// The note is write-once: the first non-null value is kept, after one enclosing
				// pair of single quotes is removed, for example "'x'" becomes "x".
				if (note == null)
				{
					String val = value;
					if (val != null && val.Length > 0 && val[0] == '\'' && val[val.Length - 1] == '\'')
					{
						val = val.Substring(1, val.Length - 2);
					}
					note = val;
				}
			}
		}

		internal bool IsProcessed
		{
			get
			{
				return isProcessed;
			}
			set
			{
				isProcessed = value;
			}
		}

		public override String ToString()
		{
			String loc = (location == null ? "" : ", lok.: " + location.ToString());
			String ms = "";
			// Each entry is cast to MedSpec, so any other object in the list throws
			// InvalidCastException.
			if (medSpec != null && medSpec.Count > 0)
			{
				StringBuilder buf = new StringBuilder();
				for (int i = 0; i < medSpec.Count; i++)
				{
					MedSpec m = (MedSpec)medSpec[i];
					buf.Append(m.ToString());
					if (i < medSpec.Count - 1)
					{
						buf.Append(", ");
					}
				}
				ms = ", medspec-liste: " + buf.ToString();
			}
			String noteStr = (note != null && (note.Length != 0) ? ", note: " + note : "");
			return id + loc + ms + noteStr;
		}

		public object Clone()
		{
			// The clone shares this instance's MedSpec ArrayList, so adding to either list changes
			// both; the location and the processed flag are not copied.
			Intervention result = new Intervention(this.GEPJCode);
			result.Id = this.Id;
			result.MedSpec = this.MedSpec;
			result.Note = this.Note;
			result.medSpec = this.medSpec;

			return result;
		}
	}
}
