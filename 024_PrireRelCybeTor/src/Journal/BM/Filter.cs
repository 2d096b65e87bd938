/*
 * Base class for journal item filters that nest into a tree, where each filter has a name, a
 * priority and child filters, and subclasses decide IsIncluded. A change raises Update, and a
 * parent subscribes to each child it adds, so a change anywhere in the tree climbs to the root.
 * Between SuspendUpdate and ResumeUpdate, changes are only recorded, and ResumeUpdate then raises
 * a single Update.
 */
using System;
using System.Collections.Generic;


namespace PrireRel.CybeTor.Journal.BM
{
	public abstract class BaseJournalItemFilter : IJournalItemFilter
	{
		private string _strName;
		private bool _boolSuspendUpdate;
		private bool _boolFilterChanged;

		private int _intFilterPriority;
		List<IJournalItemFilter> _arrlChildFilters;

		public BaseJournalItemFilter()
		{
			_arrlChildFilters = new List<IJournalItemFilter>();
		}

		#region IJournalItemFilter Members

		public string Name
		{
			get
			{
				return _strName;
			}
			set
			{
				_strName = value;
			}
		}

		public abstract bool IsIncluded(PrireRel.CybeTor.Journal.BM.Model.JournalBaseItem jbm);

		public int Priority
		{
			get
			{
				return _intFilterPriority;
			}
			set
			{
				_intFilterPriority = value;
			}
		}

		public List<IJournalItemFilter> ChildFilters
		{
			get
			{
				return _arrlChildFilters;
			}
		}

		public bool IsSuspended
		{
			get
			{
				return _boolSuspendUpdate;
			}
		}
		public event EventHandler Update;
		protected void OnUpdate()
		{
			// While suspended, only the flag is set, so several changes made in that time collapse
			// into one later event.
			if (IsSuspended)
				_boolFilterChanged = true;
			else if (Update != null)
				Update(this, new EventArgs());
		}
		public void SuspendUpdate()
		{
			_boolSuspendUpdate = true;
		}

		public void ResumeUpdate()
		{
			_boolSuspendUpdate = false;
			if (_boolFilterChanged)
			{
				_boolFilterChanged = false;
				OnUpdate();
			}
		}
		public void Invalidate()
		{
			OnUpdate();
		}

		public IJournalItemFilter Add(IJournalItemFilter fil)
		{
			fil.Update += new EventHandler(child_Update);
			_arrlChildFilters.Add(fil);
			OnUpdate();
			return this;
		}

		void child_Update(object sender, EventArgs e)
		{
			OnUpdate();
		}

		/// <summary>
		/// Each added child raises its own Update, so adding three filters raises three events
		/// unless the calls are wrapped in SuspendUpdate and ResumeUpdate.
		/// </summary>
		public IJournalItemFilter AddRange(IJournalItemFilter[] arrFil)
		{
			foreach (IJournalItemFilter fil in arrFil)
				Add(fil);

			return this;
		}

		public IJournalItemFilter Remove(IJournalItemFilter fil)
		{
			_arrlChildFilters.Remove(fil);
			// Update is raised even when fil was not one of the children.
			OnUpdate();
			return this;
		}

		/// <summary>
		/// Removes the first child filter with this name.
		/// </summary>
		public IJournalItemFilter Remove(string name)
		{
			IJournalItemFilter fil = _arrlChildFilters.Find(f => f.Name == name);
			if (fil != null)
				Remove(fil);
			return this;
		}
		#endregion
	}
}
