/*
 * Stores a date finding as invariant-culture text under RINFO_FINDING followed by the result type,
 * and parses it back when read.
 */
using System;
using System.Globalization;
using Microsoft.VisualBasic;
namespace PrireRel.Journal.ArcheTypes
{
	public class DateSimple : ArcheTypeResult
	{
        public DateSimple(string KlassId, DateTime _DateValue)
			: base(KlassId)
		{
			Jiro.RinfoElements = new System.Collections.Generic.List<JournalRInfoElementObject>();
			DateValue = _DateValue;
		}

        public DateSimple(JournalInterventionResultObject _jiro)
			: base(_jiro)
		{
		}

		public DateTime DateValue
		{
			get
			{
				DateTime retDate = new DateTime();
				string retDateString = null;
				try
				{
					retDateString = getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType).Value;
					// The stored form puts a space between date and time. Replacing it with T
					// gives the ISO-like form that DateTime.Parse accepts.
					retDateString = retDateString.Replace(" ", "T");
					try
					{
                        retDate = DateTime.Parse(retDateString);
					}
					catch (Exception)
					{
						// A stored value that can't be parsed shows a message box and yields the
						// current time rather than MinValue.
						Interaction.MsgBox("Kunne ikke konvertere dato: " + retDateString + " - Indsætter dags dato i stedet");
						return DateAndTime.Now;
					}
					return retDate;
				}
				catch (Exception)
				{
					// Reached when the lookup itself fails, for example on a missing path. After
					// the message, the getter falls through to DateTime.MinValue.
					Interaction.MsgBox(retDateString + " er ikke en dato. Info: " + this.Jiro.ResultType + ".  Kontakt LORVAFEN");
				}
                return DateTime.MinValue;
			}
			set
			{
                // The fraction is the literal ".0", so sub-second parts are not kept.
                string strDateValue = value.ToString("yyyy-MM-dd HH:mm:ss.0", CultureInfo.InvariantCulture); 
				setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType, strDateValue);
			}
		}
	}
}
