/*
 * Fills one list-view row for a MedCom message. It reads the message from the item's Tag and, when
 * the message has a CPR, looks up the matching parent record. It then walks the view's column
 * headers and adds one display text and one sort key per column, matched by the lower-cased header
 * text. The two aligned lists go to the item together, after which the row's colors and font are
 * reset and then set from the message status.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.General.MedCom;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.MedCom.BM;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.Data.Filters;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
	class MedComViewMessagesListViewFormat : ListViewFormat
	{
		private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		public override void Populate(CleverListViewItem CLVI)
		{
			// Tag must hold a MedComMessageObject, or the cast throws.
			MedComMessageObject mm = (MedComMessageObject)CLVI.Tag;

			List<String> textValues = new List<String>();
			List<object> sortValues = new List<object>();
			// Stays null when the message has no CPR or no parent matches; only the first match is
			// used.
			ParentObject po = null;

			if (!String.IsNullOrEmpty(mm.Cpr))
			{
				DataList data = DataManagerFactory.parentDataManager.GetDataList(new SingleFieldFilter("cpr", mm.Cpr));
				if (!data.IsEmpty)
				{
					po = (ParentObject)data.First;
				}
			}

			// Every branch adds exactly one text and one sort value, so both lists keep one entry
			// per column in header order; an unknown header gets "?" instead of being skipped.
			foreach (ColumnHeader ch in this.ColumnHeaders)
			{
				switch (ch.Text.ToLower())
				{
					case "dato":
						if (mm.Sent != null)
						{
							textValues.Add(((DateTime)mm.Sent).ToString("dd-MM-yyyy"));
						}
						else
						{
							textValues.Add("");
						}
						// The raw sent time, possibly null, is the sort key, so sorting goes by
						// time, not by the day-month-year text.
						sortValues.Add(mm.Sent);
						break;
					case "cpr-nr.":
						if (!String.IsNullOrEmpty(mm.Cpr))
						{
							textValues.Add(Formatter.MassageCPRString(mm.Cpr));
							// The sort key is the date derived from the CPR; DateTime.MinValue
							// stands in when the CPR is missing.
							sortValues.Add(AgeCalculator.CprToDate(mm.Cpr));
						}
						else
						{
							textValues.Add("");
							sortValues.Add(DateTime.MinValue);
						}
						break;
					case "fornavn":
						textValues.Add(mm.FirstName);
						sortValues.Add(mm.FirstName);
						break;
					case "efternavn":
						textValues.Add(mm.LastName);
						sortValues.Add(mm.LastName);
						break;
					case "adresse":
						string street = "";
						if(po != null)
						{
							// The parent's address wins; the message's own street name is the
							// fallback, then "Ikke fundet".
							street = po.PersonAddress != null && po.PersonAddress != "" ? po.PersonAddress : "";
						}

						if(string.IsNullOrEmpty(street))
						{
							street = string.IsNullOrEmpty(mm.StreetName) ? "Ikke fundet" : mm.StreetName;
						}

						textValues.Add(street);
						sortValues.Add(street);
						break;
					case "postnr.":
						string postCode = "";
						int postCodeNr = 0;

						// For type "XDIS32", or when no parent zip exists, the message's own post
						// code identifier is used instead.
						if(po != null && po.PersonZip != null && mm.Type != "XDIS32")
						{
							postCode = po.PersonZip.Value.ToString();
							postCodeNr = po.PersonZip.Value;
						}
						else
						{
							postCode = mm.PostCodeIdentifier != null ? mm.PostCodeIdentifier.ToString() : "";
							// The numeric sort key means "8000" sorts as 8000, while a missing or
							// non-numeric identifier sorts as 0 and still shows its raw text.
							postCodeNr = int.TryParse(mm.PostCodeIdentifier, out int m) ? m : 0;
						}
						textValues.Add(postCode);
						sortValues.Add(postCodeNr);
						break;
					case "type":
						string type = MedComMessageType.GetNameFromType(mm.Type);
						textValues.Add(type);
						sortValues.Add(type);
						break;
					case "emne":
						string mcb = "";
						if (mm.Subject != null) mcb = mm.Subject;
						textValues.Add(mcb);
						sortValues.Add(mcb);
						break;
					case "prioritet":
						// A missing priority both shows and sorts as "Rutine".
						string prio = "Rutine";
						if (mm.Priority != null) prio = mm.Priority;
						textValues.Add(prio);
						sortValues.Add(prio);
						break;
					case "status":
						string msv = MedComHelper.MedComMessageStatusToText(mm.Status);
						textValues.Add(msv);
						sortValues.Add(msv);
						break;
					case "afsender":
						string medcomBelongsTo = MedComHelper.ResolveNameFromEAN(mm.SenderEANIdentifier, "Ukendt afsender");
						textValues.Add(medcomBelongsTo);
						sortValues.Add(medcomBelongsTo);
						break;

					default:
						textValues.Add("?");
						sortValues.Add("?");
						break;
				}
			}

			CLVI.Populate(textValues, sortValues);

			// Resetting first means that, if Populate runs again on the same item, styling from an
			// earlier status does not carry over.
			CLVI.BackColor = System.Drawing.Color.White;
			CLVI.ForeColor = System.Drawing.SystemColors.WindowText;
			CLVI.Font = new System.Drawing.Font(CLVI.Font, System.Drawing.FontStyle.Regular);

			// New messages are bold, and rejected and read messages get their own text colors;
			// other statuses keep the defaults.
			if (mm.Status == MedComMessageObject.StatusValues.New)
			{
				CLVI.Font = new System.Drawing.Font(CLVI.Font, System.Drawing.FontStyle.Bold);
			}

			else if (mm.Status == MedComMessageObject.StatusValues.Rejected)
			{
				CLVI.ForeColor = System.Drawing.Color.FromArgb(243, 77, 0);
			}

			else if (mm.Status == MedComMessageObject.StatusValues.Read)
			{
				CLVI.ForeColor = System.Drawing.Color.FromArgb(89, 216, 128);
			}
		}
	}
}
