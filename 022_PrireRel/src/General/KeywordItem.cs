namespace PrireRel.General
{
	using System.Collections.Generic;

	/// <summary>
	/// One row of a keyword: the text shown, the value stored and the position in the list.
	/// </summary>
	public class KeywordItem
	{
		private string _text;
		private string _value;
		private int _sortNo;

		public KeywordItem()
		{
		}

		public KeywordItem(string text, string value)
		{
			_text = text;
			_value = value;
		}

		public KeywordItem(int sortNo, string value, string text)
		{
			_sortNo = sortNo;
			_value = value;
			_text = text;
		}

		public string Text
		{
			get { return _text; }
			set { _text = value; }
		}

		public string Value
		{
			get { return _value; }
			set { _value = value; }
		}

		public int SortNo
		{
			get { return _sortNo; }
			set { _sortNo = value; }
		}

		/// <summary>
		/// List controls show the text.
		/// </summary>
		public override string ToString()
		{
			return _text;
		}
	}

	/// <summary>
	/// Orders keyword items by their sort number.
	/// </summary>
	public class KeywordItemComparer : IComparer<KeywordItem>
	{
		public int Compare(KeywordItem x, KeywordItem y)
		{
			return x.SortNo.CompareTo(y.SortNo);
		}
	}
}
