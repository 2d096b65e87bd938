using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;

namespace PrireRel.CybeTor.Journal.UI.Courses
{
	internal class JournalItem
	{
		private string _deptJournal = null;
		private string _lastChangeDate = null;
		private string _changedBy = null;
		private string _status = null;
		private string _subjectTo = null;

		public JournalItem()
		{
		}

		public string DeptJournalName
		{
			get { return _deptJournal; }
			set { _deptJournal = value; }
		}

		public string LastChangeDate
		{
			get { return _lastChangeDate; }
			set { _lastChangeDate = value; }
		}

		public string ChangedBy
		{
			get { return _changedBy; }
			set { _changedBy = value; }
		}

		public string Status
		{
			get { return _status; }
			set { _status = value; }
		}

		public string SubjectTo
		{
			get { return _subjectTo; }
			set { _subjectTo = value; }
		}

	}
}
