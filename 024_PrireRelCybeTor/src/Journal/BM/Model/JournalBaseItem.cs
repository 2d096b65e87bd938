/*
 * Base model for journal entries. It keeps a status history sorted by ContextId and caches the
 * symbol and visual metadata looked up by SKS code. It raises StatusChanged when the status at
 * index 0 is added or gets a positive ContextId. It raises GepjIdChanged so that owning
 * collections can re-sort an item once its id becomes known.
 */
using System;
using PrireRel.Journal;

namespace PrireRel.CybeTor.Journal.BM.Model
{
	public class JournalBaseItem
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);


		private LocationReference location;
		protected JournalSymbolObject _symbol;

		private string sksCode;
		private int gepjId;
		private JournalBaseStatusCollection _statusHistory;
		private JournalVisualMetaDataObject _metadata;




		protected JournalBaseItem()
		{
			_statusHistory = new JournalBaseStatusCollection();
			_statusHistory.ItemAdded += new StatusAdded(_statusHistory_ItemAdded);
		}

		#region Events

		public event EventHandler StatusChanged;
		public event EventHandler GepjIdChanged;

		#endregion Events

		/// <summary>
		/// JournalStatusComparer sorts in descending order, so index 0 holds the highest ContextId.
		/// For ContextIds 2, 9 and 5 the history reads 9, 5, 2, and Status returns the item with 9.
		/// Returns null when the history is empty.
		/// </summary>
		public BaseStatusItem Status
		{
			get
			{
				if (_statusHistory.Count > 0)
				{
					return (BaseStatusItem)_statusHistory[0];
				}
				else
				{
					return null;
				}
			}
		}

		public JournalBaseStatusCollection statusHistory
		{
			get { return _statusHistory; }
		}

		/// <summary>
		/// True as soon as any status in the history has a non-empty Note.
		/// </summary>
		public bool HasNotes
		{
			get
			{
				foreach (BaseStatusItem bsi in _statusHistory)
				{
					if (bsi.Note != null && bsi.Note.Length > 0)
					{
						return true;
					}
				}
				return false;
			}
		}


		public int GepjId
		{
			get { return gepjId; }
			set
			{
				int oldID = gepjId;
				gepjId = value;
				// Fires only when the id goes from negative to positive, for example from -3 to
				// 42. A change from 0, or between positive values, raises nothing.
				if (value > 0 && oldID < 0)
				{
					if (null != GepjIdChanged)
					{
						GepjIdChanged(this, null);
					}
				}

			}
		}

		public JournalVisualMetaDataObject Metadata
		{
			get
			{
				// Loaded once from the data manager by SKS code and then cached. With no SKS code
				// it returns null and caches nothing.
				if (_metadata == null)
				{
					if (this.sksCode != null)
					{
						_metadata = (JournalVisualMetaDataObject)CybeTor.Data.DataManagerFactory.JournalEntryDataManager.VisualMetaData[sksCode];
					}
					else
					{
						return null;
					}
				}

				return _metadata;
			}

		}

		public string SKSCode
		{
			get
			{
				return this.sksCode;
			}
			set
			{
				// A new code drops the cached symbol and metadata, so both are looked up again for
				// that code.
				if (value != this.sksCode)
				{
					this._symbol = null;
					this._metadata = null;
				}
				this.sksCode = value;
				if (value == null)
					throw new ArgumentNullException("SKSCode cannot be set to Null");
				
			}
		}

		protected JournalSymbolObject symbol
		{
			get
			{
				lock (this)
				{
					if (_symbol == null)
					{
						// A failed lookup is logged and leaves _symbol null, so the next access
						// tries the lookup again.
						try
						{
							_symbol = CybeTor.Data.DataManagerFactory.JournalEntryDataManager.Symbols[this.sksCode];
						}
						catch (System.Exception e)
						{
							log.Error("Error during 'symbol'", e);
							this._symbol = null;
						}
						if (_symbol == null)
						{
							log.Warn("Symbol not found for code " + this.sksCode);
						}
					}

					return _symbol;
				}
			}
		}

		public string Abbrivation
		{
			get
			{
				// Throws when no symbol is found for the code. A missing short name yields an
				// empty string.
				if (symbol == null)
				{
					log.Error("Symbol is NULL in Abbrivation. How can this be?  SKSCode : " + this.SKSCode);
					throw new ArgumentNullException("symbol", "Symbol for " + this.SKSCode + " er tomt.");
				}
				
				return symbol.Shortname == null ? "" : symbol.Shortname;
			}
		}

		public string Term
		{
			get
			{
				if (symbol == null)
				{
					log.Error("Symbol is NULL in Term. How can this be?  SKSCode : " + this.SKSCode);
					throw new ArgumentNullException("symbol", "Symbol for " + this.SKSCode + " er tomt.");
				}
				
				return symbol.Term == null ? "" : symbol.Term;
			}
		}

		public virtual LocationReference Location
		{
			set
			{
				this.location = value;
			}
			get
			{
				return this.location;
			}
		}


		public override string ToString()
		{
			string ret = this.GetType().Name + " : GepjID " + GepjId + "; SKSKode : " + sksCode;
			if (symbol != null)
			{
     	 	ret = ret + " ; " + symbol.Term;
			}
			ret = ret + "; Location : " + Location;
			if (Location != null)
			{
				foreach (JournalLocationObject l in Location.Locations)
				{
					ret = ret + "(ID : " + l.AnatomyId + " Focus: " + l.Focus + "  Lat: " + l.Laterality + ")";
				}
			}

			return ret;
		}




		protected void OnStatusChanged()
		{
			if (this.StatusChanged != null)
			{
				if (log.IsDebugEnabled)
					log.Debug("Raising StatusChanged for item " + this);
				this.StatusChanged(this, null);
			}

		}


		private void _statusHistory_ItemAdded(BaseStatusItem item)
		{
			// Add subscribed the collection's re-sort to this event earlier, so the re-sort runs
			// first when the ContextId changes. The check of index 0 in item_ContextIdChanged then
			// sees the new order.
			item.ContextIdChanged += new EventHandler(item_ContextIdChanged);
			if (item == _statusHistory[0])
			{
				this.OnStatusChanged();
			}
		}

		internal void addStatus(BaseStatusItem bsi)
		{
			_statusHistory.Add(bsi);
		}

		private void item_ContextIdChanged(object sender, EventArgs e)
		{
			BaseStatusItem item = sender as BaseStatusItem;

			if( item.ContextId>0 && item == _statusHistory[0] )
				this.OnStatusChanged();
		}
	}
}
