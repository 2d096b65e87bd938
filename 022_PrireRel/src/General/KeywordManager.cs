namespace PrireRel.General
{
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Globalization;
	using System.Reflection;
	using System.Windows.Forms;
	using System.Xml;
	using log4net;
	using PrireRel.Framework.Exceptions;
	using PrireRel.General.XMLCommands;

	/// <summary>
	/// Gives access to the keywords kept on the server. All keywords are fetched with one
	/// GetAllKeywords request the first time one is asked for, and again after every change.
	/// A keyword comes back as
	/// &lt;keyword&gt;&lt;keywordId/&gt;&lt;items&gt;&lt;item&gt;&lt;text/&gt;&lt;value/&gt;&lt;sortNo/&gt;&lt;/item&gt;...&lt;/items&gt;&lt;/keyword&gt;.
	/// </summary>
	public class KeywordManager : IKeywordManager, IEnumerable<Keyword>
	{
		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		private const string XMLTAG_KEYWORD = "keyword";
		private const string XMLTAG_KEYWORD_ID = "keywordId";
		private const string XMLTAG_TEXT = "text";
		private const string XMLTAG_VALUE = "value";
		private const string XMLTAG_SORTNO = "sortNo";

		private const string KEYWORD_GLOBAL_SETTINGS = "GlobalSettings";
		private const string KEYWORD_BOOKING_STATUS = "bookingStatus";

		private Dictionary<string, Keyword> _keywords;
		private Dictionary<string, XmlNode> _keywordNodes;

		public KeywordManager()
		{
		}

		#region Loading

		private void EnsureLoaded()
		{
			if (_keywords == null)
			{
				Load();
			}
		}

		private void Load()
		{
			Dictionary<string, Keyword> keywords = new Dictionary<string, Keyword>();
			Dictionary<string, XmlNode> keywordNodes = new Dictionary<string, XmlNode>();

			XmlDocument reply = PrireRel.Data.Statics.TMCRequest.DoRequest(new GetAllKeywordsCommand().BuildXML());
			foreach (XmlNode keywordNode in reply.GetElementsByTagName(XMLTAG_KEYWORD))
			{
				XmlNode idNode = keywordNode[XMLTAG_KEYWORD_ID];
				if (idNode == null)
				{
					continue;
				}
				Keyword keyword = new Keyword();
				keyword.KeywordId = idNode.InnerText;
				// The items sit under the keyword node's second child.
				if (keywordNode.ChildNodes.Count > 1)
				{
					foreach (XmlNode itemNode in keywordNode.ChildNodes[1].ChildNodes)
					{
						KeywordItem item = new KeywordItem();
						foreach (XmlNode child in itemNode.ChildNodes)
						{
							if (child.Name == XMLTAG_TEXT)
								item.Text = child.InnerText;
							if (child.Name == XMLTAG_VALUE)
								item.Value = child.InnerText;
							if (child.Name == XMLTAG_SORTNO)
							{
								int sortNo;
								item.SortNo = Int32.TryParse(child.InnerText, NumberStyles.Integer, CultureInfo.InvariantCulture, out sortNo) ? sortNo : -1;
							}
						}
						keyword.Items.Add(item);
					}
				}
				keyword.Items.Sort(new KeywordItemComparer());
				keywords[keyword.KeywordId] = keyword;
				keywordNodes[keyword.KeywordId] = keywordNode;
			}
			log.DebugFormat("{0} keywords loaded", keywords.Count);

			_keywords = keywords;
			_keywordNodes = keywordNodes;
		}

		#endregion

		#region Lookup

		/// <summary>
		/// The keyword with the given id, or null when it does not exist.
		/// </summary>
		public Keyword GetKeyword(string keywordId)
		{
			EnsureLoaded();
			Keyword keyword;
			return _keywords.TryGetValue(keywordId, out keyword) ? keyword : null;
		}

		public Keyword this[string keywordId]
		{
			get { return GetKeyword(keywordId); }
		}

		/// <summary>
		/// The keyword as the server sent it, or null when it does not exist.
		/// </summary>
		public XmlNode GetKeywordNode(string keywordId)
		{
			EnsureLoaded();
			XmlNode node;
			return _keywordNodes.TryGetValue(keywordId, out node) ? node : null;
		}

		/// <summary>
		/// Throws KeywordNotFoundException when the keyword does not exist.
		/// </summary>
		public void CheckKeyword(string keywordId)
		{
			if (GetKeyword(keywordId) == null)
			{
				throw new KeywordNotFoundException(keywordId);
			}
		}

		/// <summary>
		/// True when the keyword has an item with the given text whose value is 1, true, ja or Y
		/// (the "Y" that FormMainBase compares EnablePRIDANIA with).
		/// </summary>
		public bool IsPositive(string keywordId, string text)
		{
			Keyword keyword = GetKeyword(keywordId);
			if (keyword == null)
			{
				return false;
			}
			string value = keyword.GetItemValue(text);
			if (value == null)
			{
				return false;
			}
			value = value.Trim().ToLower();
			return value == "1" || value == "true" || value == "ja" || value == "y";
		}

		public string GetKeyWordItemValue(string keyword, string text)
		{
			Keyword kw = GetKeyword(keyword);
			return kw != null ? kw.GetItemValue(text) : null;
		}

		public Keyword GlobalSettings
		{
			get { return GetKeyword(KEYWORD_GLOBAL_SETTINGS); }
		}

		public Keyword BookingStatus
		{
			get { return GetKeyword(KEYWORD_BOOKING_STATUS); }
		}

		public bool EnableSCORContinuationSynchronization
		{
			get { return IsPositive(KEYWORD_GLOBAL_SETTINGS, "EnableSCORContinuationSynchronization"); }
		}

		public bool CheckPatientHasBookingInFuture
		{
			get { return IsPositive(KEYWORD_GLOBAL_SETTINGS, "CheckPatientHasBookingInFuture"); }
		}

		public bool ShowNonStandardOrtoStatus
		{
			get { return IsPositive(KEYWORD_GLOBAL_SETTINGS, "ShowNonStandardOrtoStatus"); }
		}

		#endregion

		#region Populate

		public void Populate(string keywordId, ListControl control)
		{
			Populate(keywordId, control, null);
		}

		/// <summary>
		/// Fills the control with the keyword's items, after a wildcard item when one is given.
		/// </summary>
		public void Populate(string keywordId, ListControl control, string wildcard)
		{
			Keyword keyword = GetKeyword(keywordId);
			if (keyword == null)
			{
				keyword = new Keyword();
				keyword.KeywordId = keywordId;
			}
			keyword.Populate(control, wildcard);
		}

		/// <summary>
		/// Fills a checked list box with the keyword's items, in sort order or by text, all
		/// checked or all unchecked.
		/// </summary>
		public void Populate(string keywordId, CheckedListBox list, bool sortByText, bool isChecked)
		{
			Populate(keywordId, list, sortByText, isChecked, 1, 0);
		}

		/// <summary>
		/// As above, but leaves out the items whose number value lies from excludeFrom to
		/// excludeTo (both included).
		/// </summary>
		public void Populate(string keywordId, CheckedListBox list, bool sortByText, bool isChecked, int excludeFrom, int excludeTo)
		{
			list.Items.Clear();
			Keyword keyword = GetKeyword(keywordId);
			if (keyword == null)
			{
				return;
			}
			List<KeywordItem> items = new List<KeywordItem>(keyword.Items);
			if (sortByText)
			{
				items.Sort(delegate(KeywordItem x, KeywordItem y) { return String.Compare(x.Text, y.Text, StringComparison.CurrentCulture); });
			}
			else
			{
				items.Sort(new KeywordItemComparer());
			}
			foreach (KeywordItem item in items)
			{
				int number;
				if (int.TryParse(item.Value, out number) && number >= excludeFrom && number <= excludeTo)
				{
					continue;
				}
				list.Items.Add(item, isChecked);
			}
		}

		#endregion

		#region Changes

		/// <summary>
		/// Creates the keyword on the server. Returns the stored keyword, or null when the server
		/// refused it.
		/// </summary>
		public Keyword CreateKeyword(Keyword keyword)
		{
			try
			{
				PrireRel.Data.Statics.TMCRequest.DoRequest(new CreateKeywordCommand().BuildXML(keyword));
			}
			catch (Exception ex)
			{
				log.Error("Failed to create keyword " + keyword.KeywordId, ex);
				return null;
			}
			Load();
			return GetKeyword(keyword.KeywordId);
		}

		/// <summary>
		/// Saves the keyword's items on the server. Returns false when the server refused it.
		/// </summary>
		public bool SaveKeyword(Keyword keyword)
		{
			try
			{
				PrireRel.Data.Statics.TMCRequest.DoRequest(new SaveKeywordCommand().BuildXML(keyword));
			}
			catch (Exception ex)
			{
				log.Error("Failed to save keyword " + keyword.KeywordId, ex);
				return false;
			}
			Load();
			return true;
		}

		public void RemoveKeyword(string keywordId)
		{
			PrireRel.Data.Statics.TMCRequest.DoRequest(new RemoveKeywordCommand().BuildXML(keywordId));
			Load();
		}

		/// <summary>
		/// Gives the keyword a new id by creating it under the new id and removing the old one.
		/// Returns false when the new id is already in use.
		/// </summary>
		public bool RenameKeyword(Keyword keyword, string newKeywordId)
		{
			if (GetKeyword(newKeywordId) != null)
			{
				return false;
			}
			string oldKeywordId = keyword.KeywordId;
			Keyword renamed = new Keyword();
			renamed.KeywordId = newKeywordId;
			renamed.Items = keyword.Items;
			if (CreateKeyword(renamed) == null)
			{
				return false;
			}
			RemoveKeyword(oldKeywordId);
			return true;
		}

		#endregion

		#region Enumeration

		public IEnumerator<Keyword> GetEnumerator()
		{
			EnsureLoaded();
			return _keywords.Values.GetEnumerator();
		}

		IEnumerator IEnumerable.GetEnumerator()
		{
			return GetEnumerator();
		}

		#endregion
	}
}
