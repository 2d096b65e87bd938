/*
 * Checks a list of item ids against a rule whose first item is the main item and whose other items
 * are its dependents. Match splits the comma-separated ids and locations. Only when the main item
 * is present does it collect offending dependents in a DependencyResult, clear IsMatch and append
 * a message to Results. Results and IsMatch persist across calls, so one instance can check
 * several lists and gather all their messages.
 */
using System;
using System.Collections;

namespace PrireRel.CybeTor.Invoice.UI.Invoice
{
	/// <summary>
	/// Defines a dependency between items
	/// </summary>
	public class Dependency
	{
		public Dependency()
		{

		}


		/// <summary>
		/// Match only ever assigns false here, so IsMatch reads true only if it was set to true
		/// before checking.
		/// </summary>
		private bool isMatch;
		/// <summary>
		/// Is set to false when the dependency is violated by the checked list
		/// </summary>
		public bool IsMatch
		{
			get { return isMatch; }
			set { isMatch = value; }
		}

		/// <summary>
		/// One entry is added per Match call whose main item is present, and that entry is an empty
		/// string when no dependent failed.
		/// </summary>
		private ArrayList results = new ArrayList();
		public ArrayList Results
		{
			get { return results; }
		}

		private string items;
		public string Items
		{
			get { return items; }
			set { items = value; }
		}

		public string[] ItemList
		{
			// Split again on every read, with the first element as the main item: "A,B,C" gives
			// main item A with dependents B and C. Throws if Items is null.
			get { return items.Split(new char[]{','}); }
		}

		private DependencyType type;
		public DependencyType Type
		{
			get { return type; }
			set { type = value; }
		}


		/// <summary>
		/// Matches the dependency for the items in the list
		/// </summary>
		/// <param name="idList">Comma separated list of item ids</param>
		/// <param name="locList">Comma separated list of locations, one for each item id</param>
		public void Match(string idList, string locList)
		{	
			// Both lists are positional, so the location for the id at index n is at index n of
			// locList.
			ArrayList checkList = new ArrayList(idList.Split(new char[] {','}));
			ArrayList locCheckList = new ArrayList(locList.Split(new char[] {','}));

			if (type == DependencyType.inclusive)
			{
				// Blank entries are ignored, so an empty Items checks nothing.
				if (ItemList[0] != "" && checkList.Contains(ItemList[0])) // if main item is in list
				{
					DependencyResult result = new DependencyResult();
					result.MainItem = ItemList[0];

					for (int i=1; i<ItemList.Length; i++)
					{
						if (ItemList[i] != "")
						{
							// For example, Items "A,B,C" with idList "A,C" records B as missing.
							if (!checkList.Contains(ItemList[i]))
							{
								result.ErrornousDependents.Add(ItemList[i]);
								isMatch = false;
							}
						}					
					}

					if (result.ErrornousDependents.Count > 0)
					{
						string errorMsg = string.Empty;

						// Joins the failed dependents with commas and trims the trailing one,
						// giving for example "B,C".
						foreach (string item in result.ErrornousDependents)
						{
							errorMsg = errorMsg + item + ",";
						}

						errorMsg = errorMsg.TrimEnd(new char[] {','});
						result.Message = result.MainItem + " forudsætter " + errorMsg;
					}

					Results.Add(result.Message);
				}
			}
			else if (type == DependencyType.exclusive)
			{
				if (ItemList[0] != "" && checkList.Contains(ItemList[0])) // if main item is in list
				{
					DependencyResult result = new DependencyResult();
					result.MainItem = ItemList[0];

					for (int i=1; i<ItemList.Length; i++)
					{
						if (ItemList[i] != "")
						{
							// The test is reversed here: a dependent present together with the
							// main item is the error.
							if (checkList.Contains(ItemList[i]))
							{
								result.ErrornousDependents.Add(ItemList[i]);
								isMatch = false;
							}
						}					
					}

					if (result.ErrornousDependents.Count > 0)
					{
						string errorMsg = string.Empty;

						foreach (string item in result.ErrornousDependents)
						{
							errorMsg = errorMsg + item + ",";
						}

						errorMsg = errorMsg.TrimEnd(new char[] {','});
						result.Message = result.MainItem + " udelukker " + errorMsg;
					}

					Results.Add(result.Message);
				}
			}
			else if (type == DependencyType.locationExclusive)
			{
				if (ItemList[0] != "" && checkList.Contains(ItemList[0])) // if main item is in list
				{
					string loc = string.Empty;

					try
					{
						// Uses the first occurrence of the id. If locList is shorter, the index
						// error is swallowed and loc stays empty.
						loc = locCheckList[checkList.IndexOf(ItemList[0])].ToString();
					}
					catch
					{
					}

					DependencyResult result = new DependencyResult();
					result.MainItem = ItemList[0];

					for (int i=1; i<ItemList.Length; i++)
					{
						if (ItemList[i] != "")
						{
							if (checkList.Contains(ItemList[i]))
							{
								string loc2 = string.Empty;

								try
								{
									loc2 = locCheckList[checkList.IndexOf(ItemList[i])].ToString();
								}
								catch
								{
								}

								// An empty location never matches, so items without a location are
								// not flagged. For example, idList "A,B" with locList "1,1" and
								// Items "A,B" flags B, while locList "1,2" does not.
								if (loc == loc2 && loc != string.Empty)
								{
									result.ErrornousDependents.Add(ItemList[i]);
									isMatch = false;
								}
							}
						}					
					}

					if (result.ErrornousDependents.Count > 0)
					{
						string errorMsg = string.Empty;

						foreach (string item in result.ErrornousDependents)
						{
							errorMsg = errorMsg + item + ",";
						}

						errorMsg = errorMsg.TrimEnd(new char[] {','});
						result.Message = result.MainItem + " må ikke dele sted med " + errorMsg;
					}

					Results.Add(result.Message);
				}
			}
		}
	
	}
}
