/*
 * Stores an int finding as text under RINFO_FINDING followed by the result type, and reads it back
 * with Convert.ToInt32.
 */
using System;
using Microsoft.VisualBasic;
namespace PrireRel.Journal.ArcheTypes
{
    public class TriStateSimple : ArcheTypeResult
	{
        public TriStateSimple(string KlassId, int _TristateValue)
			: base(KlassId)
		{
			Jiro.RinfoElements = new System.Collections.Generic.List<JournalRInfoElementObject>();
			TristateValue = _TristateValue;
		}

        public TriStateSimple(JournalInterventionResultObject _jiro)
			: base(_jiro)
		{
		}

		public int TristateValue
		{
			get
			{
				JournalRInfoElementObject JREO = getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType);
				try
				{
					// For example, "-1", the same text as TRISTATE_UNKNOWN, gives -1. A conversion
					// failure shows a message box and returns 0, the same value as a stored NO.
					return (Convert.ToInt32(JREO.Value));
				}
				catch (Exception)
				{
					Interaction.MsgBox("TristateValue error :  integer conversion, returning 0!");
					return 0;
				}
			}
			// Writes the int's text, so any int is stored, not only -1, 0 and 1.
			set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + this.Jiro.ResultType, value.ToString()); }
		}
	}
}
