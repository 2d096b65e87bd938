/*
 * Fills one invoice list row with a text cell and a matching value for each column header. The
 * constructor loads the invoice and patient status keywords and the dentist and clinic lists once.
 * Populate reads the row's Tag as an InvoiceObject. It matches each header's lowercased text to a
 * case and builds two parallel lists: display strings and values. Most failed or empty lookups
 * fall back to "-". The lists then go to the row's own Populate in column order.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using PrireRel.Data;
using PrireRel.General;
using PrireRel.Controls;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Invoice.DL;

namespace PrireRel.CybeTor.Invoice.UI.InvoiceOverview
{
	public class InvoiceListViewFormat : ListViewFormat
	{
		/// <summary>
		/// Keyword lookups that turn the invoice's and patient's numeric status codes into display
		/// text.
		/// </summary>
		private Keyword invoiceStatus;
		private Keyword patientStatus;

		/// <summary>
		/// Loaded once in the constructor; used for creator initials and clinic names.
		/// </summary>
		private DataList dentists;
		private DataList clinics;
		
		internal InvoiceListViewFormat()
		{
			this.invoiceStatus = DataManagerFactory.KeywordDataManager.GetKeyword("invoiceStatus");
			this.patientStatus = DataManagerFactory.KeywordDataManager.GetKeyword("patientStatus");

			this.dentists = DataManagerFactory.DentistDataManager.GetDataList();
			this.clinics = DataManagerFactory.ClinicDataManager.GetDataList();
		}

		public override void Dispose()
		{
			base.Dispose ();
		}

		public override void Populate(CleverListViewItem CLVI)
		{
			// The row's Tag must hold an InvoiceObject, or this cast throws.
			InvoiceObject invoice = (InvoiceObject)CLVI.Tag;

			// Each case adds exactly one entry to both lists, so index i in each belongs to the
			// same column.
			List<string> stringList = new List<string>();
			List<object> objectList = new List<object>();
			
			foreach(ColumnHeader columnHeader in ColumnHeaders)
			{
				// Headers are matched after lowercasing, so "Status" and "STATUS" both reach the
				// "status" case.
				string header = columnHeader.Text.ToLower();
				switch(header)
				{
					case "status":
						string statusText = "-";
						// Any exception from the keyword lookup is swallowed and the cell keeps
						// "-".
						try
						{
							statusText = this.invoiceStatus.GetItemText(invoice.InvoiceStatus.ToString());
						}
						catch {}

						stringList.Add(statusText);
						objectList.Add(statusText);
						break;

					case "cpr+navn":
						string name = "-";
						try
						{
							name = PrireRel.Framework.Formatter.MassageCPRString(invoice.PatientCpr) + " " + invoice.PatientName;
						}
						catch {}

						stringList.Add(name);
						objectList.Add(name);
						break;

					case "pt. status":
						string patStatusText = "-";
						// A null patient status skips the lookup and shows "-".
						if(invoice.PatientStatus.HasValue)
						{
							try
							{
								patStatusText = this.patientStatus.GetItemText(invoice.PatientStatus.Value.ToString());
							}
							catch {}
						}

						stringList.Add(patStatusText);
						objectList.Add(patStatusText);
						break;
					
					case "nr.":
						string invoiceNo = "-";
						// Other status codes show the invoice number instead.
						if(invoice.InvoiceStatus == 100 || invoice.InvoiceStatus == 200 || invoice.InvoiceStatus == 700)  //proposal number
						{
							invoiceNo = invoice.ProposalNumber;
						}
						else
						{
							invoiceNo = invoice.InvoiceNumber;
						}

						stringList.Add(invoiceNo);
						objectList.Add(invoiceNo);
						break;

					case "dato":
						// The text uses a fixed day-month-year format, while the value list keeps
						// the DateTime itself.
						stringList.Add(invoice.CreatedDate.ToString("dd-MM-yyyy"));
						objectList.Add(invoice.CreatedDate);
						break;

					case "øko d":
						// The value list gets the nullable date, null when missing, while the text
						// shows "-"; unlike "dato" the text uses the culture's short date format.
						if (invoice.EconomyAcceptedDate.HasValue)
						{
							stringList.Add(invoice.EconomyAcceptedDate.Value.ToShortDateString());
						}
						else
						{
							stringList.Add("-");
						}

						objectList.Add(invoice.EconomyAcceptedDate);
						break;

					case "s.s.d":
						if (invoice.PublicInsAcceptedDate.HasValue)
						{
							stringList.Add(invoice.PublicInsAcceptedDate.Value.ToShortDateString());
						}
						else
						{
							stringList.Add("-");
						}

						objectList.Add(invoice.PublicInsAcceptedDate);
						break;

					case "dk.d":
						if (invoice.DanmarkAcceptedDate.HasValue)
						{
							stringList.Add(invoice.DanmarkAcceptedDate.Value.ToShortDateString());
						}
						else
						{
							stringList.Add("-");
						}

						objectList.Add(invoice.DanmarkAcceptedDate);
						break;

					case "oprettet":
						// An unknown creator key shows "-" like the other lookups.
						DentistObject creator = (DentistObject)this.dentists.GetDataObjectByKey(invoice.CreatedBy.ToString());
						string createdBy = creator != null ? creator.Initials.ToUpper() : "-";

						stringList.Add(createdBy);
						objectList.Add(createdBy);
						break;

					case "pt. andel":
						string ptPart = "-";
						// The value added is the formatted string, not the number.
						if(invoice.Total.HasValue)
						{
							ptPart = invoice.Total.Value.ToString("0.00");
						}

						stringList.Add(ptPart);
						objectList.Add(ptPart);
						break;

					case "s.s. andel":
						// Null shares are skipped; shares of 120.5, null and 30 give 150.5 and the
						// text "150.50", and no items give "0.00".
						double ssPart = 0;
						foreach(InvoiceItemObject invoiceItem in invoice.InvoiceItems)
						{
							if(invoiceItem.PublicInsShare.HasValue)
							{
                                ssPart += invoiceItem.PublicInsShare.Value;
							}
						}

						stringList.Add(ssPart.ToString("0.00"));
						objectList.Add(ssPart);
						break;

					case "helbredsk":
						double medCard = 0;
						if(invoice.GrantFromTCard.HasValue)
						{
							medCard = invoice.GrantFromTCard.Value;
						}

						stringList.Add(medCard.ToString("0.00"));
						objectList.Add(medCard);
						break;

					case "dk":
						double danmark = 0;
						if(invoice.ExpectedDanmarkSubsidy.HasValue)
						{
							danmark = invoice.ExpectedDanmarkSubsidy.Value;
						}

						stringList.Add(danmark.ToString("0.00"));
						objectList.Add(danmark);
						break;

					// A missing grant counts as 0, so 200 without card and null with card give 200
					// and "200.00".
					case "bk tilskud":
						double total = 0;
						double bk1 = 0;
						double bk2 = 0;
						if (invoice.BkGrantWithoutTCard.HasValue)
						{
							bk1 = invoice.BkGrantWithoutTCard.Value;
						}

						if (invoice.BkGrantWithTCard.HasValue)
						{
							bk2 = invoice.BkGrantWithTCard.Value;
						}

						total = bk1 + bk2;

						stringList.Add(total.ToString("0.00"));
						objectList.Add(total);
						break;

					case "klinik":
						string clinic = "-";
						try
						{
							// An unknown clinic key makes the Name access throw, which is caught
							// and leaves "-".
							clinic = ((ClinicObject)this.clinics.GetDataObjectByKey(invoice.ClinicId.ToString())).Name;
						}
						catch {}

						stringList.Add(clinic);
						objectList.Add(clinic);
						break;

					case "behandler":
						string dentist = "-";
						try
						{
							// Unlike the creator, the provider is fetched by ID through the data
							// manager on each call rather than from the cached list.
							dentist = ((DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(invoice.TreatmentProviderId.ToString())).Name;
						}
						catch {}

						stringList.Add(dentist);
						objectList.Add(dentist);
						break;

					default:
						// Headers without a case still add "?" to both lists so later columns stay
						// aligned.
						stringList.Add("?");
						objectList.Add("?");
						break;

				}
			}

			CLVI.Populate(stringList,objectList);
		}
	}
}
