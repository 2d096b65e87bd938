/*
 * Stores a double finding under RINFO_FINDING followed by the result type. The text is written
 * with a dot as the decimal mark whatever the thread culture is.
 */
using System;
using System.Threading;
using Microsoft.VisualBasic;
namespace PrireRel.Journal.ArcheTypes
{
	public class DoubleSimple : ArcheTypeResult
	{
        public DoubleSimple(string KlassId, double _dblValue)
			: base(KlassId)
		{
			Jiro.RinfoElements = new System.Collections.Generic.List<JournalRInfoElementObject>();
			DoubleValue = _dblValue;
		}

        public DoubleSimple(JournalInterventionResultObject _jiro)
			: base(_jiro)
		{
		}

		public double DoubleValue
		{
			get
			{
				try
				{
					string stringvalue = getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + Jiro.ResultType).Value;
					// Turns the stored dot into the current culture's separator before parsing.
					// For example, "2.5" becomes "2,5" under a comma culture and parses as 2.5.
					// Any failure, a missing path included, returns 0.
					return double.Parse(stringvalue.Replace(".", Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator));
				}
				catch (Exception)
				{
					return 0;
				}
			}
			set
			{
				string doubleAsString = Convert.ToString(value);
				// Reverses the getter's mapping so that the stored text uses a dot.
				doubleAsString = doubleAsString.Replace(Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".");
				setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType, doubleAsString);
			}
		}
	}
}
