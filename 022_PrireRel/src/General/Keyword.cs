namespace PrireRel.General
{
	using System;
	using System.Collections.Generic;
	using System.Windows.Forms;

	/// <summary>
	/// A named list of text/value pairs kept on the server (a "keyword"), e.g. the booking
	/// statuses or the GlobalSettings switches.
	/// </summary>
	public class Keyword
	{
		private string _keywordId;
		private List<KeywordItem> _items = new List<KeywordItem>();

		public Keyword()
		{
		}

		public string KeywordId
		{
			get { return _keywordId; }
			set { _keywordId = value; }
		}

		public List<KeywordItem> Items
		{
			get { return _items; }
			set { _items = value; }
		}

		/// <summary>
		/// The value of the first item with the given text, or "" when there is none (callers trim
		/// and compare the result without a null check).
		/// </summary>
		public string GetItemValue(string text)
		{
			foreach (KeywordItem item in _items)
			{
				if (item.Text == text)
				{
					return item.Value;
				}
			}
			return "";
		}

		/// <summary>
		/// The text of the first item with the given value, or null when there is none.
		/// </summary>
		public string GetItemText(string value)
		{
			foreach (KeywordItem item in _items)
			{
				if (item.Value == value)
				{
					return item.Text;
				}
			}
			return null;
		}

		/// <summary>
		/// Binds the items, in sort order, to a combo or list box showing Text and giving Value.
		/// A non-null wildcard is put first as an item with that text and an empty value.
		/// </summary>
		public void Populate(ListControl control, string wildcard)
		{
			Populate(control, wildcard, "");
		}

		/// <summary>
		/// As above, with the value of the wildcard item given.
		/// </summary>
		public void Populate(ListControl control, string wildcard, string wildcardValue)
		{
			List<KeywordItem> items = new List<KeywordItem>();
			if (wildcard != null)
			{
				items.Add(new KeywordItem(wildcard, wildcardValue));
			}
			List<KeywordItem> sorted = new List<KeywordItem>(_items);
			sorted.Sort(new KeywordItemComparer());
			items.AddRange(sorted);

			control.DataSource = null;
			control.DisplayMember = "Text";
			control.ValueMember = "Value";
			control.DataSource = items;
		}

		public override string ToString()
		{
			return _keywordId;
		}
	}

	/// <summary>
	/// Orders keywords by their id.
	/// </summary>
	public class KeywordComparer : IComparer<Keyword>
	{
		public int Compare(Keyword x, Keyword y)
		{
			return String.Compare(x.KeywordId, y.KeywordId, StringComparison.CurrentCultureIgnoreCase);
		}
	}
}
