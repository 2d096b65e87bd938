using System;

namespace PrireRel.Journal
{
	/// <summary>
	/// Facilitate sorting of journal symbols - by class id
	/// </summary>
	public class SymbolResultSorter : System.Collections.Generic.IComparer<JournalSymbolObject>
	{
		public int Compare(JournalSymbolObject x, JournalSymbolObject y)
		{
			// Orders symbols by class id as strings, so "10" sorts before "9".
			return (x.ClassId.CompareTo(y.ClassId));
		}
	}
}
