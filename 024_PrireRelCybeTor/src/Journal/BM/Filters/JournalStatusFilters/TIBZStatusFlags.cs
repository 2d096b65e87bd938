using System;

namespace PrireRel.Journal.Enums
{
	/// <summary>
	/// Flag bits of a journal line's tooth status (JournalVisualMetaDataObject.ToothStatus);
	/// HiddenLinesFilter hides the lines whose status has HIDE_LINE_IN_JOURNAL set.
	/// </summary>
	[Flags]
	public enum TIBZStatusFlags
	{
		HIDE_LINE_IN_JOURNAL = 1
	}
}
