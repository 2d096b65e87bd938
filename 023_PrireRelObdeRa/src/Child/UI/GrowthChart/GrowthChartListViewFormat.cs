/*
 * Fills one list-view row for a growth measurement, taking the wrapper from the item's Tag. It
 * first loads the journal headers for the record's course and uses the last one for the documented
 * date and author. It then walks the view's column headers, matching each by its lowercased text,
 * and adds a display string and a typed compare value for each column. Rows for a person other
 * than the child get a parent-type label and a green background.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Reflection;
using log4net;
using PrireRel.Controls;
using System.Collections.Generic;
using PrireRel.Framework;
using PrireRel.Interfaces;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart {

    class GrowthChartListViewFormat : ListViewFormat {
		
		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
		/// <summary>
		/// The child the list belongs to; its CPR gives the ages shown, and its id is used to
		/// resolve how other persons relate to it.
		/// </summary>
		PrireRel.ObdeRa.Child.DL.ChildObject child;

        public GrowthChartListViewFormat(PrireRel.ObdeRa.Child.DL.ChildObject child) {
            this.child = child;
        }

        public override void Populate(CleverListViewItem CLVI) {
            JournalSchemaGrowthChartDataObjectWrapper wrapper = (JournalSchemaGrowthChartDataObjectWrapper)CLVI.Tag;
            PrireRel.ObdeRa.Child.BM.GrowthChart.JournalSchemaGrowthChartDataObject journalSchemaGrowthChartDataObject = wrapper.JournalSchemaGrowthChartDataObject;

			// Load documented by user details:	

				PrireRel.Journal.JournalSchemaDataHeaderObject journalSchemaDataHeaderObject = null;
	
				// A new business manager is created for each populated row, scoped to the wrapped
				// person's entity id.
				PrireRel.ObdeRa.Child.BM.GrowthChart.GrowthChartBusinessManager bm = 
					new PrireRel.ObdeRa.Child.BM.GrowthChart.GrowthChartBusinessManager(
                        wrapper.Person.EntityId,
                        PrireRel.ObdeRa.Data.DataManagerFactory.journalInterventionResultManager,
                        PrireRel.ObdeRa.Data.DataManagerFactory.journalEntryManager);
				
				PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = bm.getHeaders(journalSchemaGrowthChartDataObject.Course);
	
				// An empty header array stops population with an exception rather than leaving the
				// date and author columns blank.
				if(headers.Length == 0) {
					throw new ApplicationException("An existing Growth object should always have at least one associated header-object");
				}

				// Only the last header in the array supplies the documented date and author.
				journalSchemaDataHeaderObject = headers[headers.Length-1];
	
				// Ok, done loading

            List<string> values = new List<string>();
            // Kept in step with values: every column adds exactly one entry to both lists, and the
            // compare entry holds the raw date, number or text rather than the formatted string.
            List<object> compareData = new List<object>();

            IPerson person = wrapper.Person;
            PrireRel.ObdeRa.Parent.DL.ParentType? parentType = wrapper.ParentType;
            // For anyone but the child, the parent type is resolved from the relation between the
            // list's child and this person, replacing the wrapper's value.
            if (!(wrapper.Person is PrireRel.ObdeRa.Child.DL.ChildObject))
            {
                parentType = PrireRel.ObdeRa.Relation.DL.RelationHelper.ResolveParentType(child.EntityId, wrapper.Person.EntityId);
            }

            foreach (ColumnHeader colHeader in this.ColumnHeaders) {
                // Matching ignores case, so a header titled "BMI" hits the "bmi" case.
                switch (colHeader.Text.ToLower()) {
                    case "opretdato":
                        values.Add(journalSchemaDataHeaderObject.DocumentedDate.ToString("dd-MM-yyyy"));
                        compareData.Add(journalSchemaDataHeaderObject.DocumentedDate);
                        break;
					case "oprettet af":
						String initials = ResolveInitials(journalSchemaDataHeaderObject.DocumentedBy);		
						values.Add(initials);
						compareData.Add(initials);
						break;						
                    case "vækstdato":
                        values.Add(journalSchemaGrowthChartDataObject.MeassurementDate.ToString("dd-MM-yyyy"));
                        compareData.Add(journalSchemaGrowthChartDataObject.MeassurementDate);
                        break;
                    case "barnets alder":
                        values.Add(AgeCalculator.AgeToString(child.Cpr, journalSchemaGrowthChartDataObject.MeassurementDate));
                        // The age is shown as text but compared as a number of days, so the
                        // compare value stays numeric.
                        compareData.Add(AgeCalculator.CprToAgeInDays(child.Cpr, journalSchemaGrowthChartDataObject.MeassurementDate));
                        break;
					case "vægt i kg":
                        values.Add(journalSchemaGrowthChartDataObject.WeightInKg + " kg");
						compareData.Add(journalSchemaGrowthChartDataObject.WeightInKg);
						break;
                    case "højde i cm":
                        values.Add(journalSchemaGrowthChartDataObject.HeightInCm + " cm");
						compareData.Add(journalSchemaGrowthChartDataObject.HeightInCm);
						break;
                    case "hovedomfang i cm":
                        values.Add(journalSchemaGrowthChartDataObject.HeadCircumference + " cm");
						compareData.Add(journalSchemaGrowthChartDataObject.HeadCircumference	);
						break;
                    case "bmi":
                        values.Add(GrowthChartUIHelper.CalculateBMIAsString(journalSchemaGrowthChartDataObject));
						compareData.Add(GrowthChartUIHelper.CalculateBMI(journalSchemaGrowthChartDataObject));
						break;
                    case "notat":
                        values.Add(journalSchemaGrowthChartDataObject.Note);
						compareData.Add(journalSchemaGrowthChartDataObject.Note);
						break;
                    case "henvist":
                        string referral = journalSchemaGrowthChartDataObject.Referral ? "Ja" : "Nej";
                        values.Add(referral);
						compareData.Add(referral);
						break;
                    case "type":
                        // The child's own rows keep an empty type. A parent type other than mother
                        // or father also leaves it empty, while an unresolved one shows "?".
                        string type = "";
                        if (!(wrapper.Person is PrireRel.ObdeRa.Child.DL.ChildObject)) {
                            if (parentType.HasValue) {
                                if (parentType.Value == PrireRel.ObdeRa.Parent.DL.ParentType.Mother) {
                                    type = "Mor";
                                }
                                else if (parentType.Value == PrireRel.ObdeRa.Parent.DL.ParentType.Father) {
                                    type = "Far";
                                }
                            }
                            else {
                                type = "?";
                            }
                        }
                        values.Add(type);
                        compareData.Add(type);
                        break;
                    case "cpr-nr.":
                        string personCpr = Formatter.MassageCPRString(person.PersonCpr);
                        values.Add(personCpr);
                        compareData.Add(personCpr);
                        break;
                    default:
						// Unknown column titles still add a "?" pair, so both lists keep one entry
						// per column.
						values.Add("?");
						compareData.Add("?");
                        break;
                }
            }

            CLVI.Populate(values, compareData);
            // Rows for persons other than the child are tinted light green to set them apart.
            if (!(wrapper.Person is PrireRel.ObdeRa.Child.DL.ChildObject)) {
                CLVI.BackColor = Color.FromArgb(223, 242, 219);
            }
		}

        private string ResolveInitials(int personId) {
            PrireRel.ObdeRa.Person.DL.PersonObject person = (PrireRel.ObdeRa.Person.DL.PersonObject)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetObjectByID(personId.ToString());
            // A missing person is logged and shown as "?" instead of failing the whole row.
            if (person == null) {
                log.Warn("No person found for id " + personId);
                return "?";
            }

            return person.Initials;
        }
    }
}
