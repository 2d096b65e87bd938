/*
 * Fills one row of the patient relations list from the FamilyMemberObject stored in the row's Tag.
 * Before the columns it derives the flag values: recipient-list membership, NemSMS, digital post,
 * custody, death status, address protection from the dictionary handed in, and, for siblings,
 * whether the relation is booked together with the patient. Each column header, lower-cased, picks
 * a display text and a sort value, and the row's check mark mirrors the booking state. Booking
 * state comes from entity relations loaded on first use and cached in the format.
 */
using System.Collections.Generic;
using log4net;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.CybeTor.Data;
using static PrireRel.CybeTor.Framework.Statics;
using PrireRel.CybeTor.FamilyMember;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.Patient.UI
{
	public class ManagePatientReleationsListViewFormat : ListViewFormat
	{
		// Fields
		private PatientObject Patient;
		/// <summary>
		/// Relation id to address-protection flag; a missing key counts as not protected.
		/// </summary>
		private Dictionary<string, bool> familyMemberAddressProtection;

		// Caches the relations for the current patient.
		private PrireRel.Data.DataList rels;

		// Methods
		public ManagePatientReleationsListViewFormat(PatientObject p, Dictionary<string, bool> familyMemberAddressProtection)
		{
			Patient = p;
			this.familyMemberAddressProtection = familyMemberAddressProtection;
		}

		// overrides - draws a single line of the list-view.
		public override void Populate(CleverListViewItem CLVI)
		{

			FamilyMemberObject item = (FamilyMemberObject) CLVI.Tag;

			List<string> displayItems = new List<string>();
			List<object> sortableItems = new List<object>();

			// Patient id for the current patient.
			int PatID = this.Patient.PatientId;
			// "Ja" when the relation is any of the patient's four recipient fields, otherwise
			// empty.
			string standArt = "";
			if (item.RelationId.Equals(Patient.NotificationRecipient)
				|| item.RelationId.Equals(Patient.PrimaryDKALRecipient)
				|| item.RelationId.Equals(Patient.SecondaryDKALRecipient)
				|| item.RelationId.Equals(Patient.ThirdDKALRecipient))
			{
				standArt = "Ja";
			}

			string hasNemSms = "";
			if (item.HasNemSMS == true)
			{
				hasNemSms = "Ja";
			}
			

			string hasDigitalPost = "";
			if (item.HasDigitalPost == true)
			{
				hasDigitalPost = "Ja";
			}
			

			// Custody is nullable: null gives an empty cell, true "Ja", false "Nej".
			string custody = "";
			if (item.Custody != null)
			{
				if ((bool) item.Custody == true)
				{
					custody = "Ja";
				}
				else
				{
					custody = "Nej";
				}
			}
			

			string status = "";
			if (FamilyMemberHelper.IsMarkedAsDead(item))
			{
				status = "MORS";
			}
			else
			{
				status = "";
			}

			log.Debug(custody);
			log.Debug(status);
			log.Debug(hasDigitalPost);
			log.Debug(hasNemSms);
			log.Debug(standArt);
			// When set, the phone, work phone, mobile, address, zip and city cells show the
			// protected text instead of their values, for both display and sort.
			bool isBeskt = false;

			if (familyMemberAddressProtection.ContainsKey(item.RelationId) &&
				familyMemberAddressProtection[item.RelationId])
			{
				isBeskt = true;
			}

			string relationPatIdSt = Formatter.MassageCPRString(item.RelationId);
			bool isBooked = false;
			// Only siblings get a booking lookup; every other member stays unbooked and unchecked.
			if (item.IsSibling)
			{
				// NOTE: here we currently use the same ID as the FamilyMember.EntityId.
				// This should be safe, as long as we only care for family members which
				// are sibling to the patient, OR actually are the patient.
				int? resolvedPatientId = ResolvePatientId(item);
				if (resolvedPatientId != null)
				{
					isBooked = IsIncludedForBooking(PatID, resolvedPatientId.Value);
				}
				else
				{
					log.WarnFormat("A sibling not present as patient... Current patient={0}, familymember.relationId={1}",
								   PatID, item.RelationId);
				}
			}

			// Loop on all columns.
			foreach (System.Windows.Forms.ColumnHeader column in ColumnHeaders)
			{
				// Headers are compared in lower case, so header casing does not matter.
				string ccs = column.Text.ToLower();
				switch (ccs)
				{

					// The cell text is blank; booking is shown by the check mark, and sorting uses
					// the bool.
					case "indkaldes sammen":
						displayItems.Add(" ");
						sortableItems.Add(isBooked);
						break;

					case "cpr / id":
						{
							// With the keyword set the cell shows "-", but the sort value is still
							// the formatted CPR.
							if (DataManagerFactory.KeywordDataManager.HideRelationCPR)
							{
								displayItems.Add("-");
							}
							else
							{
								displayItems.Add(relationPatIdSt);
							}

							sortableItems.Add(relationPatIdSt);
							break;
						}
					case "type":
						{
							string attr = "";

							if (item.RelationType != null)
								attr = getRelationType((int) item.RelationType);

							displayItems.Add(attr);
							sortableItems.Add(attr);
							break;
						}
					case "fornavn":
						displayItems.Add(item.FirstName);
						sortableItems.Add(item.FirstName);
						break;
					case "efternavn":
						displayItems.Add(item.LastName);
						sortableItems.Add(item.LastName);
						break;
					case "telefon":
						{
							if (isBeskt)
							{
								displayItems.Add("Beskyttet (klik for at vise)");
								sortableItems.Add("Beskyttet (klik for at vise)");
								break;
							}

							displayItems.Add(item.PhoneNumber);
							sortableItems.Add(item.PhoneNumber);
							break;
						}
					case "arbejds telefon":
						{
							if (isBeskt)
							{
								displayItems.Add("Beskyttet (klik for at vise)");
								sortableItems.Add("Beskyttet (klik for at vise)");
								break;
							}

							displayItems.Add(item.WorkPhoneNumber);
							sortableItems.Add(item.WorkPhoneNumber);
							break;
						}
					case "mobil":
						{

							if (isBeskt)
							{
								displayItems.Add("Beskyttet (klik for at vise)");
								sortableItems.Add("Beskyttet (klik for at vise)");
								break;
							}

							displayItems.Add(item.MobilePhoneNumber);
							sortableItems.Add(item.MobilePhoneNumber);
							break;
						}
					case "adresse":
						{
							if (isBeskt)
							{
								displayItems.Add("Beskyttet (klik for at vise)");
								sortableItems.Add("Beskyttet (klik for at vise)");
								break;
							}

							displayItems.Add(item.StreetAddress);
							sortableItems.Add(item.StreetAddress);
							break;
						}
					// This column reads the member's own AddressProtection, not the dictionary
					// behind isBeskt.
					case "adr. besk.":
						displayItems.Add(item.AddressProtection ? "Ja" : "Nej");
						sortableItems.Add(item.AddressProtection ? "Ja" : "Nej");
						break;
					case "postnr.":
						{

							if (isBeskt)
							{
								displayItems.Add("Beskyttet (klik for at vise)");
								sortableItems.Add("Beskyttet (klik for at vise)");
								break;
							}

							displayItems.Add(item.Zip);
							sortableItems.Add(item.Zip);
							break;
						}
					case "by":
						{

							if (isBeskt)
							{
								displayItems.Add("Beskyttet (klik for at vise)");
								sortableItems.Add("Beskyttet (klik for at vise)");
								break;
							}

							displayItems.Add(item.City);
							sortableItems.Add(item.City);
							break;
						}
					case "nemsms":
						displayItems.Add(hasNemSms);
						sortableItems.Add(hasNemSms);
						break;
					case "dig. post":
						displayItems.Add(hasDigitalPost);
						sortableItems.Add(hasDigitalPost);
						break;
					case "på modtagerliste":
						displayItems.Add(standArt);
						sortableItems.Add(standArt);
						break;
					case "forældremyndighed":
						displayItems.Add(custody);
						sortableItems.Add(custody);
						break;
					case "status":
						displayItems.Add(status);
						sortableItems.Add(status);
						break;
					// An unknown header still gets a "?" cell so later cells stay under their
					// columns.
					default:
						displayItems.Add("?");
						sortableItems.Add("?");
						break;
				}
			}
			// set the check-mark based on our booking info
			CLVI.Checked = isBooked;
			// populate the cells
			CLVI.Populate(displayItems, sortableItems);
		}

		/// <summary>
		/// Get the 'booking-status' for a given {patientId (parent), releationId (child/sibling)}.
		/// </summary>
		/// <returns>
		/// This method always returns false if it does not find any record for the patient id.
		/// </returns>
		private bool IsIncludedForBooking(int patientId, int releationPatientId)
		{
			if (this.rels == null)
			{
				DataFilterList drfl = new DataFilterList();
				drfl.Add(new PrireRel.Data.Filters.SingleFieldFilter("masterId", patientId));
				// Suger alle relationer for den udvalgte patient (master)
				this.rels =
					DataManagerFactory.EntityRelationDataManager.GetDataList(drfl);
			}

			foreach (PrireRel.EntityRelation.DL.EntityRelationObject patRel in this.rels)
			{
				if (patRel.SlaveId == releationPatientId && patRel.ToBeIncluded)
				{
					return true;
				}
			}

			return false;
		}

		/// <summary>
		/// This method will resolve the releatedParent of a given family member.
		/// </summary>
		private int? ResolvePatientId(FamilyMemberObject fm)
		{
			return fm.EntityId;
		}

		/// <summary>
		/// Scans the children of the second child node of the "relationType" keyword, remembering
		/// the latest "text" and "value" seen. It returns that text once the value equals TypeId as
		/// a string. Without the keyword or a match, the number itself is returned, so 5 gives "5".
		/// </summary>
		private string getRelationType(int TypeId)
		{
			string RelationTypeTextValue = "";
			string RelationTypeValue = "";
			System.Xml.XmlNode xmlKeyword = DataManagerFactory.KeywordDataManager.GetKeywordNode("relationType");
			if (xmlKeyword != null)
			{
				foreach (System.Xml.XmlNode xmlItem in xmlKeyword.ChildNodes[1])
				{
					foreach (System.Xml.XmlNode xmlChild in xmlItem.ChildNodes)
					{
						if (xmlChild.Name == "text")
							RelationTypeTextValue = xmlChild.InnerText;

						if (xmlChild.Name == "value")
							RelationTypeValue = xmlChild.InnerText;

						if (RelationTypeValue == TypeId.ToString())
							return RelationTypeTextValue;
					}
				}
			}
			return TypeId.ToString();
		}
		/// <summary>
		/// One static logger named after the declaring type, shared by all instances.
		/// </summary>
		private static ILog log = LogManager.GetLogger(MethodInfo.GetCurrentMethod().DeclaringType);
	}
}
