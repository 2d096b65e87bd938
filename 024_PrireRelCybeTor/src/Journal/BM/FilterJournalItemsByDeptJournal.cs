using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM
{
	/// <summary>
	/// Includes the journal items that belong to the chosen department journal(s). A department
	/// journal is a top diagnose; a diagnose belongs to its parent diagnose, an intervention to
	/// the department journal of its first diagnose, a material to that of its first
	/// intervention and a result to that of its intervention. With no department journal chosen
	/// every item is included.
	/// </summary>
	public class FilterJournalItemsByDeptJournal : BaseJournalItemFilter
	{
		private DiagnoseItem _deptJournal;
		private DiagnoseCollection _deptJournals;

		public FilterJournalItemsByDeptJournal(DiagnoseItem deptJournal)
		{
			_deptJournal = deptJournal;
		}

		public FilterJournalItemsByDeptJournal(DiagnoseCollection deptJournals)
		{
			_deptJournals = deptJournals;
		}

		/// <summary>
		/// The one chosen department journal; null for none.
		/// </summary>
		public DiagnoseItem DeptJournal
		{
			get { return _deptJournal; }
			set
			{
				_deptJournal = value;
				OnUpdate();
			}
		}

		/// <summary>
		/// Several chosen department journals; an item of any of them is included.
		/// </summary>
		public DiagnoseCollection DeptJournals
		{
			get { return _deptJournals; }
			set
			{
				_deptJournals = value;
				OnUpdate();
			}
		}

		public override bool IsIncluded(JournalBaseItem jbm)
		{
			if (_deptJournal == null && (_deptJournals == null || _deptJournals.Count == 0))
				return true;

			DiagnoseItem di = jbm as DiagnoseItem;
			if (di != null && di.ParentDiagnose == null)
				return IsChosen(di);

			return IsChosen(GetDepartmentJournal(jbm));
		}

		private static DiagnoseItem GetDepartmentJournal(JournalBaseItem jbm)
		{
			DiagnoseItem di = jbm as DiagnoseItem;
			if (di != null)
				return di.ParentDiagnose;

			InterventionItem ii = jbm as InterventionItem;
			if (ii != null)
				return ii.Diagnoses.Count > 0 ? ii.Diagnoses[0].ParentDiagnose : null;

			MaterialItem mi = jbm as MaterialItem;
			if (mi != null)
				return mi.Interventions.Count > 0 ? GetDepartmentJournal(mi.Interventions[0]) : null;

			ResultItem ri = jbm as ResultItem;
			if (ri != null)
				return ri.ForFilterOnlyInterventionItem != null ? GetDepartmentJournal(ri.ForFilterOnlyInterventionItem) : null;

			return null;
		}

		private bool IsChosen(DiagnoseItem deptJournal)
		{
			if (deptJournal == null)
				return false;
			if (IsSame(_deptJournal, deptJournal))
				return true;
			if (_deptJournals != null)
			{
				foreach (DiagnoseItem chosen in _deptJournals)
				{
					if (IsSame(chosen, deptJournal))
						return true;
				}
			}
			return false;
		}

		private static bool IsSame(DiagnoseItem a, DiagnoseItem b)
		{
			if (a == null || b == null)
				return false;
			return ReferenceEquals(a, b) || (a.GepjId != 0 && a.GepjId == b.GepjId);
		}
	}
}
