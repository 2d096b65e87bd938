/*
 * Shows one intervention as a row of a list view and keeps the values used to sort that row. The
 * constructor stores the intervention and builds a composite ID from its own GepjId and its
 * parent's. refresh builds two tables keyed by column header text, one of display strings and one
 * of typed sort values, and passes them to Fill, which writes the strings into the cells in column
 * order. CompareTo reads the sort tables of two rows. The helpers turn department ids, child
 * counts and durations into text, using lists held by the owning InterventionsUIP.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.UI.InterventionsView
{
	/// <summary>
	/// The intervention is kept both in _ii and in Tag, and refresh and CompareTo read it back from
	/// Tag.
	/// </summary>
	public class InterventionListViewItem : ListViewItem
	{
		public InterventionItem _ii;
		/// <summary>
		/// Sort values by column header, such as DateTime and int, which CompareTo compares. _ht
		/// holds the matching display strings.
		/// </summary>
		public Hashtable _htSort;
		public Hashtable _ht;
		InterventionsUIP _parentUIP;
		String _parentID;
		String _gepjID;


		public InterventionListViewItem(InterventionItem ii, InterventionsUIP parent)
		{
			_ii = ii;
			this.Tag = ii;
			_parentUIP = parent;
			// Both ids are zero-padded to eight digits, so a child shares its parent's prefix. For
			// example, parent 42 gives "0000004200000000" and its child 7 gives
			// "0000004200000007".
			if (ii.ParentIntervention != null)
				ParentID = String.Format("{0:00000000}{1:00000000}", ii.ParentIntervention.GepjId, ii.GepjId);
			else
				ParentID = String.Format("{0:00000000}00000000", ii.GepjId);
		}

		public void Fill(Hashtable htValues, Hashtable htSort, PrireRel.Controls.ListView listview)
		{
			_htSort = htSort;
			_ht = htValues;
			SubItems.Clear();

			ArrayList values = new ArrayList();
			// Each column's header text is the lookup key, and a column with no entry gets an
			// empty cell. The first value becomes the item text and the rest become subitems, so
			// at least one column must exist.
			foreach (System.Windows.Forms.ColumnHeader column in listview.Columns)
			{
				string text = (string)htValues[column.Text];
				if (text == null)
					text = "";
				values.Add(text);
			}
			this.Text = (string)values[0];
			values.RemoveAt(0);
			this.SubItems.AddRange((string[])values.ToArray(typeof(string)));
		}

		public bool refresh(PrireRel.Controls.ListView listview, bool showThreaded)
		{
			try
			{
				Hashtable ht = new Hashtable();
				Hashtable htSort = new Hashtable();
				InterventionItem ii = this.Tag as InterventionItem;

				// The parent row is refreshed first so that its "Udført/Dele" count reflects this
				// child's current status. This repeats up the parent chain.
				if (ii.ParentIntervention != null)
				{
					InterventionListViewItem idm = _parentUIP.findInterventionListViewItem(ii.ParentIntervention);
					if (idm != null) idm.refresh(listview, showThreaded);
				}

				// Only threaded mode indents children in the shown text, but the sort key below is
				// always prefixed.
				if (showThreaded)
					ht["Behandling"] = (ii.ParentIntervention != null ? "   - " : "") + ii.Term;
				else
					ht["Behandling"] = ii.Term;
				ht["Sted"] = ii.Location.Text;
				ht["Start"] = ii.Status.ExpectedStart.HasValue ? ii.Status.ExpectedStart.Value.ToString("dd-MM-yyyy") : "";
				ht["Varighed"] = DurationText(ii.Status.ExpectedDuration);
				ht["Afdeling"] = GetDepartmentName(ii.Status.Department);
				ht["Status"] = ii.Status.Term;
				ht["Årsag/Diagnose"] = JournalHelper.ConvertToCSV(ii.Diagnoses, false);
				ht["Skemaer"] = JournalHelper.ConvertToCSV(ii.Results);
				ht["Materiale"] = JournalHelper.ConvertToCSV(ii.Materials);
				ht["Udført/Dele"] = GetDoneParts(ii);
				ht[InterventionListViewFormat.H_Approved] = ii.Status.isApproved ? ii.Status.Decided.Initials : "";
				ht["Aktuel note"] = JournalHelper.GenerateJournalListViewNote(ii);
				ht["Nt."] = ii.HasNotes ? "*" : "";
				// A priority of 1000 is shown blank and sorts as 0.
				ht["P"] = ii.Status.Priority == 1000 ? "" : Convert.ToString(ii.Status.Priority);
				ht["Rettet af"] = ii.Status.Documented.Initials;
				ht["Godkendt dato"] = ii.Status.isApproved ? ii.Status.Decided.Date.ToString("dd-MM-yyyy HH:mm") : "";
				// The creation time and initials come from the last entry of statusHistory, so an
				// empty history throws and refresh returns false.
				ht["Oprettet"] = ii.statusHistory[ii.statusHistory.Count - 1].Documented.Date.ToString("dd-MM-yyyy HH:mm");
				ht["Oprettet af"] = ii.statusHistory[ii.statusHistory.Count - 1].Documented.Initials;
				ht["Rettet"] = ii.Status.Documented.Date.ToString("dd-MM-yyyy HH:mm");
				ht["Navn"] = ii.Status.Documented.Name;
				ht["Stillingsbetegnelse"] = ii.Status.Documented.JobTitle;
				// A child shows its parent's department journal.
				if (ii.ParentIntervention == null)
					ht["Afdelingsjournal"] = JournalHelper.GetDepartmentJournal(ii, _parentUIP.cbm);
				else
					ht["Afdelingsjournal"] = JournalHelper.GetDepartmentJournal(ii.ParentIntervention, _parentUIP.cbm);

				htSort["Behandling"] = (ii.ParentIntervention != null ? "   - " : "") + ii.Term;
				htSort["Sted"] = ii.Location.Locations[0].FocusSksCode;
				// A missing start or duration sorts as the smallest value, so it comes first in
				// ascending order.
				htSort["Start"] = ii.Status.ExpectedStart.HasValue ? ii.Status.ExpectedStart.Value : DateTime.MinValue;
				htSort["Varighed"] = ii.Status.ExpectedDuration.HasValue ? ii.Status.ExpectedDuration.Value : int.MinValue;
				htSort["Afdeling"] = GetDepartmentName(ii.Status.Department);
				htSort["Status"] = ii.Status.Term;
				htSort["Årsag/Diagnose"] = JournalHelper.ConvertToCSV(ii.Diagnoses, false);
				htSort["Skemaer"] = JournalHelper.ConvertToCSV(ii.Results);
				htSort["Materiale"] = JournalHelper.ConvertToCSV(ii.Materials);
				htSort["Udført/Dele"] = ht["Udført/Dele"];
				htSort[InterventionListViewFormat.H_Approved] = ii.Status.isApproved ? ii.Status.Decided.Initials : "";
				htSort["Aktuel note"] = ii.Status.Note != null && ii.Status.Note != "" ? ii.Status.Note : "";
				htSort["Nt."] = ii.HasNotes ? "*" : "";
				htSort["P"] = ii.Status.Priority == 1000 ? 0 : ii.Status.Priority;
				htSort["Rettet"] = ii.Status.Documented.Date;
				htSort["Rettet af"] = ii.Status.Documented.Initials;
				if (ii.Status.isApproved)
					htSort["Godkendt dato"] = ii.Status.Decided.Date;
				else
					htSort["Godkendt dato"] = null;
				htSort["Oprettet"] = ii.statusHistory[ii.statusHistory.Count - 1].Documented.Date;
				htSort["Oprettet af"] = ii.statusHistory[ii.statusHistory.Count - 1].Documented.Initials;
				htSort["Navn"] = ii.Status.Documented.Name;
				htSort["Stillingsbetegnelse"] = ii.Status.Documented.JobTitle;
				htSort["Afdelingsjournal"] = ht["Afdelingsjournal"];

				string txt = string.Empty;
				// The consent column is filled only for SKS codes starting with "BWW21". It shows
				// the current status term; every other code gets an empty string.
				if (!string.IsNullOrEmpty(ii.SKSCode) && ii.SKSCode.StartsWith("BWW21"))
				{
					txt = ii?.Status?.Term;
				}
				ht["Samtykke"] = txt;
				htSort["Samtykke"] = txt;

				Fill(ht, htSort, listview);
				JournalHelper.addStyleToListViewItem(this, ii);
				// Sorting again after the values change moves the row to its new position.
				listview.Sort();

				return true;
			}
			catch (Exception ex)
			{
				Console.Write(ex.Message);
			}
			return false;
		}

		string GetDoneParts(PrireRel.CybeTor.Journal.BM.Model.InterventionItem ii)
		{
			int total = 0;
			int done = 0;
			// Children are matched by reference to ii. For example, three children of which one
			// has a status term starting with "Gen" give "1/3".
			foreach (PrireRel.CybeTor.Journal.BM.Model.InterventionItem i in _parentUIP.cbm.Interventions)
			{
				if (i.ParentIntervention == ii)
				{
					total++;
					if (i.Status.Term.StartsWith("Gen"))
						done++;
				}
			}
			return String.Format("{0}/{1}", done, total);
		}

		String GetDepartmentName(int? deptId)
		{
			if (deptId == null) return "";

			// A linear search over the department table by ClinicId. A null id or no match gives
			// an empty string.
			foreach (DictionaryEntry de in _parentUIP.htDepartments)
			{
				PrireRel.CybeTor.Clinic.DL.ClinicObject dept = (PrireRel.CybeTor.Clinic.DL.ClinicObject)de.Value;
				if (dept.ClinicId == deptId.Value) return dept.ShortName;
			}

			return "";
		}

		/// <summary>
		/// Converts seconds in place to a whole count of the largest unit it exceeds and that
		/// divides it evenly. 90000 s gives 25 "timer"; exactly 86400 s gives 24 "timer" because
		/// the tests are strict.
		/// </summary>
		internal String NormalizeDuration(ref int duration)
		{
			String text;
			if (duration > (4 * 7 * 24 * 3600) && duration % (4 * 7 * 24 * 3600) == 0)
			{
				text = "måneder";
				duration = (int)(1.0 * duration) / (4 * 7 * 24 * 3600);
			}
			else if (duration > (7 * 24 * 3600) && duration % (7 * 24 * 3600) == 0)
			{
				text = "uger";
				duration = (int)(1.0 * duration) / (7 * 24 * 3600);
			}
			else if (duration > (24 * 3600) && duration % (24 * 3600) == 0)
			{
				text = "dage";
				duration = (int)(1.0 * duration) / (24 * 3600);
			}
			else if (duration > 3600 && duration % 3600 == 0)
			{
				text = "timer";
				duration = (int)(1.0 * duration) / 3600;
			}
			else
			{
				// The fallback truncates to whole minutes. 90 s gives 1, and exactly 3600 s gives
				// 60 "minutter" because the hour test is strict.
				text = "minutter";
				duration = (int)(1.0 * duration) / 60;
			}
			return text;
		}

		internal String DurationText(int? duration)
		{
			if (duration == null) return "";
			int d = duration.Value;
			String text = NormalizeDuration(ref d);
			// For example, 7200 gives "2 timer".
			return d + " " + text;
		}

		public string ParentID
		{
			get { return _parentID; }
			set { _parentID = value; }
		}

		public string GepjID
		{
			get { return _gepjID; }
			set { _gepjID = value; }
		}

		public int CompareTo(string columnHeader, InterventionListViewItem lvi)
		{
			IComparable a = _htSort[columnHeader] as IComparable;
			IComparable b = lvi._htSort[columnHeader] as IComparable;
			// If either value is missing or not comparable, such as the null "Godkendt dato" of an
			// unapproved item, the rows count as equal.
			if (a != null && b != null)
			{
				// In threaded mode, a child is ordered by its parent's term, so it stays grouped
				// with the parent.
				if (lvi._parentUIP.ctrl.mnuThreadedMode.Checked && columnHeader == "Behandling")
				{
					InterventionItem ai = (InterventionItem)Tag;
					InterventionItem bi = (InterventionItem)lvi.Tag;
					String at = "";
					String bt = "";
					if (ai.ParentIntervention == null)
						at = ai.Term;
					else
						at = ai.ParentIntervention.Term;
					if (bi.ParentIntervention == null)
						bt = bi.Term;
					else
						bt = bi.ParentIntervention.Term;

					return at.CompareTo(bt);
				}
				return a.CompareTo(b);
			}

			return 0;
		}
	}
}
