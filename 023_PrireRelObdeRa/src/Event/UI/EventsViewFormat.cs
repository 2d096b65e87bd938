/*
 * Fills one list-view row from an EventObject. The row's main text is the current state text, and
 * each column header's lower-cased caption selects which event value goes into that column. Two
 * parallel lists are built: display strings, and matching raw values such as DateTime for date
 * columns. Both are handed to the row's Populate. The patientEventType keyword is loaded once in
 * the constructor and turns the event type into display text.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;
using PrireRel.General;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child;
using PrireRel.ObdeRa.Child.UI;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Event.DL;

namespace PrireRel.ObdeRa.Event.UI
{
	public class EventsViewFormat : ListViewFormat
	{
		private Keyword patientEventType;

		public EventsViewFormat()
			: base()
		{
			this.patientEventType = DataManagerFactory.keywordManager.GetKeyword("patientEventType");
		}

		public override void Populate(CleverListViewItem CLVI)
		{
			EventObject objEvent = (EventObject)CLVI.Tag;
			List<string> sCols = new List<string>();
			List<object> oCols = new List<object>();

			CLVI.Text = objEvent.CurrentStateText;

			// Columns are matched by header text, so a header whose caption is not listed below
			// falls to the default case.
			foreach (ColumnHeader ch in ColumnHeaders)
			{
				switch (ch.Text.ToLower())
				{
					case "type":
						sCols.Add(patientEventType.GetItemText(objEvent.Type.ToString()));
						oCols.Add(patientEventType.GetItemText(objEvent.Type.ToString()));
						break;
					case "cpr nr.":
						string CPR = "-";
						// Without a CPR, the shown text is "-" and the stored value is
						// DateTime.MinValue.
						DateTime born = DateTime.MinValue;

						if (objEvent.PersonCpr != null)
						{
							CPR = Formatter.MassageCPRString(objEvent.PersonCpr);
							born = AgeCalculator.CprToDate(objEvent.PersonCpr);
						}

						sCols.Add(CPR);
						// This column's object value is the birth date derived from the CPR, not
						// the CPR text.
						oCols.Add(born);
						break;
					case "adresse":
						string daspAddress = "";
						// Every row with an address column queries the child data manager and
						// takes the primary address of the first child whose cpr matches. No match
						// leaves the address empty.
						DataList children = DataManagerFactory.childDataManager.GetDataList(
						new SingleFieldFilter("cpr", objEvent.PersonCpr));
						if (!children.IsEmpty)
						{
							daspAddress = ((ChildObject)children.First).primaryAddress;
						}

						sCols.Add(daspAddress);
						oCols.Add(daspAddress);
						break;
					case "opdateret af":
						sCols.Add(objEvent.CurrentStateUserName);
						oCols.Add(objEvent.CurrentStateUserName);
						break;
					case "dato":
						sCols.Add(objEvent.TimeStamp.Value.ToString("dd-MM-yyyy HH:mm:ss"));
						oCols.Add(objEvent.TimeStamp.Value);
						break;
					case "ændret":
						sCols.Add(objEvent.CurrentStateDate.ToString("dd-MM-yyyy HH:mm:ss"));
						oCols.Add(objEvent.CurrentStateDate);
						break;
					case "lokalområde":
						sCols.Add(objEvent.ClinicName);
						oCols.Add(objEvent.ClinicName);
						break;
					case "status":
						string status = "Aktiv";

						if (objEvent.Archived == true)
						{
							status = "Afviklet";
						}

						sCols.Add(status);
						oCols.Add(status);
						break;
					case "tekst":
						sCols.Add(objEvent.Text);
						oCols.Add(objEvent.Text);
						break;
					case "skole":
						sCols.Add(objEvent.SchoolName);
						oCols.Add(objEvent.SchoolName);
						break;
					default: // om kolonnen ikke findes medtag dummy data.
						sCols.Add("?");
						oCols.Add("?");
						break;
				}
			}
			CLVI.Populate(sCols, oCols);
		}
	}
}
